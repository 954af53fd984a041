' Edits the return-to address of a document (name, two address lines, city, state, zip).
Public Class frmReturnTo
    Inherits Form

    ''' <summary>
    ''' The boxes are keyed by their label text. Address reads and writes through these exact keys,
    ''' so they must match the strings in the constructor's loop.
    ''' </summary>
    Private ReadOnly _boxes As New Dictionary(Of String, TextBox)
    Friend WithEvents btnOK As New Button
    Friend WithEvents btnCancel As New Button

    Public Sub New()
        Text = "Return To"
        StartPosition = FormStartPosition.CenterParent
        FormBorderStyle = FormBorderStyle.FixedDialog
        MinimizeBox = False : MaximizeBox = False : ShowInTaskbar = False
        ClientSize = New Size(340, 200)
        Dim y As Integer = 8
        ' Each field goes 26 pixels below the last, starting at 8, so Zip's box is at 8 + 5 × 26 =
        ' 138, above the buttons at 166.
        For Each f In {"Name", "Address 1", "Address 2", "City", "State", "Zip"}
            Dim lbl As New Label With {.Text = f & ":"}
            lbl.SetBounds(8, y + 3, 70, 18)
            ' The name is "txt" plus the label without spaces; for example, "Address 1" becomes
            ' "txtAddress1".
            Dim tb As New TextBox With {.Name = "txt" & f.Replace(" ", "")}
            tb.SetBounds(80, y, 250, 20)
            Controls.Add(lbl) : Controls.Add(tb)
            _boxes(f) = tb
            y += 26
        Next
        ' Setting DialogResult on the buttons closes the dialog without click handlers.
        ' AcceptButton and CancelButton map Enter and Esc to them.
        btnOK.SetBounds(174, 166, 75, 25) : btnOK.Text = "OK" : btnOK.DialogResult = DialogResult.OK
        btnCancel.SetBounds(255, 166, 75, 25) : btnCancel.Text = "Cancel" : btnCancel.DialogResult = DialogResult.Cancel
        Controls.AddRange({btnOK, btnCancel})
        AcceptButton = btnOK : CancelButton = btnCancel
    End Sub

    Friend Property Address As CustomerInfo
        Get
            Dim a As CustomerInfo
            ' Each value is trimmed, so surrounding spaces are never returned.
            a.Name = _boxes("Name").Text.Trim
            a.Address1 = _boxes("Address 1").Text.Trim
            a.Address2 = _boxes("Address 2").Text.Trim
            a.City = _boxes("City").Text.Trim
            a.State = _boxes("State").Text.Trim
            a.Zip = _boxes("Zip").Text.Trim
            Return a
        End Get
        Set(ByVal value As CustomerInfo)
            ' & "" turns a Nothing field into an empty string before it goes into the box.
            _boxes("Name").Text = value.Name & ""
            _boxes("Address 1").Text = value.Address1 & ""
            _boxes("Address 2").Text = value.Address2 & ""
            _boxes("City").Text = value.City & ""
            _boxes("State").Text = value.State & ""
            _boxes("Zip").Text = value.Zip & ""
        End Set
    End Property
End Class
