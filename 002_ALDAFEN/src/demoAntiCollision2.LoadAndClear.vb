' Prepares the form when it loads and resets its measurement state. The Load handler turns on
' double buffering, takes AsiRw from MainForm, sets MainForm's log type and the Stat
' anti-chattering level, and builds the grouped statistics list before calling Form_Clear and
' Countrol_lblCount. Form_Clear returns the Stat record to a fresh start time and blanks the
' list's value column. It also empties the chart lists and the duplicate buffer, calls ctrlMUX and
' ClearHoldUids, and zeroes m_UidTimer. The Shown handler sets Loaded only after the first
' display, and TimeSpanFormat renders elapsed time as hours:minutes:seconds.
Partial Public Class demoAntiCollision2
    Inherits System.Windows.Forms.Form

    Private Sub demoAntiCollision2_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        '画面リサイズ時のチラツキをなくす
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)

        AsiRw = MainForm.AsiRw

        'ロギングタイプを標準にする
        MainForm.cmbLogType.SelectedIndex = 1

        'アンチチャタリングレベルを0にする
        Stat.AntiChattalingLevel = 0

        'UIDリスト描画モード設定
        tsmUIDListStyle_Details.Tag = Windows.Forms.View.Details
        tsmUIDListStyle_Tile.Tag = Windows.Forms.View.Tile

        'ListViewにデータヘッダー追加
        With lvStatistics
            .Items.Clear()
            .Groups.AddRange(New ListViewGroup() {lvgGeneral, lvgLastUpdate})
            lviStartDate.Group = lvgGeneral
            lviStartTime.Group = lvgGeneral
            lviLastDate.Group = lvgGeneral
            lviLastTime.Group = lvgGeneral
            lviUpdateTimes.Group = lvgGeneral
            lviProcessTime.Group = lvgGeneral
            lviSumRapTime.Group = lvgGeneral
            lviAvgRapTime.Group = lvgGeneral
            lviMinRapTime.Group = lvgGeneral
            lviMaxRapTime.Group = lvgGeneral
            lviDitectMax.Group = lvgGeneral
            lviUpdateTime.Group = lvgLastUpdate
            lviRapTime1.Group = lvgLastUpdate
            lviRapTime2.Group = lvgLastUpdate
            lviRapTime3.Group = lvgLastUpdate
            lviLastUIDs.Group = lvgLastUpdate
            lviViewUIDs.Group = lvgLastUpdate
            lviLastStat.Group = lvgLastUpdate
            lviSumReadTime.Group = lvgGeneral
            lviAvgReadTime.Group = lvgGeneral
            lviMinReadTime.Group = lvgGeneral
            lviMaxReadTime.Group = lvgGeneral
            lviSumWriteTime.Group = lvgGeneral
            lviAvgWriteTime.Group = lvgGeneral
            lviMinWriteTime.Group = lvgGeneral
            lviMaxWriteTime.Group = lvgGeneral
            ' These 18 rows appear in this order. The read and write time rows grouped above are
            ' not part of this array, so they are not added to the list here.
            .Items.AddRange(New ListViewItem() {lviStartDate, lviStartTime, lviLastDate, lviLastTime _
                                                , lviUpdateTimes, lviProcessTime, lviSumRapTime, lviAvgRapTime _
                                                , lviMinRapTime, lviMaxRapTime, lviDitectMax, lviUpdateTime, lviRapTime1 _
                                                , lviRapTime2, lviRapTime3, lviLastUIDs, lviViewUIDs, lviLastStat _
                                                })
            'すべての行に2列目を追加
            For Each itm As ListViewItem In .Items
                ' This gives each row a SubItems(1) for its value. Form_Clear writes SubItems(1)
                ' on every row, so this loop must run before Form_Clear is called, or that index
                ' would not exist.
                itm.SubItems.Add("")
            Next
        End With
        ' Light green marks the rows for the latest update time and the latest UIDs.
        lviUpdateTime.BackColor = Color.FromArgb(192, 255, 192)
        lviLastUIDs.BackColor = Color.FromArgb(192, 255, 192)

        '拡張ウィンドウ非表示
        SplitContainer1.Panel1Collapsed = True

        'フォーム初期化
        Call Form_Clear()

        'コントロール初期化
        Call Countrol_lblCount()
    End Sub

    Private Sub demoAntiCollision2_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' Loaded stays unset through the whole Load handler, including Form_Clear, and becomes
        ' True only once the form has been shown.
        Loaded = True
    End Sub

    Private Sub Form_Clear()
        With Stat
            .ProcessCount = 0
            ' Now is read once, and each timestamp below copies it, so every start and end time
            ' begins equal and every computed difference begins at zero.
            .StartTime = Now
            .LastTime = .StartTime
            .SaveTime = .StartTime
            .BgwStartTime = .StartTime
            .BgwEndInventory2 = .StartTime
            .BgwEndGetUids = .StartTime
            .BgwEndAntiChataling = .StartTime
            .BgwRapTime = TimeSpan.FromMilliseconds(0)
            .SumRapTime = TimeSpan.FromMilliseconds(0)
            .MaxRapSecs = 0.0
            ' Minimums start at positive infinity and maximums start at 0, so the first sample
            ' sets both. For example, a first lap of 0.2 s gives a minimum of 0.2 and a maximum of
            ' 0.2.
            .MinRapSecs = Double.PositiveInfinity
            .LastStatus = 0
            .Uids = Nothing
            .UidCount = 0
            .MaxUidCount = 0
            .HoldUidCount = 0
            .BgwReadStartTime = .StartTime
            .BgwReadEndTime = .StartTime
            .BgwWriteStartTime = .StartTime
            .BgwWriteEndTime = .StartTime
            .MaxReadSecs = 0.0                   'ReadRapTime
            .MinReadSecs = Double.PositiveInfinity
            .MaxWriteSecs = 0.0                  'WriteRapTime
            .MinWriteSecs = Double.PositiveInfinity
            .SumReadTime = TimeSpan.FromMilliseconds(0)
            .SumWriteTime = TimeSpan.FromMilliseconds(0)
            .ReadCount = 0
            .WriteCount = 0
        End With

        'プロパティウィンドウ初期化
        For Each itm As ListViewItem In lvStatistics.Items
            ' This clears only the value column, leaving the row labels in place.
            itm.SubItems(1).Text = ""
        Next

        'UIDテーブル初期化
        If tsmUIDClearOnStart.Checked Then
            ' The tag list is emptied only when the clear-on-start menu option is checked;
            ' otherwise the earlier UIDs stay listed.
            ClearTagList()
        End If

        '探査重複防止機能を初期化
        CBuff.Clear()

        '探知画面を初期化
        Call Clear_DetectTimeChart()

        'マルチプレクサを初期化
        Call ctrlMUX()

        'アンチチャタリング制御を初期化
        Call ClearHoldUids(False, -1, -1)

        'UID Antichatalingタイマー初期化　後方互換性用
        For i As Integer = 0 To m_UidTimer.Length - 1
            ' This loop sets every element of m_UidTimer to zero, whatever the array's length.
            m_UidTimer(i) = 0
        Next

    End Sub

    Private Sub Clear_DetectTimeChart()
        sumTimeList.Clear()
        getCountList.Clear()
        avgTimeList.Clear()
        errTimeList.Clear()
    End Sub

    ''' <summary>
    ''' Hours are not capped at two digits, because "00" only pads short values. For example, 4 days
    ''' and 5 hours gives 101 hours, shown as "101:00:00".
    ''' </summary>
    Private Function TimeSpanFormat(tmspan As TimeSpan) As String
        ' Days are folded into the hours. For example, 1 day, 2 hours, 3 minutes and 4 seconds
        ' shows as "26:03:04".
        TimeSpanFormat = (tmspan.Days * 24 + tmspan.Hours).ToString("00") & ":" & tmspan.Minutes.ToString("00") & ":" & tmspan.Seconds.ToString("00")
    End Function

End Class
