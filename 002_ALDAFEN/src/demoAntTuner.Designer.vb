<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class demoAntTuner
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnStopAntiCollision = New System.Windows.Forms.Button()
        Me.btnStartAntiCollision = New System.Windows.Forms.Button()
        Me.txtSig = New System.Windows.Forms.TextBox()
        Me.barStatus = New System.Windows.Forms.ProgressBar()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.SuspendLayout()
        '
        'btnStopAntiCollision
        '
        Me.btnStopAntiCollision.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnStopAntiCollision.Enabled = False
        Me.btnStopAntiCollision.Location = New System.Drawing.Point(87, 12)
        Me.btnStopAntiCollision.Name = "btnStopAntiCollision"
        Me.btnStopAntiCollision.Size = New System.Drawing.Size(75, 23)
        Me.btnStopAntiCollision.TabIndex = 112
        Me.btnStopAntiCollision.Text = "Stop"
        Me.btnStopAntiCollision.UseVisualStyleBackColor = True
        '
        'btnStartAntiCollision
        '
        Me.btnStartAntiCollision.Location = New System.Drawing.Point(6, 12)
        Me.btnStartAntiCollision.Name = "btnStartAntiCollision"
        Me.btnStartAntiCollision.Size = New System.Drawing.Size(75, 23)
        Me.btnStartAntiCollision.TabIndex = 111
        Me.btnStartAntiCollision.Text = "Start"
        Me.btnStartAntiCollision.UseVisualStyleBackColor = True
        '
        'txtSig
        '
        Me.txtSig.Font = New System.Drawing.Font("Arial Narrow", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSig.Location = New System.Drawing.Point(40, 67)
        Me.txtSig.Name = "txtSig"
        Me.txtSig.ReadOnly = True
        Me.txtSig.Size = New System.Drawing.Size(207, 118)
        Me.txtSig.TabIndex = 113
        Me.txtSig.TabStop = False
        Me.txtSig.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'barStatus
        '
        Me.barStatus.Location = New System.Drawing.Point(40, 191)
        Me.barStatus.Maximum = 25
        Me.barStatus.Name = "barStatus"
        Me.barStatus.Size = New System.Drawing.Size(207, 23)
        Me.barStatus.Step = 1
        Me.barStatus.TabIndex = 114
        '
        'demoAntTuner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 262)
        Me.Controls.Add(Me.barStatus)
        Me.Controls.Add(Me.txtSig)
        Me.Controls.Add(Me.btnStopAntiCollision)
        Me.Controls.Add(Me.btnStartAntiCollision)
        Me.Name = "demoAntTuner"
        Me.Text = "demoAntTuner"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnStopAntiCollision As System.Windows.Forms.Button
    Friend WithEvents btnStartAntiCollision As System.Windows.Forms.Button
    Friend WithEvents txtSig As System.Windows.Forms.TextBox
    Friend WithEvents barStatus As System.Windows.Forms.ProgressBar
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
End Class
