' Stand-in for the vision library's image view control, which can't be had here. It draws its Image
' at Display.Magnification, with scroll bars when EnableScrollBar is set, and the A-scope overlay.
Namespace FVIL.Forms

    Public Enum FocusMode
        None = 0
    End Enum

    Public Class CFviImageView
        Inherits ScrollableControl

        Public Property Display As New FVIL.GDI.CFviDisplay
        Public Property EnableMouseGrip As Boolean
        Public Property EnableScrollBar As Boolean
        Public Property FocusMode As FocusMode
        Public Property Image As FVIL.Data.CFviImage

        Public Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub

        Private ReadOnly Property HasPixels As Boolean
            Get
                Return Image IsNot Nothing AndAlso Image.Pixels.Length > 0
            End Get
        End Property

        ' Sets the magnification at which the whole image fits the view.
        Public Sub FitImageSize()
            If HasPixels Then Display.Magnification = Math.Min(ClientSize.Width / Image.Width, ClientSize.Height / Image.Height)
        End Sub

        Public Overrides Sub Refresh()
            AutoScroll = EnableScrollBar
            If HasPixels AndAlso EnableScrollBar Then
                AutoScrollMinSize = New Size(CInt(Image.Width * Display.Magnification), CInt(Image.Height * Display.Magnification))
            Else
                AutoScrollMinSize = Size.Empty
            End If
            MyBase.Refresh()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim back = If(Display.Background Is Nothing, BackColor, Display.Background.Color)
            e.Graphics.Clear(back)
            If Not HasPixels Then Return
            Dim mag = Display.Magnification
            e.Graphics.TranslateTransform(AutoScrollPosition.X, AutoScrollPosition.Y)
            e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
            e.Graphics.PixelOffsetMode = Drawing2D.PixelOffsetMode.Half
            Using bmp = Image.ToBitmap()
                e.Graphics.DrawImage(bmp, 0.0F, 0.0F, CSng(Image.Width * mag), CSng(Image.Height * mag))
            End Using
            Dim ascope = Display.OverlayAscope
            If ascope IsNot Nothing AndAlso ascope.Enable AndAlso ascope.Active AndAlso Image.Width > 1 Then
                ' The profile of the centre row: grey level 0 at the bottom, 255 at the top.
                Dim row = Image.Height \ 2
                Dim points(Image.Width - 1) As PointF
                For x = 0 To Image.Width - 1
                    Dim v = Image.Pixels(row * Image.Width + x)
                    points(x) = New PointF(CSng((x + 0.5) * mag), CSng((255 - v) / 255.0 * (Image.Height - 1) * mag))
                Next
                Using pen As New Pen(Color.Yellow)
                    e.Graphics.DrawLine(pen, 0.0F, CSng((row + 0.5) * mag), CSng(Image.Width * mag), CSng((row + 0.5) * mag))
                    e.Graphics.DrawLines(pen, points)
                End Using
            End If
        End Sub
    End Class

End Namespace
