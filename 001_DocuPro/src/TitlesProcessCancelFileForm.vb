' Admin > Title Cancel File: cancels the titles a cancellation file lists and shows the Title
' Cancellation File report of each record, done or rejected with the reason. The file is
' comma-separated with a header row naming its columns (any order, case ignored): TitleNumber,
' VIN, Make, Year, Body, IssueDate, NewTitleNumber, CancelDate and Type. A record finds its title by
' TitleNumber, or without one by the VIN of the latest active title. Type is the cancel reason kept
' on the title: CANTITLE, or ChgTitle (the default when NewTitleNumber is given: the vehicle was
' titled again, in another state).
Imports Microsoft.VisualBasic.FileIO
Imports CSA.Titles.Data.Criteria
Imports CSA.Titles.Domain

Public Class TitlesProcessCancelFileForm
    Inherits Form

    Private ReadOnly FileLabel As New Label With {.Text = "&File:", .Location = New Point(12, 16), .AutoSize = True}
    Private ReadOnly FileTextBox As New TextBox With {.Location = New Point(50, 12), .Width = 300}
    Private WithEvents BrowseButton As New Button With {.Text = "&Browse...", .Location = New Point(356, 11), .Width = 75}
    Private WithEvents ProcessButton As New Button With {.Text = "&Process", .Location = New Point(275, 48), .Width = 75}
    ''' <summary>
    ''' The Cancel DialogResult closes the dialog with no handler of its own, and being the form's
    ''' CancelButton it also answers Esc.
    ''' </summary>
    Private ReadOnly CancelDialogButton As New Button With {.Text = "Cancel", .Location = New Point(356, 48), .Width = 75, .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Process Title Cancel File"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        ClientSize = New Size(444, 84)
        Controls.AddRange(New Control() {FileLabel, FileTextBox, BrowseButton, ProcessButton, CancelDialogButton})
        ' Enter runs the processing because Process is the AcceptButton.
        AcceptButton = ProcessButton
        CancelButton = CancelDialogButton
    End Sub

    Private Sub BrowseButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BrowseButton.Click
        Using dlg As New OpenFileDialog With {.Filter = "Cancel files (*.csv;*.txt)|*.csv;*.txt|All files (*.*)|*.*"}
            If dlg.ShowDialog(Me) = DialogResult.OK Then FileTextBox.Text = dlg.FileName
        End Using
    End Sub

    Private Sub ProcessButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ProcessButton.Click
        ' File.Exists is False for an empty box too, so running with no file chosen only shows
        ' this message.
        If Not IO.File.Exists(FileTextBox.Text) Then
            MessageBox.Show("Please choose the cancel file.", Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        Dim results As DataTable
        Cursor = Cursors.WaitCursor
        Try
            ' Any exception stops the whole run, and no report is shown for it.
            results = Process(FileTextBox.Text)
        Catch ex As Exception
            MessageBox.Show("The cancel file could not be processed: " & ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        Finally
            ' Finally restores the cursor even after the Return in the Catch.
            Cursor = Cursors.Default
        End Try

        Dim report As New TitleCancellationFileReport
        report.Title = "Title Cancel File " & IO.Path.GetFileName(FileTextBox.Text)
        report.DataSource = results
        report.Run()
        ' The preview is an MDI child of MainForm, so it stays open after this dialog closes with
        ' OK.
        Dim viewer As New frmPreview(MainForm)
        viewer.arView.Document = report.Document
        viewer.Text = "Title Cancel File"
        viewer.MdiParent = MainForm
        viewer.Show()
        DialogResult = DialogResult.OK
    End Sub

    ''' <summary>Cancels the file's titles; one result row a record.</summary>
    Public Shared Function Process(ByVal path As String) As DataTable
        ' Every column is String, so dates reach the report as text that is already formatted.
        Dim results As New DataTable("Results")
        For Each columnName In {"DocuProTitleNumber", "NewTitleNumber", "VinNumber", "VehicleMake", "ModelYear", "VehicleBody", "IssueDate", "FormatCancelDate", "Successful", "RejectReason"}
            results.Columns.Add(columnName, GetType(String))
        Next
        Dim repo As New CSA.Titles.Data.Repository
        Using parser As New TextFieldParser(path)
            parser.TextFieldType = FieldType.Delimited
            parser.SetDelimiters(",")
            ' Quoted fields may hold commas.
            parser.HasFieldsEnclosedInQuotes = True
            ' An empty file has no header and yields an empty table.
            If parser.EndOfData Then Return results
            ' Header names are trimmed and upper-cased, so the value lookups below ignore case and
            ' spacing; with a repeated name, IndexOf takes the first one.
            Dim header = parser.ReadFields().Select(Function(h) h.Trim().ToUpperInvariant()).ToList()
            While Not parser.EndOfData
                Dim fields = parser.ReadFields()
                ' Blank lines, including lines of only commas, produce no result row.
                If fields Is Nothing OrElse fields.All(Function(f) f.Trim() = "") Then Continue While
                ' A column the header lacks, or a record shorter than the header, reads as "".
                ' With a four-column header, a three-field record gets "" for the fourth column.
                Dim value = Function(column As String) As String
                                Dim i = header.IndexOf(column.ToUpperInvariant())
                                Return If(i >= 0 AndAlso i < fields.Length, fields(i).Trim(), "")
                            End Function
                Dim row = results.NewRow()
                row("DocuProTitleNumber") = value("TitleNumber")
                row("NewTitleNumber") = value("NewTitleNumber")
                row("VinNumber") = value("VIN")
                row("VehicleMake") = value("Make")
                row("ModelYear") = value("Year")
                row("VehicleBody") = value("Body")
                row("IssueDate") = value("IssueDate")
                ' A missing or unparseable CancelDate (IsDate uses the current culture) falls back
                ' to the current date and time.
                Dim cancelDate As Date = If(IsDate(value("CancelDate")), CDate(value("CancelDate")), Now)
                row("FormatCancelDate") = cancelDate.ToShortDateString()
                Dim reason = value("Type")
                ' A Type that is given is kept as written. With no Type, a NewTitleNumber makes
                ' the reason ChgTitle, and otherwise it is CANTITLE.
                If reason = "" Then reason = If(value("NewTitleNumber") = "", "CANTITLE", "ChgTitle")
                ' TitleNumber wins over VIN; Cancel only uses the VIN to find the title when there
                ' is no number.
                Dim rejection = Cancel(repo, value("TitleNumber"), value("VIN"), cancelDate, reason, value("NewTitleNumber"))
                row("Successful") = If(rejection = "", "Yes", "No")
                row("RejectReason") = rejection
                results.Rows.Add(row)
            End While
        End Using
        Return results
    End Function

    ''' <summary>Cancels one title; returns "" when done, or why it was not.</summary>
    Private Shared Function Cancel(ByVal repo As CSA.Titles.Data.Repository, ByVal number As String, ByVal vin As String,
                                   ByVal cancelDate As Date, ByVal reason As String, ByVal newTitleNumber As String) As String
        Dim title As Title
        If number <> "" Then
            ' Only a result whose Number equals the given number, ignoring case, is taken.
            title = repo.Titles.Search(New TitleCriteria With {.Number = number}).FirstOrDefault(Function(t) String.Equals(t.Number, number, StringComparison.OrdinalIgnoreCase))
        ElseIf vin <> "" Then
            Dim found = repo.Titles.Search(New TitleCriteria With {.VIN = vin, .VinSearchType = StringSearchTypes.Is})
            ' The first uncancelled match is preferred. The fallback to the first match means a
            ' VIN whose titles are all cancelled reports "Title already cancelled", not "Title not
            ' found".
            title = If(found.FirstOrDefault(Function(t) Not t.Cancelled.GetValueOrDefault()), found.FirstOrDefault())
        Else
            Return "No title number or VIN"
        End If
        If title Is Nothing Then Return "Title not found"
        ' A null Cancelled counts as not cancelled.
        If title.Cancelled.GetValueOrDefault() Then Return "Title already cancelled"
        ' When both are given, the VIN is checked against the title found by number; a null title
        ' VIN compares as "".
        If vin <> "" AndAlso Not String.Equals((title.VIN & "").Trim(), vin, StringComparison.OrdinalIgnoreCase) Then Return "VIN does not match"
        repo.Titles.CancelTitle(title, cancelDate, reason)
        If newTitleNumber <> "" Then
            ' Trim drops the leading space when GUIComments was empty or null.
            title.GUIComments = Trim(title.GUIComments & " Cancelled by cancel file: titled as " & newTitleNumber)
        End If
        ' Save comes after both the cancel and the comment change, so it covers both.
        repo.Titles.Save(title)
        Return ""
    End Function

End Class
