' Stops the title form from closing with unsaved edits by asking whether to save, discard or stay,
' and closes only after a successful save or an explicit discard.
Partial Public Class TitleForm
    Inherits DocuproFormTemplate

#Region "Event Handlers"

    Private Sub TitleForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If _isDirty Then
            Dim result As DialogResult = MessageBox.Show("Do you want to save the changes you made to this title?", "Save changes?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Select Case result
                Case Windows.Forms.DialogResult.Yes
                    ' If SaveTitle reports failure, the close is cancelled so the unsaved edits
                    ' stay open.
                    If Not SaveTitle() Then
                        e.Cancel = True
                    End If
                ' No sets nothing, so the form closes and the changes are discarded.
                Case Windows.Forms.DialogResult.No
                Case Windows.Forms.DialogResult.Cancel
                    e.Cancel = True
            End Select
        End If
    End Sub

#End Region

End Class
