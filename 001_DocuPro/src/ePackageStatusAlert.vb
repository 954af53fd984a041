' ePackageStatusAlert: tells the logged-in user, by a toast and a sound as their alert options say,
' when an eRecording package has completed the last step of its workflow. It listens to the
' notifier's broadcasts (AttachEvent); the main window shows the toast and plays the sound.
Imports DocuProNotificationModule
Imports DocuPro.Utilities.Contracts

Public Class ePackageStatusAlert
    Inherits AAlert
    Implements IDocumentObserver

    Public Event PlayingSound(ByVal alert As AAlert)
    Public Event RaisingToastMessage(ByVal message As String)

    Private ReadOnly _showToast As Boolean
    Private ReadOnly _hasERecordingAccess As Boolean

    ''' <summary>
    ''' toastOption is the user's toast setting (yes/no), soundOption the path of the sound to play
    ''' (empty for none); without eRecording access nothing is ever raised.
    ''' </summary>
    Public Sub New(ByVal toastOption As String, ByVal soundOption As String, ByVal hasERecordingAccess As Boolean)
        _showToast = IsOn(toastOption)
        FileLocation = If(soundOption, "").Trim
        _hasERecordingAccess = hasERecordingAccess
    End Sub

    Public Sub AttachEvent(ByVal subject As DocuProNotifier) Implements IDocumentObserver.AttachEvent
        AddHandler subject.BroadcastNotification, AddressOf Notifier_BroadcastNotification
    End Sub

    Private Sub Notifier_BroadcastNotification(ByVal sender As Object, ByVal e As TypeEventArgs(Of INotification))
        If Not _hasERecordingAccess OrElse e Is Nothing OrElse e.Value Is Nothing Then Return
        If e.Value.NotificationType <> NotificationTypes.ERecording Then Return
        Dim package = TryCast(ERecordingNotification.ConvertData(e.Value.Data), ERecordNotificationPackage)
        If package Is Nothing OrElse Not package.IsComplete Then Return

        If _showToast Then
            Dim message As String = e.Value.Message
            If String.IsNullOrEmpty(message) Then
                message = String.Format("eRecording package {0} has completed.", If(String.IsNullOrEmpty(package.PackageNumber), package.Id.ToString, package.PackageNumber))
            End If
            RaiseEvent RaisingToastMessage(message)
        End If
        RaiseEvent PlayingSound(Me)
    End Sub

End Class
