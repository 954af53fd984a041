<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReceiptDeleteDocs
    Inherits DocuproFormTemplate

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lvDocs = New System.Windows.Forms.ListView()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.linkAll = New System.Windows.Forms.LinkLabel()
        Me.linkNone = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'lvDocs
        '
        Me.lvDocs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvDocs.CheckBoxes = True
        Me.lvDocs.Location = New System.Drawing.Point(15, 46)
        Me.lvDocs.Name = "lvDocs"
        Me.lvDocs.Size = New System.Drawing.Size(308, 219)
        Me.lvDocs.TabIndex = 0
        Me.lvDocs.UseCompatibleStateImageBehavior = False
        Me.lvDocs.View = System.Windows.Forms.View.List
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(252, 307)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(311, 34)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Which documents would you like to delete?"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'linkAll
        '
        Me.linkAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.linkAll.AutoSize = True
        Me.linkAll.Location = New System.Drawing.Point(12, 290)
        Me.linkAll.Name = "linkAll"
        Me.linkAll.Size = New System.Drawing.Size(50, 13)
        Me.linkAll.TabIndex = 3
        Me.linkAll.TabStop = True
        Me.linkAll.Text = "Select all"
        '
        'linkNone
        '
        Me.linkNone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.linkNone.AutoSize = True
        Me.linkNone.Location = New System.Drawing.Point(70, 290)
        Me.linkNone.Name = "linkNone"
        Me.linkNone.Size = New System.Drawing.Size(31, 13)
        Me.linkNone.TabIndex = 4
        Me.linkNone.TabStop = True
        Me.linkNone.Text = "Clear"
        '
        'frmReceiptDeleteDocs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(339, 342)
        Me.Controls.Add(Me.lvDocs)
        Me.Controls.Add(Me.linkNone)
        Me.Controls.Add(Me.linkAll)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnOK)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReceiptDeleteDocs"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Delete Documents"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lvDocs As System.Windows.Forms.ListView
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents linkAll As System.Windows.Forms.LinkLabel
    Friend WithEvents linkNone As System.Windows.Forms.LinkLabel

End Class
