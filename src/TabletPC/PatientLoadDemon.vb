Imports MySql.Data.MySqlClient
Imports pelnodexModCommon.modCommon

Namespace TabletPC

    ''' <summary>
    ''' Polls the load requests addressed to this computer name and raises ChartLoad for each one, once, on the
    ''' UI thread. Dispose stops the polling.
    ''' </summary>
    Public Class PatientLoadDemon
        Implements IDisposable

        Public Class Info
            Public chart As String
            Public mrfCode As String
        End Class

        Public Event ChartLoad(info As Info)

        Private ReadOnly computerName As String
        Private WithEvents pollTimer As New Timer With {.Interval = 1000}

        Public Sub New(computerName As String)
            Me.computerName = computerName
            ' A blank computer name polls nothing.
            pollTimer.Enabled = Not String.IsNullOrWhiteSpace(computerName)
        End Sub

        Private Sub pollTimer_Tick(sender As Object, e As EventArgs) Handles pollTimer.Tick
            Dim request As Info = TakeRequest()
            If request IsNot Nothing Then RaiseEvent ChartLoad(request)
        End Sub

        ''' <summary>
        ''' Reads the oldest request for this computer and deletes it; Nothing when there is none, or when another
        ''' listener deleted it first.
        ''' </summary>
        Private Function TakeRequest() As Info
            Dim auto As Integer
            Dim request As New Info
            Using reader = MySqlHelper.ExecuteReader(myCon,
                "SELECT tl_auto, tl_chart, tl_mrfcode FROM tabletload WHERE tl_computer = @name ORDER BY tl_auto LIMIT 1",
                New MySqlParameter("@name", computerName))
                If Not reader.Read() Then Return Nothing
                auto = reader.GetInt32(0)
                request.chart = reader.GetString(1)
                request.mrfCode = reader.GetString(2)
            End Using

            If MySqlHelper.ExecuteNonQuery(myCon, "DELETE FROM tabletload WHERE tl_auto = @auto",
                                           New MySqlParameter("@auto", auto)) = 0 Then Return Nothing
            Return request
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            pollTimer.Dispose()
        End Sub

    End Class

End Namespace
