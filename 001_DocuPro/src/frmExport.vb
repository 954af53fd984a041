' File ▸ Export Documents (the start page's DoExport and the document search's "Export" tool
' code): writes the documents found (Docs, their DocIDs) or those recorded between two dates into
' a folder through DocuPro.Export.Exporter, then shows the export summary (rptExport). The folder
' is kept per user in the option "export_path".
Public Class frmExport

    ''' <summary>The DocIDs of the documents found; with none, the dates choose the documents.</summary>
    Public Docs As Collection
    ''' <summary>
    ''' When set before the form loads, sStartDate and sEndDate fill the two date boxes. An empty
    ''' string falls back to today's date.
    ''' </summary>
    Public sStartDate As String = ""
    Public sEndDate As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmExport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The mode is chosen once, on load. With at least one DocID passed in, the "found" option
        ' is enabled and checked. Otherwise it is disabled and the date-range option is checked.
        Dim hasDocs = Docs IsNot Nothing AndAlso Docs.Count > 0
        radSelected.Enabled = hasDocs
        radSelected.Text = If(hasDocs, "The " & Docs.Count & " document" & If(Docs.Count = 1, "", "s") & " found", "The documents found (none)")
        radSelected.Checked = hasDocs
        radDates.Checked = Not hasDocs
        txtStart.Text = If(sStartDate <> "", sStartDate, Today.ToShortDateString)
        txtEnd.Text = If(sEndDate <> "", sEndDate, Today.ToShortDateString)
        ' The folder comes back from the per-user option that btnExport_Click saves, so each user
        ' starts from their own last export folder.
        txtFolder.Text = GetOptionByUser("export_path", CurrentUser.UserID)
    End Sub

    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        ' The dialog opens at the folder already typed. Cancelling leaves the text box as it was.
        Using dlg As New FolderBrowserDialog With {.SelectedPath = txtFolder.Text}
            If dlg.ShowDialog(Me) = DialogResult.OK Then txtFolder.Text = dlg.SelectedPath
        End Using
    End Sub

    ''' <summary>The DocIDs to export: the documents found, or those recorded in the date range (whole days).</summary>
    Public Function SelectedDocIDs() As List(Of Integer)
        If radSelected.Checked AndAlso Docs IsNot Nothing Then
            ' Each entry goes through Val, so entries that are not numbers, and zero or negative
            ' IDs, are dropped. For example, "42" is kept as 42 and "abc" becomes 0 and is
            ' filtered out.
            Return Docs.Cast(Of Object).Select(Function(d) CInt(Val(d & ""))).Where(Function(d) d > 0).ToList
        End If
        ' Returning Nothing rather than an empty list lets btnExport_Click tell "the dates cannot
        ' be read" apart from "no documents matched".
        If Not IsDate(txtStart.Text) OrElse Not IsDate(txtEnd.Text) Then Return Nothing
        ' The upper bound is the day after the end date, and it is exclusive, so the whole end day
        ' is included. For 1/1 to 1/31 the query takes RecordDateTime >= 1/1 00:00 and < 2/1
        ' 00:00.
        Dim rows = AdminDb.Table("SELECT DocID FROM Documents WHERE RecordDateTime >= ? AND RecordDateTime < ? ORDER BY RecordDateTime, DocNumber",
                                 CDate(txtStart.Text).Date, CDate(txtEnd.Text).Date.AddDays(1))
        Return rows.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("DocID"))).ToList
    End Function

    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
        Dim folder = txtFolder.Text.Trim
        If folder = "" Then
            MessageBox.Show("Choose the folder to export to.", Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        Dim ids = SelectedDocIDs()
        If ids Is Nothing Then
            MessageBox.Show("Enter the dates to export.", Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        If ids.Count = 0 Then
            MessageBox.Show("There are no documents to export.", Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        ' The folder is stored only after every check passes. It is stored before the export runs,
        ' so it is kept even if the export throws.
        SetOptionByUser("export_path", CurrentUser.UserID, folder)
        Dim exp As New DocuPro.Export.Exporter With {.ExportData = chkData.Checked, .ExportImages = chkImages.Checked, .IncludeParties = chkParties.Checked,
                                                     .IncludeLegals = chkLegals.Checked, .IncludeRelating = chkRelated.Checked, .IncludeExtended = chkExtended.Checked}
        Dim started = Now
        Cursor = Cursors.WaitCursor
        ' The callback receives a running count n and shows it on the bar. Because the maximum is
        ' the ID count, n must stay between 0 and that count or setting Value throws. DoEvents
        ' lets the form repaint during the export.
        prgExport.Maximum = ids.Count
        Try
            exp.ExportDocs(ids, folder, chkOverwrite.Checked, Sub(n)
                                                                  prgExport.Value = n
                                                                  Application.DoEvents()
                                                              End Sub)
        Catch ex As Exception
            ' On failure the cursor is reset and the message shown. Nothing is logged and no
            ' summary appears.
            Cursor = Cursors.Default
            MessageBox.Show("The export stopped: " & ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
        Cursor = Cursors.Default
        LogEvent("Documents Exported", exp.DocCount & " documents were exported to " & folder & ".")
        ' The elapsed time is measured from just before the export. The criteria text is either
        ' "Documents found" or the two date boxes' text.
        ShowSummary(exp, folder, Now - started, If(radSelected.Checked, "Documents found", txtStart.Text & " to " & txtEnd.Text))
    End Sub

    ''' <summary>The export summary report (rptExport) in a preview window.</summary>
    Public Shared Sub ShowSummary(ByVal exp As DocuPro.Export.Exporter, ByVal folder As String, ByVal took As TimeSpan, ByVal criteria As String)
        ' The summary is a one-row table with every column typed as String, which is the data
        ' source for rptExport.
        Dim dt As New DataTable("Export")
        For Each c In {"ExportTime", "Docs", "Pages", "Images", "TifFiles", "XMLDataFiles"}
            dt.Columns.Add(c, GetType(String))
        Next
        ' The "hh" format gives the TimeSpan's hours component, so 1 hour 5 minutes 30 seconds
        ' prints as 01:05:30.
        dt.Rows.Add(took.ToString("hh\:mm\:ss"), exp.DocCount, exp.PageCount, exp.ImageCount, exp.ImageCount, exp.XmlFileCount)
        Dim rpt As New rptExport
        rpt.ExportPath = folder
        rpt.CriteriaString = criteria
        rpt.DataSource = dt
        ' The report is run before its Document is handed to the preview, which is shown without
        ' blocking this form.
        rpt.Run()
        Dim preview As New frmPreview
        preview.arView.Document = rpt.Document
        preview.Text = "Export Summary"
        preview.Show()
    End Sub

End Class
