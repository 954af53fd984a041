<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCustomerDetails
    Inherits DocuproFormTemplate

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblCodeName = New System.Windows.Forms.Label()
        Me.txtCodeName = New System.Windows.Forms.TextBox()
        Me.lblAddress1 = New System.Windows.Forms.Label()
        Me.txtAddress1 = New System.Windows.Forms.TextBox()
        Me.lblAddress2 = New System.Windows.Forms.Label()
        Me.txtAddress2 = New System.Windows.Forms.TextBox()
        Me.lblCity = New System.Windows.Forms.Label()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.lblState = New System.Windows.Forms.Label()
        Me.txtState = New System.Windows.Forms.TextBox()
        Me.lblZip = New System.Windows.Forms.Label()
        Me.txtZip = New System.Windows.Forms.TextBox()
        Me.lblEMail = New System.Windows.Forms.Label()
        Me.txtEMail = New System.Windows.Forms.TextBox()
        Me.lblLimit = New System.Windows.Forms.Label()
        Me.txtLimit = New System.Windows.Forms.TextBox()
        Me.chkActive = New System.Windows.Forms.CheckBox()
        Me.chkDebit = New System.Windows.Forms.CheckBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(12, 15)
        Me.lblName.Name = "lblName"
        Me.lblName.Text = "Name:"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(100, 12)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(260, 20)
        Me.txtName.TabIndex = 0
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.txtName)
        '
        'lblCodeName
        '
        Me.lblCodeName.AutoSize = True
        Me.lblCodeName.Location = New System.Drawing.Point(12, 42)
        Me.lblCodeName.Name = "lblCodeName"
        Me.lblCodeName.Text = "Code:"
        '
        'txtCodeName
        '
        Me.txtCodeName.Location = New System.Drawing.Point(100, 39)
        Me.txtCodeName.Name = "txtCodeName"
        Me.txtCodeName.Size = New System.Drawing.Size(260, 20)
        Me.txtCodeName.TabIndex = 1
        Me.Controls.Add(Me.lblCodeName)
        Me.Controls.Add(Me.txtCodeName)
        '
        'lblAddress1
        '
        Me.lblAddress1.AutoSize = True
        Me.lblAddress1.Location = New System.Drawing.Point(12, 69)
        Me.lblAddress1.Name = "lblAddress1"
        Me.lblAddress1.Text = "Address:"
        '
        'txtAddress1
        '
        Me.txtAddress1.Location = New System.Drawing.Point(100, 66)
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(260, 20)
        Me.txtAddress1.TabIndex = 2
        Me.Controls.Add(Me.lblAddress1)
        Me.Controls.Add(Me.txtAddress1)
        '
        'lblAddress2
        '
        Me.lblAddress2.AutoSize = True
        Me.lblAddress2.Location = New System.Drawing.Point(12, 96)
        Me.lblAddress2.Name = "lblAddress2"
        Me.lblAddress2.Text = "Address 2:"
        '
        'txtAddress2
        '
        Me.txtAddress2.Location = New System.Drawing.Point(100, 93)
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(260, 20)
        Me.txtAddress2.TabIndex = 3
        Me.Controls.Add(Me.lblAddress2)
        Me.Controls.Add(Me.txtAddress2)
        '
        'lblCity
        '
        Me.lblCity.AutoSize = True
        Me.lblCity.Location = New System.Drawing.Point(12, 123)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.Text = "City:"
        '
        'txtCity
        '
        Me.txtCity.Location = New System.Drawing.Point(100, 120)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(260, 20)
        Me.txtCity.TabIndex = 4
        Me.Controls.Add(Me.lblCity)
        Me.Controls.Add(Me.txtCity)
        '
        'lblState
        '
        Me.lblState.AutoSize = True
        Me.lblState.Location = New System.Drawing.Point(12, 150)
        Me.lblState.Name = "lblState"
        Me.lblState.Text = "State:"
        '
        'txtState
        '
        Me.txtState.Location = New System.Drawing.Point(100, 147)
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(260, 20)
        Me.txtState.TabIndex = 5
        Me.Controls.Add(Me.lblState)
        Me.Controls.Add(Me.txtState)
        '
        'lblZip
        '
        Me.lblZip.AutoSize = True
        Me.lblZip.Location = New System.Drawing.Point(12, 177)
        Me.lblZip.Name = "lblZip"
        Me.lblZip.Text = "Zip:"
        '
        'txtZip
        '
        Me.txtZip.Location = New System.Drawing.Point(100, 174)
        Me.txtZip.Name = "txtZip"
        Me.txtZip.Size = New System.Drawing.Size(260, 20)
        Me.txtZip.TabIndex = 6
        Me.Controls.Add(Me.lblZip)
        Me.Controls.Add(Me.txtZip)
        '
        'lblEMail
        '
        Me.lblEMail.AutoSize = True
        Me.lblEMail.Location = New System.Drawing.Point(12, 204)
        Me.lblEMail.Name = "lblEMail"
        Me.lblEMail.Text = "E-mail:"
        '
        'txtEMail
        '
        Me.txtEMail.Location = New System.Drawing.Point(100, 201)
        Me.txtEMail.Name = "txtEMail"
        Me.txtEMail.Size = New System.Drawing.Size(260, 20)
        Me.txtEMail.TabIndex = 7
        Me.Controls.Add(Me.lblEMail)
        Me.Controls.Add(Me.txtEMail)
        '
        'lblLimit
        '
        Me.lblLimit.AutoSize = True
        Me.lblLimit.Location = New System.Drawing.Point(12, 231)
        Me.lblLimit.Name = "lblLimit"
        Me.lblLimit.Text = "Credit limit:"
        '
        'txtLimit
        '
        Me.txtLimit.Location = New System.Drawing.Point(100, 228)
        Me.txtLimit.Name = "txtLimit"
        Me.txtLimit.Size = New System.Drawing.Size(260, 20)
        Me.txtLimit.TabIndex = 8
        Me.Controls.Add(Me.lblLimit)
        Me.Controls.Add(Me.txtLimit)
        '
        'chkActive
        '
        Me.chkActive.AutoSize = True
        Me.chkActive.Location = New System.Drawing.Point(100, 255)
        Me.chkActive.Name = "chkActive"
        Me.chkActive.TabIndex = 9
        Me.chkActive.Text = "Active"
        Me.Controls.Add(Me.chkActive)
        '
        'chkDebit
        '
        Me.chkDebit.AutoSize = True
        Me.chkDebit.Location = New System.Drawing.Point(100, 282)
        Me.chkDebit.Name = "chkDebit"
        Me.chkDebit.TabIndex = 10
        Me.chkDebit.Text = "Debit account"
        Me.Controls.Add(Me.chkDebit)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(204, 317)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 25)
        Me.btnOK.TabIndex = 11
        Me.btnOK.Text = "OK"
        Me.Controls.Add(Me.btnOK)
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(285, 317)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 25)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.Text = "Cancel"
        Me.Controls.Add(Me.btnCancel)
        '
        'frmCustomerDetails
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(375, 354)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCustomerDetails"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Customer"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblCodeName As System.Windows.Forms.Label
    Friend WithEvents txtCodeName As System.Windows.Forms.TextBox
    Friend WithEvents lblAddress1 As System.Windows.Forms.Label
    Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents lblAddress2 As System.Windows.Forms.Label
    Friend WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents lblCity As System.Windows.Forms.Label
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents lblState As System.Windows.Forms.Label
    Friend WithEvents txtState As System.Windows.Forms.TextBox
    Friend WithEvents lblZip As System.Windows.Forms.Label
    Friend WithEvents txtZip As System.Windows.Forms.TextBox
    Friend WithEvents lblEMail As System.Windows.Forms.Label
    Friend WithEvents txtEMail As System.Windows.Forms.TextBox
    Friend WithEvents lblLimit As System.Windows.Forms.Label
    Friend WithEvents txtLimit As System.Windows.Forms.TextBox
    Friend WithEvents chkActive As System.Windows.Forms.CheckBox
    Friend WithEvents chkDebit As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
