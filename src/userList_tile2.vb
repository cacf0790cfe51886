Imports pelnodexModCommon.modCommon

Public Class userList_tile2
    Public Sub New()

        ' 이 호출은 디자인 관리자에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.

    End Sub

    Public Sub New(ymd As String, title As String, text As String)
        ' 이 호출은 디자인 관리자에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        Me.Ymd = ymd
        Me.Title = title
        Me.Text = text

    End Sub

    Private _ymd As String
    Property Ymd As String
        Get
            Return _ymd
        End Get
        Set(value As String)
            ' The label shows the value passed through sFormat, while Ymd returns the raw string
            ' as given.
            lblYmd.Text = sFormat(value, "0000년 00월 00일")
            _ymd = value
        End Set
    End Property
    Private _code As String
    Property Title As String
        Get
            Return _code
        End Get
        Set(value As String)
            _code = value
            ' Title returns the bare code; only the label wraps it, so "123" shows as "(123)".
            lblTitle.Text = $"({_code})"
        End Set
    End Property

    Property Text As String
        Get
            Return lblSub.Text
        End Get
        Set(value As String)
            lblSub.Text = value
        End Set
    End Property
End Class
