' Runs one tag-reading cycle at a time on a background worker and shows its timing and counts on a
' chart and a statistics list. AsyncRunCommand optionally resets the form, then starts the worker.
' DoWork picks the multiplexer channel and can wait for a trigger packet, which PacketHandler
' signals by clearing m_InventoryMode and setting m_TrigUID. It then collects UIDs, filters them,
' and reads or writes their memory blocks. Results pass through the shared Stat object and the
' m_BlockStatus and m_BlockMemory arrays; after completion, StatisticsUpdate adds the cycle's lap
' time to the running totals and marks the next channel.
Imports System.Threading
Imports BrightIdeasSoftware
Imports AlnoNex.Asi
Imports ZedGraph

Partial Public Class demoAntiCollision
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the chart. The X axis is the UID count per cycle, the left Y axis is detection time
    ''' in seconds, and the right Y2 axis is how many times each count was seen. The X minimum of
    ''' -0.5 keeps the zero-UID column fully inside the plot.
    ''' </summary>
    Private Sub Init_DetectTimeChart()
        zgPane = zgTimeChart.GraphPane
        With zgPane
            .Margin.Top = 10.0F
            With .Title
                .Text = "ASI4300 Syncronize Level Monitor"
                .IsVisible = False
                With .FontSpec
                    .Family = "Arial"
                    .IsItalic = False
                End With
            End With
            .IsFontsScaled = False
            '----- UID検出数
            With .XAxis
                .Type = AxisType.Linear
                With .Title
                    .Text = "UID検出数"
                    With .FontSpec
                        .Size = 12
                        .FontColor = Color.Black
                        .Family = "MS UI Gothic"
                        .IsBold = False
                        .IsItalic = False
                        .IsDropShadow = False
                    End With
                End With
                With .Scale
                    .IsVisible = True
                    .Min = -0.5
                    .Max = 20
                    .MajorStep = 5
                    .MinorStep = 1
                    With .FontSpec
                        .Size = 12
                        .FontColor = Color.Black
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
                    .IsCrossInside = False
                    .IsCrossOutside = True
                    .IsInside = False
                    .IsOpposite = False
                    .IsOutside = False
                End With
                With .MajorGrid
                    .IsVisible = True
                    .Color = Color.Silver
                    .DashOff = 0
                End With
            End With
            '----- 検出時間（Yaxis)
            With .YAxis
                With .Title
                    .Text = "検出時間 (sec)"
                    With .FontSpec
                        .Size = 12
                        .FontColor = Color.Blue
                        .Family = "MS UI Gothic"
                        .IsBold = False
                        .IsItalic = False
                        .IsDropShadow = False
                    End With
                End With
                With .Scale
                    .Min = 0.0
                    .MaxAuto = True
                    .MajorStep = 0.5
                    .MinorStep = 0.1
                    .Format = "0.0"
                    With .FontSpec
                        .Size = 12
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
                    .IsCrossInside = False
                    .IsCrossOutside = True
                    .IsInside = False
                    .IsOpposite = False
                    .IsOutside = False
                End With
                With .MajorGrid
                    .IsVisible = True
                    .Color = Color.Silver
                    .DashOff = 0
                End With
                With .MinorGrid
                    .IsVisible = True
                    .Color = Color.Gainsboro
                    .DashOff = 0
                End With

            End With
            '----- 呼び出し回数
            With .Y2Axis
                .IsVisible = True
                With .Title
                    .Text = "検出回数"
                    With .FontSpec
                        .Size = 12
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
                    .MajorStep = 100
                    .MinorStepAuto = True
                    With .FontSpec
                        .Size = 12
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
                    .Size = 3.0F
                End With
                With .MinorTic
                    .Size = 0
                End With
                With .MajorGrid
                    .IsVisible = False
                End With
            End With
            ' Average times are drawn as unconnected circles, because the line is hidden, and they
            ' sit on top of the error bars that span the time range for each UID count.
            zgAvgTime = .AddCurve("Average Time", avgTimeList, Color.Blue, SymbolType.Circle)
            With zgAvgTime
                With .Line
                    .IsVisible = False
                    .Width = 1.0
                End With
                With .Symbol
                    .Fill = New Fill(Color.White)
                    .Size = 6.0
                    .IsVisible = True
                End With
                .Label.IsVisible = False
            End With
            zgErrTime = .AddErrorBar("Time Range", errTimeList, Color.Blue)
            With zgErrTime
                With .Bar
                    .IsVisible = True
                    .PenWidth = 1.0
                    With .Symbol
                        .Type = SymbolType.HDash
                        .Border.Width = 1.0
                        .Size = 6.0
                        .IsVisible = True
                        .IsAntiAlias = True
                    End With
                End With
                .Label.IsVisible = False
            End With
            ' The count curve is a forward-step line with a translucent green fill and zero line
            ' width, so it reads as a filled histogram. It is plotted against the Y2 axis.
            zgGetCount = .AddCurve("検出回数", getCountList, Color.FromArgb(0), SymbolType.None)
            With zgGetCount
                With .Line
                    .StepType = StepType.ForwardStep
                    .Fill = New Fill(Color.FromArgb(64, Color.FromArgb(0, 255, 0)))
                    .Width = 0.0
                    .DashOn = 0.0
                End With
                .Label.IsVisible = False
                .IsY2Axis = True
            End With

            ' The highlight band's X position and width are in X-scale units, and Y is a fraction
            ' of the chart with a height of 1, so it covers the full chart height. At width 1, a
            ' band placed at n - 0.5 covers exactly the column for n UIDs.
            SelectBox = New BoxObj(-0.5, 0, 1, 1, Color.Empty, Color.FromArgb(80, 255, 255, 0))
            With SelectBox
                With .Location
                    .CoordinateFrame = CoordType.XScaleYChartFraction
                    .AlignH = AlignH.Left
                    .AlignV = AlignV.Top
                End With
                ' Placed behind the grid so the yellow band tints the column without hiding grid
                ' lines or data points.
                .ZOrder = ZOrder.F_BehindGrid
            End With
            .GraphObjList.Add(SelectBox)
        End With
        ' Needed after setting MaxAuto on both Y axes, so the scales are recalculated before the
        ' first draw.
        zgTimeChart.AxisChange()
    End Sub
    '-----
    Private Sub lvTimeOfUids_SelectionChanged(sender As Object, e As EventArgs) Handles lvTimeOfUids.SelectionChanged
        Dim SelectItem As OLVListItem
        ' SelectedItem is Nothing when the selection is cleared. In that case the band stays where
        ' it was, and only the redraw below runs.
        SelectItem = lvTimeOfUids.SelectedItem
        If SelectItem IsNot Nothing Then
            Dim timeStat As TimeStat
            timeStat = SelectItem.RowObject
            ' Centres the one-unit band on the row's UID count. A row with UIDs = 3 gives X = 2.5,
            ' so the band spans 2.5 to 3.5.
            SelectBox.Location.X = timeStat.UIDs - 0.5F
        End If
        zgTimeChart.Refresh()
    End Sub
    '-----
    Private Function TimeSpanFormat(tmspan As TimeSpan) As String
        ' Days are folded into the hours. 25 hours shows as 25:00:00.
        Return (tmspan.Days * 24 + tmspan.Hours).ToString("00") & ":" & tmspan.Minutes.ToString("00") & ":" & tmspan.Seconds.ToString("00")
    End Function
    '-----
    Private Sub StatisticsUpdate(Incliments As Integer)
        Dim StrMemo As String = ""
        ' SaveTime keeps the previous LastTime before it is overwritten, so the gap between the
        ' last two updates can still be worked out.
        Stat.SaveTime = Stat.LastTime
        Stat.LastTime = Now()
        ' Incliments lets the caller add more than one processed cycle per call. The average lap
        ' time below divides by this running count.
        Stat.ProcessCount = Stat.ProcessCount + Incliments
        lvStatistics.BeginUpdate()
        '----- ProcessStartTime
        lviStartDate.SubItems(1).Text = Stat.StartTime.ToString("yyyy.MM.dd")
        lviStartTime.SubItems(1).Text = Stat.StartTime.ToString("HH:mm:ss")
        '----- LastProcesstime
        lviLastDate.SubItems(1).Text = Stat.LastTime.ToString("yyyy.MM.dd")
        lviLastTime.SubItems(1).Text = Stat.LastTime.ToString("HH:mm:ss")
        '----- UpdateTimes
        lviUpdateTimes.SubItems(1).Text = Stat.ProcessCount.ToString("#,##0")
        '----- Process Time
        lviProcessTime.SubItems(1).Text = TimeSpanFormat(Stat.LastTime - Stat.StartTime)
        ' SumRapTime builds up each cycle's BgwRapTime, which DoWork sets. The average is that sum
        ' divided by ProcessCount; for example, 12 s over 40 cycles shows 0.30sec.
        Stat.SumRapTime += Stat.BgwRapTime
        lviSumRapTime.SubItems(1).Text = TimeSpanFormat(Stat.SumRapTime)
        lviAvgRapTime.SubItems(1).Text = (Stat.SumRapTime.TotalSeconds / Stat.ProcessCount).ToString("0.00sec")
        If Stat.MaxRapSecs < Stat.BgwRapTime.TotalSeconds Then Stat.MaxRapSecs = Stat.BgwRapTime.TotalSeconds
        lviMaxRapTime.SubItems(1).Text = Stat.MaxRapSecs.ToString("0.00sec")
        ' The minimum can only move down, so MinRapSecs must start above any real lap time for the
        ' first cycle to register.
        If Stat.MinRapSecs > Stat.BgwRapTime.TotalSeconds Then Stat.MinRapSecs = Stat.BgwRapTime.TotalSeconds
        lviMinRapTime.SubItems(1).Text = Stat.MinRapSecs.ToString("0.00sec")
        '----- Detect UID
        If Stat.MaxUidCount < Stat.UidCount Then Stat.MaxUidCount = Stat.UidCount
        lviDitectMax.SubItems(1).Text = Stat.MaxUidCount.ToString("#,##0")
        lviUpdateTime.SubItems(1).Text = Stat.BgwRapTime.TotalSeconds.ToString("0.00sec")
        lviRapTime1.SubItems(1).Text = Stat.InventoryRapSecs.ToString("0.00sec")
        lviRapTime2.SubItems(1).Text = Stat.GetUidsRapSecs.ToString("0.00sec")
        lviRapTime3.SubItems(1).Text = Stat.AntiChatalingRapSecs.ToString("0.00sec")
        lviLastUIDs.SubItems(1).Text = Stat.UidCount.ToString("#,##0")
        ' Select Case True runs the first branch whose condition holds, so the shown UID count
        ' depends on which tab is open.
        Select Case True
            Case tcMain.SelectedTab Is tpListingUIDs
                StrMemo = lvTagList.Items.Count.ToString("#,##0")
            Case tcMain.SelectedTab Is tpHoldUIDs
                StrMemo = Stat.HoldUidCount.ToString("#,##0")
            Case Else
                StrMemo = "----"
        End Select
        lviViewUIDs.SubItems(1).Text = StrMemo
        lviLastStat.SubItems(1).Text = ASI4API.GetStatusMessage(Stat.LastStatus, 0)
        lvStatistics.EndUpdate()
        '----- マルチアンテナの場合の次のchannel計算
        If optMUX_A.Checked Then m_optCH(GetNextCH).Checked = True
        '----- 選択基板内のUid数表示
        If chkMUX_Enable.Checked Then
            ' m_SelectCH is still the channel just read at this point, so the count is written to
            ' that channel's label.
            m_lblCNT(m_SelectCH).Text = Stat.UidCount.ToString("#,##0")
        End If
    End Sub
    '-----
    Private Sub AsyncRunCommand()
        If ProcessEnabled Then
            ' A restart clears the form and the antenna chart before the first cycle. The reset is
            ' done once, because the flag is cleared immediately.
            If ProcessRestart Then
                ProcessRestart = False
                Form_Clear()
                Call ClearAntChart()
                btnStartAntiCollision.Enabled = True
                If chkMUX_Enable.Checked Then
                    If optMUX_A.Checked Then
                        ' Setting the current channel to the highest one makes GetNextCH wrap
                        ' around to the lowest checked channel. With m_MaxCH = 4 and channels 2
                        ' and 3 checked, it returns 2.
                        m_SelectCH = m_MaxCH
                        Call UpdateHoldUidCH()
                        gridUID.Update()
                        m_optCH(GetNextCH).Checked = True
                    End If
                End If
            End If
            ' Starts DoWork on a worker thread. BackgroundWorker throws if a previous cycle is
            ' still running, so this must only be called after the previous cycle has completed.
            BackgroundWorker1.RunWorkerAsync()
        Else
            ' When processing is disabled, no new cycle starts: the start button is restored and
            ' RF power is turned off.
            btnStartAntiCollision.Text = "Start"
            btnStartAntiCollision.Enabled = True
            AsiRw.SetRFPower(False, 0)
        End If
    End Sub
    '-----
    Private Function GetNextCH() As Integer
        Dim WkCH As Integer
        Dim idx As Integer

        WkCH = m_SelectCH
        ' In manual mode the channel never advances, and the current one is returned as is.
        If optMUX_M.Checked Then
            GetNextCH = m_SelectCH
        Else
            ' Searches upward from the channel after the current one. If a checked channel is
            ' found, Exit For leaves idx equal to WkCH.
            For idx = WkCH + 1 To m_MaxCH
                If m_chkCH(idx).Checked Then
                    WkCH = idx
                    Exit For
                End If
            Next

            ' If the upward search found nothing, idx ends at m_MaxCH + 1 and differs from WkCH,
            ' so the search restarts from channel 1. With m_MaxCH = 4, current 4 and channels 1
            ' and 4 checked, the result is 1. If nothing is checked at all, the current channel is
            ' returned.
            If idx <> WkCH Then
                For idx = 1 To m_MaxCH
                    If m_chkCH(idx).Checked Then
                        WkCH = idx
                        Exit For
                    End If
                Next
            End If
            GetNextCH = WkCH
        End If
    End Function
    '-----
    Private Sub PacketHandler(PacketType As ASI4API.PacketType, ByVal baPacket() As Byte, ByVal byPacketSize As Integer, ByVal Status As Integer, pTime As Date)
        ' Only a 15-byte packet with these two header byte values counts as a trigger. Its eight
        ' bytes from offset 4 become m_TrigUID, and clearing m_InventoryMode ends DoWork's wait
        ' loop.
        If byPacketSize = 15 AndAlso (baPacket(2) = 100 And baPacket(3) = &H8) Then
            m_TrigUID = BitConverter.ToInt64(baPacket, 4)
            m_InventoryMode = False
        End If
    End Sub
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim uidCount As Byte = False
        Dim idx As Integer
        Dim idx2 As Integer
        Dim detectFlag As Boolean
        Dim HexUid As String
        Dim readMemory() As Byte = Nothing
        Dim writeMemory(256) As Byte
        Dim writeWork(8) As Byte
        Dim uids2() As Long
        Dim Skip As Boolean = False
        Dim linit As Byte
        Dim addr As Byte = Val(MainForm.cmbUnitAddress.Text)


        ' Decides whether this cycle switches channel. In flow mode it switches unless the count
        ' labels show tags, meaning a non-empty first label and the two labels not both "0".
        If chkMUX_Enable.Checked Then
            If tsmFlowMode.Checked Then
                Skip = True
                If lblCount1.Text.Trim <> "" Then
                    If Not (lblCount2.Text.Trim = "0" And lblCount1.Text.Trim = "0") Then
                        Skip = False
                    End If
                End If
            End If
            ' Forces a switch after a fixed number of cycles on one channel. With numRpt = 3, the
            ' counter goes 0, 1, 2 and switches at 2, so each channel gets three cycles.
            If m_SelectedCount >= (numRpt.Value - 1) Then Skip = True
            If Skip Then
                If optMUX_A.Checked Then
                    m_SelectCH = GetNextCH()
                Else
                    For idx = 1 To m_MaxCH
                        If m_optCH(idx).Checked Then
                            m_SelectCH = idx
                            Exit For
                        End If
                    Next
                End If
                ' RF power is turned off before the antenna is changed. The T4 option uses
                ' SelectAntenna, and the other multiplexer type uses SelectAntenna2.
                AsiRw.SetRFPower(False, 0)
                If optMUX_T4.Checked Then
                    AsiRw.SelectAntenna(m_SelectCH)
                Else
                    AsiRw.SelectAntenna2(m_SelectCH)
                End If
                m_SelectedCount = 0
            Else
                m_SelectedCount += 1
            End If
        End If
        ' Skip is only set inside the multiplexer branch, so RF power is turned back on only right
        ' after a channel switch. The optional numWait delay that follows is in milliseconds.
        If (chkMUX_Enable.Checked Or numWait.Value > 0) And Skip Then
            AsiRw.SetRFPower(True, 0)
        End If
        If numWait.Value > 0 Then Thread.Sleep(numWait.Value)
        If chkInventory.Checked Then
            If m_InventoryMode Then
                ' The handler is attached before INVENTORY is set and detached after
                ' COMMAND, so trigger packets are caught only inside this window.
                AsiRw.OnIOPacket = AddressOf PacketHandler
                Stat.BgwStartTime = Now
                m_Mode = ASI4API.ModeType.INVENTORY
                Stat.LastStatus = AsiRw.SetMode(m_Mode, m_PowerMode, 0, &HFFFFUS, 0, 0, False)
                ' Polls every 5 ms, up to 31 times (about 155 ms), for PacketHandler to clear
                ' m_InventoryMode. Once a trigger arrives, the optional numWait3 delay runs before
                ' leaving the loop.
                For idx = 0 To 30
                    Thread.Sleep(5)
                    If m_InventoryMode Then
                    Else
                        If numWait3.Value > 0 Then
                            Thread.Sleep(numWait3.Value)
                        End If
                        Exit For
                    End If
                Next
                m_Mode = ASI4API.ModeType.COMMAND
                Stat.LastStatus = AsiRw.SetMode(m_Mode, m_PowerMode, 0, &HFFFFUS, 0, 0, False)
                AsiRw.OnIOPacket = Nothing
            End If


            ' If no trigger arrived, the cycle ends with zero UIDs. This return skips the RF
            ' power-off, the numWait2 delay and the lap-time update at the end.
            If m_InventoryMode Then
                Stat.BgwEndInventory2 = Now
                Stat.Uids = Nothing
                Stat.UidCount = 0
                m_TrigUID = 0
                Return
            End If

        End If
        If chkLinit.Checked Then
            linit = numReadCapa.Value
        Else
            linit = 0
        End If
        ' The start time is set again here, so the lap time covers only the inventory and what
        ' follows it, not the trigger wait.
        Stat.BgwStartTime = Now
        Stat.LastStatus = AsiRw.Inventory2(uidCount, addr, linit)
        Stat.UidCount = uidCount
        Stat.BgwEndInventory2 = Now
        Stat.Uids = Nothing
        Stat.NrmCount = 0
        Stat.ErrCount = 0
        ' UIDs are fetched only when the inventory succeeded and found tags. If nothing was found
        ' in limit mode, RF power is turned off straight away.
        If Stat.LastStatus = 0 And uidCount > 0 Then
            Stat.LastStatus = AsiRw.GetUIDs(0, uidCount, Stat.Uids, 0)

        Else
            If chkLinit.Checked Then
                AsiRw.SetRFPower(False, 0)

            End If
        End If
        Stat.BgwEndGetUids = Now
        ' Any failure from inventory or UID fetch sets the cycle to zero UIDs and ends it before
        ' filtering, reads or writes.
        If Stat.LastStatus <> 0 Then
            Stat.UidCount = 0
            Return
        End If
        ' Both options use the same mask test below, so turning on only trigger filtering still
        ' drops UIDs that fail the mask.
        If chkRejectErrUID.Checked Or ((chkTrigUID.Checked) And (m_TrigUID <> 0)) Then

            If Stat.UidCount > 0 Then
                ReDim uids2(Stat.UidCount - 1)
                idx2 = 0
                For idx = 0 To Stat.UidCount - 1

                    ' Keeps a UID only if its top three bits are all set, and drops the trigger
                    ' UID when trigger filtering is on. The kept UIDs are packed to the front of
                    ' uids2.
                    If (Stat.Uids(idx) And &HE000000000000000L) = &HE000000000000000L Then
                        If (Not (chkTrigUID.Checked)) Or (Not (m_TrigUID = Stat.Uids(idx))) Then
                            uids2(idx2) = Stat.Uids(idx)
                            idx2 += 1
                        End If

                    End If
                Next
                ' The array is rebuilt only when something was dropped. If every UID was dropped,
                ' ReDim with -1 leaves an empty array and a count of zero.
                If idx2 <> Stat.UidCount Then
                    Stat.UidCount = idx2
                    Stat.Uids = Nothing
                    ReDim Stat.Uids(Stat.UidCount - 1)

                    For idx = 0 To Stat.UidCount - 1
                        Stat.Uids(idx) = uids2(idx)
                    Next
                End If
                uids2 = Nothing
            End If
        End If
        If Stat.AntiChattalingLevel > 0 Then
            AntiChataling(Stat.UidCount, Stat.Uids)
        End If
        If optRead.Checked Then
            Stat.BgwReadStartTime = Now()
            Stat.BgwReadEndTime = Stat.BgwReadStartTime
            ' The grid is searched by hex UID in column 0. The first matching row decides, and a
            ' "NORMAL" status in column 1 skips that tag unless every-read is checked.
            With gridMemoryBlock
                For idx = 0 To Stat.UidCount - 1
                    ' Per-tag status codes set here are 0 before an attempt, 1 after success, 2
                    ' after failure, and 3 after a verify mismatch in the write path.
                    m_BlockStatus(idx) = 0
                    detectFlag = False
                    HexUid = MainForm.UID2Hex(Stat.Uids(idx))
                    If chkEveryRead.Checked Then

                    Else
                        For idx2 = 0 To .Rows.Count - 1
                            If .Rows(idx2).Cells(0).Value.ToString = HexUid Then
                                If .Rows(idx2).Cells(1).Value.ToString = "NORMAL" Then
                                    detectFlag = True
                                Else
                                End If
                                Exit For
                            End If
                        Next
                    End If
                    If detectFlag Then
                    Else
                        Stat.ReadCount += 1
                        ' Each block is 4 bytes, so BlockCount blocks fill BlockCount * 4 bytes of
                        ' the tag's row in m_BlockMemory. For example, 8 blocks give 32 bytes.
                        Stat.LastStatus = AsiRw.ReadMultiBlock(0, Stat.BlockCount, readMemory, Stat.Uids(idx), 0, 0)
                        If Stat.LastStatus = 0 Then
                            m_BlockStatus(idx) = 1
                            For idx2 = 0 To (Stat.BlockCount * 4) - 1
                                m_BlockMemory(idx, idx2) = readMemory(idx2)
                            Next
                        Else
                            m_BlockStatus(idx) = 2
                        End If
                        Stat.BgwReadEndTime = Now
                    End If
                Next
            End With
            Stat.BgwReadEndTime = Now()
        End If
        If optWrite.Checked Then
            Stat.BgwWriteStartTime = Now()
            ' The end time starts equal to the start time, so a cycle where every tag is skipped
            ' records a write time of zero.
            Stat.BgwWriteEndTime = Stat.BgwWriteStartTime
            With gridMemoryBlock
                For idx = 0 To Stat.UidCount - 1
                    m_BlockStatus(idx) = 0
                    detectFlag = False
                    HexUid = MainForm.UID2Hex(Stat.Uids(idx))
                    If chkEveryWrite.Checked Then

                    Else
                        For idx2 = 0 To .Rows.Count - 1
                            If .Rows(idx2).Cells(0).Value.ToString = HexUid Then
                                If .Rows(idx2).Cells(1).Value.ToString = "NORMAL" Then
                                    detectFlag = True
                                Else
                                End If
                                Exit For
                            End If
                        Next

                    End If
                    If detectFlag Then
                    Else
                        If optWriteUID.Checked Then
                            For idx2 = 0 To 7
                                ' Each byte comes from two hex characters of the UID string, using
                                ' Mid's 1-based position. idx2 = 0 takes characters 1–2 and idx2 =
                                ' 7 takes characters 15–16.
                                writeMemory(idx2) = Val("&H" & Mid(HexUid, idx2 * 2 + 1, 2))
                            Next
                        Else
                            For idx2 = 0 To Stat.BlockCount - 1
                                ' In data mode, every block gets the same four bytes taken from
                                ' the four hex text boxes.
                                writeMemory(idx2 * 4 + 0) = Val("&H" & txtData01.Text)
                                writeMemory(idx2 * 4 + 1) = Val("&H" & txtData02.Text)
                                writeMemory(idx2 * 4 + 2) = Val("&H" & txtData03.Text)
                                writeMemory(idx2 * 4 + 3) = Val("&H" & txtData04.Text)
                            Next
                        End If
                        ' Blocks are written one at a time with their block number. The first
                        ' failing status stops the loop, so later blocks are not written for that
                        ' tag.
                        For idx2 = 0 To Stat.BlockCount - 1
                            writeWork(0) = writeMemory(idx2 * 4 + 0)
                            writeWork(1) = writeMemory(idx2 * 4 + 1)
                            writeWork(2) = writeMemory(idx2 * 4 + 2)
                            writeWork(3) = writeMemory(idx2 * 4 + 3)
                            Stat.LastStatus = AsiRw.WriteSingleBlock(idx2, writeWork, 4, Stat.Uids(idx), 0, 0)
                            If Stat.LastStatus <> 0 Then
                                Exit For
                            End If
                        Next
                        If Stat.LastStatus <> 0 Then
                            m_BlockStatus(idx) = 2
                        Else
                            m_BlockStatus(idx) = 1

                            ' The verify step reads all blocks back and marks the tag 3 if any
                            ' byte differs, and it stores the bytes read back. Without verify, the
                            ' stored bytes are the ones that were sent.
                            If chkVerify.Checked Then
                                Stat.LastStatus = AsiRw.ReadMultiBlock(0, Stat.BlockCount, readMemory, Stat.Uids(idx), 0, 0)

                                If Stat.LastStatus <> 0 Then
                                    m_BlockStatus(idx) = 2

                                Else
                                    detectFlag = True

                                    For idx2 = 0 To (Stat.BlockCount * 4) - 1
                                        If writeMemory(idx2) <> readMemory(idx2) Then
                                            m_BlockStatus(idx) = 3
                                        End If
                                        m_BlockMemory(idx, idx2) = readMemory(idx2)
                                    Next
                                End If
                            Else
                                For idx2 = 0 To (Stat.BlockCount * 4) - 1

                                    m_BlockMemory(idx, idx2) = writeMemory(idx2)
                                Next
                            End If

                        End If

                        ' Counts every tag a write was attempted on, whether it succeeded or
                        ' failed.
                        Stat.WriteCount += 1
                        Stat.BgwWriteEndTime = Now
                    End If
                Next
            End With
        End If
        Stat.BgwEndAntiChataling = Now()
        ' This lap time feeds StatisticsUpdate's sum, average, minimum and maximum.
        Stat.BgwRapTime = Stat.BgwEndAntiChataling - Stat.BgwStartTime
        ' RF power is turned off unless flow or limit mode keeps it on. Limit mode keeps it on
        ' only when continue is checked and tags were still found in this cycle.
        If Not (chkFlowMode.Checked Or chkLinit.Checked) Or
            (chkLinit.Checked And Not (chkLinitContinue.Checked)) Or
            (chkLinit.Checked And chkLinitContinue.Checked And Stat.UidCount = 0) Then
            AsiRw.SetRFPower(False, 0)

        End If


        If numWait2.Value > 0 Then Thread.Sleep(numWait2.Value)

        ' After an empty cycle, the old trigger UID is cleared and the wait for a new trigger is
        ' rearmed for the next cycle.
        If Stat.UidCount = 0 Then
            m_TrigUID = 0
            If chkInventory.Checked Then
                m_InventoryMode = True
            End If
        End If

    End Sub
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As System.Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            ' A cycle that failed stops the run and its results are not shown.
            btnStopAntiCollision_Click(sender, e)
            AsyncRunCommand()
            ' The message box comes last, so the stop handler and the follow-up command run before
            ' the modal dialog blocks the UI thread.
            MsgBox(e.Error.Message)
            Return
        End If
        ' Results are handed to the UI only for cycles that ended without an exception.
        UpdateOnCompleted()

    End Sub
    Private Sub ClearAntennaSummery()

    End Sub
    Private Sub AntennaSummery(nCh As Integer, nOkCount As Integer, nErrCount As Integer)


    End Sub
    Private Sub SaveAntennaSummery(strPath As String)
    End Sub

End Class
