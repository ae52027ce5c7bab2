Imports System.Windows.Forms
Imports ZenvaVex

Public Class RcvMasterFormTests

    Private ReadOnly m_strDir As String = NewTempDir()

    Public Sub New()
        ' The form opens ".\rcvMail.db" in the working directory, made from the shipped schema.
        Directory.SetCurrentDirectory(m_strDir)
        ExecuteSql(".\rcvMail.db", File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "rcvMail.sql")))
    End Sub

    Private Sub AddRows(ByVal intFrom As Integer, ByVal intTo As Integer)
        For i As Integer = intTo To intFrom Step -1
            ExecuteSql(".\rcvMail.db", "INSERT INTO RCVMAIL VALUES (@p0, @p1, @p2, @p3)", Format(i, "0000"), "name" & i, "cmd" & i, "file" & i)
        Next
    End Sub

    Private Function StoredRows() As String
        Dim lstRows As New List(Of String)
        Using con As New Mono.Data.Sqlite.SqliteConnection("Data Source=.\rcvMail.db")
            con.Open()
            Using rdr = New Mono.Data.Sqlite.SqliteCommand("SELECT CODE, NAME FROM RCVMAIL ORDER BY CODE", con).ExecuteReader()
                While rdr.Read()
                    lstRows.Add(rdr(0).ToString & ":" & rdr(1).ToString)
                End While
            End Using
        End Using
        Return String.Join(",", lstRows)
    End Function

    Private Function Boxes(ByVal frm As frmEntRcvMaster) As String
        Return frm.txtCode.Text & "|" & frm.txtName.Text & "|" & frm.txtCommand.Text & "|" & frm.txtFileName.Text
    End Function

    <Fact>
    Public Sub Open_ListsTwelveLinesInCodeOrderAndScrollsToTheRest()
        AddRows(1, 13)
        WithForm(Sub(frm)
                     Assert.Equal("0000", frm.uctLine_01.lblCode.Text)
                     Assert.Equal("0011", frm.uctLine_12.lblCode.Text)
                     Assert.Equal("name11", frm.uctLine_12.lblName.Text)
                     Assert.True(frm.VScrollBar1.Enabled)
                     frm.VScrollBar1.Value = frm.VScrollBar1.Maximum
                     Raise(frm, "VScrollBar1_Scroll", frm.VScrollBar1, New ScrollEventArgs(ScrollEventType.EndScroll, 2))
                     Assert.Equal("0002", frm.uctLine_01.lblCode.Text)
                     Assert.Equal("0013", frm.uctLine_12.lblCode.Text)
                 End Sub)
    End Sub

    <Fact>
    Public Sub ClickLine_FillsBoxesAndHighlightsThatLineAlone()
        AddRows(1, 2)
        WithForm(Sub(frm)
                     Assert.False(frm.VScrollBar1.Enabled)
                     Assert.Equal("", frm.uctLine_04.lblCode.Text)
                     Raise(frm, "uctLine_01_Click", frm.uctLine_02)
                     Raise(frm, "uctLine_01_Click", frm.uctLine_03)
                     Assert.Equal("0002|name2|cmd2|file2", Boxes(frm))
                     Assert.Equal(Drawing.Color.LightYellow, frm.uctLine_03.BackColor)
                     Assert.NotEqual(Drawing.Color.LightYellow, frm.uctLine_02.BackColor)
                 End Sub)
    End Sub

    <Fact>
    Public Sub Entry_InsertsInCodeOrderUpdatesExistingAndIgnoresEmptyCode()
        AddRows(1, 1)
        AddRows(3, 3)
        WithForm(Sub(frm)
                     frm.txtCode.Text = "2" : frm.txtName.Text = "two"
                     Raise(frm, "cmdEntry_Click")
                     frm.txtCode.Text = "0003" : frm.txtName.Text = "three"
                     Raise(frm, "cmdEntry_Click")
                     frm.txtCode.Text = "9" : frm.txtName.Text = "nine"
                     Raise(frm, "cmdEntry_Click")
                     Assert.Equal("|||", Boxes(frm))
                     frm.txtName.Text = "no code"
                     Raise(frm, "cmdEntry_Click")
                     Assert.Equal("0002", frm.uctLine_03.lblCode.Text)
                     Assert.Equal("0009", frm.uctLine_05.lblCode.Text)
                 End Sub)
        Assert.Equal("0000:,0001:name1,0002:two,0003:three,0009:nine", StoredRows())
    End Sub

    <Fact>
    Public Sub Delete_AsksRemovesOnYesKeepsOnNoAndRefusesCode0000()
        AddRows(1, 3)
        Dim lstSeen = WithForm(Sub(frm)
                                   frm.txtCode.Text = "0002" : frm.txtName.Text = "name2"
                                   Raise(frm, "cmdDelete_Click")
                                   Assert.Equal("|||", Boxes(frm))
                                   frm.txtCode.Text = "0003" : frm.txtName.Text = "name3"
                                   Raise(frm, "cmdDelete_Click")
                                   frm.txtCode.Text = "0000"
                                   Raise(frm, "cmdDelete_Click")
                               End Sub, Reply(DialogResult.Yes), Reply(DialogResult.No), Reply(DialogResult.OK), Reply(DialogResult.OK))
        Assert.Equal("0000:,0001:name1,0003:name3", StoredRows())
        Assert.Equal(4, lstSeen.Count)
        Assert.Contains("0002：name2", lstSeen(0))
        Assert.Contains("取り止めました", lstSeen(2))
        Assert.Contains("0000 の項目を削除することは出来ません", lstSeen(3))
    End Sub

    <Fact>
    Public Sub Clear_EmptiesTheFourBoxes()
        AddRows(1, 1)
        WithForm(Sub(frm)
                     Raise(frm, "uctLine_01_Click", frm.uctLine_02)
                     Raise(frm, "cmdClear_Click")
                     Assert.Equal("|||", Boxes(frm))
                 End Sub)
    End Sub

End Class
