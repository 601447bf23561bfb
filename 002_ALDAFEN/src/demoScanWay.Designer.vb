<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class demoScanWay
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(demoScanWay))
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.picTechnolo = New System.Windows.Forms.PictureBox()
        Me.grpAnntena = New System.Windows.Forms.GroupBox()
        Me.chkLog = New System.Windows.Forms.CheckBox()
        Me.chkSound = New System.Windows.Forms.CheckBox()
        Me.cmbRIGHT = New System.Windows.Forms.ComboBox()
        Me.cmbLEFT = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.lblUID_R = New System.Windows.Forms.Label()
        Me.lblUID_L = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_LEFT = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_RIGHT = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lvLog_L = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvLog_R = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.timIdle = New System.Windows.Forms.Timer(Me.components)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        CType(Me.picTechnolo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAnntena.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'picTechnolo
        '
        Me.picTechnolo.BackColor = System.Drawing.Color.LightCyan
        Me.picTechnolo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picTechnolo.Location = New System.Drawing.Point(242, 65)
        Me.picTechnolo.Name = "picTechnolo"
        Me.picTechnolo.Size = New System.Drawing.Size(504, 534)
        Me.picTechnolo.TabIndex = 2
        Me.picTechnolo.TabStop = False
        '
        'grpAnntena
        '
        Me.grpAnntena.Controls.Add(Me.chkLog)
        Me.grpAnntena.Controls.Add(Me.chkSound)
        Me.grpAnntena.Controls.Add(Me.cmbRIGHT)
        Me.grpAnntena.Controls.Add(Me.cmbLEFT)
        Me.grpAnntena.Controls.Add(Me.Label2)
        Me.grpAnntena.Controls.Add(Me.Label1)
        Me.grpAnntena.Location = New System.Drawing.Point(242, 6)
        Me.grpAnntena.Name = "grpAnntena"
        Me.grpAnntena.Size = New System.Drawing.Size(504, 49)
        Me.grpAnntena.TabIndex = 120
        Me.grpAnntena.TabStop = False
        Me.grpAnntena.Text = "設定"
        '
        'chkLog
        '
        Me.chkLog.AutoSize = True
        Me.chkLog.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkLog.Location = New System.Drawing.Point(401, 29)
        Me.chkLog.Name = "chkLog"
        Me.chkLog.Size = New System.Drawing.Size(86, 19)
        Me.chkLog.TabIndex = 5
        Me.chkLog.Text = "履歴表示"
        Me.chkLog.UseVisualStyleBackColor = True
        '
        'chkSound
        '
        Me.chkSound.AutoSize = True
        Me.chkSound.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSound.Location = New System.Drawing.Point(401, 11)
        Me.chkSound.Name = "chkSound"
        Me.chkSound.Size = New System.Drawing.Size(97, 19)
        Me.chkSound.TabIndex = 4
        Me.chkSound.Text = "サウンド無し"
        Me.chkSound.UseVisualStyleBackColor = True
        '
        'cmbRIGHT
        '
        Me.cmbRIGHT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRIGHT.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbRIGHT.FormattingEnabled = True
        Me.cmbRIGHT.Items.AddRange(New Object() {"   1CH", "   2CH", "   3CH", "   4CH"})
        Me.cmbRIGHT.Location = New System.Drawing.Point(248, 16)
        Me.cmbRIGHT.Name = "cmbRIGHT"
        Me.cmbRIGHT.Size = New System.Drawing.Size(93, 23)
        Me.cmbRIGHT.TabIndex = 3
        '
        'cmbLEFT
        '
        Me.cmbLEFT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLEFT.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbLEFT.FormattingEnabled = True
        Me.cmbLEFT.Items.AddRange(New Object() {"   1CH", "   2CH", "   3CH", "   4CH"})
        Me.cmbLEFT.Location = New System.Drawing.Point(63, 16)
        Me.cmbLEFT.Name = "cmbLEFT"
        Me.cmbLEFT.Size = New System.Drawing.Size(90, 23)
        Me.cmbLEFT.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(193, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "RIGHT"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(17, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "LEFT"
        '
        'btnStop
        '
        Me.btnStop.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnStop.Enabled = False
        Me.btnStop.Location = New System.Drawing.Point(129, 14)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(75, 36)
        Me.btnStop.TabIndex = 119
        Me.btnStop.Text = "Stop    [Esc]"
        Me.btnStop.UseVisualStyleBackColor = True
        '
        'btnStart
        '
        Me.btnStart.Location = New System.Drawing.Point(35, 14)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(75, 36)
        Me.btnStart.TabIndex = 118
        Me.btnStart.Text = "Start [Enter]"
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'lblUID_R
        '
        Me.lblUID_R.BackColor = System.Drawing.Color.Aquamarine
        Me.lblUID_R.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblUID_R.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUID_R.Location = New System.Drawing.Point(760, 92)
        Me.lblUID_R.Name = "lblUID_R"
        Me.lblUID_R.Size = New System.Drawing.Size(216, 33)
        Me.lblUID_R.TabIndex = 122
        Me.lblUID_R.Text = "0123456789ABCDEF"
        Me.lblUID_R.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblUID_L
        '
        Me.lblUID_L.BackColor = System.Drawing.Color.BlanchedAlmond
        Me.lblUID_L.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblUID_L.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUID_L.Location = New System.Drawing.Point(12, 92)
        Me.lblUID_L.Name = "lblUID_L"
        Me.lblUID_L.Size = New System.Drawing.Size(216, 33)
        Me.lblUID_L.TabIndex = 123
        Me.lblUID_L.Text = "0123456789ABCDEF"
        Me.lblUID_L.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripProgressBar1, Me.ToolStripStatusLabel, Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel_LEFT, Me.ToolStripStatusLabel_RIGHT})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 613)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(992, 22)
        Me.StatusStrip1.TabIndex = 124
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.MarqueeAnimationSpeed = 10
        Me.ToolStripProgressBar1.Maximum = 20
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(100, 16)
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(134, 17)
        Me.ToolStripStatusLabel.Text = "  スキャン間隔：     [msec]"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(69, 17)
        Me.ToolStripStatusLabel1.Text = "    検出状況"
        '
        'ToolStripStatusLabel_LEFT
        '
        Me.ToolStripStatusLabel_LEFT.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel_LEFT.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.ToolStripStatusLabel_LEFT.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStripStatusLabel_LEFT.Name = "ToolStripStatusLabel_LEFT"
        Me.ToolStripStatusLabel_LEFT.Size = New System.Drawing.Size(117, 17)
        Me.ToolStripStatusLabel_LEFT.Text = "L:----------------"
        '
        'ToolStripStatusLabel_RIGHT
        '
        Me.ToolStripStatusLabel_RIGHT.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel_RIGHT.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.ToolStripStatusLabel_RIGHT.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStripStatusLabel_RIGHT.Name = "ToolStripStatusLabel_RIGHT"
        Me.ToolStripStatusLabel_RIGHT.Size = New System.Drawing.Size(117, 17)
        Me.ToolStripStatusLabel_RIGHT.Text = "R:----------------"
        '
        'lvLog_L
        '
        Me.lvLog_L.BackColor = System.Drawing.Color.PapayaWhip
        Me.lvLog_L.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader4})
        Me.lvLog_L.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lvLog_L.FullRowSelect = True
        Me.lvLog_L.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvLog_L.Location = New System.Drawing.Point(12, 150)
        Me.lvLog_L.MultiSelect = False
        Me.lvLog_L.Name = "lvLog_L"
        Me.lvLog_L.RightToLeftLayout = True
        Me.lvLog_L.ShowGroups = False
        Me.lvLog_L.Size = New System.Drawing.Size(216, 449)
        Me.lvLog_L.TabIndex = 125
        Me.lvLog_L.UseCompatibleStateImageBehavior = False
        Me.lvLog_L.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Time"
        Me.ColumnHeader1.Width = 82
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "UID"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader4.Width = 112
        '
        'lvLog_R
        '
        Me.lvLog_R.BackColor = System.Drawing.Color.Aquamarine
        Me.lvLog_R.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lvLog_R.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lvLog_R.FullRowSelect = True
        Me.lvLog_R.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvLog_R.Location = New System.Drawing.Point(760, 150)
        Me.lvLog_R.MultiSelect = False
        Me.lvLog_R.Name = "lvLog_R"
        Me.lvLog_R.RightToLeftLayout = True
        Me.lvLog_R.ShowGroups = False
        Me.lvLog_R.Size = New System.Drawing.Size(216, 449)
        Me.lvLog_R.TabIndex = 126
        Me.lvLog_R.UseCompatibleStateImageBehavior = False
        Me.lvLog_R.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Time"
        Me.ColumnHeader2.Width = 82
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "UID"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 112
        '
        'timIdle
        '
        Me.timIdle.Interval = 5000
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 63)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(216, 23)
        Me.Label4.TabIndex = 128
        Me.Label4.Text = "LEFT  <---"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(760, 63)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(216, 23)
        Me.Label3.TabIndex = 129
        Me.Label3.Text = "--->  RIGHT"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'demoScanWay
        '
        Me.AcceptButton = Me.btnStart
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnStop
        Me.ClientSize = New System.Drawing.Size(992, 635)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lvLog_R)
        Me.Controls.Add(Me.lvLog_L)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.lblUID_L)
        Me.Controls.Add(Me.lblUID_R)
        Me.Controls.Add(Me.grpAnntena)
        Me.Controls.Add(Me.btnStop)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.picTechnolo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "demoScanWay"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "マルチプレクサ - 進行方向スキャンデモ"
        CType(Me.picTechnolo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAnntena.ResumeLayout(False)
        Me.grpAnntena.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents picTechnolo As System.Windows.Forms.PictureBox
    Friend WithEvents grpAnntena As System.Windows.Forms.GroupBox
    Friend WithEvents cmbRIGHT As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLEFT As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents lblUID_R As System.Windows.Forms.Label
    Friend WithEvents lblUID_L As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lvLog_L As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvLog_R As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents timIdle As System.Windows.Forms.Timer
    Friend WithEvents chkLog As System.Windows.Forms.CheckBox
    Friend WithEvents chkSound As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolStripStatusLabel_LEFT As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_RIGHT As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel

End Class
