''' <summary>
''' Holds one background job's name, start time, worker and running and cancel flags; each instance
''' gets a new Guid and expires an hour after construction.
''' </summary>
Public Class BackgroundProcess
    Property ProcessName As String
    Property StartTime As DateTime
    Property BackgroundWorker As System.ComponentModel.BackgroundWorker
    Property IsRunning As Boolean = False
    Property CanCancel As Boolean
    Property BackgroundProcessId As Guid
    Property Expires As DateTime = Now.AddHours(1)

    Sub New()
        BackgroundProcessId = Guid.NewGuid
    End Sub

End Class
