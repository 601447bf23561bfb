Partial Class demoMPX2
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(demoMPX2))
        Dim ListViewGroup1 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("基本統計情報", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup2 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("最終更新情報", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup3 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("ActiveTag", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup4 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Inactive", System.Windows.Forms.HorizontalAlignment.Left)
        Me.StatusImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsmListingUIDs = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmTillingUIDs = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmTimeChart = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmStatistics = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSetup = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsmBeepOnCompleted = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCBuffLevel = New System.Windows.Forms.ToolStripMenuItem()
        Me.Level0ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Level1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Level2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Level3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmFlowMode = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmUIDSplit1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmUIDListStyle = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmUIDListStyle_Details = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmUIDListStyle_Tile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmUIDTileFont = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmUIDClearOnStart = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmUIDClearOnLost = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmUIDSplit2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmUIDClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmUIDListSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmUIDListLoad = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmTrendStrip = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmDisplayTrendOnHold = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.scMain = New System.Windows.Forms.SplitContainer()
        Me.scSub = New System.Windows.Forms.SplitContainer()
        Me.chkTrigUID = New System.Windows.Forms.CheckBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.numWait3 = New System.Windows.Forms.NumericUpDown()
        Me.chkInventory = New System.Windows.Forms.CheckBox()
        Me.chkRejectErrUID = New System.Windows.Forms.CheckBox()
        Me.btnStopAntiCollision = New System.Windows.Forms.Button()
        Me.btnStartAntiCollision = New System.Windows.Forms.Button()
        Me.chkFlowMode = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.numWait2 = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.numWait = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.chkMUX_Enable = New System.Windows.Forms.CheckBox()
        Me.lvStatistics = New BrightIdeasSoftware.ObjectListView()
        Me.ColumnHeader1 = CType(New BrightIdeasSoftware.OLVColumn(), BrightIdeasSoftware.OLVColumn)
        Me.ColumnHeader2 = CType(New BrightIdeasSoftware.OLVColumn(), BrightIdeasSoftware.OLVColumn)
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.optMUX_T16 = New System.Windows.Forms.RadioButton()
        Me.optMUX_AMI2010_T4 = New System.Windows.Forms.RadioButton()
        Me.optMUX_T4 = New System.Windows.Forms.RadioButton()
        Me.grpMUX_CH = New System.Windows.Forms.GroupBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.numRpt = New System.Windows.Forms.NumericUpDown()
        Me.lblCNT16 = New System.Windows.Forms.Label()
        Me.lblCNT15 = New System.Windows.Forms.Label()
        Me.lblCNT14 = New System.Windows.Forms.Label()
        Me.lblCNT13 = New System.Windows.Forms.Label()
        Me.optCH16 = New System.Windows.Forms.RadioButton()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.chkCH16 = New System.Windows.Forms.CheckBox()
        Me.optCH15 = New System.Windows.Forms.RadioButton()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.chkCH15 = New System.Windows.Forms.CheckBox()
        Me.optCH14 = New System.Windows.Forms.RadioButton()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.chkCH14 = New System.Windows.Forms.CheckBox()
        Me.optCH13 = New System.Windows.Forms.RadioButton()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.chkCH13 = New System.Windows.Forms.CheckBox()
        Me.lblCNT12 = New System.Windows.Forms.Label()
        Me.lblCNT11 = New System.Windows.Forms.Label()
        Me.lblCNT10 = New System.Windows.Forms.Label()
        Me.lblCNT9 = New System.Windows.Forms.Label()
        Me.optCH12 = New System.Windows.Forms.RadioButton()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.chkCH12 = New System.Windows.Forms.CheckBox()
        Me.optCH11 = New System.Windows.Forms.RadioButton()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.chkCH11 = New System.Windows.Forms.CheckBox()
        Me.optCH10 = New System.Windows.Forms.RadioButton()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.chkCH10 = New System.Windows.Forms.CheckBox()
        Me.optCH9 = New System.Windows.Forms.RadioButton()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.chkCH9 = New System.Windows.Forms.CheckBox()
        Me.lblCNT8 = New System.Windows.Forms.Label()
        Me.lblCNT7 = New System.Windows.Forms.Label()
        Me.lblCNT6 = New System.Windows.Forms.Label()
        Me.lblCNT5 = New System.Windows.Forms.Label()
        Me.optCH8 = New System.Windows.Forms.RadioButton()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.chkCH8 = New System.Windows.Forms.CheckBox()
        Me.optCH7 = New System.Windows.Forms.RadioButton()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.chkCH7 = New System.Windows.Forms.CheckBox()
        Me.optCH6 = New System.Windows.Forms.RadioButton()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.chkCH6 = New System.Windows.Forms.CheckBox()
        Me.optCH5 = New System.Windows.Forms.RadioButton()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.chkCH5 = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblCNT4 = New System.Windows.Forms.Label()
        Me.lblCNT3 = New System.Windows.Forms.Label()
        Me.lblCNT2 = New System.Windows.Forms.Label()
        Me.lblCNT1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.optCH4 = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkCH4 = New System.Windows.Forms.CheckBox()
        Me.optCH3 = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkCH3 = New System.Windows.Forms.CheckBox()
        Me.optCH2 = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkCH2 = New System.Windows.Forms.CheckBox()
        Me.optCH1 = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkCH1 = New System.Windows.Forms.CheckBox()
        Me.grpMUX = New System.Windows.Forms.GroupBox()
        Me.optMUX_M = New System.Windows.Forms.RadioButton()
        Me.optMUX_A = New System.Windows.Forms.RadioButton()
        Me.tcMain = New System.Windows.Forms.TabControl()
        Me.tpListingUIDs = New System.Windows.Forms.TabPage()
        Me.lvTagList = New BrightIdeasSoftware.ObjectListView()
        Me.lvcTagUID = CType(New BrightIdeasSoftware.OLVColumn(), BrightIdeasSoftware.OLVColumn)
        Me.lvcTagNumber = CType(New BrightIdeasSoftware.OLVColumn(), BrightIdeasSoftware.OLVColumn)
        Me.lvcText = CType(New BrightIdeasSoftware.OLVColumn(), BrightIdeasSoftware.OLVColumn)
        Me.lvcStatus = CType(New BrightIdeasSoftware.OLVColumn(), BrightIdeasSoftware.OLVColumn)
        Me.lvcHistory = CType(New BrightIdeasSoftware.OLVColumn(), BrightIdeasSoftware.OLVColumn)
        Me.lcvDitectRate = CType(New BrightIdeasSoftware.OLVColumn(), BrightIdeasSoftware.OLVColumn)
        Me.lvcLastTime = CType(New BrightIdeasSoftware.OLVColumn(), BrightIdeasSoftware.OLVColumn)
        Me.lvcFirstTime = CType(New BrightIdeasSoftware.OLVColumn(), BrightIdeasSoftware.OLVColumn)
        Me.lvcDitectTimes = CType(New BrightIdeasSoftware.OLVColumn(), BrightIdeasSoftware.OLVColumn)
        Me.lvcCheckTimes = CType(New BrightIdeasSoftware.OLVColumn(), BrightIdeasSoftware.OLVColumn)
        Me.tpTimeChart = New System.Windows.Forms.TabPage()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.zgTimeChart = New ZedGraph.ZedGraphControl()
        Me.lvTimeOfUids = New BrightIdeasSoftware.VirtualObjectListView()
        Me.ColumnHead = CType(New BrightIdeasSoftware.OLVColumn(), BrightIdeasSoftware.OLVColumn)
        Me.ColumnTOUUIDs = CType(New BrightIdeasSoftware.OLVColumn(), BrightIdeasSoftware.OLVColumn)
        Me.ColumnTOUCount = CType(New BrightIdeasSoftware.OLVColumn(), BrightIdeasSoftware.OLVColumn)
        Me.ColumnTOUAvgTime = CType(New BrightIdeasSoftware.OLVColumn(), BrightIdeasSoftware.OLVColumn)
        Me.ColumnTOUMinTime = CType(New BrightIdeasSoftware.OLVColumn(), BrightIdeasSoftware.OLVColumn)
        Me.ColumnTOUMaxTime = CType(New BrightIdeasSoftware.OLVColumn(), BrightIdeasSoftware.OLVColumn)
        Me.tpHoldUIDs = New System.Windows.Forms.TabPage()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.lblCount8 = New System.Windows.Forms.Label()
        Me.lblCount7 = New System.Windows.Forms.Label()
        Me.lblCount6 = New System.Windows.Forms.Label()
        Me.lblCount5 = New System.Windows.Forms.Label()
        Me.lblCount4 = New System.Windows.Forms.Label()
        Me.lblCount3 = New System.Windows.Forms.Label()
        Me.lblCount2 = New System.Windows.Forms.Label()
        Me.lblCount1 = New System.Windows.Forms.Label()
        Me.lblCountLabel = New System.Windows.Forms.Label()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.tlpCounter = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblReg = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lblNrm = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lblErr = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.grpKeepUID = New System.Windows.Forms.GroupBox()
        Me.chkUnknown = New System.Windows.Forms.CheckBox()
        Me.btnClearUID = New System.Windows.Forms.Button()
        Me.optKeepUID_NON = New System.Windows.Forms.RadioButton()
        Me.optKeepUID = New System.Windows.Forms.RadioButton()
        Me.btnLoadUID = New System.Windows.Forms.Button()
        Me.btnSaveUID = New System.Windows.Forms.Button()
        Me.lblTotalCount = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.gridUID = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tpMemoryBlock = New System.Windows.Forms.TabPage()
        Me.splitMemoryBlock = New System.Windows.Forms.SplitContainer()
        Me.grpMemoryBlock3 = New System.Windows.Forms.GroupBox()
        Me.chkEveryWrite = New System.Windows.Forms.CheckBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtData04 = New System.Windows.Forms.TextBox()
        Me.txtData03 = New System.Windows.Forms.TextBox()
        Me.txtData02 = New System.Windows.Forms.TextBox()
        Me.txtData01 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.numWriteBlock = New System.Windows.Forms.NumericUpDown()
        Me.optWriteData = New System.Windows.Forms.RadioButton()
        Me.chkVerify = New System.Windows.Forms.CheckBox()
        Me.optWriteUID = New System.Windows.Forms.RadioButton()
        Me.grpMemoryBlock2 = New System.Windows.Forms.GroupBox()
        Me.chkEveryRead = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.numBlock = New System.Windows.Forms.NumericUpDown()
        Me.grpMemoryBlock1 = New System.Windows.Forms.GroupBox()
        Me.optWrite = New System.Windows.Forms.RadioButton()
        Me.optRead = New System.Windows.Forms.RadioButton()
        Me.optOnlyUID = New System.Windows.Forms.RadioButton()
        Me.gridMemoryBlock = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tpAntChart = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnSaveSummery = New System.Windows.Forms.Button()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.gridCH16 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn132 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn133 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn134 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn135 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn136 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn137 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn138 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn139 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn140 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.gridCH15 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn123 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn124 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn125 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn126 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn127 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn128 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn129 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn130 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn131 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.gridCH14 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn114 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn115 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn116 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn117 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn118 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn119 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn120 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn121 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn122 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.gridCH13 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn105 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn106 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn107 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn108 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn109 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn110 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn111 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn112 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn113 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.gridCH12 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn96 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn97 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn98 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn99 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn100 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn101 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn102 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn103 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn104 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.gridCH11 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn87 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn88 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn89 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn90 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn91 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn92 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn93 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn94 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn95 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.gridCH10 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn78 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn79 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn80 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn81 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn82 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn83 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn84 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn85 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn86 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.gridCH09 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn69 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn70 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn71 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn72 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn73 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn74 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn75 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn76 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn77 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.gridCH08 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn60 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn61 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn62 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn63 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn64 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn65 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn66 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn67 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn68 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.gridCH07 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn51 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn52 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn53 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn54 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn55 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn56 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn57 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn58 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn59 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.gridCH06 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn42 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn43 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn44 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn45 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn46 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn47 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn48 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn49 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn50 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.gridCH05 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn37 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn38 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn39 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn40 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn41 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.gridCH04 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.gridCH03 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.gridCH02 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.gridCH01 = New System.Windows.Forms.DataGridView()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnUID = CType(New BrightIdeasSoftware.OLVColumn(), BrightIdeasSoftware.OLVColumn)
        Me.ColumnHistory = CType(New BrightIdeasSoftware.OLVColumn(), BrightIdeasSoftware.OLVColumn)
        Me.ColHedUidCounts = CType(New BrightIdeasSoftware.OLVColumn(), BrightIdeasSoftware.OLVColumn)
        Me.ColHedCounts = CType(New BrightIdeasSoftware.OLVColumn(), BrightIdeasSoftware.OLVColumn)
        Me.ColHedAvgTime = CType(New BrightIdeasSoftware.OLVColumn(), BrightIdeasSoftware.OLVColumn)
        Me.ColHedMinTime = CType(New BrightIdeasSoftware.OLVColumn(), BrightIdeasSoftware.OLVColumn)
        Me.ColHedMaxTime = CType(New BrightIdeasSoftware.OLVColumn(), BrightIdeasSoftware.OLVColumn)
        Me.OlvColumn4 = CType(New BrightIdeasSoftware.OLVColumn(), BrightIdeasSoftware.OLVColumn)
        Me.StatImage = New System.Windows.Forms.ImageList(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TileFontDialog = New System.Windows.Forms.FontDialog()
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog2 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.optMUX_IOL2100_T4 = New System.Windows.Forms.RadioButton()
        Me.ToolStrip1.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        CType(Me.scMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scMain.Panel1.SuspendLayout()
        Me.scMain.Panel2.SuspendLayout()
        Me.scMain.SuspendLayout()
        CType(Me.scSub, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scSub.Panel1.SuspendLayout()
        Me.scSub.Panel2.SuspendLayout()
        Me.scSub.SuspendLayout()
        CType(Me.numWait3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numWait2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numWait, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lvStatistics, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grpMUX_CH.SuspendLayout()
        CType(Me.numRpt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpMUX.SuspendLayout()
        Me.tcMain.SuspendLayout()
        Me.tpListingUIDs.SuspendLayout()
        CType(Me.lvTagList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpTimeChart.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.lvTimeOfUids, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpHoldUIDs.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        Me.tlpCounter.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.grpKeepUID.SuspendLayout()
        CType(Me.gridUID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpMemoryBlock.SuspendLayout()
        CType(Me.splitMemoryBlock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitMemoryBlock.Panel1.SuspendLayout()
        Me.splitMemoryBlock.Panel2.SuspendLayout()
        Me.splitMemoryBlock.SuspendLayout()
        Me.grpMemoryBlock3.SuspendLayout()
        CType(Me.numWriteBlock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpMemoryBlock2.SuspendLayout()
        CType(Me.numBlock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpMemoryBlock1.SuspendLayout()
        CType(Me.gridMemoryBlock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpAntChart.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        CType(Me.gridCH16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox16.SuspendLayout()
        CType(Me.gridCH15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox15.SuspendLayout()
        CType(Me.gridCH14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox14.SuspendLayout()
        CType(Me.gridCH13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox13.SuspendLayout()
        CType(Me.gridCH12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox12.SuspendLayout()
        CType(Me.gridCH11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox11.SuspendLayout()
        CType(Me.gridCH10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        CType(Me.gridCH09, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        CType(Me.gridCH08, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        CType(Me.gridCH07, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        CType(Me.gridCH06, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.gridCH05, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.gridCH04, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.gridCH03, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.gridCH02, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.gridCH01, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusImageList
        '
        Me.StatusImageList.ImageStream = CType(resources.GetObject("StatusImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.StatusImageList.TransparentColor = System.Drawing.Color.Magenta
        Me.StatusImageList.Images.SetKeyName(0, "Expand_large.bmp")
        Me.StatusImageList.Images.SetKeyName(1, "Input.bmp")
        Me.StatusImageList.Images.SetKeyName(2, "OK")
        Me.StatusImageList.Images.SetKeyName(3, "NG")
        Me.StatusImageList.Images.SetKeyName(4, "CHECK")
        Me.StatusImageList.Images.SetKeyName(5, "DELETE")
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton1, Me.tsmSetup})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(100, 25)
        Me.ToolStrip1.TabIndex = 12
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmListingUIDs, Me.tsmTillingUIDs, Me.tsmTimeChart, Me.ToolStripSeparator2, Me.tsmStatistics})
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(44, 22)
        Me.ToolStripDropDownButton1.Text = "表示"
        '
        'tsmListingUIDs
        '
        Me.tsmListingUIDs.Checked = True
        Me.tsmListingUIDs.CheckOnClick = True
        Me.tsmListingUIDs.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmListingUIDs.Name = "tsmListingUIDs"
        Me.tsmListingUIDs.Size = New System.Drawing.Size(163, 22)
        Me.tsmListingUIDs.Text = "UID一覧表示"
        Me.tsmListingUIDs.Visible = False
        '
        'tsmTillingUIDs
        '
        Me.tsmTillingUIDs.CheckOnClick = True
        Me.tsmTillingUIDs.Name = "tsmTillingUIDs"
        Me.tsmTillingUIDs.Size = New System.Drawing.Size(163, 22)
        Me.tsmTillingUIDs.Text = "UIDタイル表示"
        Me.tsmTillingUIDs.Visible = False
        '
        'tsmTimeChart
        '
        Me.tsmTimeChart.CheckOnClick = True
        Me.tsmTimeChart.Name = "tsmTimeChart"
        Me.tsmTimeChart.Size = New System.Drawing.Size(163, 22)
        Me.tsmTimeChart.Text = "検出数/検出時間"
        Me.tsmTimeChart.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(160, 6)
        Me.ToolStripSeparator2.Visible = False
        '
        'tsmStatistics
        '
        Me.tsmStatistics.Checked = True
        Me.tsmStatistics.CheckOnClick = True
        Me.tsmStatistics.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmStatistics.Name = "tsmStatistics"
        Me.tsmStatistics.Size = New System.Drawing.Size(163, 22)
        Me.tsmStatistics.Text = "統計情報"
        '
        'tsmSetup
        '
        Me.tsmSetup.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsmSetup.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmBeepOnCompleted, Me.tsmCBuffLevel, Me.tsmFlowMode, Me.tsmUIDSplit1, Me.tsmUIDListStyle, Me.tsmUIDTileFont, Me.tsmUIDClearOnStart, Me.tsmUIDClearOnLost, Me.tsmUIDSplit2, Me.tsmUIDClear, Me.tsmUIDListSave, Me.tsmUIDListLoad, Me.tsmTrendStrip, Me.tsmDisplayTrendOnHold})
        Me.tsmSetup.Image = CType(resources.GetObject("tsmSetup.Image"), System.Drawing.Image)
        Me.tsmSetup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsmSetup.Name = "tsmSetup"
        Me.tsmSetup.Size = New System.Drawing.Size(44, 22)
        Me.tsmSetup.Text = "設定"
        '
        'tsmBeepOnCompleted
        '
        Me.tsmBeepOnCompleted.Checked = True
        Me.tsmBeepOnCompleted.CheckOnClick = True
        Me.tsmBeepOnCompleted.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmBeepOnCompleted.Name = "tsmBeepOnCompleted"
        Me.tsmBeepOnCompleted.Size = New System.Drawing.Size(277, 22)
        Me.tsmBeepOnCompleted.Text = "検出完了時に音を鳴らす"
        '
        'tsmCBuffLevel
        '
        Me.tsmCBuffLevel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Level0ToolStripMenuItem, Me.Level1ToolStripMenuItem, Me.Level2ToolStripMenuItem, Me.Level3ToolStripMenuItem})
        Me.tsmCBuffLevel.Name = "tsmCBuffLevel"
        Me.tsmCBuffLevel.Size = New System.Drawing.Size(277, 22)
        Me.tsmCBuffLevel.Text = "ソフトウェアチャタリング補正"
        '
        'Level0ToolStripMenuItem
        '
        Me.Level0ToolStripMenuItem.Name = "Level0ToolStripMenuItem"
        Me.Level0ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.Level0ToolStripMenuItem.Tag = "0"
        Me.Level0ToolStripMenuItem.Text = "補正無し"
        '
        'Level1ToolStripMenuItem
        '
        Me.Level1ToolStripMenuItem.Name = "Level1ToolStripMenuItem"
        Me.Level1ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.Level1ToolStripMenuItem.Tag = "1"
        Me.Level1ToolStripMenuItem.Text = "Level-1"
        '
        'Level2ToolStripMenuItem
        '
        Me.Level2ToolStripMenuItem.Name = "Level2ToolStripMenuItem"
        Me.Level2ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.Level2ToolStripMenuItem.Tag = "2"
        Me.Level2ToolStripMenuItem.Text = "Level-2"
        '
        'Level3ToolStripMenuItem
        '
        Me.Level3ToolStripMenuItem.Name = "Level3ToolStripMenuItem"
        Me.Level3ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.Level3ToolStripMenuItem.Tag = "3"
        Me.Level3ToolStripMenuItem.Text = "Level-3"
        '
        'tsmFlowMode
        '
        Me.tsmFlowMode.CheckOnClick = True
        Me.tsmFlowMode.Name = "tsmFlowMode"
        Me.tsmFlowMode.Size = New System.Drawing.Size(277, 22)
        Me.tsmFlowMode.Text = "フローモードを使用する"
        '
        'tsmUIDSplit1
        '
        Me.tsmUIDSplit1.Name = "tsmUIDSplit1"
        Me.tsmUIDSplit1.Size = New System.Drawing.Size(274, 6)
        '
        'tsmUIDListStyle
        '
        Me.tsmUIDListStyle.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmUIDListStyle_Details, Me.tsmUIDListStyle_Tile})
        Me.tsmUIDListStyle.Name = "tsmUIDListStyle"
        Me.tsmUIDListStyle.Size = New System.Drawing.Size(277, 22)
        Me.tsmUIDListStyle.Text = "UID表示形式"
        '
        'tsmUIDListStyle_Details
        '
        Me.tsmUIDListStyle_Details.Name = "tsmUIDListStyle_Details"
        Me.tsmUIDListStyle_Details.Size = New System.Drawing.Size(126, 22)
        Me.tsmUIDListStyle_Details.Text = "詳細表示"
        '
        'tsmUIDListStyle_Tile
        '
        Me.tsmUIDListStyle_Tile.Name = "tsmUIDListStyle_Tile"
        Me.tsmUIDListStyle_Tile.Size = New System.Drawing.Size(126, 22)
        Me.tsmUIDListStyle_Tile.Text = "タイル表示"
        '
        'tsmUIDTileFont
        '
        Me.tsmUIDTileFont.Name = "tsmUIDTileFont"
        Me.tsmUIDTileFont.Size = New System.Drawing.Size(277, 22)
        Me.tsmUIDTileFont.Text = "表示フォント..."
        '
        'tsmUIDClearOnStart
        '
        Me.tsmUIDClearOnStart.Checked = True
        Me.tsmUIDClearOnStart.CheckOnClick = True
        Me.tsmUIDClearOnStart.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmUIDClearOnStart.Name = "tsmUIDClearOnStart"
        Me.tsmUIDClearOnStart.Size = New System.Drawing.Size(277, 22)
        Me.tsmUIDClearOnStart.Text = "開始時に全てのUIDを消去する"
        '
        'tsmUIDClearOnLost
        '
        Me.tsmUIDClearOnLost.Checked = True
        Me.tsmUIDClearOnLost.CheckOnClick = True
        Me.tsmUIDClearOnLost.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmUIDClearOnLost.Name = "tsmUIDClearOnLost"
        Me.tsmUIDClearOnLost.Size = New System.Drawing.Size(277, 22)
        Me.tsmUIDClearOnLost.Text = "検出されなくなったUIDを自動的に消去する"
        '
        'tsmUIDSplit2
        '
        Me.tsmUIDSplit2.Name = "tsmUIDSplit2"
        Me.tsmUIDSplit2.Size = New System.Drawing.Size(274, 6)
        '
        'tsmUIDClear
        '
        Me.tsmUIDClear.Name = "tsmUIDClear"
        Me.tsmUIDClear.Size = New System.Drawing.Size(277, 22)
        Me.tsmUIDClear.Text = "全てのUIDを消去する"
        '
        'tsmUIDListSave
        '
        Me.tsmUIDListSave.Name = "tsmUIDListSave"
        Me.tsmUIDListSave.Size = New System.Drawing.Size(277, 22)
        Me.tsmUIDListSave.Text = "UIDデータを保存する..."
        '
        'tsmUIDListLoad
        '
        Me.tsmUIDListLoad.Name = "tsmUIDListLoad"
        Me.tsmUIDListLoad.Size = New System.Drawing.Size(277, 22)
        Me.tsmUIDListLoad.Text = "UIDデータを読み込む..."
        '
        'tsmTrendStrip
        '
        Me.tsmTrendStrip.Name = "tsmTrendStrip"
        Me.tsmTrendStrip.Size = New System.Drawing.Size(274, 6)
        '
        'tsmDisplayTrendOnHold
        '
        Me.tsmDisplayTrendOnHold.Checked = True
        Me.tsmDisplayTrendOnHold.CheckOnClick = True
        Me.tsmDisplayTrendOnHold.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmDisplayTrendOnHold.Name = "tsmDisplayTrendOnHold"
        Me.tsmDisplayTrendOnHold.ShowShortcutKeys = False
        Me.tsmDisplayTrendOnHold.Size = New System.Drawing.Size(277, 22)
        Me.tsmDisplayTrendOnHold.Text = "検出数履歴を表示する"
        '
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.scMain)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(1016, 590)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.Size = New System.Drawing.Size(1016, 615)
        Me.ToolStripContainer1.TabIndex = 13
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStrip1)
        '
        'scMain
        '
        Me.scMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scMain.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.scMain.IsSplitterFixed = True
        Me.scMain.Location = New System.Drawing.Point(0, 0)
        Me.scMain.Name = "scMain"
        '
        'scMain.Panel1
        '
        Me.scMain.Panel1.Controls.Add(Me.scSub)
        '
        'scMain.Panel2
        '
        Me.scMain.Panel2.Controls.Add(Me.SplitContainer1)
        Me.scMain.Size = New System.Drawing.Size(1016, 590)
        Me.scMain.SplitterDistance = 160
        Me.scMain.TabIndex = 10
        '
        'scSub
        '
        Me.scSub.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scSub.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.scSub.Location = New System.Drawing.Point(0, 0)
        Me.scSub.Name = "scSub"
        Me.scSub.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scSub.Panel1
        '
        Me.scSub.Panel1.Controls.Add(Me.chkTrigUID)
        Me.scSub.Panel1.Controls.Add(Me.Label24)
        Me.scSub.Panel1.Controls.Add(Me.Label25)
        Me.scSub.Panel1.Controls.Add(Me.numWait3)
        Me.scSub.Panel1.Controls.Add(Me.chkInventory)
        Me.scSub.Panel1.Controls.Add(Me.chkRejectErrUID)
        Me.scSub.Panel1.Controls.Add(Me.btnStopAntiCollision)
        Me.scSub.Panel1.Controls.Add(Me.btnStartAntiCollision)
        Me.scSub.Panel1.Controls.Add(Me.chkFlowMode)
        Me.scSub.Panel1.Controls.Add(Me.Label16)
        Me.scSub.Panel1.Controls.Add(Me.Label17)
        Me.scSub.Panel1.Controls.Add(Me.numWait2)
        Me.scSub.Panel1.Controls.Add(Me.Label11)
        Me.scSub.Panel1.Controls.Add(Me.numWait)
        Me.scSub.Panel1.Controls.Add(Me.Label10)
        Me.scSub.Panel1.Controls.Add(Me.chkMUX_Enable)
        Me.scSub.Panel1MinSize = 20
        '
        'scSub.Panel2
        '
        Me.scSub.Panel2.Controls.Add(Me.lvStatistics)
        Me.scSub.Size = New System.Drawing.Size(160, 590)
        Me.scSub.SplitterDistance = 167
        Me.scSub.TabIndex = 13
        '
        'chkTrigUID
        '
        Me.chkTrigUID.AutoSize = True
        Me.chkTrigUID.Checked = True
        Me.chkTrigUID.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTrigUID.Enabled = False
        Me.chkTrigUID.Location = New System.Drawing.Point(45, 132)
        Me.chkTrigUID.Name = "chkTrigUID"
        Me.chkTrigUID.Size = New System.Drawing.Size(115, 16)
        Me.chkTrigUID.TabIndex = 116
        Me.chkTrigUID.Text = "初回検出UID除外"
        Me.chkTrigUID.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(138, 114)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(20, 12)
        Me.Label24.TabIndex = 115
        Me.Label24.Text = "ms"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(8, 114)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(63, 12)
        Me.Label25.TabIndex = 114
        Me.Label25.Text = "検出後Wait"
        '
        'numWait3
        '
        Me.numWait3.Enabled = False
        Me.numWait3.Increment = New Decimal(New Integer() {50, 0, 0, 0})
        Me.numWait3.Location = New System.Drawing.Point(76, 111)
        Me.numWait3.Maximum = New Decimal(New Integer() {3600000, 0, 0, 0})
        Me.numWait3.Name = "numWait3"
        Me.numWait3.Size = New System.Drawing.Size(60, 19)
        Me.numWait3.TabIndex = 113
        Me.numWait3.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'chkInventory
        '
        Me.chkInventory.AutoSize = True
        Me.chkInventory.Location = New System.Drawing.Point(8, 95)
        Me.chkInventory.Name = "chkInventory"
        Me.chkInventory.Size = New System.Drawing.Size(152, 16)
        Me.chkInventory.TabIndex = 112
        Me.chkInventory.Text = "Inventory検出時のみ実行"
        Me.chkInventory.UseVisualStyleBackColor = True
        '
        'chkRejectErrUID
        '
        Me.chkRejectErrUID.AutoSize = True
        Me.chkRejectErrUID.Checked = True
        Me.chkRejectErrUID.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRejectErrUID.Location = New System.Drawing.Point(83, 152)
        Me.chkRejectErrUID.Name = "chkRejectErrUID"
        Me.chkRejectErrUID.Size = New System.Drawing.Size(82, 16)
        Me.chkRejectErrUID.TabIndex = 111
        Me.chkRejectErrUID.Text = "ErrUID除外"
        Me.chkRejectErrUID.UseVisualStyleBackColor = True
        Me.chkRejectErrUID.Visible = False
        '
        'btnStopAntiCollision
        '
        Me.btnStopAntiCollision.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnStopAntiCollision.Enabled = False
        Me.btnStopAntiCollision.Location = New System.Drawing.Point(80, 4)
        Me.btnStopAntiCollision.Name = "btnStopAntiCollision"
        Me.btnStopAntiCollision.Size = New System.Drawing.Size(75, 23)
        Me.btnStopAntiCollision.TabIndex = 110
        Me.btnStopAntiCollision.Text = "Stop"
        Me.btnStopAntiCollision.UseVisualStyleBackColor = True
        '
        'btnStartAntiCollision
        '
        Me.btnStartAntiCollision.Location = New System.Drawing.Point(4, 4)
        Me.btnStartAntiCollision.Name = "btnStartAntiCollision"
        Me.btnStartAntiCollision.Size = New System.Drawing.Size(75, 23)
        Me.btnStartAntiCollision.TabIndex = 109
        Me.btnStartAntiCollision.Text = "Start"
        Me.btnStartAntiCollision.UseVisualStyleBackColor = True
        '
        'chkFlowMode
        '
        Me.chkFlowMode.AutoSize = True
        Me.chkFlowMode.Location = New System.Drawing.Point(8, 152)
        Me.chkFlowMode.Name = "chkFlowMode"
        Me.chkFlowMode.Size = New System.Drawing.Size(79, 16)
        Me.chkFlowMode.TabIndex = 108
        Me.chkFlowMode.Text = "フローモード"
        Me.chkFlowMode.UseVisualStyleBackColor = True
        Me.chkFlowMode.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(138, 58)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(20, 12)
        Me.Label16.TabIndex = 107
        Me.Label16.Text = "ms"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(8, 58)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(63, 12)
        Me.Label17.TabIndex = 106
        Me.Label17.Text = "読取後Wait"
        Me.ToolTip1.SetToolTip(Me.Label17, "読み取り後にRFがOFFの状態でWaitします")
        '
        'numWait2
        '
        Me.numWait2.Increment = New Decimal(New Integer() {50, 0, 0, 0})
        Me.numWait2.Location = New System.Drawing.Point(76, 55)
        Me.numWait2.Maximum = New Decimal(New Integer() {3600000, 0, 0, 0})
        Me.numWait2.Name = "numWait2"
        Me.numWait2.Size = New System.Drawing.Size(60, 19)
        Me.numWait2.TabIndex = 105
        Me.numWait2.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(138, 36)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(20, 12)
        Me.Label11.TabIndex = 104
        Me.Label11.Text = "ms"
        '
        'numWait
        '
        Me.numWait.Increment = New Decimal(New Integer() {50, 0, 0, 0})
        Me.numWait.Location = New System.Drawing.Point(76, 32)
        Me.numWait.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numWait.Name = "numWait"
        Me.numWait.Size = New System.Drawing.Size(60, 19)
        Me.numWait.TabIndex = 103
        Me.numWait.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'Label10
        '
        Me.Label10.AccessibleDescription = ""
        Me.Label10.AccessibleName = ""
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(8, 36)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(63, 12)
        Me.Label10.TabIndex = 102
        Me.Label10.Text = "読取前Wait"
        Me.ToolTip1.SetToolTip(Me.Label10, "読み取り前にRFがONの状態でWaitします")
        '
        'chkMUX_Enable
        '
        Me.chkMUX_Enable.AutoSize = True
        Me.chkMUX_Enable.Location = New System.Drawing.Point(8, 76)
        Me.chkMUX_Enable.Name = "chkMUX_Enable"
        Me.chkMUX_Enable.Size = New System.Drawing.Size(140, 16)
        Me.chkMUX_Enable.TabIndex = 0
        Me.chkMUX_Enable.Text = "マルチプレクサを使用する"
        Me.chkMUX_Enable.UseVisualStyleBackColor = True
        '
        'lvStatistics
        '
        Me.lvStatistics.AllColumns.Add(Me.ColumnHeader1)
        Me.lvStatistics.AllColumns.Add(Me.ColumnHeader2)
        Me.lvStatistics.AlternateRowBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lvStatistics.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lvStatistics.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvStatistics.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        ListViewGroup1.Header = "基本統計情報"
        ListViewGroup1.Name = "lvgGeneral"
        ListViewGroup2.Header = "最終更新情報"
        ListViewGroup2.Name = "lvgLastUpdate"
        Me.lvStatistics.Groups.AddRange(New System.Windows.Forms.ListViewGroup() {ListViewGroup1, ListViewGroup2})
        Me.lvStatistics.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvStatistics.HideSelection = False
        Me.lvStatistics.ItemRenderer = Nothing
        Me.lvStatistics.Location = New System.Drawing.Point(0, 0)
        Me.lvStatistics.Margin = New System.Windows.Forms.Padding(0)
        Me.lvStatistics.MultiSelect = False
        Me.lvStatistics.Name = "lvStatistics"
        Me.lvStatistics.Scrollable = False
        Me.lvStatistics.Size = New System.Drawing.Size(160, 419)
        Me.lvStatistics.TabIndex = 12
        Me.lvStatistics.UseAlternatingBackColors = True
        Me.lvStatistics.UseCompatibleStateImageBehavior = False
        Me.lvStatistics.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "項目"
        Me.ColumnHeader1.Width = 80
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "値"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader2.Width = 76
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.grpMUX_CH)
        Me.SplitContainer1.Panel1.Controls.Add(Me.grpMUX)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.tcMain)
        Me.SplitContainer1.Size = New System.Drawing.Size(852, 590)
        Me.SplitContainer1.SplitterDistance = 163
        Me.SplitContainer1.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optMUX_IOL2100_T4)
        Me.GroupBox1.Controls.Add(Me.Label36)
        Me.GroupBox1.Controls.Add(Me.Label34)
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Controls.Add(Me.optMUX_T16)
        Me.GroupBox1.Controls.Add(Me.optMUX_AMI2010_T4)
        Me.GroupBox1.Controls.Add(Me.optMUX_T4)
        Me.GroupBox1.Location = New System.Drawing.Point(118, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(521, 55)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "タイプ"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(200, 16)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(46, 12)
        Me.Label36.TabIndex = 5
        Me.Label36.Text = "IOL2100"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(128, 16)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(49, 12)
        Me.Label34.TabIndex = 4
        Me.Label34.Text = "AMI2010"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(3, 16)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(99, 12)
        Me.Label33.TabIndex = 4
        Me.Label33.Text = "ASI4300/NEX7300"
        '
        'optMUX_T16
        '
        Me.optMUX_T16.AutoSize = True
        Me.optMUX_T16.Location = New System.Drawing.Point(56, 32)
        Me.optMUX_T16.Name = "optMUX_T16"
        Me.optMUX_T16.Size = New System.Drawing.Size(47, 16)
        Me.optMUX_T16.TabIndex = 3
        Me.optMUX_T16.Text = "16ch"
        Me.optMUX_T16.UseVisualStyleBackColor = True
        '
        'optMUX_AMI2010_T4
        '
        Me.optMUX_AMI2010_T4.AutoSize = True
        Me.optMUX_AMI2010_T4.Location = New System.Drawing.Point(134, 32)
        Me.optMUX_AMI2010_T4.Name = "optMUX_AMI2010_T4"
        Me.optMUX_AMI2010_T4.Size = New System.Drawing.Size(41, 16)
        Me.optMUX_AMI2010_T4.TabIndex = 2
        Me.optMUX_AMI2010_T4.Text = "4ch"
        Me.optMUX_AMI2010_T4.UseVisualStyleBackColor = True
        '
        'optMUX_T4
        '
        Me.optMUX_T4.AutoSize = True
        Me.optMUX_T4.Checked = True
        Me.optMUX_T4.Location = New System.Drawing.Point(9, 32)
        Me.optMUX_T4.Name = "optMUX_T4"
        Me.optMUX_T4.Size = New System.Drawing.Size(41, 16)
        Me.optMUX_T4.TabIndex = 2
        Me.optMUX_T4.TabStop = True
        Me.optMUX_T4.Text = "4ch"
        Me.optMUX_T4.UseVisualStyleBackColor = True
        '
        'grpMUX_CH
        '
        Me.grpMUX_CH.Controls.Add(Me.Label27)
        Me.grpMUX_CH.Controls.Add(Me.numRpt)
        Me.grpMUX_CH.Controls.Add(Me.lblCNT16)
        Me.grpMUX_CH.Controls.Add(Me.lblCNT15)
        Me.grpMUX_CH.Controls.Add(Me.lblCNT14)
        Me.grpMUX_CH.Controls.Add(Me.lblCNT13)
        Me.grpMUX_CH.Controls.Add(Me.optCH16)
        Me.grpMUX_CH.Controls.Add(Me.Label20)
        Me.grpMUX_CH.Controls.Add(Me.chkCH16)
        Me.grpMUX_CH.Controls.Add(Me.optCH15)
        Me.grpMUX_CH.Controls.Add(Me.Label21)
        Me.grpMUX_CH.Controls.Add(Me.chkCH15)
        Me.grpMUX_CH.Controls.Add(Me.optCH14)
        Me.grpMUX_CH.Controls.Add(Me.Label22)
        Me.grpMUX_CH.Controls.Add(Me.chkCH14)
        Me.grpMUX_CH.Controls.Add(Me.optCH13)
        Me.grpMUX_CH.Controls.Add(Me.Label23)
        Me.grpMUX_CH.Controls.Add(Me.chkCH13)
        Me.grpMUX_CH.Controls.Add(Me.lblCNT12)
        Me.grpMUX_CH.Controls.Add(Me.lblCNT11)
        Me.grpMUX_CH.Controls.Add(Me.lblCNT10)
        Me.grpMUX_CH.Controls.Add(Me.lblCNT9)
        Me.grpMUX_CH.Controls.Add(Me.optCH12)
        Me.grpMUX_CH.Controls.Add(Me.Label28)
        Me.grpMUX_CH.Controls.Add(Me.chkCH12)
        Me.grpMUX_CH.Controls.Add(Me.optCH11)
        Me.grpMUX_CH.Controls.Add(Me.Label29)
        Me.grpMUX_CH.Controls.Add(Me.chkCH11)
        Me.grpMUX_CH.Controls.Add(Me.optCH10)
        Me.grpMUX_CH.Controls.Add(Me.Label30)
        Me.grpMUX_CH.Controls.Add(Me.chkCH10)
        Me.grpMUX_CH.Controls.Add(Me.optCH9)
        Me.grpMUX_CH.Controls.Add(Me.Label31)
        Me.grpMUX_CH.Controls.Add(Me.chkCH9)
        Me.grpMUX_CH.Controls.Add(Me.lblCNT8)
        Me.grpMUX_CH.Controls.Add(Me.lblCNT7)
        Me.grpMUX_CH.Controls.Add(Me.lblCNT6)
        Me.grpMUX_CH.Controls.Add(Me.lblCNT5)
        Me.grpMUX_CH.Controls.Add(Me.optCH8)
        Me.grpMUX_CH.Controls.Add(Me.Label12)
        Me.grpMUX_CH.Controls.Add(Me.chkCH8)
        Me.grpMUX_CH.Controls.Add(Me.optCH7)
        Me.grpMUX_CH.Controls.Add(Me.Label13)
        Me.grpMUX_CH.Controls.Add(Me.chkCH7)
        Me.grpMUX_CH.Controls.Add(Me.optCH6)
        Me.grpMUX_CH.Controls.Add(Me.Label14)
        Me.grpMUX_CH.Controls.Add(Me.chkCH6)
        Me.grpMUX_CH.Controls.Add(Me.optCH5)
        Me.grpMUX_CH.Controls.Add(Me.Label15)
        Me.grpMUX_CH.Controls.Add(Me.chkCH5)
        Me.grpMUX_CH.Controls.Add(Me.Label7)
        Me.grpMUX_CH.Controls.Add(Me.lblCNT4)
        Me.grpMUX_CH.Controls.Add(Me.lblCNT3)
        Me.grpMUX_CH.Controls.Add(Me.lblCNT2)
        Me.grpMUX_CH.Controls.Add(Me.lblCNT1)
        Me.grpMUX_CH.Controls.Add(Me.Label6)
        Me.grpMUX_CH.Controls.Add(Me.Label5)
        Me.grpMUX_CH.Controls.Add(Me.optCH4)
        Me.grpMUX_CH.Controls.Add(Me.Label4)
        Me.grpMUX_CH.Controls.Add(Me.chkCH4)
        Me.grpMUX_CH.Controls.Add(Me.optCH3)
        Me.grpMUX_CH.Controls.Add(Me.Label3)
        Me.grpMUX_CH.Controls.Add(Me.chkCH3)
        Me.grpMUX_CH.Controls.Add(Me.optCH2)
        Me.grpMUX_CH.Controls.Add(Me.Label2)
        Me.grpMUX_CH.Controls.Add(Me.chkCH2)
        Me.grpMUX_CH.Controls.Add(Me.optCH1)
        Me.grpMUX_CH.Controls.Add(Me.Label1)
        Me.grpMUX_CH.Controls.Add(Me.chkCH1)
        Me.grpMUX_CH.Location = New System.Drawing.Point(4, 61)
        Me.grpMUX_CH.Name = "grpMUX_CH"
        Me.grpMUX_CH.Size = New System.Drawing.Size(635, 99)
        Me.grpMUX_CH.TabIndex = 4
        Me.grpMUX_CH.TabStop = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(520, 43)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(106, 12)
        Me.Label27.TabIndex = 116
        Me.Label27.Text = "CHあたりの検出回数"
        '
        'numRpt
        '
        Me.numRpt.Location = New System.Drawing.Point(533, 61)
        Me.numRpt.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numRpt.Name = "numRpt"
        Me.numRpt.Size = New System.Drawing.Size(64, 19)
        Me.numRpt.TabIndex = 115
        Me.numRpt.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.numRpt.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblCNT16
        '
        Me.lblCNT16.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblCNT16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCNT16.Location = New System.Drawing.Point(469, 66)
        Me.lblCNT16.Name = "lblCNT16"
        Me.lblCNT16.Size = New System.Drawing.Size(28, 16)
        Me.lblCNT16.TabIndex = 98
        Me.lblCNT16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCNT15
        '
        Me.lblCNT15.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblCNT15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCNT15.Location = New System.Drawing.Point(441, 66)
        Me.lblCNT15.Name = "lblCNT15"
        Me.lblCNT15.Size = New System.Drawing.Size(28, 16)
        Me.lblCNT15.TabIndex = 97
        Me.lblCNT15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCNT14
        '
        Me.lblCNT14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblCNT14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCNT14.Location = New System.Drawing.Point(413, 66)
        Me.lblCNT14.Name = "lblCNT14"
        Me.lblCNT14.Size = New System.Drawing.Size(28, 16)
        Me.lblCNT14.TabIndex = 96
        Me.lblCNT14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCNT13
        '
        Me.lblCNT13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblCNT13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCNT13.Location = New System.Drawing.Point(385, 66)
        Me.lblCNT13.Name = "lblCNT13"
        Me.lblCNT13.Size = New System.Drawing.Size(28, 16)
        Me.lblCNT13.TabIndex = 95
        Me.lblCNT13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'optCH16
        '
        Me.optCH16.AutoSize = True
        Me.optCH16.Location = New System.Drawing.Point(477, 50)
        Me.optCH16.Name = "optCH16"
        Me.optCH16.Size = New System.Drawing.Size(14, 13)
        Me.optCH16.TabIndex = 94
        Me.optCH16.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(473, 19)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(24, 11)
        Me.Label20.TabIndex = 93
        Me.Label20.Text = "16"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH16
        '
        Me.chkCH16.AutoSize = True
        Me.chkCH16.Location = New System.Drawing.Point(477, 34)
        Me.chkCH16.Name = "chkCH16"
        Me.chkCH16.Size = New System.Drawing.Size(15, 14)
        Me.chkCH16.TabIndex = 92
        Me.chkCH16.UseVisualStyleBackColor = True
        '
        'optCH15
        '
        Me.optCH15.AutoSize = True
        Me.optCH15.Location = New System.Drawing.Point(449, 50)
        Me.optCH15.Name = "optCH15"
        Me.optCH15.Size = New System.Drawing.Size(14, 13)
        Me.optCH15.TabIndex = 91
        Me.optCH15.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(445, 19)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(24, 12)
        Me.Label21.TabIndex = 90
        Me.Label21.Text = "15"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH15
        '
        Me.chkCH15.AutoSize = True
        Me.chkCH15.Location = New System.Drawing.Point(449, 34)
        Me.chkCH15.Name = "chkCH15"
        Me.chkCH15.Size = New System.Drawing.Size(15, 14)
        Me.chkCH15.TabIndex = 89
        Me.chkCH15.UseVisualStyleBackColor = True
        '
        'optCH14
        '
        Me.optCH14.AutoSize = True
        Me.optCH14.Location = New System.Drawing.Point(421, 50)
        Me.optCH14.Name = "optCH14"
        Me.optCH14.Size = New System.Drawing.Size(14, 13)
        Me.optCH14.TabIndex = 88
        Me.optCH14.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(413, 19)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(28, 12)
        Me.Label22.TabIndex = 87
        Me.Label22.Text = "14"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH14
        '
        Me.chkCH14.AutoSize = True
        Me.chkCH14.Location = New System.Drawing.Point(421, 34)
        Me.chkCH14.Name = "chkCH14"
        Me.chkCH14.Size = New System.Drawing.Size(15, 14)
        Me.chkCH14.TabIndex = 86
        Me.chkCH14.UseVisualStyleBackColor = True
        '
        'optCH13
        '
        Me.optCH13.AutoSize = True
        Me.optCH13.Location = New System.Drawing.Point(393, 50)
        Me.optCH13.Name = "optCH13"
        Me.optCH13.Size = New System.Drawing.Size(14, 13)
        Me.optCH13.TabIndex = 85
        Me.optCH13.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(389, 19)
        Me.Label23.Margin = New System.Windows.Forms.Padding(0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(24, 12)
        Me.Label23.TabIndex = 84
        Me.Label23.Text = "13"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH13
        '
        Me.chkCH13.AutoSize = True
        Me.chkCH13.Location = New System.Drawing.Point(393, 34)
        Me.chkCH13.Name = "chkCH13"
        Me.chkCH13.Size = New System.Drawing.Size(15, 14)
        Me.chkCH13.TabIndex = 83
        Me.chkCH13.UseVisualStyleBackColor = True
        '
        'lblCNT12
        '
        Me.lblCNT12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblCNT12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCNT12.Location = New System.Drawing.Point(357, 66)
        Me.lblCNT12.Name = "lblCNT12"
        Me.lblCNT12.Size = New System.Drawing.Size(28, 16)
        Me.lblCNT12.TabIndex = 82
        Me.lblCNT12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCNT11
        '
        Me.lblCNT11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblCNT11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCNT11.Location = New System.Drawing.Point(329, 66)
        Me.lblCNT11.Name = "lblCNT11"
        Me.lblCNT11.Size = New System.Drawing.Size(28, 16)
        Me.lblCNT11.TabIndex = 81
        Me.lblCNT11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCNT10
        '
        Me.lblCNT10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblCNT10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCNT10.Location = New System.Drawing.Point(301, 66)
        Me.lblCNT10.Name = "lblCNT10"
        Me.lblCNT10.Size = New System.Drawing.Size(28, 16)
        Me.lblCNT10.TabIndex = 80
        Me.lblCNT10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCNT9
        '
        Me.lblCNT9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblCNT9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCNT9.Location = New System.Drawing.Point(273, 66)
        Me.lblCNT9.Name = "lblCNT9"
        Me.lblCNT9.Size = New System.Drawing.Size(28, 16)
        Me.lblCNT9.TabIndex = 79
        Me.lblCNT9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'optCH12
        '
        Me.optCH12.AutoSize = True
        Me.optCH12.Location = New System.Drawing.Point(365, 50)
        Me.optCH12.Name = "optCH12"
        Me.optCH12.Size = New System.Drawing.Size(14, 13)
        Me.optCH12.TabIndex = 78
        Me.optCH12.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(361, 19)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(24, 13)
        Me.Label28.TabIndex = 77
        Me.Label28.Text = "12"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH12
        '
        Me.chkCH12.AutoSize = True
        Me.chkCH12.Location = New System.Drawing.Point(365, 34)
        Me.chkCH12.Name = "chkCH12"
        Me.chkCH12.Size = New System.Drawing.Size(15, 14)
        Me.chkCH12.TabIndex = 76
        Me.chkCH12.UseVisualStyleBackColor = True
        '
        'optCH11
        '
        Me.optCH11.AutoSize = True
        Me.optCH11.Location = New System.Drawing.Point(337, 50)
        Me.optCH11.Name = "optCH11"
        Me.optCH11.Size = New System.Drawing.Size(14, 13)
        Me.optCH11.TabIndex = 75
        Me.optCH11.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(333, 19)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(24, 12)
        Me.Label29.TabIndex = 74
        Me.Label29.Text = "11"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH11
        '
        Me.chkCH11.AutoSize = True
        Me.chkCH11.Location = New System.Drawing.Point(337, 34)
        Me.chkCH11.Name = "chkCH11"
        Me.chkCH11.Size = New System.Drawing.Size(15, 14)
        Me.chkCH11.TabIndex = 73
        Me.chkCH11.UseVisualStyleBackColor = True
        '
        'optCH10
        '
        Me.optCH10.AutoSize = True
        Me.optCH10.Location = New System.Drawing.Point(309, 50)
        Me.optCH10.Name = "optCH10"
        Me.optCH10.Size = New System.Drawing.Size(14, 13)
        Me.optCH10.TabIndex = 72
        Me.optCH10.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(305, 19)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(24, 12)
        Me.Label30.TabIndex = 71
        Me.Label30.Text = "10"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH10
        '
        Me.chkCH10.AutoSize = True
        Me.chkCH10.Location = New System.Drawing.Point(309, 34)
        Me.chkCH10.Name = "chkCH10"
        Me.chkCH10.Size = New System.Drawing.Size(15, 14)
        Me.chkCH10.TabIndex = 70
        Me.chkCH10.UseVisualStyleBackColor = True
        '
        'optCH9
        '
        Me.optCH9.AutoSize = True
        Me.optCH9.Location = New System.Drawing.Point(281, 50)
        Me.optCH9.Name = "optCH9"
        Me.optCH9.Size = New System.Drawing.Size(14, 13)
        Me.optCH9.TabIndex = 69
        Me.optCH9.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(281, 19)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(16, 12)
        Me.Label31.TabIndex = 68
        Me.Label31.Text = "9"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH9
        '
        Me.chkCH9.AutoSize = True
        Me.chkCH9.Location = New System.Drawing.Point(281, 34)
        Me.chkCH9.Name = "chkCH9"
        Me.chkCH9.Size = New System.Drawing.Size(15, 14)
        Me.chkCH9.TabIndex = 67
        Me.chkCH9.UseVisualStyleBackColor = True
        '
        'lblCNT8
        '
        Me.lblCNT8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblCNT8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCNT8.Location = New System.Drawing.Point(245, 66)
        Me.lblCNT8.Name = "lblCNT8"
        Me.lblCNT8.Size = New System.Drawing.Size(28, 16)
        Me.lblCNT8.TabIndex = 66
        Me.lblCNT8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCNT7
        '
        Me.lblCNT7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblCNT7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCNT7.Location = New System.Drawing.Point(217, 66)
        Me.lblCNT7.Name = "lblCNT7"
        Me.lblCNT7.Size = New System.Drawing.Size(28, 16)
        Me.lblCNT7.TabIndex = 65
        Me.lblCNT7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCNT6
        '
        Me.lblCNT6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblCNT6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCNT6.Location = New System.Drawing.Point(189, 66)
        Me.lblCNT6.Name = "lblCNT6"
        Me.lblCNT6.Size = New System.Drawing.Size(28, 16)
        Me.lblCNT6.TabIndex = 64
        Me.lblCNT6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCNT5
        '
        Me.lblCNT5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblCNT5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCNT5.Location = New System.Drawing.Point(161, 66)
        Me.lblCNT5.Name = "lblCNT5"
        Me.lblCNT5.Size = New System.Drawing.Size(28, 16)
        Me.lblCNT5.TabIndex = 63
        Me.lblCNT5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'optCH8
        '
        Me.optCH8.AutoSize = True
        Me.optCH8.Location = New System.Drawing.Point(253, 50)
        Me.optCH8.Name = "optCH8"
        Me.optCH8.Size = New System.Drawing.Size(14, 13)
        Me.optCH8.TabIndex = 62
        Me.optCH8.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(257, 19)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(11, 12)
        Me.Label12.TabIndex = 61
        Me.Label12.Text = "8"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH8
        '
        Me.chkCH8.AutoSize = True
        Me.chkCH8.Location = New System.Drawing.Point(253, 34)
        Me.chkCH8.Name = "chkCH8"
        Me.chkCH8.Size = New System.Drawing.Size(15, 14)
        Me.chkCH8.TabIndex = 60
        Me.chkCH8.UseVisualStyleBackColor = True
        '
        'optCH7
        '
        Me.optCH7.AutoSize = True
        Me.optCH7.Location = New System.Drawing.Point(225, 50)
        Me.optCH7.Name = "optCH7"
        Me.optCH7.Size = New System.Drawing.Size(14, 13)
        Me.optCH7.TabIndex = 59
        Me.optCH7.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(225, 19)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(11, 12)
        Me.Label13.TabIndex = 58
        Me.Label13.Text = "7"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH7
        '
        Me.chkCH7.AutoSize = True
        Me.chkCH7.Location = New System.Drawing.Point(225, 34)
        Me.chkCH7.Name = "chkCH7"
        Me.chkCH7.Size = New System.Drawing.Size(15, 14)
        Me.chkCH7.TabIndex = 57
        Me.chkCH7.UseVisualStyleBackColor = True
        '
        'optCH6
        '
        Me.optCH6.AutoSize = True
        Me.optCH6.Location = New System.Drawing.Point(197, 50)
        Me.optCH6.Name = "optCH6"
        Me.optCH6.Size = New System.Drawing.Size(14, 13)
        Me.optCH6.TabIndex = 56
        Me.optCH6.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(197, 19)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(16, 12)
        Me.Label14.TabIndex = 55
        Me.Label14.Text = "6"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH6
        '
        Me.chkCH6.AutoSize = True
        Me.chkCH6.Location = New System.Drawing.Point(197, 34)
        Me.chkCH6.Name = "chkCH6"
        Me.chkCH6.Size = New System.Drawing.Size(15, 14)
        Me.chkCH6.TabIndex = 54
        Me.chkCH6.UseVisualStyleBackColor = True
        '
        'optCH5
        '
        Me.optCH5.AutoSize = True
        Me.optCH5.Location = New System.Drawing.Point(169, 50)
        Me.optCH5.Name = "optCH5"
        Me.optCH5.Size = New System.Drawing.Size(14, 13)
        Me.optCH5.TabIndex = 53
        Me.optCH5.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(169, 19)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(16, 12)
        Me.Label15.TabIndex = 52
        Me.Label15.Text = "5"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH5
        '
        Me.chkCH5.AutoSize = True
        Me.chkCH5.Location = New System.Drawing.Point(169, 34)
        Me.chkCH5.Name = "chkCH5"
        Me.chkCH5.Size = New System.Drawing.Size(15, 14)
        Me.chkCH5.TabIndex = 51
        Me.chkCH5.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(9, 66)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 16)
        Me.Label7.TabIndex = 50
        Me.Label7.Text = "検出"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCNT4
        '
        Me.lblCNT4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblCNT4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCNT4.Location = New System.Drawing.Point(133, 66)
        Me.lblCNT4.Name = "lblCNT4"
        Me.lblCNT4.Size = New System.Drawing.Size(28, 16)
        Me.lblCNT4.TabIndex = 49
        Me.lblCNT4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCNT3
        '
        Me.lblCNT3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblCNT3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCNT3.Location = New System.Drawing.Point(105, 66)
        Me.lblCNT3.Name = "lblCNT3"
        Me.lblCNT3.Size = New System.Drawing.Size(28, 16)
        Me.lblCNT3.TabIndex = 48
        Me.lblCNT3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCNT2
        '
        Me.lblCNT2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblCNT2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCNT2.Location = New System.Drawing.Point(77, 66)
        Me.lblCNT2.Name = "lblCNT2"
        Me.lblCNT2.Size = New System.Drawing.Size(28, 16)
        Me.lblCNT2.TabIndex = 47
        Me.lblCNT2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCNT1
        '
        Me.lblCNT1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblCNT1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCNT1.Location = New System.Drawing.Point(49, 66)
        Me.lblCNT1.Name = "lblCNT1"
        Me.lblCNT1.Size = New System.Drawing.Size(28, 16)
        Me.lblCNT1.TabIndex = 46
        Me.lblCNT1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 50)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 16)
        Me.Label6.TabIndex = 45
        Me.Label6.Text = "切替"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 36)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 12)
        Me.Label5.TabIndex = 44
        Me.Label5.Text = "接続"
        '
        'optCH4
        '
        Me.optCH4.AutoSize = True
        Me.optCH4.Location = New System.Drawing.Point(141, 50)
        Me.optCH4.Name = "optCH4"
        Me.optCH4.Size = New System.Drawing.Size(14, 13)
        Me.optCH4.TabIndex = 43
        Me.optCH4.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(145, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(11, 12)
        Me.Label4.TabIndex = 42
        Me.Label4.Text = "4"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH4
        '
        Me.chkCH4.AutoSize = True
        Me.chkCH4.Location = New System.Drawing.Point(141, 34)
        Me.chkCH4.Name = "chkCH4"
        Me.chkCH4.Size = New System.Drawing.Size(15, 14)
        Me.chkCH4.TabIndex = 41
        Me.chkCH4.UseVisualStyleBackColor = True
        '
        'optCH3
        '
        Me.optCH3.AutoSize = True
        Me.optCH3.Location = New System.Drawing.Point(113, 50)
        Me.optCH3.Name = "optCH3"
        Me.optCH3.Size = New System.Drawing.Size(14, 13)
        Me.optCH3.TabIndex = 40
        Me.optCH3.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(113, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(11, 12)
        Me.Label3.TabIndex = 39
        Me.Label3.Text = "3"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH3
        '
        Me.chkCH3.AutoSize = True
        Me.chkCH3.Location = New System.Drawing.Point(113, 34)
        Me.chkCH3.Name = "chkCH3"
        Me.chkCH3.Size = New System.Drawing.Size(15, 14)
        Me.chkCH3.TabIndex = 38
        Me.chkCH3.UseVisualStyleBackColor = True
        '
        'optCH2
        '
        Me.optCH2.AutoSize = True
        Me.optCH2.Location = New System.Drawing.Point(85, 50)
        Me.optCH2.Name = "optCH2"
        Me.optCH2.Size = New System.Drawing.Size(14, 13)
        Me.optCH2.TabIndex = 37
        Me.optCH2.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(85, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 12)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "2"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH2
        '
        Me.chkCH2.AutoSize = True
        Me.chkCH2.Location = New System.Drawing.Point(85, 34)
        Me.chkCH2.Name = "chkCH2"
        Me.chkCH2.Size = New System.Drawing.Size(15, 14)
        Me.chkCH2.TabIndex = 35
        Me.chkCH2.UseVisualStyleBackColor = True
        '
        'optCH1
        '
        Me.optCH1.AutoSize = True
        Me.optCH1.Checked = True
        Me.optCH1.Location = New System.Drawing.Point(57, 50)
        Me.optCH1.Name = "optCH1"
        Me.optCH1.Size = New System.Drawing.Size(14, 13)
        Me.optCH1.TabIndex = 34
        Me.optCH1.TabStop = True
        Me.optCH1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(57, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 12)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH1
        '
        Me.chkCH1.AutoSize = True
        Me.chkCH1.Checked = True
        Me.chkCH1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCH1.Location = New System.Drawing.Point(57, 34)
        Me.chkCH1.Name = "chkCH1"
        Me.chkCH1.Size = New System.Drawing.Size(15, 14)
        Me.chkCH1.TabIndex = 32
        Me.chkCH1.UseVisualStyleBackColor = True
        '
        'grpMUX
        '
        Me.grpMUX.Controls.Add(Me.optMUX_M)
        Me.grpMUX.Controls.Add(Me.optMUX_A)
        Me.grpMUX.Location = New System.Drawing.Point(4, 4)
        Me.grpMUX.Name = "grpMUX"
        Me.grpMUX.Size = New System.Drawing.Size(108, 55)
        Me.grpMUX.TabIndex = 3
        Me.grpMUX.TabStop = False
        Me.grpMUX.Text = "チャンネル切替"
        '
        'optMUX_M
        '
        Me.optMUX_M.AutoSize = True
        Me.optMUX_M.Location = New System.Drawing.Point(52, 24)
        Me.optMUX_M.Name = "optMUX_M"
        Me.optMUX_M.Size = New System.Drawing.Size(47, 16)
        Me.optMUX_M.TabIndex = 3
        Me.optMUX_M.Text = "手動"
        Me.optMUX_M.UseVisualStyleBackColor = True
        '
        'optMUX_A
        '
        Me.optMUX_A.AutoSize = True
        Me.optMUX_A.Checked = True
        Me.optMUX_A.Location = New System.Drawing.Point(4, 24)
        Me.optMUX_A.Name = "optMUX_A"
        Me.optMUX_A.Size = New System.Drawing.Size(47, 16)
        Me.optMUX_A.TabIndex = 2
        Me.optMUX_A.TabStop = True
        Me.optMUX_A.Text = "自動"
        Me.optMUX_A.UseVisualStyleBackColor = True
        '
        'tcMain
        '
        Me.tcMain.Controls.Add(Me.tpListingUIDs)
        Me.tcMain.Controls.Add(Me.tpTimeChart)
        Me.tcMain.Controls.Add(Me.tpHoldUIDs)
        Me.tcMain.Controls.Add(Me.tpMemoryBlock)
        Me.tcMain.Controls.Add(Me.tpAntChart)
        Me.tcMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcMain.Location = New System.Drawing.Point(0, 0)
        Me.tcMain.Multiline = True
        Me.tcMain.Name = "tcMain"
        Me.tcMain.SelectedIndex = 0
        Me.tcMain.Size = New System.Drawing.Size(852, 423)
        Me.tcMain.TabIndex = 10
        '
        'tpListingUIDs
        '
        Me.tpListingUIDs.Controls.Add(Me.lvTagList)
        Me.tpListingUIDs.Location = New System.Drawing.Point(4, 22)
        Me.tpListingUIDs.Name = "tpListingUIDs"
        Me.tpListingUIDs.Padding = New System.Windows.Forms.Padding(3)
        Me.tpListingUIDs.Size = New System.Drawing.Size(844, 397)
        Me.tpListingUIDs.TabIndex = 3
        Me.tpListingUIDs.Text = "UID一覧表示"
        Me.tpListingUIDs.UseVisualStyleBackColor = True
        '
        'lvTagList
        '
        Me.lvTagList.AllColumns.Add(Me.lvcTagUID)
        Me.lvTagList.AllColumns.Add(Me.lvcTagNumber)
        Me.lvTagList.AllColumns.Add(Me.lvcText)
        Me.lvTagList.AllColumns.Add(Me.lvcStatus)
        Me.lvTagList.AllColumns.Add(Me.lvcHistory)
        Me.lvTagList.AllColumns.Add(Me.lcvDitectRate)
        Me.lvTagList.AllColumns.Add(Me.lvcLastTime)
        Me.lvTagList.AllColumns.Add(Me.lvcFirstTime)
        Me.lvTagList.AllColumns.Add(Me.lvcDitectTimes)
        Me.lvTagList.AllColumns.Add(Me.lvcCheckTimes)
        Me.lvTagList.AlternateRowBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lvTagList.CellEditActivation = BrightIdeasSoftware.ObjectListView.CellEditActivateMode.SingleClick
        Me.lvTagList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvcTagUID, Me.lvcTagNumber, Me.lvcText, Me.lvcStatus, Me.lvcHistory, Me.lcvDitectRate, Me.lvcLastTime, Me.lvcFirstTime, Me.lvcDitectTimes, Me.lvcCheckTimes})
        Me.lvTagList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvTagList.EmptyListMsg = "タグは検出されていません"
        Me.lvTagList.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        ListViewGroup3.Header = "ActiveTag"
        ListViewGroup3.Name = "lvgActive"
        ListViewGroup4.Header = "Inactive"
        ListViewGroup4.Name = "lvgInactive"
        Me.lvTagList.Groups.AddRange(New System.Windows.Forms.ListViewGroup() {ListViewGroup3, ListViewGroup4})
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub

End Class
