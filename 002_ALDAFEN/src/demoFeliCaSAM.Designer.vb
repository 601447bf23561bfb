Partial Class demoFeliCaSAM
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(demoFeliCaSAM))
        Me.tab5000SCmd = New System.Windows.Forms.TabControl()
        Me.tabp5000SAuthentication = New System.Windows.Forms.TabPage()
        Me.btn5000SFeliCaAuthentication = New System.Windows.Forms.Button()
        Me.tab5000SAuthentication = New System.Windows.Forms.TabControl()
        Me.tabp5000SAuthDES = New System.Windows.Forms.TabPage()
        Me.btn5000SDesGenerateGskUsk = New System.Windows.Forms.Button()
        Me.grbDesGskUsk = New System.Windows.Forms.GroupBox()
        Me.txt5000SDesGsk = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txt5000SDesUsk = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.grbDesNodeKey = New System.Windows.Forms.GroupBox()
        Me.num5000SDesServiceKeyNum = New System.Windows.Forms.NumericUpDown()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.num5000SDesAreaKeyNum = New System.Windows.Forms.NumericUpDown()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txt5000SDesSystemKey = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txt5000SDesAreaKey = New System.Windows.Forms.TextBox()
        Me.lst5000SDesAreaKey = New System.Windows.Forms.ListBox()
        Me.btn5000SDesServiceKeyRemove = New System.Windows.Forms.Button()
        Me.btn5000SDesAreaKeyAdd = New System.Windows.Forms.Button()
        Me.btn5000SDesServiceKeyAdd = New System.Windows.Forms.Button()
        Me.btn5000SDesAreaKeyRemove = New System.Windows.Forms.Button()
        Me.lst5000SDesServiceKey = New System.Windows.Forms.ListBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txt5000SDesServiceKey = New System.Windows.Forms.TextBox()
        Me.btn5000SDesServiceCodeRemove = New System.Windows.Forms.Button()
        Me.btn5000SDesServiceCodeAdd = New System.Windows.Forms.Button()
        Me.lst5000SDesServiceCode = New System.Windows.Forms.ListBox()
        Me.txt5000SDesServiceCode = New System.Windows.Forms.TextBox()
        Me.txt5000SDesAreaCode = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.num5000SDesServiceNum = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.btn5000SDesAreaCodeRemove = New System.Windows.Forms.Button()
        Me.btn5000SDesAreaCodeAdd = New System.Windows.Forms.Button()
        Me.lst5000SDesAreaCode = New System.Windows.Forms.ListBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.num5000SDesAreaNum = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.rad5000SDesGskUsk = New System.Windows.Forms.RadioButton()
        Me.rad5000SDesNodeKey = New System.Windows.Forms.RadioButton()
        Me.tabp5000SAuthAES = New System.Windows.Forms.TabPage()
        Me.btn5000SDesGenerateGk = New System.Windows.Forms.Button()
        Me.grbAesGk = New System.Windows.Forms.GroupBox()
        Me.txt5000SAesGk = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txt5000SAesDiversificationCode = New System.Windows.Forms.TextBox()
        Me.grbAesNodeKey = New System.Windows.Forms.GroupBox()
        Me.num5000SAesServiceKeyNum = New System.Windows.Forms.NumericUpDown()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.btn5000SAesServiceKeyRemove = New System.Windows.Forms.Button()
        Me.btn5000SAesServiceKeyAdd = New System.Windows.Forms.Button()
        Me.lst5000SAesServiceKey = New System.Windows.Forms.ListBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txt5000SAesServiceKey = New System.Windows.Forms.TextBox()
        Me.btn5000SAesServiceCodeRemove = New System.Windows.Forms.Button()
        Me.btn5000SAesServiceCodeAdd = New System.Windows.Forms.Button()
        Me.lst5000SAesServiceCode = New System.Windows.Forms.ListBox()
        Me.txt5000SAesServiceCode = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.num5000SAesServiceNum = New System.Windows.Forms.NumericUpDown()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.rad5000SAesGk = New System.Windows.Forms.RadioButton()
        Me.rad5000SAesNodeKey = New System.Windows.Forms.RadioButton()
        Me.tabp5000SAuthDESRegKey = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.txt5000SAuthRwsamDesUskCode = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.txt5000SAuthRwsamDesUskVer = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.txt5000SAuthRwsamDesGskCode = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.txt5000SAuthRwsamDesGskVer = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.listv5000SAuthRwsamDesNodeService = New System.Windows.Forms.ListView()
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.listv5000SAuthRwsamDesNodeArea = New System.Windows.Forms.ListView()
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btn5000SAuthRwsamDesNodeServiceRemove = New System.Windows.Forms.Button()
        Me.btn5000SAuthRwsamDesNodeServiceAdd = New System.Windows.Forms.Button()
        Me.btn5000SAuthRwsamDesNodeAreaRemove = New System.Windows.Forms.Button()
        Me.btn5000SAuthRwsamDesNodeAreaAdd = New System.Windows.Forms.Button()
        Me.txt5000SAuthRwsamDesNodeServiceKeyVer = New System.Windows.Forms.TextBox()
        Me.txt5000SAuthRwsamDesNodeServiceCode = New System.Windows.Forms.TextBox()
        Me.txt5000SAuthRwsamDesNodeAreaKeyVer = New System.Windows.Forms.TextBox()
        Me.txt5000SAuthRwsamDesNodeAreaCode = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt5000SAuthRwsamDesNodeSysKeyVer = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.num5000SAuthRwsamDesNodeServiceCnt = New System.Windows.Forms.NumericUpDown()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.num5000SAuthRwsamDesNodeAreaCnt = New System.Windows.Forms.NumericUpDown()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.txt5000SAuthRwsamDesSysCode = New System.Windows.Forms.TextBox()
        Me.rad5000SAuthRwsamDesSelRwsam = New System.Windows.Forms.RadioButton()
        Me.rad5000SAuthRwsamDesSelRam = New System.Windows.Forms.RadioButton()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.cmb5000SAuthRwsamDesKeyType = New System.Windows.Forms.ComboBox()
        Me.tabp5000SAuthAESRegKey = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.txt5000SAuthRwsamAesDivCode = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.txt5000SAuthRwsamAesDivCodeId = New System.Windows.Forms.TextBox()
        Me.txt5000SAuthRwsamAesDivSourceId = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt5000SAuthRwsamAesGkCode = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txt5000SAuthRwsamAesGkVer = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.listv5000SAuthRwsamAesNodeService = New System.Windows.Forms.ListView()
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btn5000SAuthRwsamAesNodeServiceRemove = New System.Windows.Forms.Button()
        Me.btn5000SAuthRwsamAesNodeServiceAdd = New System.Windows.Forms.Button()
        Me.txt5000SAuthRwsamAesNodeServiceKeyVer = New System.Windows.Forms.TextBox()
        Me.txt5000SAuthRwsamAesNodeServiceCode = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.num5000SAuthRwsamAesNodeServiceCnt = New System.Windows.Forms.NumericUpDown()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt5000SAuthRwsamAesSysCode = New System.Windows.Forms.TextBox()
        Me.rad5000SAuthRwsamAesSelRwsam = New System.Windows.Forms.RadioButton()
        Me.rad5000SAuthRwsamAesSelRam = New System.Windows.Forms.RadioButton()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.cmb5000SAuthRwsamAesKeyType = New System.Windows.Forms.ComboBox()
        Me.tabp5000SReadWriteWithEnc = New System.Windows.Forms.TabPage()
        Me.btn5000SFeliCaWriteWithEnc = New System.Windows.Forms.Button()
        Me.btn5000SWriteWithEncBlockDataAdd = New System.Windows.Forms.Button()
        Me.btn5000SFeliCaReadWithEnc = New System.Windows.Forms.Button()
        Me.txt5000SWriteWithEncBlockData = New System.Windows.Forms.MaskedTextBox()
        Me.lst5000SWriteWithEncBlockData = New System.Windows.Forms.ListBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.btn5000SWriteWithEncBlockDataRemove = New System.Windows.Forms.Button()
        Me.btn5000SReadWithEncBlockDataCopyToWrite = New System.Windows.Forms.Button()
        Me.lst5000SReadWithEncBlockData = New System.Windows.Forms.ListBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.btn5000SRwWithEncBlockListRemove = New System.Windows.Forms.Button()
        Me.btn5000SRwWithEncBlockListAdd = New System.Windows.Forms.Button()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.lst5000SRwWithEncBlockList = New System.Windows.Forms.ListBox()
        Me.num5000SRwWithEncBlockNum = New System.Windows.Forms.NumericUpDown()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.num5000SRwWithEncServiceCodeOrder = New System.Windows.Forms.NumericUpDown()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txt5000SRwWithEncAccessMode = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.num5000SRwWithEncBlockElemCnt = New System.Windows.Forms.NumericUpDown()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.tabp5000SLiteS = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.rad5000SLiteSWriteMacDisable = New System.Windows.Forms.RadioButton()
        Me.rad5000SLiteSWriteMacEnable = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rad5000SLiteSReadMacDisable = New System.Windows.Forms.RadioButton()
        Me.rad5000SLiteSReadMacEnable = New System.Windows.Forms.RadioButton()
        Me.num5000SLiteSReadBlockCnt = New System.Windows.Forms.NumericUpDown()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.num5000SLiteSReadBlockNo4 = New System.Windows.Forms.NumericUpDown()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.num5000SLiteSReadBlockNo3 = New System.Windows.Forms.NumericUpDown()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.num5000SLiteSReadBlockNo2 = New System.Windows.Forms.NumericUpDown()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.num5000SLiteSReadBlockNo1 = New System.Windows.Forms.NumericUpDown()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.num5000SLiteSWriteBlockNo = New System.Windows.Forms.NumericUpDown()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.txt5000SLiteSWriteBlockData = New System.Windows.Forms.MaskedTextBox()
        Me.lst5000SLiteSReadBlockData = New System.Windows.Forms.ListBox()
        Me.btn5000SLiteSWrite = New System.Windows.Forms.Button()
        Me.btn5000SLiteSRead = New System.Windows.Forms.Button()
        Me.tab5000SLiteSAuth = New System.Windows.Forms.TabControl()
        Me.tabp5000SLiteSAuth = New System.Windows.Forms.TabPage()
        Me.txt5000SLiteSAuthCardKey = New System.Windows.Forms.TextBox()
        Me.btn5000SLiteSAuth = New System.Windows.Forms.Button()
        Me.txt5000SLiteSServiceCode = New System.Windows.Forms.TextBox()
        Me.rad5000SLiteSInternalAuth = New System.Windows.Forms.RadioButton()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.rad5000SLiteSExternalAuth = New System.Windows.Forms.RadioButton()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.tabp5000SLiteSAuthRegKey = New System.Windows.Forms.TabPage()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.rad5000SLiteSRegKeyStorageSelRwsam = New System.Windows.Forms.RadioButton()
        Me.rad5000SLiteSRegKeyStorageSelRam = New System.Windows.Forms.RadioButton()
        Me.btn5000SLiteSAuthRegKey = New System.Windows.Forms.Button()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.rad5000SLiteSRegKeySelCardKey = New System.Windows.Forms.RadioButton()
        Me.rad5000SLiteSRegKeySelMasterKey = New System.Windows.Forms.RadioButton()
        Me.rad5000SLiteSRegKeyInternalAuth = New System.Windows.Forms.RadioButton()
        Me.txt5000SLiteSRegKeyVer = New System.Windows.Forms.TextBox()
        Me.rad5000SLiteSRegKeyExternalAuth = New System.Windows.Forms.RadioButton()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.txt5000SLiteSRegKeyId = New System.Windows.Forms.TextBox()
        Me.tapb5000SKeyRegister = New System.Windows.Forms.TabPage()
        Me.listv5000SRegisteredKeyInfo = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label45 = New System.Windows.Forms.Label()
        Me.btn5000SKeyGet = New System.Windows.Forms.Button()
        Me.grb5000SKeyRegDegenerateKey = New System.Windows.Forms.GroupBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.txt5000SKeyRegDegenerateKeySysCode = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.txt5000SKeyRegDegenerateKeyKeyCode = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txt5000SKeyRegDegenerateKeyKeyVer = New System.Windows.Forms.TextBox()
        Me.num5000SKeyRegDegenerateKeyNodeCnt = New System.Windows.Forms.NumericUpDown()
        Me.txt5000SKeyRegDegenerateKeyNodeCode = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.btn5000SKeyRegDegenerateKeyNodeCodeRemove = New System.Windows.Forms.Button()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.btn5000SKeyRegDegenerateKeyNodeCodeAdd = New System.Windows.Forms.Button()
        Me.lst5000SKeyRegDegenerateKeyNodeCode = New System.Windows.Forms.ListBox()
        Me.grb5000SKeyRegDivCode = New System.Windows.Forms.GroupBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.txt5000SKeyRegDivCodeSysCode = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.txt5000SKeyRegDivCodeCodeId = New System.Windows.Forms.TextBox()
        Me.grb5000SKeyRegLiteSKey = New System.Windows.Forms.GroupBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txt5000SKeyRegLiteSKeySvcCode = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txt5000SKeyRegLiteSKeyKeyId = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txt5000SKeyRegLiteSKeyKeyVer = New System.Windows.Forms.TextBox()
        Me.grb5000SKeyRegNodeKey = New System.Windows.Forms.GroupBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txt5000SKeyRegNodeKeySysCode = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txt5000SKeyRegNodeKeyNodeCode = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txt5000SKeyRegNodeKeyKeyVer = New System.Windows.Forms.TextBox()
        Me.txt5000SKeyRegKey = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.btn5000SKeyDelete = New System.Windows.Forms.Button()
        Me.btn5000SKeyRegister = New System.Windows.Forms.Button()
        Me.rad5000SKeyRegRwsam = New System.Windows.Forms.RadioButton()
        Me.rad5000SKeyRegRam = New System.Windows.Forms.RadioButton()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.cmb5000SKeyRegKeyType = New System.Windows.Forms.ComboBox()
        Me.btn5000SSetAdmin = New System.Windows.Forms.Button()
        Me.btn5000SSetNormal = New System.Windows.Forms.Button()
        Me.grbMultiPolling = New System.Windows.Forms.GroupBox()
        Me.txt5000SIDt = New System.Windows.Forms.TextBox()
        Me.txt5000SPMm = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txt5000SPMi = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.num5000STimeout = New System.Windows.Forms.NumericUpDown()
        Me.btn5000SRelease = New System.Windows.Forms.Button()
        Me.txt5000SIDi = New System.Windows.Forms.TextBox()
        Me.num5000SSystemCode = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btn5000SMultiPolling = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt5000SIDm = New System.Windows.Forms.TextBox()
        Me.tab5000SCmd.SuspendLayout()
        Me.tabp5000SAuthentication.SuspendLayout()
        Me.tab5000SAuthentication.SuspendLayout()
        Me.tabp5000SAuthDES.SuspendLayout()
        Me.grbDesGskUsk.SuspendLayout()
        Me.grbDesNodeKey.SuspendLayout()
        CType(Me.num5000SDesServiceKeyNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num5000SDesAreaKeyNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num5000SDesServiceNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num5000SDesAreaNum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabp5000SAuthAES.SuspendLayout()
        Me.grbAesGk.SuspendLayout()
        Me.grbAesNodeKey.SuspendLayout()
        CType(Me.num5000SAesServiceKeyNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num5000SAesServiceNum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabp5000SAuthDESRegKey.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.num5000SAuthRwsamDesNodeServiceCnt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num5000SAuthRwsamDesNodeAreaCnt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabp5000SAuthAESRegKey.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.num5000SAuthRwsamAesNodeServiceCnt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabp5000SReadWriteWithEnc.SuspendLayout()
        CType(Me.num5000SRwWithEncBlockNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num5000SRwWithEncServiceCodeOrder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num5000SRwWithEncBlockElemCnt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabp5000SLiteS.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.num5000SLiteSReadBlockCnt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num5000SLiteSReadBlockNo4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num5000SLiteSReadBlockNo3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num5000SLiteSReadBlockNo2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num5000SLiteSReadBlockNo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num5000SLiteSWriteBlockNo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab5000SLiteSAuth.SuspendLayout()
        Me.tabp5000SLiteSAuth.SuspendLayout()
        Me.tabp5000SLiteSAuthRegKey.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.tapb5000SKeyRegister.SuspendLayout()
        Me.grb5000SKeyRegDegenerateKey.SuspendLayout()
        CType(Me.num5000SKeyRegDegenerateKeyNodeCnt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grb5000SKeyRegDivCode.SuspendLayout()
        Me.grb5000SKeyRegLiteSKey.SuspendLayout()
        Me.grb5000SKeyRegNodeKey.SuspendLayout()
        Me.grbMultiPolling.SuspendLayout()
        CType(Me.num5000STimeout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num5000SSystemCode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tab5000SCmd
        '
        Me.tab5000SCmd.Controls.Add(Me.tabp5000SAuthentication)
        Me.tab5000SCmd.Controls.Add(Me.tabp5000SReadWriteWithEnc)
        Me.tab5000SCmd.Controls.Add(Me.tabp5000SLiteS)
        Me.tab5000SCmd.Controls.Add(Me.tapb5000SKeyRegister)
        Me.tab5000SCmd.Location = New System.Drawing.Point(12, 117)
        Me.tab5000SCmd.Name = "tab5000SCmd"
        Me.tab5000SCmd.SelectedIndex = 0
        Me.tab5000SCmd.Size = New System.Drawing.Size(611, 458)
        Me.tab5000SCmd.TabIndex = 21
        '
        'tabp5000SAuthentication
        '
        Me.tabp5000SAuthentication.Controls.Add(Me.btn5000SFeliCaAuthentication)
        Me.tabp5000SAuthentication.Controls.Add(Me.tab5000SAuthentication)
        Me.tabp5000SAuthentication.Location = New System.Drawing.Point(4, 22)
        Me.tabp5000SAuthentication.Name = "tabp5000SAuthentication"
        Me.tabp5000SAuthentication.Size = New System.Drawing.Size(603, 432)
        Me.tabp5000SAuthentication.TabIndex = 6
        Me.tabp5000SAuthentication.Text = "Authentication"
        Me.tabp5000SAuthentication.UseVisualStyleBackColor = True
        '
        'btn5000SFeliCaAuthentication
        '
        Me.btn5000SFeliCaAuthentication.Location = New System.Drawing.Point(3, 3)
        Me.btn5000SFeliCaAuthentication.Name = "btn5000SFeliCaAuthentication"
        Me.btn5000SFeliCaAuthentication.Size = New System.Drawing.Size(140, 23)
        Me.btn5000SFeliCaAuthentication.TabIndex = 23
        Me.btn5000SFeliCaAuthentication.Text = "Authentication"
        Me.btn5000SFeliCaAuthentication.UseVisualStyleBackColor = True
        '
        'tab5000SAuthentication
        '
        Me.tab5000SAuthentication.Controls.Add(Me.tabp5000SAuthDES)
        Me.tab5000SAuthentication.Controls.Add(Me.tabp5000SAuthAES)
        Me.tab5000SAuthentication.Controls.Add(Me.tabp5000SAuthDESRegKey)
        Me.tab5000SAuthentication.Controls.Add(Me.tabp5000SAuthAESRegKey)
        Me.tab5000SAuthentication.Location = New System.Drawing.Point(0, 32)
        Me.tab5000SAuthentication.Name = "tab5000SAuthentication"
        Me.tab5000SAuthentication.SelectedIndex = 0
        Me.tab5000SAuthentication.Size = New System.Drawing.Size(558, 400)
        Me.tab5000SAuthentication.TabIndex = 22
        '
        'tabp5000SAuthDES
        '
        Me.tabp5000SAuthDES.Controls.Add(Me.btn5000SDesGenerateGskUsk)
        Me.tabp5000SAuthDES.Controls.Add(Me.grbDesGskUsk)
        Me.tabp5000SAuthDES.Controls.Add(Me.grbDesNodeKey)
        Me.tabp5000SAuthDES.Controls.Add(Me.btn5000SDesServiceCodeRemove)
        Me.tabp5000SAuthDES.Controls.Add(Me.btn5000SDesServiceCodeAdd)
        Me.tabp5000SAuthDES.Controls.Add(Me.lst5000SDesServiceCode)
        Me.tabp5000SAuthDES.Controls.Add(Me.txt5000SDesServiceCode)
        Me.tabp5000SAuthDES.Controls.Add(Me.txt5000SDesAreaCode)
        Me.tabp5000SAuthDES.Controls.Add(Me.Label16)
        Me.tabp5000SAuthDES.Controls.Add(Me.num5000SDesServiceNum)
        Me.tabp5000SAuthDES.Controls.Add(Me.Label17)
        Me.tabp5000SAuthDES.Controls.Add(Me.btn5000SDesAreaCodeRemove)
        Me.tabp5000SAuthDES.Controls.Add(Me.btn5000SDesAreaCodeAdd)
        Me.tabp5000SAuthDES.Controls.Add(Me.lst5000SDesAreaCode)
        Me.tabp5000SAuthDES.Controls.Add(Me.Label15)
        Me.tabp5000SAuthDES.Controls.Add(Me.num5000SDesAreaNum)
        Me.tabp5000SAuthDES.Controls.Add(Me.Label14)
        Me.tabp5000SAuthDES.Controls.Add(Me.rad5000SDesGskUsk)
        Me.tabp5000SAuthDES.Controls.Add(Me.rad5000SDesNodeKey)
        Me.tabp5000SAuthDES.Location = New System.Drawing.Point(4, 22)
        Me.tabp5000SAuthDES.Name = "tabp5000SAuthDES"
        Me.tabp5000SAuthDES.Padding = New System.Windows.Forms.Padding(3)
        Me.tabp5000SAuthDES.Size = New System.Drawing.Size(550, 374)
        Me.tabp5000SAuthDES.TabIndex = 0
        Me.tabp5000SAuthDES.Text = "DES"
        Me.tabp5000SAuthDES.UseVisualStyleBackColor = True
        '
        'btn5000SDesGenerateGskUsk
        '
        Me.btn5000SDesGenerateGskUsk.Location = New System.Drawing.Point(253, 288)
        Me.btn5000SDesGenerateGskUsk.Name = "btn5000SDesGenerateGskUsk"
        Me.btn5000SDesGenerateGskUsk.Size = New System.Drawing.Size(40, 23)
        Me.btn5000SDesGenerateGskUsk.TabIndex = 43
        Me.btn5000SDesGenerateGskUsk.Text = "gen"
        Me.btn5000SDesGenerateGskUsk.UseVisualStyleBackColor = True
        '
        'grbDesGskUsk
        '
        Me.grbDesGskUsk.Controls.Add(Me.txt5000SDesGsk)
        Me.grbDesGskUsk.Controls.Add(Me.Label20)
        Me.grbDesGskUsk.Controls.Add(Me.txt5000SDesUsk)
        Me.grbDesGskUsk.Controls.Add(Me.Label21)
        Me.grbDesGskUsk.Location = New System.Drawing.Point(299, 277)
        Me.grbDesGskUsk.Name = "grbDesGskUsk"
        Me.grbDesGskUsk.Size = New System.Drawing.Size(245, 65)
        Me.grbDesGskUsk.TabIndex = 44
        Me.grbDesGskUsk.TabStop = False
        Me.grbDesGskUsk.Text = "GSK/USK"
        '
        'txt5000SDesGsk
        '
        Me.txt5000SDesGsk.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SDesGsk.Location = New System.Drawing.Point(78, 13)
        Me.txt5000SDesGsk.MaxLength = 16
        Me.txt5000SDesGsk.Name = "txt5000SDesGsk"
        Me.txt5000SDesGsk.Size = New System.Drawing.Size(150, 19)
        Me.txt5000SDesGsk.TabIndex = 40
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(45, 16)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(27, 12)
        Me.Label20.TabIndex = 39
        Me.Label20.Text = "GSK"
        '
        'txt5000SDesUsk
        '
        Me.txt5000SDesUsk.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SDesUsk.Location = New System.Drawing.Point(78, 38)
        Me.txt5000SDesUsk.MaxLength = 16
        Me.txt5000SDesUsk.Name = "txt5000SDesUsk"
        Me.txt5000SDesUsk.Size = New System.Drawing.Size(150, 19)
        Me.txt5000SDesUsk.TabIndex = 42
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(45, 41)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(27, 12)
        Me.Label21.TabIndex = 41
        Me.Label21.Text = "USK"
        '
        'grbDesNodeKey
        '
        Me.grbDesNodeKey.Controls.Add(Me.num5000SDesServiceKeyNum)
        Me.grbDesNodeKey.Controls.Add(Me.Label37)
        Me.grbDesNodeKey.Controls.Add(Me.num5000SDesAreaKeyNum)
        Me.grbDesNodeKey.Controls.Add(Me.Label36)
        Me.grbDesNodeKey.Controls.Add(Me.Label13)
        Me.grbDesNodeKey.Controls.Add(Me.txt5000SDesSystemKey)
        Me.grbDesNodeKey.Controls.Add(Me.Label18)
        Me.grbDesNodeKey.Controls.Add(Me.txt5000SDesAreaKey)
        Me.grbDesNodeKey.Controls.Add(Me.lst5000SDesAreaKey)
        Me.grbDesNodeKey.Controls.Add(Me.btn5000SDesServiceKeyRemove)
        Me.grbDesNodeKey.Controls.Add(Me.btn5000SDesAreaKeyAdd)
        Me.grbDesNodeKey.Controls.Add(Me.btn5000SDesServiceKeyAdd)
        Me.grbDesNodeKey.Controls.Add(Me.btn5000SDesAreaKeyRemove)
        Me.grbDesNodeKey.Controls.Add(Me.lst5000SDesServiceKey)
        Me.grbDesNodeKey.Controls.Add(Me.Label19)
        Me.grbDesNodeKey.Controls.Add(Me.txt5000SDesServiceKey)
        Me.grbDesNodeKey.Location = New System.Drawing.Point(299, 6)
        Me.grbDesNodeKey.Name = "grbDesNodeKey"
        Me.grbDesNodeKey.Size = New System.Drawing.Size(245, 265)
        Me.grbDesNodeKey.TabIndex = 43
        Me.grbDesNodeKey.TabStop = False
        Me.grbDesNodeKey.Text = "システム/エリア/サービス鍵"
        '
        'num5000SDesServiceKeyNum
        '
        Me.num5000SDesServiceKeyNum.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.num5000SDesServiceKeyNum.Location = New System.Drawing.Point(78, 151)
        Me.num5000SDesServiceKeyNum.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.num5000SDesServiceKeyNum.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.num5000SDesServiceKeyNum.Name = "num5000SDesServiceKeyNum"
        Me.num5000SDesServiceKeyNum.Size = New System.Drawing.Size(35, 19)
        Me.num5000SDesServiceKeyNum.TabIndex = 42
        Me.num5000SDesServiceKeyNum.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(6, 153)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(66, 12)
        Me.Label37.TabIndex = 41
        Me.Label37.Text = "サービス鍵数"
        '
        'num5000SDesAreaKeyNum
        '
        Me.num5000SDesAreaKeyNum.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.num5000SDesAreaKeyNum.Location = New System.Drawing.Point(78, 43)
        Me.num5000SDesAreaKeyNum.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.num5000SDesAreaKeyNum.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.num5000SDesAreaKeyNum.Name = "num5000SDesAreaKeyNum"
        Me.num5000SDesAreaKeyNum.Size = New System.Drawing.Size(35, 19)
        Me.num5000SDesAreaKeyNum.TabIndex = 40
        Me.num5000SDesAreaKeyNum.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(18, 45)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(54, 12)
        Me.Label36.TabIndex = 39
        Me.Label36.Text = "エリア鍵数"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(17, 21)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(55, 12)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "システム鍵"
        '
        'txt5000SDesSystemKey
        '
        Me.txt5000SDesSystemKey.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SDesSystemKey.Location = New System.Drawing.Point(78, 18)
        Me.txt5000SDesSystemKey.MaxLength = 16
        Me.txt5000SDesSystemKey.Name = "txt5000SDesSystemKey"
        Me.txt5000SDesSystemKey.Size = New System.Drawing.Size(150, 19)
        Me.txt5000SDesSystemKey.TabIndex = 14
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(30, 71)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(42, 12)
        Me.Label18.TabIndex = 29
        Me.Label18.Text = "エリア鍵"
        '
        'txt5000SDesAreaKey
        '
        Me.txt5000SDesAreaKey.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SDesAreaKey.Location = New System.Drawing.Point(78, 68)
        Me.txt5000SDesAreaKey.MaxLength = 16
        Me.txt5000SDesAreaKey.Name = "txt5000SDesAreaKey"
        Me.txt5000SDesAreaKey.Size = New System.Drawing.Size(150, 19)
        Me.txt5000SDesAreaKey.TabIndex = 30
        '
        'lst5000SDesAreaKey
        '
        Me.lst5000SDesAreaKey.FormattingEnabled = True
        Me.lst5000SDesAreaKey.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.lst5000SDesAreaKey.ItemHeight = 12
        Me.lst5000SDesAreaKey.Location = New System.Drawing.Point(78, 93)
        Me.lst5000SDesAreaKey.Name = "lst5000SDesAreaKey"
        Me.lst5000SDesAreaKey.ScrollAlwaysVisible = True
        Me.lst5000SDesAreaKey.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lst5000SDesAreaKey.Size = New System.Drawing.Size(150, 52)
        Me.lst5000SDesAreaKey.TabIndex = 31
        '
        'btn5000SDesServiceKeyRemove
        '
        Me.btn5000SDesServiceKeyRemove.Location = New System.Drawing.Point(17, 230)
        Me.btn5000SDesServiceKeyRemove.Name = "btn5000SDesServiceKeyRemove"
        Me.btn5000SDesServiceKeyRemove.Size = New System.Drawing.Size(55, 23)
        Me.btn5000SDesServiceKeyRemove.TabIndex = 38
        Me.btn5000SDesServiceKeyRemove.Text = "remove"
        Me.btn5000SDesServiceKeyRemove.UseVisualStyleBackColor = True
        '
        'btn5000SDesAreaKeyAdd
        '
        Me.btn5000SDesAreaKeyAdd.Location = New System.Drawing.Point(17, 93)
        Me.btn5000SDesAreaKeyAdd.Name = "btn5000SDesAreaKeyAdd"
        Me.btn5000SDesAreaKeyAdd.Size = New System.Drawing.Size(55, 23)
        Me.btn5000SDesAreaKeyAdd.TabIndex = 32
        Me.btn5000SDesAreaKeyAdd.Text = "add"
        Me.btn5000SDesAreaKeyAdd.UseVisualStyleBackColor = True
        '
        'btn5000SDesServiceKeyAdd
        '
        Me.btn5000SDesServiceKeyAdd.Location = New System.Drawing.Point(17, 201)
        Me.btn5000SDesServiceKeyAdd.Name = "btn5000SDesServiceKeyAdd"
        Me.btn5000SDesServiceKeyAdd.Size = New System.Drawing.Size(55, 23)
        Me.btn5000SDesServiceKeyAdd.TabIndex = 37
        Me.btn5000SDesServiceKeyAdd.Text = "add"
        Me.btn5000SDesServiceKeyAdd.UseVisualStyleBackColor = True
        '
        'btn5000SDesAreaKeyRemove
        '
        Me.btn5000SDesAreaKeyRemove.Location = New System.Drawing.Point(17, 122)
        Me.btn5000SDesAreaKeyRemove.Name = "btn5000SDesAreaKeyRemove"
        Me.btn5000SDesAreaKeyRemove.Size = New System.Drawing.Size(55, 23)
        Me.btn5000SDesAreaKeyRemove.TabIndex = 33
        Me.btn5000SDesAreaKeyRemove.Text = "remove"
        Me.btn5000SDesAreaKeyRemove.UseVisualStyleBackColor = True
        '
        'lst5000SDesServiceKey
        '
        Me.lst5000SDesServiceKey.FormattingEnabled = True
        Me.lst5000SDesServiceKey.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.lst5000SDesServiceKey.ItemHeight = 12
        Me.lst5000SDesServiceKey.Location = New System.Drawing.Point(78, 201)
        Me.lst5000SDesServiceKey.Name = "lst5000SDesServiceKey"
        Me.lst5000SDesServiceKey.ScrollAlwaysVisible = True
        Me.lst5000SDesServiceKey.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lst5000SDesServiceKey.Size = New System.Drawing.Size(150, 52)
        Me.lst5000SDesServiceKey.TabIndex = 36
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(18, 179)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(54, 12)
        Me.Label19.TabIndex = 34
        Me.Label19.Text = "サービス鍵"
        '
        'txt5000SDesServiceKey
        '
        Me.txt5000SDesServiceKey.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SDesServiceKey.Location = New System.Drawing.Point(78, 176)
        Me.txt5000SDesServiceKey.MaxLength = 16
        Me.txt5000SDesServiceKey.Name = "txt5000SDesServiceKey"
        Me.txt5000SDesServiceKey.Size = New System.Drawing.Size(150, 19)
        Me.txt5000SDesServiceKey.TabIndex = 35
        '
        'btn5000SDesServiceCodeRemove
        '
        Me.btn5000SDesServiceCodeRemove.Location = New System.Drawing.Point(167, 114)
        Me.btn5000SDesServiceCodeRemove.Name = "btn5000SDesServiceCodeRemove"
        Me.btn5000SDesServiceCodeRemove.Size = New System.Drawing.Size(55, 23)
        Me.btn5000SDesServiceCodeRemove.TabIndex = 28
        Me.btn5000SDesServiceCodeRemove.Text = "remove"
        Me.btn5000SDesServiceCodeRemove.UseVisualStyleBackColor = True
        '
        'btn5000SDesServiceCodeAdd
        '
        Me.btn5000SDesServiceCodeAdd.Location = New System.Drawing.Point(167, 85)
        Me.btn5000SDesServiceCodeAdd.Name = "btn5000SDesServiceCodeAdd"
        Me.btn5000SDesServiceCodeAdd.Size = New System.Drawing.Size(55, 23)
        Me.btn5000SDesServiceCodeAdd.TabIndex = 27
        Me.btn5000SDesServiceCodeAdd.Text = "add"
        Me.btn5000SDesServiceCodeAdd.UseVisualStyleBackColor = True
        '
        'lst5000SDesServiceCode
        '
        Me.lst5000SDesServiceCode.FormattingEnabled = True
        Me.lst5000SDesServiceCode.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.lst5000SDesServiceCode.ItemHeight = 12
        Me.lst5000SDesServiceCode.Location = New System.Drawing.Point(228, 85)
        Me.lst5000SDesServiceCode.Name = "lst5000SDesServiceCode"
        Me.lst5000SDesServiceCode.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lst5000SDesServiceCode.Size = New System.Drawing.Size(65, 112)
        Me.lst5000SDesServiceCode.TabIndex = 26
        '
        'txt5000SDesServiceCode
        '
        Me.txt5000SDesServiceCode.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SDesServiceCode.Location = New System.Drawing.Point(228, 60)
        Me.txt5000SDesServiceCode.MaxLength = 4
        Me.txt5000SDesServiceCode.Name = "txt5000SDesServiceCode"
        Me.txt5000SDesServiceCode.Size = New System.Drawing.Size(45, 19)
        Me.txt5000SDesServiceCode.TabIndex = 25
        '
        'txt5000SDesAreaCode
        '
        Me.txt5000SDesAreaCode.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SDesAreaCode.Location = New System.Drawing.Point(81, 60)
        Me.txt5000SDesAreaCode.MaxLength = 4
        Me.txt5000SDesAreaCode.Name = "txt5000SDesAreaCode"
        Me.txt5000SDesAreaCode.Size = New System.Drawing.Size(45, 19)
        Me.txt5000SDesAreaCode.TabIndex = 18
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(153, 63)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(69, 12)
        Me.Label16.TabIndex = 24
        Me.Label16.Text = "サービスコード"
        '
        'num5000SDesServiceNum
        '
        Me.num5000SDesServiceNum.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.num5000SDesServiceNum.Location = New System.Drawing.Point(228, 35)
        Me.num5000SDesServiceNum.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.num5000SDesServiceNum.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.num5000SDesServiceNum.Name = "num5000SDesServiceNum"
        Me.num5000SDesServiceNum.Size = New System.Drawing.Size(35, 19)
        Me.num5000SDesServiceNum.TabIndex = 23
        Me.num5000SDesServiceNum.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(168, 37)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(54, 12)
        Me.Label17.TabIndex = 22
        Me.Label17.Text = "サービス数"
        '
        'btn5000SDesAreaCodeRemove
        '
        Me.btn5000SDesAreaCodeRemove.Location = New System.Drawing.Point(20, 114)
        Me.btn5000SDesAreaCodeRemove.Name = "btn5000SDesAreaCodeRemove"
        Me.btn5000SDesAreaCodeRemove.Size = New System.Drawing.Size(55, 23)
        Me.btn5000SDesAreaCodeRemove.TabIndex = 21
        Me.btn5000SDesAreaCodeRemove.Text = "remove"
        Me.btn5000SDesAreaCodeRemove.UseVisualStyleBackColor = True
        '
        'btn5000SDesAreaCodeAdd
        '
        Me.btn5000SDesAreaCodeAdd.Location = New System.Drawing.Point(20, 85)
        Me.btn5000SDesAreaCodeAdd.Name = "btn5000SDesAreaCodeAdd"
        Me.btn5000SDesAreaCodeAdd.Size = New System.Drawing.Size(55, 23)
        Me.btn5000SDesAreaCodeAdd.TabIndex = 20
        Me.btn5000SDesAreaCodeAdd.Text = "add"
        Me.btn5000SDesAreaCodeAdd.UseVisualStyleBackColor = True
        '
        'lst5000SDesAreaCode
        '
        Me.lst5000SDesAreaCode.FormattingEnabled = True
        Me.lst5000SDesAreaCode.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.lst5000SDesAreaCode.ItemHeight = 12
        Me.lst5000SDesAreaCode.Location = New System.Drawing.Point(81, 85)
        Me.lst5000SDesAreaCode.Name = "lst5000SDesAreaCode"
        Me.lst5000SDesAreaCode.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lst5000SDesAreaCode.Size = New System.Drawing.Size(65, 112)
        Me.lst5000SDesAreaCode.TabIndex = 19
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(18, 63)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(57, 12)
        Me.Label15.TabIndex = 17
        Me.Label15.Text = "エリアコード"
        '
        'num5000SDesAreaNum
        '
        Me.num5000SDesAreaNum.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.num5000SDesAreaNum.Location = New System.Drawing.Point(81, 35)
        Me.num5000SDesAreaNum.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.num5000SDesAreaNum.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.num5000SDesAreaNum.Name = "num5000SDesAreaNum"
        Me.num5000SDesAreaNum.Size = New System.Drawing.Size(35, 19)
        Me.num5000SDesAreaNum.TabIndex = 16
        Me.num5000SDesAreaNum.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(33, 37)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(42, 12)
        Me.Label14.TabIndex = 15
        Me.Label14.Text = "エリア数"
        '
        'rad5000SDesGskUsk
        '
        Me.rad5000SDesGskUsk.AutoSize = True
        Me.rad5000SDesGskUsk.Location = New System.Drawing.Point(159, 6)
        Me.rad5000SDesGskUsk.Name = "rad5000SDesGskUsk"
        Me.rad5000SDesGskUsk.Size = New System.Drawing.Size(73, 16)
        Me.rad5000SDesGskUsk.TabIndex = 1
        Me.rad5000SDesGskUsk.Text = "GSK/USK"
        Me.rad5000SDesGskUsk.UseVisualStyleBackColor = True
        '
        'rad5000SDesNodeKey
        '
        Me.rad5000SDesNodeKey.AutoSize = True
        Me.rad5000SDesNodeKey.Checked = True
        Me.rad5000SDesNodeKey.Location = New System.Drawing.Point(6, 6)
        Me.rad5000SDesNodeKey.Name = "rad5000SDesNodeKey"
        Me.rad5000SDesNodeKey.Size = New System.Drawing.Size(147, 16)
        Me.rad5000SDesNodeKey.TabIndex = 0
        Me.rad5000SDesNodeKey.TabStop = True
        Me.rad5000SDesNodeKey.Text = "システム/エリア/サービス鍵"
        Me.rad5000SDesNodeKey.UseVisualStyleBackColor = True
        '
        'tabp5000SAuthAES
        '
        Me.tabp5000SAuthAES.Controls.Add(Me.btn5000SDesGenerateGk)
        Me.tabp5000SAuthAES.Controls.Add(Me.grbAesGk)
        Me.tabp5000SAuthAES.Controls.Add(Me.Label24)
        Me.tabp5000SAuthAES.Controls.Add(Me.txt5000SAesDiversificationCode)
        Me.tabp5000SAuthAES.Controls.Add(Me.grbAesNodeKey)
        Me.tabp5000SAuthAES.Controls.Add(Me.btn5000SAesServiceCodeRemove)
        Me.tabp5000SAuthAES.Controls.Add(Me.btn5000SAesServiceCodeAdd)
        Me.tabp5000SAuthAES.Controls.Add(Me.lst5000SAesServiceCode)
        Me.tabp5000SAuthAES.Controls.Add(Me.txt5000SAesServiceCode)
        Me.tabp5000SAuthAES.Controls.Add(Me.Label22)
        Me.tabp5000SAuthAES.Controls.Add(Me.num5000SAesServiceNum)
        Me.tabp5000SAuthAES.Controls.Add(Me.Label23)
        Me.tabp5000SAuthAES.Controls.Add(Me.rad5000SAesGk)
        Me.tabp5000SAuthAES.Controls.Add(Me.rad5000SAesNodeKey)
        Me.tabp5000SAuthAES.Location = New System.Drawing.Point(4, 22)
        Me.tabp5000SAuthAES.Name = "tabp5000SAuthAES"
        Me.tabp5000SAuthAES.Padding = New System.Windows.Forms.Padding(3)
        Me.tabp5000SAuthAES.Size = New System.Drawing.Size(550, 374)
        Me.tabp5000SAuthAES.TabIndex = 1
        Me.tabp5000SAuthAES.Text = "AES"
        Me.tabp5000SAuthAES.UseVisualStyleBackColor = True
        '
        'btn5000SDesGenerateGk
        '
        Me.btn5000SDesGenerateGk.Location = New System.Drawing.Point(113, 276)
        Me.btn5000SDesGenerateGk.Name = "btn5000SDesGenerateGk"
        Me.btn5000SDesGenerateGk.Size = New System.Drawing.Size(40, 23)
        Me.btn5000SDesGenerateGk.TabIndex = 45
        Me.btn5000SDesGenerateGk.Text = "gen"
        Me.btn5000SDesGenerateGk.UseVisualStyleBackColor = True
        '
        'grbAesGk
        '
        Me.grbAesGk.Controls.Add(Me.txt5000SAesGk)
        Me.grbAesGk.Controls.Add(Me.Label25)
        Me.grbAesGk.Location = New System.Drawing.Point(159, 265)
        Me.grbAesGk.Name = "grbAesGk"
        Me.grbAesGk.Size = New System.Drawing.Size(385, 40)
        Me.grbAesGk.TabIndex = 46
        Me.grbAesGk.TabStop = False
        Me.grbAesGk.Text = "GK"
        '
        'txt5000SAesGk
        '
        Me.txt5000SAesGk.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SAesGk.Location = New System.Drawing.Point(78, 13)
        Me.txt5000SAesGk.MaxLength = 32
        Me.txt5000SAesGk.Name = "txt5000SAesGk"
        Me.txt5000SAesGk.Size = New System.Drawing.Size(300, 19)
        Me.txt5000SAesGk.TabIndex = 40
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(52, 16)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(20, 12)
        Me.Label25.TabIndex = 39
        Me.Label25.Text = "GK"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(163, 8)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(68, 12)
        Me.Label24.TabIndex = 13
        Me.Label24.Text = "個別化コード"
        '
        'txt5000SAesDiversificationCode
        '
        Me.txt5000SAesDiversificationCode.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SAesDiversificationCode.Location = New System.Drawing.Point(237, 5)
        Me.txt5000SAesDiversificationCode.MaxLength = 32
        Me.txt5000SAesDiversificationCode.Name = "txt5000SAesDiversificationCode"
        Me.txt5000SAesDiversificationCode.Size = New System.Drawing.Size(300, 19)
        Me.txt5000SAesDiversificationCode.TabIndex = 36
        '
        'grbAesNodeKey
        '
        Me.grbAesNodeKey.Controls.Add(Me.num5000SAesServiceKeyNum)
        Me.grbAesNodeKey.Controls.Add(Me.Label38)
        Me.grbAesNodeKey.Controls.Add(Me.btn5000SAesServiceKeyRemove)
        Me.grbAesNodeKey.Controls.Add(Me.btn5000SAesServiceKeyAdd)
        Me.grbAesNodeKey.Controls.Add(Me.lst5000SAesServiceKey)
        Me.grbAesNodeKey.Controls.Add(Me.Label26)
        Me.grbAesNodeKey.Controls.Add(Me.txt5000SAesServiceKey)
        Me.grbAesNodeKey.Location = New System.Drawing.Point(159, 31)
        Me.grbAesNodeKey.Name = "grbAesNodeKey"
        Me.grbAesNodeKey.Size = New System.Drawing.Size(385, 228)
        Me.grbAesNodeKey.TabIndex = 44
        Me.grbAesNodeKey.TabStop = False
        Me.grbAesNodeKey.Text = "サービス鍵"
        '
        'num5000SAesServiceKeyNum
        '
        Me.num5000SAesServiceKeyNum.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.num5000SAesServiceKeyNum.Location = New System.Drawing.Point(78, 18)
        Me.num5000SAesServiceKeyNum.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.num5000SAesServiceKeyNum.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.num5000SAesServiceKeyNum.Name = "num5000SAesServiceKeyNum"
        Me.num5000SAesServiceKeyNum.Size = New System.Drawing.Size(35, 19)
        Me.num5000SAesServiceKeyNum.TabIndex = 40
        Me.num5000SAesServiceKeyNum.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(6, 20)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(66, 12)
        Me.Label38.TabIndex = 39
        Me.Label38.Text = "サービス鍵数"
        '
        'btn5000SAesServiceKeyRemove
        '
        Me.btn5000SAesServiceKeyRemove.Location = New System.Drawing.Point(17, 97)
        Me.btn5000SAesServiceKeyRemove.Name = "btn5000SAesServiceKeyRemove"
        Me.btn5000SAesServiceKeyRemove.Size = New System.Drawing.Size(55, 23)
        Me.btn5000SAesServiceKeyRemove.TabIndex = 38
        Me.btn5000SAesServiceKeyRemove.Text = "remove"
        Me.btn5000SAesServiceKeyRemove.UseVisualStyleBackColor = True
        '
        'btn5000SAesServiceKeyAdd
        '
        Me.btn5000SAesServiceKeyAdd.Location = New System.Drawing.Point(17, 68)
        Me.btn5000SAesServiceKeyAdd.Name = "btn5000SAesServiceKeyAdd"
        Me.btn5000SAesServiceKeyAdd.Size = New System.Drawing.Size(55, 23)
        Me.btn5000SAesServiceKeyAdd.TabIndex = 37
        Me.btn5000SAesServiceKeyAdd.Text = "add"
        Me.btn5000SAesServiceKeyAdd.UseVisualStyleBackColor = True
        '
        'lst5000SAesServiceKey
        '
        Me.lst5000SAesServiceKey.FormattingEnabled = True
        Me.lst5000SAesServiceKey.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.lst5000SAesServiceKey.ItemHeight = 12
        Me.lst5000SAesServiceKey.Location = New System.Drawing.Point(78, 68)
        Me.lst5000SAesServiceKey.Name = "lst5000SAesServiceKey"
        Me.lst5000SAesServiceKey.ScrollAlwaysVisible = True
        Me.lst5000SAesServiceKey.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lst5000SAesServiceKey.Size = New System.Drawing.Size(300, 124)
        Me.lst5000SAesServiceKey.TabIndex = 36
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(18, 46)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(54, 12)
        Me.Label26.TabIndex = 34
        Me.Label26.Text = "サービス鍵"
        '
        'txt5000SAesServiceKey
        '
        Me.txt5000SAesServiceKey.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SAesServiceKey.Location = New System.Drawing.Point(78, 43)
        Me.txt5000SAesServiceKey.MaxLength = 32
        Me.txt5000SAesServiceKey.Name = "txt5000SAesServiceKey"
        Me.txt5000SAesServiceKey.Size = New System.Drawing.Size(300, 19)
        Me.txt5000SAesServiceKey.TabIndex = 35
        '
        'btn5000SAesServiceCodeRemove
        '
        Me.btn5000SAesServiceCodeRemove.Location = New System.Drawing.Point(20, 114)
        Me.btn5000SAesServiceCodeRemove.Name = "btn5000SAesServiceCodeRemove"
        Me.btn5000SAesServiceCodeRemove.Size = New System.Drawing.Size(55, 23)
        Me.btn5000SAesServiceCodeRemove.TabIndex = 35
        Me.btn5000SAesServiceCodeRemove.Text = "remove"
        Me.btn5000SAesServiceCodeRemove.UseVisualStyleBackColor = True
        '
        'btn5000SAesServiceCodeAdd
        '
        Me.btn5000SAesServiceCodeAdd.Location = New System.Drawing.Point(20, 85)
        Me.btn5000SAesServiceCodeAdd.Name = "btn5000SAesServiceCodeAdd"
        Me.btn5000SAesServiceCodeAdd.Size = New System.Drawing.Size(55, 23)
        Me.btn5000SAesServiceCodeAdd.TabIndex = 34
        Me.btn5000SAesServiceCodeAdd.Text = "add"
        Me.btn5000SAesServiceCodeAdd.UseVisualStyleBackColor = True
        '
        'lst5000SAesServiceCode
        '
        Me.lst5000SAesServiceCode.FormattingEnabled = True
        Me.lst5000SAesServiceCode.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.lst5000SAesServiceCode.ItemHeight = 12
        Me.lst5000SAesServiceCode.Location = New System.Drawing.Point(81, 85)
        Me.lst5000SAesServiceCode.Name = "lst5000SAesServiceCode"
        Me.lst5000SAesServiceCode.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lst5000SAesServiceCode.Size = New System.Drawing.Size(65, 112)
        Me.lst5000SAesServiceCode.TabIndex = 33
        '
        'txt5000SAesServiceCode
        '
        Me.txt5000SAesServiceCode.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SAesServiceCode.Location = New System.Drawing.Point(81, 60)
        Me.txt5000SAesServiceCode.MaxLength = 4
        Me.txt5000SAesServiceCode.Name = "txt5000SAesServiceCode"
        Me.txt5000SAesServiceCode.Size = New System.Drawing.Size(45, 19)
        Me.txt5000SAesServiceCode.TabIndex = 32
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(6, 63)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(69, 12)
        Me.Label22.TabIndex = 31
        Me.Label22.Text = "サービスコード"
        '
        'num5000SAesServiceNum
        '
        Me.num5000SAesServiceNum.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.num5000SAesServiceNum.Location = New System.Drawing.Point(81, 35)
        Me.num5000SAesServiceNum.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.num5000SAesServiceNum.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.num5000SAesServiceNum.Name = "num5000SAesServiceNum"
        Me.num5000SAesServiceNum.Size = New System.Drawing.Size(35, 19)
        Me.num5000SAesServiceNum.TabIndex = 30
        Me.num5000SAesServiceNum.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(21, 37)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(54, 12)
        Me.Label23.TabIndex = 29
        Me.Label23.Text = "サービス数"
        '
        'rad5000SAesGk
        '
        Me.rad5000SAesGk.AutoSize = True
        Me.rad5000SAesGk.Location = New System.Drawing.Point(84, 6)
        Me.rad5000SAesGk.Name = "rad5000SAesGk"
        Me.rad5000SAesGk.Size = New System.Drawing.Size(38, 16)
        Me.rad5000SAesGk.TabIndex = 3
        Me.rad5000SAesGk.Text = "GK"
        Me.rad5000SAesGk.UseVisualStyleBackColor = True
        '
        'rad5000SAesNodeKey
        '
        Me.rad5000SAesNodeKey.AutoSize = True
        Me.rad5000SAesNodeKey.Checked = True
        Me.rad5000SAesNodeKey.Location = New System.Drawing.Point(6, 6)
        Me.rad5000SAesNodeKey.Name = "rad5000SAesNodeKey"
        Me.rad5000SAesNodeKey.Size = New System.Drawing.Size(72, 16)
        Me.rad5000SAesNodeKey.TabIndex = 2
        Me.rad5000SAesNodeKey.TabStop = True
        Me.rad5000SAesNodeKey.Text = "サービス鍵"
        Me.rad5000SAesNodeKey.UseVisualStyleBackColor = True
        '
        'tabp5000SAuthDESRegKey
        '
        Me.tabp5000SAuthDESRegKey.Controls.Add(Me.GroupBox2)
        Me.tabp5000SAuthDESRegKey.Controls.Add(Me.GroupBox3)
        Me.tabp5000SAuthDESRegKey.Controls.Add(Me.Label62)
        Me.tabp5000SAuthDESRegKey.Controls.Add(Me.txt5000SAuthRwsamDesSysCode)
        Me.tabp5000SAuthDESRegKey.Controls.Add(Me.rad5000SAuthRwsamDesSelRwsam)
        Me.tabp5000SAuthDESRegKey.Controls.Add(Me.rad5000SAuthRwsamDesSelRam)
        Me.tabp5000SAuthDESRegKey.Controls.Add(Me.Label61)
        Me.tabp5000SAuthDESRegKey.Controls.Add(Me.cmb5000SAuthRwsamDesKeyType)
        Me.tabp5000SAuthDESRegKey.Location = New System.Drawing.Point(4, 22)
        Me.tabp5000SAuthDESRegKey.Name = "tabp5000SAuthDESRegKey"
        Me.tabp5000SAuthDESRegKey.Padding = New System.Windows.Forms.Padding(3)
        Me.tabp5000SAuthDESRegKey.Size = New System.Drawing.Size(550, 374)
        Me.tabp5000SAuthDESRegKey.TabIndex = 2
        Me.tabp5000SAuthDESRegKey.Text = "DES(Reg Key)"
        Me.tabp5000SAuthDESRegKey.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label69)
        Me.GroupBox2.Controls.Add(Me.txt5000SAuthRwsamDesUskCode)
        Me.GroupBox2.Controls.Add(Me.Label72)
        Me.GroupBox2.Controls.Add(Me.txt5000SAuthRwsamDesUskVer)
        Me.GroupBox2.Controls.Add(Me.Label63)
        Me.GroupBox2.Controls.Add(Me.txt5000SAuthRwsamDesGskCode)
        Me.GroupBox2.Controls.Add(Me.Label64)
        Me.GroupBox2.Controls.Add(Me.txt5000SAuthRwsamDesGskVer)
        Me.GroupBox2.Location = New System.Drawing.Point(266, 56)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(278, 132)
        Me.GroupBox2.TabIndex = 56
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "GSK / USK"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(23, 46)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(54, 12)
        Me.Label69.TabIndex = 35
        Me.Label69.Text = "USKコード"
        '
        'txt5000SAuthRwsamDesUskCode
        '
        Me.txt5000SAuthRwsamDesUskCode.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SAuthRwsamDesUskCode.Location = New System.Drawing.Point(83, 43)
        Me.txt5000SAuthRwsamDesUskCode.MaxLength = 4
        Me.txt5000SAuthRwsamDesUskCode.Name = "txt5000SAuthRwsamDesUskCode"
        Me.txt5000SAuthRwsamDesUskCode.Size = New System.Drawing.Size(45, 19)
        Me.txt5000SAuthRwsamDesUskCode.TabIndex = 36
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(140, 46)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(72, 12)
        Me.Label72.TabIndex = 37
        Me.Label72.Text = "USKバージョン"
        '
        'txt5000SAuthRwsamDesUskVer
        '
        Me.txt5000SAuthRwsamDesUskVer.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SAuthRwsamDesUskVer.Location = New System.Drawing.Point(218, 43)
        Me.txt5000SAuthRwsamDesUskVer.MaxLength = 4
        Me.txt5000SAuthRwsamDesUskVer.Name = "txt5000SAuthRwsamDesUskVer"
        Me.txt5000SAuthRwsamDesUskVer.Size = New System.Drawing.Size(45, 19)
        Me.txt5000SAuthRwsamDesUskVer.TabIndex = 38
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(23, 21)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(54, 12)
        Me.Label63.TabIndex = 31
        Me.Label63.Text = "GSKコード"
        '
        'txt5000SAuthRwsamDesGskCode
        '
        Me.txt5000SAuthRwsamDesGskCode.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SAuthRwsamDesGskCode.Location = New System.Drawing.Point(83, 18)
        Me.txt5000SAuthRwsamDesGskCode.MaxLength = 4
        Me.txt5000SAuthRwsamDesGskCode.Name = "txt5000SAuthRwsamDesGskCode"
        Me.txt5000SAuthRwsamDesGskCode.Size = New System.Drawing.Size(45, 19)
        Me.txt5000SAuthRwsamDesGskCode.TabIndex = 32
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(140, 21)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(72, 12)
        Me.Label64.TabIndex = 33
        Me.Label64.Text = "GSKバージョン"
        '
        'txt5000SAuthRwsamDesGskVer
        '
        Me.txt5000SAuthRwsamDesGskVer.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SAuthRwsamDesGskVer.Location = New System.Drawing.Point(218, 18)
        Me.txt5000SAuthRwsamDesGskVer.MaxLength = 4
        Me.txt5000SAuthRwsamDesGskVer.Name = "txt5000SAuthRwsamDesGskVer"
        Me.txt5000SAuthRwsamDesGskVer.Size = New System.Drawing.Size(45, 19)
        Me.txt5000SAuthRwsamDesGskVer.TabIndex = 34
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.listv5000SAuthRwsamDesNodeService)
        Me.GroupBox3.Controls.Add(Me.listv5000SAuthRwsamDesNodeArea)
        Me.GroupBox3.Controls.Add(Me.btn5000SAuthRwsamDesNodeServiceRemove)
        Me.GroupBox3.Controls.Add(Me.btn5000SAuthRwsamDesNodeServiceAdd)
        Me.GroupBox3.Controls.Add(Me.btn5000SAuthRwsamDesNodeAreaRemove)
        Me.GroupBox3.Controls.Add(Me.btn5000SAuthRwsamDesNodeAreaAdd)
        Me.GroupBox3.Controls.Add(Me.txt5000SAuthRwsamDesNodeServiceKeyVer)
        Me.GroupBox3.Controls.Add(Me.txt5000SAuthRwsamDesNodeServiceCode)
        Me.GroupBox3.Controls.Add(Me.txt5000SAuthRwsamDesNodeAreaKeyVer)
        Me.GroupBox3.Controls.Add(Me.txt5000SAuthRwsamDesNodeAreaCode)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.txt5000SAuthRwsamDesNodeSysKeyVer)
        Me.GroupBox3.Controls.Add(Me.Label66)
        Me.GroupBox3.Controls.Add(Me.num5000SAuthRwsamDesNodeServiceCnt)
        Me.GroupBox3.Controls.Add(Me.Label68)
        Me.GroupBox3.Controls.Add(Me.Label70)
        Me.GroupBox3.Controls.Add(Me.num5000SAuthRwsamDesNodeAreaCnt)
        Me.GroupBox3.Controls.Add(Me.Label71)
        Me.GroupBox3.Controls.Add(Me.Label65)
        Me.GroupBox3.Controls.Add(Me.Label67)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 56)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(252, 299)
        Me.GroupBox3.TabIndex = 55
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "エリア / サービス鍵"
        '
        'listv5000SAuthRwsamDesNodeService
        '
        Me.listv5000SAuthRwsamDesNodeService.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader11, Me.ColumnHeader12})
        Me.listv5000SAuthRwsamDesNodeService.FullRowSelect = True
        Me.listv5000SAuthRwsamDesNodeService.HideSelection = False
        Me.listv5000SAuthRwsamDesNodeService.Location = New System.Drawing.Point(67, 202)
        Me.listv5000SAuthRwsamDesNodeService.Name = "listv5000SAuthRwsamDesNodeService"
        Me.listv5000SAuthRwsamDesNodeService.Size = New System.Drawing.Size(119, 88)
        Me.listv5000SAuthRwsamDesNodeService.TabIndex = 61
        Me.listv5000SAuthRwsamDesNodeService.UseCompatibleStateImageBehavior = False
        Me.listv5000SAuthRwsamDesNodeService.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = ""
        Me.ColumnHeader11.Width = 45
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = ""
        Me.ColumnHeader12.Width = 45
        '
        'listv5000SAuthRwsamDesNodeArea
        '
        Me.listv5000SAuthRwsamDesNodeArea.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9, Me.ColumnHeader10})
        Me.listv5000SAuthRwsamDesNodeArea.FullRowSelect = True
        Me.listv5000SAuthRwsamDesNodeArea.HideSelection = False
        Me.listv5000SAuthRwsamDesNodeArea.Location = New System.Drawing.Point(67, 83)
        Me.listv5000SAuthRwsamDesNodeArea.Name = "listv5000SAuthRwsamDesNodeArea"
        Me.listv5000SAuthRwsamDesNodeArea.Size = New System.Drawing.Size(119, 88)
        Me.listv5000SAuthRwsamDesNodeArea.TabIndex = 55
        Me.listv5000SAuthRwsamDesNodeArea.UseCompatibleStateImageBehavior = False
        Me.listv5000SAuthRwsamDesNodeArea.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = ""
        Me.ColumnHeader9.Width = 45
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = ""
        Me.ColumnHeader10.Width = 45
        '
        'btn5000SAuthRwsamDesNodeServiceRemove
        '
        Me.btn5000SAuthRwsamDesNodeServiceRemove.Location = New System.Drawing.Point(6, 231)
        Me.btn5000SAuthRwsamDesNodeServiceRemove.Name = "btn5000SAuthRwsamDesNodeServiceRemove"
        Me.btn5000SAuthRwsamDesNodeServiceRemove.Size = New System.Drawing.Size(55, 23)
        Me.btn5000SAuthRwsamDesNodeServiceRemove.TabIndex = 60
        Me.btn5000SAuthRwsamDesNodeServiceRemove.Text = "remove"
        Me.btn5000SAuthRwsamDesNodeServiceRemove.UseVisualStyleBackColor = True
        '
        'btn5000SAuthRwsamDesNodeServiceAdd
        '
        Me.btn5000SAuthRwsamDesNodeServiceAdd.Location = New System.Drawing.Point(6, 202)
        Me.btn5000SAuthRwsamDesNodeServiceAdd.Name = "btn5000SAuthRwsamDesNodeServiceAdd"
        Me.btn5000SAuthRwsamDesNodeServiceAdd.Size = New System.Drawing.Size(55, 23)
        Me.btn5000SAuthRwsamDesNodeServiceAdd.TabIndex = 59
        Me.btn5000SAuthRwsamDesNodeServiceAdd.Text = "add"
        Me.btn5000SAuthRwsamDesNodeServiceAdd.UseVisualStyleBackColor = True
        '
        'btn5000SAuthRwsamDesNodeAreaRemove
        '
        Me.btn5000SAuthRwsamDesNodeAreaRemove.Location = New System.Drawing.Point(6, 112)
        Me.btn5000SAuthRwsamDesNodeAreaRemove.Name = "btn5000SAuthRwsamDesNodeAreaRemove"
        Me.btn5000SAuthRwsamDesNodeAreaRemove.Size = New System.Drawing.Size(55, 23)
        Me.btn5000SAuthRwsamDesNodeAreaRemove.TabIndex = 58
        Me.btn5000SAuthRwsamDesNodeAreaRemove.Text = "remove"
        Me.btn5000SAuthRwsamDesNodeAreaRemove.UseVisualStyleBackColor = True
        '
        'btn5000SAuthRwsamDesNodeAreaAdd
        '
        Me.btn5000SAuthRwsamDesNodeAreaAdd.Location = New System.Drawing.Point(6, 83)
        Me.btn5000SAuthRwsamDesNodeAreaAdd.Name = "btn5000SAuthRwsamDesNodeAreaAdd"
        Me.btn5000SAuthRwsamDesNodeAreaAdd.Size = New System.Drawing.Size(55, 23)
        Me.btn5000SAuthRwsamDesNodeAreaAdd.TabIndex = 57
        Me.btn5000SAuthRwsamDesNodeAreaAdd.Text = "add"
        Me.btn5000SAuthRwsamDesNodeAreaAdd.UseVisualStyleBackColor = True
        '
        'txt5000SAuthRwsamDesNodeServiceKeyVer
        '
        Me.txt5000SAuthRwsamDesNodeServiceKeyVer.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SAuthRwsamDesNodeServiceKeyVer.Location = New System.Drawing.Point(118, 177)
        Me.txt5000SAuthRwsamDesNodeServiceKeyVer.MaxLength = 4
        Me.txt5000SAuthRwsamDesNodeServiceKeyVer.Name = "txt5000SAuthRwsamDesNodeServiceKeyVer"
        Me.txt5000SAuthRwsamDesNodeServiceKeyVer.Size = New System.Drawing.Size(45, 19)
        Me.txt5000SAuthRwsamDesNodeServiceKeyVer.TabIndex = 52
        '
        'txt5000SAuthRwsamDesNodeServiceCode
        '
        Me.txt5000SAuthRwsamDesNodeServiceCode.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SAuthRwsamDesNodeServiceCode.Location = New System.Drawing.Point(67, 177)
        Me.txt5000SAuthRwsamDesNodeServiceCode.MaxLength = 4
        Me.txt5000SAuthRwsamDesNodeServiceCode.Name = "txt5000SAuthRwsamDesNodeServiceCode"
        Me.txt5000SAuthRwsamDesNodeServiceCode.Size = New System.Drawing.Size(45, 19)
        Me.txt5000SAuthRwsamDesNodeServiceCode.TabIndex = 51
        '
        'txt5000SAuthRwsamDesNodeAreaKeyVer
        '
        Me.txt5000SAuthRwsamDesNodeAreaKeyVer.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SAuthRwsamDesNodeAreaKeyVer.Location = New System.Drawing.Point(118, 58)
        Me.txt5000SAuthRwsamDesNodeAreaKeyVer.MaxLength = 4
        Me.txt5000SAuthRwsamDesNodeAreaKeyVer.Name = "txt5000SAuthRwsamDesNodeAreaKeyVer"
        Me.txt5000SAuthRwsamDesNodeAreaKeyVer.Size = New System.Drawing.Size(45, 19)
        Me.txt5000SAuthRwsamDesNodeAreaKeyVer.TabIndex = 50
        '
        'txt5000SAuthRwsamDesNodeAreaCode
        '
        Me.txt5000SAuthRwsamDesNodeAreaCode.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SAuthRwsamDesNodeAreaCode.Location = New System.Drawing.Point(67, 58)
        Me.txt5000SAuthRwsamDesNodeAreaCode.MaxLength = 4
        Me.txt5000SAuthRwsamDesNodeAreaCode.Name = "txt5000SAuthRwsamDesNodeAreaCode"
        Me.txt5000SAuthRwsamDesNodeAreaCode.Size = New System.Drawing.Size(45, 19)
        Me.txt5000SAuthRwsamDesNodeAreaCode.TabIndex = 49
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(111, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 12)
        Me.Label1.TabIndex = 48
        Me.Label1.Text = "鍵バージョン"
        '
        'txt5000SAuthRwsamDesNodeSysKeyVer
        '
        Me.txt5000SAuthRwsamDesNodeSysKeyVer.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SAuthRwsamDesNodeSysKeyVer.Location = New System.Drawing.Point(118, 15)
        Me.txt5000SAuthRwsamDesNodeSysKeyVer.MaxLength = 4
        Me.txt5000SAuthRwsamDesNodeSysKeyVer.Name = "txt5000SAuthRwsamDesNodeSysKeyVer"
        Me.txt5000SAuthRwsamDesNodeSysKeyVer.Size = New System.Drawing.Size(45, 19)
        Me.txt5000SAuthRwsamDesNodeSysKeyVer.TabIndex = 47
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(19, 180)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(42, 12)
        Me.Label66.TabIndex = 44
        Me.Label66.Text = "サービス"
        '
        'num5000SAuthRwsamDesNodeServiceCnt
        '
        Me.num5000SAuthRwsamDesNodeServiceCnt.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.num5000SAuthRwsamDesNodeServiceCnt.Location = New System.Drawing.Point(194, 177)
        Me.num5000SAuthRwsamDesNodeServiceCnt.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.num5000SAuthRwsamDesNodeServiceCnt.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.num5000SAuthRwsamDesNodeServiceCnt.Name = "num5000SAuthRwsamDesNodeServiceCnt"
        Me.num5000SAuthRwsamDesNodeServiceCnt.Size = New System.Drawing.Size(35, 19)
        Me.num5000SAuthRwsamDesNodeServiceCnt.TabIndex = 43
        Me.num5000SAuthRwsamDesNodeServiceCnt.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(192, 162)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(54, 12)
        Me.Label68.TabIndex = 42
        Me.Label68.Text = "サービス数"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(31, 61)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(30, 12)
        Me.Label70.TabIndex = 40
        Me.Label70.Text = "エリア"
        '
        'num5000SAuthRwsamDesNodeAreaCnt
        '
        Me.num5000SAuthRwsamDesNodeAreaCnt.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.num5000SAuthRwsamDesNodeAreaCnt.Location = New System.Drawing.Point(194, 61)
        Me.num5000SAuthRwsamDesNodeAreaCnt.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.num5000SAuthRwsamDesNodeAreaCnt.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.num5000SAuthRwsamDesNodeAreaCnt.Name = "num5000SAuthRwsamDesNodeAreaCnt"
        Me.num5000SAuthRwsamDesNodeAreaCnt.Size = New System.Drawing.Size(35, 19)
        Me.num5000SAuthRwsamDesNodeAreaCnt.TabIndex = 39
        Me.num5000SAuthRwsamDesNodeAreaCnt.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(192, 46)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(42, 12)
        Me.Label71.TabIndex = 38
        Me.Label71.Text = "エリア数"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(74, 43)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(32, 12)
        Me.Label65.TabIndex = 35
        Me.Label65.Text = "コード"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(12, 18)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(100, 12)
        Me.Label67.TabIndex = 29
        Me.Label67.Text = "システム鍵バージョン"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(139, 37)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(70, 12)
        Me.Label62.TabIndex = 29
        Me.Label62.Text = "システムコード"
        '
        'txt5000SAuthRwsamDesSysCode
        '
        Me.txt5000SAuthRwsamDesSysCode.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SAuthRwsamDesSysCode.Location = New System.Drawing.Point(215, 34)
        Me.txt5000SAuthRwsamDesSysCode.MaxLength = 4
        Me.txt5000SAuthRwsamDesSysCode.Name = "txt5000SAuthRwsamDesSysCode"
        Me.txt5000SAuthRwsamDesSysCode.Size = New System.Drawing.Size(45, 19)
        Me.txt5000SAuthRwsamDesSysCode.TabIndex = 30
        '
        'rad5000SAuthRwsamDesSelRwsam
        '
        Me.rad5000SAuthRwsamDesSelRwsam.AutoSize = True
        Me.rad5000SAuthRwsamDesSelRwsam.Location = New System.Drawing.Point(231, 9)
        Me.rad5000SAuthRwsamDesSelRwsam.Name = "rad5000SAuthRwsamDesSelRwsam"
        Me.rad5000SAuthRwsamDesSelRwsam.Size = New System.Drawing.Size(84, 16)
        Me.rad5000SAuthRwsamDesSelRwsam.TabIndex = 48
        Me.rad5000SAuthRwsamDesSelRwsam.Text = "FeliCa SAM"
        Me.rad5000SAuthRwsamDesSelRwsam.UseVisualStyleBackColor = True
        '
        'rad5000SAuthRwsamDesSelRam
        '
        Me.rad5000SAuthRwsamDesSelRam.AutoSize = True
        Me.rad5000SAuthRwsamDesSelRam.Checked = True
        Me.rad5000SAuthRwsamDesSelRam.Location = New System.Drawing.Point(321, 9)
        Me.rad5000SAuthRwsamDesSelRam.Name = "rad5000SAuthRwsamDesSelRam"
        Me.rad5000SAuthRwsamDesSelRam.Size = New System.Drawing.Size(46, 16)
        Me.rad5000SAuthRwsamDesSelRam.TabIndex = 49
        Me.rad5000SAuthRwsamDesSelRam.TabStop = True
        Me.rad5000SAuthRwsamDesSelRam.Text = "R/W"
        Me.rad5000SAuthRwsamDesSelRam.UseVisualStyleBackColor = True
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(6, 11)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(53, 12)
        Me.Label61.TabIndex = 51
        Me.Label61.Text = "Key Type"
        '
        'cmb5000SAuthRwsamDesKeyType
        '
        Me.cmb5000SAuthRwsamDesKeyType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb5000SAuthRwsamDesKeyType.FormattingEnabled = True
        Me.cmb5000SAuthRwsamDesKeyType.Items.AddRange(New Object() {"01h: エリア / サービス鍵", "02h: GSK / USK"})
        Me.cmb5000SAuthRwsamDesKeyType.Location = New System.Drawing.Point(65, 8)
        Me.cmb5000SAuthRwsamDesKeyType.Name = "cmb5000SAuthRwsamDesKeyType"
        Me.cmb5000SAuthRwsamDesKeyType.Size = New System.Drawing.Size(160, 20)
        Me.cmb5000SAuthRwsamDesKeyType.TabIndex = 50
        '
        'tabp5000SAuthAESRegKey
        '
        Me.tabp5000SAuthAESRegKey.Controls.Add(Me.GroupBox6)
        Me.tabp5000SAuthAESRegKey.Controls.Add(Me.GroupBox1)
        Me.tabp5000SAuthAESRegKey.Controls.Add(Me.GroupBox5)
        Me.tabp5000SAuthAESRegKey.Controls.Add(Me.Label4)
        Me.tabp5000SAuthAESRegKey.Controls.Add(Me.txt5000SAuthRwsamAesSysCode)
        Me.tabp5000SAuthAESRegKey.Controls.Add(Me.rad5000SAuthRwsamAesSelRwsam)
        Me.tabp5000SAuthAESRegKey.Controls.Add(Me.rad5000SAuthRwsamAesSelRam)
        Me.tabp5000SAuthAESRegKey.Controls.Add(Me.Label75)
        Me.tabp5000SAuthAESRegKey.Controls.Add(Me.cmb5000SAuthRwsamAesKeyType)
        Me.tabp5000SAuthAESRegKey.Location = New System.Drawing.Point(4, 22)
        Me.tabp5000SAuthAESRegKey.Name = "tabp5000SAuthAESRegKey"
        Me.tabp5000SAuthAESRegKey.Size = New System.Drawing.Size(550, 374)
        Me.tabp5000SAuthAESRegKey.TabIndex = 3
        Me.tabp5000SAuthAESRegKey.Text = "AES(Reg Key)"
        Me.tabp5000SAuthAESRegKey.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txt5000SAuthRwsamAesDivCode)
        Me.GroupBox6.Controls.Add(Me.Label3)
        Me.GroupBox6.Controls.Add(Me.Label76)
        Me.GroupBox6.Controls.Add(Me.txt5000SAuthRwsamAesDivCodeId)
        Me.GroupBox6.Controls.Add(Me.txt5000SAuthRwsamAesDivSourceId)
        Me.GroupBox6.Controls.Add(Me.Label2)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 56)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(536, 76)
        Me.GroupBox6.TabIndex = 72
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "個別化コード"
        '
        'txt5000SAuthRwsamAesDivCode
        '
        Me.txt5000SAuthRwsamAesDivCode.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SAuthRwsamAesDivCode.Location = New System.Drawing.Point(80, 18)
        Me.txt5000SAuthRwsamAesDivCode.MaxLength = 32
        Me.txt5000SAuthRwsamAesDivCode.Name = "txt5000SAuthRwsamAesDivCode"
        Me.txt5000SAuthRwsamAesDivCode.Size = New System.Drawing.Size(300, 19)
        Me.txt5000SAuthRwsamAesDivCode.TabIndex = 67
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(250, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 12)
        Me.Label3.TabIndex = 70
        Me.Label3.Text = "個別化コードID"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(6, 21)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(68, 12)
        Me.Label76.TabIndex = 66
        Me.Label76.Text = "個別化コード"
        '
        'txt5000SAuthRwsamAesDivCodeId
        '
        Me.txt5000SAuthRwsamAesDivCodeId.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SAuthRwsamAesDivCodeId.Location = New System.Drawing.Point(335, 43)
        Me.txt5000SAuthRwsamAesDivCodeId.MaxLength = 4
        Me.txt5000SAuthRwsamAesDivCodeId.Name = "txt5000SAuthRwsamAesDivCodeId"
        Me.txt5000SAuthRwsamAesDivCodeId.Size = New System.Drawing.Size(45, 19)
        Me.txt5000SAuthRwsamAesDivCodeId.TabIndex = 71
        '
        'txt5000SAuthRwsamAesDivSourceId
        '
        Me.txt5000SAuthRwsamAesDivSourceId.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SAuthRwsamAesDivSourceId.Location = New System.Drawing.Point(131, 43)
        Me.txt5000SAuthRwsamAesDivSourceId.MaxLength = 4
        Me.txt5000SAuthRwsamAesDivSourceId.Name = "txt5000SAuthRwsamAesDivSourceId"
        Me.txt5000SAuthRwsamAesDivSourceId.Size = New System.Drawing.Size(45, 19)
        Me.txt5000SAuthRwsamAesDivSourceId.TabIndex = 32
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(119, 12)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "個別化コード元データID"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txt5000SAuthRwsamAesGkCode)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txt5000SAuthRwsamAesGkVer)
        Me.GroupBox1.Location = New System.Drawing.Point(266, 138)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(278, 50)
        Me.GroupBox1.TabIndex = 65
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GK"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(30, 26)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 12)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "GKコード"
        '
        'txt5000SAuthRwsamAesGkCode
        '
        Me.txt5000SAuthRwsamAesGkCode.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SAuthRwsamAesGkCode.Location = New System.Drawing.Point(83, 23)
        Me.txt5000SAuthRwsamAesGkCode.MaxLength = 4
        Me.txt5000SAuthRwsamAesGkCode.Name = "txt5000SAuthRwsamAesGkCode"
        Me.txt5000SAuthRwsamAesGkCode.Size = New System.Drawing.Size(45, 19)
        Me.txt5000SAuthRwsamAesGkCode.TabIndex = 32
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(147, 26)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 12)
        Me.Label9.TabIndex = 33
        Me.Label9.Text = "GKバージョン"
        '
        'txt5000SAuthRwsamAesGkVer
        '
        Me.txt5000SAuthRwsamAesGkVer.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SAuthRwsamAesGkVer.Location = New System.Drawing.Point(218, 23)
        Me.txt5000SAuthRwsamAesGkVer.MaxLength = 4
        Me.txt5000SAuthRwsamAesGkVer.Name = "txt5000SAuthRwsamAesGkVer"
        Me.txt5000SAuthRwsamAesGkVer.Size = New System.Drawing.Size(45, 19)
        Me.txt5000SAuthRwsamAesGkVer.TabIndex = 34
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.listv5000SAuthRwsamAesNodeService)
        Me.GroupBox5.Controls.Add(Me.btn5000SAuthRwsamAesNodeServiceRemove)
        Me.GroupBox5.Controls.Add(Me.btn5000SAuthRwsamAesNodeServiceAdd)
        Me.GroupBox5.Controls.Add(Me.txt5000SAuthRwsamAesNodeServiceKeyVer)
        Me.GroupBox5.Controls.Add(Me.txt5000SAuthRwsamAesNodeServiceCode)
        Me.GroupBox5.Controls.Add(Me.Label27)
        Me.GroupBox5.Controls.Add(Me.Label32)
        Me.GroupBox5.Controls.Add(Me.num5000SAuthRwsamAesNodeServiceCnt)
        Me.GroupBox5.Controls.Add(Me.Label39)
        Me.GroupBox5.Controls.Add(Me.Label43)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 138)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(252, 217)
        Me.GroupBox5.TabIndex = 64
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "ノード鍵"
        '
        'listv5000SAuthRwsamAesNodeService
        '
        Me.listv5000SAuthRwsamAesNodeService.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader13, Me.ColumnHeader14})
        Me.listv5000SAuthRwsamAesNodeService.FullRowSelect = True
        Me.listv5000SAuthRwsamAesNodeService.HideSelection = False
        Me.listv5000SAuthRwsamAesNodeService.Location = New System.Drawing.Point(67, 55)
        Me.listv5000SAuthRwsamAesNodeService.Name = "listv5000SAuthRwsamAesNodeService"
        Me.listv5000SAuthRwsamAesNodeService.Size = New System.Drawing.Size(119, 88)
        Me.listv5000SAuthRwsamAesNodeService.TabIndex = 61
        Me.listv5000SAuthRwsamAesNodeService.UseCompatibleStateImageBehavior = False
        Me.listv5000SAuthRwsamAesNodeService.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = ""
        Me.ColumnHeader13.Width = 45
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = ""
        Me.ColumnHeader14.Width = 45
        '
        'btn5000SAuthRwsamAesNodeServiceRemove
        '
        Me.btn5000SAuthRwsamAesNodeServiceRemove.Location = New System.Drawing.Point(6, 99)
        Me.btn5000SAuthRwsamAesNodeServiceRemove.Name = "btn5000SAuthRwsamAesNodeServiceRemove"
        Me.btn5000SAuthRwsamAesNodeServiceRemove.Size = New System.Drawing.Size(55, 23)
        Me.btn5000SAuthRwsamAesNodeServiceRemove.TabIndex = 60
        Me.btn5000SAuthRwsamAesNodeServiceRemove.Text = "remove"
        Me.btn5000SAuthRwsamAesNodeServiceRemove.UseVisualStyleBackColor = True
        '
        'btn5000SAuthRwsamAesNodeServiceAdd
        '
        Me.btn5000SAuthRwsamAesNodeServiceAdd.Location = New System.Drawing.Point(6, 70)
        Me.btn5000SAuthRwsamAesNodeServiceAdd.Name = "btn5000SAuthRwsamAesNodeServiceAdd"
        Me.btn5000SAuthRwsamAesNodeServiceAdd.Size = New System.Drawing.Size(55, 23)
        Me.btn5000SAuthRwsamAesNodeServiceAdd.TabIndex = 59
        Me.btn5000SAuthRwsamAesNodeServiceAdd.Text = "add"
        Me.btn5000SAuthRwsamAesNodeServiceAdd.UseVisualStyleBackColor = True
        '
        'txt5000SAuthRwsamAesNodeServiceKeyVer
        '
        Me.txt5000SAuthRwsamAesNodeServiceKeyVer.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SAuthRwsamAesNodeServiceKeyVer.Location = New System.Drawing.Point(118, 30)
        Me.txt5000SAuthRwsamAesNodeServiceKeyVer.MaxLength = 4
        Me.txt5000SAuthRwsamAesNodeServiceKeyVer.Name = "txt5000SAuthRwsamAesNodeServiceKeyVer"
        Me.txt5000SAuthRwsamAesNodeServiceKeyVer.Size = New System.Drawing.Size(45, 19)
        Me.txt5000SAuthRwsamAesNodeServiceKeyVer.TabIndex = 52
        '
        'txt5000SAuthRwsamAesNodeServiceCode
        '
        Me.txt5000SAuthRwsamAesNodeServiceCode.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SAuthRwsamAesNodeServiceCode.Location = New System.Drawing.Point(67, 30)
        Me.txt5000SAuthRwsamAesNodeServiceCode.MaxLength = 4
        Me.txt5000SAuthRwsamAesNodeServiceCode.Name = "txt5000SAuthRwsamAesNodeServiceCode"
        Me.txt5000SAuthRwsamAesNodeServiceCode.Size = New System.Drawing.Size(45, 19)
        Me.txt5000SAuthRwsamAesNodeServiceCode.TabIndex = 51
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(113, 15)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(62, 12)
        Me.Label27.TabIndex = 48
        Me.Label27.Text = "鍵バージョン"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(19, 55)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(42, 12)
        Me.Label32.TabIndex = 44
        Me.Label32.Text = "サービス"
        '
        'num5000SAuthRwsamAesNodeServiceCnt
        '
        Me.num5000SAuthRwsamAesNodeServiceCnt.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.num5000SAuthRwsamAesNodeServiceCnt.Location = New System.Drawing.Point(194, 31)
        Me.num5000SAuthRwsamAesNodeServiceCnt.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.num5000SAuthRwsamAesNodeServiceCnt.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.num5000SAuthRwsamAesNodeServiceCnt.Name = "num5000SAuthRwsamAesNodeServiceCnt"
        Me.num5000SAuthRwsamAesNodeServiceCnt.Size = New System.Drawing.Size(35, 19)
        Me.num5000SAuthRwsamAesNodeServiceCnt.TabIndex = 43
        Me.num5000SAuthRwsamAesNodeServiceCnt.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(192, 15)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(54, 12)
        Me.Label39.TabIndex = 42
        Me.Label39.Text = "サービス数"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(73, 15)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(32, 12)
        Me.Label43.TabIndex = 35
        Me.Label43.Text = "コード"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(139, 37)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 12)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "システムコード"
        '
        'txt5000SAuthRwsamAesSysCode
        '
        Me.txt5000SAuthRwsamAesSysCode.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SAuthRwsamAesSysCode.Location = New System.Drawing.Point(215, 34)
        Me.txt5000SAuthRwsamAesSysCode.MaxLength = 4
        Me.txt5000SAuthRwsamAesSysCode.Name = "txt5000SAuthRwsamAesSysCode"
        Me.txt5000SAuthRwsamAesSysCode.Size = New System.Drawing.Size(45, 19)
        Me.txt5000SAuthRwsamAesSysCode.TabIndex = 30
        '
        'rad5000SAuthRwsamAesSelRwsam
        '
        Me.rad5000SAuthRwsamAesSelRwsam.AutoSize = True
        Me.rad5000SAuthRwsamAesSelRwsam.Location = New System.Drawing.Point(331, 9)
        Me.rad5000SAuthRwsamAesSelRwsam.Name = "rad5000SAuthRwsamAesSelRwsam"
        Me.rad5000SAuthRwsamAesSelRwsam.Size = New System.Drawing.Size(84, 16)
        Me.rad5000SAuthRwsamAesSelRwsam.TabIndex = 57
        Me.rad5000SAuthRwsamAesSelRwsam.Text = "FeliCa SAM"
        Me.rad5000SAuthRwsamAesSelRwsam.UseVisualStyleBackColor = True
        '
        'rad5000SAuthRwsamAesSelRam
        '
        Me.rad5000SAuthRwsamAesSelRam.AutoSize = True
        Me.rad5000SAuthRwsamAesSelRam.Checked = True
        Me.rad5000SAuthRwsamAesSelRam.Location = New System.Drawing.Point(421, 9)
        Me.rad5000SAuthRwsamAesSelRam.Name = "rad5000SAuthRwsamAesSelRam"
        Me.rad5000SAuthRwsamAesSelRam.Size = New System.Drawing.Size(46, 16)
        Me.rad5000SAuthRwsamAesSelRam.TabIndex = 58
        Me.rad5000SAuthRwsamAesSelRam.TabStop = True
        Me.rad5000SAuthRwsamAesSelRam.Text = "R/W"
        Me.rad5000SAuthRwsamAesSelRam.UseVisualStyleBackColor = True
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(6, 11)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(53, 12)
        Me.Label75.TabIndex = 60
        Me.Label75.Text = "Key Type"
        '
        'cmb5000SAuthRwsamAesKeyType
        '
        Me.cmb5000SAuthRwsamAesKeyType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb5000SAuthRwsamAesKeyType.FormattingEnabled = True
        Me.cmb5000SAuthRwsamAesKeyType.Items.AddRange(New Object() {"01h: ノード鍵 / 個別化コード元データID", "02h: GK / 個別化コード元データID", "03h: ノード鍵 / 個別化コード", "04h: GK / 個別化コード", "81h: ノード鍵 / 個別化コードID", "82h: GK / 個別化コードID"})
        Me.cmb5000SAuthRwsamAesKeyType.Location = New System.Drawing.Point(65, 8)
        Me.cmb5000SAuthRwsamAesKeyType.Name = "cmb5000SAuthRwsamAesKeyType"
        Me.cmb5000SAuthRwsamAesKeyType.Size = New System.Drawing.Size(260, 20)
        Me.cmb5000SAuthRwsamAesKeyType.TabIndex = 59
        '
        'tabp5000SReadWriteWithEnc
        '
        Me.tabp5000SReadWriteWithEnc.Controls.Add(Me.btn5000SFeliCaWriteWithEnc)
        Me.tabp5000SReadWriteWithEnc.Controls.Add(Me.btn5000SWriteWithEncBlockDataAdd)
        Me.tabp5000SReadWriteWithEnc.Controls.Add(Me.btn5000SFeliCaReadWithEnc)
        Me.tabp5000SReadWriteWithEnc.Controls.Add(Me.txt5000SWriteWithEncBlockData)
        Me.tabp5000SReadWriteWithEnc.Controls.Add(Me.lst5000SWriteWithEncBlockData)
        Me.tabp5000SReadWriteWithEnc.Controls.Add(Me.Label42)
        Me.tabp5000SReadWriteWithEnc.Controls.Add(Me.btn5000SWriteWithEncBlockDataRemove)
        Me.tabp5000SReadWriteWithEnc.Controls.Add(Me.btn5000SReadWithEncBlockDataCopyToWrite)
        Me.tabp5000SReadWriteWithEnc.Controls.Add(Me.lst5000SReadWithEncBlockData)
        Me.tabp5000SReadWriteWithEnc.Controls.Add(Me.Label34)
        Me.tabp5000SReadWriteWithEnc.Controls.Add(Me.btn5000SRwWithEncBlockListRemove)
        Me.tabp5000SReadWriteWithEnc.Controls.Add(Me.btn5000SRwWithEncBlockListAdd)
        Me.tabp5000SReadWriteWithEnc.Controls.Add(Me.Label33)
        Me.tabp5000SReadWriteWithEnc.Controls.Add(Me.lst5000SRwWithEncBlockList)
        Me.tabp5000SReadWriteWithEnc.Controls.Add(Me.num5000SRwWithEncBlockNum)
        Me.tabp5000SReadWriteWithEnc.Controls.Add(Me.Label31)
        Me.tabp5000SReadWriteWithEnc.Controls.Add(Me.num5000SRwWithEncServiceCodeOrder)
        Me.tabp5000SReadWriteWithEnc.Controls.Add(Me.Label30)
        Me.tabp5000SReadWriteWithEnc.Controls.Add(Me.txt5000SRwWithEncAccessMode)
        Me.tabp5000SReadWriteWithEnc.Controls.Add(Me.Label28)
        Me.tabp5000SReadWriteWithEnc.Controls.Add(Me.num5000SRwWithEncBlockElemCnt)
        Me.tabp5000SReadWriteWithEnc.Controls.Add(Me.Label29)
        Me.tabp5000SReadWriteWithEnc.Location = New System.Drawing.Point(4, 22)
        Me.tabp5000SReadWriteWithEnc.Name = "tabp5000SReadWriteWithEnc"
        Me.tabp5000SReadWriteWithEnc.Size = New System.Drawing.Size(603, 432)
        Me.tabp5000SReadWriteWithEnc.TabIndex = 8
        Me.tabp5000SReadWriteWithEnc.Text = "Read/Write(Enc)"
        Me.tabp5000SReadWriteWithEnc.UseVisualStyleBackColor = True
        '
        'btn5000SFeliCaWriteWithEnc
        '
        Me.btn5000SFeliCaWriteWithEnc.Location = New System.Drawing.Point(205, 222)
        Me.btn5000SFeliCaWriteWithEnc.Name = "btn5000SFeliCaWriteWithEnc"
        Me.btn5000SFeliCaWriteWithEnc.Size = New System.Drawing.Size(160, 23)
        Me.btn5000SFeliCaWriteWithEnc.TabIndex = 63
        Me.btn5000SFeliCaWriteWithEnc.Text = "Write With Encryption"
        Me.btn5000SFeliCaWriteWithEnc.UseVisualStyleBackColor = True
        '
        'btn5000SWriteWithEncBlockDataAdd
        '
        Me.btn5000SWriteWithEncBlockDataAdd.Location = New System.Drawing.Point(267, 251)
        Me.btn5000SWriteWithEncBlockDataAdd.Name = "btn5000SWriteWithEncBlockDataAdd"
        Me.btn5000SWriteWithEncBlockDataAdd.Size = New System.Drawing.Size(55, 23)
        Me.btn5000SWriteWithEncBlockDataAdd.TabIndex = 62
        Me.btn5000SWriteWithEncBlockDataAdd.Text = "add"
        Me.btn5000SWriteWithEncBlockDataAdd.UseVisualStyleBackColor = True
        '
        'btn5000SFeliCaReadWithEnc
        '
        Me.btn5000SFeliCaReadWithEnc.Location = New System.Drawing.Point(205, 6)
        Me.btn5000SFeliCaReadWithEnc.Name = "btn5000SFeliCaReadWithEnc"
        Me.btn5000SFeliCaReadWithEnc.Size = New System.Drawing.Size(160, 23)
        Me.btn5000SFeliCaReadWithEnc.TabIndex = 13
        Me.btn5000SFeliCaReadWithEnc.Text = "Read With Encryption"
        Me.btn5000SFeliCaReadWithEnc.UseVisualStyleBackColor = True
        '
        'txt5000SWriteWithEncBlockData
        '
        Me.txt5000SWriteWithEncBlockData.Location = New System.Drawing.Point(205, 280)
        Me.txt5000SWriteWithEncBlockData.Mask = "AA AA AA AA AA AA AA AA AA AA AA AA AA AA AA AA"
        Me.txt5000SWriteWithEncBlockData.Name = "txt5000SWriteWithEncBlockData"
        Me.txt5000SWriteWithEncBlockData.Size = New System.Drawing.Size(340, 19)
        Me.txt5000SWriteWithEncBlockData.TabIndex = 61
        Me.txt5000SWriteWithEncBlockData.Text = "00000000000000000000000000000000"
        '
        'lst5000SWriteWithEncBlockData
        '
        Me.lst5000SWriteWithEncBlockData.FormattingEnabled = True
        Me.lst5000SWriteWithEncBlockData.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.lst5000SWriteWithEncBlockData.ItemHeight = 12
        Me.lst5000SWriteWithEncBlockData.Location = New System.Drawing.Point(205, 305)
        Me.lst5000SWriteWithEncBlockData.Name = "lst5000SWriteWithEncBlockData"
        Me.lst5000SWriteWithEncBlockData.ScrollAlwaysVisible = True
        Me.lst5000SWriteWithEncBlockData.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lst5000SWriteWithEncBlockData.Size = New System.Drawing.Size(345, 124)
        Me.lst5000SWriteWithEncBlockData.TabIndex = 60
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(204, 256)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(58, 12)
        Me.Label42.TabIndex = 59
        Me.Label42.Text = "ライトデータ"
        '
        'btn5000SWriteWithEncBlockDataRemove
        '
        Me.btn5000SWriteWithEncBlockDataRemove.Location = New System.Drawing.Point(328, 251)
        Me.btn5000SWriteWithEncBlockDataRemove.Name = "btn5000SWriteWithEncBlockDataRemove"
        Me.btn5000SWriteWithEncBlockDataRemove.Size = New System.Drawing.Size(55, 23)
        Me.btn5000SWriteWithEncBlockDataRemove.TabIndex = 58
        Me.btn5000SWriteWithEncBlockDataRemove.Text = "remove"
        Me.btn5000SWriteWithEncBlockDataRemove.UseVisualStyleBackColor = True
        '
        'btn5000SReadWithEncBlockDataCopyToWrite
        '
        Me.btn5000SReadWithEncBlockDataCopyToWrite.Location = New System.Drawing.Point(268, 35)
        Me.btn5000SReadWithEncBlockDataCopyToWrite.Name = "btn5000SReadWithEncBlockDataCopyToWrite"
        Me.btn5000SReadWithEncBlockDataCopyToWrite.Size = New System.Drawing.Size(85, 23)
        Me.btn5000SReadWithEncBlockDataCopyToWrite.TabIndex = 44
        Me.btn5000SReadWithEncBlockDataCopyToWrite.Text = "copy to write"
        Me.btn5000SReadWithEncBlockDataCopyToWrite.UseVisualStyleBackColor = True
        '
        'lst5000SReadWithEncBlockData
        '
        Me.lst5000SReadWithEncBlockData.BackColor = System.Drawing.SystemColors.Control
        Me.lst5000SReadWithEncBlockData.FormattingEnabled = True
        Me.lst5000SReadWithEncBlockData.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.lst5000SReadWithEncBlockData.ItemHeight = 12
        Me.lst5000SReadWithEncBlockData.Location = New System.Drawing.Point(205, 64)
        Me.lst5000SReadWithEncBlockData.Name = "lst5000SReadWithEncBlockData"
        Me.lst5000SReadWithEncBlockData.ScrollAlwaysVisible = True
        Me.lst5000SReadWithEncBlockData.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lst5000SReadWithEncBlockData.Size = New System.Drawing.Size(345, 124)
        Me.lst5000SReadWithEncBlockData.TabIndex = 43
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(203, 40)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(59, 12)
        Me.Label34.TabIndex = 42
        Me.Label34.Text = "リードデータ"
        '
        'btn5000SRwWithEncBlockListRemove
        '
        Me.btn5000SRwWithEncBlockListRemove.Location = New System.Drawing.Point(60, 221)
        Me.btn5000SRwWithEncBlockListRemove.Name = "btn5000SRwWithEncBlockListRemove"
        Me.btn5000SRwWithEncBlockListRemove.Size = New System.Drawing.Size(55, 23)
        Me.btn5000SRwWithEncBlockListRemove.TabIndex = 41
        Me.btn5000SRwWithEncBlockListRemove.Text = "remove"
        Me.btn5000SRwWithEncBlockListRemove.UseVisualStyleBackColor = True
        '
        'btn5000SRwWithEncBlockListAdd
        '
        Me.btn5000SRwWithEncBlockListAdd.Location = New System.Drawing.Point(65, 161)
        Me.btn5000SRwWithEncBlockListAdd.Name = "btn5000SRwWithEncBlockListAdd"
        Me.btn5000SRwWithEncBlockListAdd.Size = New System.Drawing.Size(55, 23)
        Me.btn5000SRwWithEncBlockListAdd.TabIndex = 40
        Me.btn5000SRwWithEncBlockListAdd.Text = "add"
        Me.btn5000SRwWithEncBlockListAdd.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(53, 206)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(62, 12)
        Me.Label33.TabIndex = 39
        Me.Label33.Text = "ブロックリスト"
        '
        'lst5000SRwWithEncBlockList
        '
        Me.lst5000SRwWithEncBlockList.FormattingEnabled = True
        Me.lst5000SRwWithEncBlockList.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.lst5000SRwWithEncBlockList.ItemHeight = 12
        Me.lst5000SRwWithEncBlockList.Location = New System.Drawing.Point(121, 204)
        Me.lst5000SRwWithEncBlockList.Name = "lst5000SRwWithEncBlockList"
        Me.lst5000SRwWithEncBlockList.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lst5000SRwWithEncBlockList.Size = New System.Drawing.Size(65, 184)
        Me.lst5000SRwWithEncBlockList.TabIndex = 38
        '
        'num5000SRwWithEncBlockNum
        '
        Me.num5000SRwWithEncBlockNum.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.num5000SRwWithEncBlockNum.Location = New System.Drawing.Point(126, 144)
        Me.num5000SRwWithEncBlockNum.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.num5000SRwWithEncBlockNum.Name = "num5000SRwWithEncBlockNum"
        Me.num5000SRwWithEncBlockNum.Size = New System.Drawing.Size(60, 19)
        Me.num5000SRwWithEncBlockNum.TabIndex = 37
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(58, 146)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(62, 12)
        Me.Label31.TabIndex = 36
        Me.Label31.Text = "ブロック番号"
        '
        'num5000SRwWithEncServiceCodeOrder
        '
        Me.num5000SRwWithEncServiceCodeOrder.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.num5000SRwWithEncServiceCodeOrder.Location = New System.Drawing.Point(126, 119)
        Me.num5000SRwWithEncServiceCodeOrder.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.num5000SRwWithEncServiceCodeOrder.Name = "num5000SRwWithEncServiceCodeOrder"
        Me.num5000SRwWithEncServiceCodeOrder.Size = New System.Drawing.Size(40, 19)
        Me.num5000SRwWithEncServiceCodeOrder.TabIndex = 35
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(3, 121)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(117, 12)
        Me.Label30.TabIndex = 34
        Me.Label30.Text = "サービスコードリスト順番"
        '
        'txt5000SRwWithEncAccessMode
        '
        Me.txt5000SRwWithEncAccessMode.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SRwWithEncAccessMode.Location = New System.Drawing.Point(126, 94)
        Me.txt5000SRwWithEncAccessMode.MaxLength = 3
        Me.txt5000SRwWithEncAccessMode.Name = "txt5000SRwWithEncAccessMode"
        Me.txt5000SRwWithEncAccessMode.Size = New System.Drawing.Size(30, 19)
        Me.txt5000SRwWithEncAccessMode.TabIndex = 33
        Me.txt5000SRwWithEncAccessMode.Text = "000"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(13, 97)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(107, 12)
        Me.Label28.TabIndex = 32
        Me.Label28.Text = "アクセスモード(2進数)"
        '
        'num5000SRwWithEncBlockElemCnt
        '
        Me.num5000SRwWithEncBlockElemCnt.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.num5000SRwWithEncBlockElemCnt.Location = New System.Drawing.Point(126, 51)
        Me.num5000SRwWithEncBlockElemCnt.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.num5000SRwWithEncBlockElemCnt.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.num5000SRwWithEncBlockElemCnt.Name = "num5000SRwWithEncBlockElemCnt"
        Me.num5000SRwWithEncBlockElemCnt.Size = New System.Drawing.Size(40, 19)
        Me.num5000SRwWithEncBlockElemCnt.TabIndex = 30
        Me.num5000SRwWithEncBlockElemCnt.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(70, 53)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(50, 12)
        Me.Label29.TabIndex = 29
        Me.Label29.Text = "ブロック数"
        '
        'tabp5000SLiteS
        '
        Me.tabp5000SLiteS.Controls.Add(Me.Panel2)
        Me.tabp5000SLiteS.Controls.Add(Me.Panel1)
        Me.tabp5000SLiteS.Controls.Add(Me.num5000SLiteSReadBlockCnt)
        Me.tabp5000SLiteS.Controls.Add(Me.Label80)
        Me.tabp5000SLiteS.Controls.Add(Me.num5000SLiteSReadBlockNo4)
        Me.tabp5000SLiteS.Controls.Add(Me.Label78)
        Me.tabp5000SLiteS.Controls.Add(Me.num5000SLiteSReadBlockNo3)
        Me.tabp5000SLiteS.Controls.Add(Me.Label79)
        Me.tabp5000SLiteS.Controls.Add(Me.num5000SLiteSReadBlockNo2)
        Me.tabp5000SLiteS.Controls.Add(Me.Label85)
        Me.tabp5000SLiteS.Controls.Add(Me.num5000SLiteSReadBlockNo1)
        Me.tabp5000SLiteS.Controls.Add(Me.Label86)
        Me.tabp5000SLiteS.Controls.Add(Me.num5000SLiteSWriteBlockNo)
        Me.tabp5000SLiteS.Controls.Add(Me.Label87)
        Me.tabp5000SLiteS.Controls.Add(Me.txt5000SLiteSWriteBlockData)
        Me.tabp5000SLiteS.Controls.Add(Me.lst5000SLiteSReadBlockData)
        Me.tabp5000SLiteS.Controls.Add(Me.btn5000SLiteSWrite)
        Me.tabp5000SLiteS.Controls.Add(Me.btn5000SLiteSRead)
        Me.tabp5000SLiteS.Controls.Add(Me.tab5000SLiteSAuth)
        Me.tabp5000SLiteS.Location = New System.Drawing.Point(4, 22)
        Me.tabp5000SLiteS.Name = "tabp5000SLiteS"
        Me.tabp5000SLiteS.Size = New System.Drawing.Size(603, 432)
        Me.tabp5000SLiteS.TabIndex = 11
        Me.tabp5000SLiteS.Text = "Lite-S"
        Me.tabp5000SLiteS.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.rad5000SLiteSWriteMacDisable)
        Me.Panel2.Controls.Add(Me.rad5000SLiteSWriteMacEnable)
        Me.Panel2.Location = New System.Drawing.Point(179, 373)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(150, 23)
        Me.Panel2.TabIndex = 101
        '
        'rad5000SLiteSWriteMacDisable
        '
        Me.rad5000SLiteSWriteMacDisable.AutoSize = True
        Me.rad5000SLiteSWriteMacDisable.Checked = True
        Me.rad5000SLiteSWriteMacDisable.Location = New System.Drawing.Point(3, 3)
        Me.rad5000SLiteSWriteMacDisable.Name = "rad5000SLiteSWriteMacDisable"
        Me.rad5000SLiteSWriteMacDisable.Size = New System.Drawing.Size(67, 16)
        Me.rad5000SLiteSWriteMacDisable.TabIndex = 88
        Me.rad5000SLiteSWriteMacDisable.TabStop = True
        Me.rad5000SLiteSWriteMacDisable.Text = "MACなし"
        Me.rad5000SLiteSWriteMacDisable.UseVisualStyleBackColor = True
        '
        'rad5000SLiteSWriteMacEnable
        '
        Me.rad5000SLiteSWriteMacEnable.AutoSize = True
        Me.rad5000SLiteSWriteMacEnable.Location = New System.Drawing.Point(76, 3)
        Me.rad5000SLiteSWriteMacEnable.Name = "rad5000SLiteSWriteMacEnable"
        Me.rad5000SLiteSWriteMacEnable.Size = New System.Drawing.Size(66, 16)
        Me.rad5000SLiteSWriteMacEnable.TabIndex = 89
        Me.rad5000SLiteSWriteMacEnable.Text = "MACあり"
        Me.rad5000SLiteSWriteMacEnable.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rad5000SLiteSReadMacDisable)
        Me.Panel1.Controls.Add(Me.rad5000SLiteSReadMacEnable)
        Me.Panel1.Location = New System.Drawing.Point(179, 210)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(150, 23)
        Me.Panel1.TabIndex = 100
        '
        'rad5000SLiteSReadMacDisable
        '
        Me.rad5000SLiteSReadMacDisable.AutoSize = True
        Me.rad5000SLiteSReadMacDisable.Checked = True
        Me.rad5000SLiteSReadMacDisable.Location = New System.Drawing.Point(3, 3)
        Me.rad5000SLiteSReadMacDisable.Name = "rad5000SLiteSReadMacDisable"
        Me.rad5000SLiteSReadMacDisable.Size = New System.Drawing.Size(67, 16)
        Me.rad5000SLiteSReadMacDisable.TabIndex = 84
        Me.rad5000SLiteSReadMacDisable.TabStop = True
        Me.rad5000SLiteSReadMacDisable.Text = "MACなし"
        Me.rad5000SLiteSReadMacDisable.UseVisualStyleBackColor = True
        '
        'rad5000SLiteSReadMacEnable
        '
        Me.rad5000SLiteSReadMacEnable.AutoSize = True
        Me.rad5000SLiteSReadMacEnable.Location = New System.Drawing.Point(76, 3)
        Me.rad5000SLiteSReadMacEnable.Name = "rad5000SLiteSReadMacEnable"
        Me.rad5000SLiteSReadMacEnable.Size = New System.Drawing.Size(66, 16)
        Me.rad5000SLiteSReadMacEnable.TabIndex = 85
        Me.rad5000SLiteSReadMacEnable.Text = "MACあり"
        Me.rad5000SLiteSReadMacEnable.UseVisualStyleBackColor = True
        '
        'num5000SLiteSReadBlockCnt
        '
        Me.num5000SLiteSReadBlockCnt.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.num5000SLiteSReadBlockCnt.Location = New System.Drawing.Point(123, 239)
        Me.num5000SLiteSReadBlockCnt.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.num5000SLiteSReadBlockCnt.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.num5000SLiteSReadBlockCnt.Name = "num5000SLiteSReadBlockCnt"
        Me.num5000SLiteSReadBlockCnt.Size = New System.Drawing.Size(35, 19)
        Me.num5000SLiteSReadBlockCnt.TabIndex = 99
        Me.num5000SLiteSReadBlockCnt.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(67, 241)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(50, 12)
        Me.Label80.TabIndex = 98
        Me.Label80.Text = "ブロック数"
        '
        'num5000SLiteSReadBlockNo4
        '
        Me.num5000SLiteSReadBlockNo4.Enabled = False
        Me.num5000SLiteSReadBlockNo4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.num5000SLiteSReadBlockNo4.Location = New System.Drawing.Point(123, 339)
        Me.num5000SLiteSReadBlockNo4.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.num5000SLiteSReadBlockNo4.Name = "num5000SLiteSReadBlockNo4"
        Me.num5000SLiteSReadBlockNo4.Size = New System.Drawing.Size(50, 19)
        Me.num5000SLiteSReadBlockNo4.TabIndex = 97
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(49, 341)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(68, 12)
        Me.Label78.TabIndex = 96
        Me.Label78.Text = "ブロック番号4"
        '
        'num5000SLiteSReadBlockNo3
        '
        Me.num5000SLiteSReadBlockNo3.Enabled = False
        Me.num5000SLiteSReadBlockNo3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.num5000SLiteSReadBlockNo3.Location = New System.Drawing.Point(123, 314)
        Me.num5000SLiteSReadBlockNo3.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.num5000SLiteSReadBlockNo3.Name = "num5000SLiteSReadBlockNo3"
        Me.num5000SLiteSReadBlockNo3.Size = New System.Drawing.Size(50, 19)
        Me.num5000SLiteSReadBlockNo3.TabIndex = 95
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(49, 316)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(68, 12)
        Me.Label79.TabIndex = 94
        Me.Label79.Text = "ブロック番号3"
        '
        'num5000SLiteSReadBlockNo2
        '
        Me.num5000SLiteSReadBlockNo2.Enabled = False
        Me.num5000SLiteSReadBlockNo2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.num5000SLiteSReadBlockNo2.Location = New System.Drawing.Point(123, 289)
        Me.num5000SLiteSReadBlockNo2.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.num5000SLiteSReadBlockNo2.Name = "num5000SLiteSReadBlockNo2"
        Me.num5000SLiteSReadBlockNo2.Size = New System.Drawing.Size(50, 19)
        Me.num5000SLiteSReadBlockNo2.TabIndex = 93
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(49, 291)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(68, 12)
        Me.Label85.TabIndex = 92
        Me.Label85.Text = "ブロック番号2"
        '
        'num5000SLiteSReadBlockNo1
        '
        Me.num5000SLiteSReadBlockNo1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.num5000SLiteSReadBlockNo1.Location = New System.Drawing.Point(123, 264)
        Me.num5000SLiteSReadBlockNo1.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.num5000SLiteSReadBlockNo1.Name = "num5000SLiteSReadBlockNo1"
        Me.num5000SLiteSReadBlockNo1.Size = New System.Drawing.Size(50, 19)
        Me.num5000SLiteSReadBlockNo1.TabIndex = 91
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(49, 266)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(68, 12)
        Me.Label86.TabIndex = 90
        Me.Label86.Text = "ブロック番号1"
        '
        'num5000SLiteSWriteBlockNo
        '
        Me.num5000SLiteSWriteBlockNo.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.num5000SLiteSWriteBlockNo.Location = New System.Drawing.Point(123, 402)
        Me.num5000SLiteSWriteBlockNo.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.num5000SLiteSWriteBlockNo.Name = "num5000SLiteSWriteBlockNo"
        Me.num5000SLiteSWriteBlockNo.Size = New System.Drawing.Size(50, 19)
        Me.num5000SLiteSWriteBlockNo.TabIndex = 87
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(55, 404)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(62, 12)
        Me.Label87.TabIndex = 86
        Me.Label87.Text = "ブロック番号"
        '
        'txt5000SLiteSWriteBlockData
        '
        Me.txt5000SLiteSWriteBlockData.Location = New System.Drawing.Point(179, 401)
        Me.txt5000SLiteSWriteBlockData.Mask = "AA AA AA AA AA AA AA AA AA AA AA AA AA AA AA AA"
        Me.txt5000SLiteSWriteBlockData.Name = "txt5000SLiteSWriteBlockData"
        Me.txt5000SLiteSWriteBlockData.Size = New System.Drawing.Size(340, 19)
        Me.txt5000SLiteSWriteBlockData.TabIndex = 83
        Me.txt5000SLiteSWriteBlockData.Text = "00000000000000000000000000000000"
        '
        'lst5000SLiteSReadBlockData
        '
        Me.lst5000SLiteSReadBlockData.BackColor = System.Drawing.SystemColors.Control
        Me.lst5000SLiteSReadBlockData.FormattingEnabled = True
        Me.lst5000SLiteSReadBlockData.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.lst5000SLiteSReadBlockData.ItemHeight = 12
        Me.lst5000SLiteSReadBlockData.Location = New System.Drawing.Point(179, 264)
        Me.lst5000SLiteSReadBlockData.Name = "lst5000SLiteSReadBlockData"
        Me.lst5000SLiteSReadBlockData.ScrollAlwaysVisible = True
        Me.lst5000SLiteSReadBlockData.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lst5000SLiteSReadBlockData.Size = New System.Drawing.Size(345, 88)
        Me.lst5000SLiteSReadBlockData.TabIndex = 82
        '
        'btn5000SLiteSWrite
        '
        Me.btn5000SLiteSWrite.Location = New System.Drawing.Point(33, 373)
        Me.btn5000SLiteSWrite.Name = "btn5000SLiteSWrite"
        Me.btn5000SLiteSWrite.Size = New System.Drawing.Size(140, 23)
        Me.btn5000SLiteSWrite.TabIndex = 81
        Me.btn5000SLiteSWrite.Text = "Lite-S Write"
        Me.btn5000SLiteSWrite.UseVisualStyleBackColor = True
        '
        'btn5000SLiteSRead
        '
        Me.btn5000SLiteSRead.Location = New System.Drawing.Point(33, 210)
        Me.btn5000SLiteSRead.Name = "btn5000SLiteSRead"
        Me.btn5000SLiteSRead.Size = New System.Drawing.Size(140, 23)
        Me.btn5000SLiteSRead.TabIndex = 80
        Me.btn5000SLiteSRead.Text = "Lite-S Read"
        Me.btn5000SLiteSRead.UseVisualStyleBackColor = True
        '
        'tab5000SLiteSAuth
        '
        Me.tab5000SLiteSAuth.Controls.Add(Me.tabp5000SLiteSAuth)
        Me.tab5000SLiteSAuth.Controls.Add(Me.tabp5000SLiteSAuthRegKey)
        Me.tab5000SLiteSAuth.Location = New System.Drawing.Point(3, 3)
        Me.tab5000SLiteSAuth.Name = "tab5000SLiteSAuth"
        Me.tab5000SLiteSAuth.SelectedIndex = 0
        Me.tab5000SLiteSAuth.Size = New System.Drawing.Size(552, 201)
        Me.tab5000SLiteSAuth.TabIndex = 2
        '
        'tabp5000SLiteSAuth
        '
        Me.tabp5000SLiteSAuth.Controls.Add(Me.txt5000SLiteSAuthCardKey)
        Me.tabp5000SLiteSAuth.Controls.Add(Me.btn5000SLiteSAuth)
        Me.tabp5000SLiteSAuth.Controls.Add(Me.txt5000SLiteSServiceCode)
        Me.tabp5000SLiteSAuth.Controls.Add(Me.rad5000SLiteSInternalAuth)
        Me.tabp5000SLiteSAuth.Controls.Add(Me.Label41)
        Me.tabp5000SLiteSAuth.Controls.Add(Me.rad5000SLiteSExternalAuth)
        Me.tabp5000SLiteSAuth.Controls.Add(Me.Label40)
        Me.tabp5000SLiteSAuth.Location = New System.Drawing.Point(4, 22)
        Me.tabp5000SLiteSAuth.Name = "tabp5000SLiteSAuth"
        Me.tabp5000SLiteSAuth.Padding = New System.Windows.Forms.Padding(3)
        Me.tabp5000SLiteSAuth.Size = New System.Drawing.Size(544, 175)
        Me.tabp5000SLiteSAuth.TabIndex = 0
        Me.tabp5000SLiteSAuth.Text = "Authentication"
        Me.tabp5000SLiteSAuth.UseVisualStyleBackColor = True
        '
        'txt5000SLiteSAuthCardKey
        '
        Me.txt5000SLiteSAuthCardKey.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SLiteSAuthCardKey.Location = New System.Drawing.Point(96, 88)
        Me.txt5000SLiteSAuthCardKey.MaxLength = 32
        Me.txt5000SLiteSAuthCardKey.Name = "txt5000SLiteSAuthCardKey"
        Me.txt5000SLiteSAuthCardKey.Size = New System.Drawing.Size(300, 19)
        Me.txt5000SLiteSAuthCardKey.TabIndex = 53
        '
        'btn5000SLiteSAuth
        '
        Me.btn5000SLiteSAuth.Location = New System.Drawing.Point(6, 6)
        Me.btn5000SLiteSAuth.Name = "btn5000SLiteSAuth"
        Me.btn5000SLiteSAuth.Size = New System.Drawing.Size(140, 23)
        Me.btn5000SLiteSAuth.TabIndex = 24
        Me.btn5000SLiteSAuth.Text = "Authentication"
        Me.btn5000SLiteSAuth.UseVisualStyleBackColor = True
        '
        'txt5000SLiteSServiceCode
        '
        Me.txt5000SLiteSServiceCode.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SLiteSServiceCode.Location = New System.Drawing.Point(96, 63)
        Me.txt5000SLiteSServiceCode.MaxLength = 4
        Me.txt5000SLiteSServiceCode.Name = "txt5000SLiteSServiceCode"
        Me.txt5000SLiteSServiceCode.Size = New System.Drawing.Size(45, 19)
        Me.txt5000SLiteSServiceCode.TabIndex = 52
        '
        'rad5000SLiteSInternalAuth
        '
        Me.rad5000SLiteSInternalAuth.AutoSize = True
        Me.rad5000SLiteSInternalAuth.Checked = True
        Me.rad5000SLiteSInternalAuth.Location = New System.Drawing.Point(6, 35)
        Me.rad5000SLiteSInternalAuth.Name = "rad5000SLiteSInternalAuth"
        Me.rad5000SLiteSInternalAuth.Size = New System.Drawing.Size(71, 16)
        Me.rad5000SLiteSInternalAuth.TabIndex = 25
        Me.rad5000SLiteSInternalAuth.TabStop = True
        Me.rad5000SLiteSInternalAuth.Text = "内部認証"
        Me.rad5000SLiteSInternalAuth.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(13, 91)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(77, 12)
        Me.Label41.TabIndex = 28
        Me.Label41.Text = "Lite-Sカード鍵"
        '
        'rad5000SLiteSExternalAuth
        '
        Me.rad5000SLiteSExternalAuth.AutoSize = True
        Me.rad5000SLiteSExternalAuth.Location = New System.Drawing.Point(83, 35)
        Me.rad5000SLiteSExternalAuth.Name = "rad5000SLiteSExternalAuth"
        Me.rad5000SLiteSExternalAuth.Size = New System.Drawing.Size(125, 16)
        Me.rad5000SLiteSExternalAuth.TabIndex = 26
        Me.rad5000SLiteSExternalAuth.Text = "内部認証+外部認証"
        Me.rad5000SLiteSExternalAuth.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(21, 66)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(69, 12)
        Me.Label40.TabIndex = 27
        Me.Label40.Text = "サービスコード"
        '
        'tabp5000SLiteSAuthRegKey
        '
        Me.tabp5000SLiteSAuthRegKey.Controls.Add(Me.GroupBox10)
        Me.tabp5000SLiteSAuthRegKey.Controls.Add(Me.btn5000SLiteSAuthRegKey)
        Me.tabp5000SLiteSAuthRegKey.Controls.Add(Me.GroupBox9)
        Me.tabp5000SLiteSAuthRegKey.Controls.Add(Me.rad5000SLiteSRegKeyInternalAuth)
        Me.tabp5000SLiteSAuthRegKey.Controls.Add(Me.txt5000SLiteSRegKeyVer)
        Me.tabp5000SLiteSAuthRegKey.Controls.Add(Me.rad5000SLiteSRegKeyExternalAuth)
        Me.tabp5000SLiteSAuthRegKey.Controls.Add(Me.Label73)
        Me.tabp5000SLiteSAuthRegKey.Controls.Add(Me.Label77)
        Me.tabp5000SLiteSAuthRegKey.Controls.Add(Me.txt5000SLiteSRegKeyId)
        Me.tabp5000SLiteSAuthRegKey.Location = New System.Drawing.Point(4, 22)
        Me.tabp5000SLiteSAuthRegKey.Name = "tabp5000SLiteSAuthRegKey"
        Me.tabp5000SLiteSAuthRegKey.Padding = New System.Windows.Forms.Padding(3)
        Me.tabp5000SLiteSAuthRegKey.Size = New System.Drawing.Size(544, 175)
        Me.tabp5000SLiteSAuthRegKey.TabIndex = 1
        Me.tabp5000SLiteSAuthRegKey.Text = "Authentication(Reg Key)"
        Me.tabp5000SLiteSAuthRegKey.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.rad5000SLiteSRegKeyStorageSelRwsam)
        Me.GroupBox10.Controls.Add(Me.rad5000SLiteSRegKeyStorageSelRam)
        Me.GroupBox10.Location = New System.Drawing.Point(8, 121)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(158, 37)
        Me.GroupBox10.TabIndex = 56
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "登録先指定"
        '
        'rad5000SLiteSRegKeyStorageSelRwsam
        '
        Me.rad5000SLiteSRegKeyStorageSelRwsam.AutoSize = True
        Me.rad5000SLiteSRegKeyStorageSelRwsam.Location = New System.Drawing.Point(6, 15)
        Me.rad5000SLiteSRegKeyStorageSelRwsam.Name = "rad5000SLiteSRegKeyStorageSelRwsam"
        Me.rad5000SLiteSRegKeyStorageSelRwsam.Size = New System.Drawing.Size(84, 16)
        Me.rad5000SLiteSRegKeyStorageSelRwsam.TabIndex = 2
        Me.rad5000SLiteSRegKeyStorageSelRwsam.Text = "FeliCa SAM"
        Me.rad5000SLiteSRegKeyStorageSelRwsam.UseVisualStyleBackColor = True
        '
        'rad5000SLiteSRegKeyStorageSelRam
        '
        Me.rad5000SLiteSRegKeyStorageSelRam.AutoSize = True
        Me.rad5000SLiteSRegKeyStorageSelRam.Checked = True
        Me.rad5000SLiteSRegKeyStorageSelRam.Location = New System.Drawing.Point(96, 15)
        Me.rad5000SLiteSRegKeyStorageSelRam.Name = "rad5000SLiteSRegKeyStorageSelRam"
        Me.rad5000SLiteSRegKeyStorageSelRam.Size = New System.Drawing.Size(46, 16)
        Me.rad5000SLiteSRegKeyStorageSelRam.TabIndex = 3
        Me.rad5000SLiteSRegKeyStorageSelRam.TabStop = True
        Me.rad5000SLiteSRegKeyStorageSelRam.Text = "R/W"
        Me.rad5000SLiteSRegKeyStorageSelRam.UseVisualStyleBackColor = True
        '
        'btn5000SLiteSAuthRegKey
        '
        Me.btn5000SLiteSAuthRegKey.Location = New System.Drawing.Point(6, 6)
        Me.btn5000SLiteSAuthRegKey.Name = "btn5000SLiteSAuthRegKey"
        Me.btn5000SLiteSAuthRegKey.Size = New System.Drawing.Size(140, 23)
        Me.btn5000SLiteSAuthRegKey.TabIndex = 24
        Me.btn5000SLiteSAuthRegKey.Text = "Authentication(Reg Key)"
        Me.btn5000SLiteSAuthRegKey.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.rad5000SLiteSRegKeySelCardKey)
        Me.GroupBox9.Controls.Add(Me.rad5000SLiteSRegKeySelMasterKey)
        Me.GroupBox9.Location = New System.Drawing.Point(8, 57)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(158, 58)
        Me.GroupBox9.TabIndex = 55
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "鍵指定タイプ"
        '
        'rad5000SLiteSRegKeySelCardKey
        '
        Me.rad5000SLiteSRegKeySelCardKey.AutoSize = True
        Me.rad5000SLiteSRegKeySelCardKey.Checked = True
        Me.rad5000SLiteSRegKeySelCardKey.Location = New System.Drawing.Point(6, 18)
        Me.rad5000SLiteSRegKeySelCardKey.Name = "rad5000SLiteSRegKeySelCardKey"
        Me.rad5000SLiteSRegKeySelCardKey.Size = New System.Drawing.Size(95, 16)
        Me.rad5000SLiteSRegKeySelCardKey.TabIndex = 4
        Me.rad5000SLiteSRegKeySelCardKey.TabStop = True
        Me.rad5000SLiteSRegKeySelCardKey.Text = "Lite-Sカード鍵"
        Me.rad5000SLiteSRegKeySelCardKey.UseVisualStyleBackColor = True
        '
        'rad5000SLiteSRegKeySelMasterKey
        '
        Me.rad5000SLiteSRegKeySelMasterKey.AutoSize = True
        Me.rad5000SLiteSRegKeySelMasterKey.Location = New System.Drawing.Point(6, 40)
        Me.rad5000SLiteSRegKeySelMasterKey.Name = "rad5000SLiteSRegKeySelMasterKey"
        Me.rad5000SLiteSRegKeySelMasterKey.Size = New System.Drawing.Size(139, 16)
        Me.rad5000SLiteSRegKeySelMasterKey.TabIndex = 5
        Me.rad5000SLiteSRegKeySelMasterKey.Text = "Lite-S個別化マスター鍵"
        Me.rad5000SLiteSRegKeySelMasterKey.UseVisualStyleBackColor = True
        '
        'rad5000SLiteSRegKeyInternalAuth
        '
        Me.rad5000SLiteSRegKeyInternalAuth.AutoSize = True
        Me.rad5000SLiteSRegKeyInternalAuth.Checked = True
        Me.rad5000SLiteSRegKeyInternalAuth.Location = New System.Drawing.Point(6, 35)
        Me.rad5000SLiteSRegKeyInternalAuth.Name = "rad5000SLiteSRegKeyInternalAuth"
        Me.rad5000SLiteSRegKeyInternalAuth.Size = New System.Drawing.Size(71, 16)
        Me.rad5000SLiteSRegKeyInternalAuth.TabIndex = 25
        Me.rad5000SLiteSRegKeyInternalAuth.TabStop = True
        Me.rad5000SLiteSRegKeyInternalAuth.Text = "内部認証"
        Me.rad5000SLiteSRegKeyInternalAuth.UseVisualStyleBackColor = True
        '
        'txt5000SLiteSRegKeyVer
        '
        Me.txt5000SLiteSRegKeyVer.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SLiteSRegKeyVer.Location = New System.Drawing.Point(240, 135)
        Me.txt5000SLiteSRegKeyVer.MaxLength = 4
        Me.txt5000SLiteSRegKeyVer.Name = "txt5000SLiteSRegKeyVer"
        Me.txt5000SLiteSRegKeyVer.Size = New System.Drawing.Size(45, 19)
        Me.txt5000SLiteSRegKeyVer.TabIndex = 54
        '
        'rad5000SLiteSRegKeyExternalAuth
        '
        Me.rad5000SLiteSRegKeyExternalAuth.AutoSize = True
        Me.rad5000SLiteSRegKeyExternalAuth.Location = New System.Drawing.Point(83, 35)
        Me.rad5000SLiteSRegKeyExternalAuth.Name = "rad5000SLiteSRegKeyExternalAuth"
        Me.rad5000SLiteSRegKeyExternalAuth.Size = New System.Drawing.Size(125, 16)
        Me.rad5000SLiteSRegKeyExternalAuth.TabIndex = 26
        Me.rad5000SLiteSRegKeyExternalAuth.Text = "内部認証+外部認証"
        Me.rad5000SLiteSRegKeyExternalAuth.UseVisualStyleBackColor = True
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(172, 138)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(62, 12)
        Me.Label73.TabIndex = 53
        Me.Label73.Text = "鍵バージョン"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(206, 113)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(28, 12)
        Me.Label77.TabIndex = 27
        Me.Label77.Text = "鍵ID"
        '
        'txt5000SLiteSRegKeyId
        '
        Me.txt5000SLiteSRegKeyId.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SLiteSRegKeyId.Location = New System.Drawing.Point(240, 110)
        Me.txt5000SLiteSRegKeyId.MaxLength = 4
        Me.txt5000SLiteSRegKeyId.Name = "txt5000SLiteSRegKeyId"
        Me.txt5000SLiteSRegKeyId.Size = New System.Drawing.Size(45, 19)
        Me.txt5000SLiteSRegKeyId.TabIndex = 52
        '
        'tapb5000SKeyRegister
        '
        Me.tapb5000SKeyRegister.Controls.Add(Me.listv5000SRegisteredKeyInfo)
        Me.tapb5000SKeyRegister.Controls.Add(Me.Label45)
        Me.tapb5000SKeyRegister.Controls.Add(Me.btn5000SKeyGet)
        Me.tapb5000SKeyRegister.Controls.Add(Me.grb5000SKeyRegDegenerateKey)
        Me.tapb5000SKeyRegister.Controls.Add(Me.grb5000SKeyRegDivCode)
        Me.tapb5000SKeyRegister.Controls.Add(Me.grb5000SKeyRegLiteSKey)
        Me.tapb5000SKeyRegister.Controls.Add(Me.grb5000SKeyRegNodeKey)
        Me.tapb5000SKeyRegister.Controls.Add(Me.txt5000SKeyRegKey)
        Me.tapb5000SKeyRegister.Controls.Add(Me.Label50)
        Me.tapb5000SKeyRegister.Controls.Add(Me.btn5000SKeyDelete)
        Me.tapb5000SKeyRegister.Controls.Add(Me.btn5000SKeyRegister)
        Me.tapb5000SKeyRegister.Controls.Add(Me.rad5000SKeyRegRwsam)
        Me.tapb5000SKeyRegister.Controls.Add(Me.rad5000SKeyRegRam)
        Me.tapb5000SKeyRegister.Controls.Add(Me.Label44)
        Me.tapb5000SKeyRegister.Controls.Add(Me.cmb5000SKeyRegKeyType)
        Me.tapb5000SKeyRegister.Location = New System.Drawing.Point(4, 22)
        Me.tapb5000SKeyRegister.Name = "tapb5000SKeyRegister"
        Me.tapb5000SKeyRegister.Padding = New System.Windows.Forms.Padding(3)
        Me.tapb5000SKeyRegister.Size = New System.Drawing.Size(603, 432)
        Me.tapb5000SKeyRegister.TabIndex = 10
        Me.tapb5000SKeyRegister.Text = "Key Register"
        Me.tapb5000SKeyRegister.UseVisualStyleBackColor = True
        '
        'listv5000SRegisteredKeyInfo
        '
        Me.listv5000SRegisteredKeyInfo.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.listv5000SRegisteredKeyInfo.HideSelection = False
        Me.listv5000SRegisteredKeyInfo.Location = New System.Drawing.Point(162, 284)
        Me.listv5000SRegisteredKeyInfo.Name = "listv5000SRegisteredKeyInfo"
        Me.listv5000SRegisteredKeyInfo.Size = New System.Drawing.Size(300, 132)
        Me.listv5000SRegisteredKeyInfo.TabIndex = 47
        Me.listv5000SRegisteredKeyInfo.UseCompatibleStateImageBehavior = False
        Me.listv5000SRegisteredKeyInfo.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        Me.ColumnHeader1.Width = 45
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = ""
        Me.ColumnHeader2.Width = 45
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = ""
        Me.ColumnHeader3.Width = 45
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = ""
        Me.ColumnHeader4.Width = 150
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(162, 269)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(89, 12)
        Me.Label45.TabIndex = 45
        Me.Label45.Text = "登録鍵情報一覧"
        '
        'btn5000SKeyGet
        '
        Me.btn5000SKeyGet.Location = New System.Drawing.Point(473, 6)
        Me.btn5000SKeyGet.Name = "btn5000SKeyGet"
        Me.btn5000SKeyGet.Size = New System.Drawing.Size(75, 23)
        Me.btn5000SKeyGet.TabIndex = 44
        Me.btn5000SKeyGet.Text = "Get"
        Me.btn5000SKeyGet.UseVisualStyleBackColor = True
        '
        'grb5000SKeyRegDegenerateKey
        '
        Me.grb5000SKeyRegDegenerateKey.Controls.Add(Me.Label54)
        Me.grb5000SKeyRegDegenerateKey.Controls.Add(Me.txt5000SKeyRegDegenerateKeySysCode)
        Me.grb5000SKeyRegDegenerateKey.Controls.Add(Me.Label57)
        Me.grb5000SKeyRegDegenerateKey.Controls.Add(Me.txt5000SKeyRegDegenerateKeyKeyCode)
        Me.grb5000SKeyRegDegenerateKey.Controls.Add(Me.Label58)
        Me.grb5000SKeyRegDegenerateKey.Controls.Add(Me.txt5000SKeyRegDegenerateKeyKeyVer)
        Me.grb5000SKeyRegDegenerateKey.Controls.Add(Me.num5000SKeyRegDegenerateKeyNodeCnt)
        Me.grb5000SKeyRegDegenerateKey.Controls.Add(Me.txt5000SKeyRegDegenerateKeyNodeCode)
        Me.grb5000SKeyRegDegenerateKey.Controls.Add(Me.Label59)
        Me.grb5000SKeyRegDegenerateKey.Controls.Add(Me.btn5000SKeyRegDegenerateKeyNodeCodeRemove)
        Me.grb5000SKeyRegDegenerateKey.Controls.Add(Me.Label60)
        Me.grb5000SKeyRegDegenerateKey.Controls.Add(Me.btn5000SKeyRegDegenerateKeyNodeCodeAdd)
        Me.grb5000SKeyRegDegenerateKey.Controls.Add(Me.lst5000SKeyRegDegenerateKeyNodeCode)
        Me.grb5000SKeyRegDegenerateKey.Location = New System.Drawing.Point(6, 155)
        Me.grb5000SKeyRegDegenerateKey.Name = "grb5000SKeyRegDegenerateKey"
        Me.grb5000SKeyRegDegenerateKey.Size = New System.Drawing.Size(150, 261)
        Me.grb5000SKeyRegDegenerateKey.TabIndex = 42
        Me.grb5000SKeyRegDegenerateKey.TabStop = False
        Me.grb5000SKeyRegDegenerateKey.Text = "GSK/USK/GK"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(6, 21)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(70, 12)
        Me.Label54.TabIndex = 29
        Me.Label54.Text = "システムコード"
        '
        'txt5000SKeyRegDegenerateKeySysCode
        '
        Me.txt5000SKeyRegDegenerateKeySysCode.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SKeyRegDegenerateKeySysCode.Location = New System.Drawing.Point(82, 18)
        Me.txt5000SKeyRegDegenerateKeySysCode.MaxLength = 4
        Me.txt5000SKeyRegDegenerateKeySysCode.Name = "txt5000SKeyRegDegenerateKeySysCode"
        Me.txt5000SKeyRegDegenerateKeySysCode.Size = New System.Drawing.Size(45, 19)
        Me.txt5000SKeyRegDegenerateKeySysCode.TabIndex = 30
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(32, 46)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(44, 12)
        Me.Label57.TabIndex = 31
        Me.Label57.Text = "鍵コード"
        '
        'txt5000SKeyRegDegenerateKeyKeyCode
        '
        Me.txt5000SKeyRegDegenerateKeyKeyCode.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SKeyRegDegenerateKeyKeyCode.Location = New System.Drawing.Point(82, 43)
        Me.txt5000SKeyRegDegenerateKeyKeyCode.MaxLength = 4
        Me.txt5000SKeyRegDegenerateKeyKeyCode.Name = "txt5000SKeyRegDegenerateKeyKeyCode"
        Me.txt5000SKeyRegDegenerateKeyKeyCode.Size = New System.Drawing.Size(45, 19)
        Me.txt5000SKeyRegDegenerateKeyKeyCode.TabIndex = 32
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(14, 71)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(62, 12)
        Me.Label58.TabIndex = 33
        Me.Label58.Text = "鍵バージョン"
        '
        'txt5000SKeyRegDegenerateKeyKeyVer
        '
        Me.txt5000SKeyRegDegenerateKeyKeyVer.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SKeyRegDegenerateKeyKeyVer.Location = New System.Drawing.Point(82, 68)
        Me.txt5000SKeyRegDegenerateKeyKeyVer.MaxLength = 4
        Me.txt5000SKeyRegDegenerateKeyKeyVer.Name = "txt5000SKeyRegDegenerateKeyKeyVer"
        Me.txt5000SKeyRegDegenerateKeyKeyVer.Size = New System.Drawing.Size(45, 19)
        Me.txt5000SKeyRegDegenerateKeyKeyVer.TabIndex = 34
        '
        'num5000SKeyRegDegenerateKeyNodeCnt
        '
        Me.num5000SKeyRegDegenerateKeyNodeCnt.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.num5000SKeyRegDegenerateKeyNodeCnt.Location = New System.Drawing.Point(82, 93)
        Me.num5000SKeyRegDegenerateKeyNodeCnt.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.num5000SKeyRegDegenerateKeyNodeCnt.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.num5000SKeyRegDegenerateKeyNodeCnt.Name = "num5000SKeyRegDegenerateKeyNodeCnt"
        Me.num5000SKeyRegDegenerateKeyNodeCnt.Size = New System.Drawing.Size(35, 19)
        Me.num5000SKeyRegDegenerateKeyNodeCnt.TabIndex = 23
        Me.num5000SKeyRegDegenerateKeyNodeCnt.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txt5000SKeyRegDegenerateKeyNodeCode
        '
        Me.txt5000SKeyRegDegenerateKeyNodeCode.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SKeyRegDegenerateKeyNodeCode.Location = New System.Drawing.Point(82, 118)
        Me.txt5000SKeyRegDegenerateKeyNodeCode.MaxLength = 4
        Me.txt5000SKeyRegDegenerateKeyNodeCode.Name = "txt5000SKeyRegDegenerateKeyNodeCode"
        Me.txt5000SKeyRegDegenerateKeyNodeCode.Size = New System.Drawing.Size(45, 19)
        Me.txt5000SKeyRegDegenerateKeyNodeCode.TabIndex = 25
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(32, 95)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(44, 12)
        Me.Label59.TabIndex = 22
        Me.Label59.Text = "ノード数"
        '
        'btn5000SKeyRegDegenerateKeyNodeCodeRemove
        '
        Me.btn5000SKeyRegDegenerateKeyNodeCodeRemove.Location = New System.Drawing.Point(21, 172)
        Me.btn5000SKeyRegDegenerateKeyNodeCodeRemove.Name = "btn5000SKeyRegDegenerateKeyNodeCodeRemove"
        Me.btn5000SKeyRegDegenerateKeyNodeCodeRemove.Size = New System.Drawing.Size(55, 23)
        Me.btn5000SKeyRegDegenerateKeyNodeCodeRemove.TabIndex = 28
        Me.btn5000SKeyRegDegenerateKeyNodeCodeRemove.Text = "remove"
        Me.btn5000SKeyRegDegenerateKeyNodeCodeRemove.UseVisualStyleBackColor = True
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(17, 121)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(59, 12)
        Me.Label60.TabIndex = 24
        Me.Label60.Text = "ノードコード"
        '
        'btn5000SKeyRegDegenerateKeyNodeCodeAdd
        '
        Me.btn5000SKeyRegDegenerateKeyNodeCodeAdd.Location = New System.Drawing.Point(21, 143)
        Me.btn5000SKeyRegDegenerateKeyNodeCodeAdd.Name = "btn5000SKeyRegDegenerateKeyNodeCodeAdd"
        Me.btn5000SKeyRegDegenerateKeyNodeCodeAdd.Size = New System.Drawing.Size(55, 23)
        Me.btn5000SKeyRegDegenerateKeyNodeCodeAdd.TabIndex = 27
        Me.btn5000SKeyRegDegenerateKeyNodeCodeAdd.Text = "add"
        Me.btn5000SKeyRegDegenerateKeyNodeCodeAdd.UseVisualStyleBackColor = True
        '
        'lst5000SKeyRegDegenerateKeyNodeCode
        '
        Me.lst5000SKeyRegDegenerateKeyNodeCode.FormattingEnabled = True
        Me.lst5000SKeyRegDegenerateKeyNodeCode.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.lst5000SKeyRegDegenerateKeyNodeCode.ItemHeight = 12
        Me.lst5000SKeyRegDegenerateKeyNodeCode.Location = New System.Drawing.Point(82, 143)
        Me.lst5000SKeyRegDegenerateKeyNodeCode.Name = "lst5000SKeyRegDegenerateKeyNodeCode"
        Me.lst5000SKeyRegDegenerateKeyNodeCode.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lst5000SKeyRegDegenerateKeyNodeCode.Size = New System.Drawing.Size(45, 112)
        Me.lst5000SKeyRegDegenerateKeyNodeCode.TabIndex = 26
        '
        'grb5000SKeyRegDivCode
        '
        Me.grb5000SKeyRegDivCode.Controls.Add(Me.Label55)
        Me.grb5000SKeyRegDivCode.Controls.Add(Me.txt5000SKeyRegDivCodeSysCode)
        Me.grb5000SKeyRegDivCode.Controls.Add(Me.Label56)
        Me.grb5000SKeyRegDivCode.Controls.Add(Me.txt5000SKeyRegDivCodeCodeId)
        Me.grb5000SKeyRegDivCode.Location = New System.Drawing.Point(162, 155)
        Me.grb5000SKeyRegDivCode.Name = "grb5000SKeyRegDivCode"
        Me.grb5000SKeyRegDivCode.Size = New System.Drawing.Size(200, 67)
        Me.grb5000SKeyRegDivCode.TabIndex = 41
        Me.grb5000SKeyRegDivCode.TabStop = False
        Me.grb5000SKeyRegDivCode.Text = "個別化コード元データ/個別化コード"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(6, 21)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(70, 12)
        Me.Label55.TabIndex = 41
        Me.Label55.Text = "システムコード"
        '
        'txt5000SKeyRegDivCodeSysCode
        '
        Me.txt5000SKeyRegDivCodeSysCode.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SKeyRegDivCodeSysCode.Location = New System.Drawing.Point(82, 18)
        Me.txt5000SKeyRegDivCodeSysCode.MaxLength = 4
        Me.txt5000SKeyRegDivCodeSysCode.Name = "txt5000SKeyRegDivCodeSysCode"
        Me.txt5000SKeyRegDivCodeSysCode.Size = New System.Drawing.Size(45, 19)
        Me.txt5000SKeyRegDivCodeSysCode.TabIndex = 36
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(33, 46)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(43, 12)
        Me.Label56.TabIndex = 37
        Me.Label56.Text = "コードID"
        '
        'txt5000SKeyRegDivCodeCodeId
        '
        Me.txt5000SKeyRegDivCodeCodeId.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SKeyRegDivCodeCodeId.Location = New System.Drawing.Point(82, 43)
        Me.txt5000SKeyRegDivCodeCodeId.MaxLength = 4
        Me.txt5000SKeyRegDivCodeCodeId.Name = "txt5000SKeyRegDivCodeCodeId"
        Me.txt5000SKeyRegDivCodeCodeId.Size = New System.Drawing.Size(45, 19)
        Me.txt5000SKeyRegDivCodeCodeId.TabIndex = 38
        '
        'grb5000SKeyRegLiteSKey
        '
        Me.grb5000SKeyRegLiteSKey.Controls.Add(Me.Label53)
        Me.grb5000SKeyRegLiteSKey.Controls.Add(Me.txt5000SKeyRegLiteSKeySvcCode)
        Me.grb5000SKeyRegLiteSKey.Controls.Add(Me.Label51)
        Me.grb5000SKeyRegLiteSKey.Controls.Add(Me.txt5000SKeyRegLiteSKeyKeyId)
        Me.grb5000SKeyRegLiteSKey.Controls.Add(Me.Label52)
        Me.grb5000SKeyRegLiteSKey.Controls.Add(Me.txt5000SKeyRegLiteSKeyKeyVer)
        Me.grb5000SKeyRegLiteSKey.Location = New System.Drawing.Point(162, 56)
        Me.grb5000SKeyRegLiteSKey.Name = "grb5000SKeyRegLiteSKey"
        Me.grb5000SKeyRegLiteSKey.Size = New System.Drawing.Size(200, 93)
        Me.grb5000SKeyRegLiteSKey.TabIndex = 40
        Me.grb5000SKeyRegLiteSKey.TabStop = False
        Me.grb5000SKeyRegLiteSKey.Text = "Lite-S鍵/Lite-S個別化マスター鍵"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(6, 71)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(69, 12)
        Me.Label53.TabIndex = 39
        Me.Label53.Text = "サービスコード"
        '
        'txt5000SKeyRegLiteSKeySvcCode
        '
        Me.txt5000SKeyRegLiteSKeySvcCode.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SKeyRegLiteSKeySvcCode.Location = New System.Drawing.Point(81, 68)
        Me.txt5000SKeyRegLiteSKeySvcCode.MaxLength = 4
        Me.txt5000SKeyRegLiteSKeySvcCode.Name = "txt5000SKeyRegLiteSKeySvcCode"
        Me.txt5000SKeyRegLiteSKeySvcCode.Size = New System.Drawing.Size(45, 19)
        Me.txt5000SKeyRegLiteSKeySvcCode.TabIndex = 40
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(47, 21)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(28, 12)
        Me.Label51.TabIndex = 35
        Me.Label51.Text = "鍵ID"
        '
        'txt5000SKeyRegLiteSKeyKeyId
        '
        Me.txt5000SKeyRegLiteSKeyKeyId.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SKeyRegLiteSKeyKeyId.Location = New System.Drawing.Point(81, 18)
        Me.txt5000SKeyRegLiteSKeyKeyId.MaxLength = 4
        Me.txt5000SKeyRegLiteSKeyKeyId.Name = "txt5000SKeyRegLiteSKeyKeyId"
        Me.txt5000SKeyRegLiteSKeyKeyId.Size = New System.Drawing.Size(45, 19)
        Me.txt5000SKeyRegLiteSKeyKeyId.TabIndex = 36
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(13, 46)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(62, 12)
        Me.Label52.TabIndex = 37
        Me.Label52.Text = "鍵バージョン"
        '
        'txt5000SKeyRegLiteSKeyKeyVer
        '
        Me.txt5000SKeyRegLiteSKeyKeyVer.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SKeyRegLiteSKeyKeyVer.Location = New System.Drawing.Point(81, 43)
        Me.txt5000SKeyRegLiteSKeyKeyVer.MaxLength = 4
        Me.txt5000SKeyRegLiteSKeyKeyVer.Name = "txt5000SKeyRegLiteSKeyKeyVer"
        Me.txt5000SKeyRegLiteSKeyKeyVer.Size = New System.Drawing.Size(45, 19)
        Me.txt5000SKeyRegLiteSKeyKeyVer.TabIndex = 38
        '
        'grb5000SKeyRegNodeKey
        '
        Me.grb5000SKeyRegNodeKey.Controls.Add(Me.Label47)
        Me.grb5000SKeyRegNodeKey.Controls.Add(Me.txt5000SKeyRegNodeKeySysCode)
        Me.grb5000SKeyRegNodeKey.Controls.Add(Me.Label48)
        Me.grb5000SKeyRegNodeKey.Controls.Add(Me.txt5000SKeyRegNodeKeyNodeCode)
        Me.grb5000SKeyRegNodeKey.Controls.Add(Me.Label49)
        Me.grb5000SKeyRegNodeKey.Controls.Add(Me.txt5000SKeyRegNodeKeyKeyVer)
        Me.grb5000SKeyRegNodeKey.Location = New System.Drawing.Point(6, 56)
        Me.grb5000SKeyRegNodeKey.Name = "grb5000SKeyRegNodeKey"
        Me.grb5000SKeyRegNodeKey.Size = New System.Drawing.Size(150, 93)
        Me.grb5000SKeyRegNodeKey.TabIndex = 39
        Me.grb5000SKeyRegNodeKey.TabStop = False
        Me.grb5000SKeyRegNodeKey.Text = "DES/AESノード鍵"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(6, 21)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(70, 12)
        Me.Label47.TabIndex = 29
        Me.Label47.Text = "システムコード"
        '
        'txt5000SKeyRegNodeKeySysCode
        '
        Me.txt5000SKeyRegNodeKeySysCode.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SKeyRegNodeKeySysCode.Location = New System.Drawing.Point(82, 18)
        Me.txt5000SKeyRegNodeKeySysCode.MaxLength = 4
        Me.txt5000SKeyRegNodeKeySysCode.Name = "txt5000SKeyRegNodeKeySysCode"
        Me.txt5000SKeyRegNodeKeySysCode.Size = New System.Drawing.Size(45, 19)
        Me.txt5000SKeyRegNodeKeySysCode.TabIndex = 30
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(17, 46)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(59, 12)
        Me.Label48.TabIndex = 31
        Me.Label48.Text = "ノードコード"
        '
        'txt5000SKeyRegNodeKeyNodeCode
        '
        Me.txt5000SKeyRegNodeKeyNodeCode.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SKeyRegNodeKeyNodeCode.Location = New System.Drawing.Point(82, 43)
        Me.txt5000SKeyRegNodeKeyNodeCode.MaxLength = 4
        Me.txt5000SKeyRegNodeKeyNodeCode.Name = "txt5000SKeyRegNodeKeyNodeCode"
        Me.txt5000SKeyRegNodeKeyNodeCode.Size = New System.Drawing.Size(45, 19)
        Me.txt5000SKeyRegNodeKeyNodeCode.TabIndex = 32
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(14, 71)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(62, 12)
        Me.Label49.TabIndex = 33
        Me.Label49.Text = "鍵バージョン"
        '
        'txt5000SKeyRegNodeKeyKeyVer
        '
        Me.txt5000SKeyRegNodeKeyKeyVer.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SKeyRegNodeKeyKeyVer.Location = New System.Drawing.Point(82, 68)
        Me.txt5000SKeyRegNodeKeyKeyVer.MaxLength = 4
        Me.txt5000SKeyRegNodeKeyKeyVer.Name = "txt5000SKeyRegNodeKeyKeyVer"
        Me.txt5000SKeyRegNodeKeyKeyVer.Size = New System.Drawing.Size(45, 19)
        Me.txt5000SKeyRegNodeKeyKeyVer.TabIndex = 34
        '
        'txt5000SKeyRegKey
        '
        Me.txt5000SKeyRegKey.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SKeyRegKey.Location = New System.Drawing.Point(162, 240)
        Me.txt5000SKeyRegKey.MaxLength = 64
        Me.txt5000SKeyRegKey.Name = "txt5000SKeyRegKey"
        Me.txt5000SKeyRegKey.Size = New System.Drawing.Size(300, 19)
        Me.txt5000SKeyRegKey.TabIndex = 38
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(162, 225)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(195, 12)
        Me.Label50.TabIndex = 37
        Me.Label50.Text = "鍵/個別化コード元データ/個別化コード"
        '
        'btn5000SKeyDelete
        '
        Me.btn5000SKeyDelete.Location = New System.Drawing.Point(392, 6)
        Me.btn5000SKeyDelete.Name = "btn5000SKeyDelete"
        Me.btn5000SKeyDelete.Size = New System.Drawing.Size(75, 23)
        Me.btn5000SKeyDelete.TabIndex = 36
        Me.btn5000SKeyDelete.Text = "Delete"
        Me.btn5000SKeyDelete.UseVisualStyleBackColor = True
        '
        'btn5000SKeyRegister
        '
        Me.btn5000SKeyRegister.Location = New System.Drawing.Point(311, 6)
        Me.btn5000SKeyRegister.Name = "btn5000SKeyRegister"
        Me.btn5000SKeyRegister.Size = New System.Drawing.Size(75, 23)
        Me.btn5000SKeyRegister.TabIndex = 35
        Me.btn5000SKeyRegister.Text = "Register"
        Me.btn5000SKeyRegister.UseVisualStyleBackColor = True
        '
        'rad5000SKeyRegRwsam
        '
        Me.rad5000SKeyRegRwsam.AutoSize = True
        Me.rad5000SKeyRegRwsam.Location = New System.Drawing.Point(6, 34)
        Me.rad5000SKeyRegRwsam.Name = "rad5000SKeyRegRwsam"
        Me.rad5000SKeyRegRwsam.Size = New System.Drawing.Size(84, 16)
        Me.rad5000SKeyRegRwsam.TabIndex = 0
        Me.rad5000SKeyRegRwsam.Text = "FeliCa SAM"
        Me.rad5000SKeyRegRwsam.UseVisualStyleBackColor = True
        '
        'rad5000SKeyRegRam
        '
        Me.rad5000SKeyRegRam.AutoSize = True
        Me.rad5000SKeyRegRam.Checked = True
        Me.rad5000SKeyRegRam.Location = New System.Drawing.Point(96, 34)
        Me.rad5000SKeyRegRam.Name = "rad5000SKeyRegRam"
        Me.rad5000SKeyRegRam.Size = New System.Drawing.Size(46, 16)
        Me.rad5000SKeyRegRam.TabIndex = 1
        Me.rad5000SKeyRegRam.TabStop = True
        Me.rad5000SKeyRegRam.Text = "R/W"
        Me.rad5000SKeyRegRam.UseVisualStyleBackColor = True
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(6, 11)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(53, 12)
        Me.Label44.TabIndex = 5
        Me.Label44.Text = "Key Type"
        '
        'cmb5000SKeyRegKeyType
        '
        Me.cmb5000SKeyRegKeyType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb5000SKeyRegKeyType.FormattingEnabled = True
        Me.cmb5000SKeyRegKeyType.Items.AddRange(New Object() {"01h: DESノード鍵", "02h: GSK / USK", "03h: AESノード鍵", "04h: GK", "05h: 個別化コード元データ", "06h: FeliCa Lite-Sカード鍵", "07h: FeliCa Lite-S個別化マスター鍵", "85h: 個別化コード"})
        Me.cmb5000SKeyRegKeyType.Location = New System.Drawing.Point(65, 8)
        Me.cmb5000SKeyRegKeyType.Name = "cmb5000SKeyRegKeyType"
        Me.cmb5000SKeyRegKeyType.Size = New System.Drawing.Size(240, 20)
        Me.cmb5000SKeyRegKeyType.TabIndex = 4
        '
        'btn5000SSetAdmin
        '
        Me.btn5000SSetAdmin.Location = New System.Drawing.Point(644, 47)
        Me.btn5000SSetAdmin.Name = "btn5000SSetAdmin"
        Me.btn5000SSetAdmin.Size = New System.Drawing.Size(100, 23)
        Me.btn5000SSetAdmin.TabIndex = 1
        Me.btn5000SSetAdmin.Text = "SAM Set Admin"
        Me.btn5000SSetAdmin.UseVisualStyleBackColor = True
        '
        'btn5000SSetNormal
        '
        Me.btn5000SSetNormal.Location = New System.Drawing.Point(644, 18)
        Me.btn5000SSetNormal.Name = "btn5000SSetNormal"
        Me.btn5000SSetNormal.Size = New System.Drawing.Size(100, 23)
        Me.btn5000SSetNormal.TabIndex = 0
        Me.btn5000SSetNormal.Text = "SAM Set Normal"
        Me.btn5000SSetNormal.UseVisualStyleBackColor = True
        '
        'grbMultiPolling
        '
        Me.grbMultiPolling.Controls.Add(Me.txt5000SIDt)
        Me.grbMultiPolling.Controls.Add(Me.txt5000SPMm)
        Me.grbMultiPolling.Controls.Add(Me.Label10)
        Me.grbMultiPolling.Controls.Add(Me.Label35)
        Me.grbMultiPolling.Controls.Add(Me.btn5000SSetAdmin)
        Me.grbMultiPolling.Controls.Add(Me.txt5000SPMi)
        Me.grbMultiPolling.Controls.Add(Me.btn5000SSetNormal)
        Me.grbMultiPolling.Controls.Add(Me.Label11)
        Me.grbMultiPolling.Controls.Add(Me.num5000STimeout)
        Me.grbMultiPolling.Controls.Add(Me.btn5000SRelease)
        Me.grbMultiPolling.Controls.Add(Me.txt5000SIDi)
        Me.grbMultiPolling.Controls.Add(Me.num5000SSystemCode)
        Me.grbMultiPolling.Controls.Add(Me.Label12)
        Me.grbMultiPolling.Controls.Add(Me.Label6)
        Me.grbMultiPolling.Controls.Add(Me.Label8)
        Me.grbMultiPolling.Controls.Add(Me.btn5000SMultiPolling)
        Me.grbMultiPolling.Controls.Add(Me.Label7)
        Me.grbMultiPolling.Controls.Add(Me.txt5000SIDm)
        Me.grbMultiPolling.Location = New System.Drawing.Point(12, 12)
        Me.grbMultiPolling.Name = "grbMultiPolling"
        Me.grbMultiPolling.Size = New System.Drawing.Size(750, 99)
        Me.grbMultiPolling.TabIndex = 22
        Me.grbMultiPolling.TabStop = False
        Me.grbMultiPolling.Text = "Multi Target Polling"
        '
        'txt5000SIDt
        '
        Me.txt5000SIDt.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SIDt.Location = New System.Drawing.Point(519, 72)
        Me.txt5000SIDt.MaxLength = 16
        Me.txt5000SIDt.Name = "txt5000SIDt"
        Me.txt5000SIDt.ReadOnly = True
        Me.txt5000SIDt.Size = New System.Drawing.Size(100, 19)
        Me.txt5000SIDt.TabIndex = 28
        '
        'txt5000SPMm
        '
        Me.txt5000SPMm.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SPMm.Location = New System.Drawing.Point(287, 47)
        Me.txt5000SPMm.MaxLength = 16
        Me.txt5000SPMm.Name = "txt5000SPMm"
        Me.txt5000SPMm.ReadOnly = True
        Me.txt5000SPMm.Size = New System.Drawing.Size(200, 19)
        Me.txt5000SPMm.TabIndex = 26
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(493, 75)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(20, 12)
        Me.Label10.TabIndex = 27
        Me.Label10.Text = "IDt"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(383, 23)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(69, 12)
        Me.Label35.TabIndex = 10
        Me.Label35.Text = "Timeout[ms]"
        '
        'txt5000SPMi
        '
        Me.txt5000SPMi.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SPMi.Location = New System.Drawing.Point(287, 72)
        Me.txt5000SPMi.MaxLength = 16
        Me.txt5000SPMi.Name = "txt5000SPMi"
        Me.txt5000SPMi.ReadOnly = True
        Me.txt5000SPMi.Size = New System.Drawing.Size(200, 19)
        Me.txt5000SPMi.TabIndex = 32
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(257, 75)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(24, 12)
        Me.Label11.TabIndex = 31
        Me.Label11.Text = "PMi"
        '
        'num5000STimeout
        '
        Me.num5000STimeout.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.num5000STimeout.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.num5000STimeout.Location = New System.Drawing.Point(458, 21)
        Me.num5000STimeout.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.num5000STimeout.Name = "num5000STimeout"
        Me.num5000STimeout.Size = New System.Drawing.Size(60, 19)
        Me.num5000STimeout.TabIndex = 9
        Me.num5000STimeout.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'btn5000SRelease
        '
        Me.btn5000SRelease.Location = New System.Drawing.Point(107, 18)
        Me.btn5000SRelease.Name = "btn5000SRelease"
        Me.btn5000SRelease.Size = New System.Drawing.Size(95, 23)
        Me.btn5000SRelease.TabIndex = 8
        Me.btn5000SRelease.Text = "Release"
        Me.btn5000SRelease.UseVisualStyleBackColor = True
        '
        'txt5000SIDi
        '
        Me.txt5000SIDi.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SIDi.Location = New System.Drawing.Point(37, 72)
        Me.txt5000SIDi.MaxLength = 16
        Me.txt5000SIDi.Name = "txt5000SIDi"
        Me.txt5000SIDi.ReadOnly = True
        Me.txt5000SIDi.Size = New System.Drawing.Size(200, 19)
        Me.txt5000SIDi.TabIndex = 30
        '
        'num5000SSystemCode
        '
        Me.num5000SSystemCode.Hexadecimal = True
        Me.num5000SSystemCode.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.num5000SSystemCode.Location = New System.Drawing.Point(287, 21)
        Me.num5000SSystemCode.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.num5000SSystemCode.Name = "num5000SSystemCode"
        Me.num5000SSystemCode.Size = New System.Drawing.Size(60, 19)
        Me.num5000SSystemCode.TabIndex = 7
        Me.num5000SSystemCode.Value = New Decimal(New Integer() {65535, 0, 0, 0})
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 75)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(19, 12)
        Me.Label12.TabIndex = 29
        Me.Label12.Text = "IDi"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(208, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 12)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "System Code"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(251, 50)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(30, 12)
        Me.Label8.TabIndex = 25
        Me.Label8.Text = "PMm"
        '
        'btn5000SMultiPolling
        '
        Me.btn5000SMultiPolling.Location = New System.Drawing.Point(6, 18)
        Me.btn5000SMultiPolling.Name = "btn5000SMultiPolling"
        Me.btn5000SMultiPolling.Size = New System.Drawing.Size(95, 23)
        Me.btn5000SMultiPolling.TabIndex = 5
        Me.btn5000SMultiPolling.Text = "Polling(FeliCa)"
        Me.btn5000SMultiPolling.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 50)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(25, 12)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "IDm"
        '
        'txt5000SIDm
        '
        Me.txt5000SIDm.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt5000SIDm.Location = New System.Drawing.Point(37, 47)
        Me.txt5000SIDm.MaxLength = 16
        Me.txt5000SIDm.Name = "txt5000SIDm"
        Me.txt5000SIDm.ReadOnly = True
        Me.txt5000SIDm.Size = New System.Drawing.Size(200, 19)
        Me.txt5000SIDm.TabIndex = 24
        '
        'demoFeliCaSAM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 601)
        Me.Controls.Add(Me.tab5000SCmd)
        Me.Controls.Add(Me.grbMultiPolling)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "demoFeliCaSAM"
        Me.Text = "FeliCa SAM デモ"
        Me.tab5000SCmd.ResumeLayout(False)
        Me.tabp5000SAuthentication.ResumeLayout(False)
        Me.tab5000SAuthentication.ResumeLayout(False)
        Me.tabp5000SAuthDES.ResumeLayout(False)
        Me.tabp5000SAuthDES.PerformLayout()
        Me.grbDesGskUsk.ResumeLayout(False)
        Me.grbDesGskUsk.PerformLayout()
        Me.grbDesNodeKey.ResumeLayout(False)
        Me.grbDesNodeKey.PerformLayout()
        CType(Me.num5000SDesServiceKeyNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num5000SDesAreaKeyNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num5000SDesServiceNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num5000SDesAreaNum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabp5000SAuthAES.ResumeLayout(False)
        Me.tabp5000SAuthAES.PerformLayout()
        Me.grbAesGk.ResumeLayout(False)
        Me.grbAesGk.PerformLayout()
        Me.grbAesNodeKey.ResumeLayout(False)
        Me.grbAesNodeKey.PerformLayout()
        CType(Me.num5000SAesServiceKeyNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num5000SAesServiceNum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabp5000SAuthDESRegKey.ResumeLayout(False)
        Me.tabp5000SAuthDESRegKey.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.num5000SAuthRwsamDesNodeServiceCnt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num5000SAuthRwsamDesNodeAreaCnt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabp5000SAuthAESRegKey.ResumeLayout(False)
        Me.tabp5000SAuthAESRegKey.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.num5000SAuthRwsamAesNodeServiceCnt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabp5000SReadWriteWithEnc.ResumeLayout(False)
        Me.tabp5000SReadWriteWithEnc.PerformLayout()
        CType(Me.num5000SRwWithEncBlockNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num5000SRwWithEncServiceCodeOrder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num5000SRwWithEncBlockElemCnt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabp5000SLiteS.ResumeLayout(False)
        Me.tabp5000SLiteS.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.num5000SLiteSReadBlockCnt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num5000SLiteSReadBlockNo4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num5000SLiteSReadBlockNo3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num5000SLiteSReadBlockNo2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num5000SLiteSReadBlockNo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num5000SLiteSWriteBlockNo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab5000SLiteSAuth.ResumeLayout(False)
        Me.tabp5000SLiteSAuth.ResumeLayout(False)
        Me.tabp5000SLiteSAuth.PerformLayout()
        Me.tabp5000SLiteSAuthRegKey.ResumeLayout(False)
        Me.tabp5000SLiteSAuthRegKey.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.tapb5000SKeyRegister.ResumeLayout(False)
        Me.tapb5000SKeyRegister.PerformLayout()
        Me.grb5000SKeyRegDegenerateKey.ResumeLayout(False)
        Me.grb5000SKeyRegDegenerateKey.PerformLayout()
        CType(Me.num5000SKeyRegDegenerateKeyNodeCnt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grb5000SKeyRegDivCode.ResumeLayout(False)
        Me.grb5000SKeyRegDivCode.PerformLayout()
        Me.grb5000SKeyRegLiteSKey.ResumeLayout(False)
        Me.grb5000SKeyRegLiteSKey.PerformLayout()
        Me.grb5000SKeyRegNodeKey.ResumeLayout(False)
        Me.grb5000SKeyRegNodeKey.PerformLayout()
        Me.grbMultiPolling.ResumeLayout(False)
        Me.grbMultiPolling.PerformLayout()
        CType(Me.num5000STimeout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num5000SSystemCode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
