''' <summary>
''' conOracle の使用例：conOracleExample データベース名
''' テーブル MEMO (CODE, NAME) のあるデータベースで、テーブル名と項目名を表示し、
''' コミットするトランザクションとロールバックするトランザクションを実行する。
''' </summary>
Module conOracleExample

    Sub Main()

        Dim db As New conOracle(Command, "scott", "tiger")

        Dim strTables() As String = db.gfnc_strTableNames()
        If strTables Is Nothing Then
            Console.WriteLine("データベースを読み込めませんでした。")
            Return
        End If

        For Each strTable As String In strTables
            Console.WriteLine("TABLE " & strTable & ": " & String.Join(",", db.gfnc_strFieldNames(strTable)))
        Next

        ' 全件を入れ替えてコミットする
        If db.gfnc_blnBeginTransaction() Then
            db.gfnc_blnEndTransaction(db.gfnc_blnExecute("DELETE FROM MEMO") _
                                      And db.gfnc_blnExecute("INSERT INTO MEMO (CODE, NAME) VALUES (1, 'first')") _
                                      And db.gfnc_blnExecute("INSERT INTO MEMO (CODE, NAME) VALUES (2, 'second')"))
        End If

        ' 削除してロールバックする（何も残らない）
        If db.gfnc_blnBeginTransaction() Then
            db.gfnc_blnExecute("DELETE FROM MEMO")
            db.gfnc_blnEndTransaction(False)
        End If

        Console.WriteLine("UPDATE " & db.gfnc_blnTransaction("UPDATE MEMO SET NAME = 'updated' WHERE CODE = 1"))

        Dim dtData As DataTable = db.gfnc_getDataTable("SELECT CODE, NAME FROM MEMO ORDER BY CODE")
        If Not dtData Is Nothing Then
            For Each drRow As DataRow In dtData.Rows
                Console.WriteLine("MEMO " & drRow(0).ToString & "," & drRow(1).ToString)
            Next
        End If

    End Sub

End Module
