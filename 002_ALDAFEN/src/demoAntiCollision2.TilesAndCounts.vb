' Form code for the anti-collision demo's tag display: per-run statistics, owner-drawn tag tiles,
' the UID grids and the large total-count label. WG_AddUid decodes a UID from a response buffer
' and appends it to Stat.Uids. It then refreshes the held count through UpdateHoldUid and
' SetTotalCount and adds a numbered row to grdUidList. TagTileRenderer paints each TagItem in Tile
' view, and its colour fades as the tag's LostCount grows. CheckErrUids and timHold_Tick both
' change gridUID cell backgrounds. The first marks matching values yellow, and the second counts
' down m_UidTimer entries, which map to cells column by column, whitening a cell when its entry
' reaches zero.
Imports AlnoNex.Asi
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing
Imports BrightIdeasSoftware
Imports System.Drawing.Drawing2D

Partial Public Class demoAntiCollision2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The three read-only properties give phase durations as differences between consecutive
    ''' timestamps. For example, an inventory ending 0.25 s after BgwStartTime gives
    ''' InventoryRapSecs 0.25. Each result is meaningful only after both of its timestamps have been
    ''' set, because an unset DateTime field holds its default value.
    ''' </summary>
    Public Structure StatVals
        Dim ProcessCount As Long
        Dim StartTime As DateTime
        Dim LastTime As DateTime
        Dim SaveTime As DateTime
        Dim BgwStartTime As DateTime
        Dim BgwEndInventory2 As DateTime
        Dim BgwEndGetUids As DateTime
        Dim BgwEndAntiChataling As DateTime
        Dim BgwReadStartTime As DateTime
        Dim BgwReadEndTime As DateTime
        Dim BgwWriteStartTime As DateTime
        Dim BgwWriteEndTime As DateTime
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
        ''' <summary>
        ''' Uids grows by one element per UID in WG_AddUid, so its length always equals UidCount
        ''' after each add.
        ''' </summary>
        Dim Uids() As Long
        Dim UidCount As Integer
        Dim MaxUidCount As Integer
        Dim HoldUidCount As Integer
        Dim BlockCount As Integer
        ReadOnly Property InventoryRapSecs() As Double
            Get
                Return (BgwEndInventory2 - BgwStartTime).TotalSeconds
            End Get
        End Property
        ReadOnly Property GetUidsRapSecs() As Double
            Get
                Return (BgwEndGetUids - BgwEndInventory2).TotalSeconds
            End Get
        End Property
        ReadOnly Property AntiChatalingRapSecs() As Double
            Get
                Return (BgwEndAntiChataling - BgwEndGetUids).TotalSeconds
            End Get
        End Property
    End Structure

    ''' <summary>
    ''' TileFont and FontColor are Shared, so a single assignment styles the text of every tile
    ''' drawn by any instance.
    ''' </summary>
    Private Class TagTileRenderer : Inherits BrightIdeasSoftware.AbstractRenderer
        Public Shared TileFont As Font
        Public Shared FontColor As Color

        Public Overrides Function RenderItem(ByVal e As DrawListViewItemEventArgs, ByVal g As System.Drawing.Graphics, ByVal itemBounds As System.Drawing.Rectangle, ByVal rowObject As Object) As Boolean
            Dim olv As BrightIdeasSoftware.ObjectListView = CType(e.Item.ListView, ObjectListView)

            ' We can't draw unless we have a ListView
            If olv Is Nothing Or olv.View <> View.Tile Then
                ' Returning False reports that this renderer did not draw the item.
                Return False
            End If

            ' Drawing goes into an off-screen buffer the size of the item and is copied to the
            ' real surface at the end. The buffer is cleared to the list's back colour first so
            ' that the rounded corners show the background.
            Dim buffered As BufferedGraphics = BufferedGraphicsManager.Current.Allocate(g, itemBounds)
            g = buffered.Graphics
            g.Clear(olv.BackColor)

            ' Draw the item into the buffer. We draw the tile as a rounded rect
            g.SmoothingMode = SmoothingMode.AntiAlias
            Dim pen As Pen = New Pen(Color.FromArgb(51, 51, 51))
            Dim fillBrush As Brush = New SolidBrush(Color.FromArgb(51, 51, 51))
            ' Shrinking by 1 px on each side keeps the outline stroke inside the item's area.
            itemBounds.Inflate(-1, -1)
            ' Using the full height as the corner diameter makes both ends semicircles. With a
            ' height of 40, each corner arc is 40 by 40.
            Dim roughness As Integer = itemBounds.Height
            Dim path As GraphicsPath = Me.GetRoundedRect(itemBounds, roughness)
            Dim TagInfo As TagItem = CType(rowObject, TagItem)
            Dim nLostCount As Integer
            nLostCount = TagInfo.LostCount
            ' A tag with no lost count is solid lime green. Otherwise it is blue with alpha 160 -
            ' 16 * LostCount, clamped at 16: a count of 1 gives 144, 5 gives 80, and 9 or more
            ' gives 16.
            If nLostCount = 0 Then
                g.FillPath(Brushes.LimeGreen, path)
            Else
                Dim nv As Integer
                nv = 160 - (16 * nLostCount)
                nv = Math.Max(16, nv)
                ' The first brush is disposed before it is replaced, and the final Dispose call
                ' releases whichever brush is current.
                fillBrush.Dispose()
                fillBrush = New SolidBrush(Color.FromArgb(nv, 0, 0, 255))
                g.FillPath(fillBrush, path)
            End If

            If e.Item.Selected Then
                g.DrawPath(Pens.Blue, path)
            Else
                g.DrawPath(pen, path)
            End If

            ' All of our owner drawing done, so now draw the text over the top of the buffered graphics
            Dim clipRegion As New System.Drawing.Region(itemBounds)
            g.Clip = clipRegion
            Dim textBounds As RectangleF = itemBounds
            textBounds.Inflate(-1, -1)
            textBounds.X += 1
            ' The text box sits 2 px in from the left and 1 px in from the right edge. For
            ' itemBounds X=10 and Width=100 (Right 110), the text X is 12 and the width is 110 -
            ' 12 - 1 = 97.
            textBounds.Width = itemBounds.Right - textBounds.X - 1
            Dim format As StringFormat = New StringFormat(StringFormatFlags.NoWrap)
            format.Trimming = StringTrimming.EllipsisCharacter
            format.Alignment = StringAlignment.Center
            format.LineAlignment = StringAlignment.Near
            Dim nameText As String = e.Item.Text
            Dim nameSize As SizeF = g.MeasureString(nameText, TagTileRenderer.TileFont, CInt(textBounds.Width), format)
            Dim textBrush As New SolidBrush(TagTileRenderer.FontColor)
            g.DrawString(nameText, TagTileRenderer.TileFont, textBrush, _
                textBounds, format)
            textBounds.Y += nameSize.Height + 1

            ' Finally render the buffered graphics
            buffered.Render()
            buffered.Dispose()
            textBrush.Dispose()
            format.Dispose()
            clipRegion.Dispose()
            path.Dispose()
            fillBrush.Dispose()
            pen.Dispose()

            Return True
        End Function

        ''' <summary>
        ''' Builds the outline clockwise from four corner arcs of the given diameter, starting at
        ''' the top-left at 180 degrees. CloseFigure joins the arcs with straight edges.
        ''' </summary>
        Private Function GetRoundedRect(ByVal rect As RectangleF, ByVal diameter As Single) As GraphicsPath
            Dim path As New GraphicsPath()
            Dim arc As New RectangleF(rect.X, rect.Y, diameter, diameter)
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
    ''' Paints yellow every cell in the other columns whose text equals a qualifying value in the
    ''' selected column. It runs only when a column is selected and both chkUnknown and optKeepUID
    ''' are checked. Passing bCtlSuspend wraps the scan in SuspendLayout/ResumeLayout.
    ''' </summary>
    Private Sub CheckErrUids(ByVal bCtlSuspend As Boolean)
        Const kNoneValue As String = ""
        If gridUID.SelectedColumns.Count < 1 Then
            Return
        End If
        If chkUnknown.Checked = False Or optKeepUID.Checked = False Then
            Return
        End If
        Dim nSelectedColIndex As Integer = gridUID.SelectedColumns(0).Index
        With gridUID
            If bCtlSuspend Then
                .SuspendLayout()
            End If
            For nRowsIndex As Integer = 0 To .Rows.Count - 1
                ' The scan stops at the first Nothing or blank cell, so only the unbroken run of
                ' values from the top of the column is checked.
                If .Rows(nRowsIndex).Cells(nSelectedColIndex).Value Is Nothing Then
                    Exit For
                End If
                Dim sSeledSelectedValue As String
                sSeledSelectedValue = .Rows(nRowsIndex).Cells(nSelectedColIndex).Value.ToString()
                If sSeledSelectedValue.Trim = kNoneValue Then
                    Exit For
                End If
                ' Only selected-column cells whose Tag is not "1" and whose background is not gray
                ' are used as values to search for.
                If .Rows(nRowsIndex).Cells(nSelectedColIndex).Tag.ToString() <> "1" And .Rows(nRowsIndex).Cells(nSelectedColIndex).Style.BackColor <> Color.Gray Then
                    For nColIndex As Integer = 0 To .Columns.Count - 1
                        If nColIndex <> nSelectedColIndex Then
                            For i As Integer = 0 To .Rows.Count - 1
                                If .Rows(i).Cells(nColIndex).Value Is Nothing Then
                                    Exit For
                                End If
                                ' Each other column is compared only through its leading run of
                                ' cells tagged "1"; the first cell with a different tag ends that
                                ' column.
                                If .Rows(i).Cells(nColIndex).Tag.ToString <> "1" Then
                                    Exit For
                                End If
                                ' The comparison uses the untrimmed selected value; Trim is used
                                ' only to detect blank cells.
                                If .Rows(i).Cells(nColIndex).Value.ToString = sSeledSelectedValue Then
                                    .Rows(i).Cells(nColIndex).Style.BackColor = Color.Yellow
                                End If
                            Next
                        End If
                    Next
                End If
            Next
            If bCtlSuspend Then
                .ResumeLayout()
            End If
        End With
    End Sub

    Private Sub cbWG_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbWG.CheckedChanged
        m_bInventory2WG = cbWG.Checked
    End Sub

    ''' <summary>
    ''' Only buffers whose byte at index 2 is 100 are accepted, and the UID is read starting at
    ''' offset 4. UidCount is incremented before ReDim, so going from 0 to 1 sizes Uids to a single
    ''' element at index 0.
    ''' </summary>
    Sub WG_AddUid(ByVal a_bytData() As Byte)
        If a_bytData(2) <> 100 Then
            Return
        End If
        Dim newadded As Integer
        Stat.UidCount += 1
        ReDim Preserve Stat.Uids(Stat.UidCount - 1)
        Stat.Uids(Stat.UidCount - 1) = ASI4API.GetUid(a_bytData, 4)
        UpdateHoldUid(Stat.Uids(Stat.UidCount - 1))
        ' The label shows Stat.HoldUidCount as set by UpdateHoldUid, not UidCount.
        SetTotalCount(Stat.HoldUidCount)
        newadded = grdUidList.Rows.Add()
        With grdUidList.Rows(newadded)
            .Cells("NO").Value = Stat.UidCount.ToString
            .Cells("UID").Value = MainForm.UID2Hex(Stat.Uids(Stat.UidCount - 1))
            ' Border records the value of m_nBorder at the moment the UID was added.
            .Cells("Border").Value = m_nBorder
        End With
        ' 追加時には、ビューの最後まで、スクロール
        grdUidList.CurrentCell = grdUidList.Item(0, newadded)
    End Sub

    ''' <summary>
    ''' Shrinks the label font as the count gains digits: 120 below 1,000, 90 below 10,000 and 64
    ''' from 10,000 up. The font is replaced only when its size changes. The format shows 0 for zero
    ''' and 12345 as 12,345, with a culture-dependent group separator.
    ''' </summary>
    Private Sub SetTotalCount(ByVal a_Count As Integer)
        Dim fontSize As Single
        If a_Count < 1000 Then
            fontSize = 120
        ElseIf a_Count < 10000 Then
            fontSize = 90
        Else
            fontSize = 64
        End If
        If lblTotalCount.Font.Size <> fontSize Then
            ' The old font is disposed only after the label holds the new one, so the label never
            ' refers to a disposed font.
            Dim oldFont As Font = lblTotalCount.Font
            lblTotalCount.Font = New Font("MS UI Gothic", fontSize)
            oldFont.Dispose()
        End If
        lblTotalCount.Text = a_Count.ToString("###,##0")
    End Sub

    ''' <summary>
    ''' Rows numbered 1 get a tan background; WG_AddUid numbers rows from 1, so this is the first
    ''' UID added. A cell with no value converts to 0 and is left unchanged.
    ''' </summary>
    Private Sub grdUidList_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles grdUidList.CellFormatting
        With grdUidList.Rows(e.RowIndex)
            If CInt(.Cells("NO").Value) = 1 Then
                .Cells(e.ColumnIndex).Style.BackColor = _
                Color.FromArgb(220, 220, 180)
            End If
        End With
    End Sub

    Public Delegate Sub SimpleDelegate()

    Private Sub timHold_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timHold.Tick
        ' 背景色の設定
        Dim nRow As Integer
        Dim nCol As Integer
        ' Entries at zero or below are idle. An active entry drops by one per tick, and its cell
        ' is whitened only on the tick it reaches zero. Index = column * m_HoldUidRows + row, so
        ' with 10 rows index 23 is row 3, column 2.
        For nSetIndex As Integer = 0 To m_UidTimer.Length - 1
            If m_UidTimer(nSetIndex) <= 0 Then
                Continue For
            End If
            m_UidTimer(nSetIndex) -= 1
            If m_UidTimer(nSetIndex) = 0 Then
                nRow = nSetIndex Mod m_HoldUidRows
                nCol = CInt(Math.Floor(nSetIndex / m_HoldUidRows))
                gridUID.Rows(nRow).Cells(nCol).Style.BackColor = Color.White
                gridUID.Rows(nRow).Cells(nCol).Style.SelectionBackColor = Color.White
            End If
        Next
    End Sub

End Class
