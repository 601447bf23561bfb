<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DemoFeliCaLiteS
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ttpDescription = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnRandomKey = New System.Windows.Forms.Button()
        Me.btnAuthentication = New System.Windows.Forms.Button()
        Me.btnWriteData = New System.Windows.Forms.Button()
        Me.btnReadData = New System.Windows.Forms.Button()
        Me.btnWriteMC = New System.Windows.Forms.Button()
        Me.btnWriteCK = New System.Windows.Forms.Button()
        Me.btnRfOFF = New System.Windows.Forms.Button()
        Me.btnPolling = New System.Windows.Forms.Button()
        Me.chkAutoAuth = New System.Windows.Forms.CheckBox()
        Me.pnlCard = New System.Windows.Forms.Panel()
        Me.grpSPad = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtWriteData = New System.Windows.Forms.MaskedTextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkReadWrite = New System.Windows.Forms.CheckBox()
        Me.chkReadAuth = New System.Windows.Forms.CheckBox()
        Me.chkWriteMAC = New System.Windows.Forms.CheckBox()
        Me.chkWriteAuth = New System.Windows.Forms.CheckBox()
        Me.grpCardKey = New System.Windows.Forms.GroupBox()
        Me.txtWriteCKV = New System.Windows.Forms.MaskedTextBox()
        Me.txtWriteCK = New System.Windows.Forms.MaskedTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dgvTrace = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBlock = New System.Windows.Forms.DataGridView()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grpTrace = New System.Windows.Forms.GroupBox()
        Me.pnlTraceTop = New System.Windows.Forms.Panel()
        Me.btnTraceClear = New System.Windows.Forms.Button()
        Me.grpCard = New System.Windows.Forms.GroupBox()
        Me.pnlCardTop = New System.Windows.Forms.Panel()
        Me.txtIDm = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblPollMsg = New System.Windows.Forms.Label()
        Me.btnGetStatus = New System.Windows.Forms.Button()
        Me.pnlCard.SuspendLayout()
        Me.grpSPad.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.grpCardKey.SuspendLayout()
        CType(Me.dgvTrace, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvBlock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTrace.SuspendLayout()
        Me.pnlTraceTop.SuspendLayout()
        Me.grpCard.SuspendLayout()
        Me.pnlCardTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'ttpDescription
        '
        Me.ttpDescription.AutoPopDelay = 5000
        Me.ttpDescription.InitialDelay = 200
        Me.ttpDescription.IsBalloon = True
        Me.ttpDescription.ReshowDelay = 100
        Me.ttpDescription.ShowAlways = True
        '
        'btnRandomKey
        '
        Me.btnRandomKey.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRandomKey.Location = New System.Drawing.Point(282, 14)
        Me.btnRandomKey.Name = "btnRandomKey"
        Me.btnRandomKey.Size = New System.Drawing.Size(80, 26)
        Me.btnRandomKey.TabIndex = 1
        Me.btnRandomKey.Text = "ランダム"
        Me.ttpDescription.SetToolTip(Me.btnRandomKey, "ランダムなカード鍵を生成します")
        Me.btnRandomKey.UseVisualStyleBackColor = True
        Me.btnRandomKey.Visible = False
        '
        'btnAuthentication
        '
        Me.btnAuthentication.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAuthentication.Location = New System.Drawing.Point(291, 346)
        Me.btnAuthentication.Name = "btnAuthentication"
        Me.btnAuthentication.Size = New System.Drawing.Size(80, 26)
        Me.btnAuthentication.TabIndex = 0
        Me.btnAuthentication.Text = "相互認証"
        Me.ttpDescription.SetToolTip(Me.btnAuthentication, "相互認証を行います。")
        Me.btnAuthentication.UseVisualStyleBackColor = True
        '
        'btnWriteData
        '
        Me.btnWriteData.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnWriteData.Location = New System.Drawing.Point(282, 196)
        Me.btnWriteData.Name = "btnWriteData"
        Me.btnWriteData.Size = New System.Drawing.Size(80, 26)
        Me.btnWriteData.TabIndex = 9
        Me.btnWriteData.Text = "書き込み"
        Me.ttpDescription.SetToolTip(Me.btnWriteData, "選択中のブロックに入力値を書き込みます。")
        Me.btnWriteData.UseVisualStyleBackColor = True
        '
        'btnReadData
        '
        Me.btnReadData.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReadData.Location = New System.Drawing.Point(196, 196)
        Me.btnReadData.Name = "btnReadData"
        Me.btnReadData.Size = New System.Drawing.Size(80, 26)
        Me.btnReadData.TabIndex = 8
        Me.btnReadData.Text = "読み出し"
        Me.ttpDescription.SetToolTip(Me.btnReadData, "選択中のブロックのデータを読み出します。")
        Me.btnReadData.UseVisualStyleBackColor = True
        '
        'btnWriteMC
        '
        Me.btnWriteMC.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnWriteMC.Location = New System.Drawing.Point(272, 3)
        Me.btnWriteMC.Name = "btnWriteMC"
        Me.btnWriteMC.Size = New System.Drawing.Size(80, 26)
        Me.btnWriteMC.TabIndex = 3
        Me.btnWriteMC.Text = "設定"
        Me.ttpDescription.SetToolTip(Me.btnWriteMC, "選択中のブロックのアクセス設定を行います。")
        Me.btnWriteMC.UseVisualStyleBackColor = True
        '
        'btnWriteCK
        '
        Me.btnWriteCK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnWriteCK.Enabled = False
        Me.btnWriteCK.Location = New System.Drawing.Point(282, 73)
        Me.btnWriteCK.Name = "btnWriteCK"
        Me.btnWriteCK.Size = New System.Drawing.Size(80, 26)
        Me.btnWriteCK.TabIndex = 5
        Me.btnWriteCK.Text = "設定"
        Me.ttpDescription.SetToolTip(Me.btnWriteCK, "カード鍵およびバージョンをカードに書き込みます。")
        Me.btnWriteCK.UseVisualStyleBackColor = True
        '
        'btnRfOFF
        '
        Me.btnRfOFF.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRfOFF.Location = New System.Drawing.Point(619, 5)
        Me.btnRfOFF.Name = "btnRfOFF"
        Me.btnRfOFF.Size = New System.Drawing.Size(80, 26)
        Me.btnRfOFF.TabIndex = 0
        Me.btnRfOFF.Text = "RF停波"
        Me.ttpDescription.SetToolTip(Me.btnRfOFF, "RF出力を停止します。")
        Me.btnRfOFF.UseVisualStyleBackColor = True
        '
        'btnPolling
        '
        Me.btnPolling.Location = New System.Drawing.Point(3, 5)
        Me.btnPolling.Name = "btnPolling"
        Me.btnPolling.Size = New System.Drawing.Size(80, 26)
        Me.btnPolling.TabIndex = 0
        Me.btnPolling.Text = "検出"
        Me.ttpDescription.SetToolTip(Me.btnPolling, "FeliCa Lite-Sカードの検出を試みます。")
        Me.btnPolling.UseVisualStyleBackColor = True
        '
        'chkAutoAuth
        '
        Me.chkAutoAuth.AutoSize = True
        Me.chkAutoAuth.Location = New System.Drawing.Point(16, 199)
        Me.chkAutoAuth.Name = "chkAutoAuth"
        Me.chkAutoAuth.Size = New System.Drawing.Size(82, 17)
        Me.chkAutoAuth.TabIndex = 7
        Me.chkAutoAuth.Text = "自動認証"
        Me.ttpDescription.SetToolTip(Me.chkAutoAuth, "ブロックセキュリティに合わせて実施")
        Me.chkAutoAuth.UseVisualStyleBackColor = True
        '
        'pnlCard
        '
        Me.pnlCard.Controls.Add(Me.grpSPad)
        Me.pnlCard.Controls.Add(Me.grpCardKey)
        Me.pnlCard.Controls.Add(Me.btnAuthentication)
        Me.pnlCard.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlCard.Location = New System.Drawing.Point(712, 4)
        Me.pnlCard.Name = "pnlCard"
        Me.pnlCard.Padding = New System.Windows.Forms.Padding(10, 0, 10, 10)
        Me.pnlCard.Size = New System.Drawing.Size(388, 405)
        Me.pnlCard.TabIndex = 2
        '
        'grpSPad
        '
        Me.grpSPad.Controls.Add(Me.chkAutoAuth)
        Me.grpSPad.Controls.Add(Me.Label2)
        Me.grpSPad.Controls.Add(Me.txtWriteData)
        Me.grpSPad.Controls.Add(Me.btnWriteData)
        Me.grpSPad.Controls.Add(Me.btnReadData)
        Me.grpSPad.Controls.Add(Me.Panel1)
        Me.grpSPad.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpSPad.Location = New System.Drawing.Point(10, 112)
        Me.grpSPad.Name = "grpSPad"
        Me.grpSPad.Size = New System.Drawing.Size(368, 228)
        Me.grpSPad.TabIndex = 1
        Me.grpSPad.TabStop = False
        Me.grpSPad.Text = "メモリブロック"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 144)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "ブロックデータ"
        '
        'txtWriteData
        '
        Me.txtWriteData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtWriteData.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtWriteData.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.txtWriteData.Location = New System.Drawing.Point(16, 165)
        Me.txtWriteData.Mask = "CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC"
        Me.txtWriteData.Name = "txtWriteData"
        Me.txtWriteData.Size = New System.Drawing.Size(346, 20)
        Me.txtWriteData.TabIndex = 6
        Me.txtWriteData.Text = "00000000000000000000000000000000"
        Me.txtWriteData.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtWriteData.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnWriteMC)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.chkReadWrite)
        Me.Panel1.Controls.Add(Me.chkReadAuth)
        Me.Panel1.Controls.Add(Me.chkWriteMAC)
        Me.Panel1.Controls.Add(Me.chkWriteAuth)
        Me.Panel1.Location = New System.Drawing.Point(9, 20)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(356, 115)
        Me.Panel1.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(211, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(140, 46)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "※設定変更後は元に" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  戻せませんので" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  ご注意下さい。"
        '
        'chkReadWrite
        '
        Me.chkReadWrite.AutoSize = True
        Me.chkReadWrite.Location = New System.Drawing.Point(6, 9)
        Me.chkReadWrite.Name = "chkReadWrite"
        Me.chkReadWrite.Size = New System.Drawing.Size(110, 17)
        Me.chkReadWrite.TabIndex = 0
        Me.chkReadWrite.Text = "読み書き可能"
        Me.chkReadWrite.UseVisualStyleBackColor = True
        '
        'chkReadAuth
        '
        Me.chkReadAuth.AutoSize = True
        Me.chkReadAuth.Location = New System.Drawing.Point(6, 35)
        Me.chkReadAuth.Name = "chkReadAuth"
        Me.chkReadAuth.Size = New System.Drawing.Size(166, 17)
        Me.chkReadAuth.TabIndex = 0
        Me.chkReadAuth.Text = "読み出しに認証が必要"
        Me.chkReadAuth.UseVisualStyleBackColor = True
        '
        'chkWriteMAC
        '
        Me.chkWriteMAC.AutoSize = True
        Me.chkWriteMAC.Location = New System.Drawing.Point(6, 88)
        Me.chkWriteMAC.Name = "chkWriteMAC"
        Me.chkWriteMAC.Size = New System.Drawing.Size(159, 17)
        Me.chkWriteMAC.TabIndex = 2
        Me.chkWriteMAC.Text = "書き込みにMACが必要"
        Me.chkWriteMAC.UseVisualStyleBackColor = True
        '
        'chkWriteAuth
        '
        Me.chkWriteAuth.AutoSize = True
        Me.chkWriteAuth.Location = New System.Drawing.Point(6, 61)
        Me.chkWriteAuth.Name = "chkWriteAuth"
        Me.chkWriteAuth.Size = New System.Drawing.Size(166, 17)
        Me.chkWriteAuth.TabIndex = 1
        Me.chkWriteAuth.Text = "書き込みに認証が必要"
        Me.chkWriteAuth.UseVisualStyleBackColor = True
        '
        'grpCardKey
        '
        Me.grpCardKey.Controls.Add(Me.txtWriteCKV)
        Me.grpCardKey.Controls.Add(Me.txtWriteCK)
        Me.grpCardKey.Controls.Add(Me.Label4)
        Me.grpCardKey.Controls.Add(Me.Label3)
        Me.grpCardKey.Controls.Add(Me.btnRandomKey)
        Me.grpCardKey.Controls.Add(Me.btnWriteCK)
        Me.grpCardKey.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpCardKey.Location = New System.Drawing.Point(10, 0)
        Me.grpCardKey.Name = "grpCardKey"
        Me.grpCardKey.Size = New System.Drawing.Size(368, 112)
        Me.grpCardKey.TabIndex = 0
        Me.grpCardKey.TabStop = False
        Me.grpCardKey.Text = "カード共通"
        '
        'txtWriteCKV
        '
        Me.txtWriteCKV.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtWriteCKV.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.txtWriteCKV.Location = New System.Drawing.Point(152, 77)
        Me.txtWriteCKV.Mask = "CC CC"
        Me.txtWriteCKV.Name = "txtWriteCKV"
        Me.txtWriteCKV.Size = New System.Drawing.Size(55, 20)
        Me.txtWriteCKV.TabIndex = 4
        Me.txtWriteCKV.Text = "0000"
        Me.txtWriteCKV.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtWriteCKV.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txtWriteCK
        '
        Me.txtWriteCK.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtWriteCK.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtWriteCK.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.txtWriteCK.Location = New System.Drawing.Point(16, 46)
        Me.txtWriteCK.Mask = "CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC CC"
        Me.txtWriteCK.Name = "txtWriteCK"
        Me.txtWriteCK.Size = New System.Drawing.Size(346, 20)
        Me.txtWriteCK.TabIndex = 2
        Me.txtWriteCK.Text = "00000000000000000000000000000000"
        Me.txtWriteCK.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtWriteCK.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "カード鍵"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(133, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "カード鍵バージョン"
        '
        'dgvTrace
        '
        Me.dgvTrace.AllowUserToAddRows = False
        Me.dgvTrace.AllowUserToDeleteRows = False
        Me.dgvTrace.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgvTrace.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvTrace.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTrace.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column3, Me.Column4, Me.Column2, Me.Column5})
        Me.dgvTrace.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvTrace.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvTrace.Location = New System.Drawing.Point(3, 50)
        Me.dgvTrace.MultiSelect = False
        Me.dgvTrace.Name = "dgvTrace"
        Me.dgvTrace.ReadOnly = True
        Me.dgvTrace.RowHeadersVisible = False
        Me.dgvTrace.RowTemplate.Height = 21
        Me.dgvTrace.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTrace.Size = New System.Drawing.Size(1090, 216)
        Me.dgvTrace.TabIndex = 1
        '
        'Column1
        '
        Me.Column1.HeaderText = "通信日時"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 160
        '
        'Column3
        '
        Me.Column3.HeaderText = "コマンド"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 160
        '
        'Column4
        '
        Me.Column4.HeaderText = "通信内容"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 595
        '
        'Column2
        '
        Me.Column2.HeaderText = "バイナリ"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Visible = False
        Me.Column2.Width = 300
        '
        'Column5
        '
        Me.Column5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column5.HeaderText = ""
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'dgvBlock
        '
        Me.dgvBlock.AllowUserToAddRows = False
        Me.dgvBlock.AllowUserToDeleteRows = False
        Me.dgvBlock.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.MintCream
        Me.dgvBlock.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvBlock.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBlock.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6, Me.Column7, Me.Column8, Me.Column9, Me.Column10, Me.Column11, Me.Column12})
        Me.dgvBlock.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvBlock.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvBlock.Location = New System.Drawing.Point(3, 85)
        Me.dgvBlock.MultiSelect = False
        Me.dgvBlock.Name = "dgvBlock"
        Me.dgvBlock.ReadOnly = True
        Me.dgvBlock.RowHeadersVisible = False
        Me.dgvBlock.RowTemplate.Height = 21
        Me.dgvBlock.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvBlock.Size = New System.Drawing.Size(702, 317)
        Me.dgvBlock.TabIndex = 0
        '
        'Column6
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column6.HeaderText = "ブロック"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column6.Width = 70
        '
        'Column7
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column7.HeaderText = "Ｒ／Ｗ"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column7.ToolTipText = "読み書き可能または、読み出し専用を表します。"
        Me.Column7.Width = 70
        '
        'Column8
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column8.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column8.HeaderText = "読出認証"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column8.ToolTipText = "読み出しに認証が必要か表します。"
        Me.Column8.Width = 70
        '
        'Column9
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column9.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column9.HeaderText = "書込認証"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column9.ToolTipText = "書き込みに認証が必要かあ表します。"
        Me.Column9.Width = 70
        '
        'Column10
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column10.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column10.HeaderText = "書込MAC"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column10.ToolTipText = "書き込みにMACが必要か表します。"
        Me.Column10.Width = 70
        '
        'Column11
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column11.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column11.HeaderText = "データ"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        Me.Column11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column11.ToolTipText = "読み取ったブロックデータ"
        Me.Column11.Width = 340
        '
        'Column12
        '
        Me.Column12.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column12.HeaderText = ""
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        Me.Column12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'grpTrace
        '
        Me.grpTrace.Controls.Add(Me.dgvTrace)
        Me.grpTrace.Controls.Add(Me.pnlTraceTop)
        Me.grpTrace.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.grpTrace.Location = New System.Drawing.Point(4, 409)
        Me.grpTrace.Name = "grpTrace"
        Me.grpTrace.Size = New System.Drawing.Size(1096, 269)
        Me.grpTrace.TabIndex = 3
        Me.grpTrace.TabStop = False
        Me.grpTrace.Text = "通信ログ"
        '
        'pnlTraceTop
        '
        Me.pnlTraceTop.Controls.Add(Me.btnTraceClear)
        Me.pnlTraceTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTraceTop.Location = New System.Drawing.Point(3, 16)
        Me.pnlTraceTop.Name = "pnlTraceTop"
        Me.pnlTraceTop.Size = New System.Drawing.Size(1090, 34)
        Me.pnlTraceTop.TabIndex = 0
        '
        'btnTraceClear
        '
        Me.btnTraceClear.Location = New System.Drawing.Point(3, 5)
        Me.btnTraceClear.Name = "btnTraceClear"
        Me.btnTraceClear.Size = New System.Drawing.Size(80, 26)
        Me.btnTraceClear.TabIndex = 0
        Me.btnTraceClear.Text = "クリア"
        Me.btnTraceClear.UseVisualStyleBackColor = True
        '
        'grpCard
        '
        Me.grpCard.Controls.Add(Me.dgvBlock)
        Me.grpCard.Controls.Add(Me.pnlCardTop)
        Me.grpCard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpCard.Location = New System.Drawing.Point(4, 4)
        Me.grpCard.Name = "grpCard"
        Me.grpCard.Size = New System.Drawing.Size(708, 405)
        Me.grpCard.TabIndex = 1
        Me.grpCard.TabStop = False
        Me.grpCard.Text = "カード"
        '
        'pnlCardTop
        '
        Me.pnlCardTop.Controls.Add(Me.txtIDm)
        Me.pnlCardTop.Controls.Add(Me.Label6)
        Me.pnlCardTop.Controls.Add(Me.lblPollMsg)
        Me.pnlCardTop.Controls.Add(Me.btnRfOFF)
        Me.pnlCardTop.Controls.Add(Me.btnGetStatus)
        Me.pnlCardTop.Controls.Add(Me.btnPolling)
        Me.pnlCardTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCardTop.Location = New System.Drawing.Point(3, 16)
        Me.pnlCardTop.Name = "pnlCardTop"
        Me.pnlCardTop.Size = New System.Drawing.Size(702, 69)
        Me.pnlCardTop.TabIndex = 1
        '
        'txtIDm
        '
        Me.txtIDm.Location = New System.Drawing.Point(123, 9)
        Me.txtIDm.MaxLength = 16
        Me.txtIDm.Name = "txtIDm"
        Me.txtIDm.ReadOnly = True
        Me.txtIDm.Size = New System.Drawing.Size(140, 20)
        Me.txtIDm.TabIndex = 2
        Me.txtIDm.Text = "0123456789ABCDEF"
        Me.txtIDm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(89, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(28, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "IDm"
        '
        'lblPollMsg
        '
        Me.lblPollMsg.AutoSize = True
        Me.lblPollMsg.Location = New System.Drawing.Point(269, 12)
        Me.lblPollMsg.Name = "lblPollMsg"
        Me.lblPollMsg.Size = New System.Drawing.Size(0, 13)
        Me.lblPollMsg.TabIndex = 0
        '
        'btnGetStatus
        '
        Me.btnGetStatus.Location = New System.Drawing.Point(3, 37)
        Me.btnGetStatus.Name = "btnGetStatus"
        Me.btnGetStatus.Size = New System.Drawing.Size(80, 26)
        Me.btnGetStatus.TabIndex = 0
        Me.btnGetStatus.Text = "状態取得"
        Me.btnGetStatus.UseVisualStyleBackColor = True
        '
        'DemoFeliCaLiteS
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1104, 682)
        Me.Controls.Add(Me.grpCard)
        Me.Controls.Add(Me.pnlCard)
        Me.Controls.Add(Me.grpTrace)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "DemoFeliCaLiteS"
        Me.Padding = New System.Windows.Forms.Padding(4)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "FeliCa Lite-S アクセスデモ"
        Me.pnlCard.ResumeLayout(False)
        Me.grpSPad.ResumeLayout(False)
        Me.grpSPad.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.grpCardKey.ResumeLayout(False)
        Me.grpCardKey.PerformLayout()
        CType(Me.dgvTrace, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvBlock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTrace.ResumeLayout(False)
        Me.pnlTraceTop.ResumeLayout(False)
        Me.grpCard.ResumeLayout(False)
        Me.pnlCardTop.ResumeLayout(False)
        Me.pnlCardTop.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ttpDescription As System.Windows.Forms.ToolTip
    Friend WithEvents pnlCard As System.Windows.Forms.Panel
    Friend WithEvents dgvTrace As System.Windows.Forms.DataGridView
    Friend WithEvents dgvBlock As System.Windows.Forms.DataGridView
    Friend WithEvents grpTrace As System.Windows.Forms.GroupBox
    Friend WithEvents grpCard As System.Windows.Forms.GroupBox
    Friend WithEvents btnWriteMC As System.Windows.Forms.Button
    Friend WithEvents chkWriteMAC As System.Windows.Forms.CheckBox
    Friend WithEvents chkWriteAuth As System.Windows.Forms.CheckBox
    Friend WithEvents chkReadAuth As System.Windows.Forms.CheckBox
    Friend WithEvents txtWriteData As System.Windows.Forms.MaskedTextBox
    Friend WithEvents btnWriteData As System.Windows.Forms.Button
    Friend WithEvents btnReadData As System.Windows.Forms.Button
    Friend WithEvents grpSPad As System.Windows.Forms.GroupBox
    Friend WithEvents grpCardKey As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlTraceTop As System.Windows.Forms.Panel
    Friend WithEvents btnTraceClear As System.Windows.Forms.Button
    Friend WithEvents txtWriteCK As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtWriteCKV As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnWriteCK As System.Windows.Forms.Button
    Friend WithEvents btnRandomKey As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents pnlCardTop As System.Windows.Forms.Panel
    Friend WithEvents btnPolling As System.Windows.Forms.Button
    Friend WithEvents btnAuthentication As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtIDm As System.Windows.Forms.TextBox
    Friend WithEvents chkAutoAuth As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnRfOFF As System.Windows.Forms.Button
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnGetStatus As System.Windows.Forms.Button
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkReadWrite As System.Windows.Forms.CheckBox
    Friend WithEvents lblPollMsg As System.Windows.Forms.Label
End Class
