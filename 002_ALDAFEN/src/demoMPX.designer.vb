<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class demoMPX
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle105 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle106 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle77 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle78 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle79 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle80 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle81 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle82 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle83 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle84 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(demoMPX))
        Me.splitMain = New System.Windows.Forms.SplitContainer()
        Me.splitLeft = New System.Windows.Forms.SplitContainer()
        Me.chkBeep = New System.Windows.Forms.CheckBox()
        Me.numBlock = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.optMUX_T16 = New System.Windows.Forms.RadioButton()
        Me.optMUX_T4 = New System.Windows.Forms.RadioButton()
        Me.grpMUX = New System.Windows.Forms.GroupBox()
        Me.optMUX_M = New System.Windows.Forms.RadioButton()
        Me.optMUX_A = New System.Windows.Forms.RadioButton()
        Me.chkReadBlock = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.numWait = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtScanTime = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtScanInterval = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtStartDate = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.splitRight = New System.Windows.Forms.SplitContainer()
        Me.grpMUX_CH = New System.Windows.Forms.GroupBox()
        Me.optCH16 = New System.Windows.Forms.RadioButton()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.chkCH16 = New System.Windows.Forms.CheckBox()
        Me.optCH15 = New System.Windows.Forms.RadioButton()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.chkCH15 = New System.Windows.Forms.CheckBox()
        Me.optCH14 = New System.Windows.Forms.RadioButton()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.chkCH14 = New System.Windows.Forms.CheckBox()
        Me.optCH13 = New System.Windows.Forms.RadioButton()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.chkCH13 = New System.Windows.Forms.CheckBox()
        Me.optCH12 = New System.Windows.Forms.RadioButton()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.chkCH12 = New System.Windows.Forms.CheckBox()
        Me.optCH11 = New System.Windows.Forms.RadioButton()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.chkCH11 = New System.Windows.Forms.CheckBox()
        Me.optCH10 = New System.Windows.Forms.RadioButton()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.chkCH10 = New System.Windows.Forms.CheckBox()
        Me.optCH9 = New System.Windows.Forms.RadioButton()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.chkCH9 = New System.Windows.Forms.CheckBox()
        Me.optCH8 = New System.Windows.Forms.RadioButton()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.chkCH8 = New System.Windows.Forms.CheckBox()
        Me.optCH7 = New System.Windows.Forms.RadioButton()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.chkCH7 = New System.Windows.Forms.CheckBox()
        Me.optCH6 = New System.Windows.Forms.RadioButton()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.chkCH6 = New System.Windows.Forms.CheckBox()
        Me.optCH5 = New System.Windows.Forms.RadioButton()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.chkCH5 = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.optCH4 = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkCH4 = New System.Windows.Forms.CheckBox()
        Me.optCH3 = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkCH3 = New System.Windows.Forms.CheckBox()
        Me.optCH2 = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkCH2 = New System.Windows.Forms.CheckBox()
        Me.optCH1 = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkCH1 = New System.Windows.Forms.CheckBox()
        Me.gridCH = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.gridUID = New System.Windows.Forms.DataGridView()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtUidNum = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.optMUX_AMI2010_T4 = New System.Windows.Forms.RadioButton()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Reserve = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.splitMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitMain.Panel1.SuspendLayout()
        Me.splitMain.Panel2.SuspendLayout()
        Me.splitMain.SuspendLayout()
        CType(Me.splitLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitLeft.Panel1.SuspendLayout()
        Me.splitLeft.Panel2.SuspendLayout()
        Me.splitLeft.SuspendLayout()
        CType(Me.numBlock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.grpMUX.SuspendLayout()
        CType(Me.numWait, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.splitRight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitRight.Panel1.SuspendLayout()
        Me.splitRight.Panel2.SuspendLayout()
        Me.splitRight.SuspendLayout()
        Me.grpMUX_CH.SuspendLayout()
        CType(Me.gridCH, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.gridUID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'splitMain
        '
        Me.splitMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.splitMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitMain.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.splitMain.IsSplitterFixed = True
        Me.splitMain.Location = New System.Drawing.Point(0, 0)
        Me.splitMain.Name = "splitMain"
        '
        'splitMain.Panel1
        '
        Me.splitMain.Panel1.Controls.Add(Me.splitLeft)
        '
        'splitMain.Panel2
        '
        Me.splitMain.Panel2.Controls.Add(Me.splitRight)
        Me.splitMain.Size = New System.Drawing.Size(844, 482)
        Me.splitMain.SplitterDistance = 165
        Me.splitMain.TabIndex = 0
        '
        'splitLeft
        '
        Me.splitLeft.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.splitLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitLeft.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.splitLeft.Location = New System.Drawing.Point(0, 0)
        Me.splitLeft.Name = "splitLeft"
        Me.splitLeft.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splitLeft.Panel1
        '
        Me.splitLeft.Panel1.Controls.Add(Me.chkBeep)
        Me.splitLeft.Panel1.Controls.Add(Me.numBlock)
        Me.splitLeft.Panel1.Controls.Add(Me.Label7)
        Me.splitLeft.Panel1.Controls.Add(Me.GroupBox1)
        Me.splitLeft.Panel1.Controls.Add(Me.grpMUX)
        Me.splitLeft.Panel1.Controls.Add(Me.chkReadBlock)
        Me.splitLeft.Panel1.Controls.Add(Me.Label11)
        Me.splitLeft.Panel1.Controls.Add(Me.numWait)
        Me.splitLeft.Panel1.Controls.Add(Me.Label10)
        Me.splitLeft.Panel1.Controls.Add(Me.btnStop)
        Me.splitLeft.Panel1.Controls.Add(Me.btnStart)
        '
        'splitLeft.Panel2
        '
        Me.splitLeft.Panel2.BackColor = System.Drawing.SystemColors.Window
        Me.splitLeft.Panel2.Controls.Add(Me.Label18)
        Me.splitLeft.Panel2.Controls.Add(Me.txtScanTime)
        Me.splitLeft.Panel2.Controls.Add(Me.Label17)
        Me.splitLeft.Panel2.Controls.Add(Me.Label16)
        Me.splitLeft.Panel2.Controls.Add(Me.txtScanInterval)
        Me.splitLeft.Panel2.Controls.Add(Me.Label9)
        Me.splitLeft.Panel2.Controls.Add(Me.txtStartDate)
        Me.splitLeft.Panel2.Controls.Add(Me.Label8)
        Me.splitLeft.Size = New System.Drawing.Size(165, 482)
        Me.splitLeft.SplitterDistance = 312
        Me.splitLeft.TabIndex = 0
        '
        'chkBeep
        '
        Me.chkBeep.AutoSize = True
        Me.chkBeep.Checked = True
        Me.chkBeep.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBeep.Location = New System.Drawing.Point(19, 283)
        Me.chkBeep.Name = "chkBeep"
        Me.chkBeep.Size = New System.Drawing.Size(113, 16)
        Me.chkBeep.TabIndex = 121
        Me.chkBeep.Text = "検出時ブザー鳴動"
        Me.chkBeep.UseVisualStyleBackColor = True
        '
        'numBlock
        '
        Me.numBlock.Location = New System.Drawing.Point(88, 254)
        Me.numBlock.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.numBlock.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numBlock.Name = "numBlock"
        Me.numBlock.Size = New System.Drawing.Size(44, 19)
        Me.numBlock.TabIndex = 120
        Me.numBlock.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.numBlock.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(36, 258)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 12)
        Me.Label7.TabIndex = 119
        Me.Label7.Text = "Block数"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.optMUX_T16)
        Me.GroupBox1.Controls.Add(Me.optMUX_AMI2010_T4)
        Me.GroupBox1.Controls.Add(Me.optMUX_T4)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 84)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(148, 90)
        Me.GroupBox1.TabIndex = 118
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "タイプ"
        '
        'optMUX_T16
        '
        Me.optMUX_T16.AutoSize = True
        Me.optMUX_T16.Location = New System.Drawing.Point(84, 30)
        Me.optMUX_T16.Name = "optMUX_T16"
        Me.optMUX_T16.Size = New System.Drawing.Size(47, 16)
        Me.optMUX_T16.TabIndex = 3
        Me.optMUX_T16.Text = "16ch"
        Me.optMUX_T16.UseVisualStyleBackColor = True
        '
        'optMUX_T4
        '
        Me.optMUX_T4.AutoSize = True
        Me.optMUX_T4.Checked = True
        Me.optMUX_T4.Location = New System.Drawing.Point(20, 30)
        Me.optMUX_T4.Name = "optMUX_T4"
        Me.optMUX_T4.Size = New System.Drawing.Size(41, 16)
        Me.optMUX_T4.TabIndex = 2
        Me.optMUX_T4.Text = "4ch"
        Me.optMUX_T4.UseVisualStyleBackColor = True
        '
        'grpMUX
        '
        Me.grpMUX.Controls.Add(Me.optMUX_M)
        Me.grpMUX.Controls.Add(Me.optMUX_A)
        Me.grpMUX.Location = New System.Drawing.Point(8, 44)
        Me.grpMUX.Name = "grpMUX"
        Me.grpMUX.Size = New System.Drawing.Size(148, 40)
        Me.grpMUX.TabIndex = 117
        Me.grpMUX.TabStop = False
        Me.grpMUX.Text = "チャンネル切替"
        '
        'optMUX_M
        '
        Me.optMUX_M.AutoSize = True
        Me.optMUX_M.Location = New System.Drawing.Point(84, 16)
        Me.optMUX_M.Name = "optMUX_M"
        Me.optMUX_M.Size = New System.Drawing.Size(47, 16)
        Me.optMUX_M.TabIndex = 3
        Me.optMUX_M.Text = "手動"
        Me.optMUX_M.UseVisualStyleBackColor = True
        '
        'optMUX_A
        '
        Me.optMUX_A.AutoSize = True
        Me.optMUX_A.Checked = True
        Me.optMUX_A.Location = New System.Drawing.Point(20, 16)
        Me.optMUX_A.Name = "optMUX_A"
        Me.optMUX_A.Size = New System.Drawing.Size(47, 16)
        Me.optMUX_A.TabIndex = 2
        Me.optMUX_A.TabStop = True
        Me.optMUX_A.Text = "自動"
        Me.optMUX_A.UseVisualStyleBackColor = True
        '
        'chkReadBlock
        '
        Me.chkReadBlock.AutoSize = True
        Me.chkReadBlock.Location = New System.Drawing.Point(20, 230)
        Me.chkReadBlock.Name = "chkReadBlock"
        Me.chkReadBlock.Size = New System.Drawing.Size(130, 16)
        Me.chkReadBlock.TabIndex = 116
        Me.chkReadBlock.Text = "検出時メモリ読み込み"
        Me.chkReadBlock.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(132, 202)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(20, 12)
        Me.Label11.TabIndex = 115
        Me.Label11.Text = "ms"
        '
        'numWait
        '
        Me.numWait.Increment = New Decimal(New Integer() {50, 0, 0, 0})
        Me.numWait.Location = New System.Drawing.Point(36, 198)
        Me.numWait.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.numWait.Name = "numWait"
        Me.numWait.Size = New System.Drawing.Size(96, 19)
        Me.numWait.TabIndex = 114
        Me.numWait.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 182)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(63, 12)
        Me.Label10.TabIndex = 113
        Me.Label10.Text = "切替後Wait"
        '
        'btnStop
        '
        Me.btnStop.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnStop.Enabled = False
        Me.btnStop.Location = New System.Drawing.Point(84, 4)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(75, 36)
        Me.btnStop.TabIndex = 112
        Me.btnStop.Text = "Stop    [Esc]"
        Me.btnStop.UseVisualStyleBackColor = True
        '
        'btnStart
        '
        Me.btnStart.Location = New System.Drawing.Point(4, 4)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(75, 36)
        Me.btnStart.TabIndex = 111
        Me.btnStart.Text = "Start [Enter]"
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(88, 72)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(17, 12)
        Me.Label18.TabIndex = 125
        Me.Label18.Text = "回"
        '
        'txtScanTime
        '
        Me.txtScanTime.Location = New System.Drawing.Point(28, 68)
        Me.txtScanTime.Name = "txtScanTime"
        Me.txtScanTime.ReadOnly = True
        Me.txtScanTime.Size = New System.Drawing.Size(56, 19)
        Me.txtScanTime.TabIndex = 124
        Me.txtScanTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(4, 52)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(65, 12)
        Me.Label17.TabIndex = 123
        Me.Label17.Text = "スキャン回数"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(88, 116)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(20, 12)
        Me.Label16.TabIndex = 122
        Me.Label16.Text = "ms"
        '
        'txtScanInterval
        '
        Me.txtScanInterval.Location = New System.Drawing.Point(28, 112)
        Me.txtScanInterval.Name = "txtScanInterval"
        Me.txtScanInterval.ReadOnly = True
        Me.txtScanInterval.Size = New System.Drawing.Size(56, 19)
        Me.txtScanInterval.TabIndex = 3
        Me.txtScanInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 96)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(89, 12)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "平均スキャン間隔"
        '
        'txtStartDate
        '
        Me.txtStartDate.Location = New System.Drawing.Point(28, 24)
        Me.txtStartDate.Name = "txtStartDate"
        Me.txtStartDate.ReadOnly = True
        Me.txtStartDate.Size = New System.Drawing.Size(104, 19)
        Me.txtStartDate.TabIndex = 1
        Me.txtStartDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(4, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "開始日時"
        '
        'splitRight
        '
        Me.splitRight.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.splitRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitRight.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.splitRight.Location = New System.Drawing.Point(0, 0)
        Me.splitRight.Name = "splitRight"
        Me.splitRight.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splitRight.Panel1
        '
        Me.splitRight.Panel1.Controls.Add(Me.grpMUX_CH)
        '
        'splitRight.Panel2
        '
        Me.splitRight.Panel2.Controls.Add(Me.gridCH)
        Me.splitRight.Panel2.Controls.Add(Me.Panel1)
        Me.splitRight.Size = New System.Drawing.Size(675, 482)
        Me.splitRight.SplitterDistance = 85
        Me.splitRight.TabIndex = 0
        '
        'grpMUX_CH
        '
        Me.grpMUX_CH.Controls.Add(Me.optCH16)
        Me.grpMUX_CH.Controls.Add(Me.Label20)
        Me.grpMUX_CH.Controls.Add(Me.chkCH16)
        Me.grpMUX_CH.Controls.Add(Me.optCH15)
        Me.grpMUX_CH.Controls.Add(Me.Label21)
        Me.grpMUX_CH.Controls.Add(Me.chkCH15)
        Me.grpMUX_CH.Controls.Add(Me.optCH14)
        Me.grpMUX_CH.Controls.Add(Me.Label22)
        Me.grpMUX_CH.Controls.Add(Me.chkCH14)
        Me.grpMUX_CH.Controls.Add(Me.optCH13)
        Me.grpMUX_CH.Controls.Add(Me.Label23)
        Me.grpMUX_CH.Controls.Add(Me.chkCH13)
        Me.grpMUX_CH.Controls.Add(Me.optCH12)
        Me.grpMUX_CH.Controls.Add(Me.Label28)
        Me.grpMUX_CH.Controls.Add(Me.chkCH12)
        Me.grpMUX_CH.Controls.Add(Me.optCH11)
        Me.grpMUX_CH.Controls.Add(Me.Label29)
        Me.grpMUX_CH.Controls.Add(Me.chkCH11)
        Me.grpMUX_CH.Controls.Add(Me.optCH10)
        Me.grpMUX_CH.Controls.Add(Me.Label30)
        Me.grpMUX_CH.Controls.Add(Me.chkCH10)
        Me.grpMUX_CH.Controls.Add(Me.optCH9)
        Me.grpMUX_CH.Controls.Add(Me.Label31)
        Me.grpMUX_CH.Controls.Add(Me.chkCH9)
        Me.grpMUX_CH.Controls.Add(Me.optCH8)
        Me.grpMUX_CH.Controls.Add(Me.Label12)
        Me.grpMUX_CH.Controls.Add(Me.chkCH8)
        Me.grpMUX_CH.Controls.Add(Me.optCH7)
        Me.grpMUX_CH.Controls.Add(Me.Label13)
        Me.grpMUX_CH.Controls.Add(Me.chkCH7)
        Me.grpMUX_CH.Controls.Add(Me.optCH6)
        Me.grpMUX_CH.Controls.Add(Me.Label14)
        Me.grpMUX_CH.Controls.Add(Me.chkCH6)
        Me.grpMUX_CH.Controls.Add(Me.optCH5)
        Me.grpMUX_CH.Controls.Add(Me.Label15)
        Me.grpMUX_CH.Controls.Add(Me.chkCH5)
        Me.grpMUX_CH.Controls.Add(Me.Label6)
        Me.grpMUX_CH.Controls.Add(Me.Label5)
        Me.grpMUX_CH.Controls.Add(Me.optCH4)
        Me.grpMUX_CH.Controls.Add(Me.Label4)
        Me.grpMUX_CH.Controls.Add(Me.chkCH4)
        Me.grpMUX_CH.Controls.Add(Me.optCH3)
        Me.grpMUX_CH.Controls.Add(Me.Label3)
        Me.grpMUX_CH.Controls.Add(Me.chkCH3)
        Me.grpMUX_CH.Controls.Add(Me.optCH2)
        Me.grpMUX_CH.Controls.Add(Me.Label2)
        Me.grpMUX_CH.Controls.Add(Me.chkCH2)
        Me.grpMUX_CH.Controls.Add(Me.optCH1)
        Me.grpMUX_CH.Controls.Add(Me.Label1)
        Me.grpMUX_CH.Controls.Add(Me.chkCH1)
        Me.grpMUX_CH.Location = New System.Drawing.Point(8, 4)
        Me.grpMUX_CH.Name = "grpMUX_CH"
        Me.grpMUX_CH.Size = New System.Drawing.Size(556, 72)
        Me.grpMUX_CH.TabIndex = 5
        Me.grpMUX_CH.TabStop = False
        '
        'optCH16
        '
        Me.optCH16.AutoSize = True
        Me.optCH16.Location = New System.Drawing.Point(480, 44)
        Me.optCH16.Name = "optCH16"
        Me.optCH16.Size = New System.Drawing.Size(14, 13)
        Me.optCH16.TabIndex = 94
        Me.optCH16.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(476, 13)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(24, 11)
        Me.Label20.TabIndex = 93
        Me.Label20.Text = "16"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH16
        '
        Me.chkCH16.AutoSize = True
        Me.chkCH16.Location = New System.Drawing.Point(480, 28)
        Me.chkCH16.Name = "chkCH16"
        Me.chkCH16.Size = New System.Drawing.Size(15, 14)
        Me.chkCH16.TabIndex = 92
        Me.chkCH16.UseVisualStyleBackColor = True
        '
        'optCH15
        '
        Me.optCH15.AutoSize = True
        Me.optCH15.Location = New System.Drawing.Point(452, 44)
        Me.optCH15.Name = "optCH15"
        Me.optCH15.Size = New System.Drawing.Size(14, 13)
        Me.optCH15.TabIndex = 91
        Me.optCH15.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(448, 13)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(24, 12)
        Me.Label21.TabIndex = 90
        Me.Label21.Text = "15"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH15
        '
        Me.chkCH15.AutoSize = True
        Me.chkCH15.Location = New System.Drawing.Point(452, 28)
        Me.chkCH15.Name = "chkCH15"
        Me.chkCH15.Size = New System.Drawing.Size(15, 14)
        Me.chkCH15.TabIndex = 89
        Me.chkCH15.UseVisualStyleBackColor = True
        '
        'optCH14
        '
        Me.optCH14.AutoSize = True
        Me.optCH14.Location = New System.Drawing.Point(424, 44)
        Me.optCH14.Name = "optCH14"
        Me.optCH14.Size = New System.Drawing.Size(14, 13)
        Me.optCH14.TabIndex = 88
        Me.optCH14.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(416, 13)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(28, 12)
        Me.Label22.TabIndex = 87
        Me.Label22.Text = "14"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH14
        '
        Me.chkCH14.AutoSize = True
        Me.chkCH14.Location = New System.Drawing.Point(424, 28)
        Me.chkCH14.Name = "chkCH14"
        Me.chkCH14.Size = New System.Drawing.Size(15, 14)
        Me.chkCH14.TabIndex = 86
        Me.chkCH14.UseVisualStyleBackColor = True
        '
        'optCH13
        '
        Me.optCH13.AutoSize = True
        Me.optCH13.Location = New System.Drawing.Point(396, 44)
        Me.optCH13.Name = "optCH13"
        Me.optCH13.Size = New System.Drawing.Size(14, 13)
        Me.optCH13.TabIndex = 85
        Me.optCH13.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(392, 13)
        Me.Label23.Margin = New System.Windows.Forms.Padding(0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(24, 12)
        Me.Label23.TabIndex = 84
        Me.Label23.Text = "13"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH13
        '
        Me.chkCH13.AutoSize = True
        Me.chkCH13.Location = New System.Drawing.Point(396, 28)
        Me.chkCH13.Name = "chkCH13"
        Me.chkCH13.Size = New System.Drawing.Size(15, 14)
        Me.chkCH13.TabIndex = 83
        Me.chkCH13.UseVisualStyleBackColor = True
        '
        'optCH12
        '
        Me.optCH12.AutoSize = True
        Me.optCH12.Location = New System.Drawing.Point(368, 44)
        Me.optCH12.Name = "optCH12"
        Me.optCH12.Size = New System.Drawing.Size(14, 13)
        Me.optCH12.TabIndex = 78
        Me.optCH12.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(364, 13)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(24, 13)
        Me.Label28.TabIndex = 77
        Me.Label28.Text = "12"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH12
        '
        Me.chkCH12.AutoSize = True
        Me.chkCH12.Location = New System.Drawing.Point(368, 28)
        Me.chkCH12.Name = "chkCH12"
        Me.chkCH12.Size = New System.Drawing.Size(15, 14)
        Me.chkCH12.TabIndex = 76
        Me.chkCH12.UseVisualStyleBackColor = True
        '
        'optCH11
        '
        Me.optCH11.AutoSize = True
        Me.optCH11.Location = New System.Drawing.Point(340, 44)
        Me.optCH11.Name = "optCH11"
        Me.optCH11.Size = New System.Drawing.Size(14, 13)
        Me.optCH11.TabIndex = 75
        Me.optCH11.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(336, 13)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(24, 12)
        Me.Label29.TabIndex = 74
        Me.Label29.Text = "11"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH11
        '
        Me.chkCH11.AutoSize = True
        Me.chkCH11.Location = New System.Drawing.Point(340, 28)
        Me.chkCH11.Name = "chkCH11"
        Me.chkCH11.Size = New System.Drawing.Size(15, 14)
        Me.chkCH11.TabIndex = 73
        Me.chkCH11.UseVisualStyleBackColor = True
        '
        'optCH10
        '
        Me.optCH10.AutoSize = True
        Me.optCH10.Location = New System.Drawing.Point(312, 44)
        Me.optCH10.Name = "optCH10"
        Me.optCH10.Size = New System.Drawing.Size(14, 13)
        Me.optCH10.TabIndex = 72
        Me.optCH10.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(308, 13)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(24, 12)
        Me.Label30.TabIndex = 71
        Me.Label30.Text = "10"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH10
        '
        Me.chkCH10.AutoSize = True
        Me.chkCH10.Location = New System.Drawing.Point(312, 28)
        Me.chkCH10.Name = "chkCH10"
        Me.chkCH10.Size = New System.Drawing.Size(15, 14)
        Me.chkCH10.TabIndex = 70
        Me.chkCH10.UseVisualStyleBackColor = True
        '
        'optCH9
        '
        Me.optCH9.AutoSize = True
        Me.optCH9.Location = New System.Drawing.Point(284, 44)
        Me.optCH9.Name = "optCH9"
        Me.optCH9.Size = New System.Drawing.Size(14, 13)
        Me.optCH9.TabIndex = 69
        Me.optCH9.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(284, 13)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(16, 12)
        Me.Label31.TabIndex = 68
        Me.Label31.Text = "9"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH9
        '
        Me.chkCH9.AutoSize = True
        Me.chkCH9.Location = New System.Drawing.Point(284, 28)
        Me.chkCH9.Name = "chkCH9"
        Me.chkCH9.Size = New System.Drawing.Size(15, 14)
        Me.chkCH9.TabIndex = 67
        Me.chkCH9.UseVisualStyleBackColor = True
        '
        'optCH8
        '
        Me.optCH8.AutoSize = True
        Me.optCH8.Location = New System.Drawing.Point(256, 44)
        Me.optCH8.Name = "optCH8"
        Me.optCH8.Size = New System.Drawing.Size(14, 13)
        Me.optCH8.TabIndex = 62
        Me.optCH8.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(260, 13)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(11, 12)
        Me.Label12.TabIndex = 61
        Me.Label12.Text = "8"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH8
        '
        Me.chkCH8.AutoSize = True
        Me.chkCH8.Location = New System.Drawing.Point(256, 28)
        Me.chkCH8.Name = "chkCH8"
        Me.chkCH8.Size = New System.Drawing.Size(15, 14)
        Me.chkCH8.TabIndex = 60
        Me.chkCH8.UseVisualStyleBackColor = True
        '
        'optCH7
        '
        Me.optCH7.AutoSize = True
        Me.optCH7.Location = New System.Drawing.Point(228, 44)
        Me.optCH7.Name = "optCH7"
        Me.optCH7.Size = New System.Drawing.Size(14, 13)
        Me.optCH7.TabIndex = 59
        Me.optCH7.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(228, 13)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(11, 12)
        Me.Label13.TabIndex = 58
        Me.Label13.Text = "7"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH7
        '
        Me.chkCH7.AutoSize = True
        Me.chkCH7.Location = New System.Drawing.Point(228, 28)
        Me.chkCH7.Name = "chkCH7"
        Me.chkCH7.Size = New System.Drawing.Size(15, 14)
        Me.chkCH7.TabIndex = 57
        Me.chkCH7.UseVisualStyleBackColor = True
        '
        'optCH6
        '
        Me.optCH6.AutoSize = True
        Me.optCH6.Location = New System.Drawing.Point(200, 44)
        Me.optCH6.Name = "optCH6"
        Me.optCH6.Size = New System.Drawing.Size(14, 13)
        Me.optCH6.TabIndex = 56
        Me.optCH6.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(200, 13)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(16, 12)
        Me.Label14.TabIndex = 55
        Me.Label14.Text = "6"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH6
        '
        Me.chkCH6.AutoSize = True
        Me.chkCH6.Location = New System.Drawing.Point(200, 28)
        Me.chkCH6.Name = "chkCH6"
        Me.chkCH6.Size = New System.Drawing.Size(15, 14)
        Me.chkCH6.TabIndex = 54
        Me.chkCH6.UseVisualStyleBackColor = True
        '
        'optCH5
        '
        Me.optCH5.AutoSize = True
        Me.optCH5.Location = New System.Drawing.Point(172, 44)
        Me.optCH5.Name = "optCH5"
        Me.optCH5.Size = New System.Drawing.Size(14, 13)
        Me.optCH5.TabIndex = 53
        Me.optCH5.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(172, 13)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(16, 12)
        Me.Label15.TabIndex = 52
        Me.Label15.Text = "5"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH5
        '
        Me.chkCH5.AutoSize = True
        Me.chkCH5.Location = New System.Drawing.Point(172, 28)
        Me.chkCH5.Name = "chkCH5"
        Me.chkCH5.Size = New System.Drawing.Size(15, 14)
        Me.chkCH5.TabIndex = 51
        Me.chkCH5.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(11, 44)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 16)
        Me.Label6.TabIndex = 45
        Me.Label6.Text = "切替"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(11, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 12)
        Me.Label5.TabIndex = 44
        Me.Label5.Text = "接続"
        '
        'optCH4
        '
        Me.optCH4.AutoSize = True
        Me.optCH4.Location = New System.Drawing.Point(144, 44)
        Me.optCH4.Name = "optCH4"
        Me.optCH4.Size = New System.Drawing.Size(14, 13)
        Me.optCH4.TabIndex = 43
        Me.optCH4.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(148, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(11, 12)
        Me.Label4.TabIndex = 42
        Me.Label4.Text = "4"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH4
        '
        Me.chkCH4.AutoSize = True
        Me.chkCH4.Location = New System.Drawing.Point(144, 28)
        Me.chkCH4.Name = "chkCH4"
        Me.chkCH4.Size = New System.Drawing.Size(15, 14)
        Me.chkCH4.TabIndex = 41
        Me.chkCH4.UseVisualStyleBackColor = True
        '
        'optCH3
        '
        Me.optCH3.AutoSize = True
        Me.optCH3.Location = New System.Drawing.Point(116, 44)
        Me.optCH3.Name = "optCH3"
        Me.optCH3.Size = New System.Drawing.Size(14, 13)
        Me.optCH3.TabIndex = 40
        Me.optCH3.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(116, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(11, 12)
        Me.Label3.TabIndex = 39
        Me.Label3.Text = "3"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH3
        '
        Me.chkCH3.AutoSize = True
        Me.chkCH3.Location = New System.Drawing.Point(116, 28)
        Me.chkCH3.Name = "chkCH3"
        Me.chkCH3.Size = New System.Drawing.Size(15, 14)
        Me.chkCH3.TabIndex = 38
        Me.chkCH3.UseVisualStyleBackColor = True
        '
        'optCH2
        '
        Me.optCH2.AutoSize = True
        Me.optCH2.Location = New System.Drawing.Point(88, 44)
        Me.optCH2.Name = "optCH2"
        Me.optCH2.Size = New System.Drawing.Size(14, 13)
        Me.optCH2.TabIndex = 37
        Me.optCH2.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(88, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 12)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "2"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH2
        '
        Me.chkCH2.AutoSize = True
        Me.chkCH2.Location = New System.Drawing.Point(88, 28)
        Me.chkCH2.Name = "chkCH2"
        Me.chkCH2.Size = New System.Drawing.Size(15, 14)
        Me.chkCH2.TabIndex = 35
        Me.chkCH2.UseVisualStyleBackColor = True
        '
        'optCH1
        '
        Me.optCH1.AutoSize = True
        Me.optCH1.Checked = True
        Me.optCH1.Location = New System.Drawing.Point(60, 44)
        Me.optCH1.Name = "optCH1"
        Me.optCH1.Size = New System.Drawing.Size(14, 13)
        Me.optCH1.TabIndex = 34
        Me.optCH1.TabStop = True
        Me.optCH1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(60, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 12)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH1
        '
        Me.chkCH1.AutoSize = True
        Me.chkCH1.Checked = True
        Me.chkCH1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCH1.Location = New System.Drawing.Point(60, 28)
        Me.chkCH1.Name = "chkCH1"
        Me.chkCH1.Size = New System.Drawing.Size(15, 14)
        Me.chkCH1.TabIndex = 32
        Me.chkCH1.UseVisualStyleBackColor = True
        '
        'gridCH
        '
        Me.gridCH.AllowUserToAddRows = False
        Me.gridCH.AllowUserToDeleteRows = False
        DataGridViewCellStyle105.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.gridCH.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle105
        DataGridViewCellStyle106.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle106.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle106.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle106.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle106.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle106.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle106.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridCH.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle106
        Me.gridCH.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridCH.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Reserve})
        Me.gridCH.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridCH.Location = New System.Drawing.Point(0, 0)
        Me.gridCH.MultiSelect = False
        Me.gridCH.Name = "gridCH"
        Me.gridCH.ReadOnly = True
        Me.gridCH.RowHeadersWidth = 25
        Me.gridCH.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.gridCH.RowTemplate.Height = 21
        Me.gridCH.RowTemplate.ReadOnly = True
        Me.gridCH.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.gridCH.Size = New System.Drawing.Size(488, 389)
        Me.gridCH.TabIndex = 10
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.gridUID)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(488, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(183, 389)
        Me.Panel1.TabIndex = 11
        '
        'gridUID
        '
        Me.gridUID.AllowUserToAddRows = False
        Me.gridUID.AllowUserToDeleteRows = False
        Me.gridUID.AllowUserToResizeRows = False
        Me.gridUID.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridUID.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column9})
        Me.gridUID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridUID.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.gridUID.Location = New System.Drawing.Point(0, 43)
        Me.gridUID.Name = "gridUID"
        Me.gridUID.ReadOnly = True
        Me.gridUID.RowTemplate.Height = 21
        Me.gridUID.Size = New System.Drawing.Size(183, 346)
        Me.gridUID.TabIndex = 0
        '
        'Column9
        '
        Me.Column9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column9.HeaderText = "UID"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Controls.Add(Me.txtUidNum)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(183, 43)
        Me.Panel2.TabIndex = 1
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.Location = New System.Drawing.Point(152, 13)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(28, 19)
        Me.Label24.TabIndex = 2
        Me.Label24.Text = "枚"
        '
        'txtUidNum
        '
        Me.txtUidNum.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtUidNum.Location = New System.Drawing.Point(107, 10)
        Me.txtUidNum.Name = "txtUidNum"
        Me.txtUidNum.ReadOnly = True
        Me.txtUidNum.Size = New System.Drawing.Size(39, 26)
        Me.txtUidNum.TabIndex = 1
        Me.txtUidNum.Text = "0"
        Me.txtUidNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.Location = New System.Drawing.Point(6, 13)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(95, 19)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "検出UID数"
        '
        'BackgroundWorker1
        '
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(12, 15)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(99, 12)
        Me.Label25.TabIndex = 4
        Me.Label25.Text = "ASI4300/NEX7300"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(12, 52)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(49, 12)
        Me.Label26.TabIndex = 4
        Me.Label26.Text = "AMI2010"
        '
        'optMUX_AMI2010_T4
        '
        Me.optMUX_AMI2010_T4.AutoSize = True
        Me.optMUX_AMI2010_T4.Location = New System.Drawing.Point(20, 67)
        Me.optMUX_AMI2010_T4.Name = "optMUX_AMI2010_T4"
        Me.optMUX_AMI2010_T4.Size = New System.Drawing.Size(41, 16)
        Me.optMUX_AMI2010_T4.TabIndex = 2
        Me.optMUX_AMI2010_T4.Text = "4ch"
        Me.optMUX_AMI2010_T4.UseVisualStyleBackColor = True
        '
        'Column1
        '
        DataGridViewCellStyle77.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle77
        Me.Column1.FillWeight = 40.0!
        Me.Column1.HeaderText = "CH"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 40
        '
        'Column2
        '
        DataGridViewCellStyle78.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle78
        Me.Column2.FillWeight = 160.0!
        Me.Column2.HeaderText = "UID"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 160
        '
        'Column3
        '
        DataGridViewCellStyle79.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle79
        Me.Column3.FillWeight = 60.0!
        Me.Column3.HeaderText = "検出状態"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 60
        '
        'Column4
        '
        DataGridViewCellStyle80.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle80
        Me.Column4.FillWeight = 150.0!
        Me.Column4.HeaderText = "検出開始"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 150
        '
        'Column5
        '
        DataGridViewCellStyle81.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle81
        Me.Column5.HeaderText = "Block1"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Visible = False
        '
        'Column6
        '
        DataGridViewCellStyle82.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle82
        Me.Column6.HeaderText = "Block2"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column6.Visible = False
        '
        'Column7
        '
        DataGridViewCellStyle83.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle83
        Me.Column7.HeaderText = "Block3"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column7.Visible = False
        '
        'Column8
        '
        DataGridViewCellStyle84.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column8.DefaultCellStyle = DataGridViewCellStyle84
        Me.Column8.HeaderText = "Block4"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column8.Visible = False
        '
        'Reserve
        '
        Me.Reserve.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Reserve.HeaderText = ""
        Me.Reserve.Name = "Reserve"
        Me.Reserve.ReadOnly = True
        Me.Reserve.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'demoMPX
        '
        Me.AcceptButton = Me.btnStart
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnStop
        Me.ClientSize = New System.Drawing.Size(844, 482)
        Me.Controls.Add(Me.splitMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "demoMPX"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "スピードマルチプレクサ - インベントリデモ"
        Me.splitMain.Panel1.ResumeLayout(False)
        Me.splitMain.Panel2.ResumeLayout(False)
        CType(Me.splitMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitMain.ResumeLayout(False)
        Me.splitLeft.Panel1.ResumeLayout(False)
        Me.splitLeft.Panel1.PerformLayout()
        Me.splitLeft.Panel2.ResumeLayout(False)
        Me.splitLeft.Panel2.PerformLayout()
        CType(Me.splitLeft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitLeft.ResumeLayout(False)
        CType(Me.numBlock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grpMUX.ResumeLayout(False)
        Me.grpMUX.PerformLayout()
        CType(Me.numWait, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitRight.Panel1.ResumeLayout(False)
        Me.splitRight.Panel2.ResumeLayout(False)
        CType(Me.splitRight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitRight.ResumeLayout(False)
        Me.grpMUX_CH.ResumeLayout(False)
        Me.grpMUX_CH.PerformLayout()
        CType(Me.gridCH, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.gridUID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents splitMain As System.Windows.Forms.SplitContainer
    Friend WithEvents splitRight As System.Windows.Forms.SplitContainer
    Friend WithEvents grpMUX_CH As System.Windows.Forms.GroupBox
    Friend WithEvents optCH16 As System.Windows.Forms.RadioButton
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents chkCH16 As System.Windows.Forms.CheckBox
    Friend WithEvents optCH15 As System.Windows.Forms.RadioButton
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents chkCH15 As System.Windows.Forms.CheckBox
    Friend WithEvents optCH14 As System.Windows.Forms.RadioButton
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents chkCH14 As System.Windows.Forms.CheckBox
    Friend WithEvents optCH13 As System.Windows.Forms.RadioButton
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents chkCH13 As System.Windows.Forms.CheckBox
    Friend WithEvents optCH12 As System.Windows.Forms.RadioButton
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents chkCH12 As System.Windows.Forms.CheckBox
    Friend WithEvents optCH11 As System.Windows.Forms.RadioButton
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents chkCH11 As System.Windows.Forms.CheckBox
    Friend WithEvents optCH10 As System.Windows.Forms.RadioButton
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents chkCH10 As System.Windows.Forms.CheckBox
    Friend WithEvents optCH9 As System.Windows.Forms.RadioButton
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents chkCH9 As System.Windows.Forms.CheckBox
    Friend WithEvents optCH8 As System.Windows.Forms.RadioButton
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents chkCH8 As System.Windows.Forms.CheckBox
    Friend WithEvents optCH7 As System.Windows.Forms.RadioButton
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents chkCH7 As System.Windows.Forms.CheckBox
    Friend WithEvents optCH6 As System.Windows.Forms.RadioButton
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents chkCH6 As System.Windows.Forms.CheckBox
    Friend WithEvents optCH5 As System.Windows.Forms.RadioButton
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents chkCH5 As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents optCH4 As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkCH4 As System.Windows.Forms.CheckBox
    Friend WithEvents optCH3 As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkCH3 As System.Windows.Forms.CheckBox
    Friend WithEvents optCH2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkCH2 As System.Windows.Forms.CheckBox
    Friend WithEvents optCH1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkCH1 As System.Windows.Forms.CheckBox
    Friend WithEvents splitLeft As System.Windows.Forms.SplitContainer
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents numWait As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents chkReadBlock As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents optMUX_T16 As System.Windows.Forms.RadioButton
    Friend WithEvents optMUX_T4 As System.Windows.Forms.RadioButton
    Friend WithEvents grpMUX As System.Windows.Forms.GroupBox
    Friend WithEvents optMUX_M As System.Windows.Forms.RadioButton
    Friend WithEvents optMUX_A As System.Windows.Forms.RadioButton
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents gridCH As System.Windows.Forms.DataGridView
    Friend WithEvents numBlock As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtScanInterval As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtStartDate As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtScanTime As System.Windows.Forms.TextBox
    Friend WithEvents chkBeep As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents gridUID As System.Windows.Forms.DataGridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtUidNum As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents optMUX_AMI2010_T4 As System.Windows.Forms.RadioButton
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Reserve As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
