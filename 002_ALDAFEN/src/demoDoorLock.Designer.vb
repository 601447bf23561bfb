<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class demoDoorLock
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(demoDoorLock))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnDLDemoStart = New System.Windows.Forms.Button()
        Me.cbDoorInfoBit7 = New System.Windows.Forms.CheckBox()
        Me.cbDoorInfoBit6 = New System.Windows.Forms.CheckBox()
        Me.cbDoorInfoBit5 = New System.Windows.Forms.CheckBox()
        Me.cbDoorInfoBit4 = New System.Windows.Forms.CheckBox()
        Me.cbDoorInfoBit3 = New System.Windows.Forms.CheckBox()
        Me.cbDoorInfoBit2 = New System.Windows.Forms.CheckBox()
        Me.cbDoorInfoBit1 = New System.Windows.Forms.CheckBox()
        Me.cbDoorInfoBit0 = New System.Windows.Forms.CheckBox()
        Me.gbDoorLockDemo = New System.Windows.Forms.GroupBox()
        Me.grp15693WorkBuff = New System.Windows.Forms.GroupBox()
        Me.flp15693DataHex = New System.Windows.Forms.Panel()
        Me.MaskedTextBox1 = New System.Windows.Forms.MaskedTextBox()
        Me.MaskedTextBox34 = New System.Windows.Forms.MaskedTextBox()
        Me.MaskedTextBox35 = New System.Windows.Forms.MaskedTextBox()
        Me.MaskedTextBox36 = New System.Windows.Forms.MaskedTextBox()
        Me.MaskedTextBox37 = New System.Windows.Forms.MaskedTextBox()
        Me.MaskedTextBox38 = New System.Windows.Forms.MaskedTextBox()
        Me.MaskedTextBox39 = New System.Windows.Forms.MaskedTextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.tbResult = New System.Windows.Forms.TextBox()
        Me.tbUID = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.tbType = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.tbTime = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblCome6 = New System.Windows.Forms.Label()
        Me.btnDLDemoStop = New System.Windows.Forms.Button()
        Me.UIDListView = New System.Windows.Forms.ListView()
        Me.ColumnTagUID = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnUserBlock = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbl15693InventoryCycle = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbl15693CycleLimit = New System.Windows.Forms.Label()
        Me.numUnlockInterval = New System.Windows.Forms.NumericUpDown()
        Me.num15693InventoryCycle = New System.Windows.Forms.NumericUpDown()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.lvDoorEvent = New System.Windows.Forms.ListView()
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnGetDoorInfo = New System.Windows.Forms.Button()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.gbDLCommand = New System.Windows.Forms.GroupBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.numDoorlockWait = New System.Windows.Forms.NumericUpDown()
        Me.btnSetDoorLock3 = New System.Windows.Forms.Button()
        Me.cbDoorLockBuzzer = New System.Windows.Forms.ComboBox()
        Me.btnSetDoorLock2 = New System.Windows.Forms.Button()
        Me.btnSetDoorLock1 = New System.Windows.Forms.Button()
        Me.btnSetDoorLock0 = New System.Windows.Forms.Button()
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.ResetTimer = New System.Windows.Forms.Timer(Me.components)
        Me.gbDoorLockDemo.SuspendLayout()
        Me.grp15693WorkBuff.SuspendLayout()
        Me.flp15693DataHex.SuspendLayout()
        CType(Me.numUnlockInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num15693InventoryCycle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.gbDLCommand.SuspendLayout()
        CType(Me.numDoorlockWait, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnDLDemoStart
        '
        Me.btnDLDemoStart.Location = New System.Drawing.Point(23, 20)
        Me.btnDLDemoStart.Name = "btnDLDemoStart"
        Me.btnDLDemoStart.Size = New System.Drawing.Size(75, 28)
        Me.btnDLDemoStart.TabIndex = 0
        Me.btnDLDemoStart.Text = "開始"
        Me.ToolTip1.SetToolTip(Me.btnDLDemoStart, "電気錠の制御デモを実行します" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "タグをかざすと30秒間ドアを解錠します" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "15693とFeliCaではブザー音が変わります")
        Me.btnDLDemoStart.UseVisualStyleBackColor = True
        '
        'cbDoorInfoBit7
        '
        Me.cbDoorInfoBit7.AutoCheck = False
        Me.cbDoorInfoBit7.AutoSize = True
        Me.cbDoorInfoBit7.Location = New System.Drawing.Point(5, 220)
        Me.cbDoorInfoBit7.Name = "cbDoorInfoBit7"
        Me.cbDoorInfoBit7.Size = New System.Drawing.Size(68, 16)
        Me.cbDoorInfoBit7.TabIndex = 1
        Me.cbDoorInfoBit7.Tag = "128"
        Me.cbDoorInfoBit7.Text = "7:リザーブ"
        Me.ToolTip1.SetToolTip(Me.cbDoorInfoBit7, "Bit7:リザーブ")
        Me.cbDoorInfoBit7.UseVisualStyleBackColor = True
        '
        'cbDoorInfoBit6
        '
        Me.cbDoorInfoBit6.AutoCheck = False
        Me.cbDoorInfoBit6.AutoSize = True
        Me.cbDoorInfoBit6.Location = New System.Drawing.Point(5, 196)
        Me.cbDoorInfoBit6.Name = "cbDoorInfoBit6"
        Me.cbDoorInfoBit6.Size = New System.Drawing.Size(92, 16)
        Me.cbDoorInfoBit6.TabIndex = 1
        Me.cbDoorInfoBit6.Tag = "64"
        Me.cbDoorInfoBit6.Text = "6:エラー用LED"
        Me.ToolTip1.SetToolTip(Me.cbDoorInfoBit6, "Bit6:エラー用LED")
        Me.cbDoorInfoBit6.UseVisualStyleBackColor = True
        '
        'cbDoorInfoBit5
        '
        Me.cbDoorInfoBit5.AutoCheck = False
        Me.cbDoorInfoBit5.AutoSize = True
        Me.cbDoorInfoBit5.Location = New System.Drawing.Point(5, 172)
        Me.cbDoorInfoBit5.Name = "cbDoorInfoBit5"
        Me.cbDoorInfoBit5.Size = New System.Drawing.Size(92, 16)
        Me.cbDoorInfoBit5.TabIndex = 1
        Me.cbDoorInfoBit5.Tag = "32"
        Me.cbDoorInfoBit5.Text = "5:解錠後開扉"
        Me.ToolTip1.SetToolTip(Me.cbDoorInfoBit5, "Bit5:解錠後開扉")
        Me.cbDoorInfoBit5.UseVisualStyleBackColor = True
        '
        'cbDoorInfoBit4
        '
        Me.cbDoorInfoBit4.AutoCheck = False
        Me.cbDoorInfoBit4.AutoSize = True
        Me.cbDoorInfoBit4.Location = New System.Drawing.Point(5, 148)
        Me.cbDoorInfoBit4.Name = "cbDoorInfoBit4"
        Me.cbDoorInfoBit4.Size = New System.Drawing.Size(92, 16)
        Me.cbDoorInfoBit4.TabIndex = 1
        Me.cbDoorInfoBit4.Tag = "16"
        Me.cbDoorInfoBit4.Text = "4:扉開閉信号"
        Me.ToolTip1.SetToolTip(Me.cbDoorInfoBit4, "Bit4:扉開閉信号")
        Me.cbDoorInfoBit4.UseVisualStyleBackColor = True
        '
        'cbDoorInfoBit3
        '
        Me.cbDoorInfoBit3.AutoCheck = False
        Me.cbDoorInfoBit3.AutoSize = True
        Me.cbDoorInfoBit3.Location = New System.Drawing.Point(5, 124)
        Me.cbDoorInfoBit3.Name = "cbDoorInfoBit3"
        Me.cbDoorInfoBit3.Size = New System.Drawing.Size(80, 16)
        Me.cbDoorInfoBit3.TabIndex = 1
        Me.cbDoorInfoBit3.Tag = "8"
        Me.cbDoorInfoBit3.Text = "3:自動施錠"
        Me.ToolTip1.SetToolTip(Me.cbDoorInfoBit3, "Bit3:自動施錠")
        Me.cbDoorInfoBit3.UseVisualStyleBackColor = True
        '
        'cbDoorInfoBit2
        '
        Me.cbDoorInfoBit2.AutoCheck = False
        Me.cbDoorInfoBit2.AutoSize = True
        Me.cbDoorInfoBit2.Location = New System.Drawing.Point(5, 100)
        Me.cbDoorInfoBit2.Name = "cbDoorInfoBit2"
        Me.cbDoorInfoBit2.Size = New System.Drawing.Size(80, 16)
        Me.cbDoorInfoBit2.TabIndex = 1
        Me.cbDoorInfoBit2.Tag = "4"
        Me.cbDoorInfoBit2.Text = "2:施錠方法"
        Me.ToolTip1.SetToolTip(Me.cbDoorInfoBit2, "Bit2:施錠方法")
        Me.cbDoorInfoBit2.UseVisualStyleBackColor = True
        '
        'cbDoorInfoBit1
        '
        Me.cbDoorInfoBit1.AutoCheck = False
        Me.cbDoorInfoBit1.AutoSize = True
        Me.cbDoorInfoBit1.Location = New System.Drawing.Point(5, 76)
        Me.cbDoorInfoBit1.Name = "cbDoorInfoBit1"
        Me.cbDoorInfoBit1.Size = New System.Drawing.Size(100, 16)
        Me.cbDoorInfoBit1.TabIndex = 1
        Me.cbDoorInfoBit1.Tag = "2"
        Me.cbDoorInfoBit1.Text = "1:ソレノイド状態"
        Me.ToolTip1.SetToolTip(Me.cbDoorInfoBit1, "Bit1:ソレノイド状態")
        Me.cbDoorInfoBit1.UseVisualStyleBackColor = True
        '
        'cbDoorInfoBit0
        '
        Me.cbDoorInfoBit0.AutoCheck = False
        Me.cbDoorInfoBit0.AutoSize = True
        Me.cbDoorInfoBit0.Location = New System.Drawing.Point(5, 52)
        Me.cbDoorInfoBit0.Name = "cbDoorInfoBit0"
        Me.cbDoorInfoBit0.Size = New System.Drawing.Size(92, 16)
        Me.cbDoorInfoBit0.TabIndex = 1
        Me.cbDoorInfoBit0.Tag = "1"
        Me.cbDoorInfoBit0.Text = "0:施解錠信号"
        Me.ToolTip1.SetToolTip(Me.cbDoorInfoBit0, "Bit0:施解錠信号")
        Me.cbDoorInfoBit0.UseVisualStyleBackColor = True
        '
        'gbDoorLockDemo
        '
        Me.gbDoorLockDemo.Controls.Add(Me.grp15693WorkBuff)
        Me.gbDoorLockDemo.Controls.Add(Me.btnDLDemoStop)
        Me.gbDoorLockDemo.Controls.Add(Me.btnDLDemoStart)
        Me.gbDoorLockDemo.Controls.Add(Me.UIDListView)
        Me.gbDoorLockDemo.Controls.Add(Me.Label2)
        Me.gbDoorLockDemo.Controls.Add(Me.lbl15693InventoryCycle)
        Me.gbDoorLockDemo.Controls.Add(Me.Label1)
        Me.gbDoorLockDemo.Controls.Add(Me.lbl15693CycleLimit)
        Me.gbDoorLockDemo.Controls.Add(Me.numUnlockInterval)
        Me.gbDoorLockDemo.Controls.Add(Me.num15693InventoryCycle)
        Me.gbDoorLockDemo.Location = New System.Drawing.Point(3, 263)
        Me.gbDoorLockDemo.Name = "gbDoorLockDemo"
        Me.gbDoorLockDemo.Size = New System.Drawing.Size(754, 311)
        Me.gbDoorLockDemo.TabIndex = 2
        Me.gbDoorLockDemo.TabStop = False
        Me.gbDoorLockDemo.Text = "電気錠制御デモ"
        '
        'grp15693WorkBuff
        '
        Me.grp15693WorkBuff.Controls.Add(Me.flp15693DataHex)
        Me.grp15693WorkBuff.Controls.Add(Me.Label19)
        Me.grp15693WorkBuff.Controls.Add(Me.tbResult)
        Me.grp15693WorkBuff.Controls.Add(Me.tbUID)
        Me.grp15693WorkBuff.Controls.Add(Me.Label15)
        Me.grp15693WorkBuff.Controls.Add(Me.tbType)
        Me.grp15693WorkBuff.Controls.Add(Me.Label14)
        Me.grp15693WorkBuff.Controls.Add(Me.tbTime)
        Me.grp15693WorkBuff.Controls.Add(Me.Label13)
        Me.grp15693WorkBuff.Controls.Add(Me.Label20)
        Me.grp15693WorkBuff.Controls.Add(Me.lblCome6)
        Me.grp15693WorkBuff.Location = New System.Drawing.Point(126, 18)
        Me.grp15693WorkBuff.Name = "grp15693WorkBuff"
        Me.grp15693WorkBuff.Size = New System.Drawing.Size(619, 134)
        Me.grp15693WorkBuff.TabIndex = 2
        Me.grp15693WorkBuff.TabStop = False
        Me.grp15693WorkBuff.Text = "最終検出情報"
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
        Me.flp15693DataHex.Location = New System.Drawing.Point(299, 30)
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
        Me.MaskedTextBox1.PromptChar = Global.Microsoft.VisualBasic.ChrW(45)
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
        Me.MaskedTextBox34.PromptChar = Global.Microsoft.VisualBasic.ChrW(45)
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
        Me.MaskedTextBox35.PromptChar = Global.Microsoft.VisualBasic.ChrW(45)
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
        Me.MaskedTextBox36.PromptChar = Global.Microsoft.VisualBasic.ChrW(45)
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
        Me.MaskedTextBox37.PromptChar = Global.Microsoft.VisualBasic.ChrW(45)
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
        Me.MaskedTextBox38.PromptChar = Global.Microsoft.VisualBasic.ChrW(45)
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
        Me.MaskedTextBox39.PromptChar = Global.Microsoft.VisualBasic.ChrW(45)
        Me.MaskedTextBox39.RejectInputOnFirstFailure = True
        Me.MaskedTextBox39.Size = New System.Drawing.Size(289, 12)
        Me.MaskedTextBox39.TabIndex = 216
        Me.MaskedTextBox39.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        '
        'Label19
        '
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label19.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.Location = New System.Drawing.Point(274, 31)
        Me.Label19.Name = "Label19"
        Me.Label19.Padding = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.Label19.Size = New System.Drawing.Size(24, 93)
        Me.Label19.TabIndex = 222
        Me.Label19.Text = "00102030405060"
        '
        'tbResult
        '
        Me.tbResult.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbResult.Location = New System.Drawing.Point(75, 104)
        Me.tbResult.Name = "tbResult"
        Me.tbResult.ReadOnly = True
        Me.tbResult.Size = New System.Drawing.Size(118, 19)
        Me.tbResult.TabIndex = 22
        '
        'tbUID
        '
        Me.tbUID.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbUID.Location = New System.Drawing.Point(75, 81)
        Me.tbUID.Name = "tbUID"
        Me.tbUID.ReadOnly = True
        Me.tbUID.Size = New System.Drawing.Size(118, 19)
        Me.tbUID.TabIndex = 22
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 107)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(29, 12)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "判定"
        '
        'tbType
        '
        Me.tbType.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbType.Location = New System.Drawing.Point(75, 58)
        Me.tbType.Name = "tbType"
        Me.tbType.ReadOnly = True
        Me.tbType.Size = New System.Drawing.Size(118, 19)
        Me.tbType.TabIndex = 22
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 84)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(50, 12)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "UID/IDm"
        '
        'tbTime
        '
        Me.tbTime.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbTime.Location = New System.Drawing.Point(75, 32)
        Me.tbTime.Name = "tbTime"
        Me.tbTime.ReadOnly = True
        Me.tbTime.Size = New System.Drawing.Size(118, 19)
        Me.tbTime.TabIndex = 22
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 63)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(46, 12)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "タグ種別"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label20.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.Location = New System.Drawing.Point(299, 16)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(295, 14)
        Me.Label20.TabIndex = 221
        Me.Label20.Text = "+0 +1 +2 +3 +4 +5 +6 +7 +8 +9 +A +B +C +D +E +F "
        '
        'lblCome6
        '
        Me.lblCome6.AutoSize = True
        Me.lblCome6.Location = New System.Drawing.Point(6, 35)
        Me.lblCome6.Name = "lblCome6"
        Me.lblCome6.Size = New System.Drawing.Size(53, 12)
        Me.lblCome6.TabIndex = 2
        Me.lblCome6.Text = "検出時刻"
        '
        'btnDLDemoStop
        '
        Me.btnDLDemoStop.Enabled = False
        Me.btnDLDemoStop.Location = New System.Drawing.Point(23, 48)
        Me.btnDLDemoStop.Name = "btnDLDemoStop"
        Me.btnDLDemoStop.Size = New System.Drawing.Size(75, 28)
        Me.btnDLDemoStop.TabIndex = 0
        Me.btnDLDemoStop.Text = "終了"
        Me.btnDLDemoStop.UseVisualStyleBackColor = True
        '
        'UIDListView
        '
        Me.UIDListView.CheckBoxes = True
        Me.UIDListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnTagUID, Me.ColumnUserBlock})
        Me.UIDListView.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UIDListView.FullRowSelect = True
        Me.UIDListView.GridLines = True
        Me.UIDListView.Location = New System.Drawing.Point(126, 156)
        Me.UIDListView.Margin = New System.Windows.Forms.Padding(1)
        Me.UIDListView.Name = "UIDListView"
        Me.UIDListView.Size = New System.Drawing.Size(619, 147)
        Me.UIDListView.TabIndex = 1
        Me.UIDListView.UseCompatibleStateImageBehavior = False
        Me.UIDListView.View = System.Windows.Forms.View.Details
        '
        'ColumnTagUID
        '
        Me.ColumnTagUID.Text = "TAG-UID"
        Me.ColumnTagUID.Width = 155
        '
        'ColumnUserBlock
        '
        Me.ColumnUserBlock.Text = "User Block"
        Me.ColumnUserBlock.Width = 400
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 118)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "解錠時間"
        '
        'lbl15693InventoryCycle
        '
        Me.lbl15693InventoryCycle.AutoSize = True
        Me.lbl15693InventoryCycle.Location = New System.Drawing.Point(12, 79)
        Me.lbl15693InventoryCycle.Name = "lbl15693InventoryCycle"
        Me.lbl15693InventoryCycle.Size = New System.Drawing.Size(53, 12)
        Me.lbl15693InventoryCycle.TabIndex = 0
        Me.lbl15693InventoryCycle.Text = "検出間隔"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(83, 135)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "x10ms"
        '
        'lbl15693CycleLimit
        '
        Me.lbl15693CycleLimit.AutoSize = True
        Me.lbl15693CycleLimit.Location = New System.Drawing.Point(83, 96)
        Me.lbl15693CycleLimit.Name = "lbl15693CycleLimit"
        Me.lbl15693CycleLimit.Size = New System.Drawing.Size(32, 12)
        Me.lbl15693CycleLimit.TabIndex = 1
        Me.lbl15693CycleLimit.Text = "msec"
        '
        'numUnlockInterval
        '
        Me.numUnlockInterval.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numUnlockInterval.Location = New System.Drawing.Point(23, 133)
        Me.numUnlockInterval.Maximum = New Decimal(New Integer() {65355, 0, 0, 0})
        Me.numUnlockInterval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numUnlockInterval.Name = "numUnlockInterval"
        Me.numUnlockInterval.Size = New System.Drawing.Size(54, 19)
        Me.numUnlockInterval.TabIndex = 0
        Me.numUnlockInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.numUnlockInterval.Value = New Decimal(New Integer() {500, 0, 0, 0})
        '
        'num15693InventoryCycle
        '
        Me.num15693InventoryCycle.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.num15693InventoryCycle.Location = New System.Drawing.Point(23, 94)
        Me.num15693InventoryCycle.Maximum = New Decimal(New Integer() {65355, 0, 0, 0})
        Me.num15693InventoryCycle.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.num15693InventoryCycle.Name = "num15693InventoryCycle"
        Me.num15693InventoryCycle.Size = New System.Drawing.Size(54, 19)
        Me.num15693InventoryCycle.TabIndex = 0
        Me.num15693InventoryCycle.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.num15693InventoryCycle.Value = New Decimal(New Integer() {100, 0, 0, 0})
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
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.lvDoorEvent)
        Me.GroupBox14.Location = New System.Drawing.Point(255, 12)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(502, 245)
        Me.GroupBox14.TabIndex = 17
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "イベントログ"
        '
        'lvDoorEvent
        '
        Me.lvDoorEvent.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader6, Me.ColumnHeader9})
        Me.lvDoorEvent.ContextMenuStrip = Me.ContextMenuStrip1
        Me.lvDoorEvent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvDoorEvent.FullRowSelect = True
        Me.lvDoorEvent.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvDoorEvent.Location = New System.Drawing.Point(3, 15)
        Me.lvDoorEvent.Name = "lvDoorEvent"
        Me.lvDoorEvent.RightToLeftLayout = True
        Me.lvDoorEvent.ShowGroups = False
        Me.lvDoorEvent.Size = New System.Drawing.Size(496, 227)
        Me.lvDoorEvent.TabIndex = 4
        Me.lvDoorEvent.UseCompatibleStateImageBehavior = False
        Me.lvDoorEvent.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Time"
        Me.ColumnHeader6.Width = 80
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "イベント"
        Me.ColumnHeader9.Width = 397
        '
        'btnGetDoorInfo
        '
        Me.btnGetDoorInfo.Location = New System.Drawing.Point(22, 18)
        Me.btnGetDoorInfo.Name = "btnGetDoorInfo"
        Me.btnGetDoorInfo.Size = New System.Drawing.Size(75, 28)
        Me.btnGetDoorInfo.TabIndex = 0
        Me.btnGetDoorInfo.Text = "取得"
        Me.btnGetDoorInfo.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.btnGetDoorInfo)
        Me.GroupBox12.Controls.Add(Me.cbDoorInfoBit7)
        Me.GroupBox12.Controls.Add(Me.cbDoorInfoBit6)
        Me.GroupBox12.Controls.Add(Me.cbDoorInfoBit5)
        Me.GroupBox12.Controls.Add(Me.cbDoorInfoBit4)
        Me.GroupBox12.Controls.Add(Me.cbDoorInfoBit3)
        Me.GroupBox12.Controls.Add(Me.cbDoorInfoBit2)
        Me.GroupBox12.Controls.Add(Me.cbDoorInfoBit1)
        Me.GroupBox12.Controls.Add(Me.cbDoorInfoBit0)
        Me.GroupBox12.Location = New System.Drawing.Point(129, 13)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(120, 245)
        Me.GroupBox12.TabIndex = 2
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "電気錠ステータス"
        '
        'gbDLCommand
        '
        Me.gbDLCommand.Controls.Add(Me.Label27)
        Me.gbDLCommand.Controls.Add(Me.Label23)
        Me.gbDLCommand.Controls.Add(Me.numDoorlockWait)
        Me.gbDLCommand.Controls.Add(Me.btnSetDoorLock3)
        Me.gbDLCommand.Controls.Add(Me.cbDoorLockBuzzer)
        Me.gbDLCommand.Controls.Add(Me.btnSetDoorLock2)
        Me.gbDLCommand.Controls.Add(Me.btnSetDoorLock1)
        Me.gbDLCommand.Controls.Add(Me.btnSetDoorLock0)
        Me.gbDLCommand.Location = New System.Drawing.Point(3, 12)
        Me.gbDLCommand.Name = "gbDLCommand"
        Me.gbDLCommand.Size = New System.Drawing.Size(120, 245)
        Me.gbDLCommand.TabIndex = 2
        Me.gbDLCommand.TabStop = False
        Me.gbDLCommand.Text = "電気錠制御コマンド"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(6, 197)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(97, 12)
        Me.Label27.TabIndex = 3
        Me.Label27.Text = "ウェイト時間(10ms)"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(6, 154)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(46, 12)
        Me.Label23.TabIndex = 3
        Me.Label23.Text = "ブザー音"
        '
        'numDoorlockWait
        '
        Me.numDoorlockWait.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numDoorlockWait.Location = New System.Drawing.Point(23, 215)
        Me.numDoorlockWait.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.numDoorlockWait.Name = "numDoorlockWait"
        Me.numDoorlockWait.Size = New System.Drawing.Size(75, 19)
        Me.numDoorlockWait.TabIndex = 1
        Me.numDoorlockWait.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.numDoorlockWait.Value = New Decimal(New Integer() {3000, 0, 0, 0})
        '
        'btnSetDoorLock3
        '
        Me.btnSetDoorLock3.Location = New System.Drawing.Point(23, 106)
        Me.btnSetDoorLock3.Name = "btnSetDoorLock3"
        Me.btnSetDoorLock3.Size = New System.Drawing.Size(75, 28)
        Me.btnSetDoorLock3.TabIndex = 0
        Me.btnSetDoorLock3.Tag = "3"
        Me.btnSetDoorLock3.Text = "ドア開放"
        Me.btnSetDoorLock3.UseVisualStyleBackColor = True
        '
        'cbDoorLockBuzzer
        '
        Me.cbDoorLockBuzzer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDoorLockBuzzer.FormattingEnabled = True
        Me.cbDoorLockBuzzer.Items.AddRange(New Object() {"00:「ピー」", "01:「チャリイーン」", "02:「ピポ」", "03:「ピッピッピッ」", "04:「ピッピッ」", "05:「ピッ」", "80:鳴動停止", "81:連続鳴動"})
        Me.cbDoorLockBuzzer.Location = New System.Drawing.Point(23, 169)
        Me.cbDoorLockBuzzer.MaxDropDownItems = 16
        Me.cbDoorLockBuzzer.Name = "cbDoorLockBuzzer"
        Me.cbDoorLockBuzzer.Size = New System.Drawing.Size(75, 20)
        Me.cbDoorLockBuzzer.TabIndex = 5
        '
        'btnSetDoorLock2
        '
        Me.btnSetDoorLock2.Location = New System.Drawing.Point(23, 76)
        Me.btnSetDoorLock2.Name = "btnSetDoorLock2"
        Me.btnSetDoorLock2.Size = New System.Drawing.Size(75, 28)
        Me.btnSetDoorLock2.TabIndex = 0
        Me.btnSetDoorLock2.Tag = "2"
        Me.btnSetDoorLock2.Text = "ドア解錠"
        Me.btnSetDoorLock2.UseVisualStyleBackColor = True
        '
        'btnSetDoorLock1
        '
        Me.btnSetDoorLock1.Location = New System.Drawing.Point(23, 47)
        Me.btnSetDoorLock1.Name = "btnSetDoorLock1"
        Me.btnSetDoorLock1.Size = New System.Drawing.Size(75, 28)
        Me.btnSetDoorLock1.TabIndex = 0
        Me.btnSetDoorLock1.Tag = "1"
        Me.btnSetDoorLock1.Text = "ドア施錠"
        Me.btnSetDoorLock1.UseVisualStyleBackColor = True
        '
        'btnSetDoorLock0
        '
        Me.btnSetDoorLock0.Location = New System.Drawing.Point(23, 18)
        Me.btnSetDoorLock0.Name = "btnSetDoorLock0"
        Me.btnSetDoorLock0.Size = New System.Drawing.Size(75, 28)
        Me.btnSetDoorLock0.TabIndex = 0
        Me.btnSetDoorLock0.Tag = "0"
        Me.btnSetDoorLock0.Text = "認証NG"
        Me.btnSetDoorLock0.UseVisualStyleBackColor = True
        '
        'SaveFileDialog
        '
        Me.SaveFileDialog.DefaultExt = "csv"
        Me.SaveFileDialog.Filter = "CSVファイル|*.csv|テキストファイル|*.txt|すべてのファイル|*.*"
        Me.SaveFileDialog.Title = "通信ログファイルを指定"
        '
        'ResetTimer
        '
        Me.ResetTimer.Interval = 10000
        '
        'demoDoorLock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 576)
        Me.Controls.Add(Me.GroupBox14)
        Me.Controls.Add(Me.gbDoorLockDemo)
        Me.Controls.Add(Me.GroupBox12)
        Me.Controls.Add(Me.gbDLCommand)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(756, 34)
        Me.Name = "demoDoorLock"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ASI4000NET電気錠制御デモ"
        Me.gbDoorLockDemo.ResumeLayout(False)
        Me.gbDoorLockDemo.PerformLayout()
        Me.grp15693WorkBuff.ResumeLayout(False)
        Me.grp15693WorkBuff.PerformLayout()
        Me.flp15693DataHex.ResumeLayout(False)
        Me.flp15693DataHex.PerformLayout()
        CType(Me.numUnlockInterval, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num15693InventoryCycle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.gbDLCommand.ResumeLayout(False)
        Me.gbDLCommand.PerformLayout()
        CType(Me.numDoorlockWait, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents TextBox741 As TextBox
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents tsmCopy As ToolStripMenuItem
    Friend WithEvents SaveFileDialog As SaveFileDialog
    Friend WithEvents btnDLDemoStart As Button
    Friend WithEvents gbDoorLockDemo As GroupBox
    Friend WithEvents gbDLCommand As GroupBox
    Friend WithEvents btnSetDoorLock3 As Button
    Friend WithEvents btnSetDoorLock2 As Button
    Friend WithEvents btnSetDoorLock1 As Button
    Friend WithEvents btnSetDoorLock0 As Button
    Friend WithEvents btnDLDemoStop As Button
    Friend WithEvents numDoorlockWait As NumericUpDown
    Friend WithEvents cbDoorLockBuzzer As ComboBox
    Friend WithEvents Label27 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents GroupBox12 As GroupBox
    Friend WithEvents btnGetDoorInfo As Button
    Friend WithEvents cbDoorInfoBit0 As CheckBox
    Friend WithEvents cbDoorInfoBit7 As CheckBox
    Friend WithEvents cbDoorInfoBit6 As CheckBox
    Friend WithEvents cbDoorInfoBit5 As CheckBox
    Friend WithEvents cbDoorInfoBit4 As CheckBox
    Friend WithEvents cbDoorInfoBit3 As CheckBox
    Friend WithEvents cbDoorInfoBit2 As CheckBox
    Friend WithEvents cbDoorInfoBit1 As CheckBox
    Friend WithEvents GroupBox14 As GroupBox
    Friend WithEvents lvDoorEvent As ListView
    Friend WithEvents ColumnHeader6 As ColumnHeader
    Friend WithEvents ColumnHeader9 As ColumnHeader
    Friend WithEvents grp15693WorkBuff As GroupBox
    Friend WithEvents flp15693DataHex As Panel
    Friend WithEvents MaskedTextBox1 As MaskedTextBox
    Friend WithEvents MaskedTextBox34 As MaskedTextBox
    Friend WithEvents MaskedTextBox35 As MaskedTextBox
    Friend WithEvents MaskedTextBox36 As MaskedTextBox
    Friend WithEvents MaskedTextBox37 As MaskedTextBox
    Friend WithEvents MaskedTextBox38 As MaskedTextBox
    Friend WithEvents MaskedTextBox39 As MaskedTextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents UIDListView As ListView
    Friend WithEvents ColumnTagUID As ColumnHeader
    Friend WithEvents ColumnUserBlock As ColumnHeader
    Friend WithEvents lbl15693InventoryCycle As Label
    Friend WithEvents lbl15693CycleLimit As Label
    Friend WithEvents num15693InventoryCycle As NumericUpDown
    Friend WithEvents lblCome6 As Label
    Friend WithEvents tbTime As TextBox
    Friend WithEvents tbUID As TextBox
    Friend WithEvents tbType As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents tbResult As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents numUnlockInterval As NumericUpDown
    Friend WithEvents ResetTimer As Timer
End Class
