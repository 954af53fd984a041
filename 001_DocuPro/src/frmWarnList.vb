' Lists the warnings a check has gathered (document validation, collateral, setup, e-mail, ...).
' OK accepts them and goes on; a warning added as an error can't be accepted, so OK is then
' disabled and only Cancel closes the list.
Public Class frmWarnList
    Inherits Form

    Friend WithEvents lvwWarnings As New ListView
    Friend WithEvents btnOK As New Button
    Friend WithEvents btnCancel As New Button
    Private _hasErrors As Boolean

    Public Sub New()
        Text = "Warnings"
        StartPosition = FormStartPosition.CenterParent
        FormBorderStyle = FormBorderStyle.FixedDialog
        MinimizeBox = False : MaximizeBox = False : ShowInTaskbar = False
        ClientSize = New Size(440, 230)
        lvwWarnings.SetBounds(8, 8, 424, 180)
        lvwWarnings.View = View.Details
        lvwWarnings.HeaderStyle = ColumnHeaderStyle.None
        lvwWarnings.FullRowSelect = True
        lvwWarnings.Columns.Add("Warning", 400)
        btnOK.SetBounds(276, 196, 75, 25) : btnOK.Text = "OK" : btnOK.DialogResult = DialogResult.OK
        btnCancel.SetBounds(357, 196, 75, 25) : btnCancel.Text = "Cancel" : btnCancel.DialogResult = DialogResult.Cancel
        Controls.AddRange({lvwWarnings, btnOK, btnCancel})
        AcceptButton = btnOK : CancelButton = btnCancel
    End Sub

    ''' <summary>Adds a warning; isError makes it one that can't be accepted. id is the caller's item, -1 for none.</summary>
    Public Sub AddWarning(ByVal text As String, ByVal isError As Boolean, ByVal id As Integer)
        Dim li As ListViewItem = lvwWarnings.Items.Add(If(isError, "Error: ", "") & text)
        li.Tag = id
        If isError Then
            li.ForeColor = Color.Red
            _hasErrors = True
            btnOK.Enabled = False
            AcceptButton = btnCancel
        End If
    End Sub

    Public ReadOnly Property WarningCount As Integer
        Get
            Return lvwWarnings.Items.Count
        End Get
    End Property
End Class
