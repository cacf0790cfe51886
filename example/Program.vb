' The host's part: the shortest launcher that opens norneVik the way the EMR program does.
Module Program

    ''' <summary>
    ''' Arguments: user ID, part, chart, ymd (yyyyMMdd) and, optionally, a form code to open the editor directly.
    ''' </summary>
    <STAThread>
    Sub Main(args As String())
        Dim user As New pelnodexVarSetup.clsVarSetup.userRecord With {.ID = args(0), .Part = args(1)}
        If args.Length > 4 Then
            Call New norneVik.EditForm(user, args(2), args(3)).Show(args(4))
        Else
            Call New norneVik.MainForm(user, args(2), args(3)).Show()
        End If
    End Sub

End Module
