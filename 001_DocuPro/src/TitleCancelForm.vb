' The dialog of the start page's Cancel Title job: when the title was cancelled and why (the reason
' is kept in the title's 30-character CancelledDescription). OK is taken only with a reason.
Public Class TitleCancelForm
    Inherits Form

    Private ReadOnly DateLabel As New Label With {.Text = "Cancel &Date:", .Location = New Point(12, 16), .AutoSize = True}
    ''' <summary>
    ''' The custom format shows the date and a 12-hour time, so the user can set both;
    ''' `SelectedCancelDateTime` returns the value with its time.
    ''' </summary>
    Private ReadOnly CancelDatePicker As New DateTimePicker With {.Location = New Point(100, 12), .Width = 190, .Format = DateTimePickerFormat.Custom, .CustomFormat = "MM/dd/yyyy hh:mm tt"}
    Private ReadOnly ReasonLabel As New Label With {.Text = "&Reason:", .Location = New Point(12, 48), .AutoSize = True}
    ''' <summary>
    ''' The caller reads the reason from this box directly; no property wraps it.
    ''' </summary>
    Friend ReadOnly CancelReasonText As New TextBox With {.Location = New Point(100, 44), .Width = 190, .MaxLength = 30}
    ''' <summary>
    ''' This button has no `DialogResult` of its own, so the dialog closes only when its handler
    ''' sets one.
    ''' </summary>
    Private WithEvents OkButton As New Button With {.Text = "OK", .Location = New Point(134, 82), .Width = 75}
    ''' <summary>
    ''' This button closes the dialog with Cancel, and no check is made.
    ''' </summary>
    Private ReadOnly CancelDialogButton As New Button With {.Text = "Cancel", .Location = New Point(215, 82), .Width = 75, .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Cancel Title"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        ClientSize = New Size(304, 118)
        ' The picker starts at the current date and time.
        CancelDatePicker.Value = Now
        Controls.AddRange(New Control() {DateLabel, CancelDatePicker, ReasonLabel, CancelReasonText, OkButton, CancelDialogButton})
        ' Enter goes through the OK handler's check, and Esc cancels.
        AcceptButton = OkButton
        CancelButton = CancelDialogButton
    End Sub

    Public ReadOnly Property SelectedCancelDateTime As Date
        Get
            Return CancelDatePicker.Value
        End Get
    End Property

    Private Sub OkButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OkButton.Click
        ' A reason made only of spaces counts as empty; focus goes back to the box and the dialog
        ' stays open.
        If CancelReasonText.Text.Trim() = "" Then
            MessageBox.Show("Please enter the reason for cancelling the title.", Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            CancelReasonText.Focus()
            Return
        End If
        ' Setting `DialogResult` on a modal form closes it.
        DialogResult = DialogResult.OK
    End Sub

End Class
