' Tools ▸ Security: the users (name, full name, password, flags, roles, departments and default
' department) and the roles with their rights. What it stores is what the login (cUser.Login:
' Users.Password = GetMD5Hash of the password, or empty), cUser.HasRights (RoleKeys of the
' user's UserRoles) and the default department (UserDept.[Default]) read. frmMain runs
' AfterLogin again when it closes, so a change to the current user's rights shows at once.
Imports System.Data.OleDb

Public Class frmSecurity

    ''' <summary>
    ''' Zero means the user on screen has not been saved yet, so Save inserts it. _roleID works the
    ''' same way for roles.
    ''' </summary>
    Private _userID As Integer
    Private _roleID As Integer
    ''' <summary>
    ''' Set while a list is rebound, so its SelectedIndexChanged handler ignores the events raised
    ''' during binding.
    ''' </summary>
    Private _loading As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmSecurity_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The check lists are bound first, because ShowUser and ShowRole set checks on their
        ' items.
        LoadLists()
        LoadUsers(0)
        LoadRoles(0)
    End Sub

    ''' <summary>The roles, departments and rights offered in the check lists.</summary>
    Private Sub LoadLists()
        Dim roles = AdminDb.Table("SELECT RoleID, RoleName FROM Roles ORDER BY RoleName")
        clbUserRoles.DataSource = roles
        clbUserRoles.DisplayMember = "RoleName"
        clbUserRoles.ValueMember = "RoleID"
        Dim depts = AdminDb.Table("SELECT DeptID, DeptName FROM Departments ORDER BY DeptName")
        clbUserDepts.DataSource = depts
        clbUserDepts.DisplayMember = "DeptName"
        clbUserDepts.ValueMember = "DeptID"
        ' The combo gets its own copy of the table. Bound to the same table as clbUserDepts, both
        ' controls would share one currency manager, and picking a default would move the check
        ' list's position.
        cboDefaultDept.DataSource = depts.Copy
        cboDefaultDept.DisplayMember = "DeptName"
        cboDefaultDept.ValueMember = "DeptID"
        Dim keys = AdminDb.Table("SELECT KeyID, ISNULL(KeyName, KeyID) AS KeyName FROM Keys ORDER BY KeyID")
        clbRoleKeys.DataSource = keys
        clbRoleKeys.DisplayMember = "KeyName"
        clbRoleKeys.ValueMember = "KeyID"
    End Sub

#Region "Users"

    ''' <summary>
    ''' Rebinds the user list, selects selectID if it is given, and shows that user. When the list
    ''' is empty, SelectedValue is Nothing and a blank new user is shown.
    ''' </summary>
    Private Sub LoadUsers(ByVal selectID As Integer)
        _loading = True
        lstUsers.DataSource = AdminDb.Table("SELECT UserID, UserName FROM Users ORDER BY UserName")
        lstUsers.DisplayMember = "UserName"
        lstUsers.ValueMember = "UserID"
        _loading = False
        If selectID > 0 Then lstUsers.SelectedValue = selectID
        If lstUsers.SelectedValue Is Nothing Then NewUser() Else ShowUser(CInt(lstUsers.SelectedValue))
    End Sub

    Private Sub lstUsers_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstUsers.SelectedIndexChanged
        ' During binding, SelectedValue can be the DataRowView itself, before ValueMember is set;
        ' such events are skipped.
        If _loading OrElse lstUsers.SelectedValue Is Nothing OrElse TypeOf lstUsers.SelectedValue Is DataRowView Then Return
        ShowUser(CInt(lstUsers.SelectedValue))
    End Sub

    Private Sub ShowUser(ByVal userID As Integer)
        Dim dt = AdminDb.Table("SELECT * FROM Users WHERE UserID = ?", userID)
        ' If the user no longer exists, the form falls back to a blank new user.
        If dt.Rows.Count = 0 Then NewUser() : Return
        Dim r = dt.Rows(0)
        _userID = userID
        txtUserName.Text = r("UserName") & ""
        txtFullName.Text = r("FullName") & ""
        ' The password boxes start empty. Only a hash is stored, and an empty box on Save keeps
        ' the stored password.
        txtPassword.Text = ""
        txtConfirm.Text = ""
        chkActive.Checked = Flag(r("Active"))
        chkRequireReceiptLogin.Checked = Flag(r("RequireReceiptLogin"))
        chkTrackPrinting.Checked = Flag(r("TrackPrinting"))
        chkLockDeptFilter.Checked = Flag(r("LockDeptFilter"))
        Dim roles = AdminDb.Table("SELECT RoleID FROM UserRoles WHERE UserID = ?", userID).Rows.Cast(Of DataRow).Select(Function(x) CInt(x("RoleID"))).ToList
        SetChecks(clbUserRoles, "RoleID", Function(v) roles.Contains(CInt(v)))
        Dim depts = AdminDb.Table("SELECT DeptID, [Default] FROM UserDept WHERE UserID = ?", userID)
        Dim deptIDs = depts.Rows.Cast(Of DataRow).Select(Function(x) CInt(x("DeptID"))).ToList
        SetChecks(clbUserDepts, "DeptID", Function(v) deptIDs.Contains(CInt(v)))
        ' The default department is the first UserDept row whose Default reads as true.
        Dim def = depts.Rows.Cast(Of DataRow).FirstOrDefault(Function(x) Flag(x("Default")))
        ' Clearing the selection first means a user with no default does not keep the previous
        ' user's choice.
        cboDefaultDept.SelectedIndex = -1
        If def IsNot Nothing Then cboDefaultDept.SelectedValue = CInt(def("DeptID"))
        btnDeleteUser.Enabled = True
    End Sub

    Private Sub NewUser()
        _userID = 0
        txtUserName.Text = ""
        txtFullName.Text = ""
        txtPassword.Text = ""
        txtConfirm.Text = ""
        chkActive.Checked = True
        chkRequireReceiptLogin.Checked = False
        chkTrackPrinting.Checked = False
        chkLockDeptFilter.Checked = False
        SetChecks(clbUserRoles, "RoleID", Function(v) False)
        ' A new user starts in the current department, which is also set as the default.
        SetChecks(clbUserDepts, "DeptID", Function(v) CInt(v) = CurrentUser.CurrentDeptID)
        cboDefaultDept.SelectedIndex = -1
        If CurrentUser.CurrentDeptID > 0 Then cboDefaultDept.SelectedValue = CurrentUser.CurrentDeptID
        btnDeleteUser.Enabled = False
        txtUserName.Focus()
    End Sub

    Private Sub btnNewUser_Click(sender As Object, e As EventArgs) Handles btnNewUser.Click
        lstUsers.ClearSelected()
        NewUser()
    End Sub

    Private Sub btnSaveUser_Click(sender As Object, e As EventArgs) Handles btnSaveUser.Click
        Dim name = txtUserName.Text.Trim
        If name = "" Then
            MessageBox.Show("Enter a user name.", "Security", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        If txtPassword.Text <> txtConfirm.Text Then
            MessageBox.Show("The password and its confirmation differ.", "Security", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        ' The user's own row is excluded from the name check. For a new user _userID is 0, so
        ' every existing user is compared.
        If CInt(Val(AdminDb.Scalar("SELECT COUNT(*) FROM Users WHERE UserName = ? AND UserID <> ?", name, _userID) & "")) > 0 Then
            MessageBox.Show("Another user has that name.", "Security", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        ' When no default is chosen, SelectedValue is Nothing, Val gives 0, and no department is
        ' marked default.
        Dim defaultDept As Integer = CInt(Val(cboDefaultDept.SelectedValue & ""))
        Dim depts = CheckedValues(clbUserDepts, "DeptID").Select(Function(v) CInt(v)).ToList
        ' The default department is always stored as a UserDept row. For example, checked
        ' departments {2, 4} with default 7 give rows 2, 4 and 7, with only 7 marked Default.
        If defaultDept > 0 AndAlso Not depts.Contains(defaultDept) Then depts.Add(defaultDept)

        Using cn As New OleDbConnection(DBConStr)
            cn.Open()
            Dim tr = cn.BeginTransaction
            Try
                If _userID = 0 Then
                    ' Insert returns the new UserID. It is kept in _userID so the role and
                    ' department rows below, and LoadUsers, use it. An empty password is stored as
                    ' "".
                    _userID = AdminDb.Insert(cn, tr, "INSERT INTO Users (UserName, FullName, Password, Active, SystemUser, CashDrawerID, LockDeptFilter, TrackPrinting, RequireReceiptLogin) VALUES (?, ?, ?, ?, 0, 0, ?, ?, ?)",
                                             name, txtFullName.Text.Trim, HashOf(txtPassword.Text), chkActive.Checked, chkLockDeptFilter.Checked, chkTrackPrinting.Checked, chkRequireReceiptLogin.Checked)
                Else
                    AdminDb.Execute(cn, tr, "UPDATE Users SET UserName = ?, FullName = ?, Active = ?, LockDeptFilter = ?, TrackPrinting = ?, RequireReceiptLogin = ? WHERE UserID = ?",
                                    name, txtFullName.Text.Trim, chkActive.Checked, chkLockDeptFilter.Checked, chkTrackPrinting.Checked, chkRequireReceiptLogin.Checked, _userID)
                    ' An empty password box keeps the password; the change-password window sets a new one too.
                    If txtPassword.Text <> "" Then AdminDb.Execute(cn, tr, "UPDATE Users SET Password = ? WHERE UserID = ?", HashOf(txtPassword.Text), _userID)
                End If
                ' A user's roles and departments are replaced whole: the old rows are deleted,
                ' then one row is inserted per checked item.
                AdminDb.Execute(cn, tr, "DELETE FROM UserRoles WHERE UserID = ?", _userID)
                For Each roleID In CheckedValues(clbUserRoles, "RoleID")
                    AdminDb.Execute(cn, tr, "INSERT INTO UserRoles (UserID, RoleID) VALUES (?, ?)", _userID, roleID)
                Next
                AdminDb.Execute(cn, tr, "DELETE FROM UserDept WHERE UserID = ?", _userID)
                For Each deptID In depts
                    ' The comparison gives the Boolean stored in [Default], True for the default
                    ' department only.
                    AdminDb.Execute(cn, tr, "INSERT INTO UserDept (UserID, DeptID, [Default]) VALUES (?, ?, ?)", _userID, deptID, deptID = defaultDept)
                Next
                tr.Commit()
            Catch ex As Exception
                tr.Rollback()
                MessageBox.Show("The user could not be saved: " & ex.Message, "Security", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End Try
        End Using
        LogEvent("User Saved", "User " & name & " was saved.")
        ' The list is reloaded so a new or renamed user appears, with the saved user selected.
        LoadUsers(_userID)
    End Sub

    Private Sub btnDeleteUser_Click(sender As Object, e As EventArgs) Handles btnDeleteUser.Click
        If _userID = 0 Then Return
        ' The user who is logged in cannot delete their own account.
        If _userID = CurrentUser.UserID Then
            MessageBox.Show("You cannot delete the user you are logged in as.", "Security", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        If MessageBox.Show("Delete user " & txtUserName.Text & "?", "Security", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then Return
        Using cn As New OleDbConnection(DBConStr)
            cn.Open()
            Dim tr = cn.BeginTransaction
            ' The UserRoles and UserDept links are deleted before the Users row, in one
            ' transaction.
            AdminDb.Execute(cn, tr, "DELETE FROM UserRoles WHERE UserID = ?", _userID)
            AdminDb.Execute(cn, tr, "DELETE FROM UserDept WHERE UserID = ?", _userID)
            AdminDb.Execute(cn, tr, "DELETE FROM Users WHERE UserID = ?", _userID)
            tr.Commit()
        End Using
        LogEvent("User Deleted", "User " & txtUserName.Text & " was deleted.")
        LoadUsers(0)
    End Sub

    ''' <summary>The stored form of a password: its MD5 hash, or empty for no password, as the login checks it.</summary>
    Friend Shared Function HashOf(ByVal password As String) As String
        ' An empty password is stored as an empty string, not as a hash.
        If String.IsNullOrEmpty(password) Then Return ""
        Return GetMD5Hash(password)
    End Function

#End Region

#Region "Roles"

    Private Sub LoadRoles(ByVal selectID As Integer)
        _loading = True
        lstRoles.DataSource = AdminDb.Table("SELECT RoleID, RoleName FROM Roles ORDER BY RoleName")
        lstRoles.DisplayMember = "RoleName"
        lstRoles.ValueMember = "RoleID"
        _loading = False
        If selectID > 0 Then lstRoles.SelectedValue = selectID
        If lstRoles.SelectedValue Is Nothing Then NewRole() Else ShowRole(CInt(lstRoles.SelectedValue))
    End Sub

    Private Sub lstRoles_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstRoles.SelectedIndexChanged
        If _loading OrElse lstRoles.SelectedValue Is Nothing OrElse TypeOf lstRoles.SelectedValue Is DataRowView Then Return
        ShowRole(CInt(lstRoles.SelectedValue))
    End Sub

    Private Sub ShowRole(ByVal roleID As Integer)
        _roleID = roleID
        txtRoleName.Text = AdminDb.Scalar("SELECT RoleName FROM Roles WHERE RoleID = ?", roleID) & ""
        ' Key IDs are compared in lower case, so a RoleKeys entry that differs only in case still
        ' checks its right.
        Dim keys = AdminDb.Table("SELECT KeyID FROM RoleKeys WHERE RoleID = ?", roleID).Rows.Cast(Of DataRow).Select(Function(x) (x("KeyID") & "").ToLower).ToList
        SetChecks(clbRoleKeys, "KeyID", Function(v) keys.Contains((v & "").ToLower))
        btnDeleteRole.Enabled = True
    End Sub

    Private Sub NewRole()
        _roleID = 0
        txtRoleName.Text = ""
        SetChecks(clbRoleKeys, "KeyID", Function(v) False)
        btnDeleteRole.Enabled = False
    End Sub

    Private Sub btnNewRole_Click(sender As Object, e As EventArgs) Handles btnNewRole.Click
        lstRoles.ClearSelected()
        NewRole()
        txtRoleName.Focus()
    End Sub

    Private Sub btnSaveRole_Click(sender As Object, e As EventArgs) Handles btnSaveRole.Click
        Dim name = txtRoleName.Text.Trim
        If name = "" Then
            MessageBox.Show("Enter a role name.", "Security", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        Using cn As New OleDbConnection(DBConStr)
            cn.Open()
            Dim tr = cn.BeginTransaction
            If _roleID = 0 Then
                _roleID = AdminDb.Insert(cn, tr, "INSERT INTO Roles (RoleName) VALUES (?)", name)
            Else
                AdminDb.Execute(cn, tr, "UPDATE Roles SET RoleName = ? WHERE RoleID = ?", name, _roleID)
            End If
            ' The role's rights are replaced whole, as the user's roles are in btnSaveUser_Click.
            AdminDb.Execute(cn, tr, "DELETE FROM RoleKeys WHERE RoleID = ?", _roleID)
            For Each key In CheckedValues(clbRoleKeys, "KeyID")
                AdminDb.Execute(cn, tr, "INSERT INTO RoleKeys (RoleID, KeyID) VALUES (?, ?)", _roleID, key)
            Next
            tr.Commit()
        End Using
        LogEvent("Role Saved", "Role " & name & " was saved.")
        Dim id = _roleID
        ' LoadLists rebinds clbUserRoles so a new or renamed role appears in it. Rebinding clears
        ' the checks, so the selected user is shown again to restore them.
        LoadLists()
        LoadRoles(id)
        If _userID > 0 Then ShowUser(_userID)
    End Sub

    Private Sub btnDeleteRole_Click(sender As Object, e As EventArgs) Handles btnDeleteRole.Click
        If _roleID = 0 Then Return
        If MessageBox.Show("Delete role " & txtRoleName.Text & "? Its users lose its rights.", "Security", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then Return
        Using cn As New OleDbConnection(DBConStr)
            cn.Open()
            Dim tr = cn.BeginTransaction
            AdminDb.Execute(cn, tr, "DELETE FROM RoleKeys WHERE RoleID = ?", _roleID)
            ' The role's rights and its user links are removed before the role itself.
            AdminDb.Execute(cn, tr, "DELETE FROM UserRoles WHERE RoleID = ?", _roleID)
            AdminDb.Execute(cn, tr, "DELETE FROM Roles WHERE RoleID = ?", _roleID)
            tr.Commit()
        End Using
        ' The role lists are rebound without the deleted role, and the user is shown again to
        ' restore the checks that rebinding cleared.
        LoadLists()
        LoadRoles(0)
        If _userID > 0 Then ShowUser(_userID)
    End Sub

#End Region

    ''' <summary>
    ''' Reads a flag however it is stored: for example, True, 1, -1 or "yes" give True. Null, 0 and
    ''' anything else give False.
    ''' </summary>
    Private Shared Function Flag(ByVal value As Object) As Boolean
        If value Is Nothing OrElse IsDBNull(value) Then Return False
        Select Case (value & "").ToLower
            Case "true", "1", "-1", "yes" : Return True
        End Select
        Return False
    End Function

    ''' <summary>Checks the items of a data-bound check list whose value passes the test.</summary>
    Private Shared Sub SetChecks(ByVal list As CheckedListBox, ByVal column As String, ByVal test As Func(Of Object, Boolean))
        For i As Integer = 0 To list.Items.Count - 1
            ' Each item is a DataRowView, because every check list is bound to a DataTable; the
            ' test receives that row's column value.
            list.SetItemChecked(i, test(DirectCast(list.Items(i), DataRowView)(column)))
        Next
    End Sub

    Private Shared Function CheckedValues(ByVal list As CheckedListBox, ByVal column As String) As List(Of Object)
        Dim values As New List(Of Object)
        For Each item In list.CheckedItems
            ' The stored column values are returned, not the text shown.
            values.Add(DirectCast(item, DataRowView)(column))
        Next
        Return values
    End Function

End Class
