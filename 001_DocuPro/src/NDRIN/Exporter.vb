' DocuPro.NDRIN.Exporter (File ▸ Export to NDRIN): sends the recorded documents of the departments
' marked "Export to NDRIN" (Departments.ExportToNDRIN) that were created or changed since the last
' NDRIN export (option last_ndrin_export) to the NDRIN folder (option ndrin_export_path), as
' DocuPro.Export.Exporter writes them (index data and page images). The export time is then stored
' as last_ndrin_export, which the document window compares to show a document as sent.
Imports System.Data.OleDb

Namespace NDRIN

    Partial Public Class Exporter

        ''' <summary>The OLE DB connection string of the database to export from.</summary>
        Public Property ConnectionString As String = ""
        ''' <summary>The LINQ to SQL connection string (the same database).</summary>
        Public Property ConnectionStringLinq As String = ""

        Public Sub New()
            InitializeComponent()
        End Sub

        Private Sub Exporter_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            If ConnectionString = "" Then ConnectionString = DBConStr
            txtFolder.Text = GetOption("ndrin_export_path")
            Dim last = GetOption("last_ndrin_export")
            txtSince.Text = If(IsDate(last), last, "")
            CountDocs()
        End Sub

        ''' <summary>The DocIDs to send: NDRIN departments' documents created or changed after since (all of them when since is Nothing).</summary>
        Public Function PendingDocIDs(ByVal since As Date?) As List(Of Integer)
            Dim sql = "SELECT Documents.DocID FROM Documents INNER JOIN Departments ON Documents.DepartmentID = Departments.DeptID WHERE Departments.ExportToNDRIN = 1"
            Dim dt As DataTable
            Using con As New OleDbConnection(ConnectionString)
                con.Open()
                If since.HasValue Then
                    dt = AdminDb.Table(con, Nothing, sql & " AND (Documents.CreateDateTime > ? OR Documents.LastModDateTime > ?) ORDER BY Documents.DocID", since.Value, since.Value)
                Else
                    dt = AdminDb.Table(con, Nothing, sql & " ORDER BY Documents.DocID")
                End If
            End Using
            Return dt.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("DocID"))).ToList
        End Function

        Private Function Since() As Date?
            If IsDate(txtSince.Text) Then Return CDate(txtSince.Text)
            Return Nothing
        End Function

        Private Sub CountDocs()
            Dim n = PendingDocIDs(Since()).Count
            lblFound.Text = n & " document" & If(n = 1, "", "s") & " to send."
            btnExport.Enabled = n > 0
        End Sub

        Private Sub txtSince_Leave(sender As Object, e As EventArgs) Handles txtSince.Leave
            CountDocs()
        End Sub

        Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
            Using dlg As New FolderBrowserDialog With {.SelectedPath = txtFolder.Text}
                If dlg.ShowDialog(Me) = DialogResult.OK Then txtFolder.Text = dlg.SelectedPath
            End Using
        End Sub

        Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
            Dim folder = txtFolder.Text.Trim
            If folder = "" Then
                MessageBox.Show("Choose the NDRIN export folder.", Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
            SetOption("ndrin_export_path", folder)
            Dim started = Now
            Dim ids = PendingDocIDs(Since())
            Dim exp As New DocuPro.Export.Exporter With {.IncludeExtended = True}
            prgExport.Maximum = Math.Max(1, ids.Count)
            Cursor = Cursors.WaitCursor
            Try
                Using con As New OleDbConnection(ConnectionString)
                    con.Open()
                    For i As Integer = 0 To ids.Count - 1
                        exp.ExportDoc(ids(i), con, folder, Nothing, True)
                        prgExport.Value = i + 1
                        Application.DoEvents()
                    Next
                End Using
            Catch ex As Exception
                Cursor = Cursors.Default
                MessageBox.Show("The NDRIN export stopped: " & ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End Try
            Cursor = Cursors.Default
            SetOption("last_ndrin_export", started.ToString)
            txtSince.Text = started.ToString
            LogEvent("NDRIN Export", exp.DocCount & " documents were exported to NDRIN (" & folder & ").")
            MessageBox.Show(exp.DocCount & " document(s) were exported to " & folder & ".", Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            CountDocs()
        End Sub

    End Class

End Namespace
