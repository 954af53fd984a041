' Stand-in for the broadcast server the program subscribes to (contract ITyDocProBroadcast):
' hosts the same duplex contract on this machine over net.tcp (no security) and relays each
' broadcast to every other subscriber, so a notification sent by one instance of DocuPro reaches
' the others. Usage: DocProBroadcastServer [net.tcp address]; the default is the address in
' DocuPro's App.config.
Imports System.Runtime.Serialization
Imports System.ServiceModel

<ServiceContract(Name:="ITyDocProBroadcast", [Namespace]:="urn:docupro:broadcast", CallbackContract:=GetType(ITyDocProBroadcastCallback), SessionMode:=SessionMode.Required)>
Public Interface ITyDocProBroadcast
    <OperationContract(IsOneWay:=True)> Sub Subscribe(ByVal connectionId As String)
    <OperationContract(IsOneWay:=True)> Sub Unsubscribe(ByVal connectionId As String)
    <OperationContract(IsOneWay:=True)> Sub Broadcast(ByVal notification As Notification)
End Interface

Public Interface ITyDocProBroadcastCallback
    <OperationContract(IsOneWay:=True)> Sub Notify(ByVal notification As Notification)
End Interface

''' <summary>
''' The notification as DocuPro sends it; fields this server does not know travel on untouched.
''' </summary>
<DataContract(Name:="Notification", [Namespace]:="urn:docupro:broadcast")>
Public Class Notification
    Implements IExtensibleDataObject

    <DataMember> Public Property SenderId As String
    <DataMember> Public Property NotificationType As String
    <DataMember> Public Property Data As String
    <DataMember> Public Property Message As String
    Public Property ExtensionData As ExtensionDataObject Implements IExtensibleDataObject.ExtensionData
End Class

<ServiceBehavior(InstanceContextMode:=InstanceContextMode.Single, ConcurrencyMode:=ConcurrencyMode.Multiple)>
Public Class BroadcastService
    Implements ITyDocProBroadcast

    Private ReadOnly _subscribers As New Dictionary(Of String, ITyDocProBroadcastCallback)
    Private ReadOnly _lock As New Object

    Public Sub Subscribe(ByVal connectionId As String) Implements ITyDocProBroadcast.Subscribe
        If String.IsNullOrEmpty(connectionId) Then Return
        Dim callback = OperationContext.Current.GetCallbackChannel(Of ITyDocProBroadcastCallback)()
        ' A session that ends or fails takes its subscription with it.
        Dim channel = OperationContext.Current.Channel
        AddHandler channel.Closed, Sub() Remove(connectionId, callback)
        AddHandler channel.Faulted, Sub() Remove(connectionId, callback)
        SyncLock _lock
            _subscribers(connectionId) = callback
        End SyncLock
        Console.WriteLine("{0:T} subscribed {1}", Date.Now, connectionId)
    End Sub

    Public Sub Unsubscribe(ByVal connectionId As String) Implements ITyDocProBroadcast.Unsubscribe
        SyncLock _lock
            _subscribers.Remove(If(connectionId, ""))
        End SyncLock
        Console.WriteLine("{0:T} unsubscribed {1}", Date.Now, connectionId)
    End Sub

    ''' <summary>
    ''' Sends the notification to every subscriber but its sender; one that can't be reached is
    ''' dropped.
    ''' </summary>
    Public Sub Broadcast(ByVal notification As Notification) Implements ITyDocProBroadcast.Broadcast
        If notification Is Nothing Then Return
        Dim targets As List(Of KeyValuePair(Of String, ITyDocProBroadcastCallback))
        SyncLock _lock
            targets = _subscribers.Where(Function(s) s.Key <> notification.SenderId).ToList
        End SyncLock
        Console.WriteLine("{0:T} {1} from {2} to {3} subscriber(s)", Date.Now, notification.NotificationType, notification.SenderId, targets.Count)
        For Each target In targets
            Try
                target.Value.Notify(notification)
            Catch ex As Exception
                Remove(target.Key, target.Value)
            End Try
        Next
    End Sub

    Private Sub Remove(ByVal connectionId As String, ByVal callback As ITyDocProBroadcastCallback)
        SyncLock _lock
            Dim current As ITyDocProBroadcastCallback = Nothing
            If _subscribers.TryGetValue(connectionId, current) AndAlso current Is callback Then
                _subscribers.Remove(connectionId)
            End If
        End SyncLock
    End Sub
End Class

Public Module Program
    Public Const DefaultAddress As String = "net.tcp://localhost:8736/DocProBroadcast"

    Public Sub Main(ByVal args() As String)
        Dim address = If(args.Length > 0, args(0), DefaultAddress)
        Using host As New ServiceHost(New BroadcastService())
            host.AddServiceEndpoint(GetType(ITyDocProBroadcast), New NetTcpBinding(SecurityMode.None), address)
            host.Open()
            Console.WriteLine("Broadcast server listening at " & address)
            ' Runs until the process is stopped.
            Threading.Thread.Sleep(Threading.Timeout.Infinite)
        End Using
    End Sub
End Module
