' frmPrinter: picks a printer and its paper source for a PrinterDefinition (PrinterDef), as
' frmPrintLabels' "change printer" button opens it. The printers are those installed on this
' machine; OK sets PrinterDef.PrinterName and PrinterDef.PaperSource and closes with OK.

Imports System.Drawing.Printing

''' <summary>
''' Load reads PrinterDef, creating a new one when it is Nothing, and OK writes into that same
''' object, so the caller sees the choice through the reference it set.
''' </summary>
Public Class frmPrinter
    Inherits Form

    ''' <summary>The printer definition shown and, after OK, the one chosen.</summary>
    Public Property PrinterDef As PrinterDefinition

    Private ReadOnly cboPrinter As New ComboBox
    Private ReadOnly cboPaperSource As New ComboBox
    Private ReadOnly btnOK As New Button
    Private ReadOnly btnCancel As New Button

    Public Sub New()
        Text = "Select Printer"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(380, 130)

        Dim lblPrinter As New Label With {.Text = "Printer:", .AutoSize = True, .Location = New Point(12, 15)}
        Dim lblSource As New Label With {.Text = "Paper source:", .AutoSize = True, .Location = New Point(12, 50)}
        cboPrinter.DropDownStyle = ComboBoxStyle.DropDownList
        cboPrinter.Location = New Point(100, 12)
        cboPrinter.Size = New Size(268, 21)
        cboPaperSource.DropDownStyle = ComboBoxStyle.DropDownList
        cboPaperSource.Location = New Point(100, 47)
        cboPaperSource.Size = New Size(268, 21)
        btnOK.Text = "OK"
        btnOK.Location = New Point(212, 92)
        btnOK.Size = New Size(75, 24)
        btnCancel.Text = "Cancel"
        btnCancel.Location = New Point(293, 92)
        btnCancel.Size = New Size(75, 24)
        btnCancel.DialogResult = DialogResult.Cancel
        AcceptButton = btnOK
        CancelButton = btnCancel
        Controls.AddRange(New Control() {lblPrinter, cboPrinter, lblSource, cboPaperSource, btnOK, btnCancel})

        ' The handlers are attached with AddHandler because these controls are plain ReadOnly
        ' fields rather than WithEvents.
        AddHandler Load, AddressOf frmPrinter_Load
        AddHandler cboPrinter.SelectedIndexChanged, AddressOf cboPrinter_SelectedIndexChanged
        AddHandler btnOK.Click, AddressOf btnOK_Click
    End Sub

    Private Sub frmPrinter_Load(ByVal sender As Object, ByVal e As EventArgs)
        If PrinterDef Is Nothing Then PrinterDef = New PrinterDefinition
        For Each name As String In PrinterSettings.InstalledPrinters
            cboPrinter.Items.Add(name)
        Next
        ' Selection falls back in order: the saved printer name, then the machine's default
        ' printer, then the first installed printer. With no printers the index stays -1 and
        ' nothing is selected.
        Dim current As String = If(PrinterDef.PrinterName, "")
        Dim index As Integer = cboPrinter.FindStringExact(current)
        If index < 0 AndAlso cboPrinter.Items.Count > 0 Then index = cboPrinter.FindStringExact(New PrinterSettings().PrinterName)
        If index < 0 AndAlso cboPrinter.Items.Count > 0 Then index = 0
        ' Setting SelectedIndex fires cboPrinter_SelectedIndexChanged, which fills the paper
        ' sources. That is why the saved source is looked up only after this line.
        cboPrinter.SelectedIndex = index
        Dim source As Integer = cboPaperSource.FindStringExact(If(PrinterDef.PaperSource, ""))
        ' A saved source the chosen printer does not list leaves the first tray, which the handler
        ' selected.
        If source >= 0 Then cboPaperSource.SelectedIndex = source
    End Sub

    ''' <summary>Lists the chosen printer's paper sources (none when the printer reports none).</summary>
    Private Sub cboPrinter_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        cboPaperSource.Items.Clear()
        Try
            ' Reading PaperSources asks the driver of the named printer, which can throw for an
            ' unreachable printer.
            Dim settings As New PrinterSettings With {.PrinterName = cboPrinter.Text}
            For Each ps As PaperSource In settings.PaperSources
                cboPaperSource.Items.Add(ps.SourceName)
            Next
        Catch ex As Exception
            ' A printer that can't report its trays still prints from its default one.
        End Try
        ' The first tray becomes the default choice when the printer lists any.
        If cboPaperSource.Items.Count > 0 Then cboPaperSource.SelectedIndex = 0
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' SelectedIndex is -1 only when no printer is installed, since Load selects one otherwise
        ' and the list cannot be typed into.
        If cboPrinter.SelectedIndex < 0 Then
            MessageBox.Show("No printer is installed on this computer.", "Select Printer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        PrinterDef.PrinterName = cboPrinter.Text
        ' With no trays listed the text is empty, and an empty string is stored as the paper
        ' source.
        PrinterDef.PaperSource = cboPaperSource.Text
        DialogResult = DialogResult.OK
        Close()
    End Sub
End Class
