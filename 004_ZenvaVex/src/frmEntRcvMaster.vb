''' <summary>
''' Maintains the RCVMAIL table in the SQLite file rcvMail.db, where each row pairs a four-digit
''' code with a name, a command and a file name. Rows are read into m_aryLineData in code order, and
''' twelve fixed line controls show a window of that array that starts at the vertical scroll bar's
''' value. Clicking a line copies its row into the edit boxes. Entry and Delete rebuild the array in
''' code order, then mfnc_blnInsData empties the table and reinserts the whole array in one
''' transaction, after which the form is blanked, reloaded and redrawn. Test runs the entered
''' command and opens the entered file in Notepad, and the menus store or read a mail address in the
''' registry.
''' </summary>
Public Class frmEntRcvMaster

    'モジュールレベル定数定義
    Private Const mcst_strProgramCode As String = "entRcvMailMaster"
    Private Const mcst_strProgramName As String = "メール返信項目メンテナンス"
    ''' <summary>
    ''' Must equal the number of uctLine_NN controls in the Select Case blocks, because indexes past
    ''' 11 fall to Case Else and reuse the control selected last.
    ''' </summary>
    Private Const mcst_intLineCNT As Integer = 12        '１フォームで表示できる行数
    'モジュールレベル構造定義
    Structure m_typLineData
        Dim strCode As String
        Dim strName As String
        Dim strCommand As String
        Dim strFileName As String
    End Structure
    'モジュールレベル変数定義
    Private m_intActData As Integer
    ''' <summary>
    ''' All rows read from the table, in CODE order; Entry and Delete replace its contents and
    ''' mfnc_blnInsData writes it back in full.
    ''' </summary>
    Private m_aryLineData() As m_typLineData = Nothing

    ''' <summary>
    ''' msub_getValue must run before msub_setValue, because the redraw reads the array and the
    ''' scroll bar range that the load sets.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        uctTitle.lblCode.Text = "CODE"
        uctTitle.lblName.Text = "名称"
        uctTitle.lblCommand.Text = "コマンド"
        uctTitle.lblFileName.Text = "ファイル名"

        Me.Text = mcst_strProgramName

        'フォームの初期設定
        msub_intForm()

        msub_getValue()         '画面に表示するべきデータを読み込む
        msub_setValue()         '画面に数値を設定する 

    End Sub

    ''' <summary>
    ''' Blanks all twelve lines and removes any highlight; msub_setValue fills only as many lines as
    ''' there are rows, so this reset is what keeps lines beyond the data empty.
    ''' </summary>
    Private Sub msub_intForm()
        Dim i As Integer
        Dim uctLine As uctLineData = Nothing

        For i = 0 To mcst_intLineCNT - 1
            Select Case i
                Case 0 : uctLine = Me.uctLine_01
                Case 1 : uctLine = Me.uctLine_02
                Case 2 : uctLine = Me.uctLine_03
                Case 3 : uctLine = Me.uctLine_04
                Case 4 : uctLine = Me.uctLine_05
                Case 5 : uctLine = Me.uctLine_06
                Case 6 : uctLine = Me.uctLine_07
                Case 7 : uctLine = Me.uctLine_08
                Case 8 : uctLine = Me.uctLine_09
                Case 9 : uctLine = Me.uctLine_10
                Case 10 : uctLine = Me.uctLine_11
                Case 11 : uctLine = Me.uctLine_12
                Case Else
            End Select
            uctLine.lblCode.Text = ""
            uctLine.lblName.Text = ""
            uctLine.lblCommand.Text = ""
            uctLine.lblFileName.Text = ""
            ' Nothing is Color.Empty, which resets the control to its default background and
            ' clears the LightYellow selection set by the click handler.
            uctLine.BackColor = Nothing
        Next

    End Sub
    Private Sub msub_getValue()
        '****************************************************************
        '処理概要：RCVMAILテーブルのデータを読み込む
        '引数　　：なし
        '戻り値　：なし
        '****************************************************************
        Dim cls_db As Database.conSQLite
        Dim dtb_data As DataTable
        Dim i As Integer

        ' The relative path is resolved against the process's current directory.
        cls_db = New Database.conSQLite(".\rcvMail.db", False)
        dtb_data = cls_db.gfnc_getDataTable(mfnc_sqlGetData)

        ' The array keeps one element even when no rows come back, so its Length is at least 1
        ' after this method; that element's fields are then Nothing.
        ReDim m_aryLineData(0)
        If Not dtb_data Is Nothing Then
            For i = 0 To dtb_data.Rows.Count - 1
                ReDim Preserve m_aryLineData(i)
                ' The CODE value is converted to Integer and padded, e.g. 7 becomes "0007"; a
                ' value that cannot convert throws here.
                m_aryLineData(i).strCode = Format(CType(dtb_data.Rows(i).Item(0), Integer), "0000")
                m_aryLineData(i).strName = dtb_data.Rows(i).Item(1).ToString.Trim
                m_aryLineData(i).strCommand = dtb_data.Rows(i).Item(2).ToString.Trim
                m_aryLineData(i).strFileName = dtb_data.Rows(i).Item(3).ToString.Trim
            Next
        End If

        ' The scroll value is the array index shown on the first line, so Maximum = rows - 12;
        ' with 20 rows Maximum is 8 and value 8 shows rows 8 to 19. With exactly 12 rows Maximum
        ' is 0 but the bar stays enabled.
        If m_aryLineData.Length < mcst_intLineCNT Then
            Me.VScrollBar1.Maximum = 0
            Me.VScrollBar1.Enabled = False
        Else
            Me.VScrollBar1.Maximum = m_aryLineData.Length - mcst_intLineCNT
            ' Pulls the window start back when the data has shrunk, e.g. after a delete.
            If Me.VScrollBar1.Maximum < Me.VScrollBar1.Value Then
                Me.VScrollBar1.Value = Me.VScrollBar1.Maximum
            End If
            VScrollBar1.Enabled = True
        End If

        Call msub_setLineInfo()

    End Sub
    ''' <summary>
    ''' Each line shows the row at index line + VScrollBar1.Value and keeps that absolute index in
    ''' its Tag, which the click handler uses to find the row again.
    ''' </summary>
    Private Sub msub_setValue()
        '****************************************************************
        '処理概要：画面の各行に読み込んだデータを設定する
        '引数　　：なし
        '戻り値　：なし
        '****************************************************************

        Dim irow As Integer
        Dim intForCNT As Integer
        Dim uctSetLine As uctLineData = Nothing

        If Not m_aryLineData Is Nothing Then
            If m_aryLineData.Length < mcst_intLineCNT Then
                intForCNT = m_aryLineData.Length
            Else
                intForCNT = mcst_intLineCNT
            End If

            'User Control へデータを設定する 
            For irow = 0 To intForCNT - 1
                Select Case irow
                    Case 0 : uctSetLine = Me.uctLine_01
                    Case 1 : uctSetLine = Me.uctLine_02
                    Case 2 : uctSetLine = Me.uctLine_03
                    Case 3 : uctSetLine = Me.uctLine_04
                    Case 4 : uctSetLine = Me.uctLine_05
                    Case 5 : uctSetLine = Me.uctLine_06
                    Case 6 : uctSetLine = Me.uctLine_07
                    Case 7 : uctSetLine = Me.uctLine_08
                    Case 8 : uctSetLine = Me.uctLine_09
                    Case 9 : uctSetLine = Me.uctLine_10
                    Case 10 : uctSetLine = Me.uctLine_11
                    Case 11 : uctSetLine = Me.uctLine_12
                    Case Else
                End Select
                'エラートラップ
                Try
                    uctSetLine.lblCode.Text = Format(CInt(m_aryLineData(irow + Me.VScrollBar1.Value).strCode), "0000")
                    uctSetLine.lblName.Text = m_aryLineData(irow + Me.VScrollBar1.Value).strName
                    uctSetLine.lblCommand.Text = m_aryLineData(irow + Me.VScrollBar1.Value).strCommand
                    uctSetLine.lblFileName.Text = m_aryLineData(irow + Me.VScrollBar1.Value).strFileName
                    ' Absolute array index, not the line number, so it stays correct after
                    ' scrolling.
                    uctSetLine.Tag = irow + Me.VScrollBar1.Value
                Catch ex As Exception
                    ' When the index runs past the last row, Value is lowered by one and the same
                    ' line is filled again from the new offset; an exception inside this Catch is
                    ' not caught here.
                    Me.VScrollBar1.Value = Me.VScrollBar1.Value - 1
                    uctSetLine.lblCode.Text = Format(CInt(m_aryLineData(irow + Me.VScrollBar1.Value).strCode), "0000")
                    uctSetLine.lblName.Text = m_aryLineData(irow + Me.VScrollBar1.Value).strName
                    uctSetLine.lblCommand.Text = m_aryLineData(irow + Me.VScrollBar1.Value).strCommand
                    uctSetLine.lblFileName.Text = m_aryLineData(irow + Me.VScrollBar1.Value).strFileName
                    uctSetLine.Tag = irow + Me.VScrollBar1.Value
                End Try
            Next
        End If
        ' Keeps the counter labels hidden after each redraw.
        Call msub_setLineInfo()

    End Sub

    ''' <summary>
    ''' The Entry and Delete handlers rely on the array being in code order, which this ORDER BY
    ''' gives; codes are written back zero-padded, so text order matches numeric order.
    ''' </summary>
    Private Function mfnc_sqlGetData() As String
        '****************************************************************
        '処理概要：RCVMAILテーブルから、今表示するべきデータを読み込む為のSQLクエリを作成する
        '引数　　：なし
        '戻り値　：読み込む為のSQLクエリ
        '****************************************************************
        Dim strSQLQuery As String

        strSQLQuery = ""
        strSQLQuery = strSQLQuery & "SELECT CODE, NAME, COMMAND, FILENAME FROM RCVMAIL ORDER BY CODE"

        mfnc_sqlGetData = strSQLQuery

    End Function

    ''' <summary>
    ''' Shared by all twelve lines; sender is used late-bound, and its child controls are taken by
    ''' position: 3 code, 2 name, 1 command, 0 file name.
    ''' </summary>
    Private Sub uctLine_01_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
     Handles uctLine_01.Click, _
     uctLine_02.Click, _
     uctLine_03.Click, _
     uctLine_04.Click, _
     uctLine_05.Click, _
     uctLine_06.Click, _
     uctLine_07.Click, _
     uctLine_08.Click, _
     uctLine_09.Click, _
     uctLine_10.Click, _
     uctLine_11.Click, _
     uctLine_12.Click

        Dim intTagNo As Integer
        Dim i As Integer
        Dim uctLines As uctLineData = Nothing

        'Labelコントロールのtagにベース行配列の要素No 
        If sender.controls.item(3).text = "" Then
            Return
        End If
        intTagNo = CInt(sender.tag)

        ' Clears the highlight from every line before marking the clicked one, so at most one line
        ' is highlighted.
        For i = 0 To mcst_intLineCNT - 1
            Select Case i
                Case 0 : uctLines = Me.uctLine_01
                Case 1 : uctLines = Me.uctLine_02
                Case 2 : uctLines = Me.uctLine_03
                Case 3 : uctLines = Me.uctLine_04
                Case 4 : uctLines = Me.uctLine_05
                Case 5 : uctLines = Me.uctLine_06
                Case 6 : uctLines = Me.uctLine_07
                Case 7 : uctLines = Me.uctLine_08
                Case 8 : uctLines = Me.uctLine_09
                Case 9 : uctLines = Me.uctLine_10
                Case 10 : uctLines = Me.uctLine_11
                Case 11 : uctLines = Me.uctLine_12
                Case Else
            End Select
            uctLines.BackColor = Nothing
        Next
        sender.backcolor = System.Drawing.Color.LightYellow

        ' Copies the displayed values back into the row at the line's Tag index, redraws, then
        ' fills the edit boxes from that row.
        Me.m_aryLineData(CInt(sender.tag)).strCode = sender.controls.item(3).text
        Me.m_aryLineData(CInt(sender.tag)).strName = sender.controls.item(2).text
        Me.m_aryLineData(CInt(sender.tag)).strCommand = sender.controls.item(1).text
        Me.m_aryLineData(CInt(sender.tag)).strFileName = sender.controls.item(0).text
        Call msub_setValue()
        txtCode.Text = Me.m_aryLineData(CInt(sender.tag)).strCode
        txtName.Text = Me.m_aryLineData(CInt(sender.tag)).strName
        txtCommand.Text = Me.m_aryLineData(CInt(sender.tag)).strCommand
        txtFileName.Text = Me.m_aryLineData(CInt(sender.tag)).strFileName
    End Sub

    ''' <summary>
    ''' Each scroll event rereads the whole table before redrawing the window at the new Value.
    ''' </summary>
    Private Sub VScrollBar1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VScrollBar1.Scroll
        Call msub_intForm()
        msub_getValue()         '画面に表示するべきデータを読み込む
        msub_setValue()         '画面に数値を設定する 

    End Sub

    ''' <summary>
    ''' Only the edit boxes are cleared; the array and the table are unchanged.
    ''' </summary>
    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        txtCode.Text = ""
        txtName.Text = ""
        txtCommand.Text = ""
        txtFileName.Text = ""
    End Sub

    ''' <summary>
    ''' Merges the edit boxes into a copy one slot longer than the array in a single pass over the
    ''' sorted rows. Example with codes 0001, 0003, 0005: entering 3 replaces index 1; entering 4 is
    ''' placed at index 2 and 0005 moves to 3; entering 9 matches nothing and is put in the last
    ''' slot.
    ''' </summary>
    Private Sub cmdEntry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEntry.Click

        Dim aryLineData() As m_typLineData = Nothing
        Dim strCode As String
        Dim intInsNo As Integer
        Dim ibln_editSts As Boolean
        Dim ibln_insSts As Boolean
        Dim i As Integer

        If Me.txtCode.Text.Length = 0 Then
            Exit Sub
        End If

        ' The code is padded so it compares with stored codes as text; a non-numeric entry throws
        ' InvalidCastException from CInt.
        strCode = Format(CInt(txtCode.Text), "0000")
        ibln_insSts = True
        intInsNo = 0
        ibln_editSts = False

        ReDim aryLineData(m_aryLineData.Length)

        For i = 0 To m_aryLineData.Length - 1
            Select Case m_aryLineData(i).strCode
                ' Rows before the insertion point keep their index, since the shift intInsNo is
                ' still 0 for them.
                Case Is < strCode
                    aryLineData(i) = m_aryLineData(i)
                ' After a match ibln_insSts is False, so larger codes are copied to their own
                ' index without a shift.
                Case Is = strCode
                    aryLineData(i).strCode = strCode
                    aryLineData(i).strName = txtName.Text.Trim
                    aryLineData(i).strCommand = txtCommand.Text.Trim
                    aryLineData(i).strFileName = txtFileName.Text.Trim
                    ibln_insSts = False
                    ibln_editSts = True
                Case Is > strCode
                    If ibln_insSts = True Then
                        aryLineData(i).strCode = strCode
                        aryLineData(i).strName = txtName.Text.Trim
                        aryLineData(i).strCommand = txtCommand.Text.Trim
                        aryLineData(i).strFileName = txtFileName.Text.Trim
                        intInsNo = 1
                        ibln_insSts = False
                        ibln_editSts = True
                    End If
                    ' Once the new row is placed, intInsNo stays 1 and every later row moves one
                    ' slot down.
                    aryLineData(i + intInsNo) = m_aryLineData(i)
            End Select
        Next
        ' No equal or larger code was found, so the new row goes at the end.
        If ibln_editSts = False Then
            aryLineData(aryLineData.Length - 1).strCode = strCode
            aryLineData(aryLineData.Length - 1).strName = txtName.Text.Trim
            aryLineData(aryLineData.Length - 1).strCommand = txtCommand.Text.Trim
            aryLineData(aryLineData.Length - 1).strFileName = txtFileName.Text.Trim
        End If
        'データ追加時に最終行が''だった場合無条件に存在するので削除対象として削除する
        If aryLineData(aryLineData.Length - 1).strCode = "" Then
            ReDim Preserve aryLineData(aryLineData.Length - 2)
        End If
        Me.m_aryLineData = aryLineData

        ' Only on success is the form reloaded from the table and the edit boxes cleared;
        ' otherwise the boxes keep the entered values.
        If mfnc_blnInsData() = True Then
            msub_intForm()
            Me.msub_getValue()
            Call msub_setValue()
            txtCode.Text = ""
            txtName.Text = ""
            txtCommand.Text = ""
            txtFileName.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Empties the table and reinserts every element of m_aryLineData inside one transaction. It
    ''' returns False only when one of the inserts fails, after ending the transaction with False.
    ''' </summary>
    Private Function mfnc_blnInsData() As Boolean
        Dim i As Integer
        Dim ibln_blnInsData As Boolean = False
        Dim strTitle As String
        Dim cls_db As Database.conSQLite

        cls_db = New Database.conSQLite(".\rcvMail.db", True)

        strTitle = ""
        If cls_db.gfnc_blnBeginTransaction Then
            '削除用SQL文取得
            If cls_db.gfnc_blnExecute(mfnc_sqlDeleteData) Then
                '登録用SQL分取得
                For i = 0 To m_aryLineData.Length - 1
                    If Not cls_db.gfnc_blnExecute(mfnc_sqlInsertData(m_aryLineData(i))) Then
                        cls_db.gfnc_blnEndTransaction(False)
                        Return ibln_blnInsData
                    End If
                Next
            End If
        End If
        cls_db.gfnc_blnEndTransaction(True)
        ibln_blnInsData = True

        Return ibln_blnInsData

    End Function

    Private Function mfnc_sqlDeleteData() As String
        '****************************************************************
        '処理概要：RCVMAILテーブルのデータを削除する為のSQLクエリを作成する
        '引数　　：なし
        '戻り値　：削除する為のSQLクエリ
        '****************************************************************
        Dim strSQLQuery As String

        strSQLQuery = ""
        ' LIKE '%' matches every non-null CODE, so the table is emptied before the full reinsert.
        strSQLQuery = strSQLQuery & "DELETE FROM RCVMAIL WHERE CODE LIKE '%'"

        mfnc_sqlDeleteData = strSQLQuery

    End Function

    ''' <summary>
    ''' No column list is given, so the values go in the table's column order: code, name, command,
    ''' file name. Single quotes are doubled, e.g. it's becomes 'it''s'.
    ''' </summary>
    Private Function mfnc_sqlInsertData(ByVal aryValue As m_typLineData) As String
        '****************************************************************
        '処理概要：SQLiteテーブルにデータを登録する為のSQLクエリを作成する
        '引数　　：aryValue  登録データ配列
        '戻り値　：登録する為のSQLクエリ
        '****************************************************************
        Dim strSQLQuery As String

        strSQLQuery = ""
        strSQLQuery = strSQLQuery & "INSERT INTO RCVMAIL VALUES ("
        strSQLQuery = strSQLQuery & " '" & Replace(aryValue.strCode, "'", "''") & "'"
        strSQLQuery = strSQLQuery & ",'" & Replace(aryValue.strName, "'", "''") & "'"
        strSQLQuery = strSQLQuery & ",'" & Replace(aryValue.strCommand, "'", "''") & "'"
        strSQLQuery = strSQLQuery & ",'" & Replace(aryValue.strFileName, "'", "''") & "')"

        mfnc_sqlInsertData = strSQLQuery

    End Function

    ''' <summary>
    ''' Refuses code 0000, asks for confirmation, then removes the matching row by shifting later
    ''' rows one place left and saves the whole array.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim i As Integer
        Dim intDelNo As Integer
        Dim strForState As String
        Dim strMsg As String
        ' This is the same array object, not a copy; shifting left reads index i + 1 before that
        ' index is overwritten. After a ReDim Preserve, aryValue still refers to the longer array.
        Dim aryValue() As m_typLineData = Me.m_aryLineData

        intDelNo = 0
        If Me.txtCode.Text.Length = 0 Then
            Exit Sub
        End If

        ' Code 0000 cannot be deleted, and a message says so.
        If Format(CInt(txtCode.Text), "0000") = "0000" Then
            'メッセージの設定
            strMsg = "0000 の項目を削除することは出来ません"
            'メッセージの表示
            MsgBox(strMsg, MsgBoxStyle.Critical, mcst_strProgramName)
            Exit Sub
        End If

        'メッセージの設定
        strMsg = ""
        strMsg = strMsg & Format(CInt(Me.txtCode.Text), "0000") & "：" & Me.txtName.Text.Trim & vbCrLf
        strMsg = strMsg & "を削除しますか？"
        'メッセージの表示
        If MsgBox(strMsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, mcst_strProgramName) = MsgBoxResult.No Then
            strMsg = ""
            strMsg = strMsg & Format(CInt(Me.txtCode.Text), "0000") & "：" & Me.txtName.Text.Trim & vbCrLf
            strMsg = strMsg & "を削除するのを取り止めました。"
            'メッセージの表示
            MsgBox(strMsg, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, mcst_strProgramName)
            Exit Sub
        End If

        strForState = Format(CType(Me.txtCode.Text, Integer), "0000")

        'Moveデータの取得
        For i = 0 To Me.m_aryLineData.Length - 1
            Select Case Me.m_aryLineData(i).strCode
                Case Is > strForState
                    intDelNo = 1
                Case Is = strForState
                    ' Deleting the last row just drops it; the loop bound was fixed when the For
                    ' began, and the bounds check below skips any further copy.
                    If i = Me.m_aryLineData.Length - 1 Then
                        ReDim Preserve Me.m_aryLineData(Me.m_aryLineData.Length - 2)
                    Else
                        intDelNo = 1
                    End If
                Case Is < strForState
                    intDelNo = 0
            End Select
            ' Keeps each read inside aryValue and each write inside the array, which may now be
            ' shorter.
            If i + intDelNo <= Me.m_aryLineData.Length - 1 Then
                Me.m_aryLineData(i) = aryValue(i + intDelNo)
            End If
        Next

        'データ削除時に最終行が最終行と一緒の場合削除されていないので削除
        If Me.m_aryLineData.Length > 1 Then
            If m_aryLineData(Me.m_aryLineData.Length - 1).strCode = m_aryLineData(Me.m_aryLineData.Length - 2).strCode Then
                ReDim Preserve Me.m_aryLineData(Me.m_aryLineData.Length - 2)
            End If
        End If

        If mfnc_blnInsData() = True Then
            msub_intForm()
            Me.msub_getValue()
            Call msub_setValue()
            txtCode.Text = ""
            txtName.Text = ""
            txtCommand.Text = ""
            txtFileName.Text = ""
        End If

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Starts the entered command and waits for it to finish, which blocks the form meanwhile, then
    ''' opens the entered file in Notepad. Any exception, e.g. from an empty or missing command,
    ''' shows the failure message.
    ''' </summary>
    Private Sub cmdTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTest.Click

        Dim shell_sts As Integer
        Dim p As New System.Diagnostics.Process
        Dim strLogFileName As String
        Dim strErrMsg As String

        strLogFileName = Me.txtFileName.Text.Trim
        strErrMsg = ""
        Try
            p.StartInfo.FileName = Me.txtCommand.Text
            p.Start()
            p.WaitForExit()

            ' The quotes keep a file name with spaces together as one argument, and False means
            ' Notepad is not waited for.
            shell_sts = Shell("notepad.exe """ & strLogFileName & """", AppWinStyle.NormalFocus, False)
        Catch ex As Exception
            strErrMsg = "コマンド実行テストに失敗しました。"
            MsgBox(strErrMsg, MsgBoxStyle.Critical, mcst_strProgramName)
        End Try

    End Sub

    ''' <summary>
    ''' Hides the three caption and value label pairs; it runs after each load and redraw, so they
    ''' are hidden then.
    ''' </summary>
    Private Sub msub_setLineInfo()

        Me.capDataCNT.Visible = False
        Me.lblDataCNT.Visible = False
        Me.capMaxValue.Visible = False
        Me.lblMaxValue.Visible = False
        Me.capValue.Visible = False
        Me.lblValue.Visible = False

    End Sub

    ''' <summary>
    ''' Puts the chosen file's path in the file name box; Button2 does the same for the command box.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim DialogRtn As DialogResult = OpenFileDialog1.ShowDialog
        If DialogRtn = Windows.Forms.DialogResult.OK Then
            Me.txtFileName.Text = OpenFileDialog1.FileName.ToString.Trim
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim DialogRtn As DialogResult = OpenFileDialog1.ShowDialog
        If DialogRtn = Windows.Forms.DialogResult.OK Then
            Me.txtCommand.Text = OpenFileDialog1.FileName.ToString.Trim
        End If
    End Sub

    ''' <summary>
    ''' The address is saved only if it contains both "@" and "."; a cancelled InputBox returns an
    ''' empty string, which fails that check, so nothing is written.
    ''' </summary>
    Private Sub mnuAddress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAddress.Click
        Dim clsRegistryD As New edtRegistryD
        Dim Address As String

        Address = InputBox("メールアドレスを入力して下さい")
        If (InStr(Address, "@") > 0) And (InStr(Address, ".") > 0) Then
            clsRegistryD.gfnc_blnSetRegistry("rcvMail", "Address", Address, False)
        End If
    End Sub

    Private Sub mnuDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDetails.Click
        Dim clsRegistryD As New edtRegistryD
        Dim MailInfoD As entMailInfoD

        ' Passes the address stored by mnuAddress_Click to entMailInfoD and calls its
        ' gsub_setMailInfo.
        MailInfoD = New entMailInfoD(clsRegistryD.gfnc_strRegistry("rcvMail", "Address", False))
        MailInfoD.gsub_setMailInfo()
    End Sub

    Private Sub mnuQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuQuit.Click
        Me.Close()
    End Sub
End Class
