' Moves data between the form's page controls and the current _title record: Load methods copy
' record fields into the controls, and Set methods copy them back. The record methods and the
' inspection handler return early when _title is Nothing. SetComboValue matches combo text against
' list items by prefix, and GetComboValue reads a combo's value back out. Make, body and color
' combos drop text that matches no item, while the model, seller and return-to combos keep free
' text.
Imports CSA.Titles
Imports CSA.Titles.Domain
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Partial Public Class TitleForm
    Inherits DocuproFormTemplate

#Region " Title Page 1 "

#Region " Watercraft Alpha "

    ''' <summary>
    ''' EditValue "A" highlights button 0 and greys button 1; any other value, including empty,
    ''' highlights button 1 instead.
    ''' </summary>
    Private Sub SetWatercraftAlphaActive()
        Dim activeButton, inactiveButton As EditorButton
        If WatercraftAlphaButtonEdit.EditValue = "A" Then
            activeButton = WatercraftAlphaButtonEdit.Properties.Buttons(0)
            inactiveButton = WatercraftAlphaButtonEdit.Properties.Buttons(1)
        Else
            activeButton = WatercraftAlphaButtonEdit.Properties.Buttons(1)
            inactiveButton = WatercraftAlphaButtonEdit.Properties.Buttons(0)
        End If
        activeButton.Appearance.BackColor = Color.LightSkyBlue
        inactiveButton.Appearance.BackColor = Color.WhiteSmoke
    End Sub


#End Region

#End Region

#Region " Title Page 2 "

#Region " Inspection "

    Private Sub VinInspectionCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles VinInspectionCheckBox.CheckedChanged
        If _title Is Nothing Then Return
        If VinInspectionCheckBox.Checked Then
            ' Checking sets both the "[vin]" inspection type and VinInspect; unchecking clears
            ' both, so the two fields change together.
            _title.InspectionType = "[vin]"
            _title.VinInspect = True
        Else
            _title.InspectionType = ""
            _title.VinInspect = False
        End If
    End Sub

#End Region

    Private Sub LoadReturnTo()
        If _title Is Nothing Then Return

        SetComboValue(ReturnToComboBox, _title.LongReturn)
        ReturnToAddress1TextBox.Text = _title.ReturnToAddress1
        ReturnToAddress2TextBox.Text = _title.ReturnToAddress2
        ReturnToAddress3TextBox.Text = _title.ReturnToAddress3
        ReturnToZipCodeTextBox.Text = _title.ReturnToZip
        ReturnToCityTextBox.Text = _title.ReturnToCity
        ReturnToStateTextBox.Text = _title.ReturnToState
        ReturnToPhoneNumberTextBox.Text = _title.ReturnToPhone
        ' ReturnedByMail and ReturnedInPerson are nullable, and an unset value shows as unchecked.
        ReturnToMailedRadioButton.Checked = If(_title.ReturnedByMail.HasValue, _title.ReturnedByMail, False)
        ReturnToInPersonRadioButton.Checked = If(_title.ReturnedInPerson.HasValue, _title.ReturnedInPerson, False)
        ReturnedDatePicker.Date = _title.ReturnDate

    End Sub
    Private Sub LoadSeller()
        If _title Is Nothing Then Return

        ' A stored name selects the first list item starting with it, or stays as free text when
        ' none matches.
        SetComboValue(SellerComboBox, _title.SellerName)
        Seller2TextBox.Text = _title.SellerName2
        SellerAddress1TextBox.Text = _title.SellerAddress1
        SellerAddress2TextBox.Text = _title.SellerAddress2
        SellerCityTextBox.Text = _title.SellerCity
        SellerStateTextBox.Text = _title.SellerState
        SellerZipCodeTextBox.Text = _title.SellerZip

    End Sub

    Private Sub SetReturnTo()
        If _title Is Nothing Then Return

        _title.LongReturn = ReturnToComboBox.Text
        _title.ReturnToAddress1 = ReturnToAddress1TextBox.Text
        _title.ReturnToAddress2 = ReturnToAddress2TextBox.Text
        _title.ReturnToAddress3 = ReturnToAddress3TextBox.Text
        _title.ReturnToZip = ReturnToZipCodeTextBox.Text
        _title.ReturnToCity = ReturnToCityTextBox.Text
        _title.ReturnToState = ReturnToStateTextBox.Text
        _title.ReturnToPhone = ReturnToPhoneNumberTextBox.Text
        ' An unchecked option is saved as an explicit False, even when it was unset on load.
        _title.ReturnedByMail = ReturnToMailedRadioButton.Checked
        _title.ReturnedInPerson = ReturnToInPersonRadioButton.Checked
        _title.ReturnDate = ReturnedDatePicker.Date
    End Sub
    Private Sub SetSeller()
        If _title Is Nothing Then Return

        _title.LongSeller = SellerComboBox.Text
        _title.SellerName2 = Seller2TextBox.Text
        _title.SellerAddress1 = SellerAddress1TextBox.Text
        _title.SellerAddress2 = SellerAddress2TextBox.Text
        _title.SellerCity = SellerCityTextBox.Text
        _title.SellerState = SellerStateTextBox.Text
        _title.SellerZip = SellerZipCodeTextBox.Text

    End Sub

#End Region

#Region " Title Page 3 "

#Region " Basic Info "

#Region " To Title " 'Combos

    Private Sub SetTitleFields()
        If _title Is Nothing Then Return

        _title.PurchaseDate = PurchaseDatePicker.Date
        _title.IssueDate = IssueDatePicker.Date
        ' The limits are 6 characters for make and body and 5 for color and model. They only cut
        ' free text, because a selected item returns its SelectedValue untouched.
        _title.Make1 = GetComboValue(MakeCombo,6)
        _title.Make2 = GetComboValue(SecondaryMakeCombo,6)
        _title.Body = GetComboValue(BodyTypeCombo,6)
        _title.Color1 = GetComboValue(PrimaryColorCombo,5)
        _title.Color2 = GetComboValue(SecondaryColorCombo,5)
        _title.Model = GetComboValue(ModelCombo,5)
    End Sub
    Private Sub LoadTitleFields()
        If _title Is Nothing Then Return
        ' _textChanging stays True while the controls are filled from the record and is cleared
        ' once every control is set.
        _textChanging = True
        PurchaseDatePicker.Date = _title.PurchaseDate
        IssueDatePicker.Date = _title.IssueDate
        SetComboValue(MakeCombo,_title.Make1)
        SetComboValue(SecondaryMakeCombo, _title.Make2)
        SetComboValue(BodyTypeCombo, _title.Body)
        SetComboValue(PrimaryColorCombo, _title.Color1)
        SetComboValue(SecondaryColorCombo, _title.Color2)
        SetComboValue(ModelCombo, _title.Model)
        _textChanging = False
    End Sub

    Private Function GetComboValue(ByRef currentCombo As ComboBox,
                                   ByVal maxLength As Integer) As String
        If currentCombo.SelectedIndex >= 0 Then Return currentCombo.SelectedValue
        ' These five combos must hold a list item. Their text is matched again with keepToList, so
        ' unmatched text is cleared and no item is selected. ModelCombo is not in the list and
        ' falls through to truncation.
        If currentCombo.Name = "MakeCombo" Or
           currentCombo.Name = "SecondaryMakeCombo" Or
           currentCombo.Name = "BodyTypeCombo" Or
           currentCombo.Name = "PrimaryColorCombo" Or
           currentCombo.Name = "SecondaryColorCombo" Then
            SetComboValue(currentCombo, currentCombo.Text, True)
            Return currentCombo.SelectedValue
        End If

        ' Free text keeps its first maxLength characters; for example, "Corvette" with maxLength 5
        ' returns "Corve".
        If currentCombo.Text.Length > maxLength Then
            Return currentCombo.Text.Substring(0, maxLength)
        End If
        Return currentCombo.Text
    End Function

    Private Sub SetComboValue(ByRef currentCombo As ComboBox,
                              ByVal value As String, Optional ByVal keepToList As Boolean = False,
                              Optional ByVal forceExactValue As Boolean = False)

        ' Appending an empty string makes Nothing behave like an empty value, so both cases clear
        ' the selection and the text.
        If value & "" = "" Then
            currentCombo.SelectedIndex = -1
            currentCombo.Text = ""
        Else
            ' FindString picks the first item that starts with value. For example, "FO" with an
            ' item "FORD" selects FORD and shows "FORD".
            currentCombo.SelectedIndex = currentCombo.FindString(value)
            If currentCombo.SelectedIndex = -1 Then
                ' When no item matches, list-bound callers get an empty box and the others keep
                ' the typed text.
                currentCombo.Text = If(keepToList, "", value)
            Else
                ' With forceExactValue a prefix-only match is undone, so "FO" returns as
                ' unselected text. Trimming keeps any match that differs only by surrounding
                ' spaces.
                If currentCombo.Text.Trim <> value.Trim And forceExactValue Then
                    currentCombo.SelectedIndex = - 1
                    currentCombo.Text = value
                End If
            End If
        End If
    End Sub 'SetComboValue

    Private Sub ListCombos_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ModelCombo.Leave, SecondaryColorCombo.Leave, PrimaryColorCombo.Leave, BodyTypeCombo.Leave, SecondaryMakeCombo.Leave, MakeCombo.Leave
        ' Make, body and color text snaps to a list item or is cleared. ModelCombo passes
        ' keepToList False, so an unmatched model stays as typed.
        SetComboValue(sender, CType(sender, ComboBox).Text, sender IsNot ModelCombo)
    End Sub
    Private Sub Combos_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles SellerComboBox.Leave, ReturnToComboBox.Leave
        ' Here a prefix match selects an item; otherwise the typed text is kept.
        SetComboValue(sender, CType(sender, ComboBox).Text)
    End Sub

#End Region
#End Region
#End Region
End Class
