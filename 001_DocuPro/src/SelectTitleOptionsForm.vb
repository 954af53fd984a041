' The dialog that starts an older title (modMain.NewOlderTitle): the kind of title and the number it
' already has. OK is taken only with a number.
Imports CSA.Titles.Domain

Public Class SelectTitleOptionsForm
    Inherits Form

    Private ReadOnly RegularRadioButton As New RadioButton With {.Text = "&Regular (motor vehicle)", .Checked = True, .Location = New Point(16, 16), .AutoSize = True}
    Private ReadOnly WatercraftRadioButton As New RadioButton With {.Text = "&Watercraft", .Location = New Point(16, 40), .AutoSize = True}
    Private ReadOnly NumberLabel As New Label With {.Text = "Title &Number:", .Location = New Point(16, 72), .AutoSize = True}
    ''' <summary>
    ''' Friend rather than Private, so code elsewhere in the assembly can read or prefill the box;
    ''' MaxLength stops typing at 20 characters.
    ''' </summary>
    Friend ReadOnly TitleNumberTextBox As New TextBox With {.Location = New Point(110, 69), .Width = 150, .MaxLength = 20}
    ''' <summary>
    ''' WithEvents lets OkButton_Click handle the click; the button sets no DialogResult itself, so
    ''' the form stays open until the handler decides.
    ''' </summary>
    Private WithEvents OkButton As New Button With {.Text = "OK", .Location = New Point(104, 108), .Width = 75}
    Private ReadOnly CancelDialogButton As New Button With {.Text = "Cancel", .Location = New Point(185, 108), .Width = 75, .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Older Title"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        ClientSize = New Size(280, 145)
        Controls.AddRange(New Control() {RegularRadioButton, WatercraftRadioButton, NumberLabel, TitleNumberTextBox, OkButton, CancelDialogButton})
        ' Enter clicks OkButton and Escape clicks CancelDialogButton, so keyboard closes go
        ' through the same number check as mouse clicks.
        AcceptButton = OkButton
        CancelButton = CancelDialogButton
    End Sub

    Public ReadOnly Property TitleType As TitleTypes
        Get
            Return If(WatercraftRadioButton.Checked, TitleTypes.Watercraft, TitleTypes.Regular)
        End Get
    End Property

    Public ReadOnly Property TitleNumber As String
        Get
            ' Trimmed, so an entry of only spaces becomes "" and is refused in OkButton_Click.
            Return TitleNumberTextBox.Text.Trim()
        End Get
    End Property

    Private Sub OkButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OkButton.Click
        If TitleNumber = "" Then
            MessageBox.Show("Please enter the title number.", Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TitleNumberTextBox.Focus()
            Return
        End If
        ' Setting DialogResult on a modally shown form closes it and returns OK to the caller.
        DialogResult = DialogResult.OK
    End Sub

End Class
