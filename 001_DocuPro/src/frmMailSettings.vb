' Tools ▸ E-mail Settings: the logged-in user's SMTP account, which the image and customer
' statement e-mails read per user (email_server, email_port, email_auth, email_user, email_pass,
' email_ssl, email_name, email_address, email_confirm). The stored password (email_pass) is left as
' it is: the senders read it through DocuProSecUtil.Security.Decrypt, and no encoder for it is written.
Public Class frmMailSettings

    Public Sub New()
        InitializeComponent()
        ReadOption = Function(k) GetOptionByUser(k, CurrentUser.UserID)
        WriteOption = Sub(k, v) SetOptionByUser(k, CurrentUser.UserID, v)

        AddHeading("Sender")
        AddRow("email_name", "Your name:")
        AddRow("email_address", "Your e-mail address:")
        AddRow("email_confirm", "Send me a summary of what I send", RowKind.Check)
        AddHeading("Outgoing (SMTP) server")
        AddRow("email_server", "Server:")
        AddRow("email_port", "Port (empty: 25):")
        AddRow("email_ssl", "Use SSL", RowKind.Check)
        AddRow("email_auth", "The server requires a log in", RowKind.Check)
        AddRow("email_user", "User name:")
    End Sub

    Protected Overrides Function SaveRows() As Boolean
        Dim port = ValueOf(Rows.First(Function(r) r.Key = "email_port"))
        If port <> "" AndAlso Not (IsNumeric(port) AndAlso Val(port) > 0 AndAlso Val(port) < 65536) Then
            MessageBox.Show("The port must be a number from 1 to 65535.", Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Return MyBase.SaveRows()
    End Function

End Class
