' Stand-in for the EMR maker's framework (not available here): the logged-in user and table-creation records.
Namespace pelnodexVarSetup
    Public Class clsVarSetup
        Public Structure userRecord
            Public ID As String
            Public Part As String
            Public Name As String
        End Structure

        ' A per-form table (TableName) made like Template; Kind tells what it is for ("emr", "emrlog").
        Public Class CreateTableRecord
            Public Kind As String
            Public TableName As String
            Public Template As String
            Public Sub New(kind As String, tableName As String, template As String)
                Me.Kind = kind
                Me.TableName = tableName
                Me.Template = template
            End Sub
        End Class
    End Class
End Namespace
