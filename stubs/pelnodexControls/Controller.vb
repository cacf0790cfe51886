' Stand-in for the EMR maker's ink canvas controller and interface (not available here): a small working replacement.
Namespace pelnodexControls.CsCanvas.Controller

    Public Enum CsEditingMode
        None
        Ink
        EraseByStroke
    End Enum

    Public Enum EStrokeAction
        Draw
        [Erase]
    End Enum

    ' Connects the drawing editor, the form that listens to it and the page list.
    Public Class MainController
        Public Shared ReadOnly Property Instance As New MainController

        Friend Listener As [Interface].IInkCanvas
        Friend InkCanvasList As CsInkCanvasList

        Public Sub SetLisener(listener As [Interface].IInkCanvas)
            Me.Listener = listener
        End Sub

        Public Sub SetInkCanvasList(list As CsInkCanvasList)
            InkCanvasList = list
        End Sub

        Public Sub SetBitmapList(bitmaps As Bitmap())
            If InkCanvasList IsNot Nothing Then InkCanvasList.SetBitmapList(bitmaps)
        End Sub
    End Class
End Namespace

Namespace pelnodexControls.CsCanvas.[Interface]

    Public Interface IInkCanvas
        Sub SetColor(color As Color)
        Sub SetEditingMode(mode As Controller.CsEditingMode)
        Sub SetStrokeAction(strokeAction As Controller.EStrokeAction)
        Sub SetThickness(width As Integer)
        Sub SetEraserShape(width As Integer)
        Sub GotoPrevPage()
        Sub GotoNextPage()
        Sub SetZoomFactor(zoomFactor As Single)
    End Interface
End Namespace
