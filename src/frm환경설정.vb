Public Class frm환경설정
    ''' <summary>
    ''' SettingLoad reads spreadZoom from this settings instance and SettingSave writes it back and
    ''' saves it.
    ''' </summary>
    Private ReadOnly mySet As New My.MySettings
    Public Sub New()

        ' 디자이너에서 이 호출이 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        SettingLoad()

    End Sub


    Private Sub SettingLoad()
        txtComName.Text = SettingManager.ComputerName

        iiZoom.Value = mySet.spreadZoom

    End Sub

    Private Sub SettingSave()
        ' Spaces around the name are trimmed before it is stored.
        SettingManager.ComputerName = txtComName.Text.Trim

        mySet.spreadZoom = iiZoom.Value
        mySet.Save()
    End Sub

    ''' <summary>
    ''' Every close of the form saves the current values, with no cancel path.
    ''' </summary>
    Private Sub frm환경설정_FormClosed(sender As Object, e As EventArgs) Handles Me.FormClosed
        SettingSave()
    End Sub
End Class
