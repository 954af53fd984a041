' NotificationConnection: this program's link to the broadcast server. Its ConnectionId names this
' instance to the server; the client subscribed with it sends this instance's notifications and
' hands the ones from other instances to the receivers (the notifier) entered in QueueEntry.
' NotificationConnectionManager ends the link when the main window closes.
Imports DocuProNotificationModule

Public Class NotificationConnection

    Private Shared ReadOnly _current As New NotificationConnection
    Private ReadOnly _receivers As New List(Of DocuProNotifier)
    Private ReadOnly _lock As New Object
    Private _client As DocProBroadcast.TyDocProBroadcastClient

    ''' <summary>
    ''' The connection of this program (one per process).
    ''' </summary>
    Public Shared ReadOnly Property CurrentConnection As NotificationConnection
        Get
            Return _current
        End Get
    End Property

    ''' <summary>
    ''' A new id for each run of the program.
    ''' </summary>
    Public ReadOnly Property ConnectionId As String = Guid.NewGuid.ToString

    ''' <summary>
    ''' True once a client has subscribed and until the connection is closed.
    ''' </summary>
    Public ReadOnly Property IsSubscribed As Boolean
        Get
            SyncLock _lock
                Return _client IsNot Nothing
            End SyncLock
        End Get
    End Property

    Friend Sub AddReceiver(ByVal notifier As DocuProNotifier)
        SyncLock _lock
            If Not _receivers.Contains(notifier) Then _receivers.Add(notifier)
        End SyncLock
    End Sub

    ''' <summary>
    ''' The client whose subscription succeeded; it sends from now on.
    ''' </summary>
    Friend Sub Attach(ByVal client As DocProBroadcast.TyDocProBroadcastClient)
        SyncLock _lock
            _client = client
        End SyncLock
    End Sub

    ''' <summary>
    ''' Hands a notification from the server to the receivers; this instance's own are dropped.
    ''' </summary>
    Friend Sub Deliver(ByVal notification As INotification)
        If notification Is Nothing OrElse notification.SenderId = ConnectionId Then Return
        Dim receivers As DocuProNotifier()
        SyncLock _lock
            receivers = _receivers.ToArray
        End SyncLock
        For Each receiver In receivers
            receiver.OnBroadcast(notification)
        Next
    End Sub

    ''' <summary>
    ''' Sends a notification to the other instances. Returns False when not subscribed or the
    ''' server can't be reached (the link is then dropped).
    ''' </summary>
    Public Function Send(ByVal notification As Notification) As Boolean
        Dim client As DocProBroadcast.TyDocProBroadcastClient
        SyncLock _lock
            client = _client
        End SyncLock
        If client Is Nothing OrElse notification Is Nothing Then Return False
        notification.SenderId = ConnectionId
        Try
            client.Broadcast(notification)
            Return True
        Catch ex As Exception When IsConnectionFailure(ex)
            Trace.WriteLine("Broadcast failed: " & ex.Message)
            SyncLock _lock
                If _client Is client Then _client = Nothing
            End SyncLock
            client.AbortQuietly()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' True for the errors of a server that can't be reached or went away (Mono reports a refused
    ''' connection as a SocketException).
    ''' </summary>
    Friend Shared Function IsConnectionFailure(ByVal ex As Exception) As Boolean
        Return TypeOf ex Is System.ServiceModel.CommunicationException OrElse TypeOf ex Is TimeoutException OrElse
            TypeOf ex Is System.Net.Sockets.SocketException OrElse TypeOf ex Is System.IO.IOException OrElse TypeOf ex Is ObjectDisposedException
    End Function

    ''' <summary>
    ''' Unsubscribes from the server and drops the client's channel: on Mono, closing a duplex
    ''' channel waits on its callback loop and does not return, which held the closing main window.
    ''' </summary>
    Public Sub Close()
        Dim client As DocProBroadcast.TyDocProBroadcastClient
        SyncLock _lock
            client = _client
            _client = Nothing
        End SyncLock
        If client Is Nothing Then Return
        Try
            client.Unsubscribe(ConnectionId)
        Catch ex As Exception
        End Try
        client.AbortQuietly()
    End Sub

End Class

''' <summary>
''' Ends this program's link to the broadcast server.
''' </summary>
Public Class NotificationConnectionManager

    Public Sub Unregister()
        NotificationConnection.CurrentConnection.Close()
    End Sub

End Class
