Imports Microsoft.Win32

Public Class edtRegistryD

    'message title
    Const mcst_strMessageTitle As String = "Registry Error Message"

    ''' <summary>
    ''' Store a value in the user's registry (HKEY_CURRENT_USER\Software\section)
    ''' </summary>
    ''' <param name="strSection">section</param>
    ''' <param name="strKey">key</param>
    ''' <param name="strValue">value</param>
    ''' <param name="blnShowError">show error dialog decision</param>
    ''' <returns>boolean result of success or not</returns>
    Public Function gfnc_blnSetRegistry(ByVal strSection As String, ByVal strKey As String, _
                                        ByVal strValue As String, ByVal blnShowError As Boolean) As Boolean

        gfnc_blnSetRegistry = False

        Try
            Using l_objKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\" & strSection)
                l_objKey.SetValue(strKey, strValue)
            End Using
            gfnc_blnSetRegistry = True
        Catch ex As Exception
            msub_ShowMessage(ex, blnShowError)
        End Try

    End Function


    ''' <summary>
    ''' Read a value from the user's registry (HKEY_CURRENT_USER\Software\section)
    ''' </summary>
    ''' <param name="strSection">section</param>
    ''' <param name="strKey">key</param>
    ''' <param name="blnShowError">show error dialog decision</param>
    ''' <returns>value, "" when none is stored or on an error</returns>
    Public Function gfnc_strRegistry(ByVal strSection As String, ByVal strKey As String, _
                                     ByVal blnShowError As Boolean) As String

        gfnc_strRegistry = ""

        Try
            gfnc_strRegistry = If(Registry.GetValue("HKEY_CURRENT_USER\Software\" & strSection, strKey, ""), "").ToString
        Catch ex As Exception
            msub_ShowMessage(ex, blnShowError)
        End Try

    End Function


    ''' <summary>
    ''' Show up message for error occuring
    ''' </summary>
    Private Sub msub_ShowMessage(ByVal ex As Exception, ByVal blnShowError As Boolean)

        If blnShowError = True Then
            MsgBox(ex.Message.ToString, MsgBoxStyle.Critical, mcst_strMessageTitle)
        End If

    End Sub

End Class
