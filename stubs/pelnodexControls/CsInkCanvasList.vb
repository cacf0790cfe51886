' Stand-in for the EMR maker's ink canvas page list (not available here): a small working replacement.
Imports System.Drawing.Drawing2D
Imports pelnodexControls.CsCanvas.Controller

Namespace pelnodexControls.CsCanvas

    ' One line drawn with the mouse, kept in page (bitmap) coordinates.
    Friend Class Stroke
        Public ReadOnly Points As New List(Of PointF)
        Public Color As Color
        Public Width As Single

        Public Sub Draw(g As Graphics)
            If Points.Count = 1 Then
                Using b As New SolidBrush(Color)
                    g.FillEllipse(b, Points(0).X - Width / 2, Points(0).Y - Width / 2, Width, Width)
                End Using
            Else
                Using pen As New Pen(Color, Width) With {.StartCap = LineCap.Round, .EndCap = LineCap.Round, .LineJoin = LineJoin.Round}
                    g.DrawLines(pen, Points.ToArray())
                End Using
            End If
        End Sub

        ' True when p lies within r of the stroke's line.
        Public Function Hits(p As PointF, r As Single) As Boolean
            r += Width / 2
            For i = 0 To Points.Count - 1
                Dim a = Points(i), b = Points(Math.Min(i + 1, Points.Count - 1))
                Dim dx = b.X - a.X, dy = b.Y - a.Y, len2 = dx * dx + dy * dy
                Dim t = If(len2 = 0, 0, Math.Max(0, Math.Min(1, ((p.X - a.X) * dx + (p.Y - a.Y) * dy) / len2)))
                Dim ex = a.X + t * dx - p.X, ey = a.Y + t * dy - p.Y
                If ex * ex + ey * ey <= r * r Then Return True
            Next
            Return False
        End Function
    End Class

    ' One page: its bitmap with the strokes on it, shown at the list's zoom.
    Public Class CsInkCanvas
        Inherits Control

        Friend ReadOnly PageImage As Bitmap
        Friend ReadOnly Strokes As New List(Of Stroke)
        Private ReadOnly owner As CsInkCanvasList
        Private current As Stroke

        Friend Sub New(owner As CsInkCanvasList, pageImage As Bitmap)
            Me.owner = owner
            Me.PageImage = pageImage
            DoubleBuffered = True
        End Sub

        Private Function ToPage(p As Point) As PointF
            Return New PointF(p.X / owner.Zoom, p.Y / owner.Zoom)
        End Function

        Private Function Erasing() As Boolean
            Return owner.EditingMode = CsEditingMode.EraseByStroke OrElse
                (owner.EditingMode = CsEditingMode.Ink AndAlso owner.StrokeAction = EStrokeAction.Erase)
        End Function

        Private Sub EraseAt(p As Point)
            If Strokes.RemoveAll(Function(s) s.Hits(ToPage(p), owner.EraserWidth / 2 / owner.Zoom)) > 0 Then Invalidate()
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button <> MouseButtons.Left OrElse owner.EditingMode = CsEditingMode.None Then Return
            If Erasing() Then
                EraseAt(e.Location)
            Else
                current = New Stroke With {.Color = owner.PenColor, .Width = owner.Thickness}
                current.Points.Add(ToPage(e.Location))
                Strokes.Add(current)
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If e.Button <> MouseButtons.Left Then Return
            If current IsNot Nothing Then
                current.Points.Add(ToPage(e.Location))
                Invalidate()
            ElseIf Erasing() Then
                EraseAt(e.Location)
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            current = Nothing
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            e.Graphics.ScaleTransform(owner.Zoom, owner.Zoom)
            Render(e.Graphics)
            MyBase.OnPaint(e)
        End Sub

        Private Sub Render(g As Graphics)
            g.DrawImage(PageImage, 0, 0, PageImage.Width, PageImage.Height)
            g.SmoothingMode = SmoothingMode.AntiAlias
            For Each s In Strokes
                s.Draw(g)
            Next
        End Sub

        ' The page at its bitmap's own size with the strokes drawn on it.
        Friend Function ToBitmap() As Bitmap
            Dim bmp As New Bitmap(PageImage.Width, PageImage.Height)
            Using g = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                Render(g)
            End Using
            Return bmp
        End Function
    End Class

    ' Pages (one per bitmap) shown one at a time, zoomed and scrollable, drawn on with the mouse.
    Public Class CsInkCanvasList
        Inherits UserControl

        Private ReadOnly pages As New List(Of CsInkCanvas)
        Private index As Integer = -1
        Private zoomFactor As Single = 1
        Friend PenColor As Color = Color.Black
        Friend Thickness As Single = 2
        Friend EraserWidth As Single = 10
        Friend StrokeAction As EStrokeAction = EStrokeAction.Draw

        Public Property EditingMode As CsEditingMode = CsEditingMode.Ink

        Public Sub New()
            AutoScroll = True
        End Sub

        Public Property Zoom As Single
            Get
                Return zoomFactor
            End Get
            Set(value As Single)
                If value > 0 Then zoomFactor = value : ShowPage()
            End Set
        End Property

        ' 0-based; -1 only while there are no pages. Out-of-range values are ignored.
        Public Property SelectedIndex As Integer
            Get
                Return index
            End Get
            Set(value As Integer)
                If value >= 0 AndAlso value < pages.Count Then index = value : ShowPage()
            End Set
        End Property

        ' 1-based; 1 while there are no pages.
        Public Property Page As Integer
            Get
                Return Math.Max(1, index + 1)
            End Get
            Set(value As Integer)
                SelectedIndex = value - 1
            End Set
        End Property

        Public Property SelectedCanvas As CsInkCanvas
            Get
                Return If(index < 0, Nothing, pages(index))
            End Get
            Set(value As CsInkCanvas)
                SelectedIndex = pages.IndexOf(value)
            End Set
        End Property

        Public ReadOnly Property StrokesCount As Integer
            Get
                Return pages.Sum(Function(p) p.Strokes.Count)
            End Get
        End Property

        Public Sub GotoPrevPage()
            SelectedIndex = index - 1
        End Sub

        Public Sub GotoNextPage()
            SelectedIndex = index + 1
        End Sub

        Public Sub SetColor(color As Color)
            PenColor = color
        End Sub

        Public Sub SetThickness(width As Integer)
            If width > 0 Then Thickness = width
        End Sub

        Public Sub SetEraserShape(width As Integer)
            If width > 0 Then EraserWidth = width
        End Sub

        ' Draw makes Ink-mode strokes draw; Erase makes them erase whole strokes.
        Public Sub SetStrokeAction(action As EStrokeAction)
            StrokeAction = action
        End Sub

        ' Replaces all pages (and so all strokes) and shows the first page.
        Friend Sub SetBitmapList(bitmaps As Bitmap())
            Controls.Clear()
            For Each p In pages
                p.Dispose()
            Next
            pages.Clear()
            If bitmaps IsNot Nothing Then pages.AddRange(From b In bitmaps Where b IsNot Nothing Select New CsInkCanvas(Me, b))
            index = If(pages.Count > 0, 0, -1)
            ShowPage()
        End Sub

        Public Function GetBitmapList() As List(Of Bitmap)
            Return pages.Select(Function(p) p.ToBitmap()).ToList()
        End Function

        Private Sub ShowPage()
            Dim canvas = SelectedCanvas
            If canvas Is Nothing Then Return
            AutoScrollPosition = Point.Empty
            canvas.Bounds = New Rectangle(0, 0, CInt(canvas.PageImage.Width * zoomFactor), CInt(canvas.PageImage.Height * zoomFactor))
            If Not Controls.Contains(canvas) Then
                Controls.Clear()
                Controls.Add(canvas)
            End If
            canvas.Invalidate()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then SetBitmapList(Nothing)
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace
