' ActivatedIntercept: watches a dialog that is not an MDI child (modMain.AddWndProcHandler) for
' activation (message 134), as frmMain does for itself, so Caps Lock is set and restored while the
' dialog has the focus (modMain.OnActivateApp).

Public Class ActivatedIntercept
    Inherits NativeWindow

    Private Const WM_NCACTIVATE As Integer = 134

    ' Kept here while their windows live, so they are not collected with the caller's local.
    Private Shared ReadOnly _live As New List(Of ActivatedIntercept)

    Public Sub New(ByVal hWnd As IntPtr)
        AssignHandle(hWnd)
        SyncLock _live
            _live.Add(Me)
        End SyncLock
    End Sub

    Protected Overrides Sub WndProc(ByRef m As Message)
        If Loaded And m.Msg = WM_NCACTIVATE Then
            If UserCapsLockOn.HasValue Then
                OnActivateApp(m.WParam <> IntPtr.Zero, False)
            End If
        End If
        MyBase.WndProc(m)
    End Sub

    ''' <summary>
    ''' The window is gone: stop keeping this intercept.
    ''' </summary>
    Protected Overrides Sub OnHandleChange()
        MyBase.OnHandleChange()
        If Handle = IntPtr.Zero Then
            SyncLock _live
                _live.Remove(Me)
            End SyncLock
        End If
    End Sub

End Class
