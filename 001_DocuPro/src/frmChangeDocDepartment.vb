' Moves a saved document to another department (toolbar "Change Department", right doc_mod_dept),
' with an event-log entry, in one transaction.
Imports System.Data.OleDb

Public Class frmChangeDocDepartment
    Inherits Form

    ''' <summary>
    ''' _docID keys both the department lookup and the update, while _docNumber only feeds the
    ''' window title and the event-log text.
    ''' </summary>
    Private ReadOnly _docID As Integer
    Private ReadOnly _docNumber As String
    Friend WithEvents cboDepartment As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
    Friend WithEvents btnOK As New Button
    Friend WithEvents btnCancel As New Button

    Public Sub New(ByVal docID As Integer, ByVal docNumber As String)
        _docID = docID
        ' Appending "" turns a Nothing number into an empty string, so the title and the log
        ' message always concatenate text.
        _docNumber = docNumber & ""
        Text = "Change Department - " & _docNumber
        StartPosition = FormStartPosition.CenterParent
        FormBorderStyle = FormBorderStyle.FixedDialog
        MinimizeBox = False : MaximizeBox = False : ShowInTaskbar = False
        ClientSize = New Size(300, 80)
        cboDepartment.SetBounds(8, 12, 284, 21)
        btnOK.SetBounds(136, 46, 75, 25) : btnOK.Text = "OK"
        ' Cancel closes the dialog through its DialogResult with no handler; OK has no
        ' DialogResult and sets one itself only after the save succeeds.
        btnCancel.SetBounds(217, 46, 75, 25) : btnCancel.Text = "Cancel" : btnCancel.DialogResult = DialogResult.Cancel
        Controls.AddRange({cboDepartment, btnOK, btnCancel})
        AcceptButton = btnOK : CancelButton = btnCancel
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        Dim current As Integer
        Using con As New OleDbConnection(DBConStr)
            con.Open()
            Using cmd As New OleDbCommand("SELECT DepartmentID FROM Documents WHERE DocID = ?", con)
                cmd.Parameters.AddWithValue("@DocID", _docID)
                ' ExecuteScalar gives Nothing for a missing document or DBNull for a document with
                ' no department; & "" and Val turn both into 0.
                current = CInt(Val(cmd.ExecuteScalar & ""))
            End Using
            ' Inactive departments are left out except the document's current one, so a
            ' deactivated department the document still sits in is listed and preselected.
            Using cmd As New OleDbCommand("SELECT DeptID, DeptName FROM Departments WHERE Active = 1 OR DeptID = ? ORDER BY DeptName", con)
                cmd.Parameters.AddWithValue("@DeptID", current)
                Using dr As OleDbDataReader = cmd.ExecuteReader
                    While dr.Read
                        Dim i As Integer = cboDepartment.Items.Add(New NameValuePair(dr("DeptName") & "", dr("DeptID") & ""))
                        If CInt(dr("DeptID")) = current Then cboDepartment.SelectedIndex = i
                    End While
                End Using
            End Using
        End Using
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim dept As NameValuePair = TryCast(cboDepartment.SelectedItem, NameValuePair)
        ' With no department selected the click does nothing and the dialog stays open.
        If dept Is Nothing Then Exit Sub
        Using con As New OleDbConnection(DBConStr)
            con.Open()
            ' The update and the log entry share one connection and transaction; if either throws,
            ' the uncommitted transaction is rolled back on disposal, so the department never
            ' changes without its log entry.
            Using trans As OleDbTransaction = con.BeginTransaction
                Using cmd As New OleDbCommand("UPDATE Documents SET DepartmentID = ? WHERE DocID = ?", con, trans)
                    cmd.Parameters.AddWithValue("@DeptID", CInt(dept.Value))
                    cmd.Parameters.AddWithValue("@DocID", _docID)
                    cmd.ExecuteNonQuery()
                End Using
                LogEvent("Department Change", "Document " & _docNumber & " moved to department " & dept.Name & ".", EventItemType.Document, _docID, con, trans)
                trans.Commit()
            End Using
        End Using
        ' The owning document form is given the new department so it shows it without reloading;
        ' any other owner is left alone.
        Dim doc As frmDocument = TryCast(Owner, frmDocument)
        If doc IsNot Nothing Then doc.iDeptID = CInt(dept.Value)
        DialogResult = DialogResult.OK
    End Sub
End Class
