' The base constructor stores the user record, chart and date in modSurface and sets
' IsLoadedFromWPF.
Imports pelnodexVarSetup.clsVarSetup

Public MustInherit Class FormLoadBase

    Public Sub New(mUsrR As userRecord, chart As String, ymd As String)
        modSurface.mUsrR = mUsrR
        modSurface.SetInfo(chart, ymd)
        IsLoadedFromWPF = True
    End Sub

End Class
