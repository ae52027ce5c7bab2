''' <summary>
''' メールアドレスごとの受信・送信情報を入力してレジストリに保存する
''' </summary>
Public Class entMailInfoD

    Private Const mcst_strSection As String = "rcvMail"

    Private m_strAddress As String

    Public Sub New(ByVal strAddress As String)
        m_strAddress = strAddress
    End Sub

    ''' <summary>
    ''' POP3サーバ、SMTPサーバ、ユーザID、パスワードを順に入力する。空の入力（キャンセル）は保存しない。
    ''' </summary>
    Public Sub gsub_setMailInfo()
        Dim clsRegistryD As New edtRegistryD

        msub_setItem(clsRegistryD, "POP3Server", "POP3サーバを入力して下さい")
        msub_setItem(clsRegistryD, "SMTPServer", "SMTPサーバを入力して下さい")
        msub_setItem(clsRegistryD, "UserID", "ユーザIDを入力して下さい")
        msub_setItem(clsRegistryD, "Password", "パスワードを入力して下さい")
    End Sub

    Private Sub msub_setItem(ByVal clsRegistryD As edtRegistryD, ByVal strKey As String, ByVal strPrompt As String)
        Dim strValue As String

        strValue = InputBox(strPrompt, m_strAddress, clsRegistryD.gfnc_strRegistry(mcst_strSection, strKey, False))
        If strValue.Length > 0 Then
            clsRegistryD.gfnc_blnSetRegistry(mcst_strSection, strKey, strValue, False)
        End If
    End Sub

End Class
