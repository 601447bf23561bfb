' Part of the ObjectListView stand-in: the renderers the owner-drawn lists call.

''' <summary>Draws a whole item (RenderItem) or a cell; False means "draw it the default way".</summary>
Public MustInherit Class AbstractRenderer
    Public Overridable Function RenderItem(ByVal e As DrawListViewItemEventArgs, ByVal g As Graphics, ByVal itemBounds As Rectangle, ByVal rowObject As Object) As Boolean
        Return False
    End Function
End Class

''' <summary>Draws one cell; the list sets the cell's state before calling Render.</summary>
Public Class BaseRenderer
    Inherits AbstractRenderer

    Public Property ListView As ObjectListView
    Public Property Column As OLVColumn
    Public Property ListItem As OLVListItem
    Public Property SubItem As ListViewItem.ListViewSubItem
    Public Property RowObject As Object
    ''' <summary>The cell's value.</summary>
    Public Property Aspect As Object
    ''' <summary>Pixels between images.</summary>
    Public Property Spacing As Integer = 1

    Protected ReadOnly Property IsItemSelected As Boolean
        Get
            Return ListItem IsNot Nothing AndAlso ListItem.Selected
        End Get
    End Property

    Public Overridable Sub Render(ByVal g As Graphics, ByVal r As Rectangle)
        DrawBackground(g, r)
        Dim text As String = If(Column Is Nothing, If(Aspect, "").ToString(), Column.GetStringValue(RowObject))
        TextRenderer.DrawText(g, text, If(ListView IsNot Nothing, ListView.Font, SystemFonts.DefaultFont), r, ForeColor(), TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
    End Sub

    Private Function ForeColor() As Color
        If IsItemSelected Then Return SystemColors.HighlightText
        If ListItem IsNot Nothing Then Return ListItem.ForeColor
        Return SystemColors.WindowText
    End Function

    ''' <summary>Fills the cell with the selection colour or the row's back colour.</summary>
    Public Sub DrawBackground(ByVal g As Graphics, ByVal r As Rectangle)
        Dim back As Color = SystemColors.Window
        If IsItemSelected Then
            back = SystemColors.Highlight
        ElseIf ListItem IsNot Nothing Then
            back = ListItem.BackColor
        End If
        Using b As New SolidBrush(back)
            g.FillRectangle(b, r)
        End Using
    End Sub

    ''' <summary>An Image as it is, or an index or key into the list's SmallImageList.</summary>
    Public Function GetImage(ByVal selector As Object) As Image
        If selector Is Nothing Then Return Nothing
        If TypeOf selector Is Image Then Return CType(selector, Image)
        Dim images As ImageList = If(ListView Is Nothing, Nothing, ListView.SmallImageList)
        If images Is Nothing Then Return Nothing
        If TypeOf selector Is Integer Then
            Dim i As Integer = CInt(selector)
            If i >= 0 AndAlso i < images.Images.Count Then Return images.Images(i)
        ElseIf TypeOf selector Is String Then
            Return images.Images(CStr(selector))
        End If
        Return Nothing
    End Function

    ''' <summary>inner placed in outer: across by the column's alignment, centred up and down.</summary>
    Public Function AlignRectangle(ByVal outer As Rectangle, ByVal inner As Rectangle) As Rectangle
        Dim r As New Rectangle(outer.X, outer.Y, inner.Width, inner.Height)
        Dim align As HorizontalAlignment = If(Column Is Nothing, HorizontalAlignment.Left, Column.TextAlign)
        Select Case align
            Case HorizontalAlignment.Center
                r.X = outer.X + (outer.Width - inner.Width) \ 2
            Case HorizontalAlignment.Right
                r.X = outer.Right - inner.Width - 1
        End Select
        r.Y = outer.Y + (outer.Height - inner.Height) \ 2
        Return r
    End Function
End Class

''' <summary>Draws the image that the cell's value maps to.</summary>
Public Class MappedImageRenderer
    Inherits BaseRenderer

    Private ReadOnly m_Map As New Dictionary(Of Object, Object)

    ''' <summary>Pairs of value and image (or image index / key).</summary>
    Public Sub New(ByVal ParamArray keysAndImages() As Object)
        For i As Integer = 0 To keysAndImages.Length - 2 Step 2
            m_Map(keysAndImages(i)) = keysAndImages(i + 1)
        Next
    End Sub

    Public Overrides Sub Render(ByVal g As Graphics, ByVal r As Rectangle)
        DrawBackground(g, r)
        If Aspect Is Nothing OrElse Not m_Map.ContainsKey(Aspect) Then Return
        Dim image As Image = GetImage(m_Map(Aspect))
        If image Is Nothing Then Return
        Dim target As Rectangle = AlignRectangle(r, New Rectangle(0, 0, image.Width, Math.Min(image.Height, r.Height)))
        g.DrawImage(image, target)
    End Sub
End Class
