' DocProBroadcast: the WCF client of the broadcast server (contract ITyDocProBroadcast, a duplex
' contract over net.tcp). Its endpoint, "NetTcpBinding_ITyDocProBroadcast", is in App.config; the
' server is stubs/DocProBroadcastServer, which relays each broadcast to the other subscribers.
Imports System.ServiceModel
Imports DocuProNotificationModule

Namespace DocProBroadcast

    <ServiceContract(Name:="ITyDocProBroadcast", [Namespace]:="urn:docupro:broadcast", ConfigurationName:="DocProBroadcast.ITyDocProBroadcast", CallbackContract:=GetType(ITyDocProBroadcastCallback), SessionMode:=SessionMode.Required)>
    Public Interface ITyDocProBroadcast
        <OperationContract(IsOneWay:=True)> Sub Subscribe(ByVal connectionId As String)
        <OperationContract(IsOneWay:=True)> Sub Unsubscribe(ByVal connectionId As String)
        <OperationContract(IsOneWay:=True)> Sub Broadcast(ByVal notification As Notification)
    End Interface

    Public Interface ITyDocProBroadcastCallback
        <OperationContract(IsOneWay:=True)> Sub Notify(ByVal notification As Notification)
    End Interface

    ''' <summary>
    ''' Receives the server's notifications and hands them to the program's connection.
    ''' </summary>
    <CallbackBehavior(UseSynchronizationContext:=False, ConcurrencyMode:=ConcurrencyMode.Multiple)>
    Public Class TyDocProBroadcastCallback
        Implements ITyDocProBroadcastCallback

        Public Sub Notify(ByVal notification As Notification) Implements ITyDocProBroadcastCallback.Notify
            NotificationConnection.CurrentConnection.Deliver(notification)
        End Sub
    End Class

    Public Class TyDocProBroadcastClient
        Inherits DuplexClientBase(Of ITyDocProBroadcast)
        Implements ITyDocProBroadcast

        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(New InstanceContext(New TyDocProBroadcastCallback), endpointConfigurationName)
        End Sub

        ''' <summary>
        ''' Subscribes this program under connectionId; from then on the connection sends through
        ''' this client. With no server listening the program goes on without notifications.
        ''' </summary>
        Public Sub Subscribe(ByVal connectionId As String) Implements ITyDocProBroadcast.Subscribe
            Try
                Channel.Subscribe(connectionId)
                NotificationConnection.CurrentConnection.Attach(Me)
            Catch ex As Exception When NotificationConnection.IsConnectionFailure(ex)
                Trace.WriteLine("Broadcast server not reached: " & ex.Message)
                AbortQuietly()
            End Try
        End Sub

        ''' <summary>
        ''' Drops the channel; on Mono, aborting a channel that never connected tries to connect
        ''' again and throws, which is ignored here.
        ''' </summary>
        Friend Sub AbortQuietly()
            Try
                Abort()
            Catch ex As Exception
            End Try
        End Sub

        Public Sub Unsubscribe(ByVal connectionId As String) Implements ITyDocProBroadcast.Unsubscribe
            Channel.Unsubscribe(connectionId)
        End Sub

        Public Sub Broadcast(ByVal notification As Notification) Implements ITyDocProBroadcast.Broadcast
            Channel.Broadcast(notification)
        End Sub
    End Class

End Namespace
