' Wraps System.Data.OracleClient access in a class that keeps one connect string, built by either
' constructor from a template with placeholders. The query methods (a data table, the current
' user's table names, a table's column names) and gfnc_blnTransaction each open and close their
' own connection. gfnc_blnBeginTransaction, gfnc_blnExecute and gfnc_blnEndTransaction instead
' share m_objCon, m_objTra and m_objCmd, and must be called in that order, with any number of
' execute calls in between. Apart from gfnc_blnEndTransaction and the constructors, these methods
' catch their own exceptions, pass them to msub_ShowMessage and report failure to the caller as
' Nothing or False.
Imports System.Data.OracleClient

Public Class conOracle

    'message title
    Const mcst_strMessageTitle As String = "Oracle System Error Message"

    ''' <summary>
    ''' Each constructor replaces the [DBN], [UID] and [PWD] placeholders once and stores the result
    ''' back here, so after construction this field holds the final connect string. Pooling=False
    ''' means each Close ends the session instead of returning it to a pool.
    ''' </summary>
    Private m_strConnectString As String = "Data Source=[DBN]; User ID=[UID]; Password=[PWD]; Pooling=False;"
    ''' <summary>
    ''' Read only by msub_ShowMessage; when False, caught errors leave no trace beyond the Nothing
    ''' or False result.
    ''' </summary>
    Private m_blnShowError As Boolean
    ''' <summary>
    ''' Set by gfnc_blnBeginTransaction and closed by gfnc_blnEndTransaction; the one-shot methods
    ''' use local connections instead.
    ''' </summary>
    Private m_objCon As OracleConnection
    Private m_objCmd As OracleCommand
    Private m_objTra As OracleTransaction

    Public Sub New(ByVal strConnectString As String, _
                   Optional ByVal blnShowError As Boolean = False)

        'define connect string
        Dim l_strArray() As String = mfnc_strConnectStringSplit(strConnectString)
        Dim l_strConnectString As String = m_strConnectString
        l_strConnectString = l_strConnectString.Replace("[DBN]", l_strArray(2))
        l_strConnectString = l_strConnectString.Replace("[UID]", l_strArray(0))
        l_strConnectString = l_strConnectString.Replace("[PWD]", l_strArray(1))
        m_strConnectString = l_strConnectString

        'show error message flag
        m_blnShowError = blnShowError

    End Sub


    ''' <summary>
    ''' Open database connection
    ''' </summary>
    ''' <param name="strDBN">database name or dataetero name</param>
    ''' <param name="strUID">user id to access database</param>
    ''' <param name="strPWD">user password</param>
    ''' <param name="blnShowError">show error dialog decision</param>
    Public Sub New(ByVal strDBN As String, ByVal strUID As String, ByVal strPWD As String, _
                   Optional ByVal blnShowError As Boolean = False)

        'define connect string
        Dim l_strConnectString As String = m_strConnectString
        ' Same substitution as the other constructor, but the three parts are passed directly
        ' instead of being parsed from a user/password@database string.
        l_strConnectString = l_strConnectString.Replace("[DBN]", strDBN)
        l_strConnectString = l_strConnectString.Replace("[UID]", strUID)
        l_strConnectString = l_strConnectString.Replace("[PWD]", strPWD)
        m_strConnectString = l_strConnectString

        'show error message flag
        m_blnShowError = blnShowError

    End Sub


    ''' <summary>
    ''' Return a result data table from execute SQL syntax
    ''' </summary>
    ''' <param name="strSQL">SQL syntax</param>
    ''' <returns>data table</returns>
    Public Function gfnc_getDataTable(ByVal strSQL As String) As DataTable

        Dim l_objCon As OracleConnection
        Dim l_objCmd As OracleCommand
        Dim l_objDtp As OracleDataAdapter
        Dim l_objDst As New DataSet
        Dim l_objDtt As New DataTable

        Try
            'creating connect object
            l_objCon = New OracleConnection(m_strConnectString)
            l_objCon.Open()
            Try
                'executing sql command
                l_objCmd = New OracleCommand(strSQL, l_objCon)
                l_objDtp = New OracleDataAdapter(l_objCmd)
                Try
                    l_objDtp.Fill(l_objDst)
                    ' An empty result is returned as Nothing, just like a failure, so the return
                    ' value alone cannot tell "no rows" from an error.
                    If l_objDst.Tables(0).Rows.Count > 0 Then
                        l_objDtt = l_objDst.Tables(0)
                    Else
                        l_objDtt = Nothing
                    End If
                Catch ex As Exception
                    msub_ShowMessage(ex)
                    l_objDtt = Nothing
                End Try
            Catch ex As Exception
                ' Reached if creating the command or adapter fails; the connection is still closed
                ' after this block.
                msub_ShowMessage(ex)
                l_objDtt = Nothing
            End Try
            'closing database connection
            l_objCon.Close()
        Catch ex As Exception
            ' Catches a failure to create or open the connection, and also an exception thrown by
            ' Close.
            msub_ShowMessage(ex)
            l_objDtt = Nothing
        End Try

        Return l_objDtt

    End Function


    ''' <summary>
    ''' Begin a transaction to execute SQL syntax
    ''' </summary>
    Public Function gfnc_blnBeginTransaction() As Boolean

        ' Starts as False so any failure caught below leaves the result False.
        gfnc_blnBeginTransaction = False

        Try
            m_objCon = New OracleConnection(m_strConnectString)
            Try
                m_objCon.Open()
                Try
                    m_objTra = m_objCon.BeginTransaction()
                    Try
                        ' The command is created once with empty text and bound to the
                        ' transaction, then reused by every gfnc_blnExecute call, which only
                        ' replaces its CommandText.
                        m_objCmd = New OracleCommand("", m_objCon)
                        m_objCmd.Transaction = m_objTra
                        gfnc_blnBeginTransaction = True
                    Catch ex As Exception
                        msub_ShowMessage(ex)
                    End Try
                Catch ex As Exception
                    msub_ShowMessage(ex)
                End Try
            Catch ex As Exception
                msub_ShowMessage(ex)
            End Try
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
            ' Depends on m_objCmd from gfnc_blnBeginTransaction; if that was not called first,
            ' m_objCmd is Nothing, this outer catch reports the exception, and the function
            ' returns its default False.
            m_objCmd.CommandText = strSQL
            Try
                ' The affected-row count is discarded; True only means the statement ran without
                ' an exception, even if it changed zero rows.
                Dim l_intReturn As Integer = m_objCmd.ExecuteNonQuery
                gfnc_blnExecute = True
            Catch ex As Exception
                msub_ShowMessage(ex)
            End Try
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

        ' blnSuccess chooses between commit and rollback, and the return value follows it: True
        ' after Commit, False after Rollback, whatever the earlier execute calls returned.
        If blnSuccess = True Then
            m_objTra.Commit()
            gfnc_blnEndTransaction = True
        Else
            m_objTra.Rollback()
            gfnc_blnEndTransaction = False
        End If

        ' m_objCmd.Connection is the same object as m_objCon, so the second Close meets an already
        ' closed connection. This method has no Try blocks, so a Commit, Rollback or Close
        ' failure, or a call without a begun transaction, reaches the caller as an exception.
        m_objCmd.Connection.Close()
        m_objCon.Close()

    End Function


    ''' <summary>
    ''' Begin, execute and end a transaction SQL syntax
    ''' </summary>
    ''' <param name="strSQL">SQL syntax</param>
    Public Function gfnc_blnTransaction(ByVal strSQL As String) As Boolean

        Dim l_intReturn As Integer
        Dim l_objCon As OracleConnection
        Dim l_objCmd As OracleCommand
        Dim l_objTra As OracleTransaction

        ' Stays False unless the statement runs and commits.
        gfnc_blnTransaction = False

        Try
            'creating connect object
            l_objCon = New OracleConnection(m_strConnectString)
            Try
                l_objCon.Open()
                Try
                    'begin transaction
                    l_objTra = l_objCon.BeginTransaction()
                    Try
                        'executing sql command
                        l_objCmd = New OracleCommand("", l_objCon)
                        l_objCmd.Transaction = l_objTra
                        Try
                            l_objCmd.CommandText = strSQL
                            Try
                                ' Commit directly follows the statement; if execution throws,
                                ' Commit is skipped and the catch rolls back, so the statement is
                                ' either committed or rolled back.
                                l_intReturn = l_objCmd.ExecuteNonQuery
                                l_objTra.Commit()
                                gfnc_blnTransaction = True
                            Catch ex As Exception
                                msub_ShowMessage(ex)
                                l_objTra.Rollback()
                            End Try
                        Catch ex As Exception
                            msub_ShowMessage(ex)
                        End Try
                        ' This is the same connection as l_objCon, so the Close after this block
                        ' runs again on it.
                        l_objCmd.Connection.Close()
                    Catch ex As Exception
                        msub_ShowMessage(ex)
                    End Try
                Catch ex As Exception
                    msub_ShowMessage(ex)
                End Try
                l_objCon.Close()
            Catch ex As Exception
                msub_ShowMessage(ex)
            End Try
        Catch ex As Exception
            msub_ShowMessage(ex)
        End Try

    End Function


    ''' <summary>
    ''' Show up message for error occuring
    ''' </summary>
    ''' <param name="ex">error</param>
    Private Sub msub_ShowMessage(ByVal ex As Exception)

        ' MsgBox shows a modal dialog, so with the flag set each caught error waits for the user
        ' before the method goes on.
        If m_blnShowError = True Then
            MsgBox(ex.Message.ToString, MsgBoxStyle.Critical, mcst_strMessageTitle)
        End If

    End Sub


    ''' <summary>
    ''' Check connect string format
    ''' </summary>
    ''' <param name="strConnectString">connect string</param>
    ''' <returns>string array of user id, password and database name</returns>
    Private Function mfnc_strConnectStringSplit(ByVal strConnectString As String) As String()

        Dim l_strArray() As String = Nothing
        ' Three slots for user id, password and database; they stay empty for any rejected input.
        Dim l_strReturn(2) As String
        l_strReturn(0) = ""
        l_strReturn(1) = ""
        l_strReturn(2) = ""

        'checking connect string
        l_strArray = strConnectString.Split(CChar(" "))
        ' Any space in the input gives more than one part and rejects it.
        If l_strArray.Length > 1 Then
            Return l_strReturn
        End If

        l_strArray = strConnectString.Split(CChar("@"))
        ' Exactly one '@' is required: "u1/p1@db1" splits into {"u1/p1","db1"}, while "u1/p1" or
        ' "a@b@c" returns the empty triple.
        If l_strArray.Length > 2 Or l_strArray.Length < 2 Then
            Return l_strReturn
        End If

        ' The database part is stored before the user part is checked, so on rejection it is
        ' cleared again to keep the result all empty.
        l_strReturn(2) = l_strArray(1)
        l_strArray = l_strArray(0).Split(CChar("/"))
        ' Exactly one '/' is required before the '@'; "u1/p1" gives user "u1" and password "p1".
        ' Empty pieces pass, so "/p1@db1" gives an empty user id.
        If l_strArray.Length > 2 Or l_strArray.Length < 2 Then
            l_strReturn(2) = ""
            Return l_strReturn
        End If

        l_strReturn(0) = l_strArray(0)
        l_strReturn(1) = l_strArray(1)
        Return l_strReturn

    End Function


    ''' <summary>
    ''' Get all table names of database
    ''' </summary>
    ''' <returns>table names are store in string array</returns>
    Public Function gfnc_strTableNames() As String()

        Dim l_intCounter As Integer
        Dim l_objCon As OracleConnection
        Dim l_objCmd As OracleCommand
        Dim l_objDtp As OracleDataAdapter
        Dim l_objDst As New DataSet
        Dim l_objDtt As New DataTable
        ' Stays Nothing when the query fails or returns no rows, so callers get Nothing rather
        ' than an empty array.
        Dim l_strArray() As String = Nothing

        Try
            'creating connect object
            l_objCon = New OracleConnection(m_strConnectString)
            l_objCon.Open()
            Try
                'executing sql command
                l_objCmd = New OracleCommand("SELECT TABLE_NAME FROM USER_TABLES ORDER BY TABLE_NAME", l_objCon)
                l_objDtp = New OracleDataAdapter(l_objCmd)
                Try
                    l_objDtp.Fill(l_objDst)
                    If l_objDst.Tables(0).Rows.Count > 0 Then
                        For l_intCounter = 0 To l_objDst.Tables(0).Rows.Count - 1
                            ' The array grows by one slot per row; after three rows it has length
                            ' 3, indexes 0 to 2.
                            ReDim Preserve l_strArray(l_intCounter)
                            l_strArray(l_intCounter) = l_objDst.Tables(0).Rows(l_intCounter).Item(0).ToString.Trim
                        Next
                    End If
                Catch ex As Exception
                    msub_ShowMessage(ex)
                    l_objDtt = Nothing
                End Try
            Catch ex As Exception
                msub_ShowMessage(ex)
                l_objDtt = Nothing
            End Try
            'closing database connection
            l_objCon.Close()
        Catch ex As Exception
            msub_ShowMessage(ex)
            l_objDtt = Nothing
        End Try

        Return l_strArray

    End Function


    ''' <summary>
    ''' Get all field names of table
    ''' </summary>
    ''' <param name="strTableName">table name</param>
    ''' <returns>field names are store in string array</returns>
    Public Function gfnc_strFieldNames(ByVal strTableName As String) As String()

        Dim l_intCounter As Integer
        Dim l_objCon As OracleConnection
        Dim l_objCmd As OracleCommand
        Dim l_objDtp As OracleDataAdapter
        Dim l_objDst As New DataSet
        Dim l_objDtt As New DataTable
        Dim l_strArray() As String = Nothing

        Try
            'creating connect object
            l_objCon = New OracleConnection(m_strConnectString)
            l_objCon.Open()
            Try
                'executing sql command
                l_objCmd = New OracleCommand("SELECT COLUMN_NAME FROM USER_TAB_COLUMNS WHERE TABLE_NAME = :TABLE_NAME ORDER BY COLUMN_ID", l_objCon)
                ' If(strTableName, "") sends an empty string when Nothing is passed as the table
                ' name.
                l_objCmd.Parameters.AddWithValue("TABLE_NAME", If(strTableName, ""))
                l_objDtp = New OracleDataAdapter(l_objCmd)
                Try
                    l_objDtp.Fill(l_objDst)
                    If l_objDst.Tables(0).Rows.Count > 0 Then
                        For l_intCounter = 0 To l_objDst.Tables(0).Rows.Count - 1
                            ' Same one-slot-per-row growth as gfnc_strTableNames; each name is
                            ' trimmed before it is stored.
                            ReDim Preserve l_strArray(l_intCounter)
                            l_strArray(l_intCounter) = l_objDst.Tables(0).Rows(l_intCounter).Item(0).ToString.Trim
                        Next
                    End If
                Catch ex As Exception
                    msub_ShowMessage(ex)
                    l_objDtt = Nothing
                End Try
            Catch ex As Exception
                msub_ShowMessage(ex)
                l_objDtt = Nothing
            End Try
            'closing database connection
            l_objCon.Close()
        Catch ex As Exception
            msub_ShowMessage(ex)
            l_objDtt = Nothing
        End Try

        Return l_strArray

    End Function

End Class
