<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class demoIOL2100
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(demoIOL2100))
    Me.grpSetCh = New System.Windows.Forms.GroupBox()
    Me.btnSetCh = New System.Windows.Forms.Button()
    Me.rbSetCh_4 = New System.Windows.Forms.RadioButton()
    Me.rbSetCh_3 = New System.Windows.Forms.RadioButton()
    Me.rbSetCh_2 = New System.Windows.Forms.RadioButton()
    Me.rbSetCh_1 = New System.Windows.Forms.RadioButton()
    Me.lblMsg = New System.Windows.Forms.Label()
    Me.grpSetCh.SuspendLayout()
    Me.SuspendLayout()
    '
    'grpSetCh
    '
    Me.grpSetCh.Controls.Add(Me.btnSetCh)
    Me.grpSetCh.Controls.Add(Me.rbSetCh_4)
    Me.grpSetCh.Controls.Add(Me.rbSetCh_3)
    Me.grpSetCh.Controls.Add(Me.rbSetCh_2)
    Me.grpSetCh.Controls.Add(Me.rbSetCh_1)
    Me.grpSetCh.Location = New System.Drawing.Point(12, 12)
    Me.grpSetCh.Name = "grpSetCh"
    Me.grpSetCh.Size = New System.Drawing.Size(467, 63)
    Me.grpSetCh.TabIndex = 0
    Me.grpSetCh.TabStop = False
    Me.grpSetCh.Text = "CH切り替え"
    '
    'btnSetCh
    '
    Me.btnSetCh.Location = New System.Drawing.Point(328, 23)
    Me.btnSetCh.Name = "btnSetCh"
    Me.btnSetCh.Size = New System.Drawing.Size(111, 26)
    Me.btnSetCh.TabIndex = 1
    Me.btnSetCh.Text = "設定"
    Me.btnSetCh.UseVisualStyleBackColor = True
    '
    'rbSetCh_4
    '
    Me.rbSetCh_4.AutoSize = True
    Me.rbSetCh_4.Location = New System.Drawing.Point(230, 28)
    Me.rbSetCh_4.Name = "rbSetCh_4"
    Me.rbSetCh_4.Size = New System.Drawing.Size(49, 17)
    Me.rbSetCh_4.TabIndex = 0
    Me.rbSetCh_4.Text = "CH4"
    Me.rbSetCh_4.UseVisualStyleBackColor = True
    '
    'rbSetCh_3
    '
    Me.rbSetCh_3.AutoSize = True
    Me.rbSetCh_3.Location = New System.Drawing.Point(160, 28)
    Me.rbSetCh_3.Name = "rbSetCh_3"
    Me.rbSetCh_3.Size = New System.Drawing.Size(49, 17)
    Me.rbSetCh_3.TabIndex = 0
    Me.rbSetCh_3.Text = "CH3"
    Me.rbSetCh_3.UseVisualStyleBackColor = True
    '
    'rbSetCh_2
    '
    Me.rbSetCh_2.AutoSize = True
    Me.rbSetCh_2.Location = New System.Drawing.Point(90, 28)
    Me.rbSetCh_2.Name = "rbSetCh_2"
    Me.rbSetCh_2.Size = New System.Drawing.Size(49, 17)
    Me.rbSetCh_2.TabIndex = 0
    Me.rbSetCh_2.Text = "CH2"
    Me.rbSetCh_2.UseVisualStyleBackColor = True
    '
    'rbSetCh_1
    '
    Me.rbSetCh_1.AutoSize = True
    Me.rbSetCh_1.Checked = True
    Me.rbSetCh_1.Location = New System.Drawing.Point(20, 28)
    Me.rbSetCh_1.Name = "rbSetCh_1"
    Me.rbSetCh_1.Size = New System.Drawing.Size(49, 17)
    Me.rbSetCh_1.TabIndex = 0
    Me.rbSetCh_1.TabStop = True
    Me.rbSetCh_1.Text = "CH1"
    Me.rbSetCh_1.UseVisualStyleBackColor = True
    '
    'lblMsg
    '
    Me.lblMsg.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.lblMsg.ForeColor = System.Drawing.Color.Blue
    Me.lblMsg.Location = New System.Drawing.Point(0, 94)
    Me.lblMsg.Name = "lblMsg"
    Me.lblMsg.Padding = New System.Windows.Forms.Padding(1)
    Me.lblMsg.Size = New System.Drawing.Size(504, 18)
    Me.lblMsg.TabIndex = 1
    Me.lblMsg.Text = "メッセージ"
    Me.lblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'demoIOL2100
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(504, 112)
    Me.Controls.Add(Me.lblMsg)
    Me.Controls.Add(Me.grpSetCh)
    Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "demoIOL2100"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "IOL2100専用"
    Me.grpSetCh.ResumeLayout(False)
    Me.grpSetCh.PerformLayout()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents grpSetCh As System.Windows.Forms.GroupBox
  Friend WithEvents btnSetCh As System.Windows.Forms.Button
  Friend WithEvents rbSetCh_4 As System.Windows.Forms.RadioButton
  Friend WithEvents rbSetCh_3 As System.Windows.Forms.RadioButton
  Friend WithEvents rbSetCh_2 As System.Windows.Forms.RadioButton
  Friend WithEvents rbSetCh_1 As Windows.Forms.RadioButton
  Friend WithEvents lblMsg As Windows.Forms.Label
End Class
