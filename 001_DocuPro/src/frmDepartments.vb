''' <summary>
''' Manage ▸ Departments: the Departments table and, through "Users...", the users who work in
''' each (UserDept, one of them the user's default). The department menu lists the current user's
''' UserDept rows, so a new department is given to the user who adds it; on closing, the main
''' window's department menu is read again. Departments are deactivated, never deleted, because
''' documents and receipts keep their IDs.
''' </summary>
Public Class frmDepartments

    Public Sub New()
        InitializeComponent()

        TableName = "Departments"
        KeyColumn = "DeptID"
        OrderBy = "DeptName"
        ActiveColumn = "Active"

        AddField("DeptName", "Name").Required = True
        AddField("DeptCode", "Code")
        AddCheck("Active", "Active", True, True)
        AddField("DocNumberFormat", "Document number format")
        AddCheck("UseAutoNumber", "Automatic document numbers", False, True)
        AddCheck("UseAutoNumberDirectIndex", "Automatic numbers when direct indexing")
        AddField("NextAvailNumber", "Next document number", SetupFieldKind.Number).DefaultValue = 1
        AddCheck("ExportToNDRIN", "Export to NDRIN")
        AddCheck("ShowValidatedDate", "Show validated date")
        AddCheck("ShowValidatedTodayOnSearch", "Show validated today on search")
        AddCheck("ShowOtherValidatedDateOnSearch", "Show other validated date on search")

        AddButton("&Users...", AddressOf btnUsers_Click)
    End Sub

    Protected Overrides Sub OnRowAdded(id As Object)
        If CurrentUser IsNot Nothing AndAlso CurrentUser.UserID > 0 Then
            AdminDb.Execute("INSERT INTO UserDept (UserID, DeptID, [Default]) VALUES (?, ?, ?)", CurrentUser.UserID, id, False)
        End If
    End Sub

    ''' <summary>The users of one department, keyed by UserID within the department.</summary>
    Public Function UsersList(deptID As Object) As SetupListForm
        Dim f As New SetupListForm
        f.Text = "Department Users"
        f.TableName = "UserDept"
        f.KeyColumn = "UserID"
        f.ParentColumn = "DeptID"
        f.ParentID = deptID
        f.AddLookup("UserID", "User", "SELECT UserID, FullName FROM Users ORDER BY FullName").Required = True
        f.AddCheck("Default", "Default department", False, True)
        AddHandler f.RowSaved, AddressOf UserDept_RowSaved
        Return f
    End Function

    ''' <summary>A user has one default department: making this one the default clears the others.</summary>
    Private Sub UserDept_RowSaved(sender As Object, id As Object, values As Dictionary(Of String, Object))
        If values.ContainsKey("Default") AndAlso CBool(values("Default")) Then
            AdminDb.Execute("UPDATE UserDept SET [Default] = ? WHERE UserID = ? AND DeptID <> ?", False, id, DirectCast(sender, SetupListForm).ParentID)
        End If
    End Sub

    Private Sub btnUsers_Click(sender As Object, e As EventArgs)
        If SelectedID IsNot Nothing Then ShowChild(UsersList(SelectedID), "Users - " & SelectedRow("DeptName"))
    End Sub

    Private Sub frmDepartments_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If RowsChanged AndAlso TypeOf Me.Owner Is frmMain Then
            DirectCast(Me.Owner, frmMain).LoadDepts()
        End If
    End Sub

End Class
