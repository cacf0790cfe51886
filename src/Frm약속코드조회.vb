' norneVik's promise-code dialog: lists the promise codes of a cell; one tap hands the code's text over.
Imports pelnodexModCommon

Public Class Frm약속코드조회
    Implements IPromiseSearch

    Private controller As PromiseSearchController

    Sub New()
        InitializeComponent()
        ' A 1-pixel-wide image list only makes the rows tall enough for a finger.
        lvCodes.SmallImageList = New ImageList With {.ImageSize = New Size(1, 36)}
    End Sub

    Public Sub SetController(promiseSearchController As PromiseSearchController) Implements IPromiseSearch.SetController
        controller = promiseSearchController
    End Sub

    Public Sub LoadData(list As List(Of MrsoModel)) Implements IPromiseSearch.LoadData
        lvCodes.BeginUpdate()
        lvCodes.Items.Clear()
        For Each m In list
            lvCodes.Items.Add(New ListViewItem({m.code, m.text}))
        Next
        lvCodes.EndUpdate()
    End Sub

    ' Selecting a row is the pick. Closing any other way leaves the controller's Value unset.
    Private Sub lvCodes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvCodes.SelectedIndexChanged
        If lvCodes.SelectedItems.Count = 0 Then Return
        controller.Value = lvCodes.SelectedItems(0).SubItems(1).Text
        DialogResult = DialogResult.OK
    End Sub

End Class
