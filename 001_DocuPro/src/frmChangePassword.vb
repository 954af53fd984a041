' Tools ▸ Change Password: the logged-in user's own password. The current one is checked as the
' login checks it (MD5 hash, or both empty) and the new one is stored the same way
' (frmSecurity.HashOf), so the next login takes it.
Public Class frmChangePassword

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim stored As String = AdminDb.Scalar("SELECT Password FROM Users WHERE UserID = ?", CurrentUser.UserID) & ""
        If frmSecurity.HashOf(txtOld.Text) <> stored Then
            MessageBox.Show("The current password is not correct.", "Change Password", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtOld.Focus()
            Return
        End If
        If txtNew.Text <> txtConfirm.Text Then
            MessageBox.Show("The new password and its confirmation differ.", "Change Password", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtNew.Focus()
            Return
        End If
        AdminDb.Execute("UPDATE Users SET Password = ? WHERE UserID = ?", frmSecurity.HashOf(txtNew.Text), CurrentUser.UserID)
        LogEvent("Password Changed", "User " & CurrentUser.UserName & " changed their password.")
        MessageBox.Show("Your password was changed.", "Change Password", MessageBoxButtons.OK, MessageBoxIcon.Information)
        DialogResult = DialogResult.OK
    End Sub

End Class
