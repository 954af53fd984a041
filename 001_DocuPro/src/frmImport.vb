' File ▸ Import: reads the documents of an export folder (what Export Documents wrote) into this
' database through DocuPro.Export.Importer, then shows the import summary (rptImport). The folder
' is kept per user in the option "import_path".
Public Class frmImport

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmImport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Setting the text raises TextChanged, which counts the folder's documents and enables
        ' Import.
        txtFolder.Text = GetOptionByUser("import_path", CurrentUser.UserID)
    End Sub

    Private Sub txtFolder_TextChanged(sender As Object, e As EventArgs) Handles txtFolder.TextChanged
        ' The folder is recounted on every change to the text, so the count and the button follow
        ' what is typed.
        Dim n = DocuPro.Export.Importer.DocumentFiles(txtFolder.Text.Trim).Count
        ' One file gives "1 exported document"; zero or several give "documents".
        lblFound.Text = n & " exported document" & If(n = 1, "", "s") & " in the folder."
        btnImport.Enabled = n > 0
    End Sub

    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        ' The browser opens at the folder currently in the box.
        Using dlg As New FolderBrowserDialog With {.SelectedPath = txtFolder.Text}
            If dlg.ShowDialog(Me) = DialogResult.OK Then txtFolder.Text = dlg.SelectedPath
        End Using
    End Sub

    Private Sub btnImport_Click(sender As Object, e As EventArgs) Handles btnImport.Click
        Dim folder = txtFolder.Text.Trim
        ' The folder is saved before importing, so it is remembered even if the import stops.
        SetOptionByUser("import_path", CurrentUser.UserID, folder)
        Dim imp As New DocuPro.Export.Importer With {.Overwrite = chkOverwrite.Checked}
        ' The files are counted again at the time of the click; Math.Max keeps the maximum at
        ' least 1 when the count is 0.
        prgImport.Maximum = Math.Max(1, DocuPro.Export.Importer.DocumentFiles(folder).Count)
        Cursor = Cursors.WaitCursor
        Try
            imp.ImportFolder(folder, Sub(n)
                                         ' The value is clamped to Maximum, since a ProgressBar
                                         ' throws if Value exceeds it; DoEvents lets the bar
                                         ' repaint while the import runs on the UI thread.
                                         prgImport.Value = Math.Min(n, prgImport.Maximum)
                                         Application.DoEvents()
                                     End Sub)
        Catch ex As Exception
            ' On failure, the cursor is restored and no summary is shown.
            Cursor = Cursors.Default
            MessageBox.Show("The import stopped: " & ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
        Cursor = Cursors.Default
        ShowSummary(imp, folder)
    End Sub

    ''' <summary>The import summary report (rptImport) in a preview window.</summary>
    Public Shared Sub ShowSummary(ByVal imp As DocuPro.Export.Importer, ByVal criteria As String)
        Dim rpt As New rptImport
        ' The totals are the row counts of the importer's tables, and the tables themselves are
        ' passed below for the detail lists.
        rpt.Imported = imp.Imported.Rows.Count
        rpt.Skipped = imp.Skipped.Rows.Count
        rpt.Overwritten = imp.Overwritten.Rows.Count
        rpt.Images = imp.ImagesImported
        rpt.ImagesOverWritten = imp.ImagesOverwritten
        rpt.DtImports = imp.Imported
        rpt.DtSkippedDocs = imp.Skipped
        rpt.DtOverwrittenDocs = imp.Overwritten
        rpt.CriteriaString = criteria
        ' The report is run before its document is given to the preview, which opens non-modal.
        rpt.Run()
        Dim preview As New frmPreview
        preview.arView.Document = rpt.Document
        preview.Text = "Import Summary"
        preview.Show()
    End Sub

End Class
