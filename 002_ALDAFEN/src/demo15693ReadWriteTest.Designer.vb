<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class demo15693ReadWriteTest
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(demo15693ReadWriteTest))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ReadTimeOut = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnStartStop = New System.Windows.Forms.Button()
        Me.numBlockCount = New System.Windows.Forms.NumericUpDown()
        Me.lbl15693CycleLimit = New System.Windows.Forms.Label()
        Me.lbl15693InventoryCycle = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.lblStatusMessage = New System.Windows.Forms.StatusStrip()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.rbSingleBlock = New System.Windows.Forms.RadioButton()
        Me.rbMultiBlock = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.numBlocks = New System.Windows.Forms.NumericUpDown()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ListView1 = New BrightIdeasSoftware.ObjectListView()
        Me.OlvColumn1 = CType(New BrightIdeasSoftware.OLVColumn(), BrightIdeasSoftware.OLVColumn)
        Me.OlvColumn2 = CType(New BrightIdeasSoftware.OLVColumn(), BrightIdeasSoftware.OLVColumn)
        Me.OlvColumn3 = CType(New BrightIdeasSoftware.OLVColumn(), BrightIdeasSoftware.OLVColumn)
        Me.OlvColumn4 = CType(New BrightIdeasSoftware.OLVColumn(), BrightIdeasSoftware.OLVColumn)
        Me.OlvColumn5 = CType(New BrightIdeasSoftware.OLVColumn(), BrightIdeasSoftware.OLVColumn)
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.numBlockCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numBlocks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.ListView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        'btnStartStop
        '
        Me.btnStartStop.Location = New System.Drawing.Point(475, 11)
        Me.btnStartStop.Name = "btnStartStop"
        Me.btnStartStop.Size = New System.Drawing.Size(70, 38)
        Me.btnStartStop.TabIndex = 2
        Me.btnStartStop.Text = "開始"
        Me.btnStartStop.UseVisualStyleBackColor = True
        '
        'numBlockCount
        '
        Me.numBlockCount.Location = New System.Drawing.Point(29, 30)
        Me.numBlockCount.Maximum = New Decimal(New Integer() {256, 0, 0, 0})
        Me.numBlockCount.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numBlockCount.Name = "numBlockCount"
        Me.numBlockCount.Size = New System.Drawing.Size(51, 19)
        Me.numBlockCount.TabIndex = 0
        Me.numBlockCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.numBlockCount.Value = New Decimal(New Integer() {64, 0, 0, 0})
        '
        'lbl15693CycleLimit
        '
        Me.lbl15693CycleLimit.AutoSize = True
        Me.lbl15693CycleLimit.Location = New System.Drawing.Point(86, 32)
        Me.lbl15693CycleLimit.Name = "lbl15693CycleLimit"
        Me.lbl15693CycleLimit.Size = New System.Drawing.Size(40, 12)
        Me.lbl15693CycleLimit.TabIndex = 1
        Me.lbl15693CycleLimit.Text = "Blocks"
        '
        'lbl15693InventoryCycle
        '
        Me.lbl15693InventoryCycle.AutoSize = True
        Me.lbl15693InventoryCycle.Location = New System.Drawing.Point(16, 15)
        Me.lbl15693InventoryCycle.Name = "lbl15693InventoryCycle"
        Me.lbl15693InventoryCycle.Size = New System.Drawing.Size(67, 12)
        Me.lbl15693InventoryCycle.TabIndex = 0
        Me.lbl15693InventoryCycle.Text = "タグブロック数"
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
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'rbSingleBlock
        '
        Me.rbSingleBlock.AutoSize = True
        Me.rbSingleBlock.Checked = True
        Me.rbSingleBlock.Location = New System.Drawing.Point(143, 13)
        Me.rbSingleBlock.Name = "rbSingleBlock"
        Me.rbSingleBlock.Size = New System.Drawing.Size(145, 16)
        Me.rbSingleBlock.TabIndex = 3
        Me.rbSingleBlock.TabStop = True
        Me.rbSingleBlock.Text = "SingleBlock Read/Write"
        Me.rbSingleBlock.UseVisualStyleBackColor = True
        '
        'rbMultiBlock
        '
        Me.rbMultiBlock.AutoSize = True
        Me.rbMultiBlock.Location = New System.Drawing.Point(143, 30)
        Me.rbMultiBlock.Name = "rbMultiBlock"
        Me.rbMultiBlock.Size = New System.Drawing.Size(139, 16)
        Me.rbMultiBlock.TabIndex = 3
        Me.rbMultiBlock.Text = "MultiBlock Read/Write"
        Me.rbMultiBlock.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(394, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Blocks"
        '
        'numBlocks
        '
        Me.numBlocks.Enabled = False
        Me.numBlocks.Location = New System.Drawing.Point(337, 30)
        Me.numBlocks.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numBlocks.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numBlocks.Name = "numBlocks"
        Me.numBlocks.Size = New System.Drawing.Size(51, 19)
        Me.numBlocks.TabIndex = 0
        Me.numBlocks.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.numBlocks.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rbMultiBlock)
        Me.Panel1.Controls.Add(Me.numBlockCount)
        Me.Panel1.Controls.Add(Me.rbSingleBlock)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lbl15693InventoryCycle)
        Me.Panel1.Controls.Add(Me.btnStartStop)
        Me.Panel1.Controls.Add(Me.lbl15693CycleLimit)
        Me.Panel1.Controls.Add(Me.numBlocks)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(634, 61)
        Me.Panel1.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(326, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(133, 12)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "MultiRead/Writeブロック数"
        '
        'ListView1
        '
        Me.ListView1.AllColumns.Add(Me.OlvColumn1)
        Me.ListView1.AllColumns.Add(Me.OlvColumn2)
        Me.ListView1.AllColumns.Add(Me.OlvColumn3)
        Me.ListView1.AllColumns.Add(Me.OlvColumn4)
        Me.ListView1.AllColumns.Add(Me.OlvColumn5)
        Me.ListView1.AlternateRowBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.OlvColumn1, Me.OlvColumn2, Me.OlvColumn3, Me.OlvColumn4, Me.OlvColumn5})
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListView1.GridLines = True
        Me.ListView1.ItemRenderer = Nothing
        Me.ListView1.Location = New System.Drawing.Point(0, 61)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(634, 485)
        Me.ListView1.TabIndex = 5
        Me.ListView1.UseAlternatingBackColors = True
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.UseCustomSelectionColors = True
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'OlvColumn1
        '
        Me.OlvColumn1.Text = "Block"
        Me.OlvColumn1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'OlvColumn2
        '
        Me.OlvColumn2.Width = 120
        '
        'OlvColumn3
        '
        Me.OlvColumn3.Width = 120
        '
        'OlvColumn4
        '
        Me.OlvColumn4.Width = 120
        '
        'OlvColumn5
        '
        Me.OlvColumn5.Width = 120
        '
        'demo15693ReadWriteTest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(634, 568)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.lblStatusMessage)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(640, 34)
        Me.Name = "demo15693ReadWriteTest"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ISO15693 UserBlock Read/Write Test"
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.numBlockCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numBlocks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.ListView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ReadTimeOut As System.Windows.Forms.Timer
    Friend WithEvents TextBox741 As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnStartStop As System.Windows.Forms.Button
    Friend WithEvents numBlockCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl15693CycleLimit As System.Windows.Forms.Label
    Friend WithEvents lbl15693InventoryCycle As System.Windows.Forms.Label
    Friend WithEvents lblStatusMessage As System.Windows.Forms.StatusStrip
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents rbMultiBlock As System.Windows.Forms.RadioButton
    Friend WithEvents rbSingleBlock As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents numBlocks As System.Windows.Forms.NumericUpDown
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ListView1 As BrightIdeasSoftware.ObjectListView
    Friend WithEvents OlvColumn1 As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvColumn2 As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvColumn3 As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvColumn4 As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvColumn5 As BrightIdeasSoftware.OLVColumn
End Class
