' Asks the current navigation form to reload its data when that form implements IForm.
Imports pelnodexModCommon

Public Class FormController
    Public Shared Sub DataLoad()
        Dim aForm As Form = Navigate.NowForm

        If TypeOf aForm Is IForm Then
            CType(aForm, IForm).DataLoad()

        End If

    End Sub
End Class
