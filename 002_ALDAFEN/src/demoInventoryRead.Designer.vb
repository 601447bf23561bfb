<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class demoInventoryRead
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(demoInventoryRead))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.grpCmdSDMBlock = New System.Windows.Forms.GroupBox()
        Me.cbCmdSDMCmd_NO_UID = New System.Windows.Forms.CheckBox()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.txtCmdSDMCmd_AFI = New System.Windows.Forms.TextBox()
        Me.numCmdSDMCmd_BlockCount = New System.Windows.Forms.NumericUpDown()
        Me.numCmdSDMCmd_StartBlock = New System.Windows.Forms.NumericUpDown()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.btnCounterReset = New System.Windows.Forms.Button()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblCounter = New System.Windows.Forms.Label()
        Me.numMaxDetectedCounter = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.grpCmdSDMBlock.SuspendLayout()
        CType(Me.numCmdSDMCmd_BlockCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numCmdSDMCmd_StartBlock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numMaxDetectedCounter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.numMaxDetectedCounter)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.grpCmdSDMBlock)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnCounterReset)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnStop)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnStart)
        Me.SplitContainer1.Panel1MinSize = 162
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblCounter)
        Me.SplitContainer1.Size = New System.Drawing.Size(939, 562)
        Me.SplitContainer1.SplitterDistance = 162
        Me.SplitContainer1.TabIndex = 0
        '
        'grpCmdSDMBlock
        '
        Me.grpCmdSDMBlock.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpCmdSDMBlock.Controls.Add(Me.cbCmdSDMCmd_NO_UID)
        Me.grpCmdSDMBlock.Controls.Add(Me.Label97)
        Me.grpCmdSDMBlock.Controls.Add(Me.Label96)
        Me.grpCmdSDMBlock.Controls.Add(Me.txtCmdSDMCmd_AFI)
        Me.grpCmdSDMBlock.Controls.Add(Me.numCmdSDMCmd_BlockCount)
        Me.grpCmdSDMBlock.Controls.Add(Me.numCmdSDMCmd_StartBlock)
        Me.grpCmdSDMBlock.Controls.Add(Me.Label94)
        Me.grpCmdSDMBlock.Controls.Add(Me.Label95)
        Me.grpCmdSDMBlock.Location = New System.Drawing.Point(9, 347)
        Me.grpCmdSDMBlock.Name = "grpCmdSDMBlock"
        Me.grpCmdSDMBlock.Size = New System.Drawing.Size(146, 126)
        Me.grpCmdSDMBlock.TabIndex = 15
        Me.grpCmdSDMBlock.TabStop = False
        Me.grpCmdSDMBlock.Text = "インベントリリードの設定"
        '
        'cbCmdSDMCmd_NO_UID
        '
        Me.cbCmdSDMCmd_NO_UID.AutoSize = True
        Me.cbCmdSDMCmd_NO_UID.Location = New System.Drawing.Point(82, 27)
        Me.cbCmdSDMCmd_NO_UID.Name = "cbCmdSDMCmd_NO_UID"
        Me.cbCmdSDMCmd_NO_UID.Size = New System.Drawing.Size(62, 16)
        Me.cbCmdSDMCmd_NO_UID.TabIndex = 0
        Me.cbCmdSDMCmd_NO_UID.Text = "UIDなし"
        Me.cbCmdSDMCmd_NO_UID.UseVisualStyleBackColor = True
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Location = New System.Drawing.Point(5, 28)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(48, 12)
        Me.Label97.TabIndex = 76
        Me.Label97.Text = "UID有無"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(6, 52)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(23, 12)
        Me.Label96.TabIndex = 76
        Me.Label96.Text = "AFI"
        '
        'txtCmdSDMCmd_AFI
        '
        Me.txtCmdSDMCmd_AFI.Location = New System.Drawing.Point(84, 49)
        Me.txtCmdSDMCmd_AFI.MaxLength = 2
        Me.txtCmdSDMCmd_AFI.Name = "txtCmdSDMCmd_AFI"
        Me.txtCmdSDMCmd_AFI.Size = New System.Drawing.Size(40, 19)
        Me.txtCmdSDMCmd_AFI.TabIndex = 1
        Me.txtCmdSDMCmd_AFI.Text = "00"
        '
        'numCmdSDMCmd_BlockCount
        '
        Me.numCmdSDMCmd_BlockCount.Location = New System.Drawing.Point(84, 99)
        Me.numCmdSDMCmd_BlockCount.Maximum = New Decimal(New Integer() {64, 0, 0, 0})
        Me.numCmdSDMCmd_BlockCount.Name = "numCmdSDMCmd_BlockCount"
        Me.numCmdSDMCmd_BlockCount.Size = New System.Drawing.Size(40, 19)
        Me.numCmdSDMCmd_BlockCount.TabIndex = 3
        Me.numCmdSDMCmd_BlockCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.numCmdSDMCmd_BlockCount.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'numCmdSDMCmd_StartBlock
        '
        Me.numCmdSDMCmd_StartBlock.Location = New System.Drawing.Point(84, 74)
        Me.numCmdSDMCmd_StartBlock.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numCmdSDMCmd_StartBlock.Name = "numCmdSDMCmd_StartBlock"
        Me.numCmdSDMCmd_StartBlock.Size = New System.Drawing.Size(40, 19)
        Me.numCmdSDMCmd_StartBlock.TabIndex = 2
        Me.numCmdSDMCmd_StartBlock.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(5, 76)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(58, 12)
        Me.Label94.TabIndex = 9
        Me.Label94.Text = "Block番号"
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(5, 101)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(46, 12)
        Me.Label95.TabIndex = 10
        Me.Label95.Text = "Block数"
        '
        'btnCounterReset
        '
        Me.btnCounterReset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCounterReset.Font = New System.Drawing.Font("Arimo", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCounterReset.Location = New System.Drawing.Point(9, 502)
        Me.btnCounterReset.Name = "btnCounterReset"
        Me.btnCounterReset.Size = New System.Drawing.Size(148, 48)
        Me.btnCounterReset.TabIndex = 0
        Me.btnCounterReset.Text = "RESET"
        Me.btnCounterReset.UseVisualStyleBackColor = True
        '
        'btnStop
        '
        Me.btnStop.Font = New System.Drawing.Font("Arimo", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStop.Location = New System.Drawing.Point(9, 69)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(148, 48)
        Me.btnStop.TabIndex = 0
        Me.btnStop.Text = "STOP"
        Me.btnStop.UseVisualStyleBackColor = True
        '
        'btnStart
        '
        Me.btnStart.Font = New System.Drawing.Font("Arimo", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStart.Location = New System.Drawing.Point(9, 15)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(148, 48)
        Me.btnStart.TabIndex = 0
        Me.btnStart.Text = "START"
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Gray
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(773, 63)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "検出件数"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCounter
        '
        Me.lblCounter.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCounter.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblCounter.Font = New System.Drawing.Font("Calibri", 132.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCounter.Location = New System.Drawing.Point(14, 195)
        Me.lblCounter.Name = "lblCounter"
        Me.lblCounter.Size = New System.Drawing.Size(747, 215)
        Me.lblCounter.TabIndex = 0
        Me.lblCounter.Text = "999999"
        Me.lblCounter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'numMaxDetectedCounter
        '
        Me.numMaxDetectedCounter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.numMaxDetectedCounter.Location = New System.Drawing.Point(89, 482)
        Me.numMaxDetectedCounter.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.numMaxDetectedCounter.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numMaxDetectedCounter.Name = "numMaxDetectedCounter"
        Me.numMaxDetectedCounter.Size = New System.Drawing.Size(63, 19)
        Me.numMaxDetectedCounter.TabIndex = 16
        Me.numMaxDetectedCounter.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.numMaxDetectedCounter.Value = New Decimal(New Integer() {9999, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 486)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 12)
        Me.Label1.TabIndex = 76
        Me.Label1.Text = "最大検出件数"
        '
        'demoInventoryRead
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(939, 562)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "demoInventoryRead"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "InventoryReadデモ"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.grpCmdSDMBlock.ResumeLayout(False)
        Me.grpCmdSDMBlock.PerformLayout()
        CType(Me.numCmdSDMCmd_BlockCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numCmdSDMCmd_StartBlock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMaxDetectedCounter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents btnCounterReset As System.Windows.Forms.Button
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents lblCounter As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents grpCmdSDMBlock As System.Windows.Forms.GroupBox
    Friend WithEvents cbCmdSDMCmd_NO_UID As System.Windows.Forms.CheckBox
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents txtCmdSDMCmd_AFI As System.Windows.Forms.TextBox
    Friend WithEvents numCmdSDMCmd_BlockCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents numCmdSDMCmd_StartBlock As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents numMaxDetectedCounter As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
