' ReminderAlert: reminds a user with eRecording access, every 15 minutes, of the eRecording
' packages still waiting for them, by a toast and a sound as their alert options say. The start
' page makes one per login (LoadERecordingReminder) and stops the old one with ClearAlert.
Imports DocuPro.Utilities.Contracts

Public Class ReminderAlert
    Inherits AAlert

    Public Event PlayingSound(ByVal alert As AAlert)
    Public Event RaisingToastMessage(ByVal message As String)

    Public Const ReminderInterval As Integer = 15 * 60 * 1000

    Private WithEvents _timer As System.Windows.Forms.Timer
    Private ReadOnly _userID As Integer
    Private ReadOnly _showToast As Boolean

    ''' <summary>
    ''' Reads the user's alert options; with no eRecording access, or neither a toast nor a sound
    ''' wanted, no reminder runs.
    ''' </summary>
    Public Sub New(ByVal userID As Integer, ByVal hasERecordingAccess As Boolean)
        _userID = userID
        If Not hasERecordingAccess Then Return
        _showToast = IsOn(GetOptionByUser(Utilities.Keys.Alerts.ToastForERecording, userID))
        FileLocation = GetOptionByUser(Utilities.Keys.Alerts.SoundForERecording, userID).Trim
        If Not _showToast AndAlso Not ShouldPlaySound() Then Return
        _timer = New System.Windows.Forms.Timer With {.Interval = ReminderInterval}
        _timer.Start()
    End Sub

    ''' <summary>
    ''' Stops the reminder for good.
    ''' </summary>
    Public Sub ClearAlert()
        If _timer IsNot Nothing Then
            _timer.Stop()
            _timer.Dispose()
            _timer = Nothing
        End If
    End Sub

    Private Sub _timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _timer.Tick
        Dim count As Integer
        Try
            count = ERecordingModule.Repository.Packages.RetrievePendingPackageCount(_userID, Nothing)
        Catch ex As Exception
            ' A failed count skips this reminder; the next tick tries again.
            Trace.WriteLine("eRecording reminder: " & ex.Message)
            Return
        End Try
        If count <= 0 Then Return
        If _showToast Then
            RaiseEvent RaisingToastMessage(String.Format("{0} eRecording package{1} waiting for you.", count, If(count = 1, " is", "s are")))
        End If
        RaiseEvent PlayingSound(Me)
    End Sub

End Class
