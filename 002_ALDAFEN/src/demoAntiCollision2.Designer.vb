Partial Class demoAntiCollision2
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(demoAntiCollision2))
        Dim ListViewGroup1 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("基本統計情報", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup2 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("最終更新情報", System.Windows.Forms.HorizontalAlignment.Left)
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Me.cbWG = New System.Windows.Forms.CheckBox()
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
        Me.ColumnHeader1 = New BrightIdeasSoftware.OLVColumn()
        Me.ColumnHeader2 = New BrightIdeasSoftware.OLVColumn()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.optMUX_T16 = New System.Windows.Forms.RadioButton()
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
        Me.tpHoldUIDs = New System.Windows.Forms.TabPage()
        Me.SplitContainer5 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.lblUsedFlowMode = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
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
        Me.grdUidList = New System.Windows.Forms.DataGridView()
        Me.NO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Filler = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Border = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnUID = New BrightIdeasSoftware.OLVColumn()
        Me.ColumnHistory = New BrightIdeasSoftware.OLVColumn()
        Me.ColHedUidCounts = New BrightIdeasSoftware.OLVColumn()
        Me.ColHedCounts = New BrightIdeasSoftware.OLVColumn()
        Me.ColHedAvgTime = New BrightIdeasSoftware.OLVColumn()
        Me.ColHedMinTime = New BrightIdeasSoftware.OLVColumn()
        Me.ColHedMaxTime = New BrightIdeasSoftware.OLVColumn()
        Me.OlvColumn4 = New BrightIdeasSoftware.OLVColumn()
        Me.StatImage = New System.Windows.Forms.ImageList(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TileFontDialog = New System.Windows.Forms.FontDialog()
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog2 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.timHold = New System.Windows.Forms.Timer(Me.components)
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
        Me.tpHoldUIDs.SuspendLayout()
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer5.Panel1.SuspendLayout()
        Me.SplitContainer5.Panel2.SuspendLayout()
        Me.SplitContainer5.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        Me.grpKeepUID.SuspendLayout()
        CType(Me.gridUID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdUidList, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.ToolStrip1.Size = New System.Drawing.Size(100, m_HoldUidRows)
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
        Me.tsmBeepOnCompleted.CheckOnClick = True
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
        Me.tsmCBuffLevel.Visible = False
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
        Me.tsmUIDSplit1.Visible = False
        '
        'tsmUIDListStyle
        '
        Me.tsmUIDListStyle.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmUIDListStyle_Details, Me.tsmUIDListStyle_Tile})
        Me.tsmUIDListStyle.Name = "tsmUIDListStyle"
        Me.tsmUIDListStyle.Size = New System.Drawing.Size(277, 22)
        Me.tsmUIDListStyle.Text = "UID表示形式"
        Me.tsmUIDListStyle.Visible = False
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
        Me.tsmUIDTileFont.Visible = False
        '
        'tsmUIDClearOnStart
        '
        Me.tsmUIDClearOnStart.Checked = True
        Me.tsmUIDClearOnStart.CheckOnClick = True
        Me.tsmUIDClearOnStart.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmUIDClearOnStart.Name = "tsmUIDClearOnStart"
        Me.tsmUIDClearOnStart.Size = New System.Drawing.Size(277, 22)
        Me.tsmUIDClearOnStart.Text = "開始時に全てのUIDを消去する"
        Me.tsmUIDClearOnStart.Visible = False
        '
        'tsmUIDClearOnLost
        '
        Me.tsmUIDClearOnLost.Checked = True
        Me.tsmUIDClearOnLost.CheckOnClick = True
        Me.tsmUIDClearOnLost.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmUIDClearOnLost.Name = "tsmUIDClearOnLost"
        Me.tsmUIDClearOnLost.Size = New System.Drawing.Size(277, 22)
        Me.tsmUIDClearOnLost.Text = "検出されなくなったUIDを自動的に消去する"
        Me.tsmUIDClearOnLost.Visible = False
        '
        'tsmUIDSplit2
        '
        Me.tsmUIDSplit2.Name = "tsmUIDSplit2"
        Me.tsmUIDSplit2.Size = New System.Drawing.Size(274, 6)
        Me.tsmUIDSplit2.Visible = False
        '
        'tsmUIDClear
        '
        Me.tsmUIDClear.Name = "tsmUIDClear"
        Me.tsmUIDClear.Size = New System.Drawing.Size(277, 22)
        Me.tsmUIDClear.Text = "全てのUIDを消去する"
        Me.tsmUIDClear.Visible = False
        '
        'tsmUIDListSave
        '
        Me.tsmUIDListSave.Name = "tsmUIDListSave"
        Me.tsmUIDListSave.Size = New System.Drawing.Size(277, 22)
        Me.tsmUIDListSave.Text = "UIDデータを保存する..."
        Me.tsmUIDListSave.Visible = False
        '
        'tsmUIDListLoad
        '
        Me.tsmUIDListLoad.Name = "tsmUIDListLoad"
        Me.tsmUIDListLoad.Size = New System.Drawing.Size(277, 22)
        Me.tsmUIDListLoad.Text = "UIDデータを読み込む..."
        Me.tsmUIDListLoad.Visible = False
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
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(1231, 691)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.Size = New System.Drawing.Size(1231, 716)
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
        Me.scMain.Size = New System.Drawing.Size(1231, 691)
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
        Me.scSub.Panel1.Controls.Add(Me.cbWG)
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
        Me.scSub.Size = New System.Drawing.Size(160, 691)
        Me.scSub.SplitterDistance = 69
        Me.scSub.TabIndex = 13
        '
        'chkTrigUID
        '
        Me.chkTrigUID.AutoSize = True
        Me.chkTrigUID.Checked = True
        Me.chkTrigUID.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTrigUID.Enabled = False
        Me.chkTrigUID.Location = New System.Drawing.Point(43, 173)
        Me.chkTrigUID.Name = "chkTrigUID"
        Me.chkTrigUID.Size = New System.Drawing.Size(115, 16)
        Me.chkTrigUID.TabIndex = 116
        Me.chkTrigUID.Text = "初回検出UID除外"
        Me.chkTrigUID.UseVisualStyleBackColor = True
        Me.chkTrigUID.Visible = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(136, 136)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(20, 12)
        Me.Label24.TabIndex = 115
        Me.Label24.Text = "ms"
        Me.Label24.Visible = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(6, 155)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(63, 12)
        Me.Label25.TabIndex = 114
        Me.Label25.Text = "検出後Wait"
        Me.Label25.Visible = False
        '
        'cbWG
        '
        Me.cbWG.AutoSize = True
        Me.cbWG.Checked = True
        Me.cbWG.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbWG.Location = New System.Drawing.Point(4, 31)
        Me.cbWG.Name = "cbWG"
        Me.cbWG.Size = New System.Drawing.Size(126, 16)
        Me.cbWG.TabIndex = 108
        Me.cbWG.Text = "検出後即時通知あり"
        Me.cbWG.UseVisualStyleBackColor = True
        '
        'numWait3
        '
        Me.numWait3.Enabled = False
        Me.numWait3.Increment = New Decimal(New Integer() {50, 0, 0, 0})
        Me.numWait3.Location = New System.Drawing.Point(74, 152)
        Me.numWait3.Maximum = New Decimal(New Integer() {3600000, 0, 0, 0})
        Me.numWait3.Name = "numWait3"
        Me.numWait3.Size = New System.Drawing.Size(60, 19)
        Me.numWait3.TabIndex = 113
        Me.numWait3.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.numWait3.Visible = False
        '
        'chkInventory
        '
        Me.chkInventory.AutoSize = True
        Me.chkInventory.Location = New System.Drawing.Point(6, 136)
        Me.chkInventory.Name = "chkInventory"
        Me.chkInventory.Size = New System.Drawing.Size(152, 16)
        Me.chkInventory.TabIndex = 112
        Me.chkInventory.Text = "Inventory検出時のみ実行"
        Me.chkInventory.UseVisualStyleBackColor = True
        Me.chkInventory.Visible = False
        '
        'chkRejectErrUID
        '
        Me.chkRejectErrUID.AutoSize = True
        Me.chkRejectErrUID.Checked = True
        Me.chkRejectErrUID.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRejectErrUID.Location = New System.Drawing.Point(81, 193)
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
        Me.chkFlowMode.Location = New System.Drawing.Point(3, 48)
        Me.chkFlowMode.Name = "chkFlowMode"
        Me.chkFlowMode.Size = New System.Drawing.Size(79, 16)
        Me.chkFlowMode.TabIndex = 108
        Me.chkFlowMode.Text = "フローモード"
        Me.chkFlowMode.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(136, 98)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(20, 12)
        Me.Label16.TabIndex = 107
        Me.Label16.Text = "ms"
        Me.Label16.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 99)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(63, 12)
        Me.Label17.TabIndex = 106
        Me.Label17.Text = "読取後Wait"
        Me.ToolTip1.SetToolTip(Me.Label17, "読み取り後にRFがOFFの状態でWaitします")
        Me.Label17.Visible = False
        '
        'numWait2
        '
        Me.numWait2.Increment = New Decimal(New Integer() {50, 0, 0, 0})
        Me.numWait2.Location = New System.Drawing.Point(74, 96)
        Me.numWait2.Maximum = New Decimal(New Integer() {3600000, 0, 0, 0})
        Me.numWait2.Name = "numWait2"
        Me.numWait2.Size = New System.Drawing.Size(60, 19)
        Me.numWait2.TabIndex = 105
        Me.numWait2.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.numWait2.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(136, 76)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(20, 12)
        Me.Label11.TabIndex = 104
        Me.Label11.Text = "ms"
        Me.Label11.Visible = False
        '
        'numWait
        '
        Me.numWait.Increment = New Decimal(New Integer() {50, 0, 0, 0})
        Me.numWait.Location = New System.Drawing.Point(74, 73)
        Me.numWait.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numWait.Name = "numWait"
        Me.numWait.Size = New System.Drawing.Size(60, 19)
        Me.numWait.TabIndex = 103
        Me.numWait.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.numWait.Visible = False
        '
        'Label10
        '
        Me.Label10.AccessibleDescription = ""
        Me.Label10.AccessibleName = ""
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 77)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(63, 12)
        Me.Label10.TabIndex = 102
        Me.Label10.Text = "読取前Wait"
        Me.ToolTip1.SetToolTip(Me.Label10, "読み取り前にRFがONの状態でWaitします")
        Me.Label10.Visible = False
        '
        'chkMUX_Enable
        '
        Me.chkMUX_Enable.AutoSize = True
        Me.chkMUX_Enable.Location = New System.Drawing.Point(6, 117)
        Me.chkMUX_Enable.Name = "chkMUX_Enable"
        Me.chkMUX_Enable.Size = New System.Drawing.Size(140, 16)
        Me.chkMUX_Enable.TabIndex = 0
        Me.chkMUX_Enable.Text = "マルチプレクサを使用する"
        Me.chkMUX_Enable.UseVisualStyleBackColor = True
        Me.chkMUX_Enable.Visible = False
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
        Me.lvStatistics.Size = New System.Drawing.Size(160, 618)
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
        Me.SplitContainer1.Size = New System.Drawing.Size(1067, 691)
        Me.SplitContainer1.SplitterDistance = 88
        Me.SplitContainer1.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optMUX_T16)
        Me.GroupBox1.Controls.Add(Me.optMUX_T4)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 48)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(108, 40)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "タイプ"
        '
        'optMUX_T16
        '
        Me.optMUX_T16.AutoSize = True
        Me.optMUX_T16.Location = New System.Drawing.Point(52, 16)
        Me.optMUX_T16.Name = "optMUX_T16"
        Me.optMUX_T16.Size = New System.Drawing.Size(47, 16)
        Me.optMUX_T16.TabIndex = 3
        Me.optMUX_T16.Text = "16ch"
        Me.optMUX_T16.UseVisualStyleBackColor = True
        '
        'optMUX_T4
        '
        Me.optMUX_T4.AutoSize = True
        Me.optMUX_T4.Checked = True
        Me.optMUX_T4.Location = New System.Drawing.Point(4, 16)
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
        Me.grpMUX_CH.Location = New System.Drawing.Point(116, 4)
        Me.grpMUX_CH.Name = "grpMUX_CH"
        Me.grpMUX_CH.Size = New System.Drawing.Size(669, 84)
        Me.grpMUX_CH.TabIndex = 4
        Me.grpMUX_CH.TabStop = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(538, 39)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(106, 12)
        Me.Label27.TabIndex = 116
        Me.Label27.Text = "CHあたりの検出回数"
        '
        'numRpt
        '
        Me.numRpt.Location = New System.Drawing.Point(551, 57)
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
        Me.lblCNT16.Location = New System.Drawing.Point(472, 60)
        Me.lblCNT16.Name = "lblCNT16"
        Me.lblCNT16.Size = New System.Drawing.Size(28, 16)
        Me.lblCNT16.TabIndex = 98
        Me.lblCNT16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCNT15
        '
        Me.lblCNT15.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblCNT15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCNT15.Location = New System.Drawing.Point(444, 60)
        Me.lblCNT15.Name = "lblCNT15"
        Me.lblCNT15.Size = New System.Drawing.Size(28, 16)
        Me.lblCNT15.TabIndex = 97
        Me.lblCNT15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCNT14
        '
        Me.lblCNT14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblCNT14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCNT14.Location = New System.Drawing.Point(416, 60)
        Me.lblCNT14.Name = "lblCNT14"
        Me.lblCNT14.Size = New System.Drawing.Size(28, 16)
        Me.lblCNT14.TabIndex = 96
        Me.lblCNT14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCNT13
        '
        Me.lblCNT13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblCNT13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCNT13.Location = New System.Drawing.Point(388, 60)
        Me.lblCNT13.Name = "lblCNT13"
        Me.lblCNT13.Size = New System.Drawing.Size(28, 16)
        Me.lblCNT13.TabIndex = 95
        Me.lblCNT13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'optCH16
        '
        Me.optCH16.AutoSize = True
        Me.optCH16.Location = New System.Drawing.Point(480, 44)
        Me.optCH16.Name = "optCH16"
        Me.optCH16.Size = New System.Drawing.Size(14, 13)
        Me.optCH16.TabIndex = 94
        Me.optCH16.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(476, 13)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(24, 11)
        Me.Label20.TabIndex = 93
        Me.Label20.Text = "16"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH16
        '
        Me.chkCH16.AutoSize = True
        Me.chkCH16.Location = New System.Drawing.Point(480, 28)
        Me.chkCH16.Name = "chkCH16"
        Me.chkCH16.Size = New System.Drawing.Size(15, 14)
        Me.chkCH16.TabIndex = 92
        Me.chkCH16.UseVisualStyleBackColor = True
        '
        'optCH15
        '
        Me.optCH15.AutoSize = True
        Me.optCH15.Location = New System.Drawing.Point(452, 44)
        Me.optCH15.Name = "optCH15"
        Me.optCH15.Size = New System.Drawing.Size(14, 13)
        Me.optCH15.TabIndex = 91
        Me.optCH15.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(448, 13)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(24, 12)
        Me.Label21.TabIndex = 90
        Me.Label21.Text = "15"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH15
        '
        Me.chkCH15.AutoSize = True
        Me.chkCH15.Location = New System.Drawing.Point(452, 28)
        Me.chkCH15.Name = "chkCH15"
        Me.chkCH15.Size = New System.Drawing.Size(15, 14)
        Me.chkCH15.TabIndex = 89
        Me.chkCH15.UseVisualStyleBackColor = True
        '
        'optCH14
        '
        Me.optCH14.AutoSize = True
        Me.optCH14.Location = New System.Drawing.Point(424, 44)
        Me.optCH14.Name = "optCH14"
        Me.optCH14.Size = New System.Drawing.Size(14, 13)
        Me.optCH14.TabIndex = 88
        Me.optCH14.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(416, 13)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(28, 12)
        Me.Label22.TabIndex = 87
        Me.Label22.Text = "14"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH14
        '
        Me.chkCH14.AutoSize = True
        Me.chkCH14.Location = New System.Drawing.Point(424, 28)
        Me.chkCH14.Name = "chkCH14"
        Me.chkCH14.Size = New System.Drawing.Size(15, 14)
        Me.chkCH14.TabIndex = 86
        Me.chkCH14.UseVisualStyleBackColor = True
        '
        'optCH13
        '
        Me.optCH13.AutoSize = True
        Me.optCH13.Location = New System.Drawing.Point(396, 44)
        Me.optCH13.Name = "optCH13"
        Me.optCH13.Size = New System.Drawing.Size(14, 13)
        Me.optCH13.TabIndex = 85
        Me.optCH13.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(392, 13)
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
        Me.chkCH13.Location = New System.Drawing.Point(396, 28)
        Me.chkCH13.Name = "chkCH13"
        Me.chkCH13.Size = New System.Drawing.Size(15, 14)
        Me.chkCH13.TabIndex = 83
        Me.chkCH13.UseVisualStyleBackColor = True
        '
        'lblCNT12
        '
        Me.lblCNT12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblCNT12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCNT12.Location = New System.Drawing.Point(360, 60)
        Me.lblCNT12.Name = "lblCNT12"
        Me.lblCNT12.Size = New System.Drawing.Size(28, 16)
        Me.lblCNT12.TabIndex = 82
        Me.lblCNT12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCNT11
        '
        Me.lblCNT11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblCNT11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCNT11.Location = New System.Drawing.Point(332, 60)
        Me.lblCNT11.Name = "lblCNT11"
        Me.lblCNT11.Size = New System.Drawing.Size(28, 16)
        Me.lblCNT11.TabIndex = 81
        Me.lblCNT11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCNT10
        '
        Me.lblCNT10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblCNT10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCNT10.Location = New System.Drawing.Point(304, 60)
        Me.lblCNT10.Name = "lblCNT10"
        Me.lblCNT10.Size = New System.Drawing.Size(28, 16)
        Me.lblCNT10.TabIndex = 80
        Me.lblCNT10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCNT9
        '
        Me.lblCNT9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblCNT9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCNT9.Location = New System.Drawing.Point(276, 60)
        Me.lblCNT9.Name = "lblCNT9"
        Me.lblCNT9.Size = New System.Drawing.Size(28, 16)
        Me.lblCNT9.TabIndex = 79
        Me.lblCNT9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'optCH12
        '
        Me.optCH12.AutoSize = True
        Me.optCH12.Location = New System.Drawing.Point(368, 44)
        Me.optCH12.Name = "optCH12"
        Me.optCH12.Size = New System.Drawing.Size(14, 13)
        Me.optCH12.TabIndex = 78
        Me.optCH12.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(364, 13)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(24, 13)
        Me.Label28.TabIndex = 77
        Me.Label28.Text = "12"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH12
        '
        Me.chkCH12.AutoSize = True
        Me.chkCH12.Location = New System.Drawing.Point(368, 28)
        Me.chkCH12.Name = "chkCH12"
        Me.chkCH12.Size = New System.Drawing.Size(15, 14)
        Me.chkCH12.TabIndex = 76
        Me.chkCH12.UseVisualStyleBackColor = True
        '
        'optCH11
        '
        Me.optCH11.AutoSize = True
        Me.optCH11.Location = New System.Drawing.Point(340, 44)
        Me.optCH11.Name = "optCH11"
        Me.optCH11.Size = New System.Drawing.Size(14, 13)
        Me.optCH11.TabIndex = 75
        Me.optCH11.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(336, 13)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(24, 12)
        Me.Label29.TabIndex = 74
        Me.Label29.Text = "11"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH11
        '
        Me.chkCH11.AutoSize = True
        Me.chkCH11.Location = New System.Drawing.Point(340, 28)
        Me.chkCH11.Name = "chkCH11"
        Me.chkCH11.Size = New System.Drawing.Size(15, 14)
        Me.chkCH11.TabIndex = 73
        Me.chkCH11.UseVisualStyleBackColor = True
        '
        'optCH10
        '
        Me.optCH10.AutoSize = True
        Me.optCH10.Location = New System.Drawing.Point(312, 44)
        Me.optCH10.Name = "optCH10"
        Me.optCH10.Size = New System.Drawing.Size(14, 13)
        Me.optCH10.TabIndex = 72
        Me.optCH10.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(308, 13)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(24, 12)
        Me.Label30.TabIndex = 71
        Me.Label30.Text = "10"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH10
        '
        Me.chkCH10.AutoSize = True
        Me.chkCH10.Location = New System.Drawing.Point(312, 28)
        Me.chkCH10.Name = "chkCH10"
        Me.chkCH10.Size = New System.Drawing.Size(15, 14)
        Me.chkCH10.TabIndex = 70
        Me.chkCH10.UseVisualStyleBackColor = True
        '
        'optCH9
        '
        Me.optCH9.AutoSize = True
        Me.optCH9.Location = New System.Drawing.Point(284, 44)
        Me.optCH9.Name = "optCH9"
        Me.optCH9.Size = New System.Drawing.Size(14, 13)
        Me.optCH9.TabIndex = 69
        Me.optCH9.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(284, 13)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(16, 12)
        Me.Label31.TabIndex = 68
        Me.Label31.Text = "9"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH9
        '
        Me.chkCH9.AutoSize = True
        Me.chkCH9.Location = New System.Drawing.Point(284, 28)
        Me.chkCH9.Name = "chkCH9"
        Me.chkCH9.Size = New System.Drawing.Size(15, 14)
        Me.chkCH9.TabIndex = 67
        Me.chkCH9.UseVisualStyleBackColor = True
        '
        'lblCNT8
        '
        Me.lblCNT8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblCNT8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCNT8.Location = New System.Drawing.Point(248, 60)
        Me.lblCNT8.Name = "lblCNT8"
        Me.lblCNT8.Size = New System.Drawing.Size(28, 16)
        Me.lblCNT8.TabIndex = 66
        Me.lblCNT8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCNT7
        '
        Me.lblCNT7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblCNT7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCNT7.Location = New System.Drawing.Point(220, 60)
        Me.lblCNT7.Name = "lblCNT7"
        Me.lblCNT7.Size = New System.Drawing.Size(28, 16)
        Me.lblCNT7.TabIndex = 65
        Me.lblCNT7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCNT6
        '
        Me.lblCNT6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblCNT6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCNT6.Location = New System.Drawing.Point(192, 60)
        Me.lblCNT6.Name = "lblCNT6"
        Me.lblCNT6.Size = New System.Drawing.Size(28, 16)
        Me.lblCNT6.TabIndex = 64
        Me.lblCNT6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCNT5
        '
        Me.lblCNT5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblCNT5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCNT5.Location = New System.Drawing.Point(164, 60)
        Me.lblCNT5.Name = "lblCNT5"
        Me.lblCNT5.Size = New System.Drawing.Size(28, 16)
        Me.lblCNT5.TabIndex = 63
        Me.lblCNT5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'optCH8
        '
        Me.optCH8.AutoSize = True
        Me.optCH8.Location = New System.Drawing.Point(256, 44)
        Me.optCH8.Name = "optCH8"
        Me.optCH8.Size = New System.Drawing.Size(14, 13)
        Me.optCH8.TabIndex = 62
        Me.optCH8.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(260, 13)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(11, 12)
        Me.Label12.TabIndex = 61
        Me.Label12.Text = "8"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH8
        '
        Me.chkCH8.AutoSize = True
        Me.chkCH8.Location = New System.Drawing.Point(256, 28)
        Me.chkCH8.Name = "chkCH8"
        Me.chkCH8.Size = New System.Drawing.Size(15, 14)
        Me.chkCH8.TabIndex = 60
        Me.chkCH8.UseVisualStyleBackColor = True
        '
        'optCH7
        '
        Me.optCH7.AutoSize = True
        Me.optCH7.Location = New System.Drawing.Point(228, 44)
        Me.optCH7.Name = "optCH7"
        Me.optCH7.Size = New System.Drawing.Size(14, 13)
        Me.optCH7.TabIndex = 59
        Me.optCH7.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(228, 13)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(11, 12)
        Me.Label13.TabIndex = 58
        Me.Label13.Text = "7"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH7
        '
        Me.chkCH7.AutoSize = True
        Me.chkCH7.Location = New System.Drawing.Point(228, 28)
        Me.chkCH7.Name = "chkCH7"
        Me.chkCH7.Size = New System.Drawing.Size(15, 14)
        Me.chkCH7.TabIndex = 57
        Me.chkCH7.UseVisualStyleBackColor = True
        '
        'optCH6
        '
        Me.optCH6.AutoSize = True
        Me.optCH6.Location = New System.Drawing.Point(200, 44)
        Me.optCH6.Name = "optCH6"
        Me.optCH6.Size = New System.Drawing.Size(14, 13)
        Me.optCH6.TabIndex = 56
        Me.optCH6.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(200, 13)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(16, 12)
        Me.Label14.TabIndex = 55
        Me.Label14.Text = "6"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH6
        '
        Me.chkCH6.AutoSize = True
        Me.chkCH6.Location = New System.Drawing.Point(200, 28)
        Me.chkCH6.Name = "chkCH6"
        Me.chkCH6.Size = New System.Drawing.Size(15, 14)
        Me.chkCH6.TabIndex = 54
        Me.chkCH6.UseVisualStyleBackColor = True
        '
        'optCH5
        '
        Me.optCH5.AutoSize = True
        Me.optCH5.Location = New System.Drawing.Point(172, 44)
        Me.optCH5.Name = "optCH5"
        Me.optCH5.Size = New System.Drawing.Size(14, 13)
        Me.optCH5.TabIndex = 53
        Me.optCH5.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(172, 13)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(16, 12)
        Me.Label15.TabIndex = 52
        Me.Label15.Text = "5"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH5
        '
        Me.chkCH5.AutoSize = True
        Me.chkCH5.Location = New System.Drawing.Point(172, 28)
        Me.chkCH5.Name = "chkCH5"
        Me.chkCH5.Size = New System.Drawing.Size(15, 14)
        Me.chkCH5.TabIndex = 51
        Me.chkCH5.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 60)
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
        Me.lblCNT4.Location = New System.Drawing.Point(136, 60)
        Me.lblCNT4.Name = "lblCNT4"
        Me.lblCNT4.Size = New System.Drawing.Size(28, 16)
        Me.lblCNT4.TabIndex = 49
        Me.lblCNT4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCNT3
        '
        Me.lblCNT3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblCNT3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCNT3.Location = New System.Drawing.Point(108, 60)
        Me.lblCNT3.Name = "lblCNT3"
        Me.lblCNT3.Size = New System.Drawing.Size(28, 16)
        Me.lblCNT3.TabIndex = 48
        Me.lblCNT3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCNT2
        '
        Me.lblCNT2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblCNT2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCNT2.Location = New System.Drawing.Point(80, 60)
        Me.lblCNT2.Name = "lblCNT2"
        Me.lblCNT2.Size = New System.Drawing.Size(28, 16)
        Me.lblCNT2.TabIndex = 47
        Me.lblCNT2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCNT1
        '
        Me.lblCNT1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblCNT1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCNT1.Location = New System.Drawing.Point(52, 60)
        Me.lblCNT1.Name = "lblCNT1"
        Me.lblCNT1.Size = New System.Drawing.Size(28, 16)
        Me.lblCNT1.TabIndex = 46
        Me.lblCNT1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(11, 44)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 16)
        Me.Label6.TabIndex = 45
        Me.Label6.Text = "切替"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(11, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 12)
        Me.Label5.TabIndex = 44
        Me.Label5.Text = "接続"
        '
        'optCH4
        '
        Me.optCH4.AutoSize = True
        Me.optCH4.Location = New System.Drawing.Point(144, 44)
        Me.optCH4.Name = "optCH4"
        Me.optCH4.Size = New System.Drawing.Size(14, 13)
        Me.optCH4.TabIndex = 43
        Me.optCH4.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(148, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(11, 12)
        Me.Label4.TabIndex = 42
        Me.Label4.Text = "4"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH4
        '
        Me.chkCH4.AutoSize = True
        Me.chkCH4.Location = New System.Drawing.Point(144, 28)
        Me.chkCH4.Name = "chkCH4"
        Me.chkCH4.Size = New System.Drawing.Size(15, 14)
        Me.chkCH4.TabIndex = 41
        Me.chkCH4.UseVisualStyleBackColor = True
        '
        'optCH3
        '
        Me.optCH3.AutoSize = True
        Me.optCH3.Location = New System.Drawing.Point(116, 44)
        Me.optCH3.Name = "optCH3"
        Me.optCH3.Size = New System.Drawing.Size(14, 13)
        Me.optCH3.TabIndex = 40
        Me.optCH3.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(116, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(11, 12)
        Me.Label3.TabIndex = 39
        Me.Label3.Text = "3"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH3
        '
        Me.chkCH3.AutoSize = True
        Me.chkCH3.Location = New System.Drawing.Point(116, 28)
        Me.chkCH3.Name = "chkCH3"
        Me.chkCH3.Size = New System.Drawing.Size(15, 14)
        Me.chkCH3.TabIndex = 38
        Me.chkCH3.UseVisualStyleBackColor = True
        '
        'optCH2
        '
        Me.optCH2.AutoSize = True
        Me.optCH2.Location = New System.Drawing.Point(88, 44)
        Me.optCH2.Name = "optCH2"
        Me.optCH2.Size = New System.Drawing.Size(14, 13)
        Me.optCH2.TabIndex = 37
        Me.optCH2.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(88, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 12)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "2"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCH2
        '
        Me.chkCH2.AutoSize = True
        Me.chkCH2.Location = New System.Drawing.Point(88, 28)
        Me.chkCH2.Name = "chkCH2"
        Me.chkCH2.Size = New System.Drawing.Size(15, 14)
        Me.chkCH2.TabIndex = 35
        Me.chkCH2.UseVisualStyleBackColor = True
        '
        'optCH1
        '
        Me.optCH1.AutoSize = True
        Me.optCH1.Checked = True
        Me.optCH1.Location = New System.Drawing.Point(60, 44)
        Me.optCH1.Name = "optCH1"
        Me.optCH1.Size = New System.Drawing.Size(14, 13)
        Me.optCH1.TabIndex = 34
        Me.optCH1.TabStop = True
        Me.optCH1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(60, 13)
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
        Me.chkCH1.Location = New System.Drawing.Point(60, 28)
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
        Me.grpMUX.Size = New System.Drawing.Size(108, 40)
        Me.grpMUX.TabIndex = 3
        Me.grpMUX.TabStop = False
        Me.grpMUX.Text = "チャンネル切替"
        '
        'optMUX_M
        '
        Me.optMUX_M.AutoSize = True
        Me.optMUX_M.Location = New System.Drawing.Point(52, 16)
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
        Me.optMUX_A.Location = New System.Drawing.Point(4, 16)
        Me.optMUX_A.Name = "optMUX_A"
        Me.optMUX_A.Size = New System.Drawing.Size(47, 16)
        Me.optMUX_A.TabIndex = 2
        Me.optMUX_A.TabStop = True
        Me.optMUX_A.Text = "自動"
        Me.optMUX_A.UseVisualStyleBackColor = True
        '
        'tcMain
        '
        Me.tcMain.Controls.Add(Me.tpHoldUIDs)
        Me.tcMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcMain.Location = New System.Drawing.Point(0, 0)
        Me.tcMain.Multiline = True
        Me.tcMain.Name = "tcMain"
        Me.tcMain.SelectedIndex = 0
        Me.tcMain.Size = New System.Drawing.Size(1067, 599)
        Me.tcMain.TabIndex = 10
        '
        'tpHoldUIDs
        '
        Me.tpHoldUIDs.Controls.Add(Me.SplitContainer5)
        Me.tpHoldUIDs.Location = New System.Drawing.Point(4, 22)
        Me.tpHoldUIDs.Name = "tpHoldUIDs"
        Me.tpHoldUIDs.Padding = New System.Windows.Forms.Padding(3)
        Me.tpHoldUIDs.Size = New System.Drawing.Size(1059, 573)
        Me.tpHoldUIDs.TabIndex = 7
        Me.tpHoldUIDs.Text = "検出UID表示"
        Me.tpHoldUIDs.UseVisualStyleBackColor = True
        '
        'SplitContainer5
        '
        Me.SplitContainer5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer5.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer5.Name = "SplitContainer5"
        '
        'SplitContainer5.Panel1
        '
        Me.SplitContainer5.Panel1.Controls.Add(Me.SplitContainer3)
        '
        'SplitContainer5.Panel2
        '
        Me.SplitContainer5.Panel2.Controls.Add(Me.grdUidList)
        Me.SplitContainer5.Size = New System.Drawing.Size(1053, 567)
        Me.SplitContainer5.SplitterDistance = 846
        Me.SplitContainer5.TabIndex = 15
        '
        'SplitContainer3
        '
        Me.SplitContainer3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.lblUsedFlowMode)
        Me.SplitContainer3.Panel1.Controls.Add(Me.Label32)
        Me.SplitContainer3.Panel1.Controls.Add(Me.lblCount8)
        Me.SplitContainer3.Panel1.Controls.Add(Me.lblCount7)
        Me.SplitContainer3.Panel1.Controls.Add(Me.lblCount6)
        Me.SplitContainer3.Panel1.Controls.Add(Me.lblCount5)
        Me.SplitContainer3.Panel1.Controls.Add(Me.lblCount4)
        Me.SplitContainer3.Panel1.Controls.Add(Me.lblCount3)
        Me.SplitContainer3.Panel1.Controls.Add(Me.lblCount2)
        Me.SplitContainer3.Panel1.Controls.Add(Me.lblCount1)
        Me.SplitContainer3.Panel1.Controls.Add(Me.lblCountLabel)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.SplitContainer4)
        Me.SplitContainer3.Size = New System.Drawing.Size(846, 567)
        Me.SplitContainer3.SplitterDistance = 76
        Me.SplitContainer3.TabIndex = 14
        '
        'lblUsedFlowMode
        '
        Me.lblUsedFlowMode.BackColor = System.Drawing.Color.Blue
        Me.lblUsedFlowMode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUsedFlowMode.Font = New System.Drawing.Font("Meiryo UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblUsedFlowMode.ForeColor = System.Drawing.Color.Yellow
        Me.lblUsedFlowMode.Location = New System.Drawing.Point(741, 2)
        Me.lblUsedFlowMode.Name = "lblUsedFlowMode"
        Me.lblUsedFlowMode.Size = New System.Drawing.Size(77, 17)
        Me.lblUsedFlowMode.TabIndex = 20
        Me.lblUsedFlowMode.Text = "フローモード"
        Me.lblUsedFlowMode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblUsedFlowMode.Visible = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.ForeColor = System.Drawing.Color.DimGray
        Me.Label32.Location = New System.Drawing.Point(21, 55)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(124, 12)
        Me.Label32.TabIndex = 25
        Me.Label32.Text = "(Inventory2の検出件数)"
        '
        'lblCount8
        '
        Me.lblCount8.BackColor = System.Drawing.Color.LightCyan
        Me.lblCount8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCount8.Font = New System.Drawing.Font("MS UI Gothic", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCount8.Location = New System.Drawing.Point(740, 20)
        Me.lblCount8.Name = "lblCount8"
        Me.lblCount8.Size = New System.Drawing.Size(80, 48)
        Me.lblCount8.TabIndex = 24
        Me.lblCount8.Text = "100"
        Me.lblCount8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCount7
        '
        Me.lblCount7.BackColor = System.Drawing.Color.LightCyan
        Me.lblCount7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCount7.Font = New System.Drawing.Font("MS UI Gothic", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCount7.Location = New System.Drawing.Point(660, 20)
        Me.lblCount7.Name = "lblCount7"
        Me.lblCount7.Size = New System.Drawing.Size(80, 48)
        Me.lblCount7.TabIndex = 23
        Me.lblCount7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCount6
        '
        Me.lblCount6.BackColor = System.Drawing.Color.LightCyan
        Me.lblCount6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCount6.Font = New System.Drawing.Font("MS UI Gothic", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCount6.Location = New System.Drawing.Point(580, 20)
        Me.lblCount6.Name = "lblCount6"
        Me.lblCount6.Size = New System.Drawing.Size(80, 48)
        Me.lblCount6.TabIndex = 22
        Me.lblCount6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCount5
        '
        Me.lblCount5.BackColor = System.Drawing.Color.LightCyan
        Me.lblCount5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCount5.Font = New System.Drawing.Font("MS UI Gothic", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCount5.Location = New System.Drawing.Point(500, 20)
        Me.lblCount5.Name = "lblCount5"
        Me.lblCount5.Size = New System.Drawing.Size(80, 48)
        Me.lblCount5.TabIndex = 21
        Me.lblCount5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCount4
        '
        Me.lblCount4.BackColor = System.Drawing.Color.LightCyan
        Me.lblCount4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCount4.Font = New System.Drawing.Font("MS UI Gothic", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCount4.Location = New System.Drawing.Point(420, 20)
        Me.lblCount4.Name = "lblCount4"
        Me.lblCount4.Size = New System.Drawing.Size(80, 48)
        Me.lblCount4.TabIndex = 20
        Me.lblCount4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCount3
        '
        Me.lblCount3.BackColor = System.Drawing.Color.LightCyan
        Me.lblCount3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCount3.Font = New System.Drawing.Font("MS UI Gothic", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCount3.Location = New System.Drawing.Point(340, 20)
        Me.lblCount3.Name = "lblCount3"
        Me.lblCount3.Size = New System.Drawing.Size(80, 48)
        Me.lblCount3.TabIndex = 19
        Me.lblCount3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCount2
        '
        Me.lblCount2.BackColor = System.Drawing.Color.LightCyan
        Me.lblCount2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCount2.Font = New System.Drawing.Font("MS UI Gothic", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCount2.Location = New System.Drawing.Point(260, 20)
        Me.lblCount2.Name = "lblCount2"
        Me.lblCount2.Size = New System.Drawing.Size(80, 48)
        Me.lblCount2.TabIndex = 18
        Me.lblCount2.Text = "100"
        Me.lblCount2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCount1
        '
        Me.lblCount1.BackColor = System.Drawing.Color.Cyan
        Me.lblCount1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCount1.Font = New System.Drawing.Font("MS UI Gothic", 32.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCount1.Location = New System.Drawing.Point(154, 12)
        Me.lblCount1.Name = "lblCount1"
        Me.lblCount1.Size = New System.Drawing.Size(96, 56)
        Me.lblCount1.TabIndex = 17
        Me.lblCount1.Text = "100"
        Me.lblCount1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCountLabel
        '
        Me.lblCountLabel.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCountLabel.Location = New System.Drawing.Point(28, 28)
        Me.lblCountLabel.Name = "lblCountLabel"
        Me.lblCountLabel.Size = New System.Drawing.Size(108, 29)
        Me.lblCountLabel.TabIndex = 15
        Me.lblCountLabel.Text = "検出状況"
        Me.lblCountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer4.Name = "SplitContainer4"
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.grpKeepUID)
        Me.SplitContainer4.Panel1.Controls.Add(Me.lblTotalCount)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Label8)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.gridUID)
        Me.SplitContainer4.Size = New System.Drawing.Size(844, 485)
        Me.SplitContainer4.SplitterDistance = 343
        Me.SplitContainer4.TabIndex = 12
        '
        'grpKeepUID
        '
        Me.grpKeepUID.Controls.Add(Me.chkUnknown)
        Me.grpKeepUID.Controls.Add(Me.btnClearUID)
        Me.grpKeepUID.Controls.Add(Me.optKeepUID_NON)
        Me.grpKeepUID.Controls.Add(Me.optKeepUID)
        Me.grpKeepUID.Controls.Add(Me.btnLoadUID)
        Me.grpKeepUID.Controls.Add(Me.btnSaveUID)
        Me.grpKeepUID.Location = New System.Drawing.Point(20, 270)
        Me.grpKeepUID.Name = "grpKeepUID"
        Me.grpKeepUID.Size = New System.Drawing.Size(321, 91)
        Me.grpKeepUID.TabIndex = 19
        Me.grpKeepUID.TabStop = False
        Me.grpKeepUID.Text = "表示UID"
        Me.grpKeepUID.Visible = False
        '
        'chkUnknown
        '
        Me.chkUnknown.AutoSize = True
        Me.chkUnknown.Enabled = False
        Me.chkUnknown.Location = New System.Drawing.Point(103, 70)
        Me.chkUnknown.Name = "chkUnknown"
        Me.chkUnknown.Size = New System.Drawing.Size(152, 16)
        Me.chkUnknown.TabIndex = 117
        Me.chkUnknown.Text = "登録UID以外はエラー表示"
        Me.chkUnknown.UseVisualStyleBackColor = True
        '
        'btnClearUID
        '
        Me.btnClearUID.Location = New System.Drawing.Point(21, 40)
        Me.btnClearUID.Name = "btnClearUID"
        Me.btnClearUID.Size = New System.Drawing.Size(69, 26)
        Me.btnClearUID.TabIndex = 21
        Me.btnClearUID.Text = "クリア"
        Me.btnClearUID.UseVisualStyleBackColor = True
        '
        'optKeepUID_NON
        '
        Me.optKeepUID_NON.AutoSize = True
        Me.optKeepUID_NON.Checked = True
        Me.optKeepUID_NON.Location = New System.Drawing.Point(143, 18)
        Me.optKeepUID_NON.Name = "optKeepUID_NON"
        Me.optKeepUID_NON.Size = New System.Drawing.Size(84, 16)
        Me.optKeepUID_NON.TabIndex = 20
        Me.optKeepUID_NON.TabStop = True
        Me.optKeepUID_NON.Text = "Start時クリア"
        Me.optKeepUID_NON.UseVisualStyleBackColor = True
        '
        'optKeepUID
        '
        Me.optKeepUID.AutoSize = True
        Me.optKeepUID.Location = New System.Drawing.Point(m_HoldUidRows, 18)
        Me.optKeepUID.Name = "optKeepUID"
        Me.optKeepUID.Size = New System.Drawing.Size(66, 16)
        Me.optKeepUID.TabIndex = 19
        Me.optKeepUID.TabStop = True
        Me.optKeepUID.Text = "保持する"
        Me.optKeepUID.UseVisualStyleBackColor = True
        '
        'btnLoadUID
        '
        Me.btnLoadUID.Location = New System.Drawing.Point(103, 40)
        Me.btnLoadUID.Name = "btnLoadUID"
        Me.btnLoadUID.Size = New System.Drawing.Size(91, 26)
        Me.btnLoadUID.TabIndex = 22
        Me.btnLoadUID.Text = "ファイルから読込"
        Me.btnLoadUID.UseVisualStyleBackColor = True
        '
        'btnSaveUID
        '
        Me.btnSaveUID.Location = New System.Drawing.Point(210, 40)
        Me.btnSaveUID.Name = "btnSaveUID"
        Me.btnSaveUID.Size = New System.Drawing.Size(91, 26)
        Me.btnSaveUID.TabIndex = 23
        Me.btnSaveUID.Text = "ファイルに保存"
        Me.btnSaveUID.UseVisualStyleBackColor = True
        '
        'lblTotalCount
        '
        Me.lblTotalCount.BackColor = System.Drawing.Color.Cyan
        Me.lblTotalCount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTotalCount.Font = New System.Drawing.Font("MS UI Gothic", 64.0!)
        Me.lblTotalCount.Location = New System.Drawing.Point(11, 45)
        Me.lblTotalCount.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.lblTotalCount.Name = "lblTotalCount"
        Me.lblTotalCount.Size = New System.Drawing.Size(321, 165)
        Me.lblTotalCount.TabIndex = 17
        Me.lblTotalCount.Text = "999,999"
        Me.lblTotalCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(11, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(321, 34)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "トータル検出数"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gridUID
        '
        Me.gridUID.AllowUserToAddRows = False
        Me.gridUID.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        Me.gridUID.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.gridUID.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.gridUID.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridUID.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridUID.DefaultCellStyle = DataGridViewCellStyle2
        Me.gridUID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridUID.GridColor = System.Drawing.SystemColors.HotTrack
        Me.gridUID.Location = New System.Drawing.Point(0, 0)
        Me.gridUID.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.gridUID.MultiSelect = False
        Me.gridUID.Name = "gridUID"
        Me.gridUID.ReadOnly = True
        Me.gridUID.RowHeadersWidth = 32
        Me.gridUID.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.gridUID.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.Gray
        Me.gridUID.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.gridUID.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Gray
        Me.gridUID.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        Me.gridUID.RowTemplate.Height = 16
        Me.gridUID.RowTemplate.ReadOnly = True
        Me.gridUID.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridUID.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.gridUID.ShowCellToolTips = False
        Me.gridUID.Size = New System.Drawing.Size(497, 485)
        Me.gridUID.TabIndex = 12
        Me.gridUID.TabStop = False
        '
        'Column1
        '
        Me.Column1.FillWeight = 110.0!
        Me.Column1.HeaderText = "0"
        Me.Column1.MaxInputLength = 16
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 110
        '
        'Column2
        '
        Me.Column2.HeaderText = "25"
        Me.Column2.MaxInputLength = 16
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 110
        '
        'Column3
        '
        Me.Column3.HeaderText = "50"
        Me.Column3.MaxInputLength = 16
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 110
        '
        'Column4
        '
        Me.Column4.HeaderText = "75"
        Me.Column4.MaxInputLength = 16
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 110
        '
        'Column5
        '
        Me.Column5.HeaderText = "100"
        Me.Column5.MaxInputLength = 16
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 110
        '
        'grdUidList
        '
        Me.grdUidList.AllowUserToAddRows = False
        Me.grdUidList.AllowUserToDeleteRows = False
        Me.grdUidList.AllowUserToResizeColumns = False
        Me.grdUidList.AllowUserToResizeRows = False
        Me.grdUidList.ColumnHeadersHeight = 21
        Me.grdUidList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NO, Me.UID, Me.Filler, Me.Border})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.Honeydew
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdUidList.DefaultCellStyle = DataGridViewCellStyle3
        Me.grdUidList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdUidList.Location = New System.Drawing.Point(0, 0)
        Me.grdUidList.MultiSelect = False
        Me.grdUidList.Name = "grdUidList"
        Me.grdUidList.ReadOnly = True
        Me.grdUidList.RowHeadersVisible = False
        Me.grdUidList.RowTemplate.Height = 18
        Me.grdUidList.RowTemplate.ReadOnly = True
        Me.grdUidList.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdUidList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdUidList.Size = New System.Drawing.Size(203, 567)
        Me.grdUidList.TabIndex = 0
        '
        'NO
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.NO.DefaultCellStyle = DataGridViewCellStyle4
        Me.NO.HeaderText = "検出順"
        Me.NO.Name = "NO"
        Me.NO.ReadOnly = True
        Me.NO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.NO.Width = 52
        '
        'UID
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.UID.DefaultCellStyle = DataGridViewCellStyle5
        Me.UID.HeaderText = "UID"
        Me.UID.Name = "UID"
        Me.UID.ReadOnly = True
        Me.UID.Width = 140
        '
        'Filler
        '
        Me.Filler.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Filler.HeaderText = ""
        Me.Filler.Name = "Filler"
        Me.Filler.ReadOnly = True
        '
        'Border
        '
        Me.Border.HeaderText = "Border"
        Me.Border.Name = "Border"
        Me.Border.ReadOnly = True
        Me.Border.Visible = False
        '
        'ColumnUID
        '
        Me.ColumnUID.DisplayIndex = 0
        Me.ColumnUID.Text = "UID"
        Me.ColumnUID.Width = 200
        '
        'ColumnHistory
        '
        Me.ColumnHistory.DisplayIndex = 1
        Me.ColumnHistory.Text = "検出状況"
        Me.ColumnHistory.Width = 440
        '
        'ColHedUidCounts
        '
        Me.ColHedUidCounts.DisplayIndex = 0
        Me.ColHedUidCounts.Text = "UID検出数"
        Me.ColHedUidCounts.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColHedUidCounts.Width = 72
        '
        'ColHedCounts
        '
        Me.ColHedCounts.DisplayIndex = 1
        Me.ColHedCounts.Text = "検出回数"
        Me.ColHedCounts.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColHedCounts.Width = 64
        '
        'ColHedAvgTime
        '
        Me.ColHedAvgTime.DisplayIndex = 2
        Me.ColHedAvgTime.Text = "平均時間"
        Me.ColHedAvgTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColHedAvgTime.Width = 64
        '
        'ColHedMinTime
        '
        Me.ColHedMinTime.DisplayIndex = 3
        Me.ColHedMinTime.Text = "最短時間"
        Me.ColHedMinTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColHedMinTime.Width = 64
        '
        'ColHedMaxTime
        '
        Me.ColHedMaxTime.DisplayIndex = 4
        Me.ColHedMaxTime.Text = "最長時間"
        Me.ColHedMaxTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColHedMaxTime.Width = 64
        '
        'OlvColumn4
        '
        Me.OlvColumn4.Text = "最短時間"
        Me.OlvColumn4.Width = 65
        '
        'StatImage
        '
        Me.StatImage.ImageStream = CType(resources.GetObject("StatImage.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.StatImage.TransparentColor = System.Drawing.Color.Transparent
        Me.StatImage.Images.SetKeyName(0, "OK")
        Me.StatImage.Images.SetKeyName(1, "NG")
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "csv"
        Me.SaveFileDialog1.Filter = "CSVファイル|*.csv|すべてのファイル|*.*"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.DefaultExt = "csv"
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.OpenFileDialog1.Filter = "CSVファイル|*.csv|すべてのファイル|*.*"
        Me.OpenFileDialog1.ReadOnlyChecked = True
        '
        'TileFontDialog
        '
        Me.TileFontDialog.AllowVerticalFonts = False
        Me.TileFontDialog.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TileFontDialog.ShowApply = True
        Me.TileFontDialog.ShowColor = True
        '
        'OpenFileDialog2
        '
        Me.OpenFileDialog2.FileName = "OpenFileDialog2"
        '
        'timHold
        '
        Me.timHold.Interval = 10
        '
        'demoAntiCollision2
        '
        Me.AcceptButton = Me.btnStartAntiCollision
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnStopAntiCollision
        Me.ClientSize = New System.Drawing.Size(1231, 716)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(640, 480)
        Me.Name = "demoAntiCollision2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "アンチコリジョンデモ(非同期受信)"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.scMain.Panel1.ResumeLayout(False)
        Me.scMain.Panel2.ResumeLayout(False)
        CType(Me.scMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scMain.ResumeLayout(False)
        Me.scSub.Panel1.ResumeLayout(False)
        Me.scSub.Panel1.PerformLayout()
        Me.scSub.Panel2.ResumeLayout(False)
        CType(Me.scSub, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scSub.ResumeLayout(False)
        CType(Me.numWait3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numWait2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numWait, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lvStatistics, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grpMUX_CH.ResumeLayout(False)
        Me.grpMUX_CH.PerformLayout()
        CType(Me.numRpt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpMUX.ResumeLayout(False)
        Me.grpMUX.PerformLayout()
        Me.tcMain.ResumeLayout(False)
        Me.tpHoldUIDs.ResumeLayout(False)
        Me.SplitContainer5.Panel1.ResumeLayout(False)
        Me.SplitContainer5.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer5.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.PerformLayout()
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        Me.grpKeepUID.ResumeLayout(False)
        Me.grpKeepUID.PerformLayout()
        CType(Me.gridUID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdUidList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents StatusImageList As ImageList
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripDropDownButton1 As ToolStripDropDownButton
    Friend WithEvents tsmListingUIDs As ToolStripMenuItem
    Friend WithEvents tsmTillingUIDs As ToolStripMenuItem
    Friend WithEvents tsmTimeChart As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents tsmStatistics As ToolStripMenuItem
    Friend WithEvents tsmSetup As ToolStripDropDownButton
    Friend WithEvents tsmBeepOnCompleted As ToolStripMenuItem
    Friend WithEvents tsmCBuffLevel As ToolStripMenuItem
    Friend WithEvents Level0ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Level1ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Level2ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Level3ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents tsmFlowMode As ToolStripMenuItem
    Friend WithEvents tsmUIDSplit1 As ToolStripSeparator
    Friend WithEvents tsmUIDListStyle As ToolStripMenuItem
    Friend WithEvents tsmUIDListStyle_Details As ToolStripMenuItem
    Friend WithEvents tsmUIDListStyle_Tile As ToolStripMenuItem
    Friend WithEvents tsmUIDTileFont As ToolStripMenuItem
    Friend WithEvents tsmUIDClearOnStart As ToolStripMenuItem
    Friend WithEvents tsmUIDClearOnLost As ToolStripMenuItem
    Friend WithEvents tsmUIDSplit2 As ToolStripSeparator
    Friend WithEvents tsmUIDClear As ToolStripMenuItem
    Friend WithEvents tsmUIDListSave As ToolStripMenuItem
    Friend WithEvents tsmUIDListLoad As ToolStripMenuItem
    Friend WithEvents tsmTrendStrip As ToolStripSeparator
    Friend WithEvents tsmDisplayTrendOnHold As ToolStripMenuItem
    Friend WithEvents ToolStripContainer1 As ToolStripContainer
    Friend WithEvents scMain As SplitContainer
    Friend WithEvents scSub As SplitContainer
    Friend WithEvents chkTrigUID As CheckBox
    Friend WithEvents Label24 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents cbWG As CheckBox
    Friend WithEvents numWait3 As NumericUpDown
    Friend WithEvents chkInventory As CheckBox
    Friend WithEvents chkRejectErrUID As CheckBox
    Friend WithEvents btnStopAntiCollision As Button
    Friend WithEvents btnStartAntiCollision As Button
    Friend WithEvents chkFlowMode As CheckBox
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents numWait2 As NumericUpDown
    Friend WithEvents Label11 As Label
    Friend WithEvents numWait As NumericUpDown
    Friend WithEvents Label10 As Label
    Friend WithEvents chkMUX_Enable As CheckBox
    Friend WithEvents ColumnHeader1 As BrightIdeasSoftware.OLVColumn
    Friend WithEvents ColumnHeader2 As BrightIdeasSoftware.OLVColumn
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents optMUX_T16 As RadioButton
    Friend WithEvents optMUX_T4 As RadioButton
    Friend WithEvents grpMUX_CH As GroupBox
    Friend WithEvents Label27 As Label
    Friend WithEvents numRpt As NumericUpDown
    Friend WithEvents lblCNT16 As Label
    Friend WithEvents lblCNT15 As Label
    Friend WithEvents lblCNT14 As Label
    Friend WithEvents lblCNT13 As Label
    Friend WithEvents optCH16 As RadioButton
    Friend WithEvents Label20 As Label
    Friend WithEvents chkCH16 As CheckBox
    Friend WithEvents optCH15 As RadioButton
    Friend WithEvents Label21 As Label
    Friend WithEvents chkCH15 As CheckBox
    Friend WithEvents optCH14 As RadioButton
    Friend WithEvents Label22 As Label
    Friend WithEvents chkCH14 As CheckBox
    Friend WithEvents optCH13 As RadioButton
    Friend WithEvents Label23 As Label
    Friend WithEvents chkCH13 As CheckBox
    Friend WithEvents lblCNT12 As Label
    Friend WithEvents lblCNT11 As Label
    Friend WithEvents lblCNT10 As Label
    Friend WithEvents lblCNT9 As Label
    Friend WithEvents optCH12 As RadioButton
    Friend WithEvents Label28 As Label
    Friend WithEvents chkCH12 As CheckBox
    Friend WithEvents optCH11 As RadioButton
    Friend WithEvents Label29 As Label
    Friend WithEvents chkCH11 As CheckBox
    Friend WithEvents optCH10 As RadioButton
    Friend WithEvents Label30 As Label
    Friend WithEvents chkCH10 As CheckBox
    Friend WithEvents optCH9 As RadioButton
    Friend WithEvents Label31 As Label
    Friend WithEvents chkCH9 As CheckBox
    Friend WithEvents lblCNT8 As Label
    Friend WithEvents lblCNT7 As Label
    Friend WithEvents lblCNT6 As Label
    Friend WithEvents lblCNT5 As Label
    Friend WithEvents optCH8 As RadioButton
    Friend WithEvents Label12 As Label
    Friend WithEvents chkCH8 As CheckBox
    Friend WithEvents optCH7 As RadioButton
    Friend WithEvents Label13 As Label
    Friend WithEvents chkCH7 As CheckBox
    Friend WithEvents optCH6 As RadioButton
    Friend WithEvents Label14 As Label
    Friend WithEvents chkCH6 As CheckBox
    Friend WithEvents optCH5 As RadioButton
    Friend WithEvents Label15 As Label
    Friend WithEvents chkCH5 As CheckBox
    Friend WithEvents Label7 As Label
    Friend WithEvents lblCNT4 As Label
    Friend WithEvents lblCNT3 As Label
    Friend WithEvents lblCNT2 As Label
    Friend WithEvents lblCNT1 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents optCH4 As RadioButton
    Friend WithEvents Label4 As Label
    Friend WithEvents chkCH4 As CheckBox
    Friend WithEvents optCH3 As RadioButton
    Friend WithEvents Label3 As Label
    Friend WithEvents chkCH3 As CheckBox
    Friend WithEvents optCH2 As RadioButton
    Friend WithEvents Label2 As Label
    Friend WithEvents chkCH2 As CheckBox
    Friend WithEvents optCH1 As RadioButton
    Friend WithEvents Label1 As Label
    Friend WithEvents chkCH1 As CheckBox
    Friend WithEvents grpMUX As GroupBox
    Friend WithEvents optMUX_M As RadioButton
    Friend WithEvents optMUX_A As RadioButton
    Friend WithEvents tcMain As TabControl
    Friend WithEvents tpHoldUIDs As TabPage
    Friend WithEvents SplitContainer5 As SplitContainer
    Friend WithEvents SplitContainer3 As SplitContainer
    Friend WithEvents lblUsedFlowMode As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents lblCount8 As Label
    Friend WithEvents lblCount7 As Label
    Friend WithEvents lblCount6 As Label
    Friend WithEvents lblCount5 As Label
    Friend WithEvents lblCount4 As Label
    Friend WithEvents lblCount3 As Label
    Friend WithEvents lblCount2 As Label
    Friend WithEvents lblCount1 As Label
    Friend WithEvents lblCountLabel As Label
    Friend WithEvents SplitContainer4 As SplitContainer
    Friend WithEvents grpKeepUID As GroupBox
    Friend WithEvents chkUnknown As CheckBox
    Friend WithEvents btnClearUID As Button
    Friend WithEvents optKeepUID_NON As RadioButton
    Friend WithEvents optKeepUID As RadioButton
    Friend WithEvents btnLoadUID As Button
    Friend WithEvents btnSaveUID As Button
    Friend WithEvents lblTotalCount As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents gridUID As DataGridView
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents grdUidList As DataGridView
    Friend WithEvents NO As DataGridViewTextBoxColumn
    Friend WithEvents UID As DataGridViewTextBoxColumn
    Friend WithEvents Filler As DataGridViewTextBoxColumn
    Friend WithEvents Border As DataGridViewTextBoxColumn
    Friend WithEvents ColumnUID As BrightIdeasSoftware.OLVColumn
    Friend WithEvents ColumnHistory As BrightIdeasSoftware.OLVColumn
    Friend WithEvents ColHedUidCounts As BrightIdeasSoftware.OLVColumn
    Friend WithEvents ColHedCounts As BrightIdeasSoftware.OLVColumn
    Friend WithEvents ColHedAvgTime As BrightIdeasSoftware.OLVColumn
    Friend WithEvents ColHedMinTime As BrightIdeasSoftware.OLVColumn
    Friend WithEvents ColHedMaxTime As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvColumn4 As BrightIdeasSoftware.OLVColumn
    Friend WithEvents StatImage As ImageList
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents TileFontDialog As FontDialog
    Friend WithEvents OpenFileDialog2 As OpenFileDialog
    Friend WithEvents SaveFileDialog2 As SaveFileDialog
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents timHold As Timer
End Class
