' Stand-in for the EMR maker's ink canvas tool bar (not available here): a small working replacement.
Imports pelnodexControls.CsCanvas.Controller
Imports pelnodexControls.CsCanvas.Interface

Namespace pelnodexControls.CsCanvas.SubControl

    ' A tool bar whose buttons call the IInkCanvas registered with MainController.Instance.SetLisener.
    Public Class InkCanvasDrawingEditor
        Inherits UserControl

        Private ReadOnly bar As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .WrapContents = False}

        Public Sub New()
            Controls.Add(bar)
            For Each c In {Color.Black, Color.Red, Color.Blue}
                AddButton("", 27, Sub(l)
                                      l.SetColor(c)
                                      UsePen(l)
                                  End Sub).BackColor = c
            Next
            AddButton("펜", 46, AddressOf UsePen)
            AddButton("지우개", 52, Sub(l)
                                     l.SetEditingMode(CsEditingMode.EraseByStroke)
                                     l.SetStrokeAction(EStrokeAction.Erase)
                                     l.SetEraserShape(20)
                                 End Sub)
            For Each w In {2, 4, 8}
                AddButton(If(w = 2, "얇게", If(w = 4, "보통", "굵게")), 46, Sub(l) l.SetThickness(w))
            Next
            AddButton("◀", 36, Sub(l) l.GotoPrevPage())
            AddButton("▶", 36, Sub(l) l.GotoNextPage())
            AddButton("확대", 46, Sub(l) l.SetZoomFactor(Math.Min(4, CurrentZoom() * 1.25F)))
            AddButton("축소", 46, Sub(l) l.SetZoomFactor(Math.Max(0.25F, CurrentZoom() / 1.25F)))
        End Sub

        Private Shared Sub UsePen(l As IInkCanvas)
            l.SetEditingMode(CsEditingMode.Ink)
            l.SetStrokeAction(EStrokeAction.Draw)
        End Sub

        Private Shared Function CurrentZoom() As Single
            Dim list = MainController.Instance.InkCanvasList
            Return If(list Is Nothing, 1.0F, list.Zoom)
        End Function

        Private Function AddButton(text As String, width As Integer, action As Action(Of IInkCanvas)) As Button
            Dim btn As New Button With {.Text = text, .Size = New Size(width, 27), .Margin = New Padding(2)}
            AddHandler btn.Click, Sub()
                                      Dim l = MainController.Instance.Listener
                                      If l IsNot Nothing Then action(l)
                                  End Sub
            bar.Controls.Add(btn)
            Return btn
        End Function
    End Class
End Namespace
