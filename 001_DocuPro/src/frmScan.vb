' The scan dialog of the document window: scans pages from the scanner (FolderScanner), shows
' them, and on Done puts them into the document's image table at the end, before or after the
' selected page, or in place of it; the document window's thumbnails and viewer are refreshed.
Imports System.IO
Imports Atalasoft.Imaging.WinControls

Public Class frmScan
    Inherits System.Windows.Forms.Form

    Public Enum ScanLocationEnum
        InsertLast
        InsertBefore
        InsertAfter
        Replace
    End Enum

    ''' <summary>The document's image table (frmDocument.dtImages); changed in place on Done.</summary>
    Public Property ImageTable As DataTable
    ''' <summary>One-based page the location refers to (the last page for InsertLast).</summary>
    Public Property SelectedPage As Integer
    Public Property ScanLocation As ScanLocationEnum = ScanLocationEnum.InsertLast
    Public Property DocForm As frmDocument
    ''' <summary>The scanner; by default the folder named by the scan_folder option.</summary>
    Public Property Scanner As FolderScanner

    Private ReadOnly _pages As New List(Of String)
    Private _committed As Boolean

    Friend WithEvents tvPages As ThumbnailView
    Friend WithEvents lblWhere As Label
    Friend WithEvents lblSource As Label
    Friend WithEvents btnScan As Button
    Friend WithEvents btnSource As Button
    Friend WithEvents btnRemove As Button
    Friend WithEvents btnOK As Button
    Friend WithEvents btnCancel As Button

    Public Sub New()
        Text = "Scan"
        Name = "frmScan"
        StartPosition = FormStartPosition.CenterParent
        ShowInTaskbar = False
        MinimizeBox = False
        MaximizeBox = False
        ClientSize = New Size(560, 460)
        lblWhere = New Label With {.Location = New Point(12, 10), .AutoSize = True}
        lblSource = New Label With {.Location = New Point(12, 32), .Size = New Size(440, 18), .AutoEllipsis = True}
        tvPages = New ThumbnailView With {.Location = New Point(12, 56), .Size = New Size(440, 390),
            .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right}
        tvPages.ThumbnailSize = New Size(120, 120)
        btnScan = New Button With {.Text = "&Scan", .Location = New Point(464, 56), .Size = New Size(84, 26), .Anchor = AnchorStyles.Top Or AnchorStyles.Right}
        btnSource = New Button With {.Text = "S&ource...", .Location = New Point(464, 88), .Size = New Size(84, 26), .Anchor = AnchorStyles.Top Or AnchorStyles.Right}
        btnRemove = New Button With {.Text = "&Remove", .Location = New Point(464, 120), .Size = New Size(84, 26), .Anchor = AnchorStyles.Top Or AnchorStyles.Right}
        btnOK = New Button With {.Text = "&Done", .Location = New Point(464, 388), .Size = New Size(84, 26), .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right}
        btnCancel = New Button With {.Text = "Cancel", .Location = New Point(464, 420), .Size = New Size(84, 26), .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right, .DialogResult = DialogResult.Cancel}
        Controls.AddRange(New Control() {lblWhere, lblSource, tvPages, btnScan, btnSource, btnRemove, btnOK, btnCancel})
        AcceptButton = btnOK
        CancelButton = btnCancel
    End Sub

    ''' <summary>The pages scanned so far (TIFF files in the temporary image folder), in order.</summary>
    Public ReadOnly Property ScannedPages As IList(Of String)
        Get
            Return _pages.AsReadOnly()
        End Get
    End Property

    Private Sub frmScan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Scanner Is Nothing Then Scanner = New FolderScanner()
        Select Case ScanLocation
            Case ScanLocationEnum.InsertBefore : lblWhere.Text = "Scanned pages go before page " & SelectedPage & "."
            Case ScanLocationEnum.InsertAfter : lblWhere.Text = "Scanned pages go after page " & SelectedPage & "."
            Case ScanLocationEnum.Replace : lblWhere.Text = "Scanned pages replace page " & SelectedPage & "."
            Case Else : lblWhere.Text = "Scanned pages are added at the end of the document."
        End Select
        ShowSource()
        UpdateButtons()
    End Sub

    Private Sub ShowSource()
        lblSource.Text = "Scanner: " & Scanner.SourceFolder & " (" & Scanner.PendingFiles().Count & " waiting)"
    End Sub

    Private Sub UpdateButtons()
        btnOK.Enabled = _pages.Count > 0
        btnRemove.Enabled = tvPages.SelectedItems.Count > 0
    End Sub

    ''' <summary>The folder that new and changed pages wait in until the document is saved.</summary>
    Public Shared Function TempFolder() As String
        Dim root As String = GetOption("resource_path")
        If root = "" Then root = Application.StartupPath
        Return root & "\Images\Temp"
    End Function

    ''' <summary>Scans what the scanner holds and adds the pages to the list; returns how many.</summary>
    Public Function ScanPages() As Integer
        If Scanner Is Nothing Then Scanner = New FolderScanner()
        Dim found = Scanner.Acquire(TempFolder())
        For Each f In found
            _pages.Add(f)
            tvPages.Items.Add(f, 0, "Page " & _pages.Count).Tag = f
        Next
        Return found.Count
    End Function

    Private Sub btnScan_Click(sender As Object, e As EventArgs) Handles btnScan.Click
        Cursor = Cursors.WaitCursor
        Dim n As Integer
        Try
            n = ScanPages()
        Catch ex As Exception
            Cursor = Cursors.Default
            MessageBox.Show("The scanner failed: " & ex.Message, "Scan", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
        Cursor = Cursors.Default
        If n = 0 Then MessageBox.Show("There are no pages in the scanner (" & Scanner.SourceFolder & ").", "Scan", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ShowSource()
        UpdateButtons()
    End Sub

    Private Sub btnSource_Click(sender As Object, e As EventArgs) Handles btnSource.Click
        Using dlg As New FolderBrowserDialog With {.Description = "Folder the scanner takes pages from", .SelectedPath = Scanner.SourceFolder}
            If dlg.ShowDialog(Me) = DialogResult.OK Then
                Scanner.SourceFolder = dlg.SelectedPath
                SetOptionByWorkstation("scan_folder", dlg.SelectedPath)
                ShowSource()
            End If
        End Using
    End Sub

    Private Sub btnRemove_Click(sender As Object, e As EventArgs) Handles btnRemove.Click
        For Each t In tvPages.SelectedItems.ToList()
            Dim f = CStr(t.Tag)
            _pages.Remove(f)
            tvPages.Items.Remove(t)
            TryDelete(f)
        Next
        For i As Integer = 0 To tvPages.Items.Count - 1
            tvPages.Items(i).Text = "Page " & (i + 1)
        Next
        UpdateButtons()
    End Sub

    Private Sub tvPages_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tvPages.SelectedIndexChanged
        UpdateButtons()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If _pages.Count = 0 Then Return
        Commit()
        DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Puts the scanned pages into ImageTable at ScanLocation and refreshes the document window.
    ''' New rows are "new"; pages that move get "changed" (unless new); a replaced page keeps its
    ''' row and ID, remembers its old file for the save, and loses the old page's annotations.
    ''' Returns the page number of the first scanned page.
    ''' </summary>
    Public Function Commit() As Integer
        Dim firstPage As Integer
        ' The page on screen is reloaded first so that its annotations are cached under its
        ' present page number before the pages are renumbered.
        Dim current As Integer = If(DocForm IsNot Nothing, DocForm.ImageControl.CurrentPage, 0)
        If DocForm IsNot Nothing AndAlso current > 0 AndAlso current <= DocForm.iTotalImages Then
            DocForm.LoadImage(current, False, False)
        End If

        Dim live = ImageTable.Rows.Cast(Of DataRow).Where(Function(r) (r("Status") & "") <> "deleted" AndAlso Val(r("Page") & "") > 0).ToList()
        Dim lastPage As Integer = If(live.Count = 0, 0, live.Max(Function(r) CInt(Val(r("Page") & ""))))
        Dim toInsert As New List(Of String)(_pages)
        Dim insertAt As Integer

        Select Case ScanLocation
            Case ScanLocationEnum.InsertBefore
                insertAt = Math.Max(1, Math.Min(SelectedPage, lastPage + 1))
                firstPage = insertAt
            Case ScanLocationEnum.InsertAfter
                insertAt = Math.Max(1, Math.Min(SelectedPage + 1, lastPage + 1))
                firstPage = insertAt
            Case ScanLocationEnum.Replace
                Dim target = live.FirstOrDefault(Function(r) CInt(Val(r("Page") & "")) = SelectedPage)
                If target Is Nothing Then
                    insertAt = lastPage + 1
                Else
                    If (target("OldFilename") & "") = "" AndAlso (target("Status") & "") <> "new" Then
                        target("OldFilename") = target("Filename")
                        target("OldPath") = target("Path")
                    End If
                    target("Filename") = Path.GetFileName(toInsert(0))
                    target("Path") = Path.GetDirectoryName(toInsert(0))
                    target("XMPData") = DBNull.Value
                    If (target("Status") & "") <> "new" Then target("Status") = "changed"
                    toInsert.RemoveAt(0)
                    insertAt = SelectedPage + 1
                End If
                firstPage = SelectedPage
            Case Else
                insertAt = lastPage + 1
                firstPage = insertAt
        End Select

        If toInsert.Count > 0 Then
            For Each r In live
                Dim p = CInt(Val(r("Page") & ""))
                If p >= insertAt Then
                    r("Page") = p + toInsert.Count
                    If (r("Status") & "") <> "new" Then r("Status") = "changed"
                End If
            Next
            For i As Integer = 0 To toInsert.Count - 1
                Dim row = ImageTable.NewRow()
                row("ImageID") = 0
                row("Filename") = Path.GetFileName(toInsert(i))
                row("Path") = Path.GetDirectoryName(toInsert(i))
                row("OldFilename") = ""
                row("OldPath") = ""
                row("Page") = insertAt + i
                row("Status") = "new"
                row("New") = True
                row("ImageTypeID") = 1
                ImageTable.Rows.Add(row)
            Next
        End If
        If firstPage < 1 Then firstPage = 1
        SortByPage(ImageTable)
        _committed = True

        If DocForm IsNot Nothing Then
            DocForm.CountImages()
            DocForm.LoadThumbs()
            DocForm.LoadImage(firstPage, True, True)
        End If
        Return firstPage
    End Function

    ''' <summary>Puts the rows in page order (deleted rows last), as the thumbnails expect.</summary>
    Friend Shared Sub SortByPage(table As DataTable)
        Dim ordered = table.Rows.Cast(Of DataRow).
            OrderBy(Function(r) If((r("Status") & "") = "deleted", Integer.MaxValue, CInt(Val(r("Page") & "")))).
            Select(Function(r) r.ItemArray).ToList()
        table.Rows.Clear()
        For Each values In ordered
            table.Rows.Add(values)
        Next
    End Sub

    Private Shared Sub TryDelete(file As String)
        Try
            IO.File.Delete(file)
        Catch ex As IOException
        Catch ex As UnauthorizedAccessException
        End Try
    End Sub

    Private Sub frmScan_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Pages scanned but not put into the document are thrown away.
        tvPages.Items.Clear()
        If Not _committed Then
            For Each f In _pages
                TryDelete(f)
            Next
        End If
    End Sub

End Class
