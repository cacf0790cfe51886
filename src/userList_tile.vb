''' <summary>
''' A tile that shows a title and a line of sub text in two labels, with both properties reading and
''' writing those labels directly rather than storing separate fields.
''' </summary>
Public Class userList_tile

    Sub New()
        InitializeComponent()
    End Sub

    Sub New(title As String, text As String)
        InitializeComponent()
        Me.Title = title
        Me.Text = text
    End Sub


    Public Property Title As String
        Set(value As String)
            lblTitle.Text = value
        End Set
        Get
            Return lblTitle.Text
        End Get
    End Property

    Public Property Text As String
        Set(value As String)
            lblSub.Text = value
        End Set
        Get
            Return lblSub.Text
        End Get
    End Property

End Class
