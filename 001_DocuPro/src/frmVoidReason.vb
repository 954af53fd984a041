' The reason asked for before a void (frmReceipt.EditingCommands.vb VoidReceipt): the caller sets the prompt
' (Label1), the button text (btnVoid), the opening words of the reason (sVoidReason) and what is
' voided (sVoidType); OK is possible only once a reason is typed, and sResult is the whole reason.
Public Class frmVoidReason
    Inherits DocuproFormTemplate

    Public sVoidReason As String = ""
    Public sVoidType As String = ""
    Public bCancelVoid As Boolean
    Public sResult As String = ""

    Friend WithEvents Label1 As New Label With {.Text = "Reason:", .Location = New Point(12, 10), .AutoSize = True}
    Friend WithEvents txtReason As New TextBox With {.Location = New Point(12, 30), .Size = New Size(360, 90), .Multiline = True, .ScrollBars = ScrollBars.Vertical}
    Friend WithEvents btnVoid As New Button With {.Text = "Void", .Location = New Point(186, 130), .Width = 100, .Enabled = False}
    Friend WithEvents btnCancel As New Button With {.Text = "Cancel", .Location = New Point(292, 130), .Width = 80, .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Void Reason"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(384, 164)
        Controls.AddRange(New Control() {Label1, txtReason, btnVoid, btnCancel})
        CancelButton = btnCancel
    End Sub

    Private Sub frmVoidReason_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        txtReason.Text = sVoidReason
        txtReason.SelectionStart = txtReason.TextLength
    End Sub

    Private Sub txtReason_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtReason.TextChanged
        ' The opening words alone are no reason.
        btnVoid.Enabled = txtReason.Text.Trim <> "" AndAlso txtReason.Text.Trim <> sVoidReason.Trim
    End Sub

    Private Sub btnVoid_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnVoid.Click
        sResult = txtReason.Text.Trim
        DialogResult = DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        bCancelVoid = True
    End Sub
End Class
