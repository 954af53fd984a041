''' <summary>
''' On load, a form without an MDI parent is passed to AddWndProcHandler; MDI children are not.
''' </summary>
Public Class DocuproFormTemplate

    Private Sub DocuproFormTemplate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.MdiParent Is Nothing Then
            AddWndProcHandler(Me)

        End If
    End Sub


End Class
