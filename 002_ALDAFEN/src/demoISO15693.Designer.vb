<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class demoISO15693
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(demoISO15693))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chk15693AutoRead = New System.Windows.Forms.CheckBox()
        Me.ReadTimeOut = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.grp15693TagDetection = New System.Windows.Forms.GroupBox()
        Me.btn15693Inventory = New System.Windows.Forms.Button()
        Me.num15693InventoryCycle = New System.Windows.Forms.NumericUpDown()
        Me.lbl15693CycleLimit = New System.Windows.Forms.Label()
        Me.lbl15693InventoryCycle = New System.Windows.Forms.Label()
        Me.grp15693WorkBuff = New System.Windows.Forms.GroupBox()
        Me.btnWriteBytesSeq = New System.Windows.Forms.Button()
        Me.btnWriteBytesAllFF = New System.Windows.Forms.Button()
        Me.btnWriteBytesRandom = New System.Windows.Forms.Button()
        Me.btn15693WorkClear = New System.Windows.Forms.Button()
        Me.flp15693DataHex = New System.Windows.Forms.Panel()
        Me.MaskedTextBox1 = New System.Windows.Forms.MaskedTextBox()
        Me.MaskedTextBox34 = New System.Windows.Forms.MaskedTextBox()
        Me.MaskedTextBox35 = New System.Windows.Forms.MaskedTextBox()
        Me.MaskedTextBox36 = New System.Windows.Forms.MaskedTextBox()
        Me.MaskedTextBox37 = New System.Windows.Forms.MaskedTextBox()
        Me.MaskedTextBox38 = New System.Windows.Forms.MaskedTextBox()
        Me.MaskedTextBox39 = New System.Windows.Forms.MaskedTextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.btn15693Write = New System.Windows.Forms.Button()
        Me.btn15693Read = New System.Windows.Forms.Button()
        Me.grp15693Result = New System.Windows.Forms.GroupBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.lb15693List = New System.Windows.Forms.ListBox()
        Me.lb15693Count = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.lblStatusMessage = New System.Windows.Forms.StatusStrip()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.grp15693TagDetection.SuspendLayout()
        CType(Me.num15693InventoryCycle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp15693WorkBuff.SuspendLayout()
        Me.flp15693DataHex.SuspendLayout()
        Me.grp15693Result.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'chk15693AutoRead
        '
        Me.chk15693AutoRead.AutoSize = True
        Me.chk15693AutoRead.Checked = True
        Me.chk15693AutoRead.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk15693AutoRead.Location = New System.Drawing.Point(15, 48)
        Me.chk15693AutoRead.Name = "chk15693AutoRead"
        Me.chk15693AutoRead.Size = New System.Drawing.Size(157, 16)
        Me.chk15693AutoRead.TabIndex = 1
        Me.chk15693AutoRead.Text = "検出時ユーザーブロック読出"
        Me.ToolTip1.SetToolTip(Me.chk15693AutoRead, "検出と同時にタグのデータをWork Bufferへ読み出したい場合、チェックしてください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※但し、チェッ" &
                "クした場合は数回の読出し処理が行われるため、処理速度が低下します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  必要がない場合は、チェックしないで使用してください。")
        Me.chk15693AutoRead.UseVisualStyleBackColor = True
        '
        'ReadTimeOut
        '
        Me.ReadTimeOut.Interval = 1000
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmCopy})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(98, 26)
        '
        'tsmCopy
        '
        Me.tsmCopy.Name = "tsmCopy"
        Me.tsmCopy.Size = New System.Drawing.Size(97, 22)
        Me.tsmCopy.Text = "コピー"
        '
        'grp15693TagDetection
        '
        Me.grp15693TagDetection.Controls.Add(Me.chk15693AutoRead)
        Me.grp15693TagDetection.Controls.Add(Me.btn15693Inventory)
        Me.grp15693TagDetection.Controls.Add(Me.num15693InventoryCycle)
        Me.grp15693TagDetection.Controls.Add(Me.lbl15693CycleLimit)
        Me.grp15693TagDetection.Controls.Add(Me.lbl15693InventoryCycle)
        Me.grp15693TagDetection.Location = New System.Drawing.Point(12, 12)
        Me.grp15693TagDetection.Name = "grp15693TagDetection"
        Me.grp15693TagDetection.Size = New System.Drawing.Size(178, 111)
        Me.grp15693TagDetection.TabIndex = 0
        Me.grp15693TagDetection.TabStop = False
        Me.grp15693TagDetection.Text = "ISO15693タグ連続検出"
        '
        'btn15693Inventory
        '
        Me.btn15693Inventory.Location = New System.Drawing.Point(94, 70)
        Me.btn15693Inventory.Name = "btn15693Inventory"
        Me.btn15693Inventory.Size = New System.Drawing.Size(70, 30)
        Me.btn15693Inventory.TabIndex = 2
        Me.btn15693Inventory.Text = "検出開始"
        Me.btn15693Inventory.UseVisualStyleBackColor = True
        '
        'num15693InventoryCycle
        '
        Me.num15693InventoryCycle.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.num15693InventoryCycle.Location = New System.Drawing.Point(72, 23)
        Me.num15693InventoryCycle.Maximum = New Decimal(New Integer() {65355, 0, 0, 0})
        Me.num15693InventoryCycle.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.num15693InventoryCycle.Name = "num15693InventoryCycle"
        Me.num15693InventoryCycle.Size = New System.Drawing.Size(54, 19)
        Me.num15693InventoryCycle.TabIndex = 0
        Me.num15693InventoryCycle.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'lbl15693CycleLimit
        '
        Me.lbl15693CycleLimit.AutoSize = True
        Me.lbl15693CycleLimit.Location = New System.Drawing.Point(132, 25)
        Me.lbl15693CycleLimit.Name = "lbl15693CycleLimit"
        Me.lbl15693CycleLimit.Size = New System.Drawing.Size(32, 12)
        Me.lbl15693CycleLimit.TabIndex = 1
        Me.lbl15693CycleLimit.Text = "msec"
        '
        'lbl15693InventoryCycle
        '
        Me.lbl15693InventoryCycle.AutoSize = True
        Me.lbl15693InventoryCycle.Location = New System.Drawing.Point(13, 25)
        Me.lbl15693InventoryCycle.Name = "lbl15693InventoryCycle"
        Me.lbl15693InventoryCycle.Size = New System.Drawing.Size(53, 12)
        Me.lbl15693InventoryCycle.TabIndex = 0
        Me.lbl15693InventoryCycle.Text = "検出間隔"
        '
        'grp15693WorkBuff
        '
        Me.grp15693WorkBuff.Controls.Add(Me.btnWriteBytesSeq)
        Me.grp15693WorkBuff.Controls.Add(Me.btnWriteBytesAllFF)
        Me.grp15693WorkBuff.Controls.Add(Me.btnWriteBytesRandom)
        Me.grp15693WorkBuff.Controls.Add(Me.btn15693WorkClear)
        Me.grp15693WorkBuff.Controls.Add(Me.flp15693DataHex)
        Me.grp15693WorkBuff.Controls.Add(Me.Label19)
        Me.grp15693WorkBuff.Controls.Add(Me.Label20)
        Me.grp15693WorkBuff.Location = New System.Drawing.Point(12, 129)
        Me.grp15693WorkBuff.Name = "grp15693WorkBuff"
        Me.grp15693WorkBuff.Size = New System.Drawing.Size(362, 184)
        Me.grp15693WorkBuff.TabIndex = 2
        Me.grp15693WorkBuff.TabStop = False
        Me.grp15693WorkBuff.Text = "ユーザーブロック データ"
        '
        'btnWriteBytesSeq
        '
        Me.btnWriteBytesSeq.Location = New System.Drawing.Point(180, 21)
        Me.btnWriteBytesSeq.Name = "btnWriteBytesSeq"
        Me.btnWriteBytesSeq.Size = New System.Drawing.Size(62, 30)
        Me.btnWriteBytesSeq.TabIndex = 224
        Me.btnWriteBytesSeq.Text = "Seq"
        Me.btnWriteBytesSeq.UseVisualStyleBackColor = True
        '
        'btnWriteBytesAllFF
        '
        Me.btnWriteBytesAllFF.Location = New System.Drawing.Point(112, 21)
        Me.btnWriteBytesAllFF.Name = "btnWriteBytesAllFF"
        Me.btnWriteBytesAllFF.Size = New System.Drawing.Size(62, 30)
        Me.btnWriteBytesAllFF.TabIndex = 226
        Me.btnWriteBytesAllFF.Text = "All FF"
        Me.btnWriteBytesAllFF.UseVisualStyleBackColor = True
        '
        'btnWriteBytesRandom
        '
        Me.btnWriteBytesRandom.Location = New System.Drawing.Point(248, 21)
        Me.btnWriteBytesRandom.Name = "btnWriteBytesRandom"
        Me.btnWriteBytesRandom.Size = New System.Drawing.Size(62, 30)
        Me.btnWriteBytesRandom.TabIndex = 225
        Me.btnWriteBytesRandom.Text = "Random"
        Me.btnWriteBytesRandom.UseVisualStyleBackColor = True
        '
        'btn15693WorkClear
        '
        Me.btn15693WorkClear.Location = New System.Drawing.Point(44, 21)
        Me.btn15693WorkClear.Name = "btn15693WorkClear"
        Me.btn15693WorkClear.Size = New System.Drawing.Size(62, 30)
        Me.btn15693WorkClear.TabIndex = 1
        Me.btn15693WorkClear.Text = "Clear"
        Me.btn15693WorkClear.UseVisualStyleBackColor = True
        '
        'flp15693DataHex
        '
        Me.flp15693DataHex.BackColor = System.Drawing.Color.White
        Me.flp15693DataHex.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.flp15693DataHex.Controls.Add(Me.MaskedTextBox1)
        Me.flp15693DataHex.Controls.Add(Me.MaskedTextBox34)
        Me.flp15693DataHex.Controls.Add(Me.MaskedTextBox35)
        Me.flp15693DataHex.Controls.Add(Me.MaskedTextBox36)
        Me.flp15693DataHex.Controls.Add(Me.MaskedTextBox37)
        Me.flp15693DataHex.Controls.Add(Me.MaskedTextBox38)
        Me.flp15693DataHex.Controls.Add(Me.MaskedTextBox39)
        Me.flp15693DataHex.Location = New System.Drawing.Point(44, 69)
        Me.flp15693DataHex.Name = "flp15693DataHex"
        Me.flp15693DataHex.Padding = New System.Windows.Forms.Padding(3)
        Me.flp15693DataHex.Size = New System.Drawing.Size(299, 94)
        Me.flp15693DataHex.TabIndex = 0
        '
        'MaskedTextBox1
        '
        Me.MaskedTextBox1.AsciiOnly = True
        Me.MaskedTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MaskedTextBox1.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        Me.MaskedTextBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MaskedTextBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MaskedTextBox1.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.MaskedTextBox1.Location = New System.Drawing.Point(3, 3)
        Me.MaskedTextBox1.Mask = "AA AA AA AA AA AA AA AA AA AA AA AA AA AA AA AA"
        Me.MaskedTextBox1.Name = "MaskedTextBox1"
        Me.MaskedTextBox1.PromptChar = Global.Microsoft.VisualBasic.ChrW(48)
        Me.MaskedTextBox1.RejectInputOnFirstFailure = True
        Me.MaskedTextBox1.Size = New System.Drawing.Size(289, 12)
        Me.MaskedTextBox1.TabIndex = 210
        Me.MaskedTextBox1.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        '
        'MaskedTextBox34
        '
        Me.MaskedTextBox34.AsciiOnly = True
        Me.MaskedTextBox34.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MaskedTextBox34.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        Me.MaskedTextBox34.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MaskedTextBox34.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MaskedTextBox34.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.MaskedTextBox34.Location = New System.Drawing.Point(3, 15)
        Me.MaskedTextBox34.Mask = "AA AA AA AA AA AA AA AA AA AA AA AA AA AA AA AA"
        Me.MaskedTextBox34.Name = "MaskedTextBox34"
        Me.MaskedTextBox34.PromptChar = Global.Microsoft.VisualBasic.ChrW(48)
        Me.MaskedTextBox34.RejectInputOnFirstFailure = True
        Me.MaskedTextBox34.Size = New System.Drawing.Size(289, 12)
        Me.MaskedTextBox34.TabIndex = 211
        Me.MaskedTextBox34.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        '
        'MaskedTextBox35
        '
        Me.MaskedTextBox35.AsciiOnly = True
        Me.MaskedTextBox35.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MaskedTextBox35.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        Me.MaskedTextBox35.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MaskedTextBox35.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MaskedTextBox35.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.MaskedTextBox35.Location = New System.Drawing.Point(3, 27)
        Me.MaskedTextBox35.Mask = "AA AA AA AA AA AA AA AA AA AA AA AA AA AA AA AA"
        Me.MaskedTextBox35.Name = "MaskedTextBox35"
        Me.MaskedTextBox35.PromptChar = Global.Microsoft.VisualBasic.ChrW(48)
        Me.MaskedTextBox35.RejectInputOnFirstFailure = True
        Me.MaskedTextBox35.Size = New System.Drawing.Size(289, 12)
        Me.MaskedTextBox35.TabIndex = 212
        Me.MaskedTextBox35.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        '
        'MaskedTextBox36
        '
        Me.MaskedTextBox36.AsciiOnly = True
        Me.MaskedTextBox36.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MaskedTextBox36.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        Me.MaskedTextBox36.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MaskedTextBox36.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MaskedTextBox36.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.MaskedTextBox36.Location = New System.Drawing.Point(3, 39)
        Me.MaskedTextBox36.Mask = "AA AA AA AA AA AA AA AA AA AA AA AA AA AA AA AA"
        Me.MaskedTextBox36.Name = "MaskedTextBox36"
        Me.MaskedTextBox36.PromptChar = Global.Microsoft.VisualBasic.ChrW(48)
        Me.MaskedTextBox36.RejectInputOnFirstFailure = True
        Me.MaskedTextBox36.Size = New System.Drawing.Size(289, 12)
        Me.MaskedTextBox36.TabIndex = 213
        Me.MaskedTextBox36.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        '
        'MaskedTextBox37
        '
        Me.MaskedTextBox37.AsciiOnly = True
        Me.MaskedTextBox37.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MaskedTextBox37.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        Me.MaskedTextBox37.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MaskedTextBox37.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MaskedTextBox37.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.MaskedTextBox37.Location = New System.Drawing.Point(3, 51)
        Me.MaskedTextBox37.Mask = "AA AA AA AA AA AA AA AA AA AA AA AA AA AA AA AA"
        Me.MaskedTextBox37.Name = "MaskedTextBox37"
        Me.MaskedTextBox37.PromptChar = Global.Microsoft.VisualBasic.ChrW(48)
        Me.MaskedTextBox37.RejectInputOnFirstFailure = True
        Me.MaskedTextBox37.Size = New System.Drawing.Size(289, 12)
        Me.MaskedTextBox37.TabIndex = 214
        Me.MaskedTextBox37.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        '
        'MaskedTextBox38
        '
        Me.MaskedTextBox38.AsciiOnly = True
        Me.MaskedTextBox38.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MaskedTextBox38.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        Me.MaskedTextBox38.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MaskedTextBox38.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MaskedTextBox38.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.MaskedTextBox38.Location = New System.Drawing.Point(3, 63)
        Me.MaskedTextBox38.Mask = "AA AA AA AA AA AA AA AA AA AA AA AA AA AA AA AA"
        Me.MaskedTextBox38.Name = "MaskedTextBox38"
        Me.MaskedTextBox38.PromptChar = Global.Microsoft.VisualBasic.ChrW(48)
        Me.MaskedTextBox38.RejectInputOnFirstFailure = True
        Me.MaskedTextBox38.Size = New System.Drawing.Size(289, 12)
        Me.MaskedTextBox38.TabIndex = 215
        Me.MaskedTextBox38.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        '
        'MaskedTextBox39
        '
        Me.MaskedTextBox39.AsciiOnly = True
        Me.MaskedTextBox39.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MaskedTextBox39.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        Me.MaskedTextBox39.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MaskedTextBox39.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MaskedTextBox39.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.MaskedTextBox39.Location = New System.Drawing.Point(3, 75)
        Me.MaskedTextBox39.Mask = "AA AA AA AA AA AA AA AA AA AA AA AA AA AA AA AA"
        Me.MaskedTextBox39.Name = "MaskedTextBox39"
        Me.MaskedTextBox39.PromptChar = Global.Microsoft.VisualBasic.ChrW(48)
        Me.MaskedTextBox39.RejectInputOnFirstFailure = True
        Me.MaskedTextBox39.Size = New System.Drawing.Size(289, 12)
        Me.MaskedTextBox39.TabIndex = 216
        Me.MaskedTextBox39.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        '
        'Label19
        '
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label19.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.Location = New System.Drawing.Point(19, 70)
        Me.Label19.Name = "Label19"
        Me.Label19.Padding = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.Label19.Size = New System.Drawing.Size(24, 93)
        Me.Label19.TabIndex = 222
        Me.Label19.Text = "00102030405060"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label20.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.Location = New System.Drawing.Point(44, 54)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(295, 14)
        Me.Label20.TabIndex = 221
        Me.Label20.Text = "+0 +1 +2 +3 +4 +5 +6 +7 +8 +9 +A +B +C +D +E +F "
        '
        'btn15693Write
        '
        Me.btn15693Write.Location = New System.Drawing.Point(15, 54)
        Me.btn15693Write.Name = "btn15693Write"
        Me.btn15693Write.Size = New System.Drawing.Size(149, 30)
        Me.btn15693Write.TabIndex = 5
        Me.btn15693Write.Text = "ユーザーブロック書込"
        Me.btn15693Write.UseVisualStyleBackColor = True
        '
        'btn15693Read
        '
        Me.btn15693Read.Location = New System.Drawing.Point(15, 18)
        Me.btn15693Read.Name = "btn15693Read"
        Me.btn15693Read.Size = New System.Drawing.Size(149, 30)
        Me.btn15693Read.TabIndex = 4
        Me.btn15693Read.Text = "ユーザーブロック読出"
        Me.btn15693Read.UseVisualStyleBackColor = True
        '
        'grp15693Result
        '
        Me.grp15693Result.Controls.Add(Me.Label70)
        Me.grp15693Result.Controls.Add(Me.lb15693List)
        Me.grp15693Result.Controls.Add(Me.lb15693Count)
        Me.grp15693Result.Controls.Add(Me.Label67)
        Me.grp15693Result.Location = New System.Drawing.Point(380, 12)
        Me.grp15693Result.Name = "grp15693Result"
        Me.grp15693Result.Size = New System.Drawing.Size(240, 301)
        Me.grp15693Result.TabIndex = 2
        Me.grp15693Result.TabStop = False
        Me.grp15693Result.Text = "検出されたUID"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(93, 21)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(41, 12)
        Me.Label70.TabIndex = 18
        Me.Label70.Text = "検出数"
        '
        'lb15693List
        '
        Me.lb15693List.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lb15693List.FormattingEnabled = True
        Me.lb15693List.ItemHeight = 12
        Me.lb15693List.Location = New System.Drawing.Point(3, 42)
        Me.lb15693List.Name = "lb15693List"
        Me.lb15693List.ScrollAlwaysVisible = True
        Me.lb15693List.Size = New System.Drawing.Size(234, 256)
        Me.lb15693List.TabIndex = 17
        Me.lb15693List.Tag = "0"
        '
        'lb15693Count
        '
        Me.lb15693Count.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lb15693Count.Location = New System.Drawing.Point(140, 19)
        Me.lb15693Count.Name = "lb15693Count"
        Me.lb15693Count.Size = New System.Drawing.Size(60, 16)
        Me.lb15693Count.TabIndex = 1
        Me.lb15693Count.Text = "0"
        Me.lb15693Count.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(10, 21)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(24, 12)
        Me.Label67.TabIndex = 1
        Me.Label67.Text = "UID"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(6, 20)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(108, 12)
        Me.Label35.TabIndex = 1
        Me.Label35.Text = "UIDを指定してください"
        '
        'lblStatusMessage
        '
        Me.lblStatusMessage.Location = New System.Drawing.Point(0, 546)
        Me.lblStatusMessage.Name = "lblStatusMessage"
        Me.lblStatusMessage.Size = New System.Drawing.Size(634, 22)
        Me.lblStatusMessage.TabIndex = 3
        Me.lblStatusMessage.Text = "StatusStrip1"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btn15693Read)
        Me.GroupBox1.Controls.Add(Me.btn15693Write)
        Me.GroupBox1.Location = New System.Drawing.Point(196, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(178, 111)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ISO15693ユーザーブロック読書"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RichTextBox1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 319)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(608, 213)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "説明"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox1.Location = New System.Drawing.Point(3, 15)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.RichTextBox1.Size = New System.Drawing.Size(602, 195)
        Me.RichTextBox1.TabIndex = 2
        Me.RichTextBox1.Text = resources.GetString("RichTextBox1.Text")
        '
        'demoISO15693
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(634, 568)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grp15693WorkBuff)
        Me.Controls.Add(Me.lblStatusMessage)
        Me.Controls.Add(Me.grp15693TagDetection)
        Me.Controls.Add(Me.grp15693Result)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(640, 34)
        Me.Name = "demoISO15693"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ISO15693 Read/Write Demo"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.grp15693TagDetection.ResumeLayout(False)
        Me.grp15693TagDetection.PerformLayout()
        CType(Me.num15693InventoryCycle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp15693WorkBuff.ResumeLayout(False)
        Me.grp15693WorkBuff.PerformLayout()
        Me.flp15693DataHex.ResumeLayout(False)
        Me.flp15693DataHex.PerformLayout()
        Me.grp15693Result.ResumeLayout(False)
        Me.grp15693Result.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ReadTimeOut As System.Windows.Forms.Timer
    Friend WithEvents TextBox741 As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grp15693TagDetection As System.Windows.Forms.GroupBox
    Friend WithEvents grp15693WorkBuff As System.Windows.Forms.GroupBox
    Friend WithEvents btn15693WorkClear As System.Windows.Forms.Button
    Friend WithEvents btn15693Write As System.Windows.Forms.Button
    Friend WithEvents flp15693DataHex As System.Windows.Forms.Panel
    Friend WithEvents MaskedTextBox1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MaskedTextBox34 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MaskedTextBox35 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MaskedTextBox36 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MaskedTextBox37 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MaskedTextBox38 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MaskedTextBox39 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents btn15693Read As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents chk15693AutoRead As System.Windows.Forms.CheckBox
    Friend WithEvents btn15693Inventory As System.Windows.Forms.Button
    Friend WithEvents num15693InventoryCycle As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl15693CycleLimit As System.Windows.Forms.Label
    Friend WithEvents lbl15693InventoryCycle As System.Windows.Forms.Label
    Friend WithEvents grp15693Result As System.Windows.Forms.GroupBox
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents lb15693List As System.Windows.Forms.ListBox
    Friend WithEvents lb15693Count As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents lblStatusMessage As System.Windows.Forms.StatusStrip
    Friend WithEvents btnWriteBytesSeq As System.Windows.Forms.Button
    Friend WithEvents btnWriteBytesAllFF As System.Windows.Forms.Button
    Friend WithEvents btnWriteBytesRandom As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
End Class
