' Tools ▸ Batch Scan: scans a stack of pages from the scanner (FolderScanner: the folder the
' scan_folder option names) and makes new documents of them, so many pages at a time
' ("Pages per document": 1 makes a document of each page). Each document is numbered as the
' document window numbers a new one (GetNextDocNumber; a department without auto numbering gets
' "SCAN-<DocID>" to index later), its pages go into the image store as SaveImages puts them
' (Images\<Dept>\<yyyy>\<MMM>\<dd>\<DocNumber>-0001.tif) and its Created and Scanned workflow
' steps are completed, all in one transaction per document.
Imports System.Data.OleDb
Imports System.IO

Public Class frmBatchScan

    ''' <summary>
    ''' _scanner holds the source folder; _pages holds the acquired page files in scan order, and
    ''' each list item's Tag is the same path.
    ''' </summary>
    Private ReadOnly _scanner As New FolderScanner()
    Private ReadOnly _pages As New List(Of String)

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmBatchScan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The department list is bound by DeptID, and CreateDocuments receives that ID.
        Dim depts = AdminDb.Table("SELECT DeptID, DeptName FROM Departments ORDER BY DeptName")
        cboDept.DataSource = depts
        cboDept.DisplayMember = "DeptName"
        cboDept.ValueMember = "DeptID"
        If CurrentUser.CurrentDeptID > 0 Then cboDept.SelectedValue = CurrentUser.CurrentDeptID
        ' The UNION puts a blank entry with ID 0 first, meaning no instrument; CreateDocuments
        ' adds an instrument only when the ID is above 0.
        Dim insts = AdminDb.Table("SELECT 0 AS InstrumentID, '' AS Name UNION ALL SELECT InstrumentID, Name FROM Instruments ORDER BY Name")
        cboInstrument.DataSource = insts
        cboInstrument.DisplayMember = "Name"
        cboInstrument.ValueMember = "InstrumentID"
        ShowSource()
        UpdateButtons()
    End Sub

    Private Sub ShowSource()
        ' The waiting count is read again each time the label is shown, after scanning and after
        ' the folder changes.
        lblSource.Text = "Scanner: " & _scanner.SourceFolder & " (" & _scanner.PendingFiles().Count & " waiting)"
    End Sub

    Private Sub UpdateButtons()
        btnCreate.Enabled = _pages.Count > 0
        btnRemove.Enabled = tvPages.SelectedItems.Count > 0
    End Sub

    ''' <summary>Takes what the scanner holds; returns the number of pages added.</summary>
    Public Function ScanPages() As Integer
        ' Acquire takes the pages into the scan dialog's temp folder; the returned paths are
        ' appended in order and numbered after the pages already listed.
        Dim found = _scanner.Acquire(frmScan.TempFolder())
        For Each f In found
            _pages.Add(f)
            tvPages.Items.Add(f, 0, "Page " & _pages.Count).Tag = f
        Next
        UpdateButtons()
        Return found.Count
    End Function

    Private Sub btnScan_Click(sender As Object, e As EventArgs) Handles btnScan.Click
        Cursor = Cursors.WaitCursor
        Dim n As Integer
        Try
            n = ScanPages()
        Catch ex As Exception
            ' The cursor is restored before the message box so it does not stay busy while the
            ' error is shown.
            Cursor = Cursors.Default
            MessageBox.Show("The scanner failed: " & ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
        Cursor = Cursors.Default
        If n = 0 Then MessageBox.Show("There are no pages in the scanner (" & _scanner.SourceFolder & ").", Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        ShowSource()
    End Sub

    Private Sub btnSource_Click(sender As Object, e As EventArgs) Handles btnSource.Click
        Using dlg As New FolderBrowserDialog With {.Description = "Folder the scanner takes pages from", .SelectedPath = _scanner.SourceFolder}
            If dlg.ShowDialog(Me) = DialogResult.OK Then
                _scanner.SourceFolder = dlg.SelectedPath
                ' Stored as a per-workstation option, so each workstation keeps its own scanner
                ' folder.
                SetOptionByWorkstation("scan_folder", dlg.SelectedPath)
                ShowSource()
            End If
        End Using
    End Sub

    Private Sub btnRemove_Click(sender As Object, e As EventArgs) Handles btnRemove.Click
        ' The selection is copied to a list first because items are removed inside the loop.
        For Each t In tvPages.SelectedItems.ToList()
            Dim f = CStr(t.Tag)
            _pages.Remove(f)
            tvPages.Items.Remove(t)
            TryDelete(f)
        Next
        ' Renumbering keeps the labels consecutive: removing page 2 of 3 leaves "Page 1" and "Page
        ' 2".
        For i As Integer = 0 To tvPages.Items.Count - 1
            tvPages.Items(i).Text = "Page " & (i + 1)
        Next
        UpdateButtons()
    End Sub

    Private Sub tvPages_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tvPages.SelectedIndexChanged
        UpdateButtons()
    End Sub

    Private Sub btnCreate_Click(sender As Object, e As EventArgs) Handles btnCreate.Click
        If _pages.Count = 0 Then Return
        Cursor = Cursors.WaitCursor
        Try
            ' An empty selection becomes 0 through Val, and CreateDocuments then uses the user's
            ' department or no instrument.
            Dim made = CreateDocuments(CInt(Val(cboDept.SelectedValue & "")), CInt(Val(cboInstrument.SelectedValue & "")), CInt(nudPagesPerDoc.Value))
            MessageBox.Show(made & " document" & If(made = 1, " was", "s were") & " created.", Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ' Documents finished before the failure stay created and off the list; only the
            ' failing group is rolled back, and its pages stay listed to try again.
            MessageBox.Show("The documents could not all be created: " & ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Cursor = Cursors.Default
            UpdateButtons()
        End Try
    End Sub

    ''' <summary>
    ''' Makes a document of each run of pagesPerDoc scanned pages (the last may be shorter), in
    ''' scan order; a document made is taken off the page list. Returns how many were made.
    ''' </summary>
    Public Function CreateDocuments(ByVal deptID As Integer, ByVal instrumentID As Integer, ByVal pagesPerDoc As Integer) As Integer
        ' A missing department falls back to the user's current one, and a page count below 1 is
        ' treated as 1.
        If deptID <= 0 Then deptID = CurrentUser.CurrentDeptID
        If pagesPerDoc < 1 Then pagesPerDoc = 1
        Dim made As Integer = 0
        While _pages.Count > 0
            ' Each pass takes the next pagesPerDoc pages: 7 pages at 3 per document give groups of
            ' 3, 3 and 1, so three documents.
            Dim group = _pages.Take(pagesPerDoc).ToList
            Dim docID As Integer, docNumber As String = ""
            Using con As New OleDbConnection(DBConStr)
                con.Open()
                Dim tr = con.BeginTransaction
                Try
                    Dim ab As New AutoBookInfo
                    ' The number is taken inside the document's transaction; ab receives the Book
                    ' and Page used for the instrument row below.
                    docNumber = GetNextDocNumber(con, tr, deptID, instrumentID, group.Count, ab, True, 0)
                    docID = AdminDb.Insert(con, tr, "INSERT INTO Documents (DocNumber, DepartmentID, ReceiptID, CustomerID, CreatorID, Pages, RecordDateTime, CreateDateTime, LastModDateTime, LastModID) VALUES (?, ?, 0, 0, ?, ?, ?, ?, ?, ?)",
                                           docNumber, deptID, CurrentUser.UserID, group.Count, Now, Now, Now, CurrentUser.UserID)
                    ' The SCAN- number needs the DocID, so the row is inserted first and then
                    ' updated within the same transaction.
                    If docNumber = "" Then
                        docNumber = "SCAN-" & docID
                        AdminDb.Execute(con, tr, "UPDATE Documents SET DocNumber = ? WHERE DocID = ?", docNumber, docID)
                    End If
                    If instrumentID > 0 Then
                        AdminDb.Execute(con, tr, "INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary, Book, Page) VALUES (?, ?, 1, ?, ?)", docID, instrumentID, ab.Book & "", ab.Page & "")
                    End If
                    Dim relPath = Export.Importer.ImageRelativePath(con, tr, deptID, Now)
                    ' relPath keeps backslashes for the Images row and is converted only to build
                    ' the folder on disk.
                    Dim target = Path.Combine(Export.Exporter.ImagesFolder(), relPath.Replace("\", Path.DirectorySeparatorChar))
                    Directory.CreateDirectory(target)
                    For i As Integer = 0 To group.Count - 1
                        ' Page files are named from the document number plus a four-digit page
                        ' number, for example -0003 for the third page.
                        Dim fileName = Export.Exporter.SafeFileName(docNumber) & "-" & (i + 1).ToString.PadLeft(4, "0"c) & ".tif"
                        ' Pages are copied with overwrite, and the scanned files stay in place
                        ' until the transaction commits, so a failed group can be created again.
                        File.Copy(group(i), Path.Combine(target, fileName), True)
                        AdminDb.Execute(con, tr, "INSERT INTO Images (DocID, RelativePath, Filename, PageNumber, ImageTypeID, LastModified) VALUES (?, ?, ?, ?, 1, ?)",
                                        docID, relPath, fileName, i + 1, Now)
                    Next
                    WorkflowTaskComplete(docID, WorkflowTaskKeys.Created, con, tr)
                    WorkflowTaskComplete(docID, WorkflowTaskKeys.Scanned, con, tr)
                    LogEvent("Document Created", "Document " & docNumber & " was created by batch scan (" & group.Count & " pages).", EventItemType.Document, docID, con, tr)
                    tr.Commit()
                Catch
                    ' The group's rows are rolled back and the error is rethrown, which stops the
                    ' loop; groups committed earlier remain.
                    tr.Rollback()
                    Throw
                End Try
            End Using
            ' Pages leave the list and the temp folder only after the commit; this also shortens
            ' _pages, which ends the loop.
            For Each f In group
                _pages.Remove(f)
                ' The matching list item is found by its Tag path, because list positions shift as
                ' pages are removed.
                Dim thumb = tvPages.Items.Cast(Of Object).FirstOrDefault(Function(t) CStr(t.Tag) = f)
                If thumb IsNot Nothing Then tvPages.Items.Remove(thumb)
                TryDelete(f)
            Next
            ' Each list entry shows the document number and carries the DocID, which a
            ' double-click opens.
            lstCreated.Items.Add(New NameValuePair(docNumber, docID))
            made += 1
        End While
        Return made
    End Function

    Private Sub lstCreated_DoubleClick(sender As Object, e As EventArgs) Handles lstCreated.DoubleClick
        Dim item = TryCast(lstCreated.SelectedItem, NameValuePair)
        If item IsNot Nothing Then OpenDocument(CInt(item.Value), DocOpenSource.ScanQueue, Nothing)
    End Sub

    ''' <summary>
    ''' Only I/O and access errors are ignored; such a file is left where it is.
    ''' </summary>
    Private Shared Sub TryDelete(ByVal file As String)
        Try
            IO.File.Delete(file)
        Catch ex As IOException
        Catch ex As UnauthorizedAccessException
        End Try
    End Sub

    Private Sub frmBatchScan_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Pages scanned but not made into documents are thrown away, as the scan dialog does.
        tvPages.Items.Clear()
        ' Whatever is still in _pages here was never committed to a document.
        For Each f In _pages
            TryDelete(f)
        Next
    End Sub

End Class
