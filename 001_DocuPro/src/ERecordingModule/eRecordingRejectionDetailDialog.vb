' eRecordingRejectionDetailDialog: tells why a package cannot be opened (already recorded,
' rejected with its reasons, or checked out by someone else). The start page sets the text and the
' caption and shows it modally.

Public Class eRecordingRejectionDetailDialog
    Inherits Form

    Friend WithEvents RejectionDetailsLabel As Label
    Friend WithEvents DetailsPanel As Panel
    Friend WithEvents OkButton As Button

    Public Sub New()
        DetailsPanel = New Panel With {.Dock = DockStyle.Fill, .AutoScroll = True, .Padding = New Padding(12)}
        RejectionDetailsLabel = New Label With {.AutoSize = True, .MaximumSize = New Size(460, 0), .Name = "RejectionDetailsLabel"}
        OkButton = New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom, .Height = 30, .Name = "OkButton"}
        DetailsPanel.Controls.Add(RejectionDetailsLabel)
        Controls.Add(DetailsPanel)
        Controls.Add(OkButton)
        AcceptButton = OkButton
        CancelButton = OkButton
        ClientSize = New Size(500, 320)
        FormBorderStyle = FormBorderStyle.Sizable
        MinimizeBox = False
        MaximizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        Text = "ePackage"
    End Sub

End Class
