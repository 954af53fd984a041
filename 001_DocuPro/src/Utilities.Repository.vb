' Utilities.Repository: option reads on a connection string handed in first
' (CreateConnectionString, as LabelDefinition's settings fields do with its DataContext's
' connection), and the resource folder (modMain's ResourcePath).
Imports System.Data.OleDb

Namespace Global.DocuPro.Utilities.Repository

    Public Module RepositoryConnection
        Friend RepositoryConnectionString As String = ""

        ''' <summary>The connection string the option reads below open their connection with.</summary>
        Public Sub CreateConnectionString(ByVal connectionString As String)
            RepositoryConnectionString = connectionString
        End Sub
    End Module

    Public NotInheritable Class Options
        ''' <summary>A global option's value, "" when the key has no row or a null value.</summary>
        Public Shared Function GetValueFromOptions(ByVal key As String) As String
            Return AdminDb.Scalar(New OleDbConnection(RepositoryConnectionString), Nothing, "SELECT OptionValue FROM Options WHERE OptionKey = ?", If(key, "")) & ""
        End Function
    End Class

    Public NotInheritable Class Paths
        ''' <summary>The resource folder (labels, images, deleted documents live under it).</summary>
        Public Shared ReadOnly Property DocurProResourcePath As String
            Get
                Return ResourcePath
            End Get
        End Property
    End Class

End Namespace
