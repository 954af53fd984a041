Imports System.IO
Imports System.Xml.Serialization

''' <summary>
''' One saved database connection: the server ("Data Source") and the database on it.
''' </summary>
Public Class DatabaseConnectionInfo
    Public Property Name As String
    Public Property Server As String
    Public Property Database As String
    Public Property IsDefault As Boolean

    Public Overrides Function ToString() As String
        Return Name
    End Function
End Class

''' <summary>
''' The connections saved for this user, kept as XML in the user's application data folder.
''' </summary>
Public Class DatabaseConnections
    Public Property Connections As New List(Of DatabaseConnectionInfo)

    Private Shared ReadOnly Property FilePath As String
        Get
            Return Path.Combine(Application.LocalUserAppDataPath, "connections.xml")
        End Get
    End Property

    Public Sub New()
        If File.Exists(FilePath) Then
            Using reader As New StreamReader(FilePath)
                Connections = DirectCast(New XmlSerializer(GetType(List(Of DatabaseConnectionInfo))).Deserialize(reader), List(Of DatabaseConnectionInfo))
            End Using
        End If
    End Sub

    Public Function GetDefaultConnection() As DatabaseConnectionInfo
        Return Connections.FirstOrDefault(Function(c) c.IsDefault)
    End Function

    Public Sub Save()
        Using writer As New StreamWriter(FilePath)
            Call New XmlSerializer(GetType(List(Of DatabaseConnectionInfo))).Serialize(writer, Connections)
        End Using
    End Sub
End Class
