' Tools ▸ Notification Log: this program's link to the broadcast server (NotificationConnection:
' its connection id and whether it is subscribed) and, while the window is open, each notification
' the notifier raises: broadcasts from other instances and deleted documents.
Imports DocuProNotificationModule
Imports DocuPro.Utilities.Contracts

Public Class frmNotificationLog

    ''' <summary>
    ''' The notifier is kept so the handlers are removed from the same object they were added to.
    ''' </summary>
    Private _notifier As DocuProNotifier

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmNotificationLog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ShowStatus()
        ' The notifier is shared with the rest of the program, so these handlers stay attached
        ' until FormClosed removes them.
        _notifier = modMain.DocuProNotifier
        AddHandler _notifier.BroadcastNotification, AddressOf OnBroadcast
        AddHandler _notifier.DocumentDeleted, AddressOf OnDocumentDeleted
        AddEntry("Listening for notifications.")
    End Sub

    Private Sub ShowStatus()
        Dim c = NotificationConnection.CurrentConnection
        ' Read fresh on every call; AddEntry calls this again so the label follows changes in the
        ' subscription.
        lblStatus.Text = "Connection " & c.ConnectionId & If(c.IsSubscribed, ": subscribed to the broadcast server.", ": not subscribed to the broadcast server (notifications from other workstations do not arrive).")
    End Sub

    Private Sub OnBroadcast(ByVal sender As Object, ByVal e As TypeEventArgs(Of INotification))
        If e Is Nothing OrElse e.Value Is Nothing Then Return
        AddEntry(e.Value.NotificationType & " from " & e.Value.SenderId & ": " & e.Value.Message & If(String.IsNullOrEmpty(e.Value.Data), "", " [" & e.Value.Data & "]"))
    End Sub

    Private Sub OnDocumentDeleted(ByVal sender As Object, ByVal e As TypeEventArgs(Of Automation.Documents.Document))
        If e Is Nothing OrElse e.Value Is Nothing Then Return
        AddEntry("Document deleted: " & e.Value.DocNumber & " (DocID " & e.Value.DocID & ")")
    End Sub

    ''' <summary>Adds a line; safe from the thread that received the notification.</summary>
    Public Sub AddEntry(ByVal text As String)
        If IsDisposed Then Return
        ' Notifications can arrive on another thread; BeginInvoke re-posts the call to the form's
        ' thread without waiting for it.
        If InvokeRequired Then
            BeginInvoke(New Action(Of String)(AddressOf AddEntry), text)
            Return
        End If
        lstLog.Items.Add(Now.ToString("G") & "  " & text)
        ' Scrolls so the newest line is visible.
        lstLog.TopIndex = Math.Max(0, lstLog.Items.Count - 1)
        ShowStatus()
    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        lstLog.Items.Clear()
    End Sub

    ''' <summary>
    ''' Detaching here stops the notifier from calling into this form after it closes.
    ''' </summary>
    Private Sub frmNotificationLog_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        If _notifier IsNot Nothing Then
            RemoveHandler _notifier.BroadcastNotification, AddressOf OnBroadcast
            RemoveHandler _notifier.DocumentDeleted, AddressOf OnDocumentDeleted
        End If
    End Sub

End Class
