Imports System.Data.OleDb

''' <summary>
''' The user who is logged in: who they are, their department and cash drawer, and their rights,
''' which are the RoleKeys of the roles in UserRoles.
''' </summary>
Public Class cUser
    Public Property UserID As Integer
    Public Property UserName As String = ""
    Public Property FullName As String = ""
    Public Property CurrentDept As String = ""
    Public Property CurrentDeptID As Integer
    Public Property CashDrawerID As Integer
    Public Property RequireReceiptLogin As Boolean
    Public Property TrackPrinting As Boolean

    Public Function HasRights(ByVal key As String) As Boolean
        Dim cmd As New OleDbCommand("SELECT COUNT(*) FROM RoleKeys INNER JOIN UserRoles ON RoleKeys.RoleID = UserRoles.RoleID " & _
                                    "WHERE UserRoles.UserID = ? AND RoleKeys.KeyID = ?", SharedConnection)
        cmd.Parameters.AddWithValue("@UserID", UserID)
        cmd.Parameters.AddWithValue("@KeyID", key)
        Return Val(cmd.ExecuteScalar() & "") > 0
    End Function

    ''' <summary>
    ''' With the "use_auto_login" option on, logs in the user named as the Windows account is.
    ''' </summary>
    Public Function TryAutoLogin(ByVal showErrors As Boolean) As Boolean
        If GetOption("use_auto_login") <> "yes" Then Return False
        Return Login(Environment.UserName, Nothing, showErrors)
    End Function

    ''' <summary>
    ''' Checks the password as the receipt login does (MD5, or both empty) of an active user; a
    ''' password of Nothing is the auto login, which checks none. On success loads the user and the
    ''' default department.
    ''' </summary>
    Public Function Login(ByVal name As String, ByVal password As String, ByVal showErrors As Boolean) As Boolean
        Dim cmd As New OleDbCommand("SELECT * FROM Users WHERE UserName = ? AND Active = 1", SharedConnection)
        cmd.Parameters.AddWithValue("@UserName", name)
        Dim dr As OleDbDataReader = cmd.ExecuteReader()
        Dim found As Boolean = dr.Read()
        If found AndAlso password IsNot Nothing Then
            Dim stored As String = dr("Password") & ""
            found = GetMD5Hash(password) = stored Or (password = "" And stored = "")
        End If
        If found Then
            UserID = Val(dr("UserID") & "")
            UserName = dr("UserName") & ""
            FullName = dr("FullName") & ""
            TrackPrinting = Not IsDBNull(dr("TrackPrinting")) AndAlso CBool(dr("TrackPrinting"))
            RequireReceiptLogin = Not IsDBNull(dr("RequireReceiptLogin")) AndAlso CBool(dr("RequireReceiptLogin"))
            CashDrawerID = Val(dr("CashDrawerID") & "")
        End If
        dr.Close()

        If Not found Then
            If showErrors Then MessageBox.Show("The user name or password is not correct.", "Login", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        cmd = New OleDbCommand("SELECT Departments.* FROM Departments INNER JOIN UserDept ON UserDept.DeptID = Departments.DeptID " & _
                               "WHERE UserID = ? AND [Default] = 1", SharedConnection)
        cmd.Parameters.AddWithValue("@UserID", UserID)
        dr = cmd.ExecuteReader()
        If dr.Read() Then
            CurrentDept = dr("DeptName") & ""
            CurrentDeptID = Val(dr("DeptID") & "")
        End If
        dr.Close()

        LoggedIn = True
        Return True
    End Function
End Class
