' Form code that loads saved UID layouts into the gridUID grid, marks UIDs that appear under
' another column, keeps per-antenna result statistics, and draws tag tiles for an ObjectListView.
' btnLoadUID_Click reads a tab-separated file whose three header lines set the multiplexer mode
' and view position. It then fills grid columns with registered UIDs tagged "1" and shaded gray.
' Selecting a grid column runs ClearErrUids and then CheckErrUids, which compare the unregistered
' UIDs in that column against registered UIDs elsewhere. EditAntChart and ClearAntChart maintain
' the sixteen m_gridCH grids, and TagTileRenderer colours each TagItem tile by its LostCount.
Option Explicit On
Imports System.Management

Imports ASI4KLIB
Imports BrightIdeasSoftware


Partial Public Class demoAntiCollision
    Inherits System.Windows.Forms.Form

    Public Delegate Sub SimpleDelegate()

    ' アンテナ統計
    '-----------------------------------------------------------------------------------
    Structure StatAntenna
        ''' <summary>
        ''' Per-antenna tallies of total, OK and NG results.
        ''' </summary>
        Dim TotalCount As Integer
        Dim OKCount As Integer
        Dim NGCount As Integer
    End Structure

    ' 全体統計
    '-----------------------------------------------------------------------------------
    Public Structure StatVals
        ''' <summary>
        ''' Whole-run statistics. The Bgw timestamps mark the end of each scan stage in order, and
        ''' each of the three RapSecs properties below subtracts the previous stage's stamp.
        ''' </summary>
        Dim ProcessCount As Long
        Dim StartTime As Date ' 開始時刻
        Dim LastTime As Date  ' 判定最終時刻
        Dim SaveTime As Date  ' 保存時刻
        Dim BgwStartTime As Date
        Dim BgwEndInventory2 As Date
        Dim BgwEndGetUids As Date
        Dim BgwEndAntiChataling As Date
        Dim BgwReadStartTime As Date
        Dim BgwReadEndTime As Date
        Dim BgwWriteStartTime As Date
        Dim BgwWriteEndTime As Date
        Dim BgwRapTime As TimeSpan
        Dim SumRapTime As TimeSpan
        Dim SumReadTime As TimeSpan
        Dim SumWriteTime As TimeSpan
        Dim ReadCount As Long
        Dim WriteCount As Long
        Dim MaxRapSecs As Double
        Dim MinRapSecs As Double
        Dim MaxReadSecs As Double
        Dim MinReadSecs As Double
        Dim MaxWriteSecs As Double
        Dim MinWriteSecs As Double
        Dim AntiChattalingLevel As Integer
        Dim LastStatus As Integer

        Dim Uids() As Int64
        Dim UidCount As Integer
        Dim MaxUidCount As Integer
        Dim HoldUidCount As Integer  '２度見してないColumn (UID配列番号）より前のColumn数
        Dim BlockCount As Integer    '現在処理中のBlock数(Columnを各到着時に１ずつインクリメント）
        Dim RegCount As Integer      '登録済み　TopUid数
        Dim NrmCount As Integer      '正常探知UID数
        Dim ErrCount As Integer      '異常探知(v_Uids(i) <> g_Uids(i)、又は登録済みUID数) UID数

#Region "1st Scan"
        ''' <summary>
        ''' Duration of the first stage, from BgwStartTime to BgwEndInventory2; a start at t and an
        ''' end at t + 0.4 s give 0.4.
        ''' </summary>
        ReadOnly Property InventoryRapSecs() As Double
            Get
                Return (BgwEndInventory2 - BgwStartTime).TotalSeconds
            End Get
        End Property
#End Region

#Region "2nd Scan"
        ''' <summary>
        ''' Starts where the inventory stage ended, so when the stamps are set in order the three
        ''' stage durations add up to BgwEndAntiChataling minus BgwStartTime.
        ''' </summary>
        ReadOnly Property GetUidsRapSecs() As Double
            Get
                Return (BgwEndGetUids - BgwEndInventory2).TotalSeconds
            End Get
        End Property
#End Region

#Region "3rd Scan"
        ReadOnly Property AntiChatalingRapSecs() As Double
            Get
                Return (BgwEndAntiChataling - BgwEndGetUids).TotalSeconds
            End Get
        End Property
#End Region

    End Structure

    '読込み時の処理
    '========================================================================================
    Private Sub btnLoadUID_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoadUID.Click
        ' Loads a UID layout file. The header is made of MPX, ROW and COL lines, each
        ' "name<TAB>value", and the body of lines "column<TAB>uid". Consecutive body lines with
        ' the same column number fill that grid column from row 0 downward.
        Dim FNme As String = "", txtCaption() As String
        ' -1 marks that no file number has been taken yet, so the error handler closes only a file
        ' that was opened.
        Dim FN As Integer = -1
        ' bOptUidType holds the next row index within the current grid column, and bRowCount holds
        ' the grid column index taken from the file.
        Dim bOptUidType As Integer = 0
        Dim bRowCount As Integer = 0
        Dim bFileErr As Boolean = False
        ' Both stay -1 when the ROW or COL line is missing or not numeric; they are passed to
        ' ClearHoldUids as they are.
        Dim nViewRow As Integer = -1
        Dim nViewColumn As Integer = -1

        Try
            OpenFileDialog2.FileName = ""
            OpenFileDialog2.Title = "UID保存ファイルを選択して下さい"
            OpenFileDialog2.Filter = "UID保存ファイル (*.lst)|*.lst|テキストファイル (*.txt)|*.txt|すべてのファイル|*.*"
            OpenFileDialog2.CheckFileExists = True
            If (OpenFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                FNme = OpenFileDialog2.FileName
            End If
            'ファイル名が有効なら
            If FNme = "" Then
                ' Cancelling the dialog leaves FNme empty, so nothing is changed.
                Exit Sub

            End If

            '1行目にて各種情報がある
            FN = FreeFile()
            FileOpen(FN, FNme, OpenMode.Input)
            '=====================================================
            'ＣＳＶファイルフォーマット
            '-----------------------------------------------------
            'MPX    (MULTIPLEXER 0=OFF, 4=T4, 16=T16)
            'ROW    (past view LINE NUMBER)
            'COL    (past view COLUMN NUMBER)
            '-----------------------------------------------------
            'MPX    16
            'ROW    50
            'COL    2
            '				:								:
            '=====================================================

            txtCaption = LineInput(FN).Split(Chr(&H9))
            'フォーマットチェック
            If txtCaption.Length < 2 OrElse txtCaption(0) <> "MPX" OrElse (txtCaption(1) <> "0" And txtCaption(1) <> "4" And txtCaption(1) <> "16") Then
                bFileErr = True
            Else
                ' MPX 0 turns the multiplexer off; 4 or 16 turns it on with the T4 or T16 option
                ' and then calls ctrlMUX.
                If txtCaption(1) = "0" Then
                    chkMUX_Enable.Checked = False
                Else
                    chkMUX_Enable.Checked = True
                    If txtCaption(1) = "4" Then
                        optMUX_T4.Checked = True
                    Else
                        optMUX_T16.Checked = True
                    End If
                    ctrlMUX()
                End If

                ' The ROW and COL lines are read even when they fail their checks. A malformed one
                ' is consumed and its value stays -1 without rejecting the file; only a bad MPX
                ' line aborts the load.
                txtCaption = LineInput(FN).Split(Chr(&H9))
                'フォーマットチェック
                If txtCaption.Length < 2 OrElse txtCaption(0) <> "ROW" OrElse IsNumeric(txtCaption(1)) = False Then
                Else
                    nViewRow = CInt(Val(txtCaption(1)))

                    txtCaption = LineInput(FN).Split(Chr(&H9))
                    'フォーマットチェック
                    If txtCaption.Length < 2 OrElse txtCaption(0) <> "COL" OrElse IsNumeric(txtCaption(1)) = False Then
                    Else
                        nViewColumn = CInt(Val(txtCaption(1)))
                    End If

                End If
            End If

            If bFileErr = True Then
                MsgBox("ファイルフォーマットが不正なため、読み込めません", MsgBoxStyle.Exclamation)
                FileClose(FN)
                Exit Sub
            End If

            ' The grid is cleared, using the view position from the header, before any UID is
            ' placed; RegCount then counts each UID loaded.
            ClearHoldUids(True, nViewRow, nViewColumn)
            Stat.RegCount = 0
            With gridUID
                .SuspendLayout()
                ' Setting bFileErr inside the loop ends it at the next test, which Continue Do
                ' jumps straight to.
                Do While (Not EOF(FN)) And (bFileErr = False)
                    txtCaption = LineInput(FN).Split(Chr(&H9))
                    '２項目（Column No. / Data) なら
                    If txtCaption.Length >= 2 AndAlso IsNumeric(txtCaption(0)) Then
                        ' A new column number restarts the row index at 0. Returning to an earlier
                        ' column number later in the file writes that column again from row 0.
                        If bRowCount <> Val(txtCaption(0)) Then
                            bRowCount = CInt(Val(txtCaption(0)))
                            bOptUidType = 0
                            ' In multiplexer mode the grid cannot grow past its channel columns,
                            ' so the load stops. Otherwise a column is added and headed with
                            ' column × m_HoldUidRows.
                            If bRowCount >= .ColumnCount Then
                                If chkMUX_Enable.Checked = True Then
                                    MsgBox("マルチプレクサのCH数を超えています", MsgBoxStyle.Exclamation)
                                    bFileErr = True
                                    Continue Do
                                Else
                                    .Columns.Add("Column" & (bRowCount + 1).ToString, "")
                                    .Columns(bRowCount).HeaderText = (bRowCount * m_HoldUidRows).ToString
                                End If
                            End If
                            ' Headers are set on each column change: CH1, CH2 and so on with the
                            ' multiplexer, or column × m_HoldUidRows without it. For example,
                            ' column 2 with m_HoldUidRows = 50 gives "100".
                            If chkMUX_Enable.Checked = True Then
                                .Columns(bRowCount).HeaderText = "CH" & (bRowCount + 1).ToString()
                            Else
                                .Columns(bRowCount).HeaderText = (bRowCount * m_HoldUidRows).ToString
                            End If
                        End If
                        ' Rows grow in blocks of five, gray by default. The last new row's header
                        ' shows the total when RowCount is a multiple of 10, else "+". Going from
                        ' 5 to 10 rows labels row 9 "10"; going from 10 to 15 labels row 14 "+".
                        If bOptUidType >= .RowCount Then
                            .RowsDefaultCellStyle.BackColor = Color.Gray
                            .RowsDefaultCellStyle.ForeColor = Color.Black
                            .Rows.Insert(bOptUidType, 5)
                            If (.RowCount Mod 10) = 0 Then
                                .Rows(bOptUidType + 4).HeaderCell.Value = (bOptUidType + 5).ToString()
                            Else
                                .Rows(bOptUidType + 4).HeaderCell.Value = "+"
                            End If
                        End If
                        .Rows(bOptUidType).Cells(bRowCount).Style.ForeColor = Color.Black
                        .Rows(bOptUidType).Cells(bRowCount).Style.BackColor = Color.Gray
                        .Rows(bOptUidType).Cells(bRowCount).Value = txtCaption(1)
                        ' Tag "1" together with the gray backing marks a registered UID;
                        ' CheckErrUids uses both to tell registered cells from newly read ones.
                        .Rows(bOptUidType).Cells(bRowCount).Tag = "1"
                        bOptUidType += 1
                        Stat.RegCount += 1
                    End If
                Loop
                .ResumeLayout()
                ' Switches to keep mode, which enables chkUnknown through
                ' optKeepUID_CheckedChanged when the state changes.
                optKeepUID.Checked = True
            End With
            FileClose(FN)
        Catch ex As Exception
            ' Resumes layout in case the exception came from inside the suspended block; FN is
            ' closed only if FreeFile assigned one.
            gridUID.ResumeLayout()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            If FN <> -1 Then
                FileClose(FN)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Hidden toggle for chkRejectErrUID: it appears only when exactly three right-clicks were
    ''' counted before the double-click. Any other double-click while the box is hidden resets the
    ''' counter. Hiding the box returns early and leaves the counter as it was.
    ''' </summary>
    Private Sub lblTotalCount_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTotalCount.DoubleClick
        If chkRejectErrUID.Visible = True Then
            chkRejectErrUID.Visible = False
            Exit Sub
        ElseIf m_UidRejectFlg = 3 Then
            chkRejectErrUID.Visible = True
        End If
        m_UidRejectFlg = 0
    End Sub

    Private Sub lblTotalCount_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTotalCount.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Each right-click adds one to the counter that the double-click handler reads.
            m_UidRejectFlg += 1
        End If
    End Sub

    ''' <summary>
    ''' The trigger-UID option and numWait3 are usable only while inventory is on.
    ''' </summary>
    Private Sub chkInventory_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInventory.CheckedChanged
        chkTrigUID.Enabled = chkInventory.Checked
        numWait3.Enabled = chkInventory.Checked
    End Sub

    ''' <summary>
    ''' Unknown-UID detection exists only in keep mode, so leaving keep mode also unchecks it.
    ''' </summary>
    Private Sub optKeepUID_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optKeepUID.CheckedChanged
        chkUnknown.Enabled = optKeepUID.Checked
        If optKeepUID.Checked = False Then
            chkUnknown.Checked = False
        End If
    End Sub

    Private Sub gridUID_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridUID.CellContentClick
    End Sub

    ''' <summary>
    ''' Old marks are cleared before new ones are painted. m_SelectedColumn is updated last so that
    ''' ClearErrUids still sees the previous column on deselection.
    ''' </summary>
    Private Sub gridUID_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles gridUID.SelectionChanged
        If gridUID.SelectedColumns.Count > 0 Then
            ClearErrUids(True)
            CheckErrUids(True)
            m_SelectedColumn = gridUID.SelectedColumns(0).Index
        ElseIf m_SelectedColumn <> -1 Then
            ClearErrUids(True)
            m_SelectedColumn = -1
        End If
    End Sub
    ''' <summary>
    ''' Resets the background of every filled cell, column by column, to that cell's own
    ''' SelectionBackColor, stopping each column at its first empty cell. bCtlSuspend chooses
    ''' whether grid layout is suspended during the pass.
    ''' </summary>
    Private Sub ClearErrUids(ByVal bCtlSuspend As Boolean)
        Dim Col As Integer
        Dim Row As Integer
        ' Marks are only handled in keep mode with unknown detection on, and with a column
        ' selected or just deselected (m_SelectedColumn still set), so deselection clears them.
        If (gridUID.SelectedColumns.Count < 1 And m_SelectedColumn = -1) OrElse chkUnknown.Checked = False OrElse optKeepUID.Checked = False Then
            Exit Sub
        End If

        With gridUID
            If bCtlSuspend = True Then .SuspendLayout()
            For Col = 0 To .Columns.Count - 1
                For Row = 0 To .Rows.Count - 1
                    If .Rows(Row).Cells(Col).Value Is Nothing Then Exit For
                    .Rows(Row).Cells(Col).Style.BackColor = .Rows(Row).Cells(Col).Style.SelectionBackColor
                Next
            Next
            If bCtlSuspend = True Then .ResumeLayout()
        End With
    End Sub
    ''' <summary>
    ''' Paints yellow every registered cell in other columns whose text equals an unregistered UID
    ''' in the selected column. A UID read under one column but registered under another then stands
    ''' out. The work grows with rows squared times columns.
    ''' </summary>
    Private Sub CheckErrUids(ByVal bCtlSuspend As Boolean)
        Dim Col As Integer
        Dim Row As Integer
        Dim strCaption As String
        Dim Item As Integer


        If gridUID.SelectedColumns.Count < 1 OrElse chkUnknown.Checked = False OrElse optKeepUID.Checked = False Then
            Exit Sub
        End If
        Col = gridUID.SelectedColumns(0).Index

        With gridUID
            If bCtlSuspend = True Then .SuspendLayout()
            For Row = 0 To .Rows.Count - 1
                ' A column's entries are contiguous from row 0, so the first empty or blank cell
                ' ends the scan.
                If .Rows(Row).Cells(Col).Value Is Nothing Then Exit For
                strCaption = .Rows(Row).Cells(Col).Value.ToString

                If strCaption.Trim = "" Then Exit For
                ' Only cells that are neither tagged "1" nor gray, that is, not loaded from a
                ' file, are looked up.
                If .Rows(Row).Cells(Col).Tag.ToString <> "1" And .Rows(Row).Cells(Col).Style.BackColor <> Color.Gray Then
                    'Columnをまわしています
                    Dim Column As Integer

                    For Column = 0 To .Columns.Count - 1
                        If Column <> Col Then
                            For Item = 0 To .Rows.Count - 1
                                ' Registered cells in each other column are contiguous from row 0,
                                ' so the search of that column stops at the first empty or
                                ' untagged cell.
                                If .Rows(Item).Cells(Column).Value Is Nothing _
                                           OrElse .Rows(Item).Cells(Column).Tag.ToString <> "1" Then Exit For

                                If .Rows(Item).Cells(Column).Value.ToString = strCaption Then
                                    .Rows(Item).Cells(Column).Style.BackColor = Color.Yellow
                                End If
                            Next

                        End If
                    Next
                End If
            Next
            If bCtlSuspend = True Then .ResumeLayout()
        End With


    End Sub
    '   nAnt    アンテナ番号      bCheck      検知アンテナ？
    Private Sub EditAntChart(ByVal nAnt As Integer, ByVal bCheck As Boolean, ByVal nTotal As Integer, ByVal nOK As Integer, ByVal nNG As Integer)
        ' Adds one lap to the antenna's grid. Rows are keyed by the three counts as 3-digit text;
        ' total 12, OK 10 and NG 2 give "012010002". Column 4 holds hits, 5 the average, 6 the
        ' minimum, 7 the maximum and 8 the running sum of lap seconds.
        Dim keyCaption As String
        Dim nHitCount As Integer
        Dim i As Integer
        Dim S1 As Double
        Dim S2 As Double
        Dim S3 As Double
        Dim S4 As Double

        ' Lap seconds rounded to two decimals; stored sums and averages use the rounded value.
        Dim S As Double = Val(Format(Stat.BgwRapTime.TotalSeconds, "0.00"))

        keyCaption = Format(nTotal, "000") & Format(nOK, "000") & Format(nNG, "000")

        With m_gridCH(nAnt)
            Dim nItemCount As Integer = .Rows.Count() - 1
            For i = 0 To nItemCount
                If .Rows(i).Cells(0).Value.ToString = keyCaption Then
                    nHitCount = CInt(.Rows(i).Cells(4).Value)

                    nHitCount += 1
                    .Rows(i).Cells(4).Value = nHitCount
                    S1 = CDbl(.Rows(i).Cells(6).Value)
                    S2 = CDbl(.Rows(i).Cells(7).Value)
                    S3 = Val(Format(CDbl(.Rows(i).Cells(8).Value), "0.00"))
                    ' Example: 2 hits with a sum of 3.00 and a new lap of 1.50 give 3 hits, a sum
                    ' of 4.50 and an average of 1.50. The minimum and maximum change only if 1.50
                    ' lies outside them.
                    S3 += S
                    S4 = S3 / nHitCount

                    .Rows(i).Cells(5).Value = Format(S4, "0.00")

                    If S1 > S Then
                        .Rows(i).Cells(6).Value = Format(S, "0.00")
                    End If
                    If S2 < S Then
                        .Rows(i).Cells(7).Value = Format(S, "0.00")
                    End If
                    .Rows(i).Cells(8).Value = S3
                    ' An existing key keeps its position, so no re-sort is needed.
                    Exit Sub
                End If
            Next
            ' A new key starts with 1 hit and every time column equal to the lap. Sorting the
            ' fixed-width hidden key descending keeps higher totals at the top, then higher OK and
            ' NG counts.
            .Rows.Add(keyCaption, nTotal, nOK, nNG, 1, Format(S, "0.00"), Format(S, "0.00"), Format(S, "0.00"), Format(S, "0.00"))
            .Sort(.Columns(0), System.ComponentModel.ListSortDirection.Descending)
        End With
    End Sub

    ''' <summary>
    ''' Empties and restyles all sixteen antenna grids. The key (0) and sum (8) columns stay hidden.
    ''' The OK/NG columns (2 and 3) are shown only in keep mode with unknown detection on, the same
    ''' condition CheckErrUids requires.
    ''' </summary>
    Private Sub ClearAntChart()
        Dim loop2 As Integer

        For loop2 = 0 To 15
            With m_gridCH(loop2)
                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Rows.Clear()
                .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                .ColumnHeadersHeight = 20
                .RowTemplate.Height = 18
                .Columns(0).Visible = False
                .Columns(8).Visible = False
                If chkUnknown.Checked = True And optKeepUID.Checked = True Then
                    .Columns(2).Visible = True
                    .Columns(3).Visible = True
                Else
                    .Columns(2).Visible = False
                    .Columns(3).Visible = False
                End If
                ' ノーアクティブ状態でも正常に見せる為の処理
                .DefaultCellStyle.SelectionBackColor = .DefaultCellStyle.BackColor
                .DefaultCellStyle.SelectionForeColor = .DefaultCellStyle.ForeColor
            End With
        Next
    End Sub

#Region " ObjectListView用 "

    ''' <summary>
    ''' Owner-draws TagItem rows as rounded tiles while the ObjectListView is in Tile view. TileFont
    ''' and FontColor are shared and must be set before any tile is drawn.
    ''' </summary>
    Private Class TagTileRenderer
        Inherits BrightIdeasSoftware.AbstractRenderer

        Public Shared TileFont As Font
        Public Shared FontColor As Color

        Public Overloads Overrides Function RenderItem(ByVal e As System.Windows.Forms.DrawListViewItemEventArgs, ByVal g As System.Drawing.Graphics, ByVal itemBounds As System.Drawing.Rectangle, ByVal rowObject As Object) As Boolean
            Dim olv As BrightIdeasSoftware.ObjectListView = CType(e.Item.ListView, BrightIdeasSoftware.ObjectListView)
            ' Render nothing other than Tile view
            If olv Is Nothing Or olv.View <> View.Tile Then
                ' Returning False leaves drawing to the list view's default rendering.
                Return False
            End If
            ' Drawing goes to an off-screen buffer sized to the item and is copied to the screen
            ' in one step by Render, which avoids flicker.
            Dim bg As BufferedGraphics = BufferedGraphicsManager.Current.Allocate(g, itemBounds)
            g = bg.Graphics
            g.Clear(olv.BackColor)  ' 表示クリア　この色変えますと黒い箇所がなくなります。
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias ' アンチエイリアス（丸にする）
            Dim p As New Pen(Color.FromArgb(51, 51, 51))
            Dim brushBack As New SolidBrush(Color.FromArgb(51, 51, 51))
            itemBounds.Inflate(-1, -1)
            ' The corner diameter equals the tile height, so the left and right ends become full
            ' semicircles.
            Dim nWidth As Integer = itemBounds.Height  '角
            Dim path As Drawing2D.GraphicsPath = GetRoundedRect(itemBounds, nWidth)

            Dim icount As Integer = CType(rowObject, TagItem).LostCount
            If icount = 0 Then
                ' Clear
                g.FillPath(System.Drawing.Brushes.LimeGreen, path)
            Else
                ' Tiles fade with misses: alpha is 160 - 16 × LostCount, floored at 16. One miss
                ' gives 144, five give 80, and nine or more give 16.
                Dim colorval As Byte = CByte(Math.Max(16, 160 - 16 * icount))
                Using brushFill As New System.Drawing.SolidBrush(Color.FromArgb(colorval, 0, 0, 255))
                    g.FillPath(brushFill, path)
                End Using
            End If

            ' A blue outline marks the selected tile; other tiles get the dark gray pen.
            If e.Item.Selected Then
                g.DrawPath(Pens.Blue, path)
            Else
                g.DrawPath(p, path)
            End If

            ' Make sure the text isn't larger than the space we've been given
            Dim clipRegion As New Region(itemBounds)
            ' Clipping to the tile keeps long text from drawing outside it.
            g.Clip = clipRegion

            ' Draw the label text
            Dim textRect As RectangleF = itemBounds
            textRect.Inflate(-1.0F, -1.0F)
            textRect.X += 1
            textRect.Width = itemBounds.Right - textRect.X - 1

            ' Single line, centered, top-aligned, with an ellipsis when the text is too wide.
            Dim fmt As New StringFormat(StringFormatFlags.NoWrap)
            fmt.Trimming = StringTrimming.EllipsisCharacter
            fmt.Alignment = StringAlignment.Center
            fmt.LineAlignment = StringAlignment.Near

            Dim strText As String = e.Item.Text
            ' ＣＨテキスト長さを調整
            Dim textSize As SizeF = g.MeasureString(strText, TileFont, CInt(textRect.Width), fmt)
            ' 文字列描画
            Using brushText As New SolidBrush(FontColor)
                g.DrawString(strText, TileFont, brushText, textRect, fmt)
            End Using
            textRect.Y += textSize.Height + 1.0F
            ' 描画
            bg.Render()
            ' 解放
            bg.Dispose()
            ' Render has already copied the buffer to the screen, so the remaining GDI objects can
            ' be released here; only the text and fill brushes sit in Using blocks.
            clipRegion.Dispose()
            fmt.Dispose()
            path.Dispose()
            brushBack.Dispose()
            p.Dispose()
            Return True
        End Function

        ''' <summary>
        ''' Builds a closed outline from four quarter arcs, each in a diameter-sized square at one
        ''' corner, running clockwise from the top-left. The straight edges come from the path
        ''' joining consecutive arcs. Example: a 100 × 20 rectangle with diameter 20 places the arcs
        ''' at x 0 and x 80.
        ''' </summary>
        Private Function GetRoundedRect(ByVal rect As RectangleF, ByVal diameter As Single) As System.Drawing.Drawing2D.GraphicsPath
            Dim path As New System.Drawing.Drawing2D.GraphicsPath

            Dim arc As New RectangleF(rect.X, rect.Y, diameter, diameter)

            ' Top leftアーク(角を曲線にする)
            path.AddArc(arc, 180, 90)

            ' Top right アーク(角を曲線にする)
            arc.X = rect.Right - diameter
            path.AddArc(arc, 270, 90)

            ' Bottom right アーク(角を曲線にする)
            arc.Y = rect.Bottom - diameter
            path.AddArc(arc, 0, 90)

            ' Bottom left アーク(角を曲線にする)
            arc.X = rect.Left
            path.AddArc(arc, 90, 90)

            path.CloseFigure()

            Return path
        End Function

    End Class

#End Region

End Class
