' Event handlers for the title form's controls keep the bound title object `_title` and the
' on-screen controls in step. The new/used toggle flips the title between new and used and sets
' its prior title number and state to match. A five-character zip fills a blank city and state.
' The watercraft combos are rebuilt from fixed code lists and can reselect the title's stored
' values. Other handlers set the VIN field's read-only rule, check lien line lengths, print or
' preview the application and delete liens. Most handlers read `_title` without checking it, so
' they assume a title is loaded.
Imports Atalasoft.dotImage
Imports ActiveReports.Export.Pdf
Imports CSA.Titles
Imports CSA.Titles.Domain
Imports CSA.Titles.Data
Imports DevExpress.XtraEditors.Controls
Imports System.ComponentModel
Imports DevExpress.XtraReports.Parameters
Imports CSA.Titles.Extensions

Partial Public Class TitleForm
    Inherits DocuproFormTemplate

#Region "New Used Transfer Toggle"

    ''' <summary>
    ''' A click only flips the title's newness. The button colours are set separately by the
    ''' `EditValueChanged` handler.
    ''' </summary>
    Private Sub NewUsedToggle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewUsedToggle.Click
        ToggleNewness()
    End Sub

    ''' <summary>
    ''' Paints the button at index 0 blue when the title is new, and the button at index 1 blue
    ''' otherwise. The other button is painted grey. With no title loaded, the colours are left
    ''' unchanged.
    ''' </summary>
    Private Sub NewUsedToggle_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewUsedToggle.EditValueChanged
        If _title Is Nothing Then Return

        Dim newButton As EditorButton
        Dim usedButton As EditorButton

        If _title.IsNew = True Then
            newButton = NewUsedToggle.Properties.Buttons(0)
            usedButton = NewUsedToggle.Properties.Buttons(1)
        Else
            newButton = NewUsedToggle.Properties.Buttons(1)
            usedButton = NewUsedToggle.Properties.Buttons(0)
        End If

        newButton.Appearance.BackColor = Color.LightSkyBlue
        usedButton.Appearance.BackColor = Color.WhiteSmoke
    End Sub

    ''' <summary>
    ''' Space, Enter and both arrow keys each flip the title once. Marking the key handled keeps the
    ''' editor from also acting on it.
    ''' </summary>
    Private Sub NewUsedToggle_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles NewUsedToggle.KeyDown
        Select Case e.KeyCode
            Case Keys.Space, Keys.Enter, Keys.Right, Keys.Left
                ToggleNewness()
                e.Handled = True
            Case Else
                Exit Select
        End Select
    End Sub

    ''' <summary>
    ''' A new title gets the prior title number "MSO" and a blank state. A used title gets a blank
    ''' prior title number and its state from the `UsedTitlePriorState` option. Any other value
    ''' changes nothing. `_title` must not be Nothing; `ToggleNewness` checks this before calling.
    ''' </summary>
    Private Sub SetNewness(ByVal newness As NewUsedTypes)
        Select Case newness
            Case NewUsedTypes.New
                _title.IsNew = True
                _title.PriorTitleNumber = "MSO"
                _title.State = ""
            Case NewUsedTypes.Used
                _title.IsUsed = True
                _title.PriorTitleNumber = ""
                _title.State = GetOption(Options.Keys.UsedTitlePriorState)
        End Select
    End Sub

    ''' <summary>
    ''' A title whose `IsNew` is True becomes used; any other title, including one not yet marked
    ''' either way, becomes new.
    ''' </summary>
    Private Sub ToggleNewness()
        If _title Is Nothing Then Return

        If _title.IsNew = True Then
            SetNewness(NewUsedTypes.Used)
        Else
            SetNewness(NewUsedTypes.New)
        End If
    End Sub

#End Region

#Region "Watercraft Combo Boxes"

    ''' <summary>
    ''' Brand fields are copied only when the selected item's `AlphaNameCombo` is not blank. Picking
    ''' a blank entry leaves the previous brand code, name and alpha on the title.
    ''' </summary>
    Private Sub BrandCodeCombo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles BrandCodeCombo.SelectedIndexChanged
        Dim selectedBrand = CType(BrandCodeCombo.SelectedItem, TitleBrand)
        If selectedBrand IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(selectedBrand.AlphaNameCombo) Then
            _title.BrandCode = selectedBrand.Code
            _title.Branded = selectedBrand.Name
            _title.BrandAlpha = selectedBrand.Alpha
        End If
    End Sub
#End Region

#Region "Document and Receipt Links"

    ''' <summary>
    ''' Opens the receipt only for an ID that has a value and is above zero. A missing, zero or
    ''' negative ID does nothing.
    ''' </summary>
    Private Sub ViewReceiptLink_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles ViewReceiptLink.LinkClicked
        Dim receiptID = _title.ReceiptID
        If receiptID.HasValue AndAlso receiptID.Value > 0 Then
            OpenReceipt(receiptID)
        End If
    End Sub


    ''' <summary>
    ''' Same guard as the receipt link: the document opens only for an ID that has a value and is
    ''' above zero.
    ''' </summary>
    Private Sub ViewDocumentLink_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles ViewDocumentLink.LinkClicked
        Dim docID = _title.DocID
        If docID.HasValue AndAlso docID.Value > 0 Then
            OpenDocument(docID.Value, DocOpenSource.Grid, Nothing)
        End If
    End Sub

#End Region

#Region "Status Label"
    ''' <summary>
    ''' Only the exact, case-sensitive status "Active" turns the label green; any other non-blank
    ''' status turns it pink. A blank status, or no title, leaves the previous colour.
    ''' </summary>
    Private Sub StatusLabel_BindingContextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles StatusLabel.BindingContextChanged
        If _title IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(_title.Status) Then
            If _title.Status = "Active" Then
                StatusLabel.BackColor = Color.PaleGreen
            Else
                StatusLabel.BackColor = Color.Pink
            End If
        End If
    End Sub

#End Region

#Region "Zip Code Change Lookups"
    ''' <summary>
    ''' Looks up the city and state only when the zip is exactly five characters and both city and
    ''' state are still blank, so typed entries are never overwritten. A looked-up city is cut to 20
    ''' characters; for example, a 25-character name keeps its first 20. The caret is then put back
    ''' at the end of the zip.
    ''' </summary>
    Private Sub SellerZipText_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SellerZipCodeTextBox.TextChanged
        Dim zip = SellerZipCodeTextBox.Text
        If zip.Length <> 5 OrElse Not String.IsNullOrWhiteSpace(SellerCityTextBox.Text) OrElse Not String.IsNullOrWhiteSpace(SellerStateTextBox.Text) Then Return

        Dim zipLocation = GetCityStateFromZip(zip)
        If Not String.IsNullOrWhiteSpace(zipLocation.City) Then
            SellerCityTextBox.Text = zipLocation.City.Substring(0, If(zipLocation.City.Length > 20, 20, zipLocation.City.Length))
            SellerStateTextBox.Text = zipLocation.State
            SellerZipCodeTextBox.SelectionStart = zip.Length
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the seller zip lookup, but the city is cut to 30 characters.
    ''' </summary>
    Private Sub ReturnToZipText_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ReturnToZipCodeTextBox.TextChanged
        Dim zip As String = ReturnToZipCodeTextBox.Text
        If zip.Length <> 5 OrElse Not String.IsNullOrWhiteSpace(ReturnToCityTextBox.Text) OrElse Not String.IsNullOrWhiteSpace(ReturnToStateTextBox.Text) Then Return

        Dim zipLocation As CityState = GetCityStateFromZip(zip)
        If Not String.IsNullOrWhiteSpace(zipLocation.City) Then
            ReturnToCityTextBox.Text = CStr(zipLocation.City.Substring(0, If(zipLocation.City.Length > 30, 30, zipLocation.City.Length)))
            ReturnToStateTextBox.Text = CStr(zipLocation.State)
            ReturnToZipCodeTextBox.SelectionStart = zip.Length
        End If
    End Sub

#End Region

#Region "Watercraft Lookups"

    ''' <summary>
    ''' Display text includes the code prefix only when the alpha button's value is "#". For
    ''' example, entry 2 reads "2 - Open Motorboat" then, and "Open Motorboat" otherwise. The
    ''' dictionaries are typed `String` to `String`, so the integer keys are stored as the strings
    ''' "0" to "9". Each list starts with a blank entry 0. `ToList` yields key/value pairs, which is
    ''' why `Value` is displayed and `Key` is the value member.
    ''' </summary>
    Private Sub LoadWatercraftLookups(Optional ByVal reloadValues As Boolean = False)
        Dim showCodes As Boolean = WatercraftAlphaButtonEdit.EditValue = "#"

        Dim vessel_types As New Dictionary(Of String, String)
        vessel_types.Add(0, "")
        vessel_types.Add(1, If(showCodes, "1 - ", "") & "Canoe/Kayak")
        vessel_types.Add(2, If(showCodes, "2 - ", "") & "Open Motorboat")
        vessel_types.Add(3, If(showCodes, "3 - ", "") & "Rowboat")
        vessel_types.Add(4, If(showCodes, "4 - ", "") & "Cabin Motorboat")
        vessel_types.Add(5, If(showCodes, "5 - ", "") & "Pontoon Boat")
        vessel_types.Add(6, If(showCodes, "6 - ", "") & "Houseboat")
        vessel_types.Add(7, If(showCodes, "7 - ", "") & "Personal Watercraft")
        vessel_types.Add(8, If(showCodes, "8 - ", "") & "Sail Boat")
        vessel_types.Add(9, If(showCodes, "9 - ", "") & "Other")
        VesselCombo.DataSource = vessel_types.ToList
        VesselCombo.DisplayMember = "Value"
        VesselCombo.ValueMember = "Key"

        Dim hull_materials As New Dictionary(Of String, String)
        hull_materials.Add(0, "")
        hull_materials.Add(1, If(showCodes, "1 - ", "") & "Fiberglass")
        hull_materials.Add(2, If(showCodes, "2 - ", "") & "Aluminum")
        hull_materials.Add(3, If(showCodes, "3 - ", "") & "Wood")
        hull_materials.Add(4, If(showCodes, "4 - ", "") & "Steel")
        hull_materials.Add(5, If(showCodes, "5 - ", "") & "Rubber/Vinyl/Canvas")
        hull_materials.Add(6, If(showCodes, "6 - ", "") & "Rigid Hull Inflatable")
        hull_materials.Add(7, If(showCodes, "7 - ", "") & "Other")
        HullCombo.DataSource = hull_materials.ToList
        HullCombo.DisplayMember = "Value"
        HullCombo.ValueMember = "Key"

        Dim prop_types As New Dictionary(Of String, String)
        prop_types.Add(0, "")
        prop_types.Add(1, If(showCodes, "1 - ", "") & "Propeller")
        prop_types.Add(2, If(showCodes, "2 - ", "") & "Sail")
        prop_types.Add(3, If(showCodes, "3 - ", "") & "Waterjet")
        prop_types.Add(4, If(showCodes, "4 - ", "") & "Airthrust")
        prop_types.Add(5, If(showCodes, "5 - ", "") & "Manual")
        PropulsionCombo.DataSource = prop_types.ToList
        PropulsionCombo.DisplayMember = "Value"
        PropulsionCombo.ValueMember = "Key"

        Dim engine_types As New Dictionary(Of String, String)
        engine_types.Add(0, "")
        engine_types.Add(1, If(showCodes, "1 - ", "") & "Outboard")
        engine_types.Add(2, If(showCodes, "2 - ", "") & "Inboard")
        engine_types.Add(3, If(showCodes, "3 - ", "") & "Inboard/Stern Drive")
        EngineCombo.DataSource = engine_types.ToList
        EngineCombo.DisplayMember = "Value"
        EngineCombo.ValueMember = "Key"

        ' Replacing a `DataSource` resets each combo's selection, so `reloadValues` restores the
        ' title's stored codes. A field that is Nothing clears the combo instead, by setting
        ' `SelectedValue` to -1 and blanking its text.
        If reloadValues And _title IsNot Nothing Then
            If _title.VesselType Is Nothing Then
                VesselCombo.SelectedValue = -1
                VesselCombo.Text = ""
            Else
                VesselCombo.SelectedValue = _title.VesselType
            End If

            If _title.HullType Is Nothing Then
                HullCombo.SelectedValue = -1
                HullCombo.Text = ""
            Else
                HullCombo.SelectedValue = _title.HullType
            End If

            If _title.PropType Is Nothing Then
                PropulsionCombo.SelectedValue = -1
                PropulsionCombo.Text = ""
            Else
                PropulsionCombo.SelectedValue = _title.PropType
            End If

            If _title.EngineType Is Nothing Then
                EngineCombo.SelectedValue = -1
                EngineCombo.Text = ""
            Else
                EngineCombo.SelectedValue = _title.EngineType
            End If
        End If
    End Sub
#End Region

#Region "VIN Enable"
    ''' <summary>
    ''' While editing, the VIN is writable if the user has the "tl_editvin" right, or the title type
    ''' is New, or the title is in the Draft or Local object state. `Or` evaluates every term, so
    ''' `_title` must be loaded. While acquiring or verifying, the VIN is shown but locked. Any
    ''' other form state leaves the field as it was.
    ''' </summary>
    Private Sub VinEnable(ByVal formState As FormControlStates)
        Select Case formState
            Case FormControlStates.Editing
                VINText.Enabled = True
                VINText.ReadOnly = Not (CurrentUser.HasRights("tl_editvin") Or _title.TitleType = TitleTypes.New Or _title.ObjectState = DomainObjectStates.Draft Or _title.ObjectState = DomainObjectStates.Local)

            Case FormControlStates.AcquiringVIN, FormControlStates.Verifying
                VINText.Enabled = True
                VINText.ReadOnly = True
        End Select
    End Sub

#End Region

    ''' <summary>
    ''' Fills in each of the four lien lines with the previewed next document number and the current
    ''' time, then checks the length. The lengths are measured after substitution because the
    ''' filled-in fields change how long each line is. The department and document type come from
    ''' options through `Val`, so text that does not begin with a number gives 0. Every filled-in
    ''' line must be 46 characters or fewer.
    ''' </summary>
    Private Function LienLinesValid(ByVal lien As TitleLien) As Boolean
        Dim doctype As Integer = CInt(Val(GetOption(Options.Keys.RecordedLienDocType)))
        Dim dept As Integer = CInt(Val(GetOption(Options.Keys.RecordedLienDepartment)))
        Dim lien_doc_number = PreviewNextDocNumber(dept, doctype, 1)

        Dim line1 = ReplaceLienFields(lien.Line1, lien, lien_doc_number, Now())
        Dim line2 = ReplaceLienFields(lien.Line2, lien, lien_doc_number, Now())
        Dim line3 = ReplaceLienFields(lien.Line3, lien, lien_doc_number, Now())
        Dim line4 = ReplaceLienFields(lien.Line4, lien, lien_doc_number, Now())

        Dim validLines = (line1.Length <= 46 _
                          And line2.Length <= 46 _
                          And line3.Length <= 46 _
                          And line4.Length <= 46)

        Return validLines
    End Function

    ''' <summary>
    ''' Cancelled titles are refused before any printer is looked up. This handler differs from the
    ''' preview handler only in passing False rather than True to `PrintApplication`.
    ''' </summary>
    Private Sub PrintTitleApplicationBarButton_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles PrintTitleApplicationBarButton.ItemClick
        If _title.Cancelled Then
            MessageBox.Show("Cancelled titles cannot be printed.", "Preview Title", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim printerName As String = GetPrinterName(Options.Keys.ApplicationPrinter)
        PrintApplication(False, printerName)
    End Sub

    Private Sub PreviewTitleApplicationBarButton_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles PreviewTitleApplicationBarButton.ItemClick
        If _title.Cancelled Then
            MessageBox.Show("Cancelled titles cannot be printed.", "Preview Title", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Dim printerName As String = GetPrinterName(CSA.Titles.Options.Keys.ApplicationPrinter)
            PrintApplication(True, printerName)
        End If
    End Sub

    ''' <summary>
    ''' Acts on the binding's current lien, not on the items in the event arguments. A detached lien
    ''' has never been saved, so the handler returns without cancelling and the repeater removes it
    ''' from the list. A saved lien is deleted through the repository instead, and the repeater's
    ''' own removal is cancelled.
    ''' </summary>
    Private Sub LienRepeater_DeletingItems(sender As Object, e As Microsoft.VisualBasic.PowerPacks.DataRepeaterAddRemoveItemsCancelEventArgs) _
        Handles LienRepeater.DeletingItems
        Dim selectedLien As TitleLien = CType(LiensBinding.Current, TitleLien)
        If selectedLien.EntityState = EntityState.Detached Then
            'Do not delete new liens until Save button is clicked
            Return
        End If

        _repo.Titles.DeleteLien(selectedLien)

        'Cancel the delete by the data repeater since we're deleting from db & VM
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Rewrites the typed date into the format `AutoFormatDate` returns. The event is never
    ''' cancelled, so focus can always leave the field. The sender must be a `TextBox` or the cast
    ''' throws.
    ''' </summary>
    Private Sub LienReleasedDateText_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles LienReleasedDateText.Validating
        Dim txtBox As TextBox = CType(sender, TextBox)

        Dim dateString = AutoFormatDate(txtBox.Text)
        txtBox.Text = dateString
    End Sub

#Region " Windows Form Designer generated code "

#End Region

End Class
