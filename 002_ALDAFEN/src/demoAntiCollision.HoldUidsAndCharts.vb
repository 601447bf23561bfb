' Shows the results of each anti-collision read cycle: a grid of held UIDs, a grid of per-UID
' memory blocks, a list of how often each UID count occurred, and a beep after the cycle.
' AntiChataling rebuilds Stat.Uids from the CBuff collection, so a UID stays listed until its
' LostCount exceeds Stat.AntiChattalingLevel. UpdateOnCompleted refreshes the views and then calls
' AsyncRunCommand. In the held-UID grid, colour carries state. Gray marks a slot not yet taken
' this cycle, and a Tag of "1" marks a registered UID. In multiplexer mode each column is one
' channel and only the column for m_SelectCH is searched; otherwise columns are successive blocks
' of rows, and new columns are added as needed.
Imports AlnoNex.Asi

Partial Public Class demoAntiCollision
    Inherits System.Windows.Forms.Form

#Region "  Anti Collision  "

    ''' <summary>
    ''' One-based channel selected in multiplexer mode. Every use subtracts 1 to get the gridUID
    ''' column index.
    ''' </summary>
    Private m_SelectCH As Integer


    ''' <summary>
    ''' Default row count of the held-UID grid. Outside multiplexer mode it is also the step between
    ''' column headers, so column c is headed c*25.
    ''' </summary>
    Private Const m_HoldUidRows As Integer = 25

    ''' <summary>更新されたUIDを検索</summary>
    ''' <param name="uid">UID</param>
    ''' <returns>True:Normal False:Err</returns>
    ''' <remarks>C2仕様はMUX_CH=0</remarks>
    Private Function UpdateHoldUid(ByVal uid As Long) As Boolean
        ' Matches the UID by its hex text. It returns False only when the cell is coloured as an
        ' error: unknown UIDs are shown, keep-UID is on, and the cell is not registered (Tag other
        ' than "1"). Every other path returns True.
        Dim strUid As String = MainForm.UID2Hex(uid)
        Dim UpdFlg As Boolean = True
        Dim iCH, eCH, iR, iRow, iCol, maxRow As Integer

        ' 更新の場合,既存のセルは更新
        With Me.gridUID
            ' In multiplexer mode the search covers only the selected channel's column. Otherwise
            ' it covers every column.
            If Me.chkMUX_Enable.Checked Then
                iCH = m_SelectCH - 1 : eCH = m_SelectCH - 1
            Else
                iCH = 0 : eCH = .ColumnCount - 1
            End If
            maxRow = .RowCount - 1

            For iCol = iCH To eCH
                For iRow = 0 To maxRow
                    With .Rows(iRow).Cells(iCol)
                        ' Exit For leaves only the row loop. A column is taken to be filled from
                        ' the top, so its first empty cell ends that column's search and the next
                        ' column is tried.
                        If .Value Is Nothing Then Exit For
                        If Not .Value.Equals(strUid) Then Continue For

                        ' 枠を表示しているセルも更新
                        If .Style.BackColor = Color.Gray And .Tag.ToString = "1" Then
                            Stat.HoldUidCount += 1
                            Stat.NrmCount += 1
                            .Style.BackColor = DITECTED_BACKCOLOR
                            .Style.SelectionBackColor = DITECTED_BACKCOLOR
                            Return UpdFlg
                        ' A gray unregistered cell with this value still counts toward
                        ' HoldUidCount, then takes the same normal-or-error choice as an already
                        ' coloured cell.
                        ElseIf .Style.BackColor = Color.Gray Then
                            Stat.HoldUidCount += 1
                        End If

                        ' An unregistered UID counts as an error only while unknown UIDs are shown
                        ' and kept. Otherwise it counts as normal.
                        If Me.chkUnknown.Checked = True And Me.optKeepUID.Checked = True And Not .Tag.ToString = "1" Then
                            Stat.ErrCount += 1
                            .Style.BackColor = UPDATE_ERR_BACKCOLOR
                            .Style.SelectionBackColor = UPDATE_ERR_BACKCOLOR
                            UpdFlg = False
                        Else
                            Stat.NrmCount += 1
                            .Style.BackColor = UPDATE_BACKCOLOR
                            .Style.SelectionBackColor = UPDATE_BACKCOLOR
                        End If
                        Return UpdFlg
                    End With
                Next
            Next

            ' 新しいUID
            Stat.HoldUidCount += 1
            ' 枠を表示しているセル
            For iCol = iCH To eCH
                For iRow = 0 To maxRow
                    With .Rows(iRow).Cells(iCol)
                        ' Gray marks a cell not yet taken this cycle. The first one in
                        ' column-by-column order that holds no registered UID (Tag "1") gets the
                        ' UID, and any value it held is replaced.
                        If .Style.BackColor = Color.Gray And Not .Tag.ToString = "1" Then
                            .Value = strUid
                            ' For a new UID, NrmCount and ErrCount stay unchanged. Only the colour
                            ' and the return value mark it as an error.
                            If Me.chkUnknown.Checked = True And Me.optKeepUID.Checked Then '非同定UID表示ONでかつ保持UID ONの場合
                                .Style.BackColor = DITECTED_ERR_BACKCOLOR
                                .Style.SelectionBackColor = DITECTED_ERR_BACKCOLOR
                                UpdFlg = False
                            Else
                                .Style.BackColor = DITECTED_BACKCOLOR
                                .Style.SelectionBackColor = DITECTED_BACKCOLOR
                            End If
                            Return UpdFlg
                        End If
                    End With
                Next
            Next

            ' 枠を表示していない場合行追加
            If Me.chkMUX_Enable.Checked Then
                ' Grows the grid five rows at a time. For example, RowCount 25 becomes 30; since
                ' 30 Mod 10 = 0, the last new row is headed "30". Otherwise it is headed "+".
                .Rows.Insert(Me.gridUID.RowCount, 5)
                iR = Me.gridUID.RowCount
                If .RowCount Mod 10 = 0 Then
                    .Rows(iR - 1).HeaderCell.Value = iR.ToString
                Else
                    .Rows(iR - 1).HeaderCell.Value = "+"
                End If
                For iRow = iR - 5 To iR - 1
                    For iCol = 0 To .ColumnCount - 1
                        .Rows(iRow).Cells(iCol).Value = Nothing
                        .Rows(iRow).Cells(iCol).Tag = ""
                        .Rows(iRow).Cells(iCol).Style.BackColor = Color.Gray
                    Next
                Next
                ' The UID takes the first of the five new rows in the selected channel's column.
                ' The rest stay as gray slots.
                .Rows(iR - 5).Cells(m_SelectCH - 1).Value = strUid
                .Rows(iR - 5).Cells(m_SelectCH - 1).Style.BackColor = DITECTED_BACKCOLOR
                .Rows(iR - 5).Cells(m_SelectCH - 1).Style.SelectionBackColor = DITECTED_BACKCOLOR
            Else
                '列追加をする場合
                iCol = eCH + 1
                ' Adds a column after the last one, headed by its first row number. For example,
                ' with 4 columns of 25 rows, eCH = 3, so the new column is "Column5", headed
                ' "100", matching ClearHoldUids' c*25 headers.
                .Columns.Add("Column" & (eCH + 1 + 1).ToString, ((eCH + 1) * Me.gridUID.RowCount).ToString)
                .Columns(iCol).ReadOnly = True
                .Columns(iCol).Width = .Columns(0).Width
                .Columns(iCol).SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns(iCol).Resizable = DataGridViewTriState.[False]

                ' Only rows 0 to maxRow are cleared in the new column, and row 0 takes the UID.
                ' Both append paths fall through to return True.
                For iRow = 0 To maxRow
                    .Rows(iRow).Cells(iCol).Value = Nothing
                    .Rows(iRow).Cells(iCol).Tag = ""
                    .Rows(iRow).Cells(iCol).Style.BackColor = Color.Gray
                Next
                .Rows(0).Cells(iCol).Value = strUid
                .Rows(0).Cells(iCol).Style.BackColor = DITECTED_BACKCOLOR
            End If
        End With

        Return UpdFlg
    End Function
    ''' <summary>
    ''' Moves the arrow marker in the channel headers to the column GetNextCH names. For example, ch
    ''' = 2 gives "CH2 ←" and plain "CHn" elsewhere. maxRow holds the last column index here.
    ''' </summary>
    Private Sub UpdateHoldUidCH()
        Dim maxRow As Integer = Me.gridUID.ColumnCount - 1
        Dim r, c, ch As Integer

        ch = GetNextCH()

        If chkMUX_Enable.Checked Then
            With Me.gridUID
                For c = 0 To maxRow
                    If Not c = (ch - 1) Then
                        .Columns(c).HeaderText = "CH" & (c + 1).ToString
                    Else
                        .Columns(c).HeaderText = "CH" & (c + 1).ToString & " ←"
                    End If
                Next
            End With
        End If
    End Sub

    Private Sub UpdateHoldUids()
        ' The names are swapped: maxRow is the last column index and maxCol the last row index.
        Dim maxRow As Integer = Me.gridUID.ColumnCount - 1
        Dim maxCol As Integer = Me.gridUID.RowCount - 1
        Dim r, c, ch As Integer
        Dim nNrmCnt As Integer = 0
        Dim nErrCnt As Integer = 0

        Dim strTag As String

        ch = GetNextCH()

        With Me.gridUID
            '画面更新の一時停止
            .SuspendLayout()

            '既存UIDの接続状態反映
            UpdateHoldUidCH()

            For c = 0 To maxRow
                ' In multiplexer mode only the selected channel's column is reset. Outside it
                ' every column is.
                If Not (Me.chkMUX_Enable.Checked = True And Not c = (m_SelectCH - 1)) Then
                    For r = 0 To maxCol
                        ' Gray cells (free slots and cells not yet matched) are left as they are.
                        ' Every coloured cell from the last cycle goes back to white, or to orange
                        ' for unregistered UIDs while unknown UIDs are kept. As a result, only
                        ' UIDs matched again below get a fresh colour.
                        If .Rows(r).Cells(c).Value IsNot Nothing AndAlso Not .Rows(r).Cells(c).Style.BackColor = Color.Gray Then
                            ' Tag may be Nothing here, so it is read as "" for the registration
                            ' test.
                            If .Rows(r).Cells(c).Tag Is Nothing Then
                                strTag = ""
                            Else
                                strTag = .Rows(r).Cells(c).Tag.ToString
                            End If
                            If chkUnknown.Checked = True And Me.optKeepUID.Checked = True And Not strTag = "1" Then
                                .Rows(r).Cells(c).Style.BackColor = Color.Orange
                                .Rows(r).Cells(c).Style.SelectionBackColor = Color.Orange
                            Else
                                '未検出UIDは背景色を白に設定
                                .Rows(r).Cells(c).Style.BackColor = Color.White
                                .Rows(r).Cells(c).Style.SelectionBackColor = Color.White
                            End If
                        End If
                    Next
                End If
            Next

            '保持しているUID
            If Not Stat.Uids Is Nothing Then
                ' Each held UID is counted by UpdateHoldUid's result: True counts as normal, False
                ' as error.
                For Each item In Stat.Uids
                    If UpdateHoldUid(item) Then
                        nNrmCnt += 1
                    Else
                        nErrCnt += 1
                    End If
                Next
            End If

            ' With unknown UIDs kept, the chart receives total, normal and error counts. Otherwise
            ' every held UID is passed as normal, with zero errors.
            If chkUnknown.Checked = True And Me.optKeepUID.Checked = True Then
                Call ClearErrUids(False)
                Call CheckErrUids(False)
                EditAntChart(m_SelectCH - 1, True, nNrmCnt + nErrCnt, nNrmCnt, nErrCnt)
            Else
                ' 非同定
                EditAntChart(m_SelectCH - 1, False, nNrmCnt, nNrmCnt, 0)
            End If

            '画面更新の再開
            .ResumeLayout()
            ' Mono's DataGridView does not repaint a cell when only its colour changes
            .Invalidate()
        End With

        'Update Status
        Me.lblTotalCount.Text = Me.Stat.HoldUidCount.ToString("#,##0")
        ' Shifts the per-cycle count history down one label. Assigning from the oldest end lets
        ' each label copy its neighbour before that neighbour is overwritten. The value in
        ' lblCount8 is dropped.
        Me.lblCount8.Text = Me.lblCount7.Text
        Me.lblCount7.Text = Me.lblCount6.Text
        Me.lblCount6.Text = Me.lblCount5.Text
        Me.lblCount5.Text = Me.lblCount4.Text
        Me.lblCount4.Text = Me.lblCount3.Text
        Me.lblCount3.Text = Me.lblCount2.Text
        Me.lblCount2.Text = Me.lblCount1.Text
        Me.lblCount1.Text = Me.Stat.UidCount.ToString("#,##0")

        Me.lblReg.Text = Stat.RegCount.ToString
        Me.lblNrm.Text = Stat.NrmCount.ToString
        Me.lblErr.Text = Stat.ErrCount.ToString
    End Sub
    ''' <summary>
    ''' Rebuilds the held-UID grid. -1 means 25 rows and 4 columns. With ClearFlg False, rows,
    ''' values and tags are kept and only colours go back to gray.
    ''' </summary>
    Private Sub ClearHoldUids(ByVal ClearFlg As Boolean, Optional ByVal nRowCount As Integer = -1, Optional ByVal nColCount As Integer = -1)
        Dim r, c As Integer

        If nRowCount = -1 Then nRowCount = m_HoldUidRows
        If nColCount = -1 Then nColCount = 4

        With Me.gridUID
            '画面更新の一時停止
            .SuspendLayout()

            ' The no-keep option forces a full clear whatever the caller passed.
            If Me.optKeepUID_NON.Checked = True Then
                ClearFlg = True
            End If

            If Me.chkMUX_Enable.Checked Then
                ' Multiplexer mode fixes the column count at 4 or 16. Outside it, keep-UID keeps
                ' every existing column, including those UpdateHoldUid added.
                If Me.optMUX_T4.Checked Then nColCount = 4 Else nColCount = 16
                '行を追加したり消したりするのでスクロールバーを設定
                .ScrollBars = If(optMUX_T4.Checked, ScrollBars.Vertical, ScrollBars.Both)
            Else
                If Me.optKeepUID.Checked Then
                    nColCount = .ColumnCount
                End If
                .ScrollBars = ScrollBars.Both
            End If
            ' Excess columns are removed from the end, so lower channels keep their contents.
            While nColCount < .ColumnCount
                .Columns.RemoveAt(nColCount)
            End While
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' Gray default style makes new rows start as free slots for UpdateHoldUid.
            .DefaultCellStyle.BackColor = Color.Gray
            .DefaultCellStyle.ForeColor = Color.Black
            .DefaultCellStyle.SelectionBackColor = Color.Gray
            .DefaultCellStyle.SelectionForeColor = Color.Black

            ' CellSelect is set before columns are added, because DataGridView rejects a column
            ' with Automatic sort mode while in ColumnHeaderSelect. Columns.Add creates such
            ' columns. The mode is set again near the end.
            .SelectionMode = DataGridViewSelectionMode.CellSelect
            If ClearFlg Then
                .Rows.Clear()
                .Rows.Insert(0, nRowCount)
            Else
                ' Keeps the current row count, values and tags. Only cell colours are reset.
                nRowCount = .RowCount
                For r = 0 To nRowCount - 1
                    With .Rows(r)
                        For c = 0 To Math.Min(nColCount, gridUID.ColumnCount) - 1
                            .Cells(c).Style.BackColor = Color.Gray
                            .Cells(c).Style.SelectionBackColor = Color.Gray
                        Next
                    End With
                Next

            End If
            For c = 0 To nColCount - 1
                If .ColumnCount <= c Then
                    .Columns.Add("Column" & (c + 1).ToString, "CH" & (c + 1).ToString)
                End If
                .Columns(c).Width = 110
                ' NotSortable is required before SelectionMode can become ColumnHeaderSelect.
                .Columns(c).SortMode = DataGridViewColumnSortMode.NotSortable

                If Me.chkMUX_Enable.Checked Then
                    .Columns(c).HeaderText = "CH" & (c + 1).ToString
                Else
                    ' Outside multiplexer mode the header is the column's first row number. For
                    ' example, column 2 shows "50".
                    .Columns(c).HeaderText = (c * m_HoldUidRows).ToString
                End If
            Next
            For r = 0 To nRowCount - 1
                With .Rows(r)
                    For c = 0 To nColCount - 1
                        If ClearFlg Then
                            .Cells(c).Value = Nothing
                            .Cells(c).Tag = ""
                            .Cells(c).Style.BackColor = Color.Gray
                        End If
                    Next
                    ' Every fifth row gets a header: multiples of 10 show the number, others "+".
                    ' For example, r = 4 shows "+" with tooltip "5", and r = 9 shows "10".
                    If (r + 1) Mod 5 = 0 Then
                        If (r + 1) Mod 10 = 0 Then
                            .HeaderCell.Value = (r + 1).ToString
                            .HeaderCell.ToolTipText = (r + 1).ToString
                        Else
                            .HeaderCell.Value = "+"
                            .HeaderCell.ToolTipText = (r + 1).ToString
                        End If
                    End If
                End With
            Next
            .Rows(0).Cells(0).Selected = True

            If chkMUX_Enable.Checked Then .SelectionMode = DataGridViewSelectionMode.ColumnHeaderSelect _
            Else .SelectionMode = DataGridViewSelectionMode.CellSelect

            '画面更新の再開
            .ResumeLayout()
        End With

        Me.lblTotalCount.Text = ""
        Me.lblCount1.Text = ""
        Me.lblCount2.Text = ""
        Me.lblCount3.Text = ""
        Me.lblCount4.Text = ""
        Me.lblCount5.Text = ""
        Me.lblCount6.Text = ""
        Me.lblCount7.Text = ""
        Me.lblCount8.Text = ""

        lblReg.Text = String.Empty
        lblNrm.Text = String.Empty
        lblErr.Text = String.Empty

    End Sub
    Private Sub ClearMemoryBlock()
        Dim r, c As Integer

        ' Block count follows the operation: the chosen count for read, 2 for writing the UID, the
        ' write count for other writes, and 0 otherwise.
        If optRead.Checked Then
            Stat.BlockCount = numBlock.Value
        ElseIf optWrite.Checked Then
            If optWriteUID.Checked Then
                Stat.BlockCount = 2
            Else
                Stat.BlockCount = CInt(numWriteBlock.Value)
            End If
        Else
            Stat.BlockCount = 0
        End If
        With Me.gridMemoryBlock
            '画面更新の一時停止
            .SuspendLayout()
            .Rows.Clear()
            .Columns.Clear()

            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' Layout is UID in column 0 and, when blocks exist, STATUS in column 1, with block j
            ' in column j+1. UpdateMemoryBlock relies on this.
            .Columns.Add("colUID", "UID")
            .Columns(0).Width = 110
            If Stat.BlockCount > 0 Then
                .Columns.Add("colStat", " STATUS")
                .Columns(1).Width = 65
                .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                For c = 1 To Stat.BlockCount
                    .Columns.Add("colBLK" & c.ToString, " Block - " & c.ToString)
                    .Columns(c + 1).Width = 80
                    .Columns(c + 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns(c + 1).SortMode = DataGridViewColumnSortMode.NotSortable
                Next
            End If
            '画面更新の再開
            .ResumeLayout()
        End With

    End Sub
    Private Sub UpdateMemoryBlock()
        Try
            Dim STR_UID As String
            Dim i, c As Integer

            With Me.gridMemoryBlock
                '画面更新の一時停止
                .SuspendLayout()

                '最新データ以外の背景色をクリア
                For c = 0 To .Rows.Count - 1
                    ' Rows not seen this cycle stay white. Rows for current UIDs are recoloured
                    ' below.
                    .Rows(c).DefaultCellStyle.BackColor = Color.White
                    .Rows(c).DefaultCellStyle.SelectionBackColor = Color.White
                Next
                '最新のデータの背景色を緑色にする
                For i = 0 To Stat.UidCount - 1
                    ' Index i is shared by Stat.Uids, m_BlockStatus and m_BlockMemory, so one i
                    ' describes one UID.
                    STR_UID = MainForm.UID2Hex(Stat.Uids(i))
                    For c = 0 To .Rows.Count - 1
                        If .Rows(c).Cells(0).Value.ToString = STR_UID Then
                            .Rows(c).DefaultCellStyle.BackColor = UPDATE_BACKCOLOR
                            .Rows(c).DefaultCellStyle.SelectionBackColor = UPDATE_BACKCOLOR
                            Exit For
                        End If
                    Next

                    ' When no row matched, the VB For loop ends with c = Count, so the new row is
                    ' added at index c and numbered c+1.
                    If c = .RowCount Then
                        .Rows.Add()
                        .Rows(c).HeaderCell.Value = (c + 1).ToString
                        For j = 0 To .ColumnCount - 1
                            .Rows(c).Cells(j).Value = ""
                        Next
                        .Rows(c).DefaultCellStyle.BackColor = DITECTED_BACKCOLOR
                        .Rows(c).DefaultCellStyle.SelectionBackColor = DITECTED_BACKCOLOR
                        .Rows(c).Cells(0).Value = STR_UID
                    End If
                    If Stat.BlockCount > 0 Then

                        ' Status 1 (normal) and 3 (verify failed) both show the read bytes. Status
                        ' 2 shows placeholders. Any other value leaves the block cells as they
                        ' were.
                        If m_BlockStatus(i) = 1 Or m_BlockStatus(i) = 3 Then    'NORMAL
                            If m_BlockStatus(i) = 1 Then
                                .Rows(c).Cells(1).Value = "NORMAL"
                            ElseIf m_BlockStatus(i) = 3 Then
                                .Rows(c).Cells(1).Value = "VERIFY NG"
                            End If
                            For j = 1 To Stat.BlockCount
                                ' Each block is four bytes, starting at (j-1)*4. For example,
                                ' block 2 uses bytes 4 to 7, and a byte of 10 shows as "0A",
                                ' giving text like "0A 1F 00 FF".
                                .Rows(c).Cells(j + 1).Value = _
                                    Hex(m_BlockMemory(i, (j - 1) * 4 + 0)).PadLeft(2, "0"c) & " " & _
                                    Hex(m_BlockMemory(i, (j - 1) * 4 + 1)).PadLeft(2, "0"c) & " " & _
                                    Hex(m_BlockMemory(i, (j - 1) * 4 + 2)).PadLeft(2, "0"c) & " " & _
                                    Hex(m_BlockMemory(i, (j - 1) * 4 + 3)).PadLeft(2, "0"c)
                            Next
                        ElseIf m_BlockStatus(i) = 2 Then    'ERROR
                            .Rows(c).Cells(1).Value = "ERROR"
                            For j = 1 To Stat.BlockCount
                                .Rows(c).Cells(j + 1).Value = "## ## ## ##"
                            Next
                        End If
                    End If
                Next
                '画面更新の再開
                .ResumeLayout()
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub UpdateMemoryBlockSub(ByVal uid As Long)
        Dim STR_UID As String
        STR_UID = MainForm.UID2Hex(uid)

        With Me.gridMemoryBlock

        End With


    End Sub


    ''' <summary>
    ''' Every buffered entry gets Countup, and entries for UIDs in Stat.Uids get Reset. Entries
    ''' whose LostCount exceeds Stat.AntiChattalingLevel are dropped, and Stat.Uids is rebuilt from
    ''' what remains.
    ''' </summary>
    Private Sub AntiChataling(ByVal count As Integer, ByRef uids() As Long)

        For Each item As UidStatus In CBuff
            item.Countup()
        Next

        ' And evaluates both sides. When count is 0, no entry is reset this cycle.
        If Not Stat.Uids Is Nothing And count > 0 Then
            For Each item In Stat.Uids
                Dim key = ASI4API.UidToString(item)
                ' CBuff is keyed by ASI4API.UidToString. Item throws for a missing key, and the
                ' catch then adds a new UidStatus under that key.
                Try
                    CType(CBuff.Item(key), UidStatus).Reset()
                Catch ex As Exception
                    CBuff.Add(New UidStatus(item), key)
                End Try
            Next
        End If
        ' Walks backwards so that removing by one-based index does not shift entries not yet
        ' checked.
        For iMonitor = CBuff.Count To 1 Step -1
            If CType(CBuff.Item(iMonitor), UidStatus).LostCount > Stat.AntiChattalingLevel Then
                CBuff.Remove(iMonitor)
            End If
        Next


        ' With an empty buffer this is ReDim (-1), an empty array. Order follows CBuff's insertion
        ' order.
        ReDim Stat.Uids(CBuff.Count - 1)
        For iMonitor As Integer = 1 To CBuff.Count
            Stat.Uids(iMonitor - 1) = CType(CBuff.Item(iMonitor), UidStatus).uid
        Next
    End Sub
    ''' <summary>
    ''' Value that TimeOfUIDsFind compares against TimeStat.UIDs.
    ''' </summary>
    Private TimeOfUIDsFindKey As Integer
    Private Function TimeOfUIDsFind(ByVal ts As TimeStat) As Boolean
        Return ts.UIDs = TimeOfUIDsFindKey
    End Function

    Private Sub UpdateChart1()
        Dim tsFind As TimeStat
        With Me.TimeOfUIDs
            ' Keeps one TimeStat per distinct UID count. The count from this cycle either updates
            ' its entry or creates one.
            tsFind = .Find(New Predicate(Of TimeStat)(AddressOf New TimeStatFind(Stat.UidCount).Match))

            If tsFind Is Nothing Then
                tsFind = New TimeStat(Stat.UidCount, Stat.BgwRapTime)
                .Add(tsFind)
                ' A new entry grows the virtual list so it becomes reachable.
                Me.lvTimeOfUids.VirtualListSize = .Count
            Else
                tsFind.Update(Stat.BgwRapTime)
            End If
            With Me.lvTimeOfUids
                ' Re-sorts when sorting is on, then selects this cycle's entry by its new
                ' position.
                If Not .Sorting = False Then .Sort()
                .SelectedIndex = .IndexOf(tsFind)
                .BuildList()
            End With

        End With

        Call Update_DetectTimeChart()
    End Sub

    Private Sub UpdateOnCompleted()
        Try
            If tsmBeepOnCompleted.Checked Then
                Dim note As Byte
                If chkLinit.Checked Then
                    ' Maps the fill ratio to a pitch between 60 and 100 while the count is within
                    ' capacity. For example, 7 of 10 UIDs gives CInt(7.0)*4 + 60 = 88. Without a
                    ' limit, any UID gives 100 and none gives 60.
                    note = CByte((CInt(Me.Stat.UidCount / numReadCapa.Value * 10.0) * 4) + 60)
                ElseIf Me.Stat.UidCount > 0 Then
                    note = 100
                Else
                    note = 60
                End If
                MainForm.m_MIDI.Play(note, 16, 0, 127)
            End If


            ' Each refresh reads the same Stat.Uids. Exceptions from them or the beep are
            ' swallowed.
            Call UpdateListingUids()
            Call Me.UpdateChart1()
            Call UpdateHoldUids()
            Call UpdateMemoryBlock()
            Call StatisticsUpdate(1)

            Me.Update()
            ' DoEvents lets the repaint run before the next command is issued.
            Application.DoEvents()
        Catch ex As Exception

        End Try


        ' Outside the Try, so the next command starts even if a refresh threw.
        AsyncRunCommand()

    End Sub
    Private Sub TabPageControl(ByVal tab As TabPage, ByVal visible As Boolean)
        With Me.tcMain
            ' Calls made before Loaded is set are ignored. Adding an existing page is skipped.
            If Loaded = True Then
                If visible Then
                    If Not .TabPages.Contains(tab) Then
                        .TabPages.Add(tab)
                        .SelectedTab = tab
                    End If
                Else
                    .TabPages.Remove(tab)
                End If
            End If
        End With
    End Sub
    Private Sub tsmTillingUIDs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmTillingUIDs.Click
        Me.tcMain.SelectedTab = Me.tpListingUIDs
        Me.lvTagList.View = View.Tile
    End Sub
    Private Sub tsmListingUIDs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmListingUIDs.Click
        Me.tcMain.SelectedTab = Me.tpListingUIDs
        Me.lvTagList.View = View.Details
    End Sub
    Private Sub tsmTimeChart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmTimeChart.Click
        Me.tcMain.SelectedTab = Me.tpTimeChart
    End Sub

    Private Sub demoAntiCollision_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Clears ProcessEnabled and pumps messages until BackgroundWorker1 finishes, so the
        ' worker's completion can run before the form closes.
        While BackgroundWorker1.IsBusy
            ProcessEnabled = False
            Application.DoEvents()
        End While
    End Sub
    Private Sub tsmStatistics_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmStatistics.CheckedChanged
        ' The statistics pane is shown only while the menu item is checked.
        Me.scMain.Panel1Collapsed = Not DirectCast(sender, ToolStripMenuItem).Checked
    End Sub

    Private Sub chkMUX_Enable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMUX_Enable.CheckedChanged

        If chkMUX_Enable.Checked Then
            SplitContainer1.Panel1Collapsed = False
            Me.gridUID.SelectionMode = DataGridViewSelectionMode.ColumnHeaderSelect
            TabPageControl(Me.tpAntChart, True)
        Else
            SplitContainer1.Panel1Collapsed = True
            Me.gridUID.SelectionMode = DataGridViewSelectionMode.CellSelect
            TabPageControl(Me.tpAntChart, False)
        End If
        Me.tcMain.Update()

        ' Reshapes the grid for the new mode but keeps values (ClearFlg False), unless the no-keep
        ' option forces a full clear.
        ClearHoldUids(False, -1, -1)

    End Sub
#End Region

End Class
