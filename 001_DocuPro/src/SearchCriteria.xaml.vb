' Builds a search-criteria panel. The host fills the list properties and calls the Bind methods,
' and the panel raises events when the user asks to search or to load instrument groups, book
' types or an extended field set. Department, instrument, city and subdivision selections narrow
' one another through selection handlers. Parcel-tagged boxes are zero-padded according to
' options. Township, range and section entries are checked against a cached list of government
' lots to show a lookup button, and the legal text is kept in step with SectionPicker.
Imports System.Data.Linq
Imports System.Windows
Imports System.Windows.Input
Imports DocuPro.Utilities
Partial Public Class SearchCriteria

#Region "Events"

    ''' <summary>
    ''' Carries no criteria; the handler reads the panel's controls itself.
    ''' </summary>
    Public Event SearchRequested()
    Public Event InstrumentTypesLoadRequest()
    Public Event InstrumentGroupsLoadRequest()
    Public Event BookTypesLoadRequest()
    Public Event ExtendedFieldSetChanged(ByVal fieldSet As ExtendedFieldSetDetail)

#End Region 'Events

#Region "Properties"

    ''' <summary>
    ''' Source lists are filled by the host before the matching Bind method runs; the Bind methods
    ''' read them as they are at that moment.
    ''' </summary>
    Public Property DepartmentInstruments As New List(Of DeptInstrument)
    Public Property Books As New List(Of String)
    Public Property ExtendedFieldSets As New List(Of ExtendedFieldSetDetail)
    Public Property Departments As New List(Of Department)
    Public Property Cities As New List(Of City)
    Public Property Subdivisions As New List(Of Subdivision)

    ''' <summary>
    ''' Stays Nothing until GovernmentLots is first read, so no database query runs unless township,
    ''' range and section are all filled.
    ''' </summary>
    Private _governmentLots As List(Of TRS) = Nothing
    Private ReadOnly Property GovernmentLots As List(Of TRS)
        Get
            If _governmentLots Is Nothing Then
                ' Loads every TRS once per panel instance; later reads reuse this list, so lots
                ' added on the server afterwards are not seen.
                Dim db As ServerDataDC = ServerDataDC.GetDefaultContext
                _governmentLots = (From g In db.GovernmentLots Select g.TRS).ToList
            End If
            Return _governmentLots
        End Get
    End Property

#End Region 'Properties

#Region "Event Handlers"

    Private Sub SearchButton_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles SearchButton.Click
        RaiseEvent SearchRequested()

    End Sub

    Private Sub CityCombo_SelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Controls.SelectionChangedEventArgs) Handles CityCombo.SelectionChanged
        LoadRelatedSubs()

    End Sub

    Private Sub InstrumentTypeRadio_Checked(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles InstrumentTypeRadio.Checked
        ' Skips binding while DeptList is not yet set, since BindInstruments reads its selection.
        If Me.DeptList IsNot Nothing Then
            BindInstruments()

        End If

    End Sub

    ''' <summary>
    ''' Enter pads the value immediately, just as leaving the box does, so a search started from the
    ''' keyboard sees the padded number.
    ''' </summary>
    Private Sub AssessorNumber_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Input.KeyEventArgs) Handles AssessorNumber.KeyDown, Custom1.KeyDown, Custom2.KeyDown, Custom3.KeyDown

        If e.Key = Key.Enter Then
            Call MaskParcelNumber(sender)

        End If

    End Sub

    Private Sub ParcelNumber_LostFocus(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles AssessorNumber.LostFocus, Custom1.LostFocus, Custom2.LostFocus, Custom3.LostFocus
        Call MaskParcelNumber(sender)

    End Sub

    Private Sub MaskParcelNumber(ByVal sender As Object)

        ' The cast holds because every control wired to these handlers is a RadMaskedTextBox; only
        ' those whose Tag contains "parcel" (any case) are padded.
        Dim ctl As Telerik.Windows.Controls.RadMaskedTextBox = CType(sender, Telerik.Windows.Controls.RadMaskedTextBox)
        If ctl.Tag Is Nothing OrElse Not ctl.Tag.ToLower.Contains("parcel") Then
            Exit Sub

        End If
        ' Example: with assessor_pad "yes" and assessor_pad_length "8", a value of " 1234 "
        ' becomes "00001234". A non-numeric length falls back to 0, which leaves the trimmed value
        ' unchanged, and values longer than the length are never cut.
        If ctl.Value IsNot Nothing AndAlso ctl.Value.ToString.Trim <> "" AndAlso GetOption("assessor_pad") = "yes" Then
            Dim padding As String = GetOption("assessor_pad_length")
            If Not IsNumeric(padding) Then
                padding = "0"

            End If
            ctl.Value = ctl.Value.ToString.Trim.PadLeft(CInt(padding), "0"c)

        End If

    End Sub

    Private Sub InstrumentGroupRadio_Checked(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles InstrumentGroupRadio.Checked
        RaiseEvent InstrumentGroupsLoadRequest()

    End Sub

    Private Sub BookTypeRadio_Checked(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles BookTypeRadio.Checked
        RaiseEvent BookTypesLoadRequest()

    End Sub

    Private Sub LoadRelatedSubs()
        ' With no city selected the subdivision list is left as it was rather than reset.
        If Me.CityCombo.SelectedItem IsNot Nothing Then
            Dim city As City = CType(Me.CityCombo.SelectedItem, City)
            BindSubdivisions(city.CityID)

        End If

    End Sub

#End Region 'Event Handlers

#Region "Methods"

    ''' <summary>
    ''' Narrows DepartmentInstruments to the selected department unless its DeptID is -1 or lower,
    ''' in which case every department's instruments are kept. It then keeps one entry per
    ''' instrument, drops those that are not document types, and sorts by name.
    ''' </summary>
    Public Sub BindInstruments()
        Dim diList As List(Of DeptInstrument) = DepartmentInstruments
        If DeptList.SelectedItem IsNot Nothing Then
            Dim dept As Department = CType(DeptList.SelectedItem, Department)
            If dept.DeptID > -1 Then
                diList = diList.Where(Function(di) di.DeptID = dept.DeptID).ToList
            End If
        End If

        Dim qInstruments = From i In diList
                          Select i.Instrument Distinct
                          Where Instrument.IsDocumentType = True
                          Order By Instrument.Name

        ' The query is deferred, but diList is already a list, so each enumeration works on the
        ' same snapshot.
        InstrumentCombo.ItemsSource = qInstruments
        InstrumentCombo.DisplayMemberPath = "Name"

    End Sub

    Public Sub BindBooks()
        ' Zero-padding to 10 characters makes numeric book strings sort by value: "9" becomes
        ' "0000000009" and so sorts before "10". Strings of 10 or more characters are compared as
        ' they stand.
        Dim qBooks = From b As String In Books Order By b.PadLeft(10, "0"c)
        Book.ItemsSource = qBooks

    End Sub

    Public Sub BindExtendedFieldSets()
        ExtendedFieldSetCombo.ItemsSource = ExtendedFieldSets
        ExtendedFieldSetCombo.DisplayMemberPath = "FieldSetName"
        ' SelectedValue therefore yields the FieldSetID, not the whole detail object.
        ExtendedFieldSetCombo.SelectedValuePath = "FieldSetID"

    End Sub

    Public Sub BindDepartments()
        DeptList.ItemsSource = Departments
        DeptList.DisplayMemberPath = "DeptName"
        ' Selecting the first department raises DeptList_SelectionChanged, which rebinds
        ' instruments. DepartmentInstruments should therefore be filled before this is called.
        DeptList.SelectedIndex = 0

    End Sub

    Public Sub BindCities()
        With CityCombo
            .ItemsSource = Cities
            .DisplayMemberPath = "CityName"

        End With

    End Sub

    Public Sub BindSubdivisions()
        With SubdivisionCombo
            .ItemsSource = Subdivisions
            .DisplayMemberPath = "SubdivisionName"

        End With

    End Sub

    ''' <summary>
    ''' cityID is an Object, so the equality test is late-bound; ToList fixes the filtered result at
    ''' the time of the call.
    ''' </summary>
    Public Sub BindSubdivisions(ByVal cityID As Object)

        With SubdivisionCombo
            .ItemsSource = (From s In Subdivisions Where s.CityID = cityID).ToList
            .DisplayMemberPath = "SubdivisionName"

        End With

    End Sub

    ''' <summary>
    ''' Resets every criterion. The party combos go back to index 2 and InstrumentTypeRadio is
    ''' checked, which triggers an instrument rebind if it was not already checked.
    ''' </summary>
    Friend Sub ClearCriteria()

        Me.RecordDateFrom.SelectedDate = Nothing
        Me.RecordDateFrom.DateTimeText = String.Empty
        Me.RecordDateTo.SelectedDate = Nothing
        Me.RecordDateTo.DateTimeText = String.Empty

        Me.RecordTimeFrom.MaskedText = String.Empty
        Me.RecordTimeTo.MaskedText = String.Empty

        Me.DocNumberFrom.MaskedText = ""
        Me.DocNumberTo.MaskedText = ""

        Me.Party1TextBox.MaskedText = ""
        Me.Party1TypeCombo.SelectedIndex = 2
        Me.Party1SearchCombo.SelectedIndex = 2

        Me.Party2TextBox.MaskedText = ""
        Me.Party2TypeCombo.SelectedIndex = 2
        Me.Party2SearchCombo.SelectedIndex = 2

        Me.InstrumentTypeRadio.IsChecked = True
        Me.InstrumentCombo.Text = ""
        Me.Book.Text = ""
        Me.Page.MaskedText = ""
        Me.VolCert.MaskedText = ""

        Me.CityCombo.SelectedIndex = -1
        ' Clearing the subdivision raises SubdivisionCombo_SelectionChanged, which enables
        ' SubInfoButton. The disable on the following lines must therefore come after this.
        Me.SubdivisionCombo.SelectedIndex = -1
        Me.Block.MaskedText = ""
        Me.LotFrom.MaskedText = ""
        Me.LotTo.MaskedText = ""
        Me.SubInfoButton.IsEnabled = False

        Me.Township.MaskedText = ""
        Me.Range.MaskedText = ""
        Me.Section.MaskedText = ""
        Me.Legal.MaskedText = ""
        Me.GovLot.MaskedText = ""

        ' Clearing the selection raises ExtendedFieldSetChanged with Nothing before the grid is
        ' emptied.
        Me.ExtendedFieldSetCombo.SelectedIndex = -1
        Me.ExtendedGrid.ItemsSource = Nothing

        Me.FileNumber.MaskedText = ""
        Me.DocNotes.MaskedText = ""
        Me.LegalNotes.MaskedText = ""
        Me.AssessorNumber.MaskedText = ""
        Me.Custom1.MaskedText = ""
        Me.Custom2.MaskedText = ""
        Me.Custom3.MaskedText = ""

        Me.RelatedDocNum.MaskedText = ""
        Me.RelatedBook.MaskedText = ""
        Me.RelatedPage.MaskedText = ""

    End Sub

    Private Sub ClearButton_Click(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles ClearButton.Click
        ClearCriteria()

    End Sub

    Private Sub Legal_ValueChanged(ByVal sender As System.Object, ByVal e As Telerik.Windows.RadRoutedEventArgs) Handles Legal.ValueChanged
        ' Keeps SectionPicker's current legal in step with the text box. SectionPicker_LegalUpdated carries
        ' changes back the other way.
        SectionPicker.CurrentLegal = Legal.Value

    End Sub

    Private Sub SectionPicker_LegalUpdated(ByVal legalText As String) Handles SectionPicker.LegalUpdated
        Me.Legal.Value = legalText

    End Sub

    Private Sub ExtendedFieldSetCombo_SelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Controls.SelectionChangedEventArgs) Handles ExtendedFieldSetCombo.SelectionChanged
        Try
            ' CType of an empty selection gives Nothing, so handlers receive Nothing when the set
            ' is cleared. Exceptions thrown by handlers are swallowed here too, since RaiseEvent
            ' runs them inside this Try.
            Dim fieldSet As ExtendedFieldSetDetail = CType(Me.ExtendedFieldSetCombo.SelectedItem, ExtendedFieldSetDetail)
            RaiseEvent ExtendedFieldSetChanged(fieldSet)

        Catch ex As Exception

        End Try

    End Sub

    Private Sub InstrumentCombo_LostKeyboardFocus(ByVal sender As Object, ByVal e As System.Windows.Input.KeyboardFocusChangedEventArgs) Handles InstrumentCombo.LostKeyboardFocus
        ' Text typed into the combo that matches no item is discarded, so a partial entry is not
        ' left in the field.
        If InstrumentCombo.SelectedItem Is Nothing Then
            InstrumentCombo.Text = String.Empty

        End If

    End Sub

    Private Sub CityCombo_LostKeyboardFocus(ByVal sender As Object, ByVal e As System.Windows.Input.KeyboardFocusChangedEventArgs) Handles CityCombo.LostKeyboardFocus
        If CityCombo.SelectedItem Is Nothing Then
            CityCombo.Text = String.Empty

        End If

    End Sub

    Private Sub SubdivisionCombo_LostKeyboardFocus(ByVal sender As Object, ByVal e As System.Windows.Input.KeyboardFocusChangedEventArgs) Handles SubdivisionCombo.LostKeyboardFocus
        If SubdivisionCombo.SelectedItem Is Nothing Then
            SubdivisionCombo.Text = String.Empty
            ' Without a chosen subdivision there is nothing for SubInfoButton to show.
            SubInfoButton.IsEnabled = False

        End If

    End Sub

    Private Sub DeptList_SelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Controls.SelectionChangedEventArgs) Handles DeptList.SelectionChanged
        ' Department changes only matter in instrument-type mode; the group and book-type modes
        ' load their lists through events instead.
        If InstrumentTypeRadio.IsChecked Then
            BindInstruments()

        End If

    End Sub

    Private Sub Township_LostFocus(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles Township.LostFocus
        Township.MaskedText = FormatTwp(Township.MaskedText)

    End Sub

    Private Sub Range_LostFocus(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles Range.LostFocus
        Range.MaskedText = FormatRge(Range.MaskedText)

    End Sub

    Private Sub RecordTimeFrom_LostFocus(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles RecordTimeFrom.LostFocus
        RecordTimeFrom.MaskedText = AutoFormatTime(RecordTimeFrom.MaskedText, False)

    End Sub

    Private Sub RecordTimeTo_LostFocus(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles RecordTimeTo.LostFocus
        RecordTimeTo.MaskedText = AutoFormatTime(RecordTimeTo.MaskedText, False)

    End Sub

    Private Sub Section_LostFocus(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles Section.LostFocus
        Section.MaskedText = FormatSection(Section.MaskedText)

    End Sub

    ''' <summary>
    ''' Rotates the three fields' positions: Section takes Township's margin and tab stop, Township
    ''' takes Range's, and Range takes Section's. All originals are captured first because each
    ''' assignment overwrites a slot still needed. Each further call rotates them again.
    ''' </summary>
    Friend Sub LoadSTRLayout()
        Dim thick As Thickness = Township.Margin
        Dim tThick As Thickness = TownshipLabel.Margin
        Dim tab As Integer = CInt(Township.TabIndex)
        Dim rngThick As Thickness = Range.Margin
        Dim rngTThick As Thickness = RangeLabel.Margin
        Dim rngTab As Integer = CInt(Range.TabIndex)
        Dim sectionThick As Thickness = Section.Margin
        Dim sectionTThick As Thickness = SectionLabel.Margin
        Dim sectionTab As Integer = CInt(Section.TabIndex)

        Section.Margin = thick
        SectionLabel.Margin = tThick
        Section.TabIndex = tab
        ' Keeps the government lot button level with the section label's new position, 2 units
        ' below its top.
        Me.SearchGovernmentLotsButton.Margin = New Thickness(Me.SearchGovernmentLotsButton.Margin.Left, SectionLabel.Margin.Top + 2, Me.SearchGovernmentLotsButton.Margin.Right, Me.SearchGovernmentLotsButton.Margin.Bottom)
        Township.Margin = rngThick
        TownshipLabel.Margin = rngTThick
        Township.TabIndex = rngTab
        Range.Margin = sectionThick
        RangeLabel.Margin = sectionTThick
        Range.TabIndex = sectionTab

    End Sub

    Private Sub InstrumentCombo_SelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Controls.SelectionChangedEventArgs) Handles InstrumentCombo.SelectionChanged
        If Me.InstrumentTypeRadio.IsChecked Then
            If InstrumentCombo.SelectedItem Is Nothing Then
                Exit Sub

            End If
            Try
                Dim instrument As Instrument = CType(InstrumentCombo.SelectedItem, Instrument)
                ' Setting the combo's Text to the instrument's group name lets the combo pick the
                ' field set with that name. Instruments without a group clear both the set and the
                ' grid.
                If instrument.CustomFieldGroup IsNot Nothing Then
                    Debug.WriteLine("Setting extended name: " & instrument.CustomFieldGroup.GroupName)
                    ExtendedFieldSetCombo.Text = instrument.CustomFieldGroup.GroupName

                Else
                    ExtendedFieldSetCombo.SelectedIndex = -1
                    ExtendedGrid.ItemsSource = Nothing

                End If

            Catch ex As Exception

            End Try

        End If

    End Sub

    Private Sub ExtendedGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Input.KeyEventArgs) Handles ExtendedGrid.KeyDown
        Select Case e.Key
            ' Enter only moves focus to the Search button; the search itself still needs a click.
            Case Key.Enter
                Me.SearchButton.Focus()

        End Select

    End Sub

    Private Sub SubdivisionCombo_SelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Controls.SelectionChangedEventArgs) Handles SubdivisionCombo.SelectionChanged
        ' Fires on any change, including a cleared selection; the clearing paths disable the
        ' button again afterwards.
        Me.SubInfoButton.IsEnabled = True

    End Sub

    Private Sub CriteriaGroup1_Loaded(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles CriteriaGroup1.Loaded
    End Sub

    Private Sub SubInfoButton_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles SubInfoButton.Click
        Dim subInfo As New Subdivision
        ' SubdivisionCombo has no SelectedValuePath, so SelectedValue is the Subdivision item
        ' itself. The instance created on the line before is replaced here.
        subInfo = CType(Me.SubdivisionCombo.SelectedValue, Subdivision)
        If subInfo Is Nothing = False Then
            Dim frmSub As New frmSubdivisionUnits
            frmSub.SubID = subInfo.SubdivisionID
            frmSub.txtSubName.Text = subInfo.SubdivisionName.ToString
            frmSub.EditMode = False
            frmSub.bReadOnly = True
            frmSub.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            ' Opens the subdivision form read-only and modeless, centred on the screen.
            frmSub.Show()
        End If
    End Sub

    Private Sub SearchCriteria_Loaded(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles Me.Loaded
        ' Read on every Loaded, so an option changed between loads takes effect the next time the
        ' panel is shown.
        SectionPicker.UseSixtyFourthsSections = GetOption(Utilities.OptionKeys.GlobalKeys.Instance.UseSixtyFourthSections) = "yes"
    End Sub

    ''' <summary>
    ''' Hides the lookup button unless all three values are present and some cached lot matches
    ''' them. Leading zeros are ignored on both sides, so a section of "05" matches a stored "5".
    ''' The first call with all three filled triggers the database load.
    ''' </summary>
    Private Sub ToggleGovernmentLotSearch()
        If Me.Range.Value = "" Or Me.Section.Value = "" Or Me.Township.Value = "" Then
            Me.SearchGovernmentLotsButton.Visibility = Windows.Visibility.Collapsed
            Exit Sub

        End If
        If (From x In GovernmentLots Where x.Section.TrimStart("0"c) = Me.Section.Value.ToString.TrimStart("0"c) And x.Range.TrimStart("0"c) = Me.Range.Value.ToString.TrimStart("0"c) And x.Township.TrimStart("0"c) = Me.Township.Value.ToString.TrimStart("0"c)).Any Then
            Me.SearchGovernmentLotsButton.Visibility = Windows.Visibility.Visible

        Else
            Me.SearchGovernmentLotsButton.Visibility = Windows.Visibility.Collapsed

        End If

    End Sub

    Private Sub SearchGovernmentLotsButton_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles SearchGovernmentLotsButton.Click
        Dim glForm As New frmGovernmentLotLookup
        With glForm
            Dim criteria As New frmGovernmentLotLookup.TrsCriteria
            ' Each value is formatted, stripped and padded to 3 digits before conversion. The
            ' padding turns an empty result into "000", so it converts to 0 instead of failing;
            ' "7" becomes "007" and then 7.
            criteria.range = CInt(StripChars(FormatRge(Me.Range.Value)).PadLeft(3, "0"c))
            criteria.section = CInt(StripChars(FormatSection(Me.Section.Value)).PadLeft(3, "0"c))
            criteria.township = CInt(StripChars(FormatTwp(Me.Township.Value)).PadLeft(3, "0"c))
            .SearchTrs = criteria
        End With
        ' Modal dialog owned by MainForm; the panel waits until the lookup closes.
        glForm.ShowDialog(MainForm)

    End Sub

    Private Sub Section_ValueChanged(ByVal sender As System.Object, ByVal e As Telerik.Windows.RadRoutedEventArgs) Handles Section.ValueChanged
        ' Each of the three value handlers re-runs the check so the button tracks the current
        ' township, range and section.
        ToggleGovernmentLotSearch()

    End Sub

    Private Sub Township_ValueChanged(ByVal sender As System.Object, ByVal e As Telerik.Windows.RadRoutedEventArgs) Handles Township.ValueChanged
        ToggleGovernmentLotSearch()

    End Sub

    Private Sub Range_ValueChanged(ByVal sender As System.Object, ByVal e As Telerik.Windows.RadRoutedEventArgs) Handles Range.ValueChanged
        ToggleGovernmentLotSearch()

    End Sub
#End Region 'Methods

End Class
