' Provides entry points that show the main agreement window or the frm동의서편집 editor modally, along
' with the tablet computer name setting stored in an INI file.
Imports pelnodexModCommon.modCommon
Imports pelnodexVarSetup.clsVarSetup

Public Class clsSurface
    Sub New()
    End Sub
    Public Sub AgreementLoad(mUsrR As userRecord)
        modSurface.mUsrR = mUsrR
        Dim aForm As New frmMain
        aForm.ShowDialog()
        aForm.Dispose()
    End Sub
    Public Shared Sub HTML_Load(mrfCode As String)
        Dim aForm As New frm동의서편집(mrfCode)
        aForm.ShowDialog()
        aForm.Dispose()
    End Sub
End Class

Public Class SettingManager
    Private Const key As String = "TabletPc"

    ''' <summary>
    ''' The path is resolved against the process working directory, not the executable's folder.
    ''' </summary>
    Private Shared ReadOnly Property IniFilePath() As String
        Get
            Return IO.Path.Combine(Environment.CurrentDirectory(), "SuClient.ini")
        End Get
    End Property

    Public Shared Property ComputerName() As String
        Get
            ' A blank or whitespace INI value falls back to the application setting
            ' link_computerName, while the setter writes only to the INI file.
            Dim iniValue As String = IniFile_Read(IniFilePath, key, "ComputerName")
            If Not String.IsNullOrWhiteSpace(iniValue) Then
                Return iniValue
            End If
            Return New My.MySettings().link_computerName
        End Get
        Set
            IniFile_Write(IniFilePath, key, "ComputerName", value)
        End Set
    End Property

End Class
