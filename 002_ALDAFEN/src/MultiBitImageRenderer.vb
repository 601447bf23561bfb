Imports BrightIdeasSoftware

Class MultiBitImageRenderer
    Inherits BaseRenderer
    'This renderer draws a series of joined images based on an array of TriStates.  An example of this would be a meter composed of tree squares that are either Active or Inactive and colored Green or Red.
    Private mImageSelector0 As Object
    Private mImageSelector1 As Object
    Private mMaxNumberImages As Integer = 16

    Property ImageSelector0() As Object
        Get
            Return Me.mImageSelector0
        End Get
        Set(ByVal value As Object)
            Me.mImageSelector0 = value
        End Set
    End Property
    Property ImageSelector1() As Object
        Get
            Return Me.mImageSelector1
        End Get
        Set(ByVal value As Object)
            Me.mImageSelector1 = value
        End Set
    End Property
    Property MaxNumberImages() As Integer
        Get
            Return Me.mMaxNumberImages
        End Get
        Set(ByVal value As Integer)
            Me.mMaxNumberImages = value
        End Set
    End Property

    Overrides Sub Render(ByVal g As Graphics, ByVal r As Rectangle)
        ' Background is drawn before the early returns, so the cell is cleared even when no images
        ' are drawn.
        Me.DrawBackground(g, r)
        Dim img() As Image = {Me.GetImage(Me.ImageSelector0),
                              Me.GetImage(Me.ImageSelector1)}
        ' Both images are sized by img(0), so they should match.
        If img(0) Is Nothing Or img(1) Is Nothing Then Return
        If Me.Aspect Is Nothing Then Return
        Dim data As TriStates = Me.Aspect 'the states that select the image for each position
        'Calculate width of one image based on the image size and our cell height
        Dim iw As Integer = img(0).Width
        Dim ih As Integer = img(0).Height
        If r.Height < img(0).Height Then
            ' Shrinks proportionally, never enlarges: a 32x16 image in an 8 px row becomes 16x8.
            iw = CInt(CDbl(img(0).Width) * r.Height / img(0).Height)
            ih = r.Height
        End If
        'Setup imaging grid
        Dim x As Rectangle = r
        ' Width comes from MaxNumberImages, not data.Count, so every row reserves the same grid
        ' and aligns alike. Example: 16 images of 10 px with spacing 2 gives 16*12-2 = 190.
        x.Width = Me.MaxNumberImages * (iw + Me.Spacing) - Me.Spacing 'Note that the last one (width) variable is subtracted one "spacing"
        x.Height = ih
        'Since the cell is larger than the item we have to align out imaging grid based on the Alignment property of the column
        x = Me.AlignRectangle(r, x)
        'Finally, for each image...draw it
        For i As Integer = 0 To data.Count - 1
            ' Any state other than Inactive or Active draws nothing, but x still advances, leaving
            ' a gap at that position.
            Select Case data(i)
                Case TriStates.State.Inactive
                    g.DrawImage(img(0), x.X, x.Y, iw, ih)
                Case TriStates.State.Active
                    g.DrawImage(img(1), x.X, x.Y, iw, ih)
            End Select
            x.X += (iw + Me.Spacing) 'Cell Padding
        Next
    End Sub
End Class
