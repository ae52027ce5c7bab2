Public Class clsPutLog

    ''' <summary>
    ''' Return the whole text of a log file
    ''' </summary>
    ''' <param name="strFileName">file name</param>
    ''' <param name="strEncoding">encoding name (for example "shift-jis")</param>
    ''' <returns>file text</returns>
    Public Function gfnc_strLog(ByVal strFileName As String, ByVal strEncoding As String) As String

        Return System.IO.File.ReadAllText(strFileName, System.Text.Encoding.GetEncoding(strEncoding))

    End Function

End Class
