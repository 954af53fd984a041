' Tools ▸ Restore Deleted Documents (shown to the "docupro" administrator only): DeleteDocument
' (modMain.Types.vb) exports each document it deletes into its own folder under
' <resource_path>\DeletedDocs ("<yyyy-MM-dd Hmmss> <user> <DocID>"). Restoring imports that folder
' back (DocuPro.Export.Importer: the document, its index rows and its pages) and moves the folder
' into DeletedDocs\Restored so it is not offered again.
Imports System.IO

Public Class frmRestoreDeletedDocs

    ''' <summary>
    ''' Compared case-insensitively with the signed-in user name in Load.
    ''' </summary>
    Public Const AdministratorName As String = "docupro"

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' One root for listing, restoring and the Restored subfolder.
    ''' </summary>
    Public Shared Function DeletedDocsFolder() As String
        Return Path.Combine(GetOption(DocuProResourcePath), "DeletedDocs")
    End Function

    Private Sub frmRestoreDeletedDocs_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not String.Equals(CurrentUser.UserName, AdministratorName, StringComparison.OrdinalIgnoreCase) Then
            MessageBox.Show("Only the administrator can restore deleted documents.", Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Close is queued with BeginInvoke so it runs after Load returns.
            BeginInvoke(New MethodInvoker(AddressOf Close))
            Return
        End If
        LoadList()
    End Sub

    Private Sub LoadList()
        lstDeleted.Items.Clear()
        Dim root = DeletedDocsFolder()
        If Directory.Exists(root) Then
            ' Folder names are sorted descending, so names beginning with a later date come first.
            ' The Restored folder and folders without document files are left out.
            For Each d In Directory.GetDirectories(root).OrderByDescending(Function(x) x, StringComparer.OrdinalIgnoreCase)
                If Path.GetFileName(d).Equals("Restored", StringComparison.OrdinalIgnoreCase) Then Continue For
                Dim files = DocuPro.Export.Importer.DocumentFiles(d)
                If files.Count = 0 Then Continue For
                ' Each entry shows the folder name plus the first document file's name, and its
                ' value is the full folder path.
                lstDeleted.Items.Add(New NameValuePair(Path.GetFileName(d) & "  (" & Path.GetFileNameWithoutExtension(files(0)) & ")", d))
            Next
        End If
        btnRestore.Enabled = lstDeleted.Items.Count > 0
    End Sub

    Private Sub btnRestore_Click(sender As Object, e As EventArgs) Handles btnRestore.Click
        If lstDeleted.SelectedItems.Count = 0 Then Return
        ' A single Importer handles every selected folder, so its Imported and Skipped tables
        ' cover the whole batch; the selection is copied to a list before the loop.
        Dim imp As New DocuPro.Export.Importer
        Cursor = Cursors.WaitCursor
        For Each item As NameValuePair In lstDeleted.SelectedItems.Cast(Of NameValuePair).ToList
            ' Only a folder with at least one imported document is logged and moved. If Restored
            ' already holds a folder of that name, the folder stays in place and is listed again.
            If imp.ImportFolder(item.Value) > 0 Then
                LogEvent("Document Restored", "Deleted document " & item.Name & " was restored.")
                Dim restored = Path.Combine(DeletedDocsFolder(), "Restored")
                Directory.CreateDirectory(restored)
                Dim target = Path.Combine(restored, Path.GetFileName(item.Value))
                If Not Directory.Exists(target) Then Directory.Move(item.Value, target)
            End If
        Next
        Cursor = Cursors.Default
        ' Reports the batch count, then one line for each skipped document with its number and
        ' comment, and finally refreshes the list.
        Dim msg = imp.Imported.Rows.Count & " document(s) restored."
        For Each r As DataRow In imp.Skipped.Rows
            msg &= vbCrLf & r("DocNumber") & ": " & r("Comment")
        Next
        MessageBox.Show(msg, Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        LoadList()
    End Sub

End Class
