' The dialog shown after a new title is saved and processed (TitleForm.PrintItems): which of the title
' (printed or previewed), its document labels, the receipt and the application to print now.
Public Class TitlePrintForm
    Inherits Form

    ''' <summary>
    ''' The three radio buttons sit inside this group box, so they form one exclusive choice;
    ''' printing the title is the default.
    ''' </summary>
    Private ReadOnly TitleGroupBox As New GroupBox With {.Text = "Title", .Location = New Point(12, 8), .Size = New Size(250, 92)}
    Private ReadOnly PrintTitleRadioButton As New RadioButton With {.Text = "&Print title", .Checked = True, .Location = New Point(12, 20), .AutoSize = True}
    Private ReadOnly PreviewTitleRadioButton As New RadioButton With {.Text = "Pre&view title", .Location = New Point(12, 42), .AutoSize = True}
    Private ReadOnly NoTitleRadioButton As New RadioButton With {.Text = "&Don't print the title", .Location = New Point(12, 64), .AutoSize = True}
    ''' <summary>
    ''' The labels and the receipt start checked and the application starts unchecked, so pressing
    ''' OK with no changes prints the title, its labels and the receipt.
    ''' </summary>
    Private ReadOnly LabelsCheckBox As New CheckBox With {.Text = "Print document &labels", .Checked = True, .Location = New Point(24, 108), .AutoSize = True}
    Private ReadOnly ReceiptCheckBox As New CheckBox With {.Text = "Print &receipt", .Checked = True, .Location = New Point(24, 132), .AutoSize = True}
    Private ReadOnly ApplicationCheckBox As New CheckBox With {.Text = "Print &application", .Location = New Point(24, 156), .AutoSize = True}
    ''' <summary>
    ''' Setting DialogResult on each button closes the dialog with that result when it is clicked,
    ''' so neither button needs a click handler.
    ''' </summary>
    Private ReadOnly OkButton As New Button With {.Text = "OK", .Location = New Point(106, 190), .Width = 75, .DialogResult = DialogResult.OK}
    Private ReadOnly CancelDialogButton As New Button With {.Text = "Cancel", .Location = New Point(187, 190), .Width = 75, .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Print Title"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        ClientSize = New Size(274, 226)
        ' The radio buttons are added to the group box rather than to the form, which keeps their
        ' checked state exclusive only among themselves.
        TitleGroupBox.Controls.AddRange(New Control() {PrintTitleRadioButton, PreviewTitleRadioButton, NoTitleRadioButton})
        Controls.AddRange(New Control() {TitleGroupBox, LabelsCheckBox, ReceiptCheckBox, ApplicationCheckBox, OkButton, CancelDialogButton})
        ' Enter triggers OK and Esc triggers Cancel.
        AcceptButton = OkButton
        CancelButton = CancelDialogButton
    End Sub

    ''' <summary>
    ''' Each property reads its control's current state directly, so the caller reads them after
    ''' ShowDialog returns.
    ''' </summary>
    Public ReadOnly Property PrintTitle As Boolean
        Get
            Return PrintTitleRadioButton.Checked
        End Get
    End Property

    ''' <summary>
    ''' When both PrintTitle and PreviewTitle are False, the "Don't print the title" button is the
    ''' one checked; the group box keeps them from ever both being True.
    ''' </summary>
    Public ReadOnly Property PreviewTitle As Boolean
        Get
            Return PreviewTitleRadioButton.Checked
        End Get
    End Property

    Public ReadOnly Property PrintLabels As Boolean
        Get
            Return LabelsCheckBox.Checked
        End Get
    End Property

    Public ReadOnly Property PrintReceipt As Boolean
        Get
            Return ReceiptCheckBox.Checked
        End Get
    End Property

    Public ReadOnly Property PrintApplication As Boolean
        Get
            Return ApplicationCheckBox.Checked
        End Get
    End Property

End Class
