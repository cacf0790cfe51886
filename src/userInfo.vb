' norneVik's patient panel: the current patient (ecfKey) as captioned labels, with a patient search button.
Imports pelnodexModCommon.modCommon

Public Class userInfo

    ' Raised after a patient was picked in the search screen and the panel shows it.
    Public Event ChartSelected()

    ' Value labels in caption order: 차트번호, 수진자명, 성별, 나이, 진료실, 유형, 진료일.
    Private ReadOnly values(6) As Label
    Private showSearch As Boolean = True

    Sub New()
        InitializeComponent()
        Dim captions = {"차트번호", "수진자명", "성별", "나이", "진료실", "유형", "진료일"}
        Dim names = {"Chart", "SuName", "Sex", "Age", "Jinchal", "Yuhyung", "Ymd"}
        Dim captionFont As New Font("맑은 고딕", 11.25!)
        Dim valueFont As New Font(captionFont, FontStyle.Bold)
        ' Each caption and its value share one panel, so the flow never wraps between them: one
        ' pair per line in a narrow panel, several per line in a wide one.
        For i = 0 To 6
            Dim pair As New Panel With {.Size = New Size(250, 30), .Margin = New Padding(6, 2, 6, 2)}
            values(i) = New Label With {.Name = "lbl" & names(i), .Dock = DockStyle.Fill,
                .TextAlign = ContentAlignment.MiddleLeft, .Font = valueFont}
            pair.Controls.Add(values(i))
            pair.Controls.Add(New Label With {.Text = captions(i), .Dock = DockStyle.Left, .Width = 84,
                .Font = captionFont, .ForeColor = Color.DimGray, .TextAlign = ContentAlignment.MiddleLeft})
            flpFields.Controls.Add(pair)
        Next
    End Sub

    Public Property Chart As String
        Get
            Return values(0).Text
        End Get
        Set(value As String)
            values(0).Text = value
        End Set
    End Property

    Public Property SuName As String
        Get
            Return values(1).Text
        End Get
        Set(value As String)
            values(1).Text = value
        End Set
    End Property

    Public Property Sex As String
        Get
            Return values(2).Text
        End Get
        Set(value As String)
            values(2).Text = value
        End Set
    End Property

    Public Property Age As String
        Get
            Return values(3).Text
        End Get
        Set(value As String)
            values(3).Text = value
        End Set
    End Property

    Public Property Jinchal As String
        Get
            Return values(4).Text
        End Get
        Set(value As String)
            values(4).Text = value
        End Set
    End Property

    Public Property Yuhyung As String
        Get
            Return values(5).Text
        End Get
        Set(value As String)
            values(5).Text = value
        End Set
    End Property

    Public Property Ymd As String
        Get
            Return values(6).Text
        End Get
        Set(value As String)
            values(6).Text = value
        End Set
    End Property

    ' Kept in a field: a child's Visible reads False while the panel itself is not shown yet.
    Public Property ShowButtonOfSearch As Boolean
        Get
            Return showSearch
        End Get
        Set(value As Boolean)
            showSearch = value
            btnSearch.Visible = value
        End Set
    End Property

    Public Sub SetData()
        With ecfKey
            Chart = .Chart
            SuName = .Suname
            Sex = .Sex
            Age = .Nai
            Jinchal = $"{.Jinchal} {jinchalMyungSeek2(.Jinchal, .Ymd, "", "", "", "")}"
            Yuhyung = CodeMyungSeek("유형", .Yuhyung, False, "", False)
            Ymd = sFormat(.Ymd, "0000-00-00")
        End With
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        ' Goto인적사항조회 returns True only when a patient was picked; it has then set ecfKey.
        If Navigate.Goto인적사항조회() Then
            SetData()
            RaiseEvent ChartSelected()
        End If
    End Sub

End Class
