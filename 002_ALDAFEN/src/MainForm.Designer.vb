<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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
        Me.components = New System.ComponentModel.Container()
        Me.tmrLog = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFlowMode = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDemo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDemoKeyIF = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDemoDoorLock = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDemoFeliCaLiteS = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDemoMPX2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDemoMPX = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDemoAntiCollision2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDemoAntiCollision = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDemo15693ReadWriteTest = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDemoInventoryRead = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDemoISO15693 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDemoAntTuner = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDemoIOL2100 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDemoTypeB = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDemoScanWay = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDemoFeliCaSAM = New System.Windows.Forms.ToolStripMenuItem()
        Me.grpConnect = New System.Windows.Forms.GroupBox()
        Me.rbtnSerial = New System.Windows.Forms.RadioButton()
        Me.rbtnTCP = New System.Windows.Forms.RadioButton()
        Me.lblComPort = New System.Windows.Forms.Label()
        Me.cmbComPort = New System.Windows.Forms.ComboBox()
        Me.lblBaudRate = New System.Windows.Forms.Label()
        Me.cmbBaudRate = New System.Windows.Forms.ComboBox()
        Me.lblIPAddress = New System.Windows.Forms.Label()
        Me.txtIPAddress = New System.Windows.Forms.TextBox()
        Me.btnUnitSearch = New System.Windows.Forms.Button()
        Me.lblPort = New System.Windows.Forms.Label()
        Me.numPort = New System.Windows.Forms.NumericUpDown()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.grpSetting = New System.Windows.Forms.GroupBox()
        Me.lblUnitAddress = New System.Windows.Forms.Label()
        cmbUnitAddress = New System.Windows.Forms.ComboBox()
        Me.lblLogType = New System.Windows.Forms.Label()
        Me.cmbLogType = New System.Windows.Forms.ComboBox()
        Me.rbtnCmdSDMRFControlNormal = New System.Windows.Forms.RadioButton()
        Me.rbtnCmdSDMRFControlContinue = New System.Windows.Forms.RadioButton()
        Me.lstLog = New System.Windows.Forms.ListBox()
        Me.btnLogClear = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tstModel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tstVersion = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1.SuspendLayout()
        Me.grpConnect.SuspendLayout()
        CType(Me.numPort, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSetting.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuDemo})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(584, 24)
        Me.MenuStrip1.TabIndex = 0
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFlowMode, Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Text = "ファイル(&F)"
        '
        'mnuFlowMode
        '
        Me.mnuFlowMode.CheckOnClick = True
        Me.mnuFlowMode.Name = "mnuFlowMode"
        Me.mnuFlowMode.Text = "フローモードを使用"
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Text = "終了(&X)"
        '
        'mnuDemo
        '
        Me.mnuDemo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDemoAntTuner, Me.mnuDemoIOL2100, Me.mnuDemoTypeB, Me.mnuDemoScanWay, Me.mnuDemoFeliCaSAM, Me.mnuDemoISO15693, Me.mnuDemoInventoryRead, Me.mnuDemo15693ReadWriteTest, Me.mnuDemoAntiCollision, Me.mnuDemoAntiCollision2, Me.mnuDemoMPX, Me.mnuDemoMPX2, Me.mnuDemoFeliCaLiteS, Me.mnuDemoDoorLock, Me.mnuDemoKeyIF})
        Me.mnuDemo.Name = "mnuDemo"
        Me.mnuDemo.Text = "デモ(&D)"
        '
        'mnuDemoAntTuner
        '
        Me.mnuDemoAntTuner.Name = "mnuDemoAntTuner"
        Me.mnuDemoAntTuner.Text = "アンテナチューナー"
        '
        'mnuDemoIOL2100
        '
        Me.mnuDemoIOL2100.Name = "mnuDemoIOL2100"
        Me.mnuDemoIOL2100.Text = "IOL2100 外部チャネル切替"
        '
        'mnuDemoTypeB
        '
        Me.mnuDemoTypeB.Name = "mnuDemoTypeB"
        Me.mnuDemoTypeB.Text = "Type B (運転免許証)"
        '
        'mnuDemoScanWay
        '
        Me.mnuDemoScanWay.Name = "mnuDemoScanWay"
        Me.mnuDemoScanWay.Text = "通過方向検知 (ScanWay)"
        '
        'mnuDemoFeliCaSAM
        '
        Me.mnuDemoFeliCaSAM.Name = "mnuDemoFeliCaSAM"
        Me.mnuDemoFeliCaSAM.Text = "FeliCa SAM"
        '
        'mnuDemoISO15693
        '
        Me.mnuDemoISO15693.Name = "mnuDemoISO15693"
        Me.mnuDemoISO15693.Text = "ISO15693 読み書き"
        '
        'mnuDemoInventoryRead
        '
        Me.mnuDemoInventoryRead.Name = "mnuDemoInventoryRead"
        Me.mnuDemoInventoryRead.Text = "インベントリーリード"
        '
        'mnuDemo15693ReadWriteTest
        '
        Me.mnuDemo15693ReadWriteTest.Name = "mnuDemo15693ReadWriteTest"
        Me.mnuDemo15693ReadWriteTest.Text = "ISO15693 ブロック読み書きテスト"
        '
        'mnuDemoAntiCollision
        '
        Me.mnuDemoAntiCollision.Name = "mnuDemoAntiCollision"
        Me.mnuDemoAntiCollision.Text = "アンチコリジョン"
        '
        'mnuDemoAntiCollision2
        '
        Me.mnuDemoAntiCollision2.Name = "mnuDemoAntiCollision2"
        Me.mnuDemoAntiCollision2.Text = "アンチコリジョン (16ch・即時通知)"
        '
        'mnuDemoMPX
        '
        Me.mnuDemoMPX.Name = "mnuDemoMPX"
        Me.mnuDemoMPX.Text = "スピードマルチプレクサ"
        '
        'mnuDemoMPX2
        '
        Me.mnuDemoMPX2.Name = "mnuDemoMPX2"
        Me.mnuDemoMPX2.Text = "マルチプレクサ インベントリ"
        '
        'mnuDemoFeliCaLiteS
        '
        Me.mnuDemoFeliCaLiteS.Name = "mnuDemoFeliCaLiteS"
        Me.mnuDemoFeliCaLiteS.Text = "FeliCa Lite-S"
        '
        'mnuDemoDoorLock
        '
        Me.mnuDemoDoorLock.Name = "mnuDemoDoorLock"
        Me.mnuDemoDoorLock.Text = "電気錠 (ASI4000NET)"
        '
        'mnuDemoKeyIF
        '
        Me.mnuDemoKeyIF.Name = "mnuDemoKeyIF"
        Me.mnuDemoKeyIF.Text = "キーボードエミュレーター"
        '
        'grpConnect
        '
        Me.grpConnect.Controls.Add(Me.rbtnSerial)
        Me.grpConnect.Controls.Add(Me.rbtnTCP)
        Me.grpConnect.Controls.Add(Me.lblComPort)
        Me.grpConnect.Controls.Add(Me.cmbComPort)
        Me.grpConnect.Controls.Add(Me.lblBaudRate)
        Me.grpConnect.Controls.Add(Me.cmbBaudRate)
        Me.grpConnect.Controls.Add(Me.lblIPAddress)
        Me.grpConnect.Controls.Add(Me.txtIPAddress)
        Me.grpConnect.Controls.Add(Me.btnUnitSearch)
        Me.grpConnect.Controls.Add(Me.lblPort)
        Me.grpConnect.Controls.Add(Me.numPort)
        Me.grpConnect.Controls.Add(Me.btnOpen)
        Me.grpConnect.Controls.Add(Me.btnClose)
        Me.grpConnect.Location = New System.Drawing.Point(12, 27)
        Me.grpConnect.Name = "grpConnect"
        Me.grpConnect.Size = New System.Drawing.Size(560, 80)
        Me.grpConnect.TabIndex = 1
        Me.grpConnect.TabStop = False
        Me.grpConnect.Text = "接続"
        '
        'rbtnSerial
        '
        Me.rbtnSerial.AutoSize = True
        Me.rbtnSerial.Checked = True
        Me.rbtnSerial.Location = New System.Drawing.Point(10, 20)
        Me.rbtnSerial.Name = "rbtnSerial"
        Me.rbtnSerial.Size = New System.Drawing.Size(60, 16)
        Me.rbtnSerial.TabIndex = 0
        Me.rbtnSerial.TabStop = True
        Me.rbtnSerial.Text = "シリアル"
        '
        'rbtnTCP
        '
        Me.rbtnTCP.AutoSize = True
        Me.rbtnTCP.Location = New System.Drawing.Point(10, 48)
        Me.rbtnTCP.Name = "rbtnTCP"
        Me.rbtnTCP.Size = New System.Drawing.Size(60, 16)
        Me.rbtnTCP.TabIndex = 5
        Me.rbtnTCP.Text = "TCP"
        '
        'lblComPort
        '
        Me.lblComPort.AutoSize = True
        Me.lblComPort.Location = New System.Drawing.Point(80, 22)
        Me.lblComPort.Name = "lblComPort"
        Me.lblComPort.Text = "ポート"
        '
        'cmbComPort
        '
        Me.cmbComPort.Location = New System.Drawing.Point(140, 18)
        Me.cmbComPort.Name = "cmbComPort"
        Me.cmbComPort.Size = New System.Drawing.Size(130, 20)
        Me.cmbComPort.TabIndex = 1
        '
        'lblBaudRate
        '
        Me.lblBaudRate.AutoSize = True
        Me.lblBaudRate.Location = New System.Drawing.Point(280, 22)
        Me.lblBaudRate.Name = "lblBaudRate"
        Me.lblBaudRate.Text = "ボーレート"
        '
        'cmbBaudRate
        '
        Me.cmbBaudRate.Items.AddRange(New Object() {"9600", "19200", "38400", "57600", "115200"})
        Me.cmbBaudRate.Location = New System.Drawing.Point(345, 18)
        Me.cmbBaudRate.Name = "cmbBaudRate"
        Me.cmbBaudRate.Size = New System.Drawing.Size(80, 20)
        Me.cmbBaudRate.TabIndex = 2
        Me.cmbBaudRate.Text = "38400"
        '
        'lblIPAddress
        '
        Me.lblIPAddress.AutoSize = True
        Me.lblIPAddress.Location = New System.Drawing.Point(80, 50)
        Me.lblIPAddress.Name = "lblIPAddress"
        Me.lblIPAddress.Text = "IPアドレス"
        '
        'txtIPAddress
        '
        Me.txtIPAddress.Location = New System.Drawing.Point(140, 46)
        Me.txtIPAddress.Name = "txtIPAddress"
        Me.txtIPAddress.Size = New System.Drawing.Size(96, 19)
        Me.txtIPAddress.TabIndex = 6
        '
        'btnUnitSearch
        '
        Me.btnUnitSearch.Location = New System.Drawing.Point(238, 44)
        Me.btnUnitSearch.Name = "btnUnitSearch"
        Me.btnUnitSearch.Size = New System.Drawing.Size(36, 23)
        Me.btnUnitSearch.TabIndex = 8
        Me.btnUnitSearch.Text = "検索"
        Me.btnUnitSearch.UseVisualStyleBackColor = True
        '
        'lblPort
        '
        Me.lblPort.AutoSize = True
        Me.lblPort.Location = New System.Drawing.Point(280, 50)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Text = "ポート番号"
        '
        'numPort
        '
        Me.numPort.Location = New System.Drawing.Point(345, 46)
        Me.numPort.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.numPort.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numPort.Name = "numPort"
        Me.numPort.Size = New System.Drawing.Size(80, 19)
        Me.numPort.TabIndex = 7
        Me.numPort.Value = New Decimal(New Integer() {4001, 0, 0, 0})
        '
        'btnOpen
        '
        Me.btnOpen.Location = New System.Drawing.Point(440, 16)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(100, 23)
        Me.btnOpen.TabIndex = 3
        Me.btnOpen.Text = "接続"
        Me.btnOpen.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Enabled = False
        Me.btnClose.Location = New System.Drawing.Point(440, 44)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(100, 23)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "切断"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'grpSetting
        '
        Me.grpSetting.Controls.Add(Me.lblUnitAddress)
        Me.grpSetting.Controls.Add(cmbUnitAddress)
        Me.grpSetting.Controls.Add(Me.lblLogType)
        Me.grpSetting.Controls.Add(Me.cmbLogType)
        Me.grpSetting.Controls.Add(Me.rbtnCmdSDMRFControlNormal)
        Me.grpSetting.Controls.Add(Me.rbtnCmdSDMRFControlContinue)
        Me.grpSetting.Location = New System.Drawing.Point(12, 113)
        Me.grpSetting.Name = "grpSetting"
        Me.grpSetting.Size = New System.Drawing.Size(560, 50)
        Me.grpSetting.TabIndex = 2
        Me.grpSetting.TabStop = False
        Me.grpSetting.Text = "設定"
        '
        'lblUnitAddress
        '
        Me.lblUnitAddress.AutoSize = True
        Me.lblUnitAddress.Location = New System.Drawing.Point(10, 22)
        Me.lblUnitAddress.Name = "lblUnitAddress"
        Me.lblUnitAddress.Text = "ユニットアドレス"
        '
        'cmbUnitAddress
        '
        cmbUnitAddress.Items.AddRange(New Object() {"0", "1", "2", "3", "128"})
        cmbUnitAddress.Location = New System.Drawing.Point(100, 18)
        cmbUnitAddress.Name = "cmbUnitAddress"
        cmbUnitAddress.Size = New System.Drawing.Size(60, 20)
        cmbUnitAddress.TabIndex = 0
        cmbUnitAddress.Text = "0"
        '
        'lblLogType
        '
        Me.lblLogType.AutoSize = True
        Me.lblLogType.Location = New System.Drawing.Point(175, 22)
        Me.lblLogType.Name = "lblLogType"
        Me.lblLogType.Text = "ログ種別"
        '
        'cmbLogType
        '
        Me.cmbLogType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLogType.Items.AddRange(New Object() {"なし", "標準"})
        Me.cmbLogType.Location = New System.Drawing.Point(230, 18)
        Me.cmbLogType.Name = "cmbLogType"
        Me.cmbLogType.Size = New System.Drawing.Size(80, 20)
        Me.cmbLogType.TabIndex = 1
        '
        'rbtnCmdSDMRFControlNormal
        '
        Me.rbtnCmdSDMRFControlNormal.AutoSize = True
        Me.rbtnCmdSDMRFControlNormal.Checked = True
        Me.rbtnCmdSDMRFControlNormal.Location = New System.Drawing.Point(330, 20)
        Me.rbtnCmdSDMRFControlNormal.Name = "rbtnCmdSDMRFControlNormal"
        Me.rbtnCmdSDMRFControlNormal.Size = New System.Drawing.Size(90, 16)
        Me.rbtnCmdSDMRFControlNormal.TabIndex = 2
        Me.rbtnCmdSDMRFControlNormal.TabStop = True
        Me.rbtnCmdSDMRFControlNormal.Text = "RF 通常"
        '
        'rbtnCmdSDMRFControlContinue
        '
        Me.rbtnCmdSDMRFControlContinue.AutoSize = True
        Me.rbtnCmdSDMRFControlContinue.Location = New System.Drawing.Point(430, 20)
        Me.rbtnCmdSDMRFControlContinue.Name = "rbtnCmdSDMRFControlContinue"
        Me.rbtnCmdSDMRFControlContinue.Size = New System.Drawing.Size(90, 16)
        Me.rbtnCmdSDMRFControlContinue.TabIndex = 3
        Me.rbtnCmdSDMRFControlContinue.Text = "RF 連続"
        '
        'lstLog
        '
        Me.lstLog.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstLog.Font = New System.Drawing.Font("Monospace", 9.0!)
        Me.lstLog.HorizontalScrollbar = True
        Me.lstLog.IntegralHeight = False
        Me.lstLog.Location = New System.Drawing.Point(12, 169)
        Me.lstLog.Name = "lstLog"
        Me.lstLog.Size = New System.Drawing.Size(560, 240)
        Me.lstLog.TabIndex = 3
        '
        'btnLogClear
        '
        Me.btnLogClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLogClear.Location = New System.Drawing.Point(472, 415)
        Me.btnLogClear.Name = "btnLogClear"
        Me.btnLogClear.Size = New System.Drawing.Size(100, 23)
        Me.btnLogClear.TabIndex = 4
        Me.btnLogClear.Text = "ログクリア"
        Me.btnLogClear.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tstModel, Me.tstVersion})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 444)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(584, 22)
        Me.StatusStrip1.TabIndex = 5
        '
        'tstModel
        '
        Me.tstModel.Name = "tstModel"
        Me.tstModel.Text = "未接続"
        '
        'tstVersion
        '
        Me.tstVersion.Name = "tstVersion"
        '
        'tmrLog
        '
        Me.tmrLog.Enabled = True
        Me.tmrLog.Interval = 100
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 466)
        Me.Controls.Add(Me.grpConnect)
        Me.Controls.Add(Me.grpSetting)
        Me.Controls.Add(Me.lstLog)
        Me.Controls.Add(Me.btnLogClear)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ALDAFEN"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.grpConnect.ResumeLayout(False)
        Me.grpConnect.PerformLayout()
        CType(Me.numPort, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSetting.ResumeLayout(False)
        Me.grpSetting.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFlowMode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDemo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDemoKeyIF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDemoDoorLock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDemoFeliCaLiteS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDemoMPX2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDemoMPX As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDemoAntiCollision2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDemoAntiCollision As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDemo15693ReadWriteTest As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDemoInventoryRead As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDemoISO15693 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDemoAntTuner As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDemoIOL2100 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDemoTypeB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDemoScanWay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDemoFeliCaSAM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grpConnect As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnSerial As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnTCP As System.Windows.Forms.RadioButton
    Friend WithEvents lblComPort As System.Windows.Forms.Label
    Friend WithEvents cmbComPort As System.Windows.Forms.ComboBox
    Friend WithEvents lblBaudRate As System.Windows.Forms.Label
    Friend WithEvents cmbBaudRate As System.Windows.Forms.ComboBox
    Friend WithEvents lblIPAddress As System.Windows.Forms.Label
    Friend WithEvents txtIPAddress As System.Windows.Forms.TextBox
    Friend WithEvents btnUnitSearch As System.Windows.Forms.Button
    Friend WithEvents lblPort As System.Windows.Forms.Label
    Friend WithEvents numPort As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents grpSetting As System.Windows.Forms.GroupBox
    Friend WithEvents lblUnitAddress As System.Windows.Forms.Label
    ' Shared: the screens' worker threads read it, and there it must be this window's control.
    Friend Shared WithEvents cmbUnitAddress As System.Windows.Forms.ComboBox
    Friend WithEvents lblLogType As System.Windows.Forms.Label
    Friend WithEvents cmbLogType As System.Windows.Forms.ComboBox
    Friend WithEvents rbtnCmdSDMRFControlNormal As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnCmdSDMRFControlContinue As System.Windows.Forms.RadioButton
    Friend WithEvents lstLog As System.Windows.Forms.ListBox
    Friend WithEvents btnLogClear As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tstModel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tstVersion As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tmrLog As System.Windows.Forms.Timer
End Class
