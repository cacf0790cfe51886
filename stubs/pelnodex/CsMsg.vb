' Stand-in for the EMR maker's framework (not available here): its message box and drag-to-scroll helper.
Namespace pelnodexModCommon
    Public Class CsMsg
        ' Shows text with up to three buttons (Nothing or "" = none); defaultButton is the 0-based button that has focus.
        Public Shared Function Show(title As String, text As String, button1 As String, button2 As String, button3 As String,
                Optional defaultButton As Integer = 0) As frmMessageBox.CsMessageResult
            Using f As New frmMessageBox(title, text, {button1, button2, button3}, defaultButton)
                f.ShowDialog()
                Return f.Result
            End Using
        End Function
    End Class

    Public Class frmMessageBox
        Inherits Form

        Public Enum CsMessageResult
            YES
            NO
            CANCEL
        End Enum

        ' YES, NO or CANCEL for buttons 1, 2, 3; CANCEL when closed otherwise.
        Public Property Result As CsMessageResult = CsMessageResult.CANCEL

        Public Sub New(title As String, text As String, buttons As String(), defaultButton As Integer)
            Name = "frmMessageBox"
            Me.Text = title
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            ShowInTaskbar = False
            StartPosition = FormStartPosition.CenterScreen
            AutoSize = True
            AutoSizeMode = AutoSizeMode.GrowAndShrink
            KeyPreview = True
            Font = New Font("맑은 고딕", 11)
            Dim body As New FlowLayoutPanel With {.FlowDirection = FlowDirection.TopDown, .AutoSize = True, .Padding = New Padding(16)}
            body.Controls.Add(New Label With {.Name = "lblText", .Text = text, .AutoSize = True, .MinimumSize = New Size(260, 40),
                .MaximumSize = New Size(480, 0), .Margin = New Padding(3, 3, 3, 16)})
            Dim bar As New FlowLayoutPanel With {.AutoSize = True, .Anchor = AnchorStyles.Right}
            For i = 0 To 2
                If buttons(i) = "" Then Continue For
                Dim b As New Button With {.Name = "btn" & (i + 1), .Text = buttons(i), .Tag = CType(i, CsMessageResult),
                    .AutoSize = True, .MinimumSize = New Size(90, 36)}
                AddHandler b.Click, Sub(s, e)
                                        Result = CType(s, Button).Tag
                                        Close()
                                    End Sub
                bar.Controls.Add(b)
                If i = defaultButton Then AcceptButton = b
            Next
            body.Controls.Add(bar)
            Controls.Add(body)
        End Sub

        Protected Overrides Sub OnShown(e As EventArgs)
            MyBase.OnShown(e)
            TryCast(AcceptButton, Control)?.Select()
        End Sub

        ' Under Mono a form disposed inside its own modal loop never leaves ShowDialog, so a box that is still
        ' modal is left to CsMsg.Show, which disposes it once the loop has ended.
        Protected Overrides Sub Dispose(disposing As Boolean)
            If Not Modal Then MyBase.Dispose(disposing)
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If e.KeyCode = Keys.Escape Then Close()
            MyBase.OnKeyDown(e)
        End Sub
    End Class

    ' A drag on any control handed in scrolls the panel; OnDragged tells that the last press moved (so it is no click).
    Public Class DragToScrollController
        Private ReadOnly panel As ScrollableControl
        Private pressed As Boolean, start, startScroll As Point
        Public Property OnDragged As Boolean

        Public Sub New(panel As ScrollableControl)
            Me.panel = panel
        End Sub

        Public Sub AddHandlerDragToControl(controls As Control())
            For Each c In controls
                AddHandler c.MouseDown, AddressOf Down
                AddHandler c.MouseMove, AddressOf Move
                AddHandler c.MouseUp, Sub() pressed = False
            Next
        End Sub

        Private Sub Down(sender As Object, e As MouseEventArgs)
            If e.Button <> MouseButtons.Left Then Return
            pressed = True
            OnDragged = False
            start = CType(sender, Control).PointToScreen(e.Location)
            startScroll = New Point(-panel.AutoScrollPosition.X, -panel.AutoScrollPosition.Y)
        End Sub

        Private Sub Move(sender As Object, e As MouseEventArgs)
            If Not pressed Then Return
            Dim p = CType(sender, Control).PointToScreen(e.Location)
            Dim dx = p.X - start.X, dy = p.Y - start.Y
            If Math.Abs(dx) > 4 OrElse Math.Abs(dy) > 4 Then OnDragged = True
            If OnDragged Then panel.AutoScrollPosition = New Point(startScroll.X - dx, startScroll.Y - dy)
        End Sub
    End Class
End Namespace
