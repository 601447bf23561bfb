' Loads a saved UID list into the UID grid, highlights UIDs that also appear in other columns, and
' keeps per-antenna timing charts, all through event handlers on the demoMPX2 form.
' btnLoadUID_Click parses a tab-separated file: a header sets the multiplexer options, and then
' each data line fills one grid cell, which is tagged "1". gridUID_SelectionChanged drives
' ClearErrUids and CheckErrUids. Both only act while chkUnknown is checked and keep mode
' (optKeepUID) is on, which optKeepUID_CheckedChanged enforces. EditAntChart and ClearAntChart
' share the 16 grids in m_gridCH and their fixed column layout: key, total, OK, NG, count,
' average, minimum, maximum, accumulated time.
Imports ASI4KLIB
Imports BrightIdeasSoftware

Partial Public Class demoMPX2
    Inherits System.Windows.Forms.Form

    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' Starts hidden in practice and is revealed only by the right-click-then-double-click sequence
    ''' on lblTotalCount.
    ''' </summary>
    Friend WithEvents chkRejectErrUID As System.Windows.Forms.CheckBox
    Friend WithEvents chkInventory As System.Windows.Forms.CheckBox
    Friend WithEvents numWait3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkTrigUID As System.Windows.Forms.CheckBox

#Region "変数定義"

    ' UIDデータグリッド配列


#End Region
#Region "構造体定義"

    ''' <summary>
    ''' 統計情報 Structure Definition
    ''' </summary>
    Public Structure StatVals
        ''' <summary>
        ''' Timing and count statistics for the background worker cycle; the Bgw* fields mark phase
        ''' boundaries and the Sum/Max/Min fields aggregate them.
        ''' </summary>
        Public ProcessCount As Long
        Public StartTime As Date
        Public LastTime As Date
        Public SaveTime As Date
        Public BgwStartTime As Date
        Public BgwEndInventory As Date
        Public BgwReadStartTime As Date
        Public BgwReadEndTime As Date
        Public BgwWriteStartTime As Date
        Public BgwWriteEndTime As Date
        Public BgwRapTime As TimeSpan

        Public SumRapTime As TimeSpan
        Public SumReadTime As TimeSpan
        Public SumWriteTime As TimeSpan
        Public ReadCount As Long
        Public WriteCount As Long

        Public MaxRapSecs As Double
        Public MinRapSecs As Double
        Public MaxReadSecs As Double
        Public MinReadSecs As Double
        Public MaxWriteSecs As Double
        Public MinWriteSecs As Double
        Public AntiChattalingLevel As Integer
        Public LastStatus As Integer

        'UID情報
        Public Uids() As Long

        Public UidCount As Integer
        Public MaxUidCount As Integer
        Public HoldUidCount As Integer
        Public BlockCount As Integer

        ' UID正常率 表示用
        Public RegCount As Integer                       ' UID登録総数
        Public NrmCount As Integer                       ' UID正常数 
        Public ErrCount As Integer                       ' UID不良数 

        Public ReadOnly Property InventoryRapSecs() As Double
            Get
                ' Elapsed seconds of the inventory phase, e.g. a start of 10:00:00.0 and an end of
                ' 10:00:01.5 give 1.5; it is negative if the end was never set after the start.
                Return (BgwEndInventory - BgwStartTime).TotalSeconds
            End Get
        End Property
    End Structure
    ''' <summary>
    ''' デリゲートメソッド
    ''' </summary>
    Public Delegate Sub SimpleDelegate()

    ''' <summary>
    ''' タグ・タイルレンダラー
    ''' </summary>
    Private Class TagTileRenderer
        Inherits AbstractRenderer

        ' タイルのフォント
        Public Shared TileFont As Font
        ' タイルの文字色
        Public Shared FontColor As Color

        ''' <summary>
        ''' 各アイテムの描画処理(レンダリング)
        ''' </summary>
        ''' <param name="e">The EventArgs</param>
        ''' <param name="g">The Graphics context to be used for rendering</param>
        ''' <param name="itemBounds">The bounds of the cell being rendered</param>
        ''' <param name="rowObject">The model object being rendered</param>
        ''' <returns>true to indicate the default processing should be done too</returns>
        Public Overrides Function RenderItem(ByVal e As DrawListViewItemEventArgs, ByVal g As Graphics, ByVal itemBounds As Rectangle, ByVal rowObject As Object) As Boolean

            ' Draws each ObjectListView tile as a pill-shaped badge coloured by the tag's
            ' LostCount. It returns False outside Tile view so the list's default drawing is used
            ' instead.
            Dim olv As ObjectListView
            olv = CType(e.Item.ListView, ObjectListView)
            If olv Is Nothing Or olv.View <> View.Tile Then
                Return False
            End If

            ' タイルの描画用にダブルバッファを用意する
            Dim buffered As BufferedGraphics = BufferedGraphicsManager.Current.Allocate(g, itemBounds)
            ' All drawing goes to the off-screen buffer and appears only when Render is called;
            ' the Finally releases the buffer even if drawing throws.
            Try
                g = buffered.Graphics

                ' 背景色をリストの背景色で塗る
                g.Clear(olv.BackColor)
                ' スムーススケーリングモード : アンチエイリアシングにより高品質に描画する
                g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

                ' タイルの枠のペンとブラシ
                Dim p As Pen = New Pen(Color.FromArgb(51, 51, 51))
                Dim b As New SolidBrush(Color.FromArgb(51, 51, 51))

                ' Shrinks the bounds by one pixel per side so the outline stays inside the cell
                ' and is not clipped.
                itemBounds.Inflate(-1, -1)
                ' A corner diameter equal to the height turns both ends into full semicircles; for
                ' example, a 30-pixel-high tile gets 30x30 corner arcs.
                Dim cornerDiameter As Integer = itemBounds.Height
                Dim path As Drawing2D.GraphicsPath = GetRoundedRect(itemBounds, cornerDiameter)

                ' タグの未検出数が 0 でなければ背景を青に (未検出数に応じて薄く)
                Dim cc As Integer = CType(rowObject, TagItem).LostCount
                ' A tag seen in the latest pass (LostCount 0) is solid lime green. A lost tag is
                ' blue, with alpha 160-16*LostCount floored at 16: one miss gives 144, three give
                ' 112, and nine or more give 16, so the tile fades as misses accumulate.
                If (cc = 0) Then
                    g.FillPath(Brushes.LimeGreen, path)
                Else
                    Dim bb As Byte = CByte(Math.Max(16, 160 - (16 * cc)))
                    Using fillBrush As New SolidBrush(Color.FromArgb(bb, 0, 0, 255))
                        g.FillPath(fillBrush, path)
                    End Using
                End If

                ' 選択されているならフォーカスを表す枠を描画、そうでないなら普通の枠を描画
                If e.Item.Selected Then
                    g.DrawPath(Pens.Blue, path)
                Else
                    g.DrawPath(p, path)
                End If

                ' タイルの描画領域
                Using clipRegion As New Region(itemBounds)
                    ' Disposing the Region right after assigning it is fine because the Graphics
                    ' keeps its own copy of the clip.
                    g.Clip = clipRegion
                End Using
                Dim r As RectangleF
                ' The text rectangle is one pixel inside the tile with a further one-pixel left
                ' shift. Its width is recomputed from the tile's right edge so the text stays
                ' centred inside the border.
                r = itemBounds
                r.Inflate(-1, -1)
                r.X += 1
                r.Width = itemBounds.Right - r.X - 1

                ' タグIDを描画 (中央寄せで)
                Dim fmt As StringFormat = New StringFormat(StringFormatFlags.NoWrap)
                ' Text stays on one line and ends in an ellipsis when the tag ID is wider than the
                ' tile.
                fmt.Trimming = StringTrimming.EllipsisCharacter
                fmt.Alignment = StringAlignment.Center
                fmt.LineAlignment = StringAlignment.Near
                Dim txt As String = e.Item.Text
                Dim sz As SizeF = g.MeasureString(txt, TileFont, CInt(r.Width), fmt)
                Using textBrush As New SolidBrush(FontColor)
                    g.DrawString(txt, TileFont, textBrush, r, fmt)
                End Using

                ' 最後にダブルバッファの内容を描画して完了
                r.Y += (sz.Height + 1)
                buffered.Render()
                fmt.Dispose()
                path.Dispose()
                b.Dispose()
                p.Dispose()
                Return True
            Finally
                buffered.Dispose()
            End Try
        End Function

        ''' <summary>
        ''' Builds the outline clockwise from the top-left arc: top-right, bottom-right, then
        ''' bottom-left. Each quarter arc sits in a diameter-sized square at a corner, and
        ''' CloseFigure joins the straight edges between them.
        ''' </summary>
        Private Function GetRoundedRect(ByVal rect As RectangleF, ByVal diameter As Single) As Drawing2D.GraphicsPath
            Dim path As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath()
            Dim arc As RectangleF = New RectangleF(rect.X, rect.Y, diameter, diameter)
            path.AddArc(arc, 180, 90)
            arc.X = rect.Right - diameter
            path.AddArc(arc, 270, 90)
            arc.Y = rect.Bottom - diameter
            path.AddArc(arc, 0, 90)
            arc.X = rect.Left
            path.AddArc(arc, 90, 90)
            path.CloseFigure()
            Return path
        End Function
    End Class

    ''' <summary>
    ''' オプションアンテナ状況統計用 Structure Definition
    ''' </summary>
    Public Structure StatAntenna

        ''' <summary>
        ''' Per-antenna pass counts; their meaning comes from the callers that fill them.
        ''' </summary>
        Public TotalCount As Integer
        Public OKCount As Integer
        Public NGCount As Integer
    End Structure
#End Region
#Region "メンバー変数定義"

#End Region
#Region "フォームイベントハンドラー定義"

    Private Sub btnLoadUID_Click(sender As Object, e As EventArgs) Handles btnLoadUID.Click
        Dim fname As String = ""
        Dim args As String()
        ' fno stays -1 until FreeFile succeeds, so the Catch closes the file only if it was
        ' actually opened.
        Dim fno As Integer = -1
        Dim ro As Integer = 0
        Dim rt As Integer = 0
        Dim err As Boolean = False
        Dim rc As Integer = -1
        Dim cc As Integer = -1

        Try
            OpenFileDialog2.FileName = ""
            OpenFileDialog2.Title = "UID保存ファイルを選択して下さい"
            OpenFileDialog2.Filter = "UID保存ファイル (*.lst)|*.lst|テキストファイル (*.txt)|*.txt|すべてのファイル|*.*"
            OpenFileDialog2.CheckFileExists = True

            If OpenFileDialog2.ShowDialog = Windows.Forms.DialogResult.OK Then
                fname = OpenFileDialog2.FileName
            End If
            ' Cancelling the dialog leaves fname empty and ends the method before any grid change.
            If fname = "" Then
                Exit Sub
            End If

            ' ファイルオープン
            fno = FreeFile
            FileOpen(fno, fname, OpenMode.Input)

            ' ファイルフォーマットチェック
            args = LineInput(fno).Split(vbTab)
            ' Only the MPX line decides whether the format is valid. The ROW and COL lines are
            ' optional: if they are missing, rc and cc stay -1. The lines read while looking for
            ' them are consumed and not treated as data.
            err = True
            If args.Length >= 2 Then
                If args(0) = "MPX" Then
                    If Not (args(1) <> "0" And args(1) <> "4" And args(1) <> "16") Then
                        err = False

                        ' MPX 0 turns the multiplexer off; 4 or 16 turns it on and selects the
                        ' matching channel option before ctrlMUX applies it.
                        If args(1) = "0" Then
                            chkMUX_Enable.Checked = False
                        Else
                            chkMUX_Enable.Checked = True
                            If args(1) = "4" Then
                                optMUX_T4.Checked = True
                            ElseIf args(1) = "16" Then
                                optMUX_T16.Checked = True
                            Else
                                optMUX_AMI2010_T4.Checked = True
                            End If
                            ctrlMUX()

                        End If

                        args = LineInput(fno).Split(vbTab)
                        If args.Length >= 2 Then
                            If args(0) = "ROW" Then
                                If IsNumeric(args(1)) Then
                                    rc = Val(args(1))
                                    args = LineInput(fno).Split(vbTab)
                                    If args.Length >= 2 Then
                                        If args(0) = "COL" Then
                                            If IsNumeric(args(1)) Then
                                                cc = Val(args(1))
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            If err Then
                MsgBox("ファイルフォーマットが不正なため、読み込めません", MsgBoxStyle.Exclamation)
                FileClose(fno)
                Exit Sub
            End If

            ' クリア 
            ClearHoldUids(True, rc, cc)
            Stat.RegCount = 0

            With gridUID
                .SuspendLayout()

                ' 読込
                While Not EOF(fno) And Not err
                    args = LineInput(fno).Split(vbTab)

                    If args.Length >= 2 Then
                        If IsNumeric(args(0)) Then
                            ' 新カラムならインク
                            If rt <> Val(args(0)) Then
                                rt = Val(args(0))
                                ro = 0

                                ' カラム数オーバー
                                If rt >= .ColumnCount Then

                                    ' マルチプレクサあり
                                    If chkMUX_Enable.Checked Then
                                        MsgBox("マルチプレクサのCH数を超えています", MsgBoxStyle.Exclamation)
                                        err = True
                                        Continue While
                                    Else
                                        ' マルチプレクサなし時はアンテナ数を最大値とする
                                        .Columns.Add("Column" + (rt + 1).ToString, "")
                                        .Columns(rt).HeaderText = (rt * .RowCount).ToString
                                    End If

                                End If

                                ' マルチプレクサの場合 ヘッダーをCHnに変更
                                If chkMUX_Enable.Checked Then
                                    .Columns(rt).HeaderText = "CH" + (rt + 1).ToString
                                Else
                                    ' アンテナ数をセット
                                    .Columns(rt).HeaderText = (rt * .RowCount).ToString
                                End If
                            End If

                            ' 行数が足りなければ5行を追加する
                            If ro >= .RowCount Then
                                .RowsDefaultCellStyle.BackColor = Color.Gray
                                .RowsDefaultCellStyle.ForeColor = Color.Black
                                .Rows.Insert(ro, 5)

                                'UID操作行ヘッダー番号
                                If .RowCount Mod m_HoldUidRows = 0 Then
                                    .Rows(ro + 4).HeaderCell.Value = (ro + 5).ToString
                                Else
                                    .Rows(ro + 4).HeaderCell.Value = "+"
                                End If
                            End If

                            ' UIDセット
                            .Rows(ro).Cells(rt).Style.ForeColor = Color.Black
                            .Rows(ro).Cells(rt).Style.BackColor = Color.Gray
                            .Rows(ro).Cells(rt).Value = args(1)
                            ' Tag "1" marks a cell as loaded registration data; CheckErrUids only
                            ' compares against cells carrying this mark.
                            .Rows(ro).Cells(rt).Tag = "1"
                            ro += 1
                            Stat.RegCount += 1
                        End If
                    End If
                End While
                .ResumeLayout()

                ' UID保持モードにする
                optKeepUID.Checked = True

            End With
            FileClose(fno)

        Catch ex As Exception
            ' ファイルが開かれていればクローズ
            If fno <> -1 Then
                FileClose(fno)
            End If
            MsgBox("UID保存ファイルの読み込みに失敗しました" + vbCrLf + ex.Message, MsgBoxStyle.Exclamation)

        End Try


    End Sub

    ''' <summary>
    ''' chkRejectErrUID is shown only if the label was right-clicked exactly three times since the
    ''' last reset. The counter is reset on every double-click that does not hide the box, so any
    ''' other count just starts over.
    ''' </summary>
    Private Sub lblTotalCount_DoubleClick(sender As Object, e As EventArgs) Handles lblTotalCount.DoubleClick
        If chkRejectErrUID.Visible Then
            chkRejectErrUID.Visible = False
        Else
            If m_UidRejectFlg = 3 Then
                chkRejectErrUID.Visible = True
            End If
            m_UidRejectFlg = 0
        End If
    End Sub

    Private Sub lblTotalCount_MouseClick(sender As Object, e As MouseEventArgs) Handles lblTotalCount.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            m_UidRejectFlg += 1
        End If
    End Sub

    Private Sub chkInventory_CheckedChanged(sender As Object, e As EventArgs) Handles chkInventory.CheckedChanged
        ' The trigger option and the wait value only matter during inventory, so they are disabled
        ' with it.
        chkTrigUID.Enabled = chkInventory.Checked
        numWait3.Enabled = chkInventory.Checked
    End Sub

    Private Sub optKeepUID_CheckedChanged(sender As Object, e As EventArgs) Handles optKeepUID.CheckedChanged
        chkUnknown.Enabled = optKeepUID.Checked
        ' Leaving keep mode also unchecks chkUnknown, which turns off UID highlighting and hides
        ' the OK/NG chart columns.
        If Not optKeepUID.Checked Then
            chkUnknown.Checked = False
        End If
    End Sub

    Private Sub gridUID_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridUID.CellContentClick

    End Sub

    Private Sub gridUID_SelectionChanged(sender As Object, e As EventArgs) Handles gridUID.SelectionChanged
        ' With a column selected, old highlights are cleared before new ones are painted.
        ' m_SelectedColumn remembers that a selection existed, so losing it clears the highlights
        ' exactly once.
        If gridUID.SelectedColumns.Count > 0 Then
            ClearErrUids(True)
            CheckErrUids(True)
            m_SelectedColumn = gridUID.SelectedColumns(0).Index
        Else
            If m_SelectedColumn <> -1 Then
                ClearErrUids(True)
                m_SelectedColumn = -1
            End If
        End If
    End Sub
    Private Sub ClearErrUids(bCtlSuspend As Boolean)

        ' Runs only while a column is or was selected and highlighting is enabled; otherwise there
        ' are no highlights to undo.
        If gridUID.SelectedColumns.Count < 1 And m_SelectedColumn = -1 Then Exit Sub
        If chkUnknown.Checked = False Or optKeepUID.Checked = False Then Exit Sub

        Dim col As Integer
        Dim row As Integer

        With gridUID
            If bCtlSuspend Then .SuspendLayout()

            For col = 0 To .Columns.Count - 1

                ' 行数分処理する
                For row = 0 To .Rows.Count - 1
                    ' Each column is treated as filled from the top, so the scan stops at the
                    ' first empty cell.
                    If .Rows(row).Cells(col).Value Is Nothing Then
                        Exit For
                    Else
                        ' Resetting BackColor to the cell's SelectionBackColor removes the yellow
                        ' that CheckErrUids applied.
                        .Rows(row).Cells(col).Style.BackColor =
                            .Rows(row).Cells(col).Style.SelectionBackColor
                    End If
                Next
            Next
            If bCtlSuspend Then .ResumeLayout()
        End With

    End Sub
    Private Sub CheckErrUids(bCtlSuspend As Boolean)

        If gridUID.SelectedColumns.Count < 1 Then Exit Sub
        If chkUnknown.Checked = False Or optKeepUID.Checked = False Then Exit Sub

        Dim selcol As Integer = gridUID.SelectedColumns(0).Index
        Dim row As Integer
        Dim crow As Integer
        Dim uid As String
        Dim col As Integer

        With gridUID
            If bCtlSuspend Then .SuspendLayout()
            For row = 0 To .Rows.Count - 1
                ' Walks the selected column down to its first empty or blank cell, taking each UID
                ' in turn.
                If .Rows(row).Cells(selcol).Value Is Nothing Then
                    Exit For
                End If

                ' UID値が空
                uid = .Rows(row).Cells(selcol).Value.ToString
                If uid.Trim = "" Then
                    Exit For
                End If

                ' データ行でなく、かつ背景がグレーでなかったら
                If .Rows(row).Cells(selcol).Tag.ToString <> "1" And
                    .Rows(row).Cells(selcol).Style.BackColor <> Color.Gray Then

                    For col = 0 To .Columns.Count - 1

                        ' 選択列はスキップする
                        If col = selcol Then
                            Continue For
                        End If

                        ' 行数分処理する
                        For crow = 0 To .Rows.Count - 1

                            ' 行端は終了
                            If .Rows(crow).Cells(col).Value Is Nothing Then
                                Exit For
                            Else

                                ' データ行でなければ終了
                                If .Rows(crow).Cells(col).Tag.ToString <> "1" Then
                                    Exit For
                                End If

                                ' 値がUIDと一致したら 背景を黄色に変更する
                                If .Rows(crow).Cells(col).Value.ToString() = uid Then
                                    .Rows(crow).Cells(col).Style.BackColor = Color.Yellow
                                End If
                            End If
                        Next
                    Next
                End If
            Next

            If bCtlSuspend Then .ResumeLayout()
        End With

    End Sub
    ''' <summary>
    ''' オプションアンテナ・UI更新
    ''' </summary>
    ''' <param name="bCheck">True:オンチェック, False: オンチェック外し</param>
    Private Sub EditAntChart(nAnt As Integer, bCheck As Boolean,
                             nTotal As Integer, nOK As Integer, nNG As Integer)

        ' The lap time is rounded to two decimals before use, for example 1.236 becomes 1.24. Val
        ' reads it back the same way regardless of locale.
        Dim si As Double = Val(Format(Me.Stat.BgwRapTime.TotalSeconds, "0.00"))
        ' The key packs the three counts into fixed-width digits; for example, a total of 12 with
        ' 10 OK and 2 NG gives "012010002". Equal count combinations therefore share one row.
        Dim key As String = Format(nTotal, "000") + Format(nOK, "000") + Format(nNG, "000")
        Dim i, c As Integer
        Dim sum, rap, avg As Double

        With CType(m_gridCH(nAnt), DataGridView)

            For i = 0 To .Rows.Count - 1
                ' Only the first row whose hidden key matches is updated, after which the method
                ' returns.
                If .Rows(i).Cells(0).Value.ToString <> key Then
                    Continue For
                End If

                c = .Rows(i).Cells(4).Value
                c += 1
                .Rows(i).Cells(4).Value = c

                sum = CType(.Rows(i).Cells(6).Value, Double)
                Dim maxSecs As Double = CType(.Rows(i).Cells(7).Value, Double)
                ' Column 8 holds the hidden accumulated time and column 4 the pass count, so
                ' column 5 is their quotient. For example, with a count of 2, a total of 3.00 and
                ' si 1.50, the count becomes 3, the total 4.50 and the average 1.50.
                rap = Val(Format(CType(.Rows(i).Cells(8).Value, Double), "0.00"))
                rap += si
                avg = rap / c
                .Rows(i).Cells(5).Value = Format(avg, "0.00")

                ' Column 6 keeps the smallest lap time seen and column 7 the largest.
                If sum > si Then
                    .Rows(i).Cells(6).Value = Format(si, "0.00")
                End If
                If maxSecs < si Then
                    .Rows(i).Cells(7).Value = Format(si, "0.00")
                End If
                .Rows(i).Cells(8).Value = rap

                Exit Sub

            Next

            ' A new combination starts with a count of 1, and its average, minimum, maximum and
            ' total all equal this lap time.
            .Rows.Add(key, nTotal, nOK, nNG, 1, Format(si, "0.00"),
                      Format(si, "0.00"), Format(si, "0.00"), Format(si, "0.00"))
            ' Sorting the fixed-width key strings in descending order groups rows by total, then
            ' OK, then NG, highest first.
            .Sort(.Columns(0), System.ComponentModel.ListSortDirection.Descending)

        End With

    End Sub

    Private Sub ClearAntChart()

        Dim i As Integer
        ' Resets all 16 channel charts; m_gridCH must hold 16 grids, each with at least nine
        ' columns.
        For i = 0 To 15
            m_gridCH(i).ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            m_gridCH(i).Rows.Clear()
            m_gridCH(i).ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            m_gridCH(i).ColumnHeadersHeight = 20
            m_gridCH(i).RowTemplate.Height = 18

            'キーを非表示
            m_gridCH(i).Columns(0).Visible = False
            '累計時間を非表示
            m_gridCH(i).Columns(8).Visible = False

            ' The OK and NG columns are shown only when unknown-UID checking is active in keep
            ' mode.
            If chkUnknown.Checked And optKeepUID.Checked Then
                m_gridCH(i).Columns(2).Visible = True
                m_gridCH(i).Columns(3).Visible = True
            Else
                m_gridCH(i).Columns(2).Visible = False
                m_gridCH(i).Columns(3).Visible = False
            End If
            ' Selection colours match the normal colours, so selecting a row in a chart has no
            ' visible effect.
            m_gridCH(i).DefaultCellStyle.SelectionBackColor = m_gridCH(i).DefaultCellStyle.BackColor
            m_gridCH(i).DefaultCellStyle.SelectionForeColor = m_gridCH(i).DefaultCellStyle.ForeColor

        Next

    End Sub
#End Region


#Region "オーバーライド処理メソッドの定義"


#End Region
End Class
