Imports ZenvaVex.Database

Public Class DatabaseTests

    <Fact>
    Public Sub ConSQLite_GivesNothingForNoRowsOrErrorsAndFalseForFailedStatements()
        Dim strFile As String = Path.Combine(NewTempDir(), "t.db")
        ExecuteSql(strFile, "CREATE TABLE T (A INTEGER)")
        Dim db As New conSQLite(strFile)
        Assert.Null(db.gfnc_getDataTable("SELECT A FROM T"))
        Assert.Null(db.gfnc_getDataTable("SELECT NOSUCH FROM T"))
        Assert.False(db.gfnc_blnExecute("INSERT INTO T VALUES (1)"))
        Assert.True(db.gfnc_blnBeginTransaction())
        Assert.True(db.gfnc_blnExecute("INSERT INTO T VALUES (1)"))
        Assert.False(db.gfnc_blnExecute("INSERT INTO NOSUCH VALUES (1)"))
        Assert.False(db.gfnc_blnEndTransaction(False))
        Assert.Null(db.gfnc_getDataTable("SELECT A FROM T"))
        Assert.True(db.gfnc_blnBeginTransaction())
        db.gfnc_blnExecute("INSERT INTO T VALUES (2)")
        Assert.True(db.gfnc_blnEndTransaction(True))
        Assert.Equal(2L, db.gfnc_getDataTable("SELECT A FROM T").Rows(0)(0))
    End Sub

End Class
