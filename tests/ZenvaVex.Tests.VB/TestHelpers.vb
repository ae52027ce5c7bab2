Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports Mono.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a program under Mono, runs UI code on its own thread, and answers the dialogs it opens.
''' </summary>
Friend Module TestHelpers

    Friend Function RunExe(ByVal strExe As String, ByVal strArgs As String, Optional ByVal strDir As String = Nothing, _
                           Optional ByVal objEnv As Dictionary(Of String, String) = Nothing) As String
        Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, strExe) & """ " & strArgs)
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        psi.StandardOutputEncoding = Text.Encoding.UTF8
        psi.WorkingDirectory = If(strDir, AppDomain.CurrentDomain.BaseDirectory)
        If objEnv IsNot Nothing Then
            For Each kv In objEnv
                psi.EnvironmentVariables(kv.Key) = kv.Value
            Next
        End If
        Using p As Process = Process.Start(psi)
            Dim strOut As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return strOut.Replace(vbCr, "")
        End Using
    End Function

    Friend Function NewTempDir() As String
        Dim strDir As String = Path.Combine(Path.GetTempPath(), "zv" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(strDir)
        Return strDir
    End Function

    Friend Sub ExecuteSql(ByVal strFile As String, ByVal strSQL As String, ParamArray objValues() As Object)
        Using con As New SqliteConnection("Data Source=" & strFile)
            con.Open()
            Using cmd As New SqliteCommand(strSQL, con)
                For i As Integer = 0 To objValues.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, objValues(i))
                Next
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>Calls a form's private event handler as the control would.</summary>
    Friend Sub Raise(ByVal objTarget As Object, ByVal strHandler As String, Optional ByVal objSender As Object = Nothing,
                     Optional ByVal objArgs As EventArgs = Nothing)
        objTarget.GetType().GetMethod(strHandler, BindingFlags.Instance Or BindingFlags.NonPublic) _
            .Invoke(objTarget, New Object() {If(objSender, objTarget), If(objArgs, EventArgs.Empty)})
    End Sub

    ''' <summary>
    ''' Runs the action on an STA thread. Each modal dialog that opens takes the next answer: text to type (or
    ''' a file to choose) and the button to press. Returns the title and text of each dialog seen.
    ''' </summary>
    Friend Function RunUi(ByVal objAction As Action, ParamArray objAnswers() As Tuple(Of String, DialogResult)) As List(Of String)
        Dim lstSeen As New List(Of String)
        Dim objError As Exception = Nothing
        Dim th As New Thread(
            Sub()
                Dim qAnswers As New Queue(Of Tuple(Of String, DialogResult))(objAnswers)
                Dim tmr As New System.Windows.Forms.Timer With {.Interval = 100}
                Dim objPending As Form = Nothing
                AddHandler tmr.Tick,
                    Sub()
                        ' A dialog is answered on the tick after it is first seen, once it has settled.
                        Dim f As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Modal AndAlso x.Visible)
                        If f IsNot objPending Then
                            objPending = f
                        ElseIf f IsNot Nothing AndAlso qAnswers.Count > 0 Then
                            objPending = Nothing
                            Answer(f, qAnswers.Dequeue(), lstSeen)
                        End If
                    End Sub
                tmr.Start()
                Try
                    objAction()
                Catch ex As Exception
                    objError = ex
                End Try
                tmr.Stop()
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    f.Dispose()
                Next
            End Sub)
        th.SetApartmentState(ApartmentState.STA)
        th.IsBackground = True
        th.Start()
        If Not th.Join(60000) Then Throw New TimeoutException("UI still waiting after: " & String.Join(" / ", lstSeen))
        If objError IsNot Nothing Then Throw New Exception(objError.ToString())
        Return lstSeen
    End Function

    ''' <summary>Opens the reply-mail master screen and runs the steps on it.</summary>
    Friend Function WithForm(ByVal objAction As Action(Of ZenvaVex.frmEntRcvMaster), ParamArray objAnswers() As Tuple(Of String, DialogResult)) As List(Of String)
        Return RunUi(Sub()
                         Using frm As New frmEntRcvMaster
                             frm.Show()
                             objAction(frm)
                         End Using
                     End Sub, objAnswers)
    End Function

    Private Sub Answer(ByVal f As Form, ByVal objAnswer As Tuple(Of String, DialogResult), ByVal lstSeen As List(Of String))
        Dim fld As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim strText As String = If(fld Is Nothing, "", CStr(fld.GetValue(f)))
        Dim txt As TextBox = AllControls(f).OfType(Of TextBox)().FirstOrDefault()
        Dim cbo As ComboBox = AllControls(f).OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
        For Each lbl As Label In AllControls(f).OfType(Of Label)()
            strText &= lbl.Text
        Next
        If txt IsNot Nothing Then strText &= "[" & txt.Text & "]"
        lstSeen.Add(f.Text & "|" & strText)
        If cbo IsNot Nothing AndAlso objAnswer.Item1 IsNot Nothing Then
            ' A file dialog: type the file name and press its Open button.
            cbo.Text = objAnswer.Item1
            f.AcceptButton.PerformClick()
            Return
        End If
        If txt IsNot Nothing AndAlso objAnswer.Item1 IsNot Nothing Then txt.Text = objAnswer.Item1
        f.DialogResult = objAnswer.Item2
    End Sub

    Private Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    Friend Function Reply(ByVal objResult As DialogResult, Optional ByVal strText As String = Nothing) As Tuple(Of String, DialogResult)
        Return Tuple.Create(strText, objResult)
    End Function

End Module
