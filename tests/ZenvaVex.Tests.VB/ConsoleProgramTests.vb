Public Class ConsoleProgramTests

    <Fact>
    Public Sub Ping_PrintsSuccessForLoopbackAndFailureForUnknownHost()
        Assert.Equal("127.0.0.1：接続成功" & vbLf, RunExe("chkPingPongPangC.exe", "127.0.0.1"))
        Assert.Equal("nosuch.invalid：処理失敗" & vbLf, RunExe("chkPingPongPangC.exe", "nosuch.invalid"))
    End Sub

    Private Function PutO2T(ByVal strArgs As String, ByVal strDir As String) As String
        Return RunExe("putO2T.exe", strArgs, strDir, New Dictionary(Of String, String) From {{"ZENVAVEX_ORACLE_DIR", strDir}})
    End Function

    Private Function NewDatabase() As String
        Dim strDir As String = NewTempDir()
        ExecuteSql(Path.Combine(strDir, "testdb"), "CREATE TABLE ITEM (CODE INTEGER, NAME TEXT)")
        ExecuteSql(Path.Combine(strDir, "testdb"), "INSERT INTO ITEM VALUES (@p0, @p1), (@p2, @p3)", 2, "two", 1, "一")
        Return strDir
    End Function

    <Fact>
    Public Sub PutO2T_PrintsQueryFromCommandLineAsCsv()
        Assert.Equal("1,一" & vbLf & "2,two" & vbLf, PutO2T("scott/tiger@testdb #select CODE,NAME from ITEM order by CODE", NewDatabase()))
    End Sub

    <Fact>
    Public Sub PutO2T_PrintsQueryFromShiftJisFileWithTrailingSemicolonCut()
        Dim strDir As String = NewDatabase()
        File.WriteAllText(Path.Combine(strDir, "q.sql"), "select NAME from ITEM where NAME = '一' ;" & vbCrLf, Text.Encoding.GetEncoding("shift-jis"))
        Assert.Equal("一" & vbLf, PutO2T("scott/tiger@testdb @q.sql", strDir))
    End Sub

    <Fact>
    Public Sub PutO2T_ReportsBadArgumentsAndFailedQueries()
        Dim strDir As String = NewDatabase()
        Assert.Equal("コマンドライン引数が不正です。" & vbLf, PutO2T("scott/tiger@testdb", strDir))
        Assert.Equal("ＳＱＬの指定方法が不正です。" & vbLf, PutO2T("scott/tiger@testdb select", strDir))
        Assert.Equal("データの取得に失敗しました。" & vbLf, PutO2T("scott/tiger@testdb #select * from NOSUCH", strDir))
        Assert.Equal("データの取得に失敗しました。" & vbLf, PutO2T("scott/tiger@nodb #select 1", strDir))
    End Sub

    <Fact>
    Public Sub ConOracleExample_ListsNamesCommitsAndRollsBack()
        Dim strDir As String = NewTempDir()
        ExecuteSql(Path.Combine(strDir, "exdb"), "CREATE TABLE MEMO (CODE INTEGER, NAME TEXT)")
        ExecuteSql(Path.Combine(strDir, "exdb"), "CREATE TABLE ADDR (ID INTEGER, MAIL TEXT, NOTE TEXT)")
        Assert.Equal("TABLE ADDR: ID,MAIL,NOTE" & vbLf & "TABLE MEMO: CODE,NAME" & vbLf & "UPDATE True" & vbLf &
                     "MEMO 1,updated" & vbLf & "MEMO 2,second" & vbLf,
                     RunExe("conOracleExample.exe", "exdb", strDir, New Dictionary(Of String, String) From {{"ZENVAVEX_ORACLE_DIR", strDir}}))
        Assert.Equal("データベースを読み込めませんでした。" & vbLf,
                     RunExe("conOracleExample.exe", "nodb", strDir, New Dictionary(Of String, String) From {{"ZENVAVEX_ORACLE_DIR", strDir}}))
    End Sub

End Class
