''' <summary>
''' Shown when the main window is closed while background work (modMain.ProcessesRunning) still
''' runs: lists the work, lets the user cancel what can be cancelled, drops work past its Expires
''' time, and closes the main window once nothing is left.
''' </summary>
Public Class ProcessRunningForm

    Private Sub ProcessRunningForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        RefreshList()
        tmrCheck.Start()
    End Sub

    Private Sub tmrCheck_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrCheck.Tick
        ' Work past its Expires time is taken as abandoned.
        ProcessesRunning.RemoveAll(Function(p) p.Expires < Now)
        If ProcessesRunning.Count = 0 Then
            tmrCheck.Stop()
            Dim main As Form = MainForm
            Close()
            If main IsNot Nothing AndAlso Not main.IsDisposed Then main.Close()
            Return
        End If
        RefreshList()
    End Sub

    Private Sub RefreshList()
        lstProcesses.BeginUpdate()
        lstProcesses.Items.Clear()
        For Each p In ProcessesRunning.ToArray
            lstProcesses.Items.Add(String.Format("{0} (started {1:T})", p.ProcessName, p.StartTime))
        Next
        lstProcesses.EndUpdate()
        btnCancel.Enabled = ProcessesRunning.Any(Function(p) p.CanCancel AndAlso p.BackgroundWorker IsNot Nothing)
    End Sub

    ''' <summary>
    ''' Asks each cancellable worker to stop; it leaves the list when it has.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        For Each p In ProcessesRunning.ToArray
            If p.CanCancel AndAlso p.BackgroundWorker IsNot Nothing AndAlso p.BackgroundWorker.WorkerSupportsCancellation Then
                p.BackgroundWorker.CancelAsync()
            End If
        Next
    End Sub

End Class
