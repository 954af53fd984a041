' Tools ▸ Return & Validate (and the start page's Return Docs links): the documents given back to
' their return-to party. Each document number entered (typed or read by a bar code scanner) is
' listed; Save sets its DateReturned and ValidatedDate to today and completes its Returned and
' Validated workflow steps; Print lists them on rptReturnDocs, grouped by return-to if asked.
Imports System.Data.OleDb

Public Class frmReturnDocuments

    ''' <summary>
    ''' Every query in this form adds its WHERE to this SELECT. Because both joins are LEFT JOINs, a
    ''' document with no primary instrument is still listed, with Instrument, Book and Page left
    ''' null. The IsPrimary test sits in the ON clause, so only the primary instrument's row is
    ''' joined.
    ''' </summary>
    Private Const DocSql As String = "SELECT Documents.DocID, Documents.ReturnTo, Documents.DocNumber, Documents.RecordDateTime, Instruments.Name AS Instrument, " &
        "DocInstruments.Book, DocInstruments.Page, Documents.DateReturned, Documents.ValidatedDate " &
        "FROM (Documents LEFT JOIN DocInstruments ON DocInstruments.DocID = Documents.DocID AND DocInstruments.IsPrimary = 1) " &
        "LEFT JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID "

    ''' <summary>
    ''' Holds the listed documents, with the columns of DocSql, so rows from AddDocument's query can
    ''' be imported into it directly.
    ''' </summary>
    Private _docs As DataTable

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmReturnDocuments_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' "WHERE 1 = 0" returns no rows but gives the table all of DocSql's columns, so the grid
        ' has its columns before the first document is added.
        _docs = AdminDb.Table(DocSql & "WHERE 1 = 0")
        grdDocs.DataSource = _docs
        ' DocID is needed for saving and for the duplicate check but is not shown.
        If grdDocs.Columns.Contains("DocID") Then grdDocs.Columns("DocID").Visible = False
        UpdateButtons()
    End Sub

    Private Sub UpdateButtons()
        btnSave.Enabled = _docs.Rows.Count > 0
        btnPrint.Enabled = _docs.Rows.Count > 0
        btnRemove.Enabled = grdDocs.SelectedRows.Count > 0
    End Sub

    ''' <summary>Lists the document of that number (in the user's department first); False when there is none.</summary>
    Public Function AddDocument(ByVal docNumber As String) As Boolean
        ' The ORDER BY puts a match in the user's current department first. For example, if the
        ' number exists in departments 3 and 5 and the user is in 5, row 0 is the department 5
        ' document.
        Dim found = AdminDb.Table(DocSql & "WHERE Documents.DocNumber = ? ORDER BY CASE WHEN Documents.DepartmentID = ? THEN 0 ELSE 1 END", docNumber, CurrentUser.CurrentDeptID)
        If found.Rows.Count = 0 Then Return False
        Dim id = found.Rows(0)("DocID")
        ' Entering or scanning the same number again adds no second row, and it still returns
        ' True.
        If Not _docs.Rows.Cast(Of DataRow).Any(Function(r) r("DocID").Equals(id)) Then _docs.ImportRow(found.Rows(0))
        UpdateButtons()
        Return True
    End Function

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Dim n = txtDocNumber.Text.Trim
        If n = "" Then Return
        If Not AddDocument(n) Then
            MessageBox.Show("There is no document " & n & ".", Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        ' Selecting the text lets the next scan or typed number replace it.
        txtDocNumber.SelectAll()
        txtDocNumber.Focus()
    End Sub

    Private Sub btnRemove_Click(sender As Object, e As EventArgs) Handles btnRemove.Click
        For Each row As DataGridViewRow In grdDocs.SelectedRows
            ' Delete only marks the row. AcceptChanges then removes it, so the button update and
            ' the loop in SaveReturns do not reach deleted rows, which cannot be read.
            DirectCast(row.DataBoundItem, DataRowView).Row.Delete()
        Next
        _docs.AcceptChanges()
        UpdateButtons()
    End Sub

    Private Sub grdDocs_SelectionChanged(sender As Object, e As EventArgs) Handles grdDocs.SelectionChanged
        ' The grid can raise this before Load has created _docs, and UpdateButtons reads _docs.
        If _docs IsNot Nothing Then UpdateButtons()
    End Sub

    ''' <summary>Marks the listed documents returned and/or validated today.</summary>
    Public Sub SaveReturns()
        Using con As New OleDbConnection(DBConStr)
            con.Open()
            ' One transaction covers every listed document, so a failing update, workflow step or
            ' log entry rolls back all of them. Throw passes the error on to btnSave_Click.
            Dim tr = con.BeginTransaction
            Try
                For Each r As DataRow In _docs.Rows
                    Dim docID = CInt(r("DocID"))
                    If chkReturned.Checked Then
                        AdminDb.Execute(con, tr, "UPDATE Documents SET DateReturned = ? WHERE DocID = ?", Today, docID)
                        WorkflowTaskComplete(docID, WorkflowTaskKeys.Returned, con, tr)
                        ' The listed row is updated too, so the grid and a later Print show the
                        ' new date.
                        r("DateReturned") = Today
                    End If
                    If chkValidated.Checked Then
                        AdminDb.Execute(con, tr, "UPDATE Documents SET ValidatedDate = ? WHERE DocID = ?", Today, docID)
                        WorkflowTaskComplete(docID, WorkflowTaskKeys.Validated, con, tr)
                        r("ValidatedDate") = Today
                    End If
                    ' The log entry uses the same connection and transaction, so it is rolled back
                    ' with the updates.
                    LogEvent("Document Returned", "Document " & r("DocNumber") & " was returned.", EventItemType.Document, docID, con, tr)
                Next
                tr.Commit()
            Catch
                tr.Rollback()
                Throw
            End Try
        End Using
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' With neither box checked, Save would change nothing, so it does nothing.
        If Not chkReturned.Checked AndAlso Not chkValidated.Checked Then Return
        Try
            SaveReturns()
        Catch ex As Exception
            MessageBox.Show("The documents could not be saved: " & ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
        MessageBox.Show(_docs.Rows.Count & " document(s) saved.", Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        ' The copy is sorted for the report, so the grid keeps its own order.
        Dim data = _docs.Copy
        If chkGroup.Checked Then
            ' ToTable builds a table in the sorted order, which keeps the rows of each ReturnTo
            ' together for grouping.
            data.DefaultView.Sort = "ReturnTo, DocNumber"
            data = data.DefaultView.ToTable
        End If
        Dim rpt As New rptReturnDocs
        rpt.bGroup = chkGroup.Checked
        rpt.CriteriaString = "Returned documents"
        rpt.DataSource = data
        rpt.Run()
        Dim preview As New frmPreview
        preview.arView.Document = rpt.Document
        preview.Text = "Returned Documents"
        ' The preview becomes an MDI child only when the owner is an MDI container; otherwise it
        ' opens as a separate window.
        If Owner IsNot Nothing AndAlso Owner.IsMdiContainer Then preview.MdiParent = Owner
        preview.Show()
    End Sub

End Class
