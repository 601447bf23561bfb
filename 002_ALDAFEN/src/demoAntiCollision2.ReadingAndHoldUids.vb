' Runs a repeating tag-reading cycle on a background worker and shows the results in this form.
' AsyncRunCommand starts BackgroundWorker1 while ProcessEnabled is set. DoWork picks the antenna
' channel, may wait in inventory mode for a trigger packet, reads UIDs, filters and smooths them,
' and leaves UIDs, counts, status and timings in Stat. The completion handler runs
' UpdateOnCompleted on the form's thread. UpdateHoldUids merges Stat.Uids into gridUID, which
' ClearHoldUids lays out, and StatisticsUpdate shows Stat in lvStatistics. Stat, m_SelectCH,
' m_SelectedCount, m_TrigUID and m_InventoryMode are shared between the worker and the form.
Imports System.ComponentModel
Imports System.Threading
Imports AlnoNex.Asi

Partial Public Class demoAntiCollision2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds Incliments to the cycle count and refreshes every statistics row from Stat inside one
    ''' BeginUpdate/EndUpdate pair. Running sums and extremes are kept in Stat itself, so each call
    ''' folds the latest BgwRapTime into them once.
    ''' </summary>
    Private Sub StatisticsUpdate(ByVal Incliments As Integer)
        ' SaveTime keeps the previous LastTime before it is overwritten with the current time.
        Stat.SaveTime = Stat.LastTime
        Stat.LastTime = Now
        Stat.ProcessCount += Incliments

        With lvStatistics
            Dim UidString As String = ""

            .BeginUpdate()
            lviStartDate.SubItems(1).Text = Stat.StartTime.ToString("yyyy.MM.dd")
            lviStartTime.SubItems(1).Text = Stat.StartTime.ToString("HH:mm:ss")
            lviLastDate.SubItems(1).Text = Stat.LastTime.ToString("yyyy.MM.dd")
            lviLastTime.SubItems(1).Text = Stat.LastTime.ToString("HH:mm:ss")
            lviUpdateTimes.SubItems(1).Text = Stat.ProcessCount.ToString("#,##0")
            lviProcessTime.SubItems(1).Text = TimeSpanFormat(Stat.LastTime - Stat.StartTime)

            ' BgwRapTime is only assigned at the end of DoWork's full path, so after a cycle that
            ' left early it still holds an earlier cycle's value.
            Stat.SumRapTime += Stat.BgwRapTime
            lviSumRapTime.SubItems(1).Text = TimeSpanFormat(Stat.SumRapTime)
            ' The average is the summed cycle time over the cycle count, e.g. 3.0 s over 4 cycles
            ' shows "0.75sec". A ProcessCount of zero gives a floating-point division by zero,
            ' which produces no exception here.
            lviAvgRapTime.SubItems(1).Text = (Stat.SumRapTime.TotalSeconds / Stat.ProcessCount).ToString("0.00sec")

            If Stat.MaxRapSecs < Stat.BgwRapTime.TotalSeconds Then
                Stat.MaxRapSecs = Stat.BgwRapTime.TotalSeconds
            End If
            lviMaxRapTime.SubItems(1).Text = Stat.MaxRapSecs.ToString("0.00sec")
            ' The minimum only moves down when a cycle is shorter, so whatever MinRapSecs starts
            ' at is the highest minimum that can be shown.
            If Stat.MinRapSecs > Stat.BgwRapTime.TotalSeconds Then
                Stat.MinRapSecs = Stat.BgwRapTime.TotalSeconds
            End If
            lviMinRapTime.SubItems(1).Text = Stat.MinRapSecs.ToString("0.00sec")

            If Stat.MaxUidCount < Stat.UidCount Then
                Stat.MaxUidCount = Stat.UidCount
            End If
            lviDitectMax.SubItems(1).Text = Stat.MaxUidCount.ToString("#,##0")

            lviUpdateTime.SubItems(1).Text = Stat.BgwRapTime.TotalSeconds.ToString("0.00sec")
            lviRapTime1.SubItems(1).Text = Stat.InventoryRapSecs.ToString("0.00sec")
            lviRapTime2.SubItems(1).Text = Stat.GetUidsRapSecs.ToString("0.00sec")
            lviRapTime3.SubItems(1).Text = Stat.AntiChatalingRapSecs.ToString("0.00sec")
            lviLastUIDs.SubItems(1).Text = Stat.UidCount.ToString("#,##0")
            UidString = Stat.HoldUidCount.ToString("#,##0")
            lviViewUIDs.SubItems(1).Text = UidString
            lviLastStat.SubItems(1).Text = ASI4API.GetStatusMessage(Stat.LastStatus, 0)
            .EndUpdate()

            ' In automatic multiplexer mode the radio button moves to the channel GetNextCH will
            ' pick, so the next selected channel is visible before the next cycle starts.
            If optMUX_A.Checked Then
                m_optCH(GetNextCH()).Checked = True
            End If

            ' Only the label of the channel just read is updated, using this cycle's raw count.
            If chkMUX_Enable.Checked Then
                m_lblCNT(m_SelectCH).Text = Stat.UidCount.ToString("#,##0")
            End If
        End With
    End Sub

    ''' <summary>
    ''' Starts one worker cycle, or ends the run when ProcessEnabled is off.
    ''' BackgroundWorker.RunWorkerAsync throws while the worker is still busy, so this must only be
    ''' called once the previous cycle has completed.
    ''' </summary>
    Private Sub AsyncRunCommand()
        If ProcessEnabled Then
            If ProcessRestart Then
                ProcessRestart = False
                Form_Clear()
                If chkMUX_Enable.Checked Then
                    If optMUX_A.Checked Then
                        ' Setting the channel to m_MaxCH makes GetNextCH's forward search empty,
                        ' so it wraps to the lowest checked channel. The run then starts from
                        ' there.
                        m_SelectCH = m_MaxCH
                        UpdateHoldUidCH()
                        gridUID.Update()
                        m_optCH(GetNextCH()).Checked = True
                    End If
                End If
            End If
            BackgroundWorker1.RunWorkerAsync()
        Else
            btnStartAntiCollision.Text = "Start"
            btnStartAntiCollision.Enabled = True
            ' When the run stops, RF power is switched off and the button is re-enabled for the
            ' next start.
            AsiRw.SetRFPower(False, 0)
        End If
    End Sub

    ''' <summary>
    ''' Returns the next checked channel after m_SelectCH, wrapping to the lowest. The m_chkCH boxes
    ''' are indexed from 1 to m_MaxCH. Example with m_MaxCH 4 and channels 1 and 4 checked: from 2
    ''' it returns 4, and from 4 it returns 1. If no channel is checked it returns m_SelectCH
    ''' unchanged. In manual mode it always returns m_SelectCH.
    ''' </summary>
    Private Function GetNextCH() As Integer
        Dim nCH As Integer = m_SelectCH
        Dim i As Integer

        If optMUX_M.Checked Then
            GetNextCH = m_SelectCH
        Else
            For i = nCH + 1 To m_MaxCH
                If m_chkCH(i).Checked Then
                    nCH = i
                    Exit For
                End If
            Next i
            ' After a hit the loop exits with i equal to nCH. Without a hit i ends one past its
            ' last value, which can never equal the unchanged nCH, so only a failed forward search
            ' reaches the wrap-around search.
            If i <> nCH Then
                For i = 1 To m_MaxCH
                    If m_chkCH(i).Checked Then
                        nCH = i
                        Exit For
                    End If
                Next i
            End If
            GetNextCH = nCH
        End If
    End Function

    ''' <summary>
    ''' Receives packets while DoWork has the reader in INVENTORY mode. A 15-byte packet with 100
    ''' and 8 in bytes 2 and 3 carries a UID in bytes 4 to 11, read in the machine's byte order.
    ''' Storing it and clearing m_InventoryMode ends DoWork's polling loop early.
    ''' </summary>
    Private Sub PacketHandler(ByVal PacketType As ASI4API.PacketType, ByVal baPacket() As Byte, ByVal byPacketSize As Integer, ByVal Status As Integer, ByVal pTime As Date)
        If byPacketSize = 15 AndAlso (baPacket(2) = 100 And baPacket(3) = 8) Then
            m_TrigUID = BitConverter.ToInt64(baPacket, 4)
            m_InventoryMode = False
        End If
    End Sub

    ''' <summary>
    ''' One reading cycle, run on the worker thread. Every path that ends early leaves BgwRapTime
    ''' and BgwEndAntiChataling from the previous full cycle.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim RxBuff(256) As Byte
        Dim RxInfo(8) As Byte

        Dim fMUX_switch As Boolean = False

        Dim Count As Byte = 0
        Dim nLoop As Integer
        Dim uids() As Long
        Dim i As Integer

        ' With the multiplexer on, the channel changes when the repeat counter reaches numRpt - 1.
        ' In flow mode it also changes when no count has been shown yet or when the last two
        ' counts were both "0". Example with numRpt 3: the counter goes 0, 1, 2, and the cycle
        ' that finds 2 switches and resets it, so each channel gets three reads.
        If chkMUX_Enable.Checked Then
            If tsmFlowMode.Checked Then
                fMUX_switch = True
                ' lblCount1 and lblCount2 are the two newest entries of the count history that
                ' UpdateHoldUids shifts at the end of each update.
                If lblCount1.Text.Trim <> "" AndAlso Not (lblCount2.Text.Trim = "0" And lblCount1.Text.Trim = "0") Then
                    fMUX_switch = False
                End If
            End If
            If m_SelectedCount >= numRpt.Value - 1 Then fMUX_switch = True
            If fMUX_switch Then
                If optMUX_A.Checked Then
                    m_SelectCH = GetNextCH()
                Else
                    For i = 1 To m_MaxCH
                        If m_optCH(i).Checked Then
                            m_SelectCH = i
                            Exit For
                        End If
                    Next i
                End If

                ' RF is switched off before the antenna changes and switched on again further
                ' down, because the multiplexer is enabled on this path.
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

        ' A non-zero numWait also turns RF on, and then gives it that many milliseconds before
        ' reading.
        If chkMUX_Enable.Checked Or numWait.Value > 0 Then
            AsiRw.SetRFPower(True, 0)
        End If
        If numWait.Value > 0 Then Thread.Sleep(CInt(numWait.Value))

        ' In inventory (trigger) mode the reader is put in INVENTORY mode and polled up to 31
        ' times at 5 ms intervals for PacketHandler to clear m_InventoryMode. The reader is then
        ' returned to COMMAND mode whether or not a packet arrived.
        If chkInventory.Checked Then
            If m_InventoryMode Then
                AsiRw.OnIOPacket = New ASI4API.IOPacketHandler(AddressOf PacketHandler)
                Stat.BgwStartTime = Now
                m_Mode = ASI4API.ModeType.INVENTORY
                Stat.LastStatus = AsiRw.SetMode(m_Mode, m_PowerMode, 0, &HFFFFUS, 0, 0, False)
                For nLoop = 0 To 30
                    Thread.Sleep(5)
                    If Not m_InventoryMode Then
                        ' numWait3 adds an extra pause only after a trigger packet has actually
                        ' arrived.
                        If numWait3.Value > 0 Then Thread.Sleep(CInt(numWait3.Value))
                        Exit For
                    End If
                Next nLoop

                m_Mode = ASI4API.ModeType.COMMAND
                Stat.LastStatus = AsiRw.SetMode(m_Mode, m_PowerMode, 0, &HFFFFUS, 0, 0, False)
                ' The handler is only attached while in INVENTORY mode, so PacketHandler only sees
                ' packets from this window.
                AsiRw.OnIOPacket = Nothing
            End If
            ' No trigger arrived, so the cycle reports zero UIDs, clears the trigger UID and skips
            ' reading entirely.
            If m_InventoryMode Then
                Stat.BgwEndInventory2 = Now
                Stat.Uids = Nothing
                Stat.UidCount = 0
                m_TrigUID = 0
                Exit Sub
            End If
        End If

        ' Cycle timing restarts here, so the inventory-mode wait above is not part of BgwRapTime.
        Stat.BgwStartTime = Now

        ' Count is a Byte, so any count that comes back through it is limited to 0 to 255. In the
        ' async branch UidCount is zeroed and Stat.Uids is left as it was, and m_nBorder
        ' alternates between 0 and 1 on each cycle.
        If m_bInventory2WG = False Then
            Stat.LastStatus = AsiRw.Inventory2(Count, 0, 0)
            Stat.UidCount = Count
            Stat.Uids = Nothing
        Else
            Stat.UidCount = 0
            Stat.LastStatus = AsiRw.Inventory2Async(Count, 0)
            m_nBorder = IIf(m_nBorder = 0, 1, 0)
        End If

        Stat.BgwEndInventory2 = Now

        ' UIDs are fetched only after a successful inventory that found tags. With zero tags
        ' Stat.Uids stays Nothing, which UpdateHoldUids and AntiChataling both check for.
        If m_bInventory2WG = False Then
            If Stat.LastStatus = 0 And Count > 0 Then
                Stat.LastStatus = AsiRw.GetUIDs(0, Count, Stat.Uids, 0)
            End If
        End If

        Stat.BgwEndGetUids = Now

        ' Any non-zero status from the reader calls discards the read and ends the cycle.
        If Stat.LastStatus <> 0 Then
            Stat.UidCount = 0
            Exit Sub
        End If

        ' When either filter is on, only UIDs whose top three bits are all set survive, even if
        ' only the trigger filter enabled the block. The UID equal to m_TrigUID is also dropped
        ' when the trigger filter is checked. Example: reads A (top bits set), B (not set) and the
        ' trigger UID T give one UID, A.
        If (chkRejectErrUID.Checked Or (chkTrigUID.Checked And m_TrigUID <> 0)) AndAlso Stat.UidCount > 0 Then
            Dim tmpUids(Stat.UidCount - 1) As Long
            Dim icount As Integer = 0

            For i = 0 To Stat.UidCount - 1
                If (Stat.Uids(i) And &HE000000000000000) = &HE000000000000000 Then
                    If chkTrigUID.Checked = False Or m_TrigUID <> Stat.Uids(i) Then
                        tmpUids(icount) = Stat.Uids(i)
                        icount += 1
                    End If
                End If
            Next i
            ' The array is rebuilt only if something was dropped. If nothing survives, ReDim with
            ' an upper bound of -1 gives an empty array rather than Nothing.
            If icount <> Stat.UidCount Then
                Stat.UidCount = icount
                Stat.Uids = Nothing
                ReDim Stat.Uids(Stat.UidCount - 1)
                For i = 0 To Stat.UidCount - 1
                    Stat.Uids(i) = tmpUids(i)
                Next i
            End If
            Erase tmpUids
        End If
        ' AntiChataling replaces Stat.Uids with its buffered list but leaves Stat.UidCount at this
        ' cycle's filtered count, so the two can differ afterwards.
        If Stat.AntiChattalingLevel > 0 Then
            AntiChataling(Stat.UidCount, Stat.Uids)
        End If
        Stat.BgwEndAntiChataling = Now
        ' BgwRapTime covers inventory, UID fetch, filtering and smoothing, from the second
        ' BgwStartTime onwards.
        Stat.BgwRapTime = Stat.BgwEndAntiChataling - Stat.BgwStartTime

        ' numWait2 pauses after the read, and RF is only switched off for that pause when flow
        ' mode is unchecked.
        If numWait2.Value > 0 Then
            If chkFlowMode.Checked = False Then
                AsiRw.SetRFPower(False, 0)
            End If
            Thread.Sleep(CInt(numWait2.Value))
        End If

        ' An empty read clears the trigger UID and, with inventory enabled, re-arms the trigger
        ' wait for the next cycle.
        If Stat.UidCount = 0 Then
            m_TrigUID = 0
            If chkInventory.Checked Then
                m_InventoryMode = True
            End If
        End If

        Thread.Sleep(10)

        Exit Sub
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        'BGW処理が完了した時に行う処理を書く
        Invoke(New SimpleDelegate(AddressOf UpdateOnCompleted))
    End Sub

    ''' <summary>
    ''' Merges one UID into gridUID and returns False when it is shown as an error. Only the current
    ''' channel's column is searched with the multiplexer on, otherwise every column is. The search
    ''' goes top-down and stops at the first empty cell, so each column must be filled without gaps.
    ''' A matching cell is recoloured, and an empty cell receives the UID. If the searched range is
    ''' full, new storage is added.
    ''' </summary>
    Private Function UpdateHoldUid(uid As Int64) As Boolean
        Dim uidString As String = My.Forms.MainForm.UID2Hex(uid)
        Dim iCH1 As Integer
        Dim iCH2 As Integer
        Dim irow As Integer
        Dim icol As Integer
        Dim nRows As Integer
        Dim ret As Boolean = True

        If chkMUX_Enable.Checked Then
            iCH1 = m_SelectCH - 1
            iCH2 = m_SelectCH - 1
        Else
            iCH1 = 0
            iCH2 = gridUID.ColumnCount - 1
        End If

        nRows = gridUID.RowCount - 1

        With gridUID
            For icol = iCH1 To iCH2
                For irow = 0 To nRows
                    If .Rows(irow).Cells(icol).Value IsNot Nothing Then
                        If CStr(.Rows(irow).Cells(icol).Value) = uidString Then
                            ' A grey cell tagged "1" counts as detected again. Tag.ToString is
                            ' called without a Nothing check, so any cell that holds a value needs
                            ' a non-Nothing Tag; the clear and grow paths set it to "".
                            If .Rows(irow).Cells(icol).Style.BackColor = Color.Gray And .Rows(irow).Cells(icol).Tag.ToString = "1" Then
                                Stat.HoldUidCount += 1
                                .Rows(irow).Cells(icol).Style.BackColor = DITECTED_BACKCOLOR
                                .Rows(irow).Cells(icol).Style.SelectionBackColor = DITECTED_BACKCOLOR
                                If m_bInventory2WG Then
                                    ' m_UidTimer is indexed by the cell's slot position, row plus
                                    ' column times m_HoldUidRows, which matches the column headers
                                    ' ClearHoldUids writes outside multiplexer mode.
                                    m_UidTimer(irow + icol * m_HoldUidRows) = 5
                                End If
                            Else
                                If chkUnknown.Checked And (optKeepUID.Checked) And .Rows(irow).Cells(icol).Tag.ToString <> "1" Then
                                    .Rows(irow).Cells(icol).Style.BackColor = UPDATE_ERR_BACKCOLOR
                                    .Rows(irow).Cells(icol).Style.SelectionBackColor = UPDATE_ERR_BACKCOLOR
                                    If m_bInventory2WG Then
                                        m_UidTimer(irow + icol * m_HoldUidRows) = 5
                                    End If
                                    ret = False
                                Else
                                    .Rows(irow).Cells(icol).Style.BackColor = UPDATE_BACKCOLOR
                                    .Rows(irow).Cells(icol).Style.SelectionBackColor = UPDATE_BACKCOLOR
                                    If m_bInventory2WG Then
                                        m_UidTimer(irow + icol * m_HoldUidRows) = 5
                                    End If
                                End If
                            End If
                            Return ret
                        End If
                    Else
                        Stat.HoldUidCount += 1
                        .Rows(irow).Cells(icol).Value = uidString
                        If chkUnknown.Checked And (optKeepUID.Checked) Then
                            .Rows(irow).Cells(icol).Style.BackColor = DITECTED_ERR_BACKCOLOR
                            .Rows(irow).Cells(icol).Style.SelectionBackColor = DITECTED_ERR_BACKCOLOR
                            If m_bInventory2WG Then
                                m_UidTimer(irow + icol * m_HoldUidRows) = 5
                            End If
                            ret = False
                        Else
                            .Rows(irow).Cells(icol).Style.BackColor = DITECTED_BACKCOLOR
                            .Rows(irow).Cells(icol).Style.SelectionBackColor = DITECTED_BACKCOLOR
                            If m_bInventory2WG Then
                                m_UidTimer(irow + icol * m_HoldUidRows) = 5
                            End If
                        End If
                        Return ret
                    End If
                Next irow
            Next icol

            ' No slot was found, so the grid grows and the UID goes into the first new cell. This
            ' path always returns True.
            Stat.HoldUidCount += 1
            If chkMUX_Enable.Checked Then
                ' With the multiplexer on, five grey rows are added to every column. The last new
                ' row is labelled with its number when the total is a multiple of 10, and with "+"
                ' otherwise, e.g. 20 rows gives "20" and 25 rows gives "+".
                .Rows.Insert(gridUID.RowCount, 5)
                nRows = gridUID.RowCount
                If .RowCount Mod 10 = 0 Then
                    .Rows(nRows - 1).HeaderCell.Value = nRows.ToString
                Else
                    .Rows(nRows - 1).HeaderCell.Value = "+"
                End If
                For irow = nRows - 5 To nRows - 1
                    For icol = 0 To .ColumnCount - 1
                        .Rows(irow).Cells(icol).Value = Nothing
                        .Rows(irow).Cells(icol).Tag = ""
                        .Rows(irow).Cells(icol).Style.BackColor = Color.Gray
                    Next icol
                Next irow
                .Rows(nRows - 5).Cells(m_SelectCH - 1).Value = uidString
                .Rows(nRows - 5).Cells(m_SelectCH - 1).Style.BackColor = DITECTED_BACKCOLOR
                .Rows(nRows - 5).Cells(m_SelectCH - 1).Style.SelectionBackColor = DITECTED_BACKCOLOR
            Else
                ' Without the multiplexer one column is appended, and its header is the slot index
                ' of its first cell. Example: four columns of 25 rows gives a fifth column headed
                ' "100".
                icol = iCH2 + 1
                .Columns.Add("Column" & (icol + 1).ToString, ((iCH2 + 1) * gridUID.RowCount).ToString)
                .Columns(icol).ReadOnly = True
                .Columns(icol).Width = .Columns(0).Width
                .Columns(icol).SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns(icol).Resizable = DataGridViewTriState.False
                For irow = 0 To nRows
                    .Rows(irow).Cells(icol).Value = Nothing
                    .Rows(irow).Cells(icol).Tag = ""
                    .Rows(irow).Cells(icol).Style.BackColor = Color.Gray
                Next irow
                .Rows(0).Cells(icol).Value = uidString
                .Rows(0).Cells(icol).Style.BackColor = DITECTED_BACKCOLOR
                If m_bInventory2WG Then
                    m_UidTimer(0 + icol * m_HoldUidRows) = 5
                End If
            End If
        End With
        Return ret
    End Function

    ''' <summary>
    ''' Same search as UpdateHoldUid, used in the async branch: it only stores the UID and counts
    ''' it, without colouring, timers or growing the grid. If the range is full, the UID is dropped
    ''' and True is returned.
    ''' </summary>
    Private Function UpdateHoldUid2(uid As Int64) As Boolean
        Dim uidString As String = My.Forms.MainForm.UID2Hex(uid)
        Dim iCH1 As Integer
        Dim iCH2 As Integer
        Dim irow As Integer
        Dim icol As Integer
        Dim nRows As Integer
        Dim ret As Boolean = True

        If chkMUX_Enable.Checked Then
            iCH1 = m_SelectCH - 1
            iCH2 = m_SelectCH - 1
        Else
            iCH1 = 0
            iCH2 = gridUID.ColumnCount - 1
        End If

        nRows = gridUID.RowCount - 1

        With gridUID
            For icol = iCH1 To iCH2
                For irow = 0 To nRows
                    If .Rows(irow).Cells(icol).Value IsNot Nothing Then
                        If CStr(.Rows(irow).Cells(icol).Value) = uidString Then
                            If .Rows(irow).Cells(icol).Style.BackColor = Color.Gray And .Rows(irow).Cells(icol).Tag.ToString = "1" Then
                                Stat.HoldUidCount += 1
                            Else
                                If chkUnknown.Checked And (optKeepUID.Checked) And .Rows(irow).Cells(icol).Tag.ToString <> "1" Then
                                    ret = False
                                End If
                            End If
                            Return ret
                        End If
                    Else
                        Stat.HoldUidCount += 1
                        .Rows(irow).Cells(icol).Value = uidString
                        If chkUnknown.Checked And (optKeepUID.Checked) Then
                            ret = False
                        End If
                        Return ret
                    End If
                Next irow
            Next icol
        End With
        Return ret
    End Function

    ''' <summary>
    ''' Puts an arrow after the header of the column GetNextCH would choose. In automatic mode that
    ''' is the next channel to be read, and in manual mode the current one. Nothing changes without
    ''' the multiplexer.
    ''' </summary>
    Private Sub UpdateHoldUidCH()
        Dim column As Integer
        Dim cnt As Integer
        Dim nCH As Integer
        Const AROW As String = " ←"

        cnt = gridUID.ColumnCount - 1
        nCH = GetNextCH()

        If chkMUX_Enable.Checked Then
            With gridUID
                For column = 0 To cnt
                    If column = nCH - 1 Then
                        .Columns(column).HeaderText = "CH" & (column + 1).ToString & AROW
                    Else
                        .Columns(column).HeaderText = "CH" & (column + 1).ToString
                    End If
                Next column
            End With
        End If
    End Sub


    ''' <summary>
    ''' Shows the latest cycle in gridUID. The first pass turns last cycle's coloured cells in the
    ''' active columns orange (unknown) or white, before this cycle's UIDs are coloured again. Each
    ''' UID is then merged by UpdateHoldUid, or by UpdateHoldUid2 in async mode.
    ''' </summary>
    Private Sub UpdateHoldUids()
        Dim iCH As Integer
        Dim irow As Integer
        Dim icol As Integer
        Dim nRows As Integer
        Dim nCh As Integer

        Dim tag As String
        Dim nUpdateUID As Integer = 0
        Dim nErrUID As Integer = 0

        nCh = gridUID.ColumnCount - 1
        nRows = gridUID.RowCount - 1

        Dim nSelect As Integer = GetNextCH()

        With gridUID
            .SuspendLayout()
            UpdateHoldUidCH()
            If m_bInventory2WG = False Then
                For icol = 0 To nCh
                    ' With the multiplexer on, only the column of the channel just read is
                    ' recoloured, so other channels keep their colours.
                    If (Not chkMUX_Enable.Checked) Or (icol = m_SelectCH - 1) Then
                        For irow = 0 To nRows
                            ' 表示有の場合
                            If .Rows(irow).Cells(icol).Value IsNot Nothing Then
                                If .Rows(irow).Cells(icol).Style.BackColor <> Color.Gray Then
                                    If .Rows(irow).Cells(icol).Tag Is Nothing Then
                                        tag = ""
                                    Else
                                        tag = .Rows(irow).Cells(icol).Tag.ToString
                                    End If

                                    If chkUnknown.Checked And (optKeepUID.Checked) And tag <> "1" Then
                                        .Rows(irow).Cells(icol).Style.BackColor = Color.Orange
                                        .Rows(irow).Cells(icol).Style.SelectionBackColor = Color.Orange
                                    Else
                                        .Rows(irow).Cells(icol).Style.BackColor = Color.White
                                        .Rows(irow).Cells(icol).Style.SelectionBackColor = Color.White
                                    End If
                                End If
                            End If
                        Next irow
                    End If
                Next icol
            End If

            ' Stat.Uids is Nothing after an empty synchronous read, so nothing is merged then.
            If Stat.Uids IsNot Nothing Then
                If m_bInventory2WG = False Then
                    For Each uid As Long In Stat.Uids
                        If UpdateHoldUid(uid) = True Then
                            nUpdateUID += 1
                        Else
                            nErrUID += 1
                        End If
                    Next uid
                Else
                    For Each uid As Long In Stat.Uids
                        If UpdateHoldUid2(uid) = True Then
                            nUpdateUID += 1
                        Else
                            nErrUID += 1
                        End If
                    Next uid
                End If
            End If
            If chkUnknown.Checked And (optKeepUID.Checked) Then
                ClearErrUids(False)
                CheckErrUids(False)
            End If
            .ResumeLayout()
            ' Mono's DataGridView does not repaint a cell when only its colour changes
            .Invalidate()
        End With
        If m_bInventory2WG = False Then
            SetTotalCount(Stat.HoldUidCount)
        End If
        ' The count labels form a history of eight, newest in lblCount1. DoWork's flow-mode
        ' channel switch reads the two newest entries.
        lblCount8.Text = lblCount7.Text
        lblCount7.Text = lblCount6.Text
        lblCount6.Text = lblCount5.Text
        lblCount5.Text = lblCount4.Text
        lblCount4.Text = lblCount3.Text
        lblCount3.Text = lblCount2.Text
        lblCount2.Text = lblCount1.Text
        lblCount1.Text = Stat.UidCount.ToString("#,##0")

    End Sub


    ''' <summary>
    ''' Lays out gridUID. With ClearFlg the rows are rebuilt empty with Tag "", and without it the
    ''' stored UIDs stay and every cell turns grey. nRowCount defaults to m_HoldUidRows and
    ''' nColCount to 4. The column count becomes 4 or 16 with the multiplexer on, depending on the
    ''' multiplexer type, and with keep-UID and no multiplexer the existing count is kept.
    ''' </summary>
    Private Sub ClearHoldUids(ClearFlg As Boolean, Optional nRowCount As Integer = -1, Optional nColCount As Integer = -1)
        ' Clearflg = true : DataGridView.Rowを削除 false:Gray色に変更
        Dim irow As Integer
        Dim icol As Integer

        If nRowCount = -1 Then nRowCount = m_HoldUidRows
        If nColCount = -1 Then nColCount = 4

        With gridUID
            .SuspendLayout()
            ' The no-keep option always forces a full clear, whatever the caller passed.
            If optKeepUID_NON.Checked Then ClearFlg = True
            If chkMUX_Enable.Checked Then
                If optMUX_T4.Checked Then
                    nColCount = 4
                    .ScrollBars = ScrollBars.Vertical
                Else
                    nColCount = 16
                    .ScrollBars = ScrollBars.Both
                End If
            Else
                If optKeepUID.Checked Then
                    nColCount = .ColumnCount
                End If
                .ScrollBars = ScrollBars.Both
            End If

            ' Surplus columns are removed from the end, and any missing ones are added in the
            ' header loop below.
            While .Columns.Count > nColCount
                .Columns.RemoveAt(nColCount)
            End While

            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.BackColor = Color.Gray
            .DefaultCellStyle.ForeColor = Color.Black
            .DefaultCellStyle.SelectionBackColor = Color.Gray
            .DefaultCellStyle.SelectionForeColor = Color.Black

            ' Selection stays in CellSelect while columns are added. DataGridView refuses
            ' ColumnHeaderSelect while any column can be sorted automatically, which is why every
            ' column is made NotSortable before the mode is switched at the end.
            .SelectionMode = DataGridViewSelectionMode.CellSelect

            If ClearFlg Then
                .Rows.Clear()
                .Rows.Insert(0, nRowCount)
            Else
                Dim row As DataGridViewRow
                nRowCount = .RowCount

                For irow = 0 To nRowCount - 1
                    row = .Rows(irow)
                    ' Math.Min keeps the loop inside the existing columns when more columns are
                    ' wanted than the grid has yet.
                    For icol = 0 To Math.Min(nColCount, .ColumnCount) - 1
                        row.Cells(icol).Style.BackColor = Color.Gray
                        row.Cells(icol).Style.SelectionBackColor = Color.Gray
                    Next icol
                    row = Nothing
                Next irow
            End If

            For icol = 0 To nColCount - 1
                If icol >= .ColumnCount Then
                    .Columns.Add("Column" & (icol + 1).ToString, "CH" & (icol + 1).ToString)
                End If
                .Columns(icol).Width = 110
                .Columns(icol).SortMode = DataGridViewColumnSortMode.NotSortable
                If chkMUX_Enable.Checked Then
                    .Columns(icol).HeaderText = "CH" & (icol + 1).ToString
                Else
                    ' Without the multiplexer a column header is the slot index of its first row,
                    ' e.g. 0, 25, 50 and 75 for rows of 25.
                    .Columns(icol).HeaderText = (icol * m_HoldUidRows).ToString
                End If
            Next icol

            For irow = 0 To nRowCount - 1
                Dim row As DataGridViewRow
                row = .Rows(irow)
                For icol = 0 To nColCount - 1
                    If ClearFlg Then
                        row.Cells(icol).Value = Nothing
                        row.Cells(icol).Tag = ""
                    End If
                Next icol
                ' Every fifth row gets a header, "+" or the row number on each tenth row, e.g. row
                ' 5 is "+" and row 10 is "10". The tooltip always shows the number.
                If ((irow + 1) Mod 5) = 0 Then
                    If ((irow + 1) Mod 10) = 0 Then
                        row.HeaderCell.Value = (irow + 1).ToString()
                        row.HeaderCell.ToolTipText = (irow + 1).ToString
                    Else
                        row.HeaderCell.Value = "+"
                        row.HeaderCell.ToolTipText = (irow + 1).ToString
                    End If
                End If
                row = Nothing
            Next irow
            ' Rows(0) must exist here, so the grid needs at least one row by this point.
            .Rows(0).Cells(0).Selected = True

            If chkMUX_Enable.Checked Then
                .SelectionMode = DataGridViewSelectionMode.ColumnHeaderSelect
            Else
                .SelectionMode = DataGridViewSelectionMode.CellSelect
            End If
            .ResumeLayout()
        End With

        lblTotalCount.Text = ""
        lblCount1.Text = ""
        lblCount2.Text = ""
        lblCount3.Text = ""
        lblCount4.Text = ""
        lblCount5.Text = ""
        lblCount6.Text = ""
        lblCount7.Text = ""
        lblCount8.Text = ""

        ' The secondary list grdUidList is emptied along with the grid and the count labels.
        grdUidList.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Smooths the UID list over cycles using the keyed collection CBuff. Every buffered entry is
    ''' counted up first, entries seen this cycle are reset, and new UIDs are added under their
    ''' string form. Entries whose LostCount exceeds AntiChattalingLevel are dropped. Stat.Uids is
    ''' then rebuilt from the buffer in buffer order, so a UID missed for a few cycles stays listed.
    ''' The loop reads Stat.Uids directly, and count only decides whether it runs.
    ''' </summary>
    Private Sub AntiChataling(count As Integer, ByRef uids() As Long)
        Dim uid As Long
        Dim UidString As String
        Dim UidBuff As UidStatus

        For Each UidBuff In CBuff
            UidBuff.Countup()
        Next

        If Stat.Uids IsNot Nothing And count > 0 Then
            For Each uid In Stat.Uids
                UidString = ASI4API.UidToString(uid)
                Try
                    ' もし登録されていれば Reset する
                    CType(CBuff.Item(UidString), UidStatus).Reset()
                Catch ex As Exception
                    ' エラー（バッファに登録されてない）が発生
                    ' 新規に追加する
                    CBuff.Add(New UidStatus(uid), UidString)
                End Try
            Next uid
        End If

        ' Nrであれば削除する
        For i As Integer = CBuff.Count To 1 Step -1
            ' Removal runs from the last index to the first, because removing an item shifts the
            ' 1-based indexes of the items after it.
            If CType(CBuff.Item(i), UidStatus).LostCount > Stat.AntiChattalingLevel Then
                CBuff.Remove(i)
            End If
        Next i
        ' An empty buffer gives an upper bound of -1, which leaves Stat.Uids as an empty array.
        ReDim Stat.Uids(CBuff.Count - 1)
        For i As Integer = 1 To CBuff.Count
            Stat.Uids(i - 1) = CType(CBuff.Item(i), UidStatus).uid
        Next i
    End Sub

End Class
