' Configures a ZedGraph chart of detection time against UID count, refreshes a statistics list
' after each reader cycle, and runs the reader cycle itself on BackgroundWorker1. Each cycle in
' BackgroundWorker1_DoWork may switch antenna channel through GetNextCH and may wait for a trigger
' packet that PacketHandler reports through m_InventoryMode and m_TrigUID. It then inventories one
' UID and reads or writes its memory blocks, leaving results in Stat, m_BlockStatus and
' m_BlockMemory. On completion the form thread runs UpdateOnCompleted, or after an error the run
' is stopped and AsyncRunCommand decides between starting another cycle and switching RF off.
' Channel state is shared through m_SelectCH and m_SelectedCount, which persist across cycles.
Imports AlnoNex.Asi
Imports BrightIdeasSoftware

Partial Public Class demoMPX2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the whole chart. The X axis runs from -0.5 to 20 UIDs, the Y axis shows seconds from
    ''' 0 with an automatic maximum, and the right Y2 axis shows counts. The method adds three
    ''' series bound to avgTimeList, errTimeList and getCountList, plus a highlight box. SelectBox
    ''' is created only here, so lvTimeOfUids_SelectionChanged depends on this method having run
    ''' first.
    ''' </summary>
    Private Sub Init_DetectTimeChart()
        Dim xFont As ZedGraph.FontSpec
        'グラフのパネルを取得し参照変数に設定しておきます
        zgPane = Me.zgTimeChart.GraphPane

        With zgPane
            '周囲の余白を設定
            .Margin.Top = 10.0!
            With .Title
                .Text = "ASI4300 Syncronize Level Monitor" 'タイトル
                ' The title text and font are still set, but the title is not drawn.
                .IsVisible = False
                xFont = .FontSpec
                xFont.Family = "Arial"
                xFont.IsItalic = False
            End With
            ' With scaling off, the fixed point sizes below stay the same however large the
            ' control is.
            .IsFontsScaled = False

            With .XAxis
                .Type = ZedGraph.AxisType.Linear 'X軸の種類
                'X軸下のタイトル
                With .Title
                    .Text = "UID検出数"
                    With .FontSpec
                        .Size = 12.0!
                        .FontColor = Color.Black
                        .Family = "MS UI Gothic"
                        .IsBold = False
                        .IsItalic = False
                        .IsDropShadow = False
                    End With
                End With
                'X軸の目盛りについて
                With .Scale
                    .IsVisible = True
                    ' Starting half a unit below zero lets the point for 0 UIDs sit inside the
                    ' plot. This matches the highlight box, whose left edge is placed at UIDs -
                    ' 0.5.
                    .Min = -0.5 '最小値
                    .Max = 20 '最大値を手動で設定
                    .MajorStep = 5 '目盛間隔
                    .MinorStep = 1 '補助目盛間隔
                    With .FontSpec
                        .Size = 12.0!
                        .FontColor = Color.Black
                        .IsBold = False
                        .IsItalic = False
                        .IsDropShadow = False
                    End With
                End With
                ' Of the five tic placements only cross-outside is enabled, and the minor tics
                ' below repeat the same choice.
                With .MajorTic '目盛線の内向、外向、内外の設定
                    .IsCrossInside = False 'グラフの内向き
                    .IsCrossOutside = True 'グラフの外向き
                    .IsInside = False 'グラフの内向き
                    .IsOpposite = False 'グラフの外向き
                    .IsOutside = False 'グラフの内向き
                End With
                With .MinorTic '補助目盛線の内向、外向、内外の設定
                    .IsCrossInside = False 'グラフの内向き
                    .IsCrossOutside = True 'グラフの外向き
                    .IsInside = False 'グラフの内向き
                    .IsOpposite = False 'グラフの外向き
                    .IsOutside = False 'グラフの内向き
                End With
                'X軸の目盛盛の表示切替
                With .MajorGrid 'MajorGridの設定
                    .IsVisible = True '目盛線を表示する
                    .Color = Color.Silver '目盛線の色を設定する
                    .DashOff = 0.0!
                End With
            End With

            'Y軸の設定
            With .YAxis
                'Y軸の目盛の設定をする
                With .Title
                    'Y軸目盛り
                    .Text = "検出時間 (sec)"
                    With .FontSpec
                        .Size = 12.0!
                        .FontColor = Color.Blue
                        .Family = "MS UI Gothic"
                        .IsBold = False
                        .IsItalic = False
                        .IsDropShadow = False
                    End With
                End With
                With .Scale
                    .Min = 0
                    ' Only the upper limit follows the data; the lower limit stays pinned at 0
                    ' seconds.
                    .MaxAuto = True
                    .MajorStep = 0.5 'Y軸目盛間隔値
                    .MinorStep = 0.1 'Y軸補助目盛間隔値
                    ' Labels get one decimal, so the 0.5 s major steps read 0.0, 0.5, 1.0 and so
                    ' on.
                    .Format = "0.0" 'Y軸ラベル表示書式
                    With .FontSpec
                        .Size = 12.0!
                        .FontColor = Color.Blue
                        .IsBold = False
                        .IsItalic = False
                        .IsDropShadow = False
                    End With
                End With
                With .MajorTic
                    .IsCrossInside = False
                    .IsCrossOutside = True
                    .IsInside = False
                    .IsOpposite = False
                    .IsOutside = False
                End With
                With .MinorTic
                    .IsCrossInside = False 'グラフの内向き
                    .IsCrossOutside = True 'グラフの外向き
                    .IsInside = False 'グラフの内向き
                    .IsOpposite = False 'グラフの外向き
                    .IsOutside = False 'グラフの内向き
                End With
                With .MajorGrid
                    .IsVisible = True
                    .Color = Color.Silver
                    .DashOff = 0.0!
                End With
                With .MinorGrid
                    .IsVisible = True
                    .Color = Color.Gainsboro
                    .DashOff = 0.0!
                End With
            End With

            'Y2軸の設定
            With .Y2Axis
                ' ZedGraph hides Y2 by default, and the count series below is plotted against it,
                ' so it has to be made visible here.
                .IsVisible = True
                With .Title
                    'Y2軸目盛り
                    .Text = "検出回数"
                    With .FontSpec
                        .Size = 12.0!
                        .FontColor = Color.DarkGreen
                        .Family = "MS UI Gothic"
                        .IsBold = False
                        .IsItalic = False
                        .IsDropShadow = False
                    End With
                End With
                With .Scale
                    .Min = 0
                    .MaxAuto = True
                    ' Count labels fall every 100, and the maximum again follows the data.
                    .MajorStep = 100 'Y軸目盛間隔値
                    .MinorStepAuto = True 'Y軸補助目盛間隔値
                    With .FontSpec
                        .Size = 12.0!
                        .FontColor = Color.DarkGreen
                        .IsBold = False
                        .IsItalic = False
                        .IsDropShadow = False
                    End With
                End With
                With .MajorTic
                    .IsAllTics = False
                    .IsBetweenLabels = False
                    .IsCrossInside = False
                    .IsCrossOutside = True
                    .IsInside = False
                    .IsOpposite = False
                    .IsOutside = False
                    .Size = 3
                End With
                With .MinorTic
                    ' A size of 0 makes the minor tics on the count axis invisible.
                    .Size = 0
                End With
                With .MajorGrid
                    ' Only the time axis draws grid lines, so the two vertical scales do not
                    ' produce overlapping grids.
                    .IsVisible = False
                End With
            End With

            '検出時間分布データ
            zgAvgTime = .AddCurve("Average Time", avgTimeList, Color.Blue, ZedGraph.SymbolType.Circle)
            ' The average times are drawn as white-filled circles with no connecting line, and no
            ' legend entry is shown.
            With zgAvgTime
                With .Line
                    .IsVisible = False
                    .Width = 1.0!
                End With
                With .Symbol
                    .Fill = New ZedGraph.Fill(Color.White)
                    .Size = 6
                    .IsVisible = True
                End With
                .Label.IsVisible = False
            End With

            '検出時間バー描画
            zgErrTime = .AddErrorBar("Time Range", errTimeList, Color.Blue)
            ' Each error bar spans a time range from errTimeList and is drawn in the same blue as
            ' the averages, with horizontal dash caps at both ends.
            With zgErrTime
                With .Bar
                    .IsVisible = True
                    .PenWidth = 1
                    With .Symbol
                        .Type = ZedGraph.SymbolType.HDash '棒頭の形
                        .Border.Width = 1
                        .Size = 6  '棒頭の大きさ
                        .IsVisible = True '棒の頭を表示する
                        .IsAntiAlias = True
                    End With
                End With
                .Label.IsVisible = False
            End With

            '検出率
            zgGetCount = .AddCurve("検出回数", getCountList, Color.FromArgb(0, 0, 0, 0), ZedGraph.SymbolType.None)
            ' The counts are drawn as a forward-step area on the Y2 axis. The line colour has
            ' alpha 0 and width 0, so only the translucent green fill below the steps is visible.
            With zgGetCount
                With .Line
                    .StepType = ZedGraph.StepType.ForwardStep
                    .Fill = New ZedGraph.Fill(Color.FromArgb(64, 0, 255, 0))
                    .Width = 0
                    .DashOn = 0.0
                End With
                .Label.IsVisible = False
                .IsY2Axis = True
            End With

            ' The box is one X unit wide and one chart-fraction tall. Because it uses the X scale
            ' with the chart-fraction Y frame and is aligned top-left, it always spans the full
            ' plot height. Its X origin is -0.5, so at first it covers the 0 column.
            Me.SelectBox = New ZedGraph.BoxObj(-0.5, 0, 1, 1, Color.Empty, Color.FromArgb(80, 255, 255, 0))
            With Me.SelectBox
                With .Location '座標系、寄せ方向の指定
                    .CoordinateFrame = ZedGraph.CoordType.XScaleYChartFraction
                    .AlignH = ZedGraph.AlignH.Left
                    .AlignV = ZedGraph.AlignV.Top
                End With
                ' The box is placed behind the grid so that the grid lines and data stay visible
                ' over the yellow band.
                .ZOrder = ZedGraph.ZOrder.F_BehindGrid
            End With
            .GraphObjList.Add(SelectBox)
        End With
        'グラフ表示をアップデート
        Me.zgTimeChart.AxisChange()
    End Sub

    ''' <summary>
    ''' Moves the highlight band to the UID count of the selected TimeStat row. For example, UIDs =
    ''' 5 puts the left edge at 4.5, so the band covers 4.5 to 5.5 and is centred on the 5 column.
    ''' </summary>
    Private Sub lvTimeOfUids_SelectionChanged(sender As Object, e As EventArgs) Handles lvTimeOfUids.SelectionChanged
        Dim objStat As TimeStat
        Dim oItem = CType(lvTimeOfUids.SelectedItem, OLVListItem)

        If oItem IsNot Nothing Then
            objStat = CType(oItem.RowObject, TimeStat)
            Me.SelectBox.Location.X = objStat.UIDs - 0.5!
        End If
        ' The chart is redrawn even when nothing is selected; in that case the band stays where it
        ' was last placed.
        zgTimeChart.Refresh()
    End Sub

    ''' <summary>
    ''' The "00" format is a minimum width, so totals of 100 hours or more show in full, for example
    ''' "123:00:00".
    ''' </summary>
    Private Function TimeSpanFormat(tmspan As TimeSpan) As String
        ' Days are folded into the hours: 1 day 2 h 3 min 4 s shows as "26:03:04".
        Return (tmspan.Days * 24 + tmspan.Hours).ToString("00") & ":" & tmspan.Minutes.ToString("00") & ":" & tmspan.Seconds.ToString("00")
    End Function

    ''' <summary>
    ''' 統計データ表示、及び一覧表の更新
    ''' </summary>
    ''' <param name="Incliments"></param>
    Private Sub StatisticsUpdate(Incliments As Integer)
        ' The previous LastTime has to be copied into SaveTime before LastTime is overwritten with
        ' the current time.
        Stat.SaveTime = Stat.LastTime
        Stat.LastTime = Now
        Stat.ProcessCount += Incliments
        With lvStatistics
            ' BeginUpdate holds back repainting of the list while its rows change; EndUpdate
            ' further down releases it.
            .BeginUpdate()
            lviStartDate.SubItems(1).Text = Stat.StartTime.ToString("yyyy.MM.dd")
            lviStartTime.SubItems(1).Text = Stat.StartTime.ToString("HH:mm:ss")
            lviLastDate.SubItems(1).Text = Stat.LastTime.ToString("yyyy.MM.dd")
            lviLastTime.SubItems(1).Text = Stat.LastTime.ToString("HH:mm:ss")
            lviUpdateTimes.SubItems(1).Text = Stat.ProcessCount.ToString("#,##0")
            ' This is the elapsed time of the run, measured from Stat.StartTime to this update.
            lviProcessTime.SubItems(1).Text = TimeSpanFormat(Stat.LastTime - Stat.StartTime) 'ProcessTime
            ' This cycle's BgwRapTime is added once per call. The average is the total seconds
            ' divided by ProcessCount; for example, 12 s over 8 cycles shows "1.50sec". While
            ' ProcessCount is 0 the Double division gives NaN or infinity instead of raising an
            ' exception.
            Stat.SumRapTime += Stat.BgwRapTime
            lviSumRapTime.SubItems(1).Text = TimeSpanFormat(Stat.SumRapTime)
            lviAvgRapTime.SubItems(1).Text = (Stat.SumRapTime.TotalSeconds / Stat.ProcessCount).ToString("0.00sec")
            If Stat.MaxRapSecs < Stat.BgwRapTime.TotalSeconds Then Stat.MaxRapSecs = Stat.BgwRapTime.TotalSeconds
            lviMaxRapTime.SubItems(1).Text = Stat.MaxRapSecs.ToString("0.00sec")
            ' The minimum only drops when this cycle was shorter than the stored value, so the
            ' initial MinRapSecs decides what the first shown minimum is.
            If Stat.MinRapSecs > Stat.BgwRapTime.TotalSeconds Then Stat.MinRapSecs = Stat.BgwRapTime.TotalSeconds
            lviMinRapTime.SubItems(1).Text = Stat.MinRapSecs.ToString("0.00sec")
            If Stat.MaxUidCount < Stat.UidCount Then Stat.MaxUidCount = Stat.UidCount
            lviDitectMax.SubItems(1).Text = Stat.MaxUidCount.ToString("#,##0")
            lviUpdateTime.SubItems(1).Text = Stat.BgwRapTime.TotalSeconds.ToString("0.00sec")
            lviRapTime1.SubItems(1).Text = Stat.InventoryRapSecs.ToString("0.00sec")
            lviLastUIDs.SubItems(1).Text = Stat.UidCount.ToString("#,##0")
            ' Select Case True takes the first case whose condition holds. The listing tab shows
            ' the row count of lvTagList, the hold tab shows HoldUidCount, and any other tab shows
            ' dashes.
            Select Case True
                Case tcMain.SelectedTab Is tpListingUIDs
                    lviViewUIDs.SubItems(1).Text = lvTagList.Items.Count.ToString("#,##0")
                Case tcMain.SelectedTab Is tpHoldUIDs
                    lviViewUIDs.SubItems(1).Text = Stat.HoldUidCount.ToString("#,##0")
                Case Else
                    lviViewUIDs.SubItems(1).Text = "----"
            End Select
            lviLastStat.SubItems(1).Text = ASI4API.GetStatusMessage(Stat.LastStatus)
            .EndUpdate()
        End With
        ' In automatic MUX mode, the radio button of the channel GetNextCH would pick next is
        ' pre-checked. GetNextCH only reads state here and does not change m_SelectCH.
        If optMUX_A.Checked Then m_optCH(GetNextCH()).Checked = True
        ' The count label of the channel used in this cycle receives that cycle's UID count.
        If chkMUX_Enable.Checked Then m_lblCNT(m_SelectCH).Text = Stat.UidCount.ToString("#,##0")
    End Sub

    ''' <summary>
    ''' 非同期処理のコールバック
    ''' </summary>
    Private Sub AsyncRunCommand()
        ' While ProcessEnabled holds, another cycle is started. A pending ProcessRestart first
        ' clears the form and the chart. In automatic MUX mode it also sets m_SelectCH to m_MaxCH,
        ' so that GetNextCH wraps around and selects the lowest checked channel.
        If ProcessEnabled Then
            If ProcessRestart Then
                ProcessRestart = False
                Form_Clear()
                ClearAntChart()
                btnStartAntiCollision.Enabled = True
                If chkMUX_Enable.Checked AndAlso optMUX_A.Checked Then
                    m_SelectCH = m_MaxCH
                    UpdateHoldUidCH()
                    gridUID.Update()
                    m_optCH(GetNextCH).Checked = True
                End If
            End If
            ' RunWorkerAsync needs an idle worker; if a cycle is still running, it raises
            ' InvalidOperationException.
            BackgroundWorker1.RunWorkerAsync()
        Else
            ' This is the stop path: the button is reset to "Start" and RF power is switched off.
            btnStartAntiCollision.Text = "Start"
            btnStartAntiCollision.Enabled = True
            AsiRw.SetRFPower(False)
        End If
    End Sub

    ''' <summary>
    ''' 次のチャネルを取得
    ''' </summary>
    ''' <returns>チャネル</returns>
    Private Function GetNextCH() As Integer
        ' Picks the next checked channel in round-robin order, or keeps the current channel in
        ' manual mode. If the upward scan finds nothing, nCh ends at m_MaxCH + 1 and so differs
        ' from nNextCh, which triggers the wrap-around scan from channel 1. Example: m_MaxCH = 4
        ' with channels 1 and 3 checked and current channel 3; channel 4 fails, so the result is
        ' 1. With no channel checked, m_SelectCH is returned unchanged.
        Dim nNextCh As Integer = m_SelectCH
        Dim nCh As Integer

        If optMUX_M.Checked Then
            Return (m_SelectCH)
        End If

        For nCh = nNextCh + 1 To m_MaxCH
            If m_chkCH(nCh).Checked Then
                nNextCh = nCh
                Exit For
            End If
        Next

        If nCh <> nNextCh Then
            For nCh = 1 To m_MaxCH
                If m_chkCH(nCh).Checked Then
                    nNextCh = nCh
                    Exit For
                End If
            Next
        End If

        Return (nNextCh)

    End Function

    ''' <summary>
    ''' この関数はハンドラから呼び出すことや関数ポインタから呼び出すことは出来ません。AsiRw DLL内部でのみコールすることが出来ます
    ''' </summary>
    ''' <param name="PacketType">パケットの種別、問い合わせ応答、自律送信、アラーム…(デバッグ/制御用）IO_UNKNOWN, IO_COMMAND, IO_RESPONSE, IO_REPORT等</param>
    ''' <param name="baPacket">パケットデータ</param>
    ''' <param name="byPacketSize">パケット長</param>
    ''' <param name="Status">アラームがあればここに返ります</param>
    ''' <param name="pTime">時刻情報</param>
    Private Sub PacketHandler(PacketType As ASI4API.PacketType, baPacket() As Byte, byPacketSize As Integer, Status As Integer, pTime As Date)
        ' Only a 15-byte packet whose bytes at index 2 and 3 equal the tested values is used. From
        ' such a packet, eight bytes starting at index 4 become m_TrigUID, read in host byte order
        ' by BitConverter. Clearing m_InventoryMode is what ends the polling wait in
        ' BackgroundWorker1_DoWork.
        If byPacketSize = 15 Then
            If baPacket(2) = &H64 And baPacket(3) = 8 Then
                m_TrigUID = BitConverter.ToInt64(baPacket, 4)
                m_InventoryMode = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs one reader cycle: optional channel switch, optional trigger wait, single-UID inventory,
    ''' then block read or write. Timings and counts go into Stat, and per-UID results go into
    ''' m_BlockStatus and m_BlockMemory. This method reads form controls directly.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim nCh As Integer

        Dim bReadItem As Boolean
        Dim strUid As String

        Dim baData() As Byte = Nothing
        ' The write buffer holds 257 bytes, so Stat.BlockCount * 4 must stay within it. The array
        ' is created fresh on each call, so any byte not filled below is 0.
        Dim baWData(256) As Byte
        Dim baMsg(8) As Byte
        Dim bSend As Boolean = False


        ' In flow mode a switch is wanted only while lblCount1 is blank, or while both count
        ' labels read "0".
        If chkMUX_Enable.Checked Then
            If tsmFlowMode.Checked Then
                bSend = True
                If lblCount1.Text.Trim <> "" Then
                    If Not (lblCount2.Text.Trim = "0" And lblCount1.Text.Trim = "0") Then bSend = False
                End If
            End If

            ' m_SelectedCount counts the cycles spent on the current channel since the last
            ' switch. With numRpt = 3 the switch cycle and the next two stay on the same channel,
            ' and the fourth cycle switches. With numRpt = 1 every cycle switches.
            If m_SelectedCount >= numRpt.Value - 1 Then bSend = True

            If bSend Then
                If optMUX_A.Checked Then
                    m_SelectCH = GetNextCH()
                Else
                    For nCh = 1 To m_MaxCH
                        If m_optCH(nCh).Checked Then
                            m_SelectCH = nCh
                            Exit For
                        End If
                    Next
                End If

                ' RF power is switched off before a new antenna channel is selected; the selection
                ' call used depends on which MUX option is checked.
                AsiRw.SetRFPower(False)
                'ここでチャネルを選ぶ　サイレントモードON

                If optMUX_T4.Checked Then
                    AsiRw.SelectAntenna(m_SelectCH)
                ElseIf optMUX_T16.Checked Then
                    AsiRw.SelectAntenna2(m_SelectCH)
                ElseIf optMUX_IOL2100_T4.Checked Then
                    AsiRw.EXTCTRL_SetCh(m_SelectCH)
                Else
                    AsiRw.SelectAntennaForAMI2010(m_SelectCH)
                End If

                m_SelectedCount = 0
            Else
                m_SelectedCount += 1
            End If
        End If

        ' bSend can only be True when MUX is enabled, so RF power is switched on here only after a
        ' channel change.
        If chkMUX_Enable.Checked Or numWait.Value > 0 Then
            If bSend Then
                AsiRw.SetRFPower(True)
            End If
        End If

        If numWait.Value > 0 Then
            ' numWait is used as a pause in milliseconds.
            System.Threading.Thread.Sleep(CInt(numWait.Value))
        End If

        ' In trigger mode, PacketHandler is installed and mode &H50 is set. The loop then polls up
        ' to 31 times at 5 ms, roughly 155 ms, for m_InventoryMode to become False. After a
        ' trigger arrives there is an extra pause of numWait3. Mode 0 is restored and the handler
        ' removed whether or not a trigger came.
        If chkInventory.Checked Then
            If m_InventoryMode Then
                AsiRw.OnIOPacket = AddressOf PacketHandler
                Stat.BgwStartTime = Now
                Dim intTimeCount As Integer
                m_Mode = &H50
                Stat.LastStatus = AsiRw.SetMode(m_Mode, m_PowerMode)
                For intTimeCount = 0 To 30
                    System.Threading.Thread.Sleep(5)
                    If m_InventoryMode = False Then
                        If numWait3.Value > 0 Then System.Threading.Thread.Sleep(CInt(numWait3.Value))
                        Exit For
                    End If
                Next
                m_Mode = 0
                Stat.LastStatus = AsiRw.SetMode(m_Mode, m_PowerMode)
                AsiRw.OnIOPacket = Nothing
            End If
            ' Without a trigger, the cycle ends with no UIDs and Stat.Uids set to Nothing, and
            ' BgwRapTime is not updated.
            If m_InventoryMode Then
                Stat.BgwEndInventory = Now
                Stat.Uids = Nothing
                Stat.UidCount = 0
                m_TrigUID = 0
                Exit Sub
            End If
        End If

        Dim nLastUid As Int64 = 0

        ' BgwStartTime is set again here, so BgwRapTime covers the cycle from the inventory step
        ' onward and excludes the trigger wait.
        Stat.BgwStartTime = DateTime.Now
        Stat.LastStatus = AsiRw.Inventory(nLastUid, 0)
        Stat.BgwEndInventory = DateTime.Now
        ' A UID counts as found only if the status is 0 and its 16-digit hex form starts with
        ' "E0". Otherwise Uids becomes a zero-length array and the cycle leaves at once, skipping
        ' the closing steps at the end of this method.
        If Stat.LastStatus = 0 AndAlso nLastUid.ToString("X16").StartsWith("E0") Then
            Stat.UidCount = 1
            ReDim Stat.Uids(0)
            Stat.Uids(0) = nLastUid
        Else
            Stat.UidCount = 0
            ReDim Stat.Uids(-1)
            Exit Sub
        End If

        ' AntiChataling is applied only when the level is above 0; it receives the count and the
        ' UID array.
        If Stat.AntiChattalingLevel > 0 Then
            AntiChataling(Stat.UidCount, Stat.Uids)
        End If

        ' For each UID, unless chkEveryRead is checked, a grid row whose column 0 matches the UID
        ' text and whose column 1 reads "NORMAL" causes the read to be skipped. m_BlockStatus then
        ' takes 0 for skipped, 1 for success and 2 for a non-zero status.
        If optRead.Checked Then
            Stat.BgwReadStartTime = Now()
            ' The end time starts equal to the start time, so a pass in which every UID is skipped
            ' reports zero read time.
            Stat.BgwReadEndTime = Stat.BgwReadStartTime
            With Me.gridMemoryBlock
                For nUid = 0 To Stat.UidCount - 1
                    m_BlockStatus(nUid) = 0
                    bReadItem = False
                    strUid = My.Forms.MainForm.UID2Hex(Stat.Uids(nUid))
                    If chkEveryRead.Checked = False Then
                        For intCount = 0 To .Rows.Count - 1
                            If .Rows(intCount).Cells(0).Value.ToString = strUid Then
                                If .Rows(intCount).Cells(1).Value.ToString = "NORMAL" Then
                                    bReadItem = True
                                End If
                                Exit For
                            End If
                        Next
                    End If
                    If Not bReadItem Then
                        Stat.ReadCount += 1
                        ' The read covers BlockCount blocks starting at block 0. The data is
                        ' copied into row nUid of m_BlockMemory at four bytes per block, so
                        ' BlockCount = 8 fills indices 0 to 31.
                        Stat.LastStatus = AsiRw.ReadMultiBlock(0, Stat.BlockCount, baData, Stat.Uids(nUid))
                        If Stat.LastStatus <> 0 Then
                            m_BlockStatus(nUid) = 2
                        Else
                            m_BlockStatus(nUid) = 1
                            For nDatCount = 0 To (Stat.BlockCount * 4) - 1
                                m_BlockMemory(nUid, nDatCount) = baData(nDatCount)
                            Next
                        End If
                        Stat.BgwReadEndTime = Now()
                    End If
                Next
            End With
            Stat.BgwReadEndTime = Now()
        End If
        If optWrite.Checked Then
            Stat.BgwWriteStartTime = Now()
            Stat.BgwWriteEndTime = Stat.BgwWriteStartTime
            With Me.gridMemoryBlock
                For nUid = 0 To Stat.UidCount - 1
                    m_BlockStatus(nUid) = 0
                    bReadItem = False
                    strUid = My.Forms.MainForm.UID2Hex(Stat.Uids(nUid))
                    If chkEveryWrite.Checked = False Then
                        For intCount = 0 To .Rows.Count - 1
                            If .Rows(intCount).Cells(0).Value.ToString = strUid Then
                                If .Rows(intCount).Cells(1).Value.ToString = "NORMAL" Then
                                    bReadItem = True
                                End If
                                Exit For
                            End If
                        Next
                    End If
                    If Not bReadItem Then
                        ' In UID mode, the 16 characters of strUid are parsed two at a time into
                        ' baWData(0) to baWData(7), which fill the first two blocks; any further
                        ' blocks are written as zeros. In the other mode, every block receives the
                        ' same four bytes parsed as hex from txtData01 to txtData04. A value above
                        ' FF makes CByte raise OverflowException, which reaches RunWorkerCompleted
                        ' as e.Error.
                        If optWriteUID.Checked Then
                            For nCount = 0 To 7
                                baWData(nCount) = CByte(Val("&H" & Mid(strUid, (nCount * 2) + 1, 2)))
                            Next
                        Else
                            For nCount = 0 To Stat.BlockCount - 1
                                baWData(nCount * 4 + 0) = CByte(Val("&H" & txtData01.Text))
                                baWData(nCount * 4 + 1) = CByte(Val("&H" & txtData02.Text))
                                baWData(nCount * 4 + 2) = CByte(Val("&H" & txtData03.Text))
                                baWData(nCount * 4 + 3) = CByte(Val("&H" & txtData04.Text))
                            Next
                        End If
                        ' Blocks are written one at a time with four bytes each. The first
                        ' non-zero status ends the loop and leaves that status in LastStatus,
                        ' which marks the UID as 2.
                        For nCount = 0 To Stat.BlockCount - 1
                            baMsg(0) = baWData(nCount * 4 + 0)
                            baMsg(1) = baWData(nCount * 4 + 1)
                            baMsg(2) = baWData(nCount * 4 + 2)
                            baMsg(3) = baWData(nCount * 4 + 3)
                            Stat.LastStatus = AsiRw.WriteSingleBlock(nCount, baMsg, 4, Stat.Uids(nUid))
                            If Stat.LastStatus <> 0 Then Exit For
                        Next
                        If Stat.LastStatus <> 0 Then
                            m_BlockStatus(nUid) = 2
                        Else
                            m_BlockStatus(nUid) = 1
                            ' Verification reads the blocks back. Any byte that differs from what
                            ' was written marks the UID as 3, but m_BlockMemory still receives the
                            ' read-back bytes.
                            If chkVerify.Checked Then
                                Stat.LastStatus = AsiRw.ReadMultiBlock(0, Stat.BlockCount, baData, Stat.Uids(nUid))
                                If Stat.LastStatus <> 0 Then
                                    m_BlockStatus(nUid) = 2
                                Else
                                    bReadItem = True
                                    For nDatCount = 0 To (Stat.BlockCount * 4) - 1
                                        If baWData(nDatCount) <> baData(nDatCount) Then
                                            m_BlockStatus(nUid) = 3
                                        End If
                                        m_BlockMemory(nUid, nDatCount) = baData(nDatCount)
                                    Next
                                End If
                            Else
                                ' Without verification, m_BlockMemory shows the intended bytes
                                ' rather than the tag's actual contents.
                                For nDatCount = 0 To (Stat.BlockCount * 4) - 1
                                    m_BlockMemory(nUid, nDatCount) = baWData(nDatCount)
                                Next
                            End If
                        End If
                        ' WriteCount counts each write attempt, including failed ones.
                        Stat.WriteCount += 1
                        Stat.BgwWriteEndTime = Now()
                    End If
                Next
            End With
        End If
        Stat.BgwRapTime = DateTime.Now - Stat.BgwStartTime
        ' After the numWait2 pause RF power is switched off, except in flow mode.
        If numWait2.Value > 0 Then
            If chkFlowMode.Checked = False Then
                AsiRw.SetRFPower(False)
            End If
            System.Threading.Thread.Sleep(CInt(numWait2.Value))
        End If
        ' A cycle that ends with no UIDs clears the trigger UID and, in trigger mode, rearms the
        ' wait for the next cycle.
        If Stat.UidCount = 0 Then
            m_TrigUID = 0
            If chkInventory.Checked Then m_InventoryMode = True
        End If
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            ' A cycle that failed stops the run and its results are not shown.
            btnStopAntiCollision_Click(sender, e)
            ' After the stop handler, AsyncRunCommand either starts a new cycle or resets the
            ' button and RF power. Which one happens depends on ProcessEnabled as the stop handler
            ' left it.
            AsyncRunCommand()
            ' The message box appears only after that call, and it blocks this handler until it is
            ' dismissed.
            MsgBox(e.Error.Message)
            Return
        End If
        ' Invoke runs UpdateOnCompleted synchronously on the form's thread before this handler
        ' returns.
        Invoke(New SimpleDelegate(AddressOf UpdateOnCompleted))
    End Sub

    Private Sub ClearAntennaSummery()

    End Sub

    Private Sub AntennaSummery(nCh As Integer, nOkCount As Integer, nErrCount As Integer)

    End Sub

    Private Sub SaveAntennaSummery(strPath As String)

    End Sub

End Class
