' norneVik's title bar: the screen's title with an optional back button and setting button.
Public Class userTitle

    ' Raised after the setting screen has closed, so the owner can re-read the settings.
    Public Event SettingChanged()

    Private showBack As Boolean
    Private showSetting As Boolean

    Sub New()
        InitializeComponent()
    End Sub

    Public Property Title As String
        Get
            Return lblTitle.Text
        End Get
        Set(value As String)
            lblTitle.Text = value
        End Set
    End Property

    ' Kept in fields: a child's Visible reads False while the control itself is not shown yet.
    Public Property ShowBackButton As Boolean
        Get
            Return showBack
        End Get
        Set(value As Boolean)
            showBack = value
            btnBack.Visible = value
        End Set
    End Property

    Public Property ShowSettingButton As Boolean
        Get
            Return showSetting
        End Get
        Set(value As Boolean)
            showSetting = value
            btnSetting.Visible = value
        End Set
    End Property

    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        FindForm()?.Close()
    End Sub

    Private Sub btnSetting_Click(sender As Object, e As EventArgs) Handles btnSetting.Click
        ' GotoSetting returns only after the setting screen is closed.
        Navigate.GotoSetting()
        RaiseEvent SettingChanged()
    End Sub

End Class
