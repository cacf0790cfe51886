' Stand-in for the EMR maker's signature pad control (not available here): a small working replacement.
Namespace pelnodexControls

    ' A signature pad: the mouse draws black lines; a pause after the last stroke raises DrawingEnded.
    Public Class userSign
        Inherits UserControl

        Public Event DrawingEnded(image As Image)

        Public Property PenWidth As Single = 2
        Public Property IntervalOfDrawingEnded As Integer = 1000

        Private buffer As Bitmap
        Private lastPoint As Point
        Private drawing As Boolean
        Private WithEvents endTimer As New Timer

        Public Sub New()
            DoubleBuffered = True
            BackColor = Color.White
        End Sub

        ' The drawing surface, the size of the control; earlier drawing is kept when it grows.
        Private Function Surface() As Bitmap
            Dim w = Math.Max(1, Width), h = Math.Max(1, Height)
            If buffer Is Nothing OrElse buffer.Width <> w OrElse buffer.Height <> h Then
                Dim bmp As New Bitmap(w, h)
                Using g = Graphics.FromImage(bmp)
                    g.Clear(Color.White)
                    If buffer IsNot Nothing Then g.DrawImageUnscaled(buffer, 0, 0) : buffer.Dispose()
                End Using
                buffer = bmp
            End If
            Return buffer
        End Function

        Public Function GetImage() As Image
            Return New Bitmap(Surface())
        End Function

        Public Sub Clear()
            endTimer.Stop()
            Using g = Graphics.FromImage(Surface())
                g.Clear(Color.White)
            End Using
            Invalidate()
        End Sub

        Private Sub DrawTo(p As Point)
            Using g = Graphics.FromImage(Surface()), pen As New Pen(Color.Black, PenWidth)
                g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                pen.StartCap = Drawing2D.LineCap.Round
                pen.EndCap = Drawing2D.LineCap.Round
                If p = lastPoint Then
                    g.FillEllipse(Brushes.Black, p.X - PenWidth / 2, p.Y - PenWidth / 2, PenWidth, PenWidth)
                Else
                    g.DrawLine(pen, lastPoint, p)
                End If
            End Using
            lastPoint = p
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button <> MouseButtons.Left Then Return
            endTimer.Stop()
            drawing = True
            lastPoint = e.Location
            DrawTo(e.Location)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If drawing Then DrawTo(e.Location)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If Not drawing Then Return
            drawing = False
            endTimer.Interval = Math.Max(1, IntervalOfDrawingEnded)
            endTimer.Start()
        End Sub

        Private Sub endTimer_Tick(sender As Object, e As EventArgs) Handles endTimer.Tick
            endTimer.Stop()
            RaiseEvent DrawingEnded(GetImage())
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            e.Graphics.DrawImageUnscaled(Surface(), 0, 0)
            MyBase.OnPaint(e)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then
                endTimer.Dispose()
                If buffer IsNot Nothing Then buffer.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace
