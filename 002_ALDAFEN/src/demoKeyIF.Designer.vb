<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class demoKeyIF
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(demoKeyIF))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.chkMin = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.numWait = New System.Windows.Forms.NumericUpDown()
        Me.grpMode = New System.Windows.Forms.GroupBox()
        Me.chkBeep = New System.Windows.Forms.CheckBox()
        Me.optTypeA = New System.Windows.Forms.RadioButton()
        Me.opt15693Felica = New System.Windows.Forms.RadioButton()
        Me.optFeliCa = New System.Windows.Forms.RadioButton()
        Me.opt15693 = New System.Windows.Forms.RadioButton()
        Me.grpOutput = New System.Windows.Forms.GroupBox()
        Me.chkAutoTab = New System.Windows.Forms.CheckBox()
        Me.chkAutoEnter = New System.Windows.Forms.CheckBox()
        Me.optMemory = New System.Windows.Forms.RadioButton()
        Me.optID = New System.Windows.Forms.RadioButton()
        Me.grp15693 = New System.Windows.Forms.GroupBox()
        Me.optAscii = New System.Windows.Forms.RadioButton()
        Me.optHex = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.numSize = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.numPos = New System.Windows.Forms.NumericUpDown()
        Me.txtTest = New System.Windows.Forms.TextBox()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.menuTaskTray = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenu_Start = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenu_Stop = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenu_Setting = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenu_Min = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenu_End = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1.SuspendLayout()
        CType(Me.numWait, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpMode.SuspendLayout()
        Me.grpOutput.SuspendLayout()
        Me.grp15693.SuspendLayout()
        CType(Me.numSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.menuTaskTray.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnSave)
        Me.GroupBox1.Controls.Add(Me.btnStop)
        Me.GroupBox1.Controls.Add(Me.btnStart)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(134, 137)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "起動・停止"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(18, 102)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(100, 23)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "設定内容保存"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnStop
        '
        Me.btnStop.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnStop.Enabled = False
        Me.btnStop.Location = New System.Drawing.Point(18, 50)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(100, 23)
        Me.btnStop.TabIndex = 1
        Me.btnStop.Text = "Stop"
        Me.btnStop.UseVisualStyleBackColor = True
        '
        'btnStart
        '
        Me.btnStart.Location = New System.Drawing.Point(18, 21)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(100, 23)
        Me.btnStart.TabIndex = 0
        Me.btnStart.Text = "Start"
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'chkMin
        '
        Me.chkMin.AutoSize = True
        Me.chkMin.Location = New System.Drawing.Point(111, 133)
        Me.chkMin.Name = "chkMin"
        Me.chkMin.Size = New System.Drawing.Size(105, 16)
        Me.chkMin.TabIndex = 6
        Me.chkMin.Text = "起動時に最小化"
        Me.chkMin.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(141, 111)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 12)
        Me.Label7.TabIndex = 116
        Me.Label7.Text = "msec"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(14, 112)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 12)
        Me.Label6.TabIndex = 115
        Me.Label6.Text = "読取後Wait"
        '
        'numWait
        '
        Me.numWait.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numWait.Location = New System.Drawing.Point(80, 108)
        Me.numWait.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numWait.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numWait.Name = "numWait"
        Me.numWait.Size = New System.Drawing.Size(59, 19)
        Me.numWait.TabIndex = 4
        Me.numWait.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.numWait.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'grpMode
        '
        Me.grpMode.Controls.Add(Me.Label7)
        Me.grpMode.Controls.Add(Me.chkMin)
        Me.grpMode.Controls.Add(Me.chkBeep)
        Me.grpMode.Controls.Add(Me.Label6)
        Me.grpMode.Controls.Add(Me.optTypeA)
        Me.grpMode.Controls.Add(Me.numWait)
        Me.grpMode.Controls.Add(Me.opt15693Felica)
        Me.grpMode.Controls.Add(Me.optFeliCa)
        Me.grpMode.Controls.Add(Me.opt15693)
        Me.grpMode.Location = New System.Drawing.Point(157, 12)
        Me.grpMode.Name = "grpMode"
        Me.grpMode.Size = New System.Drawing.Size(229, 160)
        Me.grpMode.TabIndex = 1
        Me.grpMode.TabStop = False
        Me.grpMode.Text = "動作モード"
        '
        'chkBeep
        '
        Me.chkBeep.AutoSize = True
        Me.chkBeep.Checked = True
        Me.chkBeep.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBeep.Location = New System.Drawing.Point(16, 133)
        Me.chkBeep.Name = "chkBeep"
        Me.chkBeep.Size = New System.Drawing.Size(89, 16)
        Me.chkBeep.TabIndex = 5
        Me.chkBeep.Text = "読取ブザー音"
        Me.chkBeep.UseVisualStyleBackColor = True
        '
        'optTypeA
        '
        Me.optTypeA.AutoSize = True
        Me.optTypeA.Location = New System.Drawing.Point(16, 82)
        Me.optTypeA.Name = "optTypeA"
        Me.optTypeA.Size = New System.Drawing.Size(98, 16)
        Me.optTypeA.TabIndex = 3
        Me.optTypeA.Text = "TypeA(IDのみ）"
        Me.optTypeA.UseVisualStyleBackColor = True
        '
        'opt15693Felica
        '
        Me.opt15693Felica.AutoSize = True
        Me.opt15693Felica.Location = New System.Drawing.Point(16, 61)
        Me.opt15693Felica.Name = "opt15693Felica"
        Me.opt15693Felica.Size = New System.Drawing.Size(167, 16)
        Me.opt15693Felica.TabIndex = 2
        Me.opt15693Felica.Text = "iso15693 && FeliCa(IDmのみ）"
        Me.opt15693Felica.UseVisualStyleBackColor = True
        '
        'optFeliCa
        '
        Me.optFeliCa.AutoSize = True
        Me.optFeliCa.Location = New System.Drawing.Point(16, 40)
        Me.optFeliCa.Name = "optFeliCa"
        Me.optFeliCa.Size = New System.Drawing.Size(107, 16)
        Me.optFeliCa.TabIndex = 1
        Me.optFeliCa.Text = "FeliCa(IDmのみ）"
        Me.optFeliCa.UseVisualStyleBackColor = True
        '
        'opt15693
        '
        Me.opt15693.AutoSize = True
        Me.opt15693.Checked = True
        Me.opt15693.Location = New System.Drawing.Point(16, 19)
        Me.opt15693.Name = "opt15693"
        Me.opt15693.Size = New System.Drawing.Size(68, 16)
        Me.opt15693.TabIndex = 0
        Me.opt15693.TabStop = True
        Me.opt15693.Text = "iso15693"
        Me.opt15693.UseVisualStyleBackColor = True
        '
        'grpOutput
        '
        Me.grpOutput.Controls.Add(Me.chkAutoTab)
        Me.grpOutput.Controls.Add(Me.chkAutoEnter)
        Me.grpOutput.Controls.Add(Me.optMemory)
        Me.grpOutput.Controls.Add(Me.optID)
        Me.grpOutput.Location = New System.Drawing.Point(396, 12)
        Me.grpOutput.Name = "grpOutput"
        Me.grpOutput.Size = New System.Drawing.Size(151, 137)
        Me.grpOutput.TabIndex = 2
        Me.grpOutput.TabStop = False
        Me.grpOutput.Text = "出力データ"
        '
        'chkAutoTab
        '
        Me.chkAutoTab.AutoSize = True
        Me.chkAutoTab.Location = New System.Drawing.Point(16, 113)
        Me.chkAutoTab.Name = "chkAutoTab"
        Me.chkAutoTab.Size = New System.Drawing.Size(108, 16)
        Me.chkAutoTab.TabIndex = 3
        Me.chkAutoTab.Text = "末尾に[TAB]キー"
        Me.chkAutoTab.UseVisualStyleBackColor = True
        '
        'chkAutoEnter
        '
        Me.chkAutoEnter.AutoSize = True
        Me.chkAutoEnter.Checked = True
        Me.chkAutoEnter.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutoEnter.Location = New System.Drawing.Point(16, 93)
        Me.chkAutoEnter.Name = "chkAutoEnter"
        Me.chkAutoEnter.Size = New System.Drawing.Size(112, 16)
        Me.chkAutoEnter.TabIndex = 2
        Me.chkAutoEnter.Text = "末尾に[Enter]キー"
        Me.chkAutoEnter.UseVisualStyleBackColor = True
        '
        'optMemory
        '
        Me.optMemory.AutoSize = True
        Me.optMemory.Location = New System.Drawing.Point(16, 42)
        Me.optMemory.Name = "optMemory"
        Me.optMemory.Size = New System.Drawing.Size(88, 16)
        Me.optMemory.TabIndex = 1
        Me.optMemory.Text = "ユーザーエリア"
        Me.optMemory.UseVisualStyleBackColor = True
        '
        'optID
        '
        Me.optID.AutoSize = True
        Me.optID.Checked = True
        Me.optID.Location = New System.Drawing.Point(16, 19)
        Me.optID.Name = "optID"
        Me.optID.Size = New System.Drawing.Size(82, 16)
        Me.optID.TabIndex = 0
        Me.optID.TabStop = True
        Me.optID.Text = "ID (16進数)"
        Me.optID.UseVisualStyleBackColor = True
        '
        'grp15693
        '
        Me.grp15693.Controls.Add(Me.optAscii)
        Me.grp15693.Controls.Add(Me.optHex)
        Me.grp15693.Controls.Add(Me.Label5)
        Me.grp15693.Controls.Add(Me.Label4)
        Me.grp15693.Controls.Add(Me.numSize)
        Me.grp15693.Controls.Add(Me.Label3)
        Me.grp15693.Controls.Add(Me.Label2)
        Me.grp15693.Controls.Add(Me.Label1)
        Me.grp15693.Controls.Add(Me.numPos)
        Me.grp15693.Location = New System.Drawing.Point(12, 178)
        Me.grp15693.Name = "grp15693"
        Me.grp15693.Size = New System.Drawing.Size(242, 101)
        Me.grp15693.TabIndex = 3
        Me.grp15693.TabStop = False
        Me.grp15693.Text = "ユーザーエリア指定"
        '
        'optAscii
        '
        Me.optAscii.AutoSize = True
        Me.optAscii.Checked = True
        Me.optAscii.Location = New System.Drawing.Point(74, 75)
        Me.optAscii.Name = "optAscii"
        Me.optAscii.Size = New System.Drawing.Size(73, 16)
        Me.optAscii.TabIndex = 2
        Me.optAscii.TabStop = True
        Me.optAscii.Text = "Ascii変換"
        Me.optAscii.UseVisualStyleBackColor = True
        '
        'optHex
        '
        Me.optHex.AutoSize = True
        Me.optHex.Location = New System.Drawing.Point(161, 75)
        Me.optHex.Name = "optHex"
        Me.optHex.Size = New System.Drawing.Size(59, 16)
        Me.optHex.TabIndex = 3
        Me.optHex.Text = "16進数"
        Me.optHex.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 77)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "編集方法"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(156, 53)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Byte"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numSize
        '
        Me.numSize.Location = New System.Drawing.Point(99, 51)
        Me.numSize.Maximum = New Decimal(New Integer() {256, 0, 0, 0})
        Me.numSize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numSize.Name = "numSize"
        Me.numSize.Size = New System.Drawing.Size(51, 19)
        Me.numSize.TabIndex = 1
        Me.numSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numSize.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 12)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "読取サイズ"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(156, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Byte ( 0～ )"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "読取開始位置"
        '
        'numPos
        '
        Me.numPos.Location = New System.Drawing.Point(99, 26)
        Me.numPos.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numPos.Name = "numPos"
        Me.numPos.Size = New System.Drawing.Size(51, 19)
        Me.numPos.TabIndex = 0
        Me.numPos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTest
        '
        Me.txtTest.Location = New System.Drawing.Point(13, 21)
        Me.txtTest.Multiline = True
        Me.txtTest.Name = "txtTest"
        Me.txtTest.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtTest.Size = New System.Drawing.Size(258, 71)
        Me.txtTest.TabIndex = 0
        '
        'BackgroundWorker1
        '
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtTest)
        Me.GroupBox2.Location = New System.Drawing.Point(264, 178)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(284, 101)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "確認用テキストエリア"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Location = New System.Drawing.Point(12, 287)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(536, 91)
        Me.GroupBox5.TabIndex = 6
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "操作説明"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 73)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(517, 12)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "・読取開始位置及び読取サイズが対象となるタグのユーザーエリアの範囲を超えた場合は読み取りできません。"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 55)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(480, 12)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "・編集方法を「16進数」に設定すると読取データを1Byteあたり2桁の16進数文字列として出力します。"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 36)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(508, 12)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "・編集方法を「Ascii変換」に設定すると読取データをAsciiコードとして該当する文字に変換して出力します。"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 18)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(213, 12)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "・漢字変換モードはOffにしてお使いください。"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.menuTaskTray
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "RFIDキーボードエミュレーター"
        Me.NotifyIcon1.Visible = True
        '
        'menuTaskTray
        '
        Me.menuTaskTray.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenu_Start, Me.ToolStripMenu_Stop, Me.ToolStripSeparator1, Me.ToolStripMenu_Setting, Me.ToolStripMenu_Min, Me.ToolStripSeparator2, Me.ToolStripMenu_End})
        Me.menuTaskTray.Name = "menuTaskTray"
        Me.menuTaskTray.Size = New System.Drawing.Size(144, 126)
        '
        'ToolStripMenu_Start
        '
        Me.ToolStripMenu_Start.Name = "ToolStripMenu_Start"
        Me.ToolStripMenu_Start.Size = New System.Drawing.Size(143, 22)
        Me.ToolStripMenu_Start.Text = "Start"
        '
        'ToolStripMenu_Stop
        '
        Me.ToolStripMenu_Stop.Name = "ToolStripMenu_Stop"
        Me.ToolStripMenu_Stop.Size = New System.Drawing.Size(143, 22)
        Me.ToolStripMenu_Stop.Text = "Stop"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(140, 6)
        '
        'ToolStripMenu_Setting
        '
        Me.ToolStripMenu_Setting.Name = "ToolStripMenu_Setting"
        Me.ToolStripMenu_Setting.Size = New System.Drawing.Size(143, 22)
        Me.ToolStripMenu_Setting.Text = "画面を開く"
        '
        'ToolStripMenu_Min
        '
        Me.ToolStripMenu_Min.Name = "ToolStripMenu_Min"
        Me.ToolStripMenu_Min.Size = New System.Drawing.Size(143, 22)
        Me.ToolStripMenu_Min.Text = "画面を最小化"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(140, 6)
        '
        'ToolStripMenu_End
        '
        Me.ToolStripMenu_End.Name = "ToolStripMenu_End"
        Me.ToolStripMenu_End.Size = New System.Drawing.Size(143, 22)
        Me.ToolStripMenu_End.Text = "終了"
        '
        'demoKeyIF
        '
        Me.AcceptButton = Me.btnStart
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnStop
        Me.ClientSize = New System.Drawing.Size(559, 397)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.grp15693)
        Me.Controls.Add(Me.grpOutput)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grpMode)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "demoKeyIF"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "キーボードI/Fデモ"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.numWait, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpMode.ResumeLayout(False)
        Me.grpMode.PerformLayout()
        Me.grpOutput.ResumeLayout(False)
        Me.grpOutput.PerformLayout()
        Me.grp15693.ResumeLayout(False)
        Me.grp15693.PerformLayout()
        CType(Me.numSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.menuTaskTray.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents grpMode As GroupBox
    Friend WithEvents grpOutput As GroupBox
    Friend WithEvents grp15693 As GroupBox
    Friend WithEvents btnStop As Button
    Friend WithEvents btnStart As Button
    Friend WithEvents optTypeA As RadioButton
    Friend WithEvents optFeliCa As RadioButton
    Friend WithEvents opt15693 As RadioButton
    Friend WithEvents optMemory As RadioButton
    Friend WithEvents optID As RadioButton
    Friend WithEvents chkAutoEnter As CheckBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents numPos As NumericUpDown
    Friend WithEvents chkMin As CheckBox
    Friend WithEvents optAscii As RadioButton
    Friend WithEvents optHex As RadioButton
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents numSize As NumericUpDown
    Friend WithEvents txtTest As TextBox
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents chkAutoTab As CheckBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents numWait As NumericUpDown
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents NotifyIcon1 As NotifyIcon
    Friend WithEvents menuTaskTray As ContextMenuStrip
    Friend WithEvents ToolStripMenu_Start As ToolStripMenuItem
    Friend WithEvents ToolStripMenu_Stop As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripMenu_Setting As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripMenu_End As ToolStripMenuItem
    Friend WithEvents chkBeep As CheckBox
    Friend WithEvents ToolStripMenu_Min As ToolStripMenuItem
    Friend WithEvents btnSave As Button
    Friend WithEvents opt15693Felica As RadioButton
End Class
