Imports Mono.Data.Sqlite

Public Class conSQLite

    'message title
    Const mcst_strMessageTitle As String = "SQLite System Error Message"

    Private m_strConnectString As String = "Data Source=[DBN];"
    Private m_blnShowError As Boolean
    Private m_objCon As SqliteConnection
    Private m_objCmd As SqliteCommand
    Private m_objTra As SqliteTransaction

    ''' <summary>
    ''' Open database connection
    ''' </summary>
    ''' <param name="strDBN">database file path</param>
    ''' <param name="blnShowError">show error dialog decision</param>
    Public Sub New(ByVal strDBN As String, Optional ByVal blnShowError As Boolean = False)

        'define connect string
        m_strConnectString = m_strConnectString.Replace("[DBN]", strDBN)

        'show error message flag
        m_blnShowError = blnShowError

    End Sub


    ''' <summary>
    ''' Return a result data table from execute SQL syntax
    ''' </summary>
    ''' <param name="strSQL">SQL syntax</param>
    ''' <returns>data table, Nothing for no rows or an error</returns>
    Public Function gfnc_getDataTable(ByVal strSQL As String) As DataTable

        Dim l_objCon As SqliteConnection
        Dim l_objDst As New DataSet
        Dim l_objDtt As DataTable = Nothing

        Try
            'creating connect object
            l_objCon = New SqliteConnection(m_strConnectString)
            l_objCon.Open()
            Try
                'executing sql command
                Dim l_objDtp As New SqliteDataAdapter(New SqliteCommand(strSQL, l_objCon))
                l_objDtp.Fill(l_objDst)
                If l_objDst.Tables(0).Rows.Count > 0 Then
                    l_objDtt = l_objDst.Tables(0)
                End If
            Catch ex As Exception
                msub_ShowMessage(ex)
            End Try
            'closing database connection
            l_objCon.Close()
        Catch ex As Exception
            msub_ShowMessage(ex)
        End Try

        Return l_objDtt

    End Function


    ''' <summary>
    ''' Begin a transaction to execute SQL syntax
    ''' </summary>
    Public Function gfnc_blnBeginTransaction() As Boolean

        gfnc_blnBeginTransaction = False

        Try
            m_objCon = New SqliteConnection(m_strConnectString)
            m_objCon.Open()
            m_objTra = m_objCon.BeginTransaction()
            m_objCmd = New SqliteCommand("", m_objCon)
            m_objCmd.Transaction = m_objTra
            gfnc_blnBeginTransaction = True
        Catch ex As Exception
            msub_ShowMessage(ex)
        End Try

    End Function


    ''' <summary>
    ''' Execute a SQL syntax and return boolean result of success or not
    ''' </summary>
    ''' <param name="strSQL">SQL syntax</param>
    ''' <returns>boolean</returns>
    Public Function gfnc_blnExecute(ByVal strSQL As String) As Boolean

        Try
            m_objCmd.CommandText = strSQL
            m_objCmd.ExecuteNonQuery()
            gfnc_blnExecute = True
        Catch ex As Exception
            msub_ShowMessage(ex)
        End Try

    End Function


    ''' <summary>
    ''' End a transaction of executing SQL syntax
    ''' </summary>
    ''' <param name="blnSuccess">is success?</param>
    ''' <returns>boolean</returns>
    Public Function gfnc_blnEndTransaction(ByVal blnSuccess As Boolean) As Boolean

        If blnSuccess = True Then
            m_objTra.Commit()
            gfnc_blnEndTransaction = True
        Else
            m_objTra.Rollback()
            gfnc_blnEndTransaction = False
        End If

        m_objCon.Close()

    End Function


    ''' <summary>
    ''' Show up message for error occuring
    ''' </summary>
    ''' <param name="ex">error</param>
    Private Sub msub_ShowMessage(ByVal ex As Exception)

        If m_blnShowError = True Then
            MsgBox(ex.Message.ToString, MsgBoxStyle.Critical, mcst_strMessageTitle)
        End If

    End Sub

End Class
