''' <summary>
''' Shown while the program connects and the main window loads.
''' </summary>
Public Class frmSplash
    Public Sub CloseWhenReady()
        Me.Close()
    End Sub
End Class
