' Tracks tag UIDs across read cycles and shows them in the held-UID grid, the memory-block grid,
' the time list and the antenna chart. After each background cycle UpdateOnCompleted refreshes
' every view in a fixed order and then starts the next command with AsyncRunCommand. In gridUID a
' gray cell is empty or not yet seen since the last reset, and a coloured cell was seen;
' UpdateHoldUids first fades old hits and then re-marks each UID in Stat.Uids through
' UpdateHoldUid. With MUX enabled each column is one channel and only column m_SelectCH - 1 is
' touched; without it the grid grows extra columns as it fills. AntiChataling rebuilds Stat.Uids
' from CBuff so that a tag missed for a few cycles stays listed.
Imports System.ComponentModel
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar

Imports BrightIdeasSoftware

Imports ZedGraph

Imports AlnoNex.Asi
Imports AlnoNex.PcSc

Imports System.Threading.Thread

Partial Public Class demoMPX2
    Inherits System.Windows.Forms.Form

#Region "WPF Method"

    ''' <summary>
    ''' One-based channel number: every use subtracts 1 to get the gridUID column index.
    ''' </summary>
    Private m_SelectCH As Integer

    'holdされているデータをチェックするタグの行数

#End Region

    'マルチバックグラウンドタスク

    Private TimeOfUIDsFindKey As Integer

    Friend WithEvents optKeepUID_NON As System.Windows.Forms.RadioButton
    Friend WithEvents optKeepUID As System.Windows.Forms.RadioButton
    Friend WithEvents chkUnknown As System.Windows.Forms.CheckBox
    Friend WithEvents tpAntChart As System.Windows.Forms.TabPage

    ''' <summary>
    ''' Predicate for a List(Of TimeStat) search: TimeOfUIDsFindKey must be set before this is
    ''' passed to Find, because the key is read from the field and not passed in.
    ''' </summary>
    Private Function TimeOfUIDsFind(ts As TimeStat) As Boolean
        Return ts.UIDs = TimeOfUIDsFindKey
    End Function
    

    ''' <summary>
    ''' Searches the column range in column-major order for the UID's hex text. A matching cell is
    ''' recoloured and the search returns. The first empty cell ends the search: the UID is written
    ''' there, because cells are filled in this same order. Returns False only when unknown-checking
    ''' marks the cell as an error, and UpdateHoldUids counts the results on that basis. If every
    ''' cell in range is taken, the grid is enlarged and the UID goes into the new space.
    ''' </summary>
    Private Function UpdateHoldUid(ByVal uid As Int64) As Boolean

        Dim UID_str As String = MainForm.UID2Hex(uid), FirstCH As Integer, LastCH As Integer
        Dim ret As Boolean = True
        If chkMUX_Enable.Checked = True Then
            FirstCH = m_SelectCH - 1
            LastCH = m_SelectCH - 1
        Else
            FirstCH = 0
            LastCH = gridUID.ColumnCount - 1
        End If

        Dim nCh As Integer, nRow As Integer, LastRow As Integer = gridUID.RowCount - 1

        With gridUID
            For nCh = FirstCH To LastCH
                For nRow = 0 To LastRow
                    If .Rows(nRow).Cells(nCh).Value IsNot Nothing Then
                        If CType(.Rows(nRow).Cells(nCh).Value, String) = UID_str Then
                            ' A gray cell holding a value was kept through ClearHoldUids(False),
                            ' so this is its first hit since the reset and it adds to
                            ' HoldUidCount; Tag "1" marks the UID as registered.
                            If .Rows(nRow).Cells(nCh).Style.BackColor = Color.Gray And .Rows(nRow).Cells(nCh).Tag.ToString = "1" Then '一定回数連続でROMダンプされているか？
                                Stat.HoldUidCount += 1
                                Stat.NrmCount += 1 '登録済 
                                .Rows(nRow).Cells(nCh).Style.BackColor = DITECTED_BACKCOLOR
                                .Rows(nRow).Cells(nCh).Style.SelectionBackColor = DITECTED_BACKCOLOR
                            Else
                                If .Rows(nRow).Cells(nCh).Style.BackColor = Color.Gray Then Stat.HoldUidCount += 1
                                ' With both unknown-check options on, any UID whose Tag is not "1"
                                ' counts as an error on every hit. With either option off, every
                                ' repeat hit is normal.
                                If chkUnknown.Checked = True And optKeepUID.Checked = True And .Rows(nRow).Cells(nCh).Tag.ToString <> "1" Then
                                    '未登録は全てエラー
                                    Stat.ErrCount += 1
                                    .Rows(nRow).Cells(nCh).Style.BackColor = UPDATE_ERR_BACKCOLOR
                                    .Rows(nRow).Cells(nCh).Style.SelectionBackColor = UPDATE_ERR_BACKCOLOR
                                    ret = False
                                Else
                                    Stat.NrmCount += 1
                                    .Rows(nRow).Cells(nCh).Style.BackColor = UPDATE_BACKCOLOR
                                    .Rows(nRow).Cells(nCh).Style.SelectionBackColor = UPDATE_BACKCOLOR
                                End If
                            End If

                            Return ret
                        End If
                    Else
                        ' Empty cell: the UID is new to this range, so it is stored here and
                        ' counted once as held.
                        Stat.HoldUidCount += 1
                        .Rows(nRow).Cells(nCh).Value = UID_str
                        If chkUnknown.Checked = True And optKeepUID.Checked = True Then
                            '暫定登録処理を行うため、ホールド物は一旦エラーとする
                            .Rows(nRow).Cells(nCh).Style.BackColor = DITECTED_ERR_BACKCOLOR
                            .Rows(nRow).Cells(nCh).Style.SelectionBackColor = DITECTED_ERR_BACKCOLOR
                            ret = False
                        Else
                            .Rows(nRow).Cells(nCh).Style.BackColor = DITECTED_BACKCOLOR
                            .Rows(nRow).Cells(nCh).Style.SelectionBackColor = DITECTED_BACKCOLOR
                        End If
                        Return ret
                    End If
                Next nRow
            Next nCh

            ' Reached only when every scanned cell holds some other UID, so the grid must grow
            ' before the UID can be stored.
            Stat.HoldUidCount += 1

            If chkMUX_Enable.Checked = True Then
                ' Adds five rows at the end, so LastRow becomes the new row count and the new rows
                ' are LastRow - 5 to LastRow - 1. For example, if m_HoldUidRows were 10, growing
                ' from 10 to 15 rows labels the last row "+", and growing to 20 labels it "20".
                .Rows.Insert(gridUID.RowCount, 5)
                LastRow = gridUID.RowCount
                If .RowCount Mod m_HoldUidRows = 0 Then
                    .Rows(LastRow - 1).HeaderCell.Value = LastRow.ToString
                Else
                    '追加だけ
                    .Rows(LastRow - 1).HeaderCell.Value = "+"
                End If

                For nRow = LastRow - 5 To LastRow - 1
                    For nCh = 0 To .ColumnCount - 1
                        .Rows(nRow).Cells(nCh).Value = Nothing
                        .Rows(nRow).Cells(nCh).Tag = ""
                        .Rows(nRow).Cells(nCh).Style.BackColor = Color.Gray
                    Next
                Next

                ' The UID goes into the first of the new rows, in the selected channel's column
                ' only.
                .Rows(LastRow - 5).Cells(m_SelectCH - 1).Value = UID_str
                .Rows(LastRow - 5).Cells(m_SelectCH - 1).Style.BackColor = DITECTED_BACKCOLOR
                .Rows(LastRow - 5).Cells(m_SelectCH - 1).Style.SelectionBackColor = DITECTED_BACKCOLOR
            Else
                ' Adds one column after the last one. Its header is the running index of its first
                ' cell, so it matches the headers ClearHoldUids sets: four columns of 20 rows give
                ' the new column the header "80" and the name "Column5".
                Dim nCol As Integer = LastCH + 1
                Dim nColName As String = "Column" + (nCol + 1).ToString()
                Dim nColHName As String = ((LastCH + 1) * gridUID.RowCount).ToString()
                .Columns.Add(nColName, nColHName)
                .Columns(nCol).ReadOnly = True
                .Columns(nCol).Width = .Columns(0).Width
                ' Grid columns are kept NotSortable because ColumnHeaderSelect mode, used when MUX
                ' is on, does not allow automatically sortable columns.
                .Columns(nCol).SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns(nCol).Resizable = DataGridViewTriState.False

                ' No rows were added in this branch, so the old LastRow still covers every row of
                ' the new column.
                For nRow = 0 To LastRow
                    .Rows(nRow).Cells(nCol).Value = Nothing
                    .Rows(nRow).Cells(nCol).Tag = ""
                    .Rows(nRow).Cells(nCol).Style.BackColor = Color.Gray
                Next
                .Rows(0).Cells(nCol).Value = UID_str
                .Rows(0).Cells(nCol).Style.BackColor = DITECTED_BACKCOLOR
            End If

        End With
        Return ret
    End Function

    ''' <summary>
    ''' In MUX mode, rewrites every channel header and marks with an arrow the column whose
    ''' one-based number equals the channel GetNextCH returns. With MUX off the headers are left as
    ''' they are, because they then hold cell indexes.
    ''' </summary>
    Private Sub UpdateHoldUidCH()
        Dim FirstCH As Integer, LastCH As Integer, nCh As Integer
        FirstCH = 0
        LastCH = gridUID.ColumnCount - 1
        Dim SelectCH As Integer = GetNextCH()
        If chkMUX_Enable.Checked = True Then
            With gridUID
                For nCh = FirstCH To LastCH
                    If nCh = SelectCH - 1 Then
                        .Columns(nCh).HeaderText = "CH" + (nCh + 1).ToString + " ←"
                    Else
                        .Columns(nCh).HeaderText = "CH" + (nCh + 1).ToString
                    End If
                Next
            End With
        End If
    End Sub

    ''' <summary>
    ''' Runs once per cycle. First, every coloured cell in range is demoted to white, or to orange
    ''' for a provisional unregistered UID, so that only UIDs hit this cycle show detection colours.
    ''' Then each UID in Stat.Uids is placed, the error checks and antenna chart are updated, and
    ''' the count labels are shifted.
    ''' </summary>
    Private Sub UpdateHoldUids()
        Dim nCh As Integer, nRow As Integer, LastCH As Integer, LastRow As Integer
        Dim UpdateCount As Integer = 0, AddCount As Integer = 0, HoldUidDisp As String
        LastCH = gridUID.ColumnCount - 1
        LastRow = gridUID.RowCount - 1
        With gridUID
            Dim SelectCH As Integer = GetNextCH()
            .SuspendLayout()
            UpdateHoldUidCH()
            For nCh = 0 To LastCH
                ' Without MUX every column is refreshed; with MUX only the selected channel's
                ' column is.
                If chkMUX_Enable.Checked = False Or nCh = m_SelectCH - 1 Then
                    For nRow = 0 To LastRow
                        If .Rows(nRow).Cells(nCh).Value IsNot Nothing AndAlso .Rows(nRow).Cells(nCh).Style.BackColor <> Color.Gray Then
                            ' A cell with no Tag is treated like Tag "" and therefore as
                            ' unregistered.
                            If .Rows(nRow).Cells(nCh).Tag Is Nothing Then
                                HoldUidDisp = ""
                            Else
                                HoldUidDisp = .Rows(nRow).Cells(nCh).Tag.ToString
                            End If
                            If chkUnknown.Checked = True And optKeepUID.Checked = True And HoldUidDisp <> "1" Then
                                '暂定登録中
                                .Rows(nRow).Cells(nCh).Style.BackColor = System.Drawing.Color.Orange
                                .Rows(nRow).Cells(nCh).Style.SelectionBackColor = System.Drawing.Color.Orange
                            Else
                                .Rows(nRow).Cells(nCh).Style.BackColor = System.Drawing.Color.White
                                .Rows(nRow).Cells(nCh).Style.SelectionBackColor = System.Drawing.Color.White
                            End If
                        End If
                    Next
                End If
            Next

            If Stat.Uids IsNot Nothing Then
                For Each uid As Int64 In Stat.Uids
                    ' UpdateHoldUid returns True for normal or registered hits and False for cells
                    ' marked as errors, so AddCount here counts the error or provisional cells.
                    If UpdateHoldUid(uid) = True Then
                        UpdateCount += 1
                    Else
                        AddCount += 1
                    End If
                Next
            End If

            ' With unknown-checking on, the chart gets the total of both counts and the error
            ' count separately; otherwise every hit is reported as normal, with zero errors.
            If chkUnknown.Checked = True And optKeepUID.Checked = True Then
                ClearErrUids(False)
                CheckErrUids(False)
                EditAntChart(m_SelectCH - 1, True, UpdateCount + AddCount, UpdateCount, AddCount)
            Else
                EditAntChart(m_SelectCH - 1, False, UpdateCount, UpdateCount, 0)
            End If
            .ResumeLayout()
            ' Mono's DataGridView does not repaint a cell when only its colour changes
            .Invalidate()

        End With
        lblTotalCount.Text = Stat.HoldUidCount.ToString("#,##0")
        ' A history of eight per-cycle UID counts, newest in lblCount1. The copies run from 8 down
        ' to 1 so that each label is read before it is overwritten, and the oldest value is
        ' dropped.
        lblCount8.Text = lblCount7.Text
        lblCount7.Text = lblCount6.Text
        lblCount6.Text = lblCount5.Text
        lblCount5.Text = lblCount4.Text
        lblCount4.Text = lblCount3.Text
        lblCount3.Text = lblCount2.Text
        lblCount2.Text = lblCount1.Text
        lblCount1.Text = Stat.UidCount.ToString("#,##0")
        lblReg.Text = Stat.RegCount.ToString()
        lblNrm.Text = Stat.NrmCount.ToString()
        lblErr.Text = Stat.ErrCount.ToString()

    End Sub

    ''' <summary>
    ''' Reshapes gridUID and resets it. With ClearFlg True all rows are rebuilt empty. With it
    ''' False, the values and Tags stay, and every cell is only greyed, so that the next cycle
    ''' counts the kept UIDs as held again. The defaults of -1 mean m_HoldUidRows rows and 4
    ''' columns. The "no keep" option always forces a full clear.
    ''' </summary>
    Private Sub ClearHoldUids(ByVal ClearFlg As Boolean, Optional ByVal nRowCount As Integer = -1, Optional ByVal nColCount As Integer = -1)
        Dim nRow As Integer, nCh As Integer, nSplitPos As Integer

        If nRowCount = -1 Then
            nRowCount = m_HoldUidRows
        End If
        If nColCount = -1 Then
            nColCount = 4
        End If
        With gridUID
            .SuspendLayout()
            If optKeepUID_NON.Checked Then
                ClearFlg = True
            End If
            ' MUX mode fixes the column count at 4 or 16 channels. Without MUX and with keep
            ' selected, the current count is kept, so columns that UpdateHoldUid has added
            ' survive.
            If chkMUX_Enable.Checked = True Then
                If optMUX_T4.Checked Then
                    nColCount = 4
                    .ScrollBars = ScrollBars.Vertical
                ElseIf optMUX_T16.Checked Then
                    nColCount = 16
                    .ScrollBars = ScrollBars.Both
                Else
                    nColCount = 4
                    .ScrollBars = ScrollBars.Vertical
                End If
            Else
                If optKeepUID.Checked Then
                    nColCount = .ColumnCount
                End If
                .ScrollBars = ScrollBars.Both
            End If

            ' Drops the surplus columns from the right-hand end until exactly nColCount remain.
            While nColCount < .ColumnCount
                .Columns.RemoveAt(nColCount)
            End While

            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' Cells without their own style show gray, which is the "empty or not seen" state that
            ' UpdateHoldUid tests for.
            .DefaultCellStyle.BackColor = Color.Gray
            .DefaultCellStyle.ForeColor = Color.Black
            .DefaultCellStyle.SelectionBackColor = Color.Gray
            .DefaultCellStyle.SelectionForeColor = Color.Black
            .SelectionMode = DataGridViewSelectionMode.CellSelect

            If ClearFlg = True Then
                .Rows.Clear()
                .Rows.Insert(0, nRowCount)
            Else
                ' Keeps the actual row count, including rows added by growth, so that the header
                ' loop below labels every row.
                nRowCount = .RowCount
                For nRow = 0 To nRowCount - 1
                    With .Rows(nRow)
                        ' Limited by ColumnCount because the columns still missing are only added
                        ' in the next loop.
                        For nCh = 0 To Math.Min(nColCount, gridUID.ColumnCount) - 1
                            .Cells(nCh).Style.BackColor = Color.Gray
                            .Cells(nCh).Style.SelectionBackColor = Color.Gray
                        Next
                    End With
                Next
            End If

            ' Adds any missing columns. Without MUX a header shows the index of its column's first
            ' cell: for 20 rows these are 0, 20, 40 and 60.
            For nCh = 0 To nColCount - 1
                If nCh >= .ColumnCount Then
                    .Columns.Add("Column" + (nCh + 1).ToString, "CH" + (nCh + 1).ToString)
                End If
                .Columns(nCh).Width = 110
                .Columns(nCh).SortMode = DataGridViewColumnSortMode.NotSortable
                If chkMUX_Enable.Checked = True Then
                    .Columns(nCh).HeaderText = "CH" + (nCh + 1).ToString
                Else
                    .Columns(nCh).HeaderText = (nCh * nRowCount).ToString
                End If
            Next

            For nRow = 0 To nRowCount - 1
                With .Rows(nRow)
                    For nCh = 0 To nColCount - 1
                        If ClearFlg = True Then
                            .Cells(nCh).Value = Nothing
                            .Cells(nCh).Tag = ""       '連続して取得された回数をカウントするTagにしよう
                        End If
                    Next
                    ' Every fifth row gets a header. A multiple of m_HoldUidRows shows its number
                    ' and the others show "+"; the tooltip always gives the number.
                    nSplitPos = nRow + 1
                    If nSplitPos Mod 5 = 0 Then
                        If nSplitPos Mod m_HoldUidRows = 0 Then
                            .HeaderCell.Value = (nSplitPos).ToString()
                            .HeaderCell.ToolTipText = nSplitPos.ToString()
                        Else
                            .HeaderCell.Value = "+"
                            .HeaderCell.ToolTipText = nSplitPos.ToString()
                        End If
                    End If
                End With
            Next


            ' Selection mode is set after the first cell is selected; ColumnHeaderSelect needs the
            ' NotSortable columns set above.
            .Rows(0).Cells(0).Selected = True
            If chkMUX_Enable.Checked = True Then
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
    End Sub


    ''' <summary>
    ''' Sets the block count from the mode: the read setting, 2 when writing the UID, the write
    ''' setting when writing, or 0 otherwise. It then rebuilds the columns as UID, STATUS, and one
    ''' column per block, so block n sits in column n + 1.
    ''' </summary>
    Private Sub ClearMemoryBlock()
        Dim nCol As Integer

        If optRead.Checked = True Then
            Stat.BlockCount = CType(numBlock.Value, Integer)
        ElseIf optWrite.Checked = True Then
            If optWriteUID.Checked Then
                Stat.BlockCount = 2
            Else
                Stat.BlockCount = CType(numWriteBlock.Value, Integer)
            End If
        Else
            Stat.BlockCount = 0
        End If

        With gridMemoryBlock
            .SuspendLayout()
            .Rows.Clear()
            .Columns.Clear()
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Columns.Add("colUID", "UID")
            .Columns(0).Width = 110
            If Stat.BlockCount > 0 Then
                .Columns.Add("colStat", " STATUS")
                .Columns(1).Width = 65
                .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                For nCol = 1 To Stat.BlockCount
                    .Columns.Add("colBLK" + nCol.ToString, " Block - " + nCol.ToString)
                    .Columns(nCol + 1).Width = 80
                    .Columns(nCol + 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns(nCol + 1).SortMode = DataGridViewColumnSortMode.NotSortable
                Next
            End If
            .ResumeLayout()
        End With
    End Sub

    ''' <summary>
    ''' Whites out all rows, then finds the row of each UID in Stat.Uids by its hex text or appends
    ''' a new row. It then fills the status and block bytes for that UID from m_BlockStatus and
    ''' m_BlockMemory, using the same index. Any exception is shown in a message box and stops the
    ''' update.
    ''' </summary>
    Private Sub UpdateMemoryBlock()
        Try
            Dim uid As String, found As Boolean, nRow As Integer, nCol As Integer, nCell As Integer
            With gridMemoryBlock
                .SuspendLayout()
                For nRow = 0 To .Rows.Count - 1
                    .Rows(nRow).DefaultCellStyle.BackColor = Color.White
                    .Rows(nRow).DefaultCellStyle.SelectionBackColor = Color.White
                Next

                For nCol = 0 To Stat.UidCount - 1
                    uid = MainForm.UID2Hex(Stat.Uids(nCol))
                    '前のデータをアップデート
                    For nRow = 0 To .Rows.Count - 1
                        ' Every row's UID cell is written on creation, so Value is not Nothing
                        ' here.
                        If .Rows(nRow).Cells(0).Value.ToString = uid Then
                            .Rows(nRow).DefaultCellStyle.BackColor = UPDATE_BACKCOLOR
                            .Rows(nRow).DefaultCellStyle.SelectionBackColor = UPDATE_BACKCOLOR
                            found = True
                            Exit For
                        End If
                    Next

                    ' If no row matched, the For loop has run out and left nRow equal to the row
                    ' count, so a new row is appended at that index. After Exit For, nRow stays at
                    ' the matching row.
                    If nRow = .RowCount Then
                        .Rows.Add()
                        .Rows(nRow).HeaderCell.Value = (nRow + 1).ToString
                        For nCell = 0 To .ColumnCount - 1
                            .Rows(nRow).Cells(nCell).Value = ""
                        Next
                        .Rows(nRow).DefaultCellStyle.BackColor = DITECTED_BACKCOLOR
                        .Rows(nRow).DefaultCellStyle.SelectionBackColor = DITECTED_BACKCOLOR
                        .Rows(nRow).Cells(0).Value = uid
                    End If


                    If Stat.BlockCount > 0 Then
                        ' A status of 1 or 3 shows the data; 2 shows placeholders; any other
                        ' status leaves the row's cells unchanged.
                        If m_BlockStatus(nCol) = 1 Or m_BlockStatus(nCol) = 3 Then
                            If m_BlockStatus(nCol) = 1 Then
                                .Rows(nRow).Cells(1).Value = "NORMAL"
                            Else
                                .Rows(nRow).Cells(1).Value = "VERIFY NG"
                            End If
                            For nCell = 1 To Stat.BlockCount
                                ' Each block is four bytes at offsets (block - 1) * 4 to + 3 in
                                ' the UID's memory row. For example, block 2 uses bytes 4 to 7,
                                ' and a byte value of 10 prints as "0A".
                                .Rows(nRow).Cells(nCell + 1).Value = Hex(m_BlockMemory(nCol, (nCell - 1) * 4 + 0)).PadLeft(2, "0"c) + " " +
                                                                     Hex(m_BlockMemory(nCol, (nCell - 1) * 4 + 1)).PadLeft(2, "0"c) + " " +
                                                                     Hex(m_BlockMemory(nCol, (nCell - 1) * 4 + 2)).PadLeft(2, "0"c) + " " +
                                                                     Hex(m_BlockMemory(nCol, (nCell - 1) * 4 + 3)).PadLeft(2, "0"c)
                            Next
                        ElseIf m_BlockStatus(nCol) = 2 Then
                            .Rows(nRow).Cells(1).Value = "ERROR"
                            For nCell = 1 To Stat.BlockCount
                                .Rows(nRow).Cells(nCell + 1).Value = "## ## ## ##"
                            Next
                        End If
                    End If
                Next
                .ResumeLayout()
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub UpdateMemoryBlockSub(ByVal uid As Long)
        MainForm.UID2Hex(uid)

        With gridMemoryBlock

        End With

    End Sub

    ''' <summary>
    ''' Filters Stat.Uids against chattering. First every buffered entry gets Countup; then each UID
    ''' read this cycle is Reset, or added under its string key. Because Countup runs first, a tag
    ''' seen this cycle always ends up reset. Entries whose LostCount exceeds
    ''' Stat.AntiChattalingLevel are dropped, and Stat.Uids is rebuilt from the buffer in buffer
    ''' order.
    ''' </summary>
    Private Sub AntiChataling(ByVal count As Integer, ByRef uids() As Int64)
        Dim l As Int64, s As String

        For Each u As UidStatus In CBuff
            u.Countup()
        Next

        If Not Stat.Uids Is Nothing And count > 0 Then
            For Each l In Stat.Uids
                s = ASI4API.UidToString(l)
                ' The keyed lookup throws when the UID is not in CBuff yet, and the Catch adds it
                ' instead.
                Try
                    DirectCast(CBuff.Item(s), UidStatus).Reset()
                Catch ex As Exception
                    CBuff.Add(New UidStatus(l), s) 'キーを指定します
                End Try
            Next
        End If

        ' Walks backwards through the one-based buffer so that a removal never shifts entries not
        ' yet checked.
        For i As Integer = CBuff.Count To 1 Step -1
            If DirectCast(CBuff.Item(i), UidStatus).LostCount > Stat.AntiChattalingLevel Then CBuff.Remove(i)
        Next

        ' An empty buffer gives ReDim an upper bound of -1, which is a zero-length array.
        ReDim Stat.Uids(CBuff.Count - 1)
        For i As Integer = 1 To CBuff.Count
            Stat.Uids(i - 1) = DirectCast(CBuff.Item(i), UidStatus).uid
        Next

    End Sub


    Private Delegate Sub UpdateChart1Delegate()

    ''' <summary>
    ''' TimeOfUIDs holds one TimeStat per distinct UID count. The current count's entry is updated
    ''' with this cycle's lap time, or created; on creation VirtualListSize grows so the virtual
    ''' list can show the new row. The list is re-sorted before IndexOf, so the selection lands on
    ''' the entry's sorted position, and then the detect-time chart is redrawn.
    ''' </summary>
    Private Sub UpdateChart1()
        Dim ts As TimeStat
        Dim tois As List(Of TimeStat) = TimeOfUIDs

        ts = tois.Find(AddressOf New TimeStatFind(Stat.UidCount).Match)
        If ts Is Nothing Then
            ts = New TimeStat(Stat.UidCount, Stat.BgwRapTime)
            tois.Add(ts)
            With lvTimeOfUids
                .VirtualListSize = tois.Count
            End With
        Else
            ts.Update(Stat.BgwRapTime)
        End If

        With lvTimeOfUids
            If .Sorting <> Windows.Forms.SortOrder.None Then .Sort()
            .SelectedIndex = .IndexOf(ts)
            .BuildList()
        End With

        Update_DetectTimeChart()
    End Sub

    ''' <summary>
    ''' Refreshes the views in order after a cycle. Any exception is swallowed so that
    ''' AsyncRunCommand always runs and the command loop keeps going.
    ''' </summary>
    Private Sub UpdateOnCompleted()
        Try
            If tsmBeepOnCompleted.Checked Then
                MainForm.m_MIDI.Play(96, 15, 0, 127)
            End If

            UpdateListingUids()
            UpdateChart1()
            UpdateHoldUids()
            UpdateMemoryBlock()
            StatisticsUpdate(1)

        Catch ex As Exception

        End Try
        AsyncRunCommand()
    End Sub

    ''' <summary>
    ''' Shows or hides a tab only once the form has loaded; a tab that is shown again is added only
    ''' if absent and is then selected.
    ''' </summary>
    Private Sub TabPageControl(ByVal tab As TabPage, ByVal visible As Boolean)
        If Loaded Then
            With tcMain
                If visible Then
                    If Not .TabPages.Contains(tab) Then
                        .TabPages.Add(tab)
                        .SelectedTab = tab
                    End If
                Else
                    .TabPages.Remove(tab)
                End If
            End With
        End If
    End Sub

    Private Sub tsmTillingUIDs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmTillingUIDs.Click
        tcMain.SelectedTab = tpListingUIDs
        lvTagList.View = View.Tile
    End Sub

    Private Sub tsmListingUIDs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmListingUIDs.Click
        tcMain.SelectedTab = tpListingUIDs
        lvTagList.View = View.Details
    End Sub

    Private Sub tsmTimeChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmTimeChart.Click
        tcMain.SelectedTab = tpTimeChart
    End Sub

    ''' <summary>
    ''' Keeps pumping messages, with ProcessEnabled False on each pass, until the background worker
    ''' stops. It then gives the IO packet callback back to MainForm's handler.
    ''' </summary>
    Private Sub demoMPX2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        While BackgroundWorker1.IsBusy
            ProcessEnabled = False
            Application.DoEvents()
        End While
        AsiRw.OnIOPacket = New ASI4API.IOPacketHandler(AddressOf MainForm.PacketHandler)
    End Sub

    Private Sub tsmStatistics_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmStatistics.CheckedChanged
        ' The statistics panel is collapsed exactly when the menu item is unchecked.
        scMain.Panel1Collapsed = Not CType(sender, ToolStripMenuItem).Checked
    End Sub

    ''' <summary>
    ''' Switching MUX mode changes the column meaning between channels and cell indexes.
    ''' ClearHoldUids(False) then reshapes the columns while keeping the stored UIDs. The channel
    ''' panel and the antenna tab are shown only in MUX mode.
    ''' </summary>
    Private Sub chkMUX_Enable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMUX_Enable.CheckedChanged
        If chkMUX_Enable.Checked = True Then
            SplitContainer1.Panel1Collapsed = False
            gridUID.SelectionMode = DataGridViewSelectionMode.ColumnHeaderSelect
            TabPageControl(tpAntChart, True)
        Else
            SplitContainer1.Panel1Collapsed = True
            gridUID.SelectionMode = DataGridViewSelectionMode.CellSelect
            TabPageControl(tpAntChart, False)
        End If
        tcMain.Update()
        ClearHoldUids(False)
    End Sub

End Class
