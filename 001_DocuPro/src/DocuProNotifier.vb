' DocuProNotifier: the program's one notifier (modMain.DocuProNotifier). Windows that show a
' document subscribe to DocumentDeleted through IDocumentObserver.AttachEvent; the main window and
' the eRecording alert subscribe to BroadcastNotification, the notifications other instances of the
' program send through the broadcast server.
Imports DocuProNotificationModule
Imports DocuPro.Utilities.Contracts

''' <summary>
''' A window or alert that listens to the notifier; AttachEvent adds its handlers.
''' </summary>
Public Interface IDocumentObserver
    Sub AttachEvent(ByVal subject As DocuProNotifier)
End Interface

Public Class DocuProNotifier

    ''' <summary>
    ''' A notification from another instance arrived. Raised on the thread that received it, so
    ''' handlers that touch a window marshal to it.
    ''' </summary>
    Public Event BroadcastNotification As EventHandler(Of TypeEventArgs(Of INotification))

    ''' <summary>
    ''' A document was deleted, here or in another instance of the program.
    ''' </summary>
    Public Event DocumentDeleted As EventHandler(Of TypeEventArgs(Of Automation.Documents.Document))

    ''' <summary>
    ''' Enters this notifier in the current connection's list of receivers, so broadcasts that
    ''' reach this program from then on are raised here. Entering twice has no further effect.
    ''' </summary>
    Public Sub QueueEntry()
        NotificationConnection.CurrentConnection.AddReceiver(Me)
    End Sub

    ''' <summary>
    ''' Tells this program's listeners that a document was deleted, then tells the other instances.
    ''' </summary>
    Public Sub OnDocumentDeletion(ByVal e As TypeEventArgs(Of Automation.Documents.Document))
        RaiseEvent DocumentDeleted(Me, e)
        If e IsNot Nothing AndAlso e.Value IsNot Nothing Then
            NotificationConnection.CurrentConnection.Send(New Notification With {
                .NotificationType = NotificationTypes.DocumentDeleted,
                .Data = e.Value.DocID.ToString,
                .Message = e.Value.DocNumber})
        End If
    End Sub

    ''' <summary>
    ''' The same for a document row of another kind (the Documents entity): its DocID and
    ''' DocNumber are carried over.
    ''' </summary>
    Public Sub OnDocumentDeletion(Of T)(ByVal e As TypeEventArgs(Of T))
        Dim doc As Automation.Documents.Document = Nothing
        If e IsNot Nothing AndAlso e.Value IsNot Nothing Then
            Dim source As Object = e.Value
            doc = New Automation.Documents.Document With {.DocID = source.DocID, .DocNumber = source.DocNumber}
        End If
        OnDocumentDeletion(New TypeEventArgs(Of Automation.Documents.Document)(doc))
    End Sub

    ''' <summary>
    ''' Called by the connection for each notification from another instance.
    ''' </summary>
    Friend Sub OnBroadcast(ByVal notification As INotification)
        If notification Is Nothing Then Return
        RaiseEvent BroadcastNotification(Me, New TypeEventArgs(Of INotification)(notification))
        If notification.NotificationType = NotificationTypes.DocumentDeleted Then
            Dim doc As New Automation.Documents.Document With {.DocID = CInt(Val(notification.Data)), .DocNumber = notification.Message}
            RaiseEvent DocumentDeleted(Me, New TypeEventArgs(Of Automation.Documents.Document)(doc))
        End If
    End Sub

End Class
