' Drives a form that reads tag UIDs through the AlnoNex ASI4API reader object it shares with
' MainForm, and shows tags, run statistics and timing per UID count. The Load handler builds the
' views in order: statistics list groups, the tag list, the virtual time-per-UID-count list, the
' timing chart, then a full reset through Form_Clear, the sixteen channel grids and the MUX
' options the reader model allows. Form_Clear puts every counter in Stat back to its starting
' value and empties the lists, buffers and chart. Update_DetectTimeChart later redraws the chart
' from TimeOfUIDs.
Imports BrightIdeasSoftware
Imports AlnoNex.Asi.ASI4API
Imports ZedGraph

Partial Public Class demoMPX2
    Inherits System.Windows.Forms.Form

    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnSaveSummery As System.Windows.Forms.Button
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents numRpt As System.Windows.Forms.NumericUpDown
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tlpCounter As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblReg As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lblNrm As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents lblErr As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents optMUX_AMI2010_T4 As System.Windows.Forms.RadioButton
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents optMUX_IOL2100_T4 As System.Windows.Forms.RadioButton

    Friend WithEvents gridCH01 As System.Windows.Forms.DataGridView
    Friend WithEvents gridCH16 As System.Windows.Forms.DataGridView
    Friend WithEvents gridCH15 As System.Windows.Forms.DataGridView
    Friend WithEvents gridCH14 As System.Windows.Forms.DataGridView
    Friend WithEvents gridCH13 As System.Windows.Forms.DataGridView
    Friend WithEvents gridCH12 As System.Windows.Forms.DataGridView
    Friend WithEvents gridCH11 As System.Windows.Forms.DataGridView
    Friend WithEvents gridCH10 As System.Windows.Forms.DataGridView
    Friend WithEvents gridCH09 As System.Windows.Forms.DataGridView
    Friend WithEvents gridCH08 As System.Windows.Forms.DataGridView
    Friend WithEvents gridCH07 As System.Windows.Forms.DataGridView
    Friend WithEvents gridCH06 As System.Windows.Forms.DataGridView
    Friend WithEvents gridCH05 As System.Windows.Forms.DataGridView
    Friend WithEvents gridCH04 As System.Windows.Forms.DataGridView
    Friend WithEvents gridCH03 As System.Windows.Forms.DataGridView
    Friend WithEvents gridCH02 As System.Windows.Forms.DataGridView

    '
    Private Const m_HoldUidRows As Integer = 10        '保留するUIDの数 -1
    '
    'Hold Data
    'ReadWrite Lib
    Dim AsiRw As AlnoNex.Asi.ASI4API
    '
    '
    Private Stat As StatVals

    ''' <summary>
    ''' Chart objects of zgTimeChart; Clear_DetectTimeChart and Update_DetectTimeChart read zgPane,
    ''' so it is in use from the first Form_Clear onward.
    ''' </summary>
    Private zgPane As GraphPane
    Private zgAvgTime As LineItem
    Private zgErrTime As ErrorBarItem
    Private zgGetCount As LineItem
    Private SelectBox As BoxObj
    Private m_SelectedCount As Integer
    Private m_InventoryMode As Boolean
    Private m_Mode As AlnoNex.Asi.ASI4API.ModeType
    Private m_PowerMode As AlnoNex.Asi.ASI4API.ModeFlag
    Private m_TrigUID As Long

    ''' <summary>
    ''' Passes the latest UID snapshot and the last inventory end time from Stat to TagList, then
    ''' sets the virtual size to TagList.Count before BuildList so the view asks for no row past the
    ''' list's end.
    ''' </summary>
    Private Sub UpdateListingUids()
        TagList.Update(Stat.Uids, Stat.BgwEndInventory)
        lvTagList.VirtualListSize = TagList.Count
        lvTagList.BuildList()
    End Sub

    ''' <summary>
    ''' Custom sorter for the tag list: sorts the backing TagList in place by the clicked column and
    ''' direction, then rebuilds so the view shows the new order.
    ''' </summary>
    Private Sub TagListSorter(col As OLVColumn, order As SortOrder)
        TagList.Sort(New TagItemListSorter(col, order))
        lvTagList.BuildList()
    End Sub

    ''' <summary>
    ''' Binds the tag list view to the given list and sets up its image renderers, status groups and
    ''' tile drawing.
    ''' </summary>
    Private Sub InitializeTagListView(list As List(Of TagItem))
        ' Initialize TagList view
        Dim tylv = New TypedObjectListView(Of TagItem)(lvTagList)
        ' Builds typed aspect getters for the columns from their aspect names on TagItem.
        tylv.GenerateAspectGetters()

        ' Status cells show the OK image for Active and the NG image for Inactive.
        lvcStatus.Renderer = New MappedImageRenderer(
            TriStates.State.Active, StatusImageList.Images("OK"),
            TriStates.State.Inactive, StatusImageList.Images("NG")
            )
        ' Groups rows by status into the titled groups.
        lvcStatus.MakeGroupies(
            New TriStates.State() {TriStates.State.Active, TriStates.State.Inactive},
            New String() {"Active Tags", "Inactive Tags", "Unkown"})

        lvTagList.SetObjects(list)
        lvTagList.ItemRenderer = New TagTileRenderer()

        ' History cells draw the NG image for selector 0 and the OK image for selector 1.
        Dim renderer As New MultiBitImageRenderer
        renderer.ImageSelector0 = StatImage.Images("NG")
        renderer.ImageSelector1 = StatImage.Images("OK")
        lvcHistory.Renderer = renderer

        ' ObjectListView uses column renderers and ItemRenderer only when the list is owner-drawn.
        lvTagList.OwnerDraw = True
    End Sub


    ''' <summary>
    ''' Custom sorter for the virtual time list: sorts TimeOfUIDs itself, since the view has no copy
    ''' of its rows.
    ''' </summary>
    Private Sub TimeStatSorter(col As OLVColumn, order As SortOrder)
        TimeOfUIDs.Sort(New TimeStatListSorter(col, order))
        lvTimeOfUids.BuildList()
    End Sub

    ''' <summary>
    ''' The order of steps matters: Form_Clear runs after Init_DetectTimeChart and after the
    ''' statistics items exist, because it clears the chart and writes SubItems(1) of every
    ''' statistics item.
    ''' </summary>
    Private Sub demoMPX2_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        '
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)

        ' The form works on MainForm's reader object rather than one of its own.
        AsiRw = MainForm.AsiRw
        Stat.AntiChattalingLevel = 0

        'UID表示用リスト表示形式のメニュー用
        tsmUIDListStyle_Details.Tag = View.Details
        ' Each menu item keeps its View value in Tag, so one handler can read the style from the
        ' item that was clicked.
        tsmUIDListStyle_Tile.Tag = View.Tile

        '状況表示用ObjectListの初期化
        With lvStatistics
            .Items.Clear()
            ' The general and last-update groups must be added to the list before items are
            ' assigned to them.
            .Groups.AddRange(New ListViewGroup() {lvgGeneral, lvgLastUpdate})
            lviStartDate.Group = lvgGeneral
            lviStartTime.Group = lvgGeneral
            lviLastDate.Group = lvgGeneral
            lviLastTime.Group = lvgGeneral
            lviUpdateTimes.Group = lvgGeneral    '更新回数
            lviProcessTime.Group = lvgGeneral    '処理時間
            lviSumRapTime.Group = lvgGeneral     '累積処理時間
            lviAvgRapTime.Group = lvgGeneral     '平均処理時間
            lviMinRapTime.Group = lvgGeneral     '最小処理時間
            lviMaxRapTime.Group = lvgGeneral     '最大処理時間
            lviDitectMax.Group = lvgGeneral      '最大Tag検出数

            lviUpdateTime.Group = lvgLastUpdate  '最終更新時間
            lviRapTime1.Group = lvgLastUpdate    '前回処理時間
            lviLastUIDs.Group = lvgLastUpdate    '最新UID数(0は無しを意味し、錯綜中の場合は_WB_Uidローに値は無い
            lviViewUIDs.Group = lvgLastUpdate    '一覧中の最多UID数
            lviLastStat.Group = lvgLastUpdate    '最後のTag検索状態

            lviSumReadTime.Group = lvgGeneral    'Tag通信累積時間
            lviAvgReadTime.Group = lvgGeneral    'Tag通信平均時間
            lviMinReadTime.Group = lvgGeneral    'Tag通信最短時間
            lviMaxReadTime.Group = lvgGeneral    'Tag通信最大時間
            lviSumWriteTime.Group = lvgGeneral    'Tag通信累積時間
            lviAvgWriteTime.Group = lvgGeneral    'Tag通信平均時間
            lviMinWriteTime.Group = lvgGeneral    'Tag通信最短時間
            lviMaxWriteTime.Group = lvgGeneral    'Tag通信最大時間

            .Items.AddRange(New ListViewItem() _
                            {lviStartDate, lviStartTime, lviLastDate, lviLastTime,
                             lviUpdateTimes, lviProcessTime, lviSumRapTime, lviAvgRapTime, lviMinRapTime, lviMaxRapTime,
                             lviDitectMax, lviUpdateTime, lviRapTime1, lviLastUIDs, lviViewUIDs, lviLastStat
                            })
            ' Gives each item a second column (index 1) for its value; Form_Clear blanks
            ' SubItems(1) on every item and needs it to exist.
            For Each item As ListViewItem In .Items
                item.SubItems.Add("")
            Next
            '
            'Set Color
            lviUpdateTime.BackColor = Color.FromArgb(192, 255, 192)
            lviLastUIDs.BackColor = Color.FromArgb(192, 255, 192)
        End With


        InitializeTagListView(TagList)

        ' Columns of the time list take their cell values from the TimeStat getter methods.
        ColumnTOUUIDs.AspectGetter = AddressOf TimeStat.GetUIDs
        ColumnTOUCount.AspectGetter = AddressOf TimeStat.GetCount
        ColumnTOUAvgTime.AspectGetter = AddressOf TimeStat.GetAvgTime
        ColumnTOUMinTime.AspectGetter = AddressOf TimeStat.GetMinTime
        ColumnTOUMaxTime.AspectGetter = AddressOf TimeStat.GetMaxTime

        ' Virtual list: rows come by index from TimeOfUIDs through TimeOfUIDsRowGetter, and the
        ' initial sort is on the UID-count column.
        lvTimeOfUids.RowGetter = AddressOf TimeOfUIDsRowGetter
        lvTimeOfUids.CustomSorter = AddressOf TimeStatSorter
        lvTimeOfUids.Sort(ColHedUidCounts)


        'UID表示切替設定
        SplitContainer1.Panel1Collapsed = True

        'Detect time
        Init_DetectTimeChart()

        Form_Clear()
        ' Countrol_lblCount runs after the reset so it works on the cleared counters.
        Countrol_lblCount()

        'DataGridView
        m_gridCH(0) = gridCH01
        ' Slots 0 to 15 of m_gridCH hold gridCH01 to gridCH16 in order.
        m_gridCH(1) = gridCH02
        m_gridCH(2) = gridCH03
        m_gridCH(3) = gridCH04
        m_gridCH(4) = gridCH05
        m_gridCH(5) = gridCH06
        m_gridCH(6) = gridCH07
        m_gridCH(7) = gridCH08
        m_gridCH(8) = gridCH09
        m_gridCH(9) = gridCH10
        ' m_HoldUidRows is 10, so gridCH11 fills slot 10.
        m_gridCH(m_HoldUidRows) = gridCH11
        m_gridCH(11) = gridCH12
        m_gridCH(12) = gridCH13
        m_gridCH(13) = gridCH14
        m_gridCH(14) = gridCH15
        m_gridCH(15) = gridCH16

        ClearAntChart()

        'MUX
        chkMUX_Enable.Checked = True
        ' Removes any IO packet handler set on the shared reader object.
        AsiRw.OnIOPacket = Nothing

        ' All four MUX options start disabled; the reader model and connection type below enable
        ' only the ones that apply.
        optMUX_T4.Enabled = False
        optMUX_T16.Enabled = False
        optMUX_AMI2010_T4.Enabled = False
        optMUX_IOL2100_T4.Enabled = False

        ' An AMI2010 base gets only the AMI2010 T4 option with channels 1 to 4 checked; any other
        ' model gets T4 and T16, with T4 selected.
        Select Case AsiRw.Model
            '/////// 右端子台 AMI2010付き
            Case AsiModel.ASI_MpxBase_Ami2010

                optMUX_AMI2010_T4.Enabled = True
                optMUX_AMI2010_T4.Checked = True
                chkCH1.Checked = True
                chkCH2.Checked = True
                chkCH3.Checked = True
                chkCH4.Checked = True
                '
            Case Else
                optMUX_T4.Enabled = True
                optMUX_T16.Enabled = True
                optMUX_T4.Checked = True
        End Select

        ' IOL2100拡張 (a TCP link goes through the network unit, the IOL2100 base)
        If AsiRw.DeviceType = ConnectionDevice.TCP Then
            ' A TCP connection adds the IOL2100 option on top of whatever the model allowed.
            optMUX_IOL2100_T4.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Returns Nothing for an index at or past TimeOfUIDs.Count, which can happen while the virtual
    ''' size is larger than the list.
    ''' </summary>
    Private Function TimeOfUIDsRowGetter(i As Integer) As Object
        If i < TimeOfUIDs.Count Then
            Return TimeOfUIDs(i)
        Else
            Return Nothing
        End If
    End Function

    Private Sub demoMPX2_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Loaded becomes True only after Load has finished, so code that tests it sees False while
        ' Load sets Checked and other control values.
        Loaded = True
    End Sub

    ''' <summary>
    ''' Resets all run state to a new start: counters to zero, all times to one shared Now, value
    ''' cells blanked, buffers and chart emptied, and held UIDs cleared.
    ''' </summary>
    Private Sub Form_Clear()
        With Stat
            .ProcessCount = 0

            ' LastTime, SaveTime and the Bgw start and end times all copy this one value, so
            ' elapsed times measured from any of them begin at zero.
            .StartTime = Now()        '開始時間
            .LastTime = .StartTime    '最終更新時間
            .SaveTime = .StartTime

            .BgwStartTime = .StartTime        '最後にBgwが設定した時間
            .BgwEndInventory = .StartTime     '最後にBgwが設定したBgw終了時間

            .BgwRapTime = TimeSpan.FromMilliseconds(0)  '最後にBgwが処理した時間
            .SumRapTime = TimeSpan.FromMilliseconds(0)  '平均所要時間を求めるための全処理時間
            .MaxRapSecs = 0           '最大所要時間
            ' Minimums start at positive infinity so that any first measured time, say 0.25 s, is
            ' smaller and takes its place; maximums start at 0 for the same reason.
            .MinRapSecs = Double.PositiveInfinity     '最小所要時間
            .LastStatus = 0
            .Uids = Nothing
            .UidCount = 0
            .MaxUidCount = 0
            .HoldUidCount = 0

            .NrmCount = 0
            .ErrCount = 0

            .BgwReadStartTime = .StartTime    '最後にBgwが実行を開始したTagRead開始時間(計算用)
            .BgwReadEndTime = .StartTime      '最後にBgwが実行を終了したTagRead終了時間(計算用)
            .BgwWriteStartTime = .StartTime   '最後にBgwが実行を開始したTagWrite開始時間(計算用)
            .BgwWriteEndTime = .StartTime     '最後にBgwが実行を終了したTagWrite終了時間(計算用)

            .MaxReadSecs = 0
            .MinReadSecs = Double.PositiveInfinity
            .MaxWriteSecs = 0
            .MinWriteSecs = Double.PositiveInfinity

            .SumReadTime = TimeSpan.FromMilliseconds(0)
            .SumWriteTime = TimeSpan.FromMilliseconds(0)
            .ReadCount = 0
            .WriteCount = 0
        End With

        ' Only the value column is blanked; the item names and groups stay in place.
        For Each it As ListViewItem In lvStatistics.Items
            it.SubItems(1).Text = ""
        Next
        ' The tag list is emptied only when the menu option is checked; otherwise tags from
        ' earlier runs stay listed.
        If tsmUIDClearOnStart.Checked Then
            ClearTagList()
        End If

        '
        CBuff.Clear()

        'Delay time chart Clear
        Clear_DetectTimeChart()

        'UIDs分布結果クリア
        TimeOfUIDs.Clear()
        ' The virtual size drops to zero before BuildList, so no row is requested from the emptied
        ' list.
        lvTimeOfUids.VirtualListSize = TimeOfUIDs.Count
        lvTimeOfUids.BuildList()

        'MUX show にするとき　　終わり後
        ctrlMUX()

        '↓バックグラウンドでテーブル更新するとエラーになったので毎回クリアに変更
        ClearHoldUids(False, -1, -1)

        ClearMemoryBlock()    'ログ出力用ブロック初期化

    End Sub

    ''' <summary>
    ''' Empties all four point lists and sets the X axis back to 0 to 20; AxisChange recomputes the
    ''' scales, and no Refresh is called.
    ''' </summary>
    Private Sub Clear_DetectTimeChart()
        sumTimeList.Clear()
        getCountList.Clear()
        avgTimeList.Clear()
        errTimeList.Clear()
        zgPane.XAxis.Scale.Max = 20
        zgTimeChart.AxisChange()
    End Sub

    ''' <summary>
    ''' Plots TimeOfUIDs per UID count: the average time (points), the min-max range (error bars)
    ''' and, on Y2, the number of passes (a bar one X unit wide).
    ''' </summary>
    Private Sub Update_DetectTimeChart()
        ' Rebuilds the series from scratch each time, so entries removed from TimeOfUIDs also
        ' leave the chart.
        avgTimeList.Clear()
        errTimeList.Clear()
        getCountList.Clear()
        Dim maxUids As Integer = 0
        ' Sorted by UID count so the average line joins its points from left to right.
        For Each ts As TimeStat In TimeOfUIDs.OrderBy(Function(t) t.UIDs)
            avgTimeList.Add(ts.UIDs, ts.AvgTime)
            errTimeList.Add(ts.UIDs, ts.MaxTime, ts.MinTime)
            ' Two points per UID count: a count of 3 seen 7 times gives (2.5, 7) and (3.5, 0).
            getCountList.Add(ts.UIDs - 0.5, ts.Count)
            getCountList.Add(ts.UIDs + 0.5, 0)
            maxUids = Math.Max(maxUids, ts.UIDs)
        Next
        ' The axis keeps at least 20 and leaves one unit past the largest count: a maximum of 25
        ' gives 26, a maximum of 5 stays at 20.
        zgPane.XAxis.Scale.Max = Math.Max(20, maxUids + 1)
        zgTimeChart.AxisChange()
        ' AxisChange only recomputes the scales, and Refresh then redraws the control.
        zgTimeChart.Refresh()
    End Sub

End Class
