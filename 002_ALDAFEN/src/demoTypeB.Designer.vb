<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class demoTypeB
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(demoTypeB))
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtPUPI = New System.Windows.Forms.TextBox()
        Me.txtVerifyP1Result = New System.Windows.Forms.TextBox()
        Me.txtHonseki = New System.Windows.Forms.TextBox()
        Me.txtVerifyP2Result = New System.Windows.Forms.TextBox()
        Me.btnVerifyPin1 = New System.Windows.Forms.Button()
        Me.chkPicture = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPIN1 = New System.Windows.Forms.TextBox()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chkSecure2 = New System.Windows.Forms.CheckBox()
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.txtPIN2 = New System.Windows.Forms.TextBox()
        Me.lblStatusMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.grpPIN2 = New System.Windows.Forms.GroupBox()
        Me.btnVerifyPin2 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtEF02 = New System.Windows.Forms.TextBox()
        Me.lblAnsyoInf = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtBeforeCreate = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSpecVer = New System.Windows.Forms.TextBox()
        Me.grpCommon = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCreateDate = New System.Windows.Forms.TextBox()
        Me.txtLimitDate = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnTypeBPolling = New System.Windows.Forms.Button()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chkSecure1 = New System.Windows.Forms.CheckBox()
        Me.grpPIN1 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.gridData = New System.Windows.Forms.DataGridView()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.StatusStrip1.SuspendLayout()
        Me.grpPIN2.SuspendLayout()
        Me.grpCommon.SuspendLayout()
        Me.grpPIN1.SuspendLayout()
        CType(Me.gridData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(34, 71)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(89, 12)
        Me.Label14.TabIndex = 29
        Me.Label14.Text = "記載事項（本籍）"
        '
        'txtPUPI
        '
        Me.txtPUPI.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPUPI.Location = New System.Drawing.Point(259, 8)
        Me.txtPUPI.Name = "txtPUPI"
        Me.txtPUPI.ReadOnly = True
        Me.txtPUPI.Size = New System.Drawing.Size(164, 19)
        Me.txtPUPI.TabIndex = 16
        '
        'txtVerifyP1Result
        '
        Me.txtVerifyP1Result.Location = New System.Drawing.Point(274, 21)
        Me.txtVerifyP1Result.Name = "txtVerifyP1Result"
        Me.txtVerifyP1Result.ReadOnly = True
        Me.txtVerifyP1Result.Size = New System.Drawing.Size(453, 19)
        Me.txtVerifyP1Result.TabIndex = 17
        '
        'txtHonseki
        '
        Me.txtHonseki.Location = New System.Drawing.Point(138, 68)
        Me.txtHonseki.Name = "txtHonseki"
        Me.txtHonseki.ReadOnly = True
        Me.txtHonseki.Size = New System.Drawing.Size(589, 19)
        Me.txtHonseki.TabIndex = 32
        '
        'txtVerifyP2Result
        '
        Me.txtVerifyP2Result.Location = New System.Drawing.Point(274, 21)
        Me.txtVerifyP2Result.Name = "txtVerifyP2Result"
        Me.txtVerifyP2Result.ReadOnly = True
        Me.txtVerifyP2Result.Size = New System.Drawing.Size(453, 19)
        Me.txtVerifyP2Result.TabIndex = 17
        '
        'btnVerifyPin1
        '
        Me.btnVerifyPin1.Location = New System.Drawing.Point(21, 18)
        Me.btnVerifyPin1.Name = "btnVerifyPin1"
        Me.btnVerifyPin1.Size = New System.Drawing.Size(102, 24)
        Me.btnVerifyPin1.TabIndex = 16
        Me.btnVerifyPin1.Text = "照合＆読み出し"
        Me.btnVerifyPin1.UseVisualStyleBackColor = True
        '
        'chkPicture
        '
        Me.chkPicture.AutoSize = True
        Me.chkPicture.Location = New System.Drawing.Point(21, 42)
        Me.chkPicture.Name = "chkPicture"
        Me.chkPicture.Size = New System.Drawing.Size(100, 16)
        Me.chkPicture.TabIndex = 34
        Me.chkPicture.Text = "写真データ読出"
        Me.chkPicture.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(136, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "暗証番号"
        '
        'txtPIN1
        '
        Me.txtPIN1.Location = New System.Drawing.Point(195, 21)
        Me.txtPIN1.MaxLength = 4
        Me.txtPIN1.Name = "txtPIN1"
        Me.txtPIN1.Size = New System.Drawing.Size(73, 19)
        Me.txtPIN1.TabIndex = 14
        '
        'Column4
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle1
        Me.Column4.HeaderText = "Data(Hex)"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 180
        '
        'chkSecure2
        '
        Me.chkSecure2.AutoSize = True
        Me.chkSecure2.Checked = True
        Me.chkSecure2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSecure2.Location = New System.Drawing.Point(139, 42)
        Me.chkSecure2.Name = "chkSecure2"
        Me.chkSecure2.Size = New System.Drawing.Size(64, 16)
        Me.chkSecure2.TabIndex = 33
        Me.chkSecure2.Text = "隠さない"
        Me.chkSecure2.UseVisualStyleBackColor = True
        '
        'txtPIN2
        '
        Me.txtPIN2.Location = New System.Drawing.Point(195, 21)
        Me.txtPIN2.MaxLength = 4
        Me.txtPIN2.Name = "txtPIN2"
        Me.txtPIN2.Size = New System.Drawing.Size(73, 19)
        Me.txtPIN2.TabIndex = 14
        '
        'lblStatusMessage
        '
        Me.lblStatusMessage.Name = "lblStatusMessage"
        Me.lblStatusMessage.Size = New System.Drawing.Size(0, 17)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStatusMessage})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 492)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(771, 22)
        Me.StatusStrip1.TabIndex = 20
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'grpPIN2
        '
        Me.grpPIN2.Controls.Add(Me.chkPicture)
        Me.grpPIN2.Controls.Add(Me.chkSecure2)
        Me.grpPIN2.Controls.Add(Me.txtHonseki)
        Me.grpPIN2.Controls.Add(Me.Label14)
        Me.grpPIN2.Controls.Add(Me.txtVerifyP2Result)
        Me.grpPIN2.Controls.Add(Me.btnVerifyPin2)
        Me.grpPIN2.Controls.Add(Me.Label6)
        Me.grpPIN2.Controls.Add(Me.txtPIN2)
        Me.grpPIN2.Enabled = False
        Me.grpPIN2.Location = New System.Drawing.Point(12, 382)
        Me.grpPIN2.Name = "grpPIN2"
        Me.grpPIN2.Size = New System.Drawing.Size(748, 98)
        Me.grpPIN2.TabIndex = 19
        Me.grpPIN2.TabStop = False
        Me.grpPIN2.Text = "PIN2照合"
        '
        'btnVerifyPin2
        '
        Me.btnVerifyPin2.Location = New System.Drawing.Point(21, 18)
        Me.btnVerifyPin2.Name = "btnVerifyPin2"
        Me.btnVerifyPin2.Size = New System.Drawing.Size(102, 24)
        Me.btnVerifyPin2.TabIndex = 16
        Me.btnVerifyPin2.Text = "照合＆読み出し"
        Me.btnVerifyPin2.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(136, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 12)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "暗証番号"
        '
        'Column5
        '
        Me.Column5.HeaderText = "Data"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 220
        '
        'Column1
        '
        Me.Column1.HeaderText = "内容"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 220
        '
        'txtEF02
        '
        Me.txtEF02.Location = New System.Drawing.Point(678, 22)
        Me.txtEF02.Name = "txtEF02"
        Me.txtEF02.ReadOnly = True
        Me.txtEF02.Size = New System.Drawing.Size(46, 19)
        Me.txtEF02.TabIndex = 22
        '
        'lblAnsyoInf
        '
        Me.lblAnsyoInf.AutoSize = True
        Me.lblAnsyoInf.Location = New System.Drawing.Point(595, 25)
        Me.lblAnsyoInf.Name = "lblAnsyoInf"
        Me.lblAnsyoInf.Size = New System.Drawing.Size(77, 12)
        Me.lblAnsyoInf.TabIndex = 21
        Me.lblAnsyoInf.Text = "暗唱番号設定"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(458, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 12)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "発行前データ"
        '
        'Column3
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column3.HeaderText = "Size"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 32
        '
        'txtBeforeCreate
        '
        Me.txtBeforeCreate.Location = New System.Drawing.Point(533, 22)
        Me.txtBeforeCreate.Name = "txtBeforeCreate"
        Me.txtBeforeCreate.ReadOnly = True
        Me.txtBeforeCreate.Size = New System.Drawing.Size(46, 19)
        Me.txtBeforeCreate.TabIndex = 19
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 12)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "仕様書バージョン"
        '
        'txtSpecVer
        '
        Me.txtSpecVer.Location = New System.Drawing.Point(102, 22)
        Me.txtSpecVer.Name = "txtSpecVer"
        Me.txtSpecVer.ReadOnly = True
        Me.txtSpecVer.Size = New System.Drawing.Size(46, 19)
        Me.txtSpecVer.TabIndex = 12
        '
        'grpCommon
        '
        Me.grpCommon.Controls.Add(Me.txtEF02)
        Me.grpCommon.Controls.Add(Me.lblAnsyoInf)
        Me.grpCommon.Controls.Add(Me.Label4)
        Me.grpCommon.Controls.Add(Me.txtBeforeCreate)
        Me.grpCommon.Controls.Add(Me.Label1)
        Me.grpCommon.Controls.Add(Me.txtSpecVer)
        Me.grpCommon.Controls.Add(Me.Label2)
        Me.grpCommon.Controls.Add(Me.txtCreateDate)
        Me.grpCommon.Controls.Add(Me.txtLimitDate)
        Me.grpCommon.Controls.Add(Me.Label3)
        Me.grpCommon.Location = New System.Drawing.Point(12, 35)
        Me.grpCommon.Name = "grpCommon"
        Me.grpCommon.Size = New System.Drawing.Size(748, 56)
        Me.grpCommon.TabIndex = 17
        Me.grpCommon.TabStop = False
        Me.grpCommon.Text = "共通データ要素"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(158, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "交付年月日"
        '
        'txtCreateDate
        '
        Me.txtCreateDate.Location = New System.Drawing.Point(229, 22)
        Me.txtCreateDate.Name = "txtCreateDate"
        Me.txtCreateDate.ReadOnly = True
        Me.txtCreateDate.Size = New System.Drawing.Size(59, 19)
        Me.txtCreateDate.TabIndex = 15
        '
        'txtLimitDate
        '
        Me.txtLimitDate.Location = New System.Drawing.Point(384, 22)
        Me.txtLimitDate.Name = "txtLimitDate"
        Me.txtLimitDate.ReadOnly = True
        Me.txtLimitDate.Size = New System.Drawing.Size(59, 19)
        Me.txtLimitDate.TabIndex = 17
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(297, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 12)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "有効期間の末日"
        '
        'btnTypeBPolling
        '
        Me.btnTypeBPolling.Location = New System.Drawing.Point(33, 5)
        Me.btnTypeBPolling.Name = "btnTypeBPolling"
        Me.btnTypeBPolling.Size = New System.Drawing.Size(102, 24)
        Me.btnTypeBPolling.TabIndex = 15
        Me.btnTypeBPolling.Text = "検出"
        Me.btnTypeBPolling.UseVisualStyleBackColor = True
        '
        'Column2
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column2.HeaderText = "Tag"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 32
        '
        'chkSecure1
        '
        Me.chkSecure1.AutoSize = True
        Me.chkSecure1.Checked = True
        Me.chkSecure1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSecure1.Location = New System.Drawing.Point(139, 42)
        Me.chkSecure1.Name = "chkSecure1"
        Me.chkSecure1.Size = New System.Drawing.Size(64, 16)
        Me.chkSecure1.TabIndex = 31
        Me.chkSecure1.Text = "隠さない"
        Me.chkSecure1.UseVisualStyleBackColor = True
        '
        'grpPIN1
        '
        Me.grpPIN1.Controls.Add(Me.chkSecure1)
        Me.grpPIN1.Controls.Add(Me.Label13)
        Me.grpPIN1.Controls.Add(Me.gridData)
        Me.grpPIN1.Controls.Add(Me.txtVerifyP1Result)
        Me.grpPIN1.Controls.Add(Me.btnVerifyPin1)
        Me.grpPIN1.Controls.Add(Me.Label5)
        Me.grpPIN1.Controls.Add(Me.txtPIN1)
        Me.grpPIN1.Enabled = False
        Me.grpPIN1.Location = New System.Drawing.Point(12, 97)
        Me.grpPIN1.Name = "grpPIN1"
        Me.grpPIN1.Size = New System.Drawing.Size(748, 279)
        Me.grpPIN1.TabIndex = 18
        Me.grpPIN1.TabStop = False
        Me.grpPIN1.Text = "PIN1照合"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(19, 48)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(107, 12)
        Me.Label13.TabIndex = 30
        Me.Label13.Text = "記載事項（本籍除く）"
        '
        'gridData
        '
        Me.gridData.AllowUserToAddRows = False
        Me.gridData.AllowUserToDeleteRows = False
        Me.gridData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridData.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column2, Me.Column3, Me.Column1, Me.Column5, Me.Column4})
        Me.gridData.Location = New System.Drawing.Point(21, 65)
        Me.gridData.Name = "gridData"
        Me.gridData.ReadOnly = True
        Me.gridData.RowHeadersVisible = False
        Me.gridData.RowTemplate.Height = 21
        Me.gridData.ShowCellErrors = False
        Me.gridData.ShowRowErrors = False
        Me.gridData.Size = New System.Drawing.Size(706, 197)
        Me.gridData.TabIndex = 18
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(171, 11)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(82, 12)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "検出カードPUPI"
        '
        'demoTypeB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(771, 514)
        Me.Controls.Add(Me.txtPUPI)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.grpPIN2)
        Me.Controls.Add(Me.grpCommon)
        Me.Controls.Add(Me.btnTypeBPolling)
        Me.Controls.Add(Me.grpPIN1)
        Me.Controls.Add(Me.Label12)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "demoTypeB"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TypeBデモ－ICカード運転免許証アクセス"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.grpPIN2.ResumeLayout(False)
        Me.grpPIN2.PerformLayout()
        Me.grpCommon.ResumeLayout(False)
        Me.grpCommon.PerformLayout()
        Me.grpPIN1.ResumeLayout(False)
        Me.grpPIN1.PerformLayout()
        CType(Me.gridData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtPUPI As System.Windows.Forms.TextBox
    Friend WithEvents txtVerifyP1Result As System.Windows.Forms.TextBox
    Friend WithEvents txtHonseki As System.Windows.Forms.TextBox
    Friend WithEvents txtVerifyP2Result As System.Windows.Forms.TextBox
    Friend WithEvents btnVerifyPin1 As System.Windows.Forms.Button
    Friend WithEvents chkPicture As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPIN1 As System.Windows.Forms.TextBox
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkSecure2 As System.Windows.Forms.CheckBox
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents txtPIN2 As System.Windows.Forms.TextBox
    Friend WithEvents lblStatusMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents grpPIN2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnVerifyPin2 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtEF02 As System.Windows.Forms.TextBox
    Friend WithEvents lblAnsyoInf As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtBeforeCreate As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSpecVer As System.Windows.Forms.TextBox
    Friend WithEvents grpCommon As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCreateDate As System.Windows.Forms.TextBox
    Friend WithEvents txtLimitDate As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnTypeBPolling As System.Windows.Forms.Button
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkSecure1 As System.Windows.Forms.CheckBox
    Friend WithEvents grpPIN1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents gridData As System.Windows.Forms.DataGridView
    Friend WithEvents Label12 As System.Windows.Forms.Label
End Class
