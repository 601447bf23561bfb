Partial Class demoMPX2
    Inherits System.Windows.Forms.Form

    Friend WithEvents StatusImageList As System.Windows.Forms.ImageList
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents ColumnUID As BrightIdeasSoftware.OLVColumn
    Friend WithEvents ColumnHistory As BrightIdeasSoftware.OLVColumn
    Friend WithEvents scMain As System.Windows.Forms.SplitContainer
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsmSetup As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsmBeepOnCompleted As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmTillingUIDs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmListingUIDs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmTimeChart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmStatistics As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColHedUidCounts As BrightIdeasSoftware.OLVColumn
    Friend WithEvents ColHedCounts As BrightIdeasSoftware.OLVColumn
    Friend WithEvents ColHedAvgTime As BrightIdeasSoftware.OLVColumn
    Friend WithEvents ColHedMaxTime As BrightIdeasSoftware.OLVColumn
    Friend WithEvents ColHedMinTime As BrightIdeasSoftware.OLVColumn

    Friend WithEvents OlvColumn4 As BrightIdeasSoftware.OLVColumn
    Friend WithEvents StatImage As System.Windows.Forms.ImageList
    Friend WithEvents scSub As System.Windows.Forms.SplitContainer
    Private WithEvents lvStatistics As BrightIdeasSoftware.ObjectListView
    Friend WithEvents ColumnHeader1 As BrightIdeasSoftware.OLVColumn
    Friend WithEvents ColumnHeader2 As BrightIdeasSoftware.OLVColumn

    Friend WithEvents chkMUX_Enable As System.Windows.Forms.CheckBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents grpMUX_CH As System.Windows.Forms.GroupBox
    Friend WithEvents grpMUX As System.Windows.Forms.GroupBox
    Friend WithEvents optMUX_M As System.Windows.Forms.RadioButton
    Friend WithEvents optMUX_A As System.Windows.Forms.RadioButton
    Friend WithEvents tcMain As System.Windows.Forms.TabControl
    Friend WithEvents tpListingUIDs As System.Windows.Forms.TabPage

    Friend WithEvents lvTagList As BrightIdeasSoftware.ObjectListView
    Friend WithEvents lvcTagUID As BrightIdeasSoftware.OLVColumn
    Friend WithEvents lvcTagNumber As BrightIdeasSoftware.OLVColumn
    Friend WithEvents lvcText As BrightIdeasSoftware.OLVColumn
    Friend WithEvents lvcStatus As BrightIdeasSoftware.OLVColumn
    Friend WithEvents lvcHistory As BrightIdeasSoftware.OLVColumn
    Friend WithEvents lcvDitectRate As BrightIdeasSoftware.OLVColumn
    Friend WithEvents lvcLastTime As BrightIdeasSoftware.OLVColumn
    Friend WithEvents lvcFirstTime As BrightIdeasSoftware.OLVColumn
    Friend WithEvents lvcDitectTimes As BrightIdeasSoftware.OLVColumn
    Friend WithEvents lvcCheckTimes As BrightIdeasSoftware.OLVColumn
    Friend WithEvents tpTimeChart As System.Windows.Forms.TabPage
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents zgTimeChart As ZedGraph.ZedGraphControl
    Friend WithEvents lvTimeOfUids As BrightIdeasSoftware.VirtualObjectListView
    Friend WithEvents ColumnHead As BrightIdeasSoftware.OLVColumn
    Friend WithEvents ColumnTOUUIDs As BrightIdeasSoftware.OLVColumn
    Friend WithEvents ColumnTOUCount As BrightIdeasSoftware.OLVColumn
    Friend WithEvents ColumnTOUAvgTime As BrightIdeasSoftware.OLVColumn
    Friend WithEvents ColumnTOUMinTime As BrightIdeasSoftware.OLVColumn
    Friend WithEvents ColumnTOUMaxTime As BrightIdeasSoftware.OLVColumn
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblCNT4 As System.Windows.Forms.Label
    Friend WithEvents lblCNT3 As System.Windows.Forms.Label
    Friend WithEvents lblCNT2 As System.Windows.Forms.Label
    Friend WithEvents lblCNT1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents optCH4 As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkCH4 As System.Windows.Forms.CheckBox
    Friend WithEvents optCH3 As System.Windows.Forms.RadioButton
End Class
