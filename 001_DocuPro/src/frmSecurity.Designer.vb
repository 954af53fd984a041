<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSecurity
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tabs = New System.Windows.Forms.TabControl()
        Me.tabUsers = New System.Windows.Forms.TabPage()
        Me.tabRoles = New System.Windows.Forms.TabPage()
        Me.lstUsers = New System.Windows.Forms.ListBox()
        Me.txtUserName = New System.Windows.Forms.TextBox()
        Me.txtFullName = New System.Windows.Forms.TextBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.txtConfirm = New System.Windows.Forms.TextBox()
        Me.chkActive = New System.Windows.Forms.CheckBox()
        Me.chkRequireReceiptLogin = New System.Windows.Forms.CheckBox()
        Me.chkTrackPrinting = New System.Windows.Forms.CheckBox()
        Me.chkLockDeptFilter = New System.Windows.Forms.CheckBox()
        Me.clbUserRoles = New System.Windows.Forms.CheckedListBox()
        Me.clbUserDepts = New System.Windows.Forms.CheckedListBox()
        Me.cboDefaultDept = New System.Windows.Forms.ComboBox()
        Me.btnNewUser = New System.Windows.Forms.Button()
        Me.btnSaveUser = New System.Windows.Forms.Button()
        Me.btnDeleteUser = New System.Windows.Forms.Button()
        Me.lstRoles = New System.Windows.Forms.ListBox()
        Me.txtRoleName = New System.Windows.Forms.TextBox()
        Me.clbRoleKeys = New System.Windows.Forms.CheckedListBox()
        Me.btnNewRole = New System.Windows.Forms.Button()
        Me.btnSaveRole = New System.Windows.Forms.Button()
        Me.btnDeleteRole = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.tabs.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabs
        '
        Me.tabs.Controls.Add(Me.tabUsers)
        Me.tabs.Controls.Add(Me.tabRoles)
        Me.tabs.Location = New System.Drawing.Point(8, 8)
        Me.tabs.Size = New System.Drawing.Size(664, 440)
        Me.tabs.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Me.tabUsers.Text = "Users"
        Me.tabRoles.Text = "Roles"
        '
        'Users page
        '
        Me.lstUsers.Location = New System.Drawing.Point(8, 8)
        Me.lstUsers.Size = New System.Drawing.Size(180, 360)
        Me.lstUsers.IntegralHeight = False
        Me.btnNewUser.Text = "&New"
        Me.btnNewUser.Location = New System.Drawing.Point(8, 376)
        Me.btnNewUser.Size = New System.Drawing.Size(86, 26)
        Me.btnDeleteUser.Text = "&Delete"
        Me.btnDeleteUser.Location = New System.Drawing.Point(102, 376)
        Me.btnDeleteUser.Size = New System.Drawing.Size(86, 26)
        AddLabeled(Me.tabUsers, "User name:", Me.txtUserName, 8)
        AddLabeled(Me.tabUsers, "Full name:", Me.txtFullName, 36)
        AddLabeled(Me.tabUsers, "Password:", Me.txtPassword, 64)
        AddLabeled(Me.tabUsers, "Confirm:", Me.txtConfirm, 92)
        Me.txtPassword.UseSystemPasswordChar = True
        Me.txtConfirm.UseSystemPasswordChar = True
        Me.chkActive.Text = "Active"
        Me.chkActive.Location = New System.Drawing.Point(290, 120)
        Me.chkActive.AutoSize = True
        Me.chkRequireReceiptLogin.Text = "Require receipt login"
        Me.chkRequireReceiptLogin.Location = New System.Drawing.Point(370, 120)
        Me.chkRequireReceiptLogin.AutoSize = True
        Me.chkTrackPrinting.Text = "Track printing"
        Me.chkTrackPrinting.Location = New System.Drawing.Point(290, 144)
        Me.chkTrackPrinting.AutoSize = True
        Me.chkLockDeptFilter.Text = "Lock department filter"
        Me.chkLockDeptFilter.Location = New System.Drawing.Point(420, 144)
        Me.chkLockDeptFilter.AutoSize = True
        Dim lblRoles As New Label With {.Text = "Roles:", .Location = New System.Drawing.Point(200, 172), .AutoSize = True}
        Me.clbUserRoles.Location = New System.Drawing.Point(200, 190)
        Me.clbUserRoles.Size = New System.Drawing.Size(210, 180)
        Me.clbUserRoles.CheckOnClick = True
        Me.clbUserRoles.IntegralHeight = False
        Dim lblDepts As New Label With {.Text = "Departments:", .Location = New System.Drawing.Point(420, 172), .AutoSize = True}
        Me.clbUserDepts.Location = New System.Drawing.Point(420, 190)
        Me.clbUserDepts.Size = New System.Drawing.Size(224, 150)
        Me.clbUserDepts.CheckOnClick = True
        Me.clbUserDepts.IntegralHeight = False
        Dim lblDefault As New Label With {.Text = "Default:", .Location = New System.Drawing.Point(420, 351), .AutoSize = True}
        Me.cboDefaultDept.Location = New System.Drawing.Point(480, 348)
        Me.cboDefaultDept.Size = New System.Drawing.Size(164, 21)
        Me.cboDefaultDept.DropDownStyle = ComboBoxStyle.DropDownList
        Me.btnSaveUser.Text = "&Save User"
        Me.btnSaveUser.Location = New System.Drawing.Point(544, 376)
        Me.btnSaveUser.Size = New System.Drawing.Size(100, 26)
        Me.tabUsers.Controls.AddRange(New Control() {Me.lstUsers, Me.btnNewUser, Me.btnDeleteUser, Me.chkActive, Me.chkRequireReceiptLogin,
            Me.chkTrackPrinting, Me.chkLockDeptFilter, lblRoles, Me.clbUserRoles, lblDepts, Me.clbUserDepts, lblDefault, Me.cboDefaultDept, Me.btnSaveUser})
        '
        'Roles page
        '
        Me.lstRoles.Location = New System.Drawing.Point(8, 8)
        Me.lstRoles.Size = New System.Drawing.Size(180, 360)
        Me.lstRoles.IntegralHeight = False
        Me.btnNewRole.Text = "Ne&w"
        Me.btnNewRole.Location = New System.Drawing.Point(8, 376)
        Me.btnNewRole.Size = New System.Drawing.Size(86, 26)
        Me.btnDeleteRole.Text = "De&lete"
        Me.btnDeleteRole.Location = New System.Drawing.Point(102, 376)
        Me.btnDeleteRole.Size = New System.Drawing.Size(86, 26)
        AddLabeled(Me.tabRoles, "Role name:", Me.txtRoleName, 8)
        Dim lblKeys As New Label With {.Text = "Rights:", .Location = New System.Drawing.Point(200, 38), .AutoSize = True}
        Me.clbRoleKeys.Location = New System.Drawing.Point(200, 56)
        Me.clbRoleKeys.Size = New System.Drawing.Size(444, 312)
        Me.clbRoleKeys.CheckOnClick = True
        Me.clbRoleKeys.IntegralHeight = False
        Me.btnSaveRole.Text = "S&ave Role"
        Me.btnSaveRole.Location = New System.Drawing.Point(544, 376)
        Me.btnSaveRole.Size = New System.Drawing.Size(100, 26)
        Me.tabRoles.Controls.AddRange(New Control() {Me.lstRoles, Me.btnNewRole, Me.btnDeleteRole, lblKeys, Me.clbRoleKeys, Me.btnSaveRole})
        '
        'btnClose
        '
        Me.btnClose.Text = "Close"
        Me.btnClose.DialogResult = DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(586, 456)
        Me.btnClose.Size = New System.Drawing.Size(86, 26)
        Me.btnClose.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        '
        'frmSecurity
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(680, 490)
        Me.Controls.Add(Me.tabs)
        Me.Controls.Add(Me.btnClose)
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Name = "frmSecurity"
        Me.Text = "Security"
        Me.tabs.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Private Shared Sub AddLabeled(ByVal page As Control, ByVal caption As String, ByVal box As TextBox, ByVal top As Integer)
        page.Controls.Add(New Label With {.Text = caption, .Location = New System.Drawing.Point(200, top + 3), .AutoSize = True})
        box.Location = New System.Drawing.Point(290, top)
        box.Size = New System.Drawing.Size(354, 20)
        page.Controls.Add(box)
    End Sub

    Friend WithEvents tabs As System.Windows.Forms.TabControl
    Friend WithEvents tabUsers As System.Windows.Forms.TabPage
    Friend WithEvents tabRoles As System.Windows.Forms.TabPage
    Friend WithEvents lstUsers As System.Windows.Forms.ListBox
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents txtFullName As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtConfirm As System.Windows.Forms.TextBox
    Friend WithEvents chkActive As System.Windows.Forms.CheckBox
    Friend WithEvents chkRequireReceiptLogin As System.Windows.Forms.CheckBox
    Friend WithEvents chkTrackPrinting As System.Windows.Forms.CheckBox
    Friend WithEvents chkLockDeptFilter As System.Windows.Forms.CheckBox
    Friend WithEvents clbUserRoles As System.Windows.Forms.CheckedListBox
    Friend WithEvents clbUserDepts As System.Windows.Forms.CheckedListBox
    Friend WithEvents cboDefaultDept As System.Windows.Forms.ComboBox
    Friend WithEvents btnNewUser As System.Windows.Forms.Button
    Friend WithEvents btnSaveUser As System.Windows.Forms.Button
    Friend WithEvents btnDeleteUser As System.Windows.Forms.Button
    Friend WithEvents lstRoles As System.Windows.Forms.ListBox
    Friend WithEvents txtRoleName As System.Windows.Forms.TextBox
    Friend WithEvents clbRoleKeys As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnNewRole As System.Windows.Forms.Button
    Friend WithEvents btnSaveRole As System.Windows.Forms.Button
    Friend WithEvents btnDeleteRole As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
