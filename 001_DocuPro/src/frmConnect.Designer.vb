<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConnect
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.lstConnections = New System.Windows.Forms.ListBox
        Me.lblServer = New System.Windows.Forms.Label
        Me.txtServer = New System.Windows.Forms.TextBox
        Me.lblDatabase = New System.Windows.Forms.Label
        Me.txtDatabase = New System.Windows.Forms.TextBox
        Me.btnConnect = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        Me.lstConnections.SetBounds(12, 12, 360, 95)
        Me.lblServer.SetBounds(12, 118, 70, 20)
        Me.lblServer.Text = "Server:"
        Me.txtServer.SetBounds(90, 115, 282, 20)
        Me.lblDatabase.SetBounds(12, 146, 70, 20)
        Me.lblDatabase.Text = "Database:"
        Me.txtDatabase.SetBounds(90, 143, 282, 20)
        Me.btnConnect.SetBounds(216, 176, 75, 25)
        Me.btnConnect.Text = "Connect"
        Me.btnCancel.SetBounds(297, 176, 75, 25)
        Me.btnCancel.Text = "Cancel"
        Me.AcceptButton = Me.btnConnect
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(384, 213)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lstConnections, Me.lblServer, Me.txtServer, Me.lblDatabase, Me.txtDatabase, Me.btnConnect, Me.btnCancel})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmConnect"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Connect to a Database"
        Me.ResumeLayout(False)
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    Friend WithEvents lstConnections As System.Windows.Forms.ListBox
    Friend WithEvents lblServer As System.Windows.Forms.Label
    Friend WithEvents txtServer As System.Windows.Forms.TextBox
    Friend WithEvents lblDatabase As System.Windows.Forms.Label
    Friend WithEvents txtDatabase As System.Windows.Forms.TextBox
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
