Imports pelnodexModCommon

''' <summary>
''' Hands the promise codes of a form code and cell attribute to the search dialog, and keeps the text picked there.
''' </summary>
Public Class PromiseSearchController

    Public Sub New(form As IPromiseSearch, mrfCode As String, attrName As String)
        form.SetController(Me)
        form.LoadData(MrsoData.GetList(mrfCode, attrName))
    End Sub

    ''' <summary>
    ''' Set by the dialog when a code is picked; stays Nothing when it closes without a pick.
    ''' </summary>
    Public Property Value As String

    Public ReadOnly Property IsValueExists As Boolean
        Get
            Return Value IsNot Nothing
        End Get
    End Property

End Class
