' Tools ▸ User Alerts: how the logged-in user is told of eRecording packages waiting for them
' (Utilities.Keys.Alerts): a toast message ("yes"/"no", read by ReminderAlert and
' ePackageStatusAlert) and a sound file to play (its path; none when empty). OK closes with
' DialogResult.OK, on which frmMain reloads the reminder.
Public Class frmUserAlertSettings

    Public Sub New()
        InitializeComponent()
        ReadOption = Function(k) GetOptionByUser(k, CurrentUser.UserID)
        WriteOption = Sub(k, v) SetOptionByUser(k, CurrentUser.UserID, v)

        AddHeading("eRecording packages waiting for me")
        AddRow(Utilities.Keys.Alerts.ToastForERecording, "Show a message", RowKind.Check)
        AddRow(Utilities.Keys.Alerts.SoundForERecording, "Play this sound file:", RowKind.File)
    End Sub

    Protected Overrides Function SaveRows() As Boolean
        Dim sound = Rows(1).Editor.Text.Trim
        If sound <> "" AndAlso Not IO.File.Exists(sound) Then
            MessageBox.Show("The sound file does not exist.", Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Return MyBase.SaveRows()
    End Function

End Class
