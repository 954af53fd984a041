' frmMain: the handlers of the alerts and broadcasts, and the eRecording count in the status bar.
Imports DocuProNotificationModule
Imports DocuPro.Utilities.Contracts

Partial Class frmMain

    ''' <summary>
    ''' The eRecording reminder's sound, played as the package alert's is.
    ''' </summary>
    Public Sub ReminderAlertProvider_PlaySound(ByVal alert As AAlert)
        PlayAlertSound(alert)
    End Sub

    ''' <summary>
    ''' The eRecording reminder's toast, shown in the tray balloon.
    ''' </summary>
    Public Sub ReminderAlertProvider_RaisingToastMessage(ByVal message As String)
        ShowMessage(message)
    End Sub

    ''' <summary>
    ''' A broadcast from another instance: an eRecording package that moved leaves this user's
    ''' pending queue and the count is read again, on this window's thread, when the start page
    ''' shows the eRecording pane.
    ''' </summary>
    Public Sub HandleDocuProBroadcastMessage(ByVal sender As Object, ByVal e As TypeEventArgs(Of INotification))
        If e Is Nothing OrElse e.Value Is Nothing Then Return
        If e.Value.NotificationType <> NotificationTypes.ERecording Then Return
        If IsDisposed OrElse Not IsHandleCreated Then Return
        BeginInvoke(New MethodInvoker(Sub()
                                          If fStart IsNot Nothing AndAlso Not fStart.IsDisposed AndAlso fStart.navERecording.Enabled Then
                                              fStart.UpdateERecordingGridAndCounts(e.Value)
                                          End If
                                      End Sub))
    End Sub

    ''' <summary>
    ''' Shows the number of eRecording packages waiting in the status bar and the View menu.
    ''' </summary>
    Public Sub SetERecordingBadgeCount(ByVal count As Integer)
        If count > 0 Then
            siERecording.Caption = String.Format("eRec ({0})", count)
            tbbViewERecording.Caption = String.Format("eRecording ({0})", count)
        Else
            siERecording.Caption = "eRec"
            tbbViewERecording.Caption = "eRecording"
        End If
    End Sub

End Class
