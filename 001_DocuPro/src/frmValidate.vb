' The validation queue's re-key prompt: the value keyed at indexing (OldValue) and the value keyed
' now (NewValue) differ; the clerk picks the one to keep. Override is set when the new value
' replaces the original.
Public Class frmValidate
    Inherits Form

    Friend WithEvents optOld As New RadioButton
    Friend WithEvents optNew As New RadioButton
    Friend WithEvents btnOK As New Button
    Friend WithEvents btnCancel As New Button

    Public Property OldValue As String = ""
    Public Property NewValue As String = ""

    Public Sub New()
        Text = "Validate"
        StartPosition = FormStartPosition.CenterParent
        FormBorderStyle = FormBorderStyle.FixedDialog
        MinimizeBox = False : MaximizeBox = False : ShowInTaskbar = False
        ClientSize = New Size(380, 130)
        Dim lbl As New Label With {.Text = "The value entered does not match the original. Keep which value?", .AutoSize = False}
        lbl.SetBounds(8, 8, 364, 20)
        optOld.SetBounds(16, 32, 356, 22)
        optNew.SetBounds(16, 58, 356, 22)
        btnOK.SetBounds(216, 96, 75, 25) : btnOK.Text = "OK" : btnOK.DialogResult = DialogResult.OK
        btnCancel.SetBounds(297, 96, 75, 25) : btnCancel.Text = "Cancel" : btnCancel.DialogResult = DialogResult.Cancel
        Controls.AddRange({lbl, optOld, optNew, btnOK, btnCancel})
        AcceptButton = btnOK : CancelButton = btnCancel
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        optOld.Text = "Original: " & OldValue
        optNew.Text = "New: " & NewValue
        optNew.Checked = True
    End Sub

    ''' <summary>The value chosen (the new value until the dialog has been shown).</summary>
    Public ReadOnly Property SelectedValue As String
        Get
            Return If(optOld.Checked, OldValue, NewValue)
        End Get
    End Property

    Public ReadOnly Property Override As Boolean
        Get
            Return SelectedValue <> OldValue
        End Get
    End Property
End Class
