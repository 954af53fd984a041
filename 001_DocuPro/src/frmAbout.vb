''' <summary>
''' Help, About: the program's name and version, and the database it is connected to.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If System.Deployment.Application.ApplicationDeployment.IsNetworkDeployed Then
            lblVersion.Text = "Version " & System.Deployment.Application.ApplicationDeployment.CurrentDeployment.CurrentVersion.ToString
        Else
            lblVersion.Text = "Version " & Application.ProductVersion
        End If
        Dim info As DatabaseConnectionInfo = CurrentConnectionInfo
        If info IsNot Nothing Then
            lblDatabase.Text = String.Format("Database: {0} on {1}", info.Database, info.Server)
        Else
            lblDatabase.Text = ""
        End If
    End Sub

End Class
