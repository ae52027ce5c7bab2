Imports System.Windows.Forms
Imports Microsoft.Win32
Imports ZenvaVex

Public Class RcvMasterMenuTests

    Private ReadOnly m_strDir As String = NewTempDir()

    Public Sub New()
        Directory.SetCurrentDirectory(m_strDir)
        ExecuteSql(".\rcvMail.db", File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "rcvMail.sql")))
        Registry.CurrentUser.DeleteSubKeyTree("Software\rcvMail", False)
    End Sub

    Private Function Stored(ByVal strKey As String) As Object
        Return Registry.GetValue("HKEY_CURRENT_USER\Software\rcvMail", strKey, Nothing)
    End Function

    Private Function Script(ByVal strName As String, ByVal strBody As String) As String
        Dim strFile As String = Path.Combine(m_strDir, strName)
        File.WriteAllText(strFile, "#!/bin/sh" & vbLf & strBody & vbLf)
        Process.Start("chmod", "+x " & strFile).WaitForExit()
        Return strFile
    End Function

    <Fact>
    Public Sub TestButton_RunsCommandThenOpensResultFileInNotepad()
        Dim strResult As String = Path.Combine(m_strDir, "result.txt")
        Dim strShown As String = Path.Combine(m_strDir, "shown.txt")
        Dim strCommand As String = Script("cmd.sh", "echo done > " & strResult)
        Script("notepad.exe", "cat ""$1"" > " & strShown)
        Dim strPath As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", m_strDir & ":" & strPath)
        Try
            Dim lstSeen = WithForm(Sub(frm)
                                       frm.txtCommand.Text = strCommand
                                       frm.txtFileName.Text = strResult
                                       Raise(frm, "cmdTest_Click")
                                       frm.txtCommand.Text = Path.Combine(m_strDir, "nosuch")
                                       Raise(frm, "cmdTest_Click")
                                   End Sub, Reply(DialogResult.OK))
            Assert.Equal({"メール返信項目メンテナンス|コマンド実行テストに失敗しました。"}, lstSeen)
        Finally
            Environment.SetEnvironmentVariable("PATH", strPath)
        End Try
        For i As Integer = 1 To 50
            If File.Exists(strShown) AndAlso File.ReadAllText(strShown) <> "" Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Equal("done" & vbLf, File.ReadAllText(strShown))
    End Sub

    <Fact>
    Public Sub FileButtons_PutTheChosenPathsIntoFileNameAndCommand()
        Dim strLog As String = Script("a.log", "")
        Dim strCmd As String = Script("b.sh", "")
        WithForm(Sub(frm)
                     Raise(frm, "Button1_Click")
                     Raise(frm, "Button2_Click")
                     Assert.Equal(strLog, frm.txtFileName.Text)
                     Assert.Equal(strCmd, frm.txtCommand.Text)
                 End Sub, Reply(DialogResult.OK, strLog), Reply(DialogResult.OK, strCmd))
    End Sub

    <Fact>
    Public Sub AddressMenu_StoresOnlyAnAddressWithAtAndDot()
        WithForm(Sub(frm)
                     Raise(frm, "mnuAddress_Click")
                     Raise(frm, "mnuAddress_Click")
                     Raise(frm, "mnuAddress_Click")
                 End Sub, Reply(DialogResult.OK, "user@example.com"), Reply(DialogResult.OK, "user-at-example"), Reply(DialogResult.Cancel, "x@y.z"))
        Assert.Equal("user@example.com", Stored("Address"))
    End Sub

    <Fact>
    Public Sub DetailsMenu_AsksFourValuesPrefilledAndStoresTheNonEmptyOnes()
        Registry.SetValue("HKEY_CURRENT_USER\Software\rcvMail", "Address", "user@example.com")
        Registry.SetValue("HKEY_CURRENT_USER\Software\rcvMail", "POP3Server", "old.pop")
        Dim lstSeen = WithForm(Sub(frm) Raise(frm, "mnuDetails_Click"),
                               Reply(DialogResult.OK, "pop.example.com"), Reply(DialogResult.OK, "smtp.example.com"),
                               Reply(DialogResult.Cancel, "ignored"), Reply(DialogResult.OK, "secret"))
        Assert.Equal(4, lstSeen.Count)
        Assert.All(lstSeen, Sub(s) Assert.StartsWith("user@example.com|", s))
        Assert.EndsWith("[old.pop]", lstSeen(0))
        Assert.Equal({"pop.example.com", "smtp.example.com", Nothing, "secret"},
                     {Stored("POP3Server"), Stored("SMTPServer"), Stored("UserID"), Stored("Password")})
    End Sub

    <Fact>
    Public Sub QuitMenu_ClosesTheScreen()
        WithForm(Sub(frm)
                     Raise(frm, "mnuQuit_Click")
                     Assert.True(frm.IsDisposed)
                 End Sub)
    End Sub

End Class
