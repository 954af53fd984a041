' Event handlers for the title form's lien tab and its party fields (owner, seller, return-to),
' plus the watercraft alpha toggle. Each lien repeater row is enabled or locked according to the
' unlock tool and the title's object state, and its right-hand controls are positioned from the
' repeater's width whenever rows are drawn or the repeater is resized. Owner edits can be mirrored
' into the return-to fields on the title and on screen while the copy checkbox is checked. Typing
' a seller or return-to name looks it up among customers to fill in the address and remember the
' customer ID. The `_sellerChanged` and `_returnToChanged` flags are shared across these handlers
' and stay set once a name differs from the title's.
Imports CSA.Titles
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports Microsoft.SqlServer.Management.Smo
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports Infragistics.Win.UltraWinToolbars
Imports ActiveReports.Document.SectionDocument
Imports ReportSectionType = DevExpress.XtraReports.UI.BandKind
Imports PVS = CSA.Titles.PVS
Imports ClerkType = CSA.Titles.ClerkType
Imports System.Data.OleDb
Imports DocuPro.TitleForm
Imports JetTitle = DocuPro.OldDatabaseAccess

Imports Infragistics.Win.UltraWinEditors

Imports CSA.Titles.Domain

Partial Public Class TitleForm
    Inherits DocuproFormTemplate



#Region "Event Handlers"

#Region "Lien Tab"

    ''' <summary>
    ''' Lien document popup menu
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ViewDetailsBarButton_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles ViewDetailsBarButton.ItemClick

        ' Opens the document info window for the current title by its ID. It is shown modeless and
        ' owned by this form, so the title form stays usable behind it.
        Dim register As New frmDocInfo(EventLogItemType.Title, _title.ID, Nothing)
        register.StartPosition = FormStartPosition.CenterScreen
        register.Show(Me)
    End Sub

    ''' <summary>
    ''' Setting Handled to True swallows the keystroke, so only digits and backspace (Keys.Back
    ''' converts to character 8) reach the box.
    ''' </summary>
    Private Sub PagesText_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PagesText.KeyPress
        ' Don't allow any entry other than numbers, backspace or delete
        e.Handled = Not (Char.IsDigit(e.KeyChar) Or e.KeyChar = Convert.ToChar(Keys.Back))
    End Sub

    Private Sub LienPagesTextBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles LienPagesTextBox.KeyPress
        ' Don't allow any entry other than numbers, backspace or delete
        e.Handled = Not (Char.IsDigit(e.KeyChar) Or e.KeyChar = Convert.ToChar(Keys.Back))
    End Sub

    Private Sub IssueTimeTextBox_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IssueTimeTextBox.Leave
        ' Reformats whatever the user typed once focus leaves the box, so the text is normalised
        ' before anything reads it back.
        IssueTimeTextBox.Text = AutoFormatTime(IssueTimeTextBox.Text, True)
    End Sub

    ''' <summary>
    ''' Selects the first matching item, or clears the text if none is found
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Combo_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles OdometerFlagCombo.Leave

        ' FindString returns the index of the first item whose text starts with the typed text,
        ' ignoring case, or -1 when none does. For example, with items "Actual" and "Exempt",
        ' typing "ex" selects "Exempt", while "zz" yields -1.
        Dim combo As ComboBox = DirectCast(sender, ComboBox)
        If combo.Text = "" Then
            combo.SelectedIndex = -1
        Else
            combo.SelectedIndex = combo.FindString(combo.Text)
        End If
        ' Covers both branches: an empty box or an unmatched entry both end with no selection and
        ' empty text, so free text never survives leaving the combo.
        If combo.SelectedIndex = -1 Then combo.Text = ""
    End Sub

    ''' <summary>
    ''' Raised once per visible repeater row. It sets the row's enabled state, its link visibility
    ''' and the positions of its right-hand controls.
    ''' </summary>
    Private Sub LienRepeater_DrawItem(ByVal sender As System.Object, ByVal e As Microsoft.VisualBasic.PowerPacks.DataRepeaterItemEventArgs) _
        Handles LienRepeater.DrawItem

        LienRepeater.Enabled = True

        Dim formAtRight As Integer
        ' Assumes the repeater's item indexes line up one-to-one with the title's lien list. A
        ' null DocID is treated as 0 below.
        Dim documentId As Integer? = _title.TitleLiens(e.DataRepeaterItem.ItemIndex).DocID

        'Hide/show form buttons
        With e.DataRepeaterItem.Controls(ViewLienDocumentLinkLabel.Name)
            ' This visibility is provisional; the Tag check further down sets the link's final
            ' visibility.
            .Visible = (documentId.GetValueOrDefault() <> 0)
        End With

        'Enable the item before examining title state or user permissions
        e.DataRepeaterItem.Enabled = True

        'Always enable the lien document link
        e.DataRepeaterItem.Controls(ViewLienDocumentLinkLabel.Name).Enabled = True

        'Disable all fields if the title is locked
        If UnlockTool.Enabled Then
            ' Locked title: every editable lien field is disabled, but the document link stays
            ' enabled (set just above), so the lien document can still be opened.
            e.DataRepeaterItem.Controls(LoanAmount.Name).Enabled = False
            e.DataRepeaterItem.Controls(LienPagesTextBox.Name).Enabled = False
            e.DataRepeaterItem.Controls(LienHolderTextBox.Name).Enabled = False
            e.DataRepeaterItem.Controls(NumberOfTitlesTextBox.Name).Enabled = False
            e.DataRepeaterItem.Controls(LienLine1.Name).Enabled = False
            e.DataRepeaterItem.Controls(LienLine2.Name).Enabled = False
            e.DataRepeaterItem.Controls(LienLine3.Name).Enabled = False
            e.DataRepeaterItem.Controls(LienLine4.Name).Enabled = False
            e.DataRepeaterItem.Controls(ReleasedCheckBox.Name).Enabled = False
            e.DataRepeaterItem.Controls(LienReleasedDateText.Name).Enabled = False
            e.DataRepeaterItem.Controls(LienNotesTextBox.Name).Enabled = False
        ElseIf _title.ObjectState = DomainObjectStates.Incomplete _
            Or _title.ObjectState = DomainObjectStates.Updated Then

            ' Allow users to edit only the lien lines, release and notes
            e.DataRepeaterItem.Controls(LoanAmount.Name).Enabled = False
            ' An incomplete or updated title keeps amount, pages, holder and title count fixed.
            ' Only the four lien lines, the release fields and the notes stay editable.
            e.DataRepeaterItem.Controls(LienPagesTextBox.Name).Enabled = False
            e.DataRepeaterItem.Controls(LienHolderTextBox.Name).Enabled = False
            e.DataRepeaterItem.Controls(NumberOfTitlesTextBox.Name).Enabled = False
            e.DataRepeaterItem.Controls(LienLine1.Name).Enabled = True
            e.DataRepeaterItem.Controls(LienLine2.Name).Enabled = True
            e.DataRepeaterItem.Controls(LienLine3.Name).Enabled = True
            e.DataRepeaterItem.Controls(LienLine4.Name).Enabled = True
            e.DataRepeaterItem.Controls(ReleasedCheckBox.Name).Enabled = True
            e.DataRepeaterItem.Controls(LienReleasedDateText.Name).Enabled = True
            e.DataRepeaterItem.Controls(LienNotesTextBox.Name).Enabled = True
        Else
            e.DataRepeaterItem.Controls(LoanAmount.Name).Enabled = True
            e.DataRepeaterItem.Controls(LienPagesTextBox.Name).Enabled = True
            e.DataRepeaterItem.Controls(LienHolderTextBox.Name).Enabled = True
            e.DataRepeaterItem.Controls(NumberOfTitlesTextBox.Name).Enabled = True
            e.DataRepeaterItem.Controls(LienLine1.Name).Enabled = True
            e.DataRepeaterItem.Controls(LienLine2.Name).Enabled = True
            e.DataRepeaterItem.Controls(LienLine3.Name).Enabled = True
            e.DataRepeaterItem.Controls(LienLine4.Name).Enabled = True
            e.DataRepeaterItem.Controls(ReleasedCheckBox.Name).Enabled = True
            e.DataRepeaterItem.Controls(LienReleasedDateText.Name).Enabled = True
            e.DataRepeaterItem.Controls(LienNotesTextBox.Name).Enabled = True
        End If

        'Hide/show form buttons
        If e.DataRepeaterItem.Controls(ViewLienDocumentLinkLabel.Name).Tag Is Nothing _
            OrElse e.DataRepeaterItem.Controls(ViewLienDocumentLinkLabel.Name).Tag.ToString = "" Then
            ' The link's Tag holds the document ID, so an empty Tag means there is nothing to
            ' open. The recreate label is hidden with it.
            e.DataRepeaterItem.Controls(ViewLienDocumentLinkLabel.Name).Visible = False 'No need to show empty link
            e.DataRepeaterItem.Controls(RecreateLienLabel.Name).Visible = False
        Else
            e.DataRepeaterItem.Controls(ViewLienDocumentLinkLabel.Name).Visible = True
            ' The recreate label is shown only when there is a document and the create-new
            ' checkbox in this row is checked.
            If CType(e.DataRepeaterItem.Controls(CreateNewLienCheckBox.Name), CheckBox).Checked Then e.DataRepeaterItem.Controls(RecreateLienLabel.Name).Visible = True
        End If

        'Format the labels to the right, but make sure they are the same location
        formAtRight = LienRepeater.Width - 156
        ' All right-hand controls sit 156 pixels in from the repeater's right edge. For example, a
        ' width of 800 gives 644. The date text box is one pixel further left to line up with the
        ' checkbox.
        e.DataRepeaterItem.Controls(ReleasedCheckBox.Name).Left = formAtRight
        e.DataRepeaterItem.Controls(LienReleasedDateText.Name).Left = formAtRight - 1
        e.DataRepeaterItem.Controls(LienNotesTextBox.Name).Left = 444
        ' The notes box stretches from 444 to 20 pixels short of the right-hand column. With a
        ' width of 800 that is 644 - 444 - 20 = 180 pixels wide.
        e.DataRepeaterItem.Controls(LienNotesTextBox.Name).Width = formAtRight - e.DataRepeaterItem.Controls(LienNotesTextBox.Name).Left - 20 'Multipline textbox with scrollbar
        e.DataRepeaterItem.Controls(LienCommentLabel.Name).Left = 444
        e.DataRepeaterItem.Controls(ViewLienDocumentLinkLabel.Name).Left = formAtRight
        e.DataRepeaterItem.Controls(CreateNewLienCheckBox.Name).Left = formAtRight
        e.DataRepeaterItem.Controls(RecreateLienLabel.Name).Left = formAtRight
    End Sub
    Private Sub ForceLienRepeaterRedraw()

        ' Does nothing when the title has no lien list. Otherwise the self-assignment below relies
        ' on the property raising a change notification even when the value is the same.
        If Not _title.TitleLiens Is Nothing Then
            For Each lien As TitleLien In _title.TitleLiens
                ' Trigger Amount's propertychanged event to trigger redraw of repeater items
                lien.Amount = lien.Amount
            Next
        End If

    End Sub
    Private Sub LienRepeater_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LienRepeater.Resize
        Dim index As Integer 'Index
        Dim formAtRight As Integer 'Size of the form at the right
        ' Only the current item is reachable through CurrentItem, so each row is made current in
        ' turn. This leaves the repeater positioned on the last row afterwards.
        For index = 0 To LienRepeater.ItemCount - 1
            LienRepeater.CurrentItemIndex = index
            formAtRight = LienRepeater.Width - 156
            If Not LienRepeater.CurrentItem Is Nothing Then
                LienRepeater.CurrentItem.Controls(ReleasedCheckBox.Name).Left = formAtRight
                LienRepeater.CurrentItem.Controls(LienReleasedDateText.Name).Left = formAtRight - 1
                ' Uses the notes box's existing Left (444, from DrawItem), so only the width
                ' changes here, by the same arithmetic as in DrawItem.
                LienRepeater.CurrentItem.Controls(LienNotesTextBox.Name).Width = formAtRight - LienRepeater.CurrentItem.Controls(LienNotesTextBox.Name).Left - 20 'Multipline textbox with scrollbar
                LienRepeater.CurrentItem.Controls(ViewLienDocumentLinkLabel.Name).Left = formAtRight
                LienRepeater.CurrentItem.Controls(CreateNewLienCheckBox.Name).Left = formAtRight
                LienRepeater.CurrentItem.Controls(RecreateLienLabel.Name).Left = formAtRight
            End If
        Next
    End Sub

    ''' <summary>
    ''' Hides the "Create new lien" checkbox after a save.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub HideCreateNewLienCheckBox()
        Dim index As Integer 'Index

        ' Walks every row by making it current, as in the resize handler, and leaves the last row
        ' current.
        For index = 0 To LienRepeater.ItemCount - 1
            LienRepeater.CurrentItemIndex = index
            Dim formAtRight As Integer = LienRepeater.Width - 156 'Size of the form at the right
            If Not LienRepeater.CurrentItem Is Nothing Then
                LienRepeater.CurrentItem.Controls(CreateNewLienCheckBox.Name).Visible = False
            End If
        Next
    End Sub

    Private Sub CopyLienTextBox_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) _
        Handles LienNotesTextBox.KeyDown, LienLine1.KeyDown, LienLine2.KeyDown, _
        LienLine3.KeyDown, LienLine4.KeyDown, LoanAmount.KeyDown, NumberOfTitlesTextBox.KeyDown, _
        LienHolderTextBox.KeyDown, LienPagesTextBox.KeyDown, LienRepeater.KeyDown

        ' Ctrl combined with either the main keyboard plus key (Oemplus) or the numeric keypad
        ' plus (Add) triggers the copy, in any lien field or the repeater itself.
        If (e.Control And e.KeyCode = Keys.Oemplus) Or (e.Control And e.KeyCode = Keys.Add) Then
            Try
                CopyPreviousLiens()
            Catch ex As Exception
                ' Any exception from copying is swallowed; the user hears a beep and the form
                ' keeps running.
                Beep()
            End Try
        End If
    End Sub

    Private Sub ViewLienDocumentLinkLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewLienDocumentLinkLabel.Click
        ' The link's Tag carries the lien's document ID. CInt converts it for OpenDocument, and
        ' DrawItem hides the link when the Tag is empty.
        OpenDocument(CInt(CType(sender, LinkLabel).Tag), DocOpenSource.Grid, Nothing)
    End Sub

    Private Sub CreateNewLienCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateNewLienCheckBox.CheckedChanged
        Dim senderCheckBox As CheckBox = DirectCast(sender, CheckBox)
        If senderCheckBox.Checked Then
            ' Applies to the repeater's current row, which is assumed to be the row whose checkbox
            ' was clicked.
            _title.TitleLiens(LienRepeater.CurrentItemIndex).RecreateDocument = True
            LienRepeater.CurrentItem.Controls(RecreateLienLabel.Name).Visible = True

            ' Update lien lines with new default values
            Dim line1 As String = GetOption(Options.Keys.LienLine1Format)
            Dim line2 As String = GetOption(Options.Keys.LienLine2Format)
            Dim line3 As String = GetOption(Options.Keys.LienLine3Format)
            Dim line4 As String = GetOption(Options.Keys.LienLine4Format)
            ' An empty option value keeps the lien's existing line, and a non-empty one replaces
            ' it. For example, if LienLine2Format is "", Line2 is unchanged while the other lines
            ' take their formats.
            _title.TitleLiens(LienRepeater.CurrentItemIndex).Line1 = If(line1 = "", _title.TitleLiens(LienRepeater.CurrentItemIndex).Line1, line1)
            _title.TitleLiens(LienRepeater.CurrentItemIndex).Line2 = If(line2 = "", _title.TitleLiens(LienRepeater.CurrentItemIndex).Line2, line2)
            _title.TitleLiens(LienRepeater.CurrentItemIndex).Line3 = If(line3 = "", _title.TitleLiens(LienRepeater.CurrentItemIndex).Line3, line3)
            _title.TitleLiens(LienRepeater.CurrentItemIndex).Line4 = If(line4 = "", _title.TitleLiens(LienRepeater.CurrentItemIndex).Line4, line4)
        Else
            ' Unchecking clears the recreate flag and hides the label, then refills the lien lines
            ' through CopyPreviousLienLines.
            _title.TitleLiens(LienRepeater.CurrentItemIndex).RecreateDocument = False
            LienRepeater.CurrentItem.Controls(RecreateLienLabel.Name).Visible = False

            ' Update cell
            CopyPreviousLienLines()
        End If
    End Sub

    Private Sub NumberOfTitlesTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumberOfTitlesTextBox.KeyPress
        ' Don't allow any entry other than numbers, backspace or delete
        e.Handled = Not (Char.IsDigit(e.KeyChar) Or e.KeyChar = Convert.ToChar(Keys.Back))
    End Sub

#End Region


    ''' <summary>
    ''' Save the owner to the return to information.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub OwnerInfo_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles OwnerZipCodeTextBox.Leave, _
        OwnerCityTextBox.Leave, OwnerStateTextBox.Leave, _
        OwnerAddress1TextBox.Leave, OwnerAddress2TextBox.Leave, _
        OwnerTextBox.Leave

        ' The Leave events can fire before a title is loaded, so nothing is copied until one
        ' exists.
        If _title Is Nothing Then Exit Sub

        Dim address1 As String
        Dim address2 As String
        Dim returnTo As String
        Dim city As String
        Dim state As String
        Dim zip As String

        ' Mirroring happens only while the copy checkbox is checked; otherwise owner edits stay in
        ' the controls alone.
        If CopyOwnerToReturnCheckBox.Checked Then
            SuspendLayout()
            returnTo = OwnerTextBox.Text
            address1 = OwnerAddress1TextBox.Text
            address2 = OwnerAddress2TextBox.Text
            city = OwnerCityTextBox.Text
            state = OwnerStateTextBox.Text
            zip = OwnerZipCodeTextBox.Text

            _title.OwnerName = returnTo
            _title.OwnerAddress1 = address1
            _title.OwnerAddress2 = address2
            _title.OwnerCity = city
            _title.OwnerState = state
            _title.OwnerZip = zip

            ' The owner name feeds both ReturnToName and LongReturn, and the combo below is set
            ' from LongReturn. The title is updated before the controls are refreshed.
            _title.ReturnToName = returnTo
            _title.LongReturn = returnTo
            _title.ReturnToAddress1 = address1
            _title.ReturnToAddress2 = address2
            _title.ReturnToCity = city
            _title.ReturnToState = state
            _title.ReturnToZip = zip

            SetComboValue(ReturnToComboBox, _title.LongReturn, False, True)
            ReturnToAddress1TextBox.Text = _title.ReturnToAddress1
            ReturnToAddress2TextBox.Text = _title.ReturnToAddress2
            ReturnToAddress3TextBox.Text = _title.ReturnToAddress3
            ReturnToCityTextBox.Text = _title.ReturnToCity
            ReturnToStateTextBox.Text = _title.ReturnToState
            ReturnToZipCodeTextBox.Text = _title.ReturnToZip

            ResumeLayout()
        End If
    End Sub

    Private Sub CopyOwnerToReturnCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyOwnerToReturnCheckBox.CheckedChanged
        ' While copying, the return-to controls are read-only, because their values come from the
        ' owner fields.
        ReturnToComboBox.Enabled = Not CopyOwnerToReturnCheckBox.Checked
        ReturnToAddress1TextBox.Enabled = Not CopyOwnerToReturnCheckBox.Checked
        ReturnToAddress2TextBox.Enabled = Not CopyOwnerToReturnCheckBox.Checked
        ReturnToAddress3TextBox.Enabled = Not CopyOwnerToReturnCheckBox.Checked
        ReturnToCityTextBox.Enabled = Not CopyOwnerToReturnCheckBox.Checked
        ReturnToStateTextBox.Enabled = Not CopyOwnerToReturnCheckBox.Checked
        ReturnToZipCodeTextBox.Enabled = Not CopyOwnerToReturnCheckBox.Checked

        If CopyOwnerToReturnCheckBox.Checked Then
            ' Checking the box copies the owner right away, without waiting for an owner field to
            ' lose focus.
            OwnerInfo_Leave(sender, e)
        Else
            'Clear the values on the title object and the form
            SuspendLayout()
            ' The title is cleared before the controls, so if the combo update raises
            ' ReturnToComboBox_TextChanged, its comparison sees an already-empty name.
            _title.ReturnToName = ""
            _title.LongReturn = ""
            _title.ReturnToAddress1 = ""
            _title.ReturnToAddress2 = ""
            _title.ReturnToAddress3 = ""
            _title.ReturnToCity = ""
            _title.ReturnToState = ""
            _title.ReturnToZip = ""

            SetComboValue(ReturnToComboBox, "", False, False)
            ReturnToAddress1TextBox.Text = ""
            ReturnToAddress2TextBox.Text = ""
            ReturnToAddress3TextBox.Text = ""
            ReturnToCityTextBox.Text = ""
            ReturnToStateTextBox.Text = ""
            ReturnToZipCodeTextBox.Text = ""
            ResumeLayout()
        End If
    End Sub

    Private Sub SellerComboBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SellerComboBox.TextChanged
        ' Capture whether or not the seller name changed
        _sellerChanged = _sellerChanged _
            Or SellerComboBox.Text <> _title.SellerName & ""

        ' Auto-populate the seller address given lookup of the name
        If Not _sellerChanged Then Exit Sub

        Dim sellerName As String = SellerComboBox.Text

        ' Each qualifying text change opens a new data context and looks for an exact name match.
        ' With duplicate names, FirstOrDefault takes whichever comes first.
        With New ServerDataDC()
            Dim foundCustomer As Customer = (From c As Customer In .Customers Where c.Name = sellerName).FirstOrDefault()
            SuspendLayout()
            If Not foundCustomer Is Nothing Then
                ' The second seller line is cleared in both branches, because a customer record
                ' supplies no value for it.
                Seller2TextBox.Text = ""
                SellerAddress1TextBox.Text = foundCustomer.Address1
                SellerAddress2TextBox.Text = foundCustomer.Address2
                SellerCityTextBox.Text = foundCustomer.City
                SellerStateTextBox.Text = foundCustomer.State
                SellerZipCodeTextBox.Text = foundCustomer.Zip
                _sellerCustomerId = foundCustomer.CustomerID
            Else
                Seller2TextBox.Text = ""
                SellerAddress1TextBox.Text = ""
                SellerAddress2TextBox.Text = ""
                SellerCityTextBox.Text = ""
                SellerStateTextBox.Text = ""
                SellerZipCodeTextBox.Text = ""
                ' No matching customer: the address fields are blanked and the remembered seller
                ' customer ID is reset.
                _sellerCustomerId = Nothing
            End If
            _sellerChanged = True
            ResumeLayout()
        End With

    End Sub

    Private Sub ReturnToComboBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReturnToComboBox.TextChanged
        ' Capture whether or not the return-to name changed
        _returnToChanged = _returnToChanged _
            Or ReturnToComboBox.Text <> _title.ReturnToName & ""

        ' Auto-populate the return-to address given lookup of the name
        If Not _returnToChanged Or CopyOwnerToReturnCheckBox.Checked Then Exit Sub

        Dim returnToName As String = ReturnToComboBox.Text

        With New ServerDataDC()
            Dim foundCustomer As Customer = (From c As Customer In .Customers Where c.Name = returnToName).FirstOrDefault()
            SuspendLayout()
            If Not foundCustomer Is Nothing Then
                ReturnToAddress1TextBox.Text = foundCustomer.Address1
                ReturnToAddress2TextBox.Text = foundCustomer.Address2
                ReturnToAddress3TextBox.Text = ""
                ReturnToCityTextBox.Text = foundCustomer.City
                ReturnToStateTextBox.Text = foundCustomer.State
                ReturnToZipCodeTextBox.Text = foundCustomer.Zip
                _returnToCustomerId = foundCustomer.CustomerID
            Else
                ReturnToAddress1TextBox.Text = ""
                ReturnToAddress2TextBox.Text = ""
                ReturnToAddress3TextBox.Text = ""
                ReturnToCityTextBox.Text = ""
                ReturnToStateTextBox.Text = ""
                ReturnToZipCodeTextBox.Text = ""
                _returnToCustomerId = Nothing
            End If
            _returnToChanged = True
            ResumeLayout()
        End With
    End Sub

    Private Sub ReleasedCheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReleasedCheckBox.Click
        Dim senderCheckBox As CheckBox = DirectCast(sender, CheckBox)
        ' Handles Click rather than CheckedChanged, so only user clicks set the release. Checked
        ' already holds the new state, and the current repeater row's lien is the one updated.
        If senderCheckBox.Checked Then
            _title.TitleLiens(LienRepeater.CurrentItemIndex).Released = True
            ' The release time is stamped with the moment of the click, not a date the user
            ' enters.
            _title.TitleLiens(LienRepeater.CurrentItemIndex).ReleaseDateTime = Now
        Else
            _title.TitleLiens(LienRepeater.CurrentItemIndex).Released = False
            _title.TitleLiens(LienRepeater.CurrentItemIndex).ReleaseDateTime = Nothing
        End If
    End Sub

    Private Sub WatercraftAlphaButtonEdit_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles WatercraftAlphaButtonEdit.KeyDown
        Select Case e.KeyCode
            ' Space, Enter and the left and right arrows all toggle the value. Marking the key
            ' handled stops the editor acting on it as well.
            Case Keys.Space, Keys.Enter, Keys.Right, Keys.Left
                ToggleWatercraftAlpha()
                e.Handled = True
        End Select
    End Sub


    Private Sub WatercraftAlphaButtonEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WatercraftAlphaButtonEdit.Click
        ToggleWatercraftAlpha()
    End Sub

    Private Sub WatercraftAlphaButtonEdit_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WatercraftAlphaButtonEdit.EditValueChanged
        ' Every change of the value, including each toggle, reloads the watercraft lookups.
        LoadWatercraftLookups(True)
    End Sub

    Private Sub ToggleWatercraftAlpha()
        ' Flips between "A" and "#"; any other value, including an unset one, becomes "A".
        ' Changing EditValue fires the lookup reload before the active state is updated and the
        ' per-user option is saved, so the choice is remembered for this user.
        If WatercraftAlphaButtonEdit.EditValue = "A" Then
            WatercraftAlphaButtonEdit.EditValue = "#"
        Else
            WatercraftAlphaButtonEdit.EditValue = "A"
        End If
        SetWatercraftAlphaActive()
        SetOptionByUser(Options.Keys.WatercraftAlpha, CurrentUser.UserID, CStr(WatercraftAlphaButtonEdit.EditValue))
    End Sub

#End Region

End Class
