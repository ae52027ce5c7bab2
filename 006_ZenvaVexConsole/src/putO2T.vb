' Runs a query against an Oracle database named by the first command-line argument and prints the
' result rows to the console as comma-separated lines. The second argument chooses where the SQL
' comes from: "@" takes text obtained through the log class from the rest of that argument, and
' "#" joins the remaining arguments into the SQL. Either way, the SQL is trimmed at its end before
' it runs. Failures, including exceptions, print a message and end the program.
Imports ClsLibGeneral.clsPutLog
Imports ZenvaVex.Database
Imports System.Data

Module putO2T

    Sub Main()

        ' Double quotes are stripped before splitting on single spaces, so a quoted "#..."
        ' argument still splits into words.
        Dim strArguments As String = Command.Replace(Chr(34), "")
        Dim strCommand() As String = strArguments.Split(" "c)
        Dim strMsg As String = ""
        Dim strRet() As String = Nothing
        Dim strBuffer As String = ""
        Dim strTnsname As String = ""
        Dim strFileName As String = ""
        Dim strSQL As String = ""
        Dim putLogD = New clsPutLog

        Try

            '***  データの取得  START  ***
            ' 引数の数チェック
            If strCommand.Length < 2 Then
                strMsg = "コマンドライン引数が不正です。"
                System.Console.WriteLine(strMsg)
                Exit Sub
            End If

            ' Only the first character of the second argument chooses the SQL source; the rest is
            ' either a name passed on or the first SQL word.
            Dim strFlg As String = Mid(strCommand(1), 1, 1)
            If strFlg = "@" Then
                strTnsname = Mid(strCommand(1), 2)
                strSQL = mfnc_strMakeSQL(putLogD.gfnc_strLog(strTnsname, "shift-jis"))
            ElseIf strFlg = "#" Then
                strSQL = mfnc_strMakeSQL(mfnc_strConnectSQL(strCommand))
            Else
                strMsg = "ＳＱＬの指定方法が不正です。"
                System.Console.WriteLine(strMsg)
                Exit Sub
            End If

            ' Oracle接続クラス準備
            Dim oraData As New conOracle(strCommand(0), False)
            ' strCommand(0) goes to the conOracle constructor unchanged; the query runs here,
            ' after the SQL has been trimmed.
            Dim dtData As DataTable = oraData.gfnc_getDataTable(strSQL)

            Dim strDataThere As String = ""
            Dim strDataLine As String = ""

            If dtData Is Nothing Then
                strMsg = "データの取得に失敗しました。"
                System.Console.WriteLine(strMsg)
                Exit Sub
            ElseIf dtData.Rows.Count = 0 Then
                ' データがない場合
                strMsg = "データが有りません"
                System.Console.WriteLine(strMsg)
                Exit Sub
            Else
                For intRow = 0 To dtData.Rows.Count - 1
                    For intColumn = 0 To dtData.Columns.Count - 1
                        ' Each field gets a leading comma; Mid(strDataLine, 2) below drops the
                        ' first one, so a row of 1 and "A" prints as 1,A.
                        strDataLine &= "," & dtData.Rows(intRow)(intColumn).ToString
                    Next
                    ' Rows are each prefixed with vbCrLf, and Mid(strDataThere, 3) on output drops
                    ' the first two-character break.
                    strDataThere &= vbCrLf & Mid(strDataLine, 2)
                    strDataLine = ""
                Next
            End If

            ' データの取得でエラーが発生していたらログを出力して処理を終了する
            If strMsg.Length > 0 Then
                System.Console.WriteLine(strMsg)
                Exit Sub
            End If

            System.Console.WriteLine(Mid(strDataThere, 3))
            '***  データの取得  END  ***

        Catch ex As Exception
            '例外が発生した時の処理
            strMsg = "データの取得に失敗しました。"
            System.Console.WriteLine(strMsg)
        End Try
    End Sub

    ''' <summary>
    ''' コマンドラインの文字をスペースでつなげる
    ''' </summary>
    ''' <param name="strCommand">文字列を含む配列「#xxxxxの前後はダブルコーテーションで括らないこと」</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function mfnc_strConnectSQL(strCommand() As String) As String

        Dim strBuffer As String = ""

        For intCount = 1 To strCommand.Length - 1
            strBuffer &= " " & strCommand(intCount).Trim
        Next

        ' Starting at character 3 skips the leading space and the "#", so "db #SELECT * FROM t"
        ' yields "SELECT * FROM t".
        Return Mid(strBuffer, 3)

    End Function
    ''' <summary>
    ''' 空白や改行や半角セミコロンが存在する場合、削除する
    ''' </summary>
    ''' <param name="strSQL">不正の文字チェック、削除をしたい文字列を渡す</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function mfnc_strMakeSQL(strSQL As String) As String

        ' Scans backwards and cuts trailing spaces, semicolons, CR and LF, stopping at the first
        ' other character: "SELECT 1;" followed by CR LF becomes "SELECT 1". An empty string skips
        ' the loop and is returned unchanged.
        For i As Integer = strSQL.Length To 1 Step -1
            Dim str1 As String = Mid(strSQL, i, 1)

            If str1 = " " Then
                strSQL = Mid(strSQL, 1, i - 1)
            ElseIf str1 = ";" Then
                strSQL = Mid(strSQL, 1, i - 1)
                ' ↓改行コード「0D」のチェック
            ElseIf str1 = Chr(13) Then
                strSQL = Mid(strSQL, 1, i - 1)
                ' ↓改行コード「0A」のチェック
            ElseIf str1 = Chr(10) Then
                strSQL = Mid(strSQL, 1, i - 1)
            Else
                Exit For
            End If
        Next

        Return strSQL

    End Function

End Module
