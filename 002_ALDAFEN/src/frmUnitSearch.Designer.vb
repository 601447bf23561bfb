<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUnitSearch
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUnitSearch))
        Me.gridUnitList = New System.Windows.Forms.DataGridView()
        Me.Product = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SerialNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ip = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Mac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Version = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bwUDP = New System.ComponentModel.BackgroundWorker()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        CType(Me.gridUnitList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'gridUnitList
        '
        Me.gridUnitList.AllowUserToAddRows = False
        Me.gridUnitList.AllowUserToDeleteRows = False
        Me.gridUnitList.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.gridUnitList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridUnitList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Product, Me.SerialNo, Me.Ip, Me.Mac, Me.Version})
        Me.gridUnitList.Location = New System.Drawing.Point(9, 18)
        Me.gridUnitList.MultiSelect = False
        Me.gridUnitList.Name = "gridUnitList"
        Me.gridUnitList.ReadOnly = True
        Me.gridUnitList.RowHeadersVisible = False
        Me.gridUnitList.RowTemplate.Height = 18
        Me.gridUnitList.RowTemplate.ReadOnly = True
        Me.gridUnitList.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridUnitList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridUnitList.Size = New System.Drawing.Size(393, 215)
        Me.gridUnitList.TabIndex = 101
        '
        'Product
        '
        Me.Product.FillWeight = 60.0!
        Me.Product.HeaderText = "製品"
        Me.Product.Name = "Product"
        Me.Product.ReadOnly = True
        Me.Product.Width = 60
        '
        'SerialNo
        '
        Me.SerialNo.HeaderText = "シリアル番号"
        Me.SerialNo.Name = "SerialNo"
        Me.SerialNo.ReadOnly = True
        Me.SerialNo.Width = 90
        '
        'Ip
        '
        Me.Ip.HeaderText = "IPアドレス"
        Me.Ip.Name = "Ip"
        Me.Ip.ReadOnly = True
        Me.Ip.Width = 85
        '
        'Mac
        '
        Me.Mac.HeaderText = "MACアドレス"
        Me.Mac.Name = "Mac"
        Me.Mac.ReadOnly = True
        '
        'Version
        '
        Me.Version.HeaderText = "Ver."
        Me.Version.Name = "Version"
        Me.Version.ReadOnly = True
        Me.Version.Width = 55
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(305, 252)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(111, 29)
        Me.btnCancel.TabIndex = 107
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSelect
        '
        Me.btnSelect.Location = New System.Drawing.Point(188, 252)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(111, 29)
        Me.btnSelect.TabIndex = 106
        Me.btnSelect.Text = "選択"
        Me.btnSelect.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.gridUnitList)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 7)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(412, 239)
        Me.GroupBox1.TabIndex = 105
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "検索されたネットワークユニット"
        '
        'frmUnitSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(428, 293)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUnitSearch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ユニット検索"
        CType(Me.gridUnitList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gridUnitList As System.Windows.Forms.DataGridView
    Friend WithEvents bwUDP As System.ComponentModel.BackgroundWorker
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Product As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SerialNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ip As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Mac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Version As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
