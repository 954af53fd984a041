' Runs a quick search from the toolbar and opens receipt reports from the toolbar. Both the search
' button and an edit of the search box call StartQuickSearch, which hands the text to the
' _quickSearcher background worker. DoWork runs DoQuickSearch off the UI thread. That function
' queries several document fields, limits hits to the user's departments and, where rights are
' missing, to permitted documents. RunWorkerCompleted passes the ID list to ShowQuickResults. That
' method either shows a toast, opens the single hit, or fills the document list on fStart, then
' resets the cursor and clears the box.
Imports System.Collections.ObjectModel
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.IO
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports DevExpress.XtraBars
Imports Atalasoft.dotImage.Document
Imports System.data.OleDb
Imports DevExpress.XtraEditors

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub tbbReceiptReports_ItemClick(sender As Object, e As ItemClickEventArgs) Handles tbbReceiptReports.ItemClick
        ' Passing Me to Show makes the reports window owned by the main form without blocking it.
        Dim fReports As New frmReceiptReports
        fReports.Show(Me)
        fReports.Activate()
    End Sub

    Private Sub tbbQuickSearchButton_ItemClick(sender As Object, e As ItemClickEventArgs) Handles tbbQuickSearchButton.ItemClick
        Try
            StartQuickSearch()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error while searching", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub tbeQuickSearch_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles tbeQuickSearch.EditValueChanged
        ' Any edit of the box starts a search, including the clear that ShowQuickResults does
        ' after showing results.
        Try
            StartQuickSearch()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error while searching", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub _quickSearcher_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles _quickSearcher.DoWork
        ' The text comes from RunWorkerAsync in StartQuickSearch; any exception thrown here
        ' reaches RunWorkerCompleted as e.Error rather than the caller.
        Dim searchText As String = CStr(e.Argument)
        Dim searchResults As List(Of Integer) = DoQuickSearch(searchText)
        e.Result = searchResults
    End Sub

    Private Sub _quickSearcher_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles _quickSearcher.RunWorkerCompleted
        ' On failure the result list is never read, so only the cursor set by StartQuickSearch
        ' needs restoring here.
        If e.Error IsNot Nothing Then
            Me.Cursor = Windows.Forms.Cursors.Default
            MessageBox.Show(e.Error.Message, "Error while searching", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim results As List(Of Integer) = DirectCast(e.Result, List(Of Integer))
        ShowQuickResults(results)
    End Sub

    Private Sub StartQuickSearch()
        'Do the search
        If _quickSearcher.IsBusy Then Exit Sub
        Me.Cursor = Windows.Forms.Cursors.WaitCursor
        Dim searchText As String = CStr(tbeQuickSearch.EditValue)
        _quickSearcher.RunWorkerAsync(searchText)
    End Sub

    Private Sub ShowQuickResults(ByVal docs As List(Of Integer))
        ' Nothing arrives when the search text was empty; then only the cursor and the box are
        ' reset.
        If docs IsNot Nothing Then
            If docs.Count = 0 Then
                ShowToast("No documents could be found.", 4000)
            ElseIf docs.Count = 1 Then
                ' A single hit skips the list and opens straight into the document.
                OpenDocument(docs.First, DocOpenSource.Search, Nothing)
            Else
                If fStart.navBar.SelectedPane IsNot fStart.navDocuments Then fStart.navBar.SelectedPane = fStart.navDocuments
                ' The department filter and tree selection are cleared so the list is read as
                ' search results, not a department or tree view.
                fStart.cboDocFilterDept.Enabled = False
                fStart.tvwDocView.SelectedNode = Nothing
                fStart.headDocs.Text = "Quick Search Results"
                fStart.DocumentsCountLabel.Text = "Found " & docs.Count & " document" & If(docs.Count = 1, "", "s")
                ' ShowDocList takes a VB Collection, so the typed list is copied into one.
                Dim docs_col As New Collection
                For Each docID As Integer In docs
                    docs_col.Add(docID)
                Next
                fStart.ShowDocList(docs_col, False)
                fStart.gridDocs.Focus()
                fStart.Activate()
                fStart.tvwDocView.SelectedNode = Nothing
            End If
        End If
        Me.Cursor = Windows.Forms.Cursors.Default
        ' Clearing the box raises EditValueChanged, which starts an empty search; DoQuickSearch
        ' returns Nothing for it, so this method runs again and only resets state.
        tbeQuickSearch.EditValue = String.Empty
    End Sub

    Private Function DoQuickSearch(ByVal query As String) As List(Of Integer)
        'Returns the doc IDs of hits
        Dim adoCon As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim results As New Collection
        Dim sql As String
        Dim deps As String = ""
        Dim rdr As OleDbDataReader
        Dim DocID As Integer
        Dim allowExtended As Boolean = False
        Application.DoEvents()
        ' The custom-field search runs only when the "XF" license is present.
        If IsLicensedFor("XF") Then allowExtended = True
        Dim s As String = query
        If s <> "" Then
            Try
            adoCon.ConnectionString = DBConStr
            adoCon.Open()
            cmd.Connection = adoCon
            ' The subquery limits every search below to departments linked to the current user.
            deps = "(SELECT DeptID FROM UserDept WHERE UserID = " & CurrentUser.UserID & ")"
            'Try doc #
            sql = "SELECT DocID FROM Documents WHERE DocNumber = ? AND DepartmentID IN " & deps
            cmd.CommandText = sql
            cmd.Parameters.Clear()
            ' OleDb binds "?" markers by position, so the parameter name is ignored; only the
            ' order of AddWithValue calls matters.
            cmd.Parameters.AddWithValue("@Search", s)
            rdr = cmd.ExecuteReader
            While rdr.Read
                ' A null DocID becomes "" after concatenation, and Val("") gives 0.
                DocID = Val(rdr("DocID") & "")
                AddIfNeeded(results, DocID)
            End While
            rdr.Close()
            'Try file #
            sql = "SELECT DocID FROM Documents WHERE FileNumber = ? AND DepartmentID IN " & deps
            cmd.CommandText = sql
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Search", s)
            rdr = cmd.ExecuteReader
            While rdr.Read
                DocID = Val(rdr("DocID") & "")
                AddIfNeeded(results, DocID)
            End While
            rdr.Close()
            'Try UCCDesc
            sql = "SELECT DocID FROM Documents WHERE UCCDesc = ? AND DepartmentID IN " & deps
            cmd.CommandText = sql
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Search", s)
            rdr = cmd.ExecuteReader
            While rdr.Read
                DocID = Val(rdr("DocID") & "")
                AddIfNeeded(results, DocID)
            End While
            rdr.Close()
            'Try UDF  
            If allowExtended Then
                ' Unlike the exact-match searches, custom field values match when they contain the
                ' text anywhere.
                sql = "SELECT Documents.DocID FROM CustomFieldValues INNER JOIN Documents ON CustomFieldValues.DocID = Documents.DocID WHERE FieldValue LIKE '%' + ? + '%' AND DepartmentID IN " & deps
                cmd.CommandText = sql
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@Search", s)
                rdr = cmd.ExecuteReader
                While rdr.Read
                    DocID = Val(rdr("DocID") & "")
                    AddIfNeeded(results, DocID)
                End While
                rdr.Close()
            End If

            'Try Assessor #
            sql = "SELECT Documents.DocID FROM AssessorNumbers INNER JOIN Documents ON AssessorNumbers.DocID = Documents.DocID WHERE AssessorNumbers.AssessorNumber = ? AND DepartmentID IN " & deps
            cmd.CommandText = sql
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Search", s)
            rdr = cmd.ExecuteReader
            While rdr.Read
                DocID = Val(rdr("DocID") & "")
                AddIfNeeded(results, DocID)
            End While
            rdr.Close()
            'Try Collateral
            sql = "SELECT Documents.DocID FROM Collateral INNER JOIN Documents ON Collateral.DocID = Documents.DocID WHERE (Collateral.Year = ? OR Collateral.Make = ? OR Collateral.VIN = ? OR Collateral.Notes LIKE '%' + ? + '%') AND DepartmentID IN " & deps
            cmd.CommandText = sql
            cmd.Parameters.Clear()
            ' These four must be added in the same order as the markers in the SQL.
            cmd.Parameters.AddWithValue("@Year", s)
            cmd.Parameters.AddWithValue("@Make", s)
            cmd.Parameters.AddWithValue("@VIN", s)
            cmd.Parameters.AddWithValue("@Notes", s)
            rdr = cmd.ExecuteReader
            While rdr.Read
                DocID = Val(rdr("DocID") & "")
                AddIfNeeded(results, DocID)
            End While
            rdr.Close()

            ' Filtering runs when the user lacks either right; a user holding both keeps the raw
            ' hits.
            If Not CurrentUser.HasRights("view_res") Or Not CurrentUser.HasRights("view_nonvalidated") Then
                ' An empty result is skipped because "IN ()" would not be valid SQL.
                If results.Count > 0 Then
                    ' The ID list is built before results is cleared, so the new query still sees
                    ' every hit collected so far.
                    Dim doclist As String = GetDocList(results)
                    sql = "SELECT DocID FROM Documents WHERE DocID IN (" & doclist & ") "
                    If Not CurrentUser.HasRights("view_res") Then
                        ' A document is hidden when its primary instrument is marked restricted.
                        sql = sql & "AND DocID NOT IN (SELECT Documents.DocID FROM Documents INNER JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID AND IsPrimary = 1 INNER JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID WHERE Restricted = 1) "
                    End If
                    If Not CurrentUser.HasRights("view_nonvalidated") Then
                        sql = sql & "AND Documents.ValidatedDate IS NOT NULL "
                    End If
                    ' Results are rebuilt from the filtered query, so only IDs that pass both
                    ' checks remain.
                    results.Clear()
                    cmd.CommandText = sql
                    cmd.Parameters.Clear()
                    rdr = cmd.ExecuteReader
                    While rdr.Read
                        DocID = Val(rdr("DocID") & "")
                        AddIfNeeded(results, DocID)
                    End While
                    rdr.Close()
                End If
            End If

            cmd.Dispose()
            adoCon.Close()
            adoCon.Dispose()

            ' Collection items are Objects, so each is cast back to Integer for the typed list the
            ' worker returns.
            Dim converted = From searchResult In results.Cast(Of Object)() Select CInt(searchResult)
            Return converted.ToList
            Finally
                ' This also runs after the explicit cleanup above and on any exception.
                If rdr IsNot Nothing Then rdr.Close()
                cmd.Dispose()
                adoCon.Dispose()
            End Try
        Else
            ' Leaving here returns Nothing, which ShowQuickResults treats as no search.
            Exit Function
        End If
    End Function
    ''' <summary>
    ''' Builds the comma-separated ID list used inside the SQL "IN (...)" filter, e.g. items 12, 40
    ''' and 7 give "12,40,7".
    ''' </summary>
    Public Function GetDocList(ByVal col As Collection) As String
        'Returns a comma-separated list of doc IDs from a collection
        Dim doclist As String
        Dim x As String
        For Each x In col
            ' doclist starts as Nothing, which VB compares equal to "", so no comma is added
            ' before the first ID.
            If doclist <> "" Then doclist = doclist & ","
            doclist = doclist & x
        Next
        Return doclist
    End Function
End Class
