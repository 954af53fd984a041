' SearchingOverlayControl: the panel the start page lays over a grid while its search runs
' ("Searching..." and a moving progress bar); the page shows, places and hides it.

Public Class SearchingOverlayControl
    Inherits System.Windows.Forms.UserControl

    Private ReadOnly _label As New Label
    Private ReadOnly _progress As New ProgressBar

    Public Sub New()
        BorderStyle = BorderStyle.FixedSingle
        BackColor = Color.White
        Size = New Size(187, 128)

        _label.Text = "Searching..."
        _label.Font = New Font("Tahoma", 9.75!, FontStyle.Bold)
        _label.TextAlign = ContentAlignment.MiddleCenter
        _label.Dock = DockStyle.Fill

        _progress.Style = ProgressBarStyle.Marquee
        _progress.MarqueeAnimationSpeed = 30
        _progress.Height = 16
        _progress.Dock = DockStyle.Bottom

        Controls.Add(_label)
        Controls.Add(_progress)
    End Sub

    ''' <summary>
    ''' The bar moves only while the overlay is shown.
    ''' </summary>
    Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
        MyBase.OnVisibleChanged(e)
        _progress.MarqueeAnimationSpeed = If(Visible, 30, 0)
    End Sub

End Class
