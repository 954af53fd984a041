''' <summary>
''' Logs a user in against the Users table. At start Cancel closes the program; when
''' ChangingLogin, Cancel keeps the user who is logged in.
''' </summary>
Public Class frmLogin
    Public Property ChangingLogin As Boolean

    Private Sub frmLogin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If ChangingLogin Then txtUserName.Text = CurrentUser.UserName
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If CurrentUser.Login(txtUserName.Text, txtPassword.Text, True) Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            txtPassword.SelectAll()
            txtPassword.Focus()
        End If
    End Sub
End Class
