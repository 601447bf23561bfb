' Runs the anti-collision demo screen on the reader object that MainForm holds. On load it sets up
' the screen's views: a grouped statistics list, an ObjectListView of tags with status images, a
' virtual list of timing per UID count, and a ZedGraph chart. It then resets everything through
' Form_Clear and maps the sixteen channel grids into m_gridCH. Stat holds the running counters and
' timestamps that these views read. Form_Clear zeroes Stat, and UpdateListingUids and
' Update_DetectTimeChart push Stat.Uids and TimeOfUIDs into the tag list and the chart. Both list
' sorters reorder the backing list in place and then rebuild the view.
Imports AlnoNex.Asi
Imports ZedGraph
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic
Imports BrightIdeasSoftware

Partial Public Class demoAntiCollision
  Inherits Form

#Region "Controls"

  Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents btnSaveSummery As System.Windows.Forms.Button
  Friend WithEvents Label27 As System.Windows.Forms.Label
  Friend WithEvents numRpt As System.Windows.Forms.NumericUpDown
  Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
  Friend WithEvents Panel2 As System.Windows.Forms.Panel
  Friend WithEvents Label32 As System.Windows.Forms.Label
  Friend WithEvents tlpCounter As System.Windows.Forms.TableLayoutPanel
  Friend WithEvents lblReg As System.Windows.Forms.Label
  Friend WithEvents Panel3 As System.Windows.Forms.Panel
  Friend WithEvents lblNrm As System.Windows.Forms.Label
  Friend WithEvents Label35 As System.Windows.Forms.Label
  Friend WithEvents Panel4 As System.Windows.Forms.Panel
  Friend WithEvents lblErr As System.Windows.Forms.Label
  Friend WithEvents Label37 As System.Windows.Forms.Label
  Friend WithEvents numReadCapa As System.Windows.Forms.NumericUpDown
  Friend WithEvents chkLinit As System.Windows.Forms.CheckBox
  Friend WithEvents chkFlowMode As System.Windows.Forms.CheckBox
  Friend WithEvents chkLinitContinue As System.Windows.Forms.CheckBox
  Friend WithEvents gridCH07 As System.Windows.Forms.DataGridView
  Friend WithEvents gridCH06 As System.Windows.Forms.DataGridView
  Friend WithEvents gridCH05 As System.Windows.Forms.DataGridView
  Friend WithEvents gridCH04 As System.Windows.Forms.DataGridView
  Friend WithEvents gridCH03 As System.Windows.Forms.DataGridView
  Friend WithEvents gridCH02 As System.Windows.Forms.DataGridView

#End Region

#Region "Anti-Chattling TagList listup"

#End Region

#Region "listview for CurrentCommand"

#End Region

#Region "Parameters"

  ''' <summary>
  ''' Assigned from MainForm.AsiRw in the Load handler rather than created here.
  ''' </summary>
  Dim AsiRw As AlnoNex.Asi.ASI4API

  Private m_SelectedCount As Integer
  Private m_InventoryMode As Boolean
  Private m_Mode As AlnoNex.Asi.ASI4API.ModeType
  Private m_PowerMode As AlnoNex.Asi.ASI4API.ModeFlag
  Private m_TrigUID As Long

#End Region

#Region "Properties"


#End Region

#Region "For TimeStat"

#End Region

  ''' <summary>
  ''' Form_Clear resets Stat by setting every timestamp to one Now value, the Max fields to 0 and
  ''' the Min fields to PositiveInfinity, so the first measured time replaces both bounds.
  ''' </summary>
  Private Stat As StatVals

  ''' <summary>
  ''' The pane's X axis maximum is set to 20 on clear and widened by Update_DetectTimeChart.
  ''' </summary>
  Private zgPane As GraphPane
  Private zgAvgTime As LineItem
  Private zgErrTime As ErrorBarItem
  Private zgGetCount As LineItem
  Private SelectBox As BoxObj

#Region "Anti-Chattling TagList listup"

  ''' <summary>
  ''' Merges the current Stat.Uids into TagList, stamped with BgwEndAntiChataling, then sets
  ''' VirtualListSize to the new count before BuildList so the view shows exactly the merged rows.
  ''' </summary>
  Private Sub UpdateListingUids()
    TagList.Update(Stat.Uids, Stat.BgwEndAntiChataling)
    Me.lvTagList.VirtualListSize = TagList.Count
    Me.lvTagList.BuildList()
  End Sub

  ''' <summary>
  ''' Custom sort hook: the backing TagList is sorted in place and the view is rebuilt from it.
  ''' </summary>
  Private Sub TagListSorter(ByVal col As OLVColumn, ByVal order As SortOrder)
    TagList.Sort(New TagItemListSorter(col, order))
    Me.lvTagList.BuildList()
  End Sub

  Private Sub InitializeTagListView(ByVal list As List(Of TagItem))
    Dim tlistv = New TypedObjectListView(Of TagItem)(lvTagList)
    tlistv.GenerateAspectGetters()
    lvcStatus.Renderer = New MappedImageRenderer( _
     TriStates.State.Active, Me.StatusImageList.Images.Item("OK"), _
     TriStates.State.Inactive, Me.StatusImageList.Images.Item("NG"))
    ' Two state values and three group titles are passed; the third title, "Unkown", is one more
    ' than there are values.
    lvcStatus.MakeGroupies(New TriStates.State() {TriStates.State.Active, TriStates.State.Inactive}, _
      New String() {"Active Tags", "Inactive Tags", "Unkown"})
    Me.lvTagList.SetObjects(list)
    ' The tile renderer draws whole items, and the MultiBitImageRenderer below draws the history
    ' column using the OK and NG images.
    Me.lvTagList.ItemRenderer = New TagTileRenderer()

    Dim renderer = New MultiBitImageRenderer()
    renderer.ImageSelector0 = Me.StatImage.Images.Item("NG")
    renderer.ImageSelector1 = Me.StatImage.Images.Item("OK")
    lvcHistory.Renderer = renderer
    ' ObjectListView uses custom renderers only when OwnerDraw is on.
    Me.lvTagList.OwnerDraw = True
  End Sub

#End Region

#Region "For TimeStat"

  ''' <summary>
  ''' Same pattern as TagListSorter, for the TimeOfUIDs list behind lvTimeOfUids.
  ''' </summary>
  Private Sub TimeStatSorter(ByVal col As OLVColumn, ByVal order As SortOrder)
    TimeOfUIDs.Sort(New TimeStatListSorter(col, order))
    Me.lvTimeOfUids.BuildList()
  End Sub

#End Region

#Region "Initialization"

  Private Sub demoAntiCollision_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' Double buffering with all painting in WM_PAINT reduces flicker while the views refresh.
    Me.SetStyle(ControlStyles.DoubleBuffer, True)
    Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
    Me.SetStyle(ControlStyles.UserPaint, True)
    Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
    Me.AsiRw = MainForm.AsiRw
    MainForm.cmbLogType.SelectedIndex = 1
    Me.Stat.AntiChattalingLevel = 0
    ' Each list-style menu item carries the View it stands for in its Tag.
    Me.tsmUIDListStyle_Details.Tag = View.Details
    Me.tsmUIDListStyle_Tile.Tag = View.Tile

    ' The numeric value of the version is compared with 3.17; newer readers get the taller upper
    ' pane of scSub.
    If Val(MainForm.RwVersion) > 3.17 Then
      Me.scSub.SplitterDistance = 210
    Else
      Me.scSub.SplitterDistance = 168
    End If
    ' Items are put into their groups before AddRange so they appear under the General or Last
    ' Update headings.
    With Me.lvStatistics
      .Items.Clear()
      .Groups.AddRange(New ListViewGroup() {Me.lvgGeneral, Me.lvgLastUpdate})
      Me.lviStartDate.Group = Me.lvgGeneral
      Me.lviStartTime.Group = Me.lvgGeneral
      Me.lviLastDate.Group = Me.lvgGeneral
      Me.lviLastTime.Group = Me.lvgGeneral
      Me.lviUpdateTimes.Group = Me.lvgGeneral
      Me.lviProcessTime.Group = Me.lvgGeneral
      Me.lviSumRapTime.Group = Me.lvgGeneral
      Me.lviAvgRapTime.Group = Me.lvgGeneral
      Me.lviMinRapTime.Group = Me.lvgGeneral
      Me.lviMaxRapTime.Group = Me.lvgGeneral
      Me.lviDitectMax.Group = Me.lvgGeneral
      Me.lviUpdateTime.Group = Me.lvgLastUpdate
      Me.lviRapTime1.Group = Me.lvgLastUpdate
      Me.lviRapTime2.Group = Me.lvgLastUpdate
      Me.lviRapTime3.Group = Me.lvgLastUpdate
      Me.lviLastUIDs.Group = Me.lvgLastUpdate
      Me.lviViewUIDs.Group = Me.lvgLastUpdate
      Me.lviLastStat.Group = Me.lvgLastUpdate
      Me.lviSumReadTime.Group = Me.lvgGeneral
      Me.lviAvgReadTime.Group = Me.lvgGeneral
      Me.lviMinReadTime.Group = Me.lvgGeneral
      Me.lviMaxReadTime.Group = Me.lvgGeneral
      Me.lviSumWriteTime.Group = Me.lvgGeneral
      Me.lviAvgWriteTime.Group = Me.lvgGeneral
      Me.lviMinWriteTime.Group = Me.lvgGeneral
      Me.lviMaxWriteTime.Group = Me.lvgGeneral
      .Items.AddRange(New ListViewItem() {Me.lviStartDate, Me.lviStartTime, Me.lviLastDate, Me.lviLastTime, _
                                          Me.lviUpdateTimes, Me.lviProcessTime, _
                                          Me.lviSumRapTime, Me.lviAvgRapTime, Me.lviMinRapTime, Me.lviMaxRapTime, _
                                          Me.lviDitectMax, Me.lviUpdateTime, _
                                          Me.lviRapTime1, Me.lviRapTime2, Me.lviRapTime3, _
                                          Me.lviLastUIDs, Me.lviViewUIDs, Me.lviLastStat})
      ' Each row gets one empty sub-item so that SubItems(1) exists; Form_Clear writes
      ' SubItems(1).Text and would fail on rows without it.
      For Each o As ListViewItem In .Items
        o.SubItems.Add("")
      Next
    End With
    ' Light green marks the last-update time and last UIDs rows.
    Me.lviUpdateTime.BackColor = Color.FromArgb(&HC0, &HFF, &HC0)
    Me.lviLastUIDs.BackColor = Color.FromArgb(&HC0, &HFF, &HC0)
    Me.InitializeTagListView(Me.TagList)
    ' lvTimeOfUids is virtual, so rows come from TimeOfUIDsRowGetter by index, and the column
    ' values come from TimeStat's shared getter functions.
    ColumnTOUUIDs.AspectGetter = AddressOf TimeStat.GetUIDs
    ColumnTOUCount.AspectGetter = AddressOf TimeStat.GetCount
    ColumnTOUAvgTime.AspectGetter = AddressOf TimeStat.GetAvgTime
    ColumnTOUMinTime.AspectGetter = AddressOf TimeStat.GetMinTime
    ColumnTOUMaxTime.AspectGetter = AddressOf TimeStat.GetMaxTime
    Me.lvTimeOfUids.RowGetter = AddressOf TimeOfUIDsRowGetter
    Me.lvTimeOfUids.CustomSorter = AddressOf TimeStatSorter
    ' The list starts sorted by the UID-count column, which routes through TimeStatSorter.
    Me.lvTimeOfUids.Sort(Me.ColHedUidCounts)
    Me.SplitContainer1.Panel1Collapsed = True
    ' Init_DetectTimeChart runs before Form_Clear, which reaches Clear_DetectTimeChart and its use
    ' of zgPane and zgTimeChart.
    Me.Init_DetectTimeChart()
    Me.Form_Clear()
    Me.Countrol_lblCount()
    ' Index n holds the grid for channel n+1, so index 0 is gridCH01 and index 15 is gridCH16.
    m_gridCH(0) = Me.gridCH01
    m_gridCH(1) = Me.gridCH02
    m_gridCH(2) = Me.gridCH03
    m_gridCH(3) = Me.gridCH04
    m_gridCH(4) = Me.gridCH05
    m_gridCH(5) = Me.gridCH06
    m_gridCH(6) = Me.gridCH07
    m_gridCH(7) = Me.gridCH08
    m_gridCH(8) = Me.gridCH09
    m_gridCH(9) = Me.gridCH10
    m_gridCH(10) = Me.gridCH11
    m_gridCH(11) = Me.gridCH12
    m_gridCH(12) = Me.gridCH13
    m_gridCH(13) = Me.gridCH14
    m_gridCH(14) = Me.gridCH15
    m_gridCH(15) = Me.gridCH16
    ClearAntChart()
  End Sub

#End Region

  ''' <summary>
  ''' Returns Nothing for an index at or past the end. For example, with 3 entries, i = 3 gives
  ''' Nothing, so a stale VirtualListSize cannot raise an out-of-range error here.
  ''' </summary>
  Private Function TimeOfUIDsRowGetter(ByVal i As Integer) As Object
    If i < Me.TimeOfUIDs.Count Then
      Return TimeOfUIDs.Item(i)
    End If
    Return Nothing
  End Function

  Private Sub demoAntiCollision_Shown(sender As Object, e As EventArgs) Handles Me.Shown
    ' Set only on Shown, which fires after the whole Load setup has finished.
    Loaded = True
  End Sub

#Region "Screen Clear"

  ''' <summary>
  ''' Resets Stat and then every view that shows it. The TagList is cleared only when the menu
  ''' option tsmUIDClearOnStart is checked.
  ''' </summary>
  Private Sub Form_Clear()
    With Stat
      .ProcessCount = 0
      .StartTime = Now
      ' LastTime, SaveTime and the background-work timestamps all copy StartTime, so every
      ' interval measured after a clear starts from zero.
      .LastTime = .StartTime
      .SaveTime = .StartTime
      .BgwStartTime = .StartTime
      .BgwEndInventory2 = .StartTime
      .BgwEndGetUids = .StartTime
      .BgwEndAntiChataling = .StartTime
      .BgwRapTime = TimeSpan.FromMilliseconds(0)
      .SumRapTime = TimeSpan.FromMilliseconds(0)
      .MaxRapSecs = 0
      .MinRapSecs = Double.PositiveInfinity

      .LastStatus = 0
      .Uids = Nothing
      .UidCount = 0
      .MaxUidCount = 0
      .HoldUidCount = 0
      .NrmCount = 0
      .ErrCount = 0
      .BgwReadStartTime = .StartTime
      .BgwReadEndTime = .StartTime
      .BgwWriteStartTime = .StartTime
      .BgwWriteEndTime = .StartTime
      .MaxReadSecs = 0.0R
      .MinReadSecs = Double.PositiveInfinity
      .MaxWriteSecs = 0.0R
      .MinWriteSecs = Double.PositiveInfinity
      .SumReadTime = TimeSpan.FromMilliseconds(0)
      .SumWriteTime = TimeSpan.FromMilliseconds(0)
      .ReadCount = 0
      .WriteCount = 0
    End With
    For Each o As ListViewItem In Me.lvStatistics.Items
      o.SubItems(1).Text = ""
    Next
    If Me.tsmUIDClearOnStart.Checked Then
      Me.ClearTagList()
    End If
    CBuff.Clear()
    Me.Clear_DetectTimeChart()
    Me.TimeOfUIDs.Clear()
    ' The virtual size is set to the now-zero count before BuildList so the view asks for no rows.
    Me.lvTimeOfUids.VirtualListSize = Me.TimeOfUIDs.Count
    Me.lvTimeOfUids.BuildList()
    Me.ctrlMUX()
    Me.ClearHoldUids(False, -1, -1)
    Me.ClearMemoryBlock()
  End Sub

#End Region

#Region "Detection Time Chart"

  ''' <summary>
  ''' Empties all four point lists and sets the X axis back to 20 units; AxisChange recomputes the
  ''' scales, but this method does not redraw the control.
  ''' </summary>
  Private Sub Clear_DetectTimeChart()
    Me.sumTimeList.Clear()
    Me.getCountList.Clear()
    Me.avgTimeList.Clear()
    Me.errTimeList.Clear()
    Me.zgPane.XAxis.Scale.Max = 20
    Me.zgTimeChart.AxisChange()
  End Sub

  ''' <summary>
  ''' Plots TimeOfUIDs per UID count: the average time (points), the min-max range (error bars)
  ''' and, on Y2, the number of passes (a bar one X unit wide).
  ''' </summary>
  Private Sub Update_DetectTimeChart()
    Me.avgTimeList.Clear()
    Me.errTimeList.Clear()
    Me.getCountList.Clear()
    Dim maxUids As Integer = 0
    ' The entries are ordered by UID count so the average-time line runs from left to right.
    For Each ts As TimeStat In Me.TimeOfUIDs.OrderBy(Function(t) t.UIDs)
      Me.avgTimeList.Add(ts.UIDs, ts.AvgTime)
      Me.errTimeList.Add(ts.UIDs, ts.MaxTime, ts.MinTime)
      ' Each count becomes a step: for UIDs = 5 and Count = 12, the points (4.5, 12) and (5.5, 0)
      ' are added.
      Me.getCountList.Add(ts.UIDs - 0.5, ts.Count)
      Me.getCountList.Add(ts.UIDs + 0.5, 0)
      maxUids = Math.Max(maxUids, ts.UIDs)
    Next
    ' The axis never shrinks below 20. A largest UID count of 7 keeps it at 20, while 25 gives 26,
    ' which leaves room for that bar's right edge at 25.5.
    Me.zgPane.XAxis.Scale.Max = Math.Max(20, maxUids + 1)
    Me.zgTimeChart.AxisChange()
    Me.zgTimeChart.Refresh()
  End Sub

#End Region


End Class
