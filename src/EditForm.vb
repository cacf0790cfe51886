' Opens the frm동의서편집 editor modally for a form code, after the base constructor stores the user,
' chart and date.
Imports pelnodexModCommon
Imports pelnodexVarSetup

Public Class EditForm
    Inherits FormLoadBase

    Public Sub New(mUsrR As clsVarSetup.userRecord, chart As String, ymd As String)
        MyBase.New(mUsrR, chart, ymd)
    End Sub

    Public Sub Show(mrfCode As String)
        Dim aForm As New frm동의서편집(mrfCode)
        aForm.ShowDialog()
        aForm.Dispose()
    End Sub

End Class
