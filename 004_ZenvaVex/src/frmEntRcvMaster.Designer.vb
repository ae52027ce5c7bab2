<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntRcvMaster
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEntRcvMaster))
        Me.uctLine_01 = New uctLineData
        Me.uctLine_02 = New uctLineData
        Me.uctLine_03 = New uctLineData
        Me.uctLine_04 = New uctLineData
        Me.uctLine_05 = New uctLineData
        Me.uctLine_06 = New uctLineData
        Me.uctLine_07 = New uctLineData
        Me.uctLine_08 = New uctLineData
        Me.uctLine_09 = New uctLineData
        Me.uctLine_10 = New uctLineData
        Me.uctLine_11 = New uctLineData
        Me.uctLine_12 = New uctLineData
        Me.uctTitle = New uctLineData
        Me.VScrollBar1 = New System.Windows.Forms.VScrollBar
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.ファイルFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuQuit = New System.Windows.Forms.ToolStripMenuItem
        Me.設定TToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAddress = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDetails = New System.Windows.Forms.ToolStripMenuItem
        Me.txtCode = New ZenvaVex.CustomControl.cctTextBox
        Me.txtName = New ZenvaVex.CustomControl.cctTextBox
        Me.txtCommand = New ZenvaVex.CustomControl.cctTextBox
        Me.txtFileName = New ZenvaVex.CustomControl.cctTextBox
        Me.cmdTest = New System.Windows.Forms.Button
        Me.cmdEntry = New System.Windows.Forms.Button
        Me.cmdClear = New System.Windows.Forms.Button
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.capMaxValue = New System.Windows.Forms.Label
        Me.lblMaxValue = New System.Windows.Forms.Label
        Me.capValue = New System.Windows.Forms.Label
        Me.lblValue = New System.Windows.Forms.Label
        Me.capDataCNT = New System.Windows.Forms.Label
        Me.lblDataCNT = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Button2 = New System.Windows.Forms.Button
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'uctLine_01
        '
        Me.uctLine_01.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.uctLine_01.LineNo = 0
        Me.uctLine_01.Location = New System.Drawing.Point(0, 63)
        Me.uctLine_01.Name = "uctLine_01"
        Me.uctLine_01.Size = New System.Drawing.Size(809, 36)
        Me.uctLine_01.TabIndex = 0
        '
        'uctLine_02
        '
        Me.uctLine_02.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.uctLine_02.LineNo = 0
        Me.uctLine_02.Location = New System.Drawing.Point(0, 99)
        Me.uctLine_02.Name = "uctLine_02"
        Me.uctLine_02.Size = New System.Drawing.Size(809, 36)
        Me.uctLine_02.TabIndex = 1
        '
        'uctLine_03
        '
        Me.uctLine_03.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.uctLine_03.LineNo = 0
        Me.uctLine_03.Location = New System.Drawing.Point(0, 135)
        Me.uctLine_03.Name = "uctLine_03"
        Me.uctLine_03.Size = New System.Drawing.Size(809, 36)
        Me.uctLine_03.TabIndex = 3
        '
        'uctLine_04
        '
        Me.uctLine_04.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.uctLine_04.LineNo = 0
        Me.uctLine_04.Location = New System.Drawing.Point(0, 171)
        Me.uctLine_04.Name = "uctLine_04"
        Me.uctLine_04.Size = New System.Drawing.Size(809, 36)
        Me.uctLine_04.TabIndex = 4
        '
        'uctLine_05
        '
        Me.uctLine_05.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.uctLine_05.LineNo = 0
        Me.uctLine_05.Location = New System.Drawing.Point(0, 207)
        Me.uctLine_05.Name = "uctLine_05"
        Me.uctLine_05.Size = New System.Drawing.Size(809, 36)
        Me.uctLine_05.TabIndex = 5
        '
        'uctLine_06
        '
        Me.uctLine_06.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.uctLine_06.LineNo = 0
        Me.uctLine_06.Location = New System.Drawing.Point(0, 243)
        Me.uctLine_06.Name = "uctLine_06"
        Me.uctLine_06.Size = New System.Drawing.Size(809, 36)
        Me.uctLine_06.TabIndex = 6
        '
        'uctLine_07
        '
        Me.uctLine_07.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.uctLine_07.LineNo = 0
        Me.uctLine_07.Location = New System.Drawing.Point(0, 279)
        Me.uctLine_07.Name = "uctLine_07"
        Me.uctLine_07.Size = New System.Drawing.Size(809, 36)
        Me.uctLine_07.TabIndex = 7
        '
        'uctLine_08
        '
        Me.uctLine_08.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.uctLine_08.LineNo = 0
        Me.uctLine_08.Location = New System.Drawing.Point(0, 315)
        Me.uctLine_08.Name = "uctLine_08"
        Me.uctLine_08.Size = New System.Drawing.Size(809, 36)
        Me.uctLine_08.TabIndex = 8
        '
        'uctLine_09
        '
        Me.uctLine_09.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.uctLine_09.LineNo = 0
        Me.uctLine_09.Location = New System.Drawing.Point(0, 351)
        Me.uctLine_09.Name = "uctLine_09"
        Me.uctLine_09.Size = New System.Drawing.Size(809, 36)
        Me.uctLine_09.TabIndex = 9
        '
        'uctLine_10
        '
        Me.uctLine_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.uctLine_10.LineNo = 0
        Me.uctLine_10.Location = New System.Drawing.Point(0, 387)
        Me.uctLine_10.Name = "uctLine_10"
        Me.uctLine_10.Size = New System.Drawing.Size(809, 36)
        Me.uctLine_10.TabIndex = 10
        '
        'uctLine_11
        '
        Me.uctLine_11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.uctLine_11.LineNo = 0
        Me.uctLine_11.Location = New System.Drawing.Point(0, 423)
        Me.uctLine_11.Name = "uctLine_11"
        Me.uctLine_11.Size = New System.Drawing.Size(809, 36)
        Me.uctLine_11.TabIndex = 11
        '
        'uctLine_12
        '
        Me.uctLine_12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.uctLine_12.LineNo = 0
        Me.uctLine_12.Location = New System.Drawing.Point(0, 459)
        Me.uctLine_12.Name = "uctLine_12"
        Me.uctLine_12.Size = New System.Drawing.Size(809, 36)
        Me.uctLine_12.TabIndex = 12
        '
        'uctTitle
        '
        Me.uctTitle.BackColor = System.Drawing.SystemColors.Control
        Me.uctTitle.LineNo = 0
        Me.uctTitle.Location = New System.Drawing.Point(0, 27)
        Me.uctTitle.Name = "uctTitle"
        Me.uctTitle.Size = New System.Drawing.Size(809, 36)
        Me.uctTitle.TabIndex = 17
        '
        'VScrollBar1
        '
        Me.VScrollBar1.LargeChange = 1
        Me.VScrollBar1.Location = New System.Drawing.Point(809, 63)
        Me.VScrollBar1.Maximum = 0
        Me.VScrollBar1.Name = "VScrollBar1"
        Me.VScrollBar1.Size = New System.Drawing.Size(16, 432)
        Me.VScrollBar1.TabIndex = 18
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルFToolStripMenuItem, Me.設定TToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(827, 24)
        Me.MenuStrip1.TabIndex = 19
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ファイルFToolStripMenuItem
        '
        Me.ファイルFToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuQuit})
        Me.ファイルFToolStripMenuItem.Name = "ファイルFToolStripMenuItem"
        Me.ファイルFToolStripMenuItem.Size = New System.Drawing.Size(66, 20)
        Me.ファイルFToolStripMenuItem.Text = "ファイル(&F)"
        '
        'mnuQuit
        '
        Me.mnuQuit.Name = "mnuQuit"
        Me.mnuQuit.Size = New System.Drawing.Size(110, 22)
        Me.mnuQuit.Text = "終了(&Q)"
        '
        '設定TToolStripMenuItem
        '
        Me.設定TToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddress, Me.mnuDetails})
        Me.設定TToolStripMenuItem.Name = "設定TToolStripMenuItem"
        Me.設定TToolStripMenuItem.Size = New System.Drawing.Size(56, 20)
        Me.設定TToolStripMenuItem.Text = "設定(&T)"
        '
        'mnuAddress
        '
        Me.mnuAddress.Name = "mnuAddress"
        Me.mnuAddress.Size = New System.Drawing.Size(198, 22)
        Me.mnuAddress.Text = "メールアドレス設定(&A)"
        '
        'mnuDetails
        '
        Me.mnuDetails.Name = "mnuDetails"
        Me.mnuDetails.Size = New System.Drawing.Size(198, 22)
        Me.mnuDetails.Text = "メールアドレス詳細設定(&D)"
        '
        'txtCode
        '
        Me.txtCode.BlackList = ""
        Me.txtCode.clrError = System.Drawing.Color.Pink
        Me.txtCode.clrGotFocus = System.Drawing.Color.Yellow
        Me.txtCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCode.FormatString = ""
        Me.txtCode.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtCode.Location = New System.Drawing.Point(0, 498)
        Me.txtCode.MaxFigure = 7
        Me.txtCode.MaxLength = 4
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Size = New System.Drawing.Size(32, 19)
        Me.txtCode.StyleMode = ZenvaVex.CustomControl.cctTextBox.STYLE_ENUM.gc_STYLE_NUMBER
        Me.txtCode.TabIndex = 20
        Me.txtCode.Value = ""
        Me.txtCode.WhiteList = "0123456789"
        '
        'txtName
        '
        Me.txtName.BlackList = ""
        Me.txtName.clrError = System.Drawing.Color.Pink
        Me.txtName.clrGotFocus = System.Drawing.Color.Yellow
        Me.txtName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtName.FormatString = ""
        Me.txtName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtName.Location = New System.Drawing.Point(35, 498)
        Me.txtName.MaxFigure = 7
        Me.txtName.MaxLength = 60
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(368, 19)
        Me.txtName.StyleMode = ZenvaVex.CustomControl.cctTextBox.STYLE_ENUM.gc_STYLE_NUMBER
        Me.txtName.TabIndex = 21
        Me.txtName.Value = ""
        Me.txtName.WhiteList = ""
        '
        'txtCommand
        '
        Me.txtCommand.BlackList = ""
        Me.txtCommand.clrError = System.Drawing.Color.Pink
        Me.txtCommand.clrGotFocus = System.Drawing.Color.Yellow
        Me.txtCommand.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCommand.FormatString = ""
        Me.txtCommand.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtCommand.Location = New System.Drawing.Point(35, 523)
        Me.txtCommand.MaxFigure = 7
        Me.txtCommand.MaxLength = 60
        Me.txtCommand.Name = "txtCommand"
        Me.txtCommand.Size = New System.Drawing.Size(368, 19)
        Me.txtCommand.StyleMode = ZenvaVex.CustomControl.cctTextBox.STYLE_ENUM.gc_STYLE_NUMBER
        Me.txtCommand.TabIndex = 22
        Me.txtCommand.Value = ""
        Me.txtCommand.WhiteList = ""
        '
        'txtFileName
        '
        Me.txtFileName.BlackList = ""
        Me.txtFileName.clrError = System.Drawing.Color.Pink
        Me.txtFileName.clrGotFocus = System.Drawing.Color.Yellow
        Me.txtFileName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtFileName.FormatString = ""
        Me.txtFileName.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtFileName.Location = New System.Drawing.Point(437, 523)
        Me.txtFileName.MaxFigure = 7
        Me.txtFileName.MaxLength = 60
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Size = New System.Drawing.Size(368, 19)
        Me.txtFileName.StyleMode = ZenvaVex.CustomControl.cctTextBox.STYLE_ENUM.gc_STYLE_NUMBER
        Me.txtFileName.TabIndex = 23
        Me.txtFileName.Value = ""
        Me.txtFileName.WhiteList = ""
        '
        'cmdTest
        '
        Me.cmdTest.Location = New System.Drawing.Point(405, 498)
        Me.cmdTest.Name = "cmdTest"
        Me.cmdTest.Size = New System.Drawing.Size(40, 19)
        Me.cmdTest.TabIndex = 24
        Me.cmdTest.Text = "ﾃｽﾄ"
        Me.cmdTest.UseVisualStyleBackColor = True
        '
        'cmdEntry
        '
        Me.cmdEntry.Location = New System.Drawing.Point(0, 546)
        Me.cmdEntry.Name = "cmdEntry"
        Me.cmdEntry.Size = New System.Drawing.Size(43, 23)
        Me.cmdEntry.TabIndex = 25
        Me.cmdEntry.Text = "更新"
        Me.cmdEntry.UseVisualStyleBackColor = True
        '
        'cmdClear
        '
        Me.cmdClear.Location = New System.Drawing.Point(98, 546)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(43, 23)
        Me.cmdClear.TabIndex = 27
        Me.cmdClear.Text = "ｸﾘｱ"
        Me.cmdClear.UseVisualStyleBackColor = True
        '
        'cmdDelete
        '
        Me.cmdDelete.Location = New System.Drawing.Point(49, 546)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(43, 23)
        Me.cmdDelete.TabIndex = 28
        Me.cmdDelete.Text = "削除"
        Me.cmdDelete.UseVisualStyleBackColor = True
        '
        'capMaxValue
        '
        Me.capMaxValue.AutoSize = True
        Me.capMaxValue.Location = New System.Drawing.Point(317, 560)
        Me.capMaxValue.Name = "capMaxValue"
        Me.capMaxValue.Size = New System.Drawing.Size(55, 12)
        Me.capMaxValue.TabIndex = 29
        Me.capMaxValue.Text = "MaxValue"
        Me.capMaxValue.Visible = False
        '
        'lblMaxValue
        '
        Me.lblMaxValue.AutoSize = True
        Me.lblMaxValue.Location = New System.Drawing.Point(378, 560)
        Me.lblMaxValue.Name = "lblMaxValue"
        Me.lblMaxValue.Size = New System.Drawing.Size(38, 12)
        Me.lblMaxValue.TabIndex = 30
        Me.lblMaxValue.Text = "Label2"
        Me.lblMaxValue.Visible = False
        '
        'capValue
        '
        Me.capValue.AutoSize = True
        Me.capValue.Location = New System.Drawing.Point(447, 560)
        Me.capValue.Name = "capValue"
        Me.capValue.Size = New System.Drawing.Size(34, 12)
        Me.capValue.TabIndex = 31
        Me.capValue.Text = "Value"
        Me.capValue.Visible = False
        '
        'lblValue
        '
        Me.lblValue.AutoSize = True
        Me.lblValue.Location = New System.Drawing.Point(487, 560)
        Me.lblValue.Name = "lblValue"
        Me.lblValue.Size = New System.Drawing.Size(38, 12)
        Me.lblValue.TabIndex = 32
        Me.lblValue.Text = "Label4"
        Me.lblValue.Visible = False
        '
        'capDataCNT
        '
        Me.capDataCNT.AutoSize = True
        Me.capDataCNT.Location = New System.Drawing.Point(171, 560)
        Me.capDataCNT.Name = "capDataCNT"
        Me.capDataCNT.Size = New System.Drawing.Size(57, 12)
        Me.capDataCNT.TabIndex = 33
        Me.capDataCNT.Text = "データ行数"
        Me.capDataCNT.Visible = False
        '
        'lblDataCNT
        '
        Me.lblDataCNT.AutoSize = True
        Me.lblDataCNT.Location = New System.Drawing.Point(234, 560)
        Me.lblDataCNT.Name = "lblDataCNT"
        Me.lblDataCNT.Size = New System.Drawing.Size(38, 12)
        Me.lblDataCNT.TabIndex = 34
        Me.lblDataCNT.Text = "Label6"
        Me.lblDataCNT.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(807, 523)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(18, 20)
        Me.Button1.TabIndex = 35
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(405, 522)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(18, 20)
        Me.Button2.TabIndex = 36
        Me.Button2.Text = "..."
        Me.Button2.UseVisualStyleBackColor = True
        '
        'frmEntRcvMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(827, 571)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lblDataCNT)
        Me.Controls.Add(Me.capDataCNT)
        Me.Controls.Add(Me.lblValue)
        Me.Controls.Add(Me.capValue)
        Me.Controls.Add(Me.lblMaxValue)
        Me.Controls.Add(Me.capMaxValue)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.cmdEntry)
        Me.Controls.Add(Me.cmdTest)
        Me.Controls.Add(Me.txtFileName)
        Me.Controls.Add(Me.txtCommand)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.txtCode)
        Me.Controls.Add(Me.VScrollBar1)
        Me.Controls.Add(Me.uctTitle)
        Me.Controls.Add(Me.uctLine_12)
        Me.Controls.Add(Me.uctLine_11)
        Me.Controls.Add(Me.uctLine_10)
        Me.Controls.Add(Me.uctLine_09)
        Me.Controls.Add(Me.uctLine_08)
        Me.Controls.Add(Me.uctLine_07)
        Me.Controls.Add(Me.uctLine_06)
        Me.Controls.Add(Me.uctLine_05)
        Me.Controls.Add(Me.uctLine_04)
        Me.Controls.Add(Me.uctLine_03)
        Me.Controls.Add(Me.uctLine_02)
        Me.Controls.Add(Me.uctLine_01)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmEntRcvMaster"
        Me.Text = "メール返信項目メンテナンス"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents uctLine_01 As uctLineData
    Friend WithEvents uctLine_02 As uctLineData
    Friend WithEvents uctLine_03 As uctLineData
    Friend WithEvents uctLine_04 As uctLineData
    Friend WithEvents uctLine_05 As uctLineData
    Friend WithEvents uctLine_06 As uctLineData
    Friend WithEvents uctLine_07 As uctLineData
    Friend WithEvents uctLine_08 As uctLineData
    Friend WithEvents uctLine_09 As uctLineData
    Friend WithEvents uctLine_10 As uctLineData
    Friend WithEvents uctLine_11 As uctLineData
    Friend WithEvents uctLine_12 As uctLineData
    Friend WithEvents uctTitle As uctLineData
    Friend WithEvents VScrollBar1 As System.Windows.Forms.VScrollBar
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents txtCode As ZenvaVex.CustomControl.cctTextBox
    Friend WithEvents txtName As ZenvaVex.CustomControl.cctTextBox
    Friend WithEvents txtCommand As ZenvaVex.CustomControl.cctTextBox
    Friend WithEvents txtFileName As ZenvaVex.CustomControl.cctTextBox
    Friend WithEvents cmdTest As System.Windows.Forms.Button
    Friend WithEvents cmdEntry As System.Windows.Forms.Button
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents capMaxValue As System.Windows.Forms.Label
    Friend WithEvents lblMaxValue As System.Windows.Forms.Label
    Friend WithEvents capValue As System.Windows.Forms.Label
    Friend WithEvents lblValue As System.Windows.Forms.Label
    Friend WithEvents capDataCNT As System.Windows.Forms.Label
    Friend WithEvents lblDataCNT As System.Windows.Forms.Label
    Friend WithEvents ファイルFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents mnuQuit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 設定TToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddress As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDetails As System.Windows.Forms.ToolStripMenuItem

End Class
