' A signature panel raises Signed with an image taken from its inner UserSign1 control, both when
' that control reports drawing ended and when OK is pressed. A read-only date picker subclass
' blocks typing and the dropdown button, then opens its calendar on mouse-up through keystrokes.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports DevComponents.Editors.DateTimeAdv

Public Class userSign

    Public Event Signed(image As Image)

    Public Sub New()

        ' 이 호출은 디자인 관리자에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        For Each item As Panel In {pnl_outLine_left, pnl_outLine_top, pnl_outLine_right, pnl_outLine_bottom}
            item.BackColor = Color.Green
        Next

    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        RaiseEvent Signed(UserSign1.GetImage)
    End Sub

    ''' <summary>
    ''' Listeners can receive Signed here and again from OK for the same drawing.
    ''' </summary>
    Private Sub UserSign1_DrawingEnded(image As Image) Handles UserSign1.DrawingEnded
        RaiseEvent Signed(image)
    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        UserSign1.Clear()
    End Sub
End Class

Public Class UserDateTimeInput
    Inherits DateTimeInput

    Public Sub New()
        ' Readonly Input
        MyBase.IsInputReadOnly = True
        MyBase.AllowEmptyState = False
        MyBase.ButtonDropDown.Enabled = False

        Me.Font = New Drawing.Font("맑은 고딕", 11)
        Me.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Near

        ' Day cells are enlarged to 64 by 40 pixels.
        MyBase.MonthCalendar.DaySize = New Drawing.Size(64, 40)
    End Sub

    <DefaultValue(GetType(Drawing.Font), "맑은 고딕, 11pt")>
    Overrides Property Font As Drawing.Font
        Get
            Return MyBase.Font
        End Get
        Set(value As Drawing.Font)
            MyBase.Font = value
        End Set
    End Property

    Private Sub UserDateTimeInput_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp
        ' SendKeys "%{DOWN}" is Alt+Down, which opens the calendar even though the dropdown button
        ' was disabled above.
        SendKeys.Send("%{DOWN}")
    End Sub
End Class
