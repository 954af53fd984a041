' DocuProNotificationModule: the notifications that instances of the program send each other
' through the broadcast server (DocProBroadcast), and the eRecording package notice they carry.
Imports System.IO
Imports System.Runtime.Serialization
Imports System.Xml.Serialization

Namespace Global.DocuProNotificationModule

    ''' <summary>
    ''' One broadcast: who sent it (the sender's connection id), what kind it is, its data and a
    ''' message for the user.
    ''' </summary>
    Public Interface INotification
        Property SenderId As String
        Property NotificationType As String
        Property Data As String
        Property Message As String
    End Interface

    ''' <summary>
    ''' The kinds of notification the program sends and handles.
    ''' </summary>
    Public NotInheritable Class NotificationTypes
        Public Const ERecording As String = "ERecording"
        Public Const DocumentDeleted As String = "DocumentDeleted"
    End Class

    ''' <summary>
    ''' The notification as it travels to and from the broadcast server.
    ''' </summary>
    <DataContract(Name:="Notification", [Namespace]:="urn:docupro:broadcast")>
    Public Class Notification
        Implements INotification

        <DataMember> Public Property SenderId As String Implements INotification.SenderId
        <DataMember> Public Property NotificationType As String Implements INotification.NotificationType
        <DataMember> Public Property Data As String Implements INotification.Data
        <DataMember> Public Property Message As String Implements INotification.Message
    End Class

    ''' <summary>
    ''' The state of one eRecording package: its id, the queue it now stands in, and whether it has
    ''' completed the last step of its workflow.
    ''' </summary>
    Public Class ERecordNotificationPackage
        Public Property Id As Integer
        Public Property CurrentQueueId As Integer
        Public Property PackageNumber As String = ""
        Public Property IsComplete As Boolean
    End Class

    ''' <summary>
    ''' Packs an eRecording package into a notification's Data (XML) and reads it back.
    ''' </summary>
    Public NotInheritable Class ERecordingNotification
        Private Shared ReadOnly _serializer As New XmlSerializer(GetType(ERecordNotificationPackage))

        Public Shared Function CreateNotification(ByVal package As ERecordNotificationPackage, ByVal message As String) As Notification
            Dim writer As New StringWriter
            _serializer.Serialize(writer, package)
            Return New Notification With {.NotificationType = NotificationTypes.ERecording, .Data = writer.ToString, .Message = message}
        End Function

        ''' <summary>
        ''' Returns the ERecordNotificationPackage held in data, or Nothing for empty data.
        ''' </summary>
        Public Shared Function ConvertData(ByVal data As String) As Object
            If String.IsNullOrEmpty(data) Then Return Nothing
            Using reader As New StringReader(data)
                Return _serializer.Deserialize(reader)
            End Using
        End Function
    End Class

End Namespace
