' Loads search options and lookup lists once on a background worker, then lays out and binds the
' criteria panel on the UI thread. A search request copies every filled criteria field into a
' fresh DocSearchEngine. If it holds any criteria, the ScrollUpCriteria storyboard plays, and its
' Completed handler starts the query. QueryComplete fills the results grid and raises
' OnShowResults. Modify and New Search play ShowCriteria, whose completion hides the cover and
' raises OnShowCriteria. Both Completed handlers are attached only in AfterBackgroundLoad, so
' searches start only after a successful load.
Imports System.Windows
Imports System.Windows.Media.Animation
Imports Telerik.Windows.Controls

Public Class DocumentSearch
    Inherits System.Windows.Controls.UserControl

    ''' <summary>
    ''' When true, LoadCities is skipped, the city label and combo are collapsed, and subdivisions
    ''' are bound instead of cities.
    ''' </summary>
    Private _subdivisionOnly As Boolean = False     'Don't let user search for city type lots
    ''' <summary>
    ''' Only takes effect when _useMetes is false, because LoadLayout checks the metes layout first.
    ''' </summary>
    Private _sectionFirst As Boolean = False        'Display Section/General Location by Default
    ''' <summary>
    ''' The three show flags set the Visibility of each custom field and of its label together.
    ''' </summary>
    Private _showCustom1 As Boolean = False
    Private _showCustom2 As Boolean = False
    Private _showCustom3 As Boolean = False
    ''' <summary>
    ''' An empty custom label leaves the label content from the XAML unchanged, but the empty string
    ''' is still stored in the field's Tag.
    ''' </summary>
    Private _custom1Label As String = String.Empty
    Private _custom2Label As String = String.Empty
    Private _custom3Label As String = String.Empty
    Private _assessorLabel As String = String.Empty
    ''' <summary>
    ''' A blank value falls back to "Volume" for the main VolCert label, but the related VolCert
    ''' label always gets this raw value.
    ''' </summary>
    Private _volCertLabel As String = String.Empty
    Private _showVolCert As Boolean = False
    ''' <summary>
    ''' Collapsed when the docsearch_hide_rural_lot option is exactly "yes", otherwise Visible; it
    ''' applies to GovLot and its label.
    ''' </summary>
    Private _lotVisibility As Visibility
    ''' <summary>
    ''' Switches the layout to abstract and survey fields and makes AddCriteriaToEngine check the
    ''' metes-and-bounds filter before the TRS one.
    ''' </summary>
    Private _useMetes As Boolean = False

    ''' <summary>
    ''' Because the field is WithEvents, reassigning it in AddCriteriaToEngine moves the
    ''' QueryComplete handler to the new engine. Handlers added with AddHandler stay on the engine
    ''' they were added to.
    ''' </summary>
    Private WithEvents _queryEngine As New DocSearchEngine
    ''' <summary>
    ''' DoWork runs on a worker thread; RunWorkerCompleted is raised back on the thread that started
    ''' it, which is the UI thread here.
    ''' </summary>
    Private WithEvents _loader As New ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Set before the worker starts and cleared again only when loading fails, so a later Loaded
    ''' event can retry.
    ''' </summary>
    Private _loadStarted As Boolean = False
    Public Event OnShowCriteria()
    Public Event OnShowResults()

    ''' <summary>
    ''' Returns whichever engine is current; AddCriteriaToEngine replaces it on every search
    ''' request.
    ''' </summary>
    Public ReadOnly Property SearchEngine() As DocSearchEngine
        Get
            Return _queryEngine
        End Get
    End Property

    ''' <summary>
    ''' Sets the Telerik theme for the whole application. InitializeComponent is skipped in the
    ''' designer, so named parts are never built there.
    ''' </summary>
    Public Sub New()

        StyleManager.ApplicationTheme = New Office_SilverTheme

        If ComponentModel.DesignerProperties.GetIsInDesignMode(Me) = False Then InitializeComponent()

    End Sub

    ''' <summary>
    ''' Setting the flag before RunWorkerAsync keeps a second Loaded event from starting the worker
    ''' again while it is still busy.
    ''' </summary>
    Private Sub DocumentSearch_Loaded(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles Me.Loaded
        ' Loading runs once; Loaded fires again whenever the control is reloaded.
        If _loadStarted Then Return
        _loadStarted = True
        _loader.RunWorkerAsync()

    End Sub

    ''' <summary>
    ''' Runs on the worker thread. LoadSettings must come first, because the city step and the
    ''' layout read the flags it sets.
    ''' </summary>
    Private Sub DoBackgroundLoading()
        LoadSettings()
        LoadSubs()
        If _subdivisionOnly = False Then LoadCities()
        LoadInstruments()
        LoadBooks()
        LoadExtendedFieldSets()
        LoadDepartments()
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after a successful load. It applies the layout, then binds the lists
    ''' that the worker stored on SearchCriteria1.
    ''' </summary>
    Private Sub AfterBackgroundLoad()
        LoadLayout()
        LoadViews()
        Me.SearchCriteria1.BindInstruments()
        Me.SearchCriteria1.BindBooks()
        Me.SearchCriteria1.BindExtendedFieldSets()
        Me.SearchCriteria1.BindDepartments()
        If _subdivisionOnly = True Then
            Me.SearchCriteria1.BindSubdivisions()
        Else
            Me.SearchCriteria1.BindCities()
        End If
        ' The handler reads the _queryEngine field when it fires, so it shows the current engine's
        ' ValidatedDisplayString. It is attached only to the engine that exists at this point.
        With CType(_queryEngine, IProgressableReadOnly)
            AddHandler .ProcessComplete, Sub()
                                             Me.SearchCriteria1.UserMessage.Text = _queryEngine.ValidatedDisplayString()
                                         End Sub
            .Start()
        End With

        ' The query starts only from this Completed handler, so SearchCriteria1_SearchRequested
        ' just begins the storyboard.
        Dim sb As Storyboard = Me.FindResource("ScrollUpCriteria")
        AddHandler sb.Completed, Sub()
                                     StartSearch()
                                 End Sub

        Dim ps As Storyboard = Me.FindResource("ShowCriteria")
        AddHandler ps.Completed, Sub()
                                     ShowSearchCompleted()
                                 End Sub
    End Sub

    ''' <summary>
    ''' Each Boolean flag is true only for an exact "yes". Appending "" turns a missing (Nothing)
    ''' option into an empty string.
    ''' </summary>
    Private Sub LoadSettings()
        _subdivisionOnly = IIf(GetOption("lgl_subdiv_only") = "yes", True, False)
        _sectionFirst = IIf(GetOption("use_str") = "yes", True, False)
        _showCustom1 = IIf(GetOption("show_custom1") = "yes", True, False)
        _showCustom2 = IIf(GetOption("show_custom2") = "yes", True, False)
        _showCustom3 = IIf(GetOption("show_custom3") = "yes", True, False)
        _custom1Label = GetOption("legal_custom1_label") & ""
        _custom2Label = GetOption("legal_custom2_label") & ""
        _custom3Label = GetOption("legal_custom3_label") & ""
        _assessorLabel = GetOption("assessor_tab_label") & ""
        _volCertLabel = GetOption("volcert_display") & ""
        ' & binds tighter than =, so the concatenated value is what gets compared with "yes".
        _showVolCert = (GetOption("show_volcert") & "" = "yes")
        _lotVisibility = GetConvertedOption("docsearch_hide_rural_lot", "yes")
        _useMetes = GetOption("use_metes") & "" = "yes"

        ' PadTRS is true for any value other than "yes", including a missing option.
        If GetOption("use_trs_prefix") <> "yes" Then
            _queryEngine.PadTRS = True
        Else
            _queryEngine.PadTRS = False
        End If

    End Sub

    ''' <summary>
    ''' Reads the first stored value for the key straight from the Options table. Returns Collapsed
    ''' only when it equals value. A missing key yields Nothing, which VB compares as an empty
    ''' string, so the result is Visible.
    ''' </summary>
    Private Function GetConvertedOption(ByVal key As String, ByVal value As String) As Visibility
        Dim dc As New ServerDataDC
        Dim ov = (From o In dc.Options
                  Where o.OptionKey = key
                  Select o.OptionValue).FirstOrDefault
        If ov = value Then
            Return Visibility.Collapsed
        Else
            Return Visibility.Visible
        End If

    End Function

    ''' <summary>
    ''' Applies the option flags to SearchCriteria1's controls; the metes layout overrides the
    ''' section-first layout.
    ''' </summary>
    Private Sub LoadLayout()
        If _subdivisionOnly = True Then
            SearchCriteria1.CityLabel.Visibility = Windows.Visibility.Collapsed
            SearchCriteria1.CityCombo.Visibility = SearchCriteria1.CityLabel.Visibility
        End If

        ' Metes mode hides township, range and the section picker and shows abstract and survey
        ' fields. It then gives Section and GovLot fixed widths and margins so they line up below
        ' them.
        If _useMetes = True Then
            SearchCriteria1.TownshipLabel.Visibility = Windows.Visibility.Collapsed
            SearchCriteria1.Township.Visibility = Windows.Visibility.Collapsed
            SearchCriteria1.RangeLabel.Visibility = Windows.Visibility.Collapsed
            SearchCriteria1.Range.Visibility = Windows.Visibility.Collapsed
            SearchCriteria1.SectionPicker.Visibility = Windows.Visibility.Collapsed
            SearchCriteria1.AbstractNumberLabel.Visibility = Windows.Visibility.Visible
            SearchCriteria1.AbstractNumber.Visibility = Windows.Visibility.Visible
            SearchCriteria1.AbstractNumber.Width = 183.257
            SearchCriteria1.SurveyNameLabel.Visibility = Windows.Visibility.Visible
            SearchCriteria1.SurveyName.Visibility = Windows.Visibility.Visible
            SearchCriteria1.SurveyName.Width = 183.257
            SearchCriteria1.Section.Width = 183.257
            SearchCriteria1.Section.Margin = New Thickness(0, 241, 26, 0)
            SearchCriteria1.GovLot.Width = 183.257
            SearchCriteria1.GovLot.Margin = New Thickness(0, 271, 26, 0)
        ElseIf _sectionFirst = True Then
            SearchCriteria1.LoadSTRLayout()
        End If


        ' The Tag receives the label even when it is empty; the visible label content changes only
        ' when it is not empty.
        SearchCriteria1.AssessorNumber.Tag = _assessorLabel

        ' IIf returns Object, which is converted back to Visibility on assignment; each label
        ' follows the Visibility of its field.
        SearchCriteria1.Custom1.Visibility = IIf(_showCustom1, Windows.Visibility.Visible, Windows.Visibility.Collapsed)
        SearchCriteria1.Custom1Label.Visibility = SearchCriteria1.Custom1.Visibility
        SearchCriteria1.Custom1.Tag = _custom1Label
        If _custom1Label <> String.Empty Then SearchCriteria1.Custom1Label.Content = _custom1Label
        SearchCriteria1.Custom2.Visibility = IIf(_showCustom2, Windows.Visibility.Visible, Windows.Visibility.Collapsed)
        SearchCriteria1.Custom2Label.Visibility = SearchCriteria1.Custom2.Visibility
        SearchCriteria1.Custom2.Tag = _custom2Label
        If _custom2Label <> String.Empty Then SearchCriteria1.Custom2Label.Content = _custom2Label
        SearchCriteria1.Custom3.Visibility = IIf(_showCustom3, Windows.Visibility.Visible, Windows.Visibility.Collapsed)
        SearchCriteria1.Custom3Label.Visibility = SearchCriteria1.Custom3.Visibility
        SearchCriteria1.Custom3.Tag = _custom3Label
        If _custom3Label <> String.Empty Then SearchCriteria1.Custom3Label.Content = _custom3Label

        If _assessorLabel <> String.Empty Then SearchCriteria1.AssessorLabel.Content = _assessorLabel

        ' The VolCert grid column is widened to one star only when shown; otherwise it keeps its
        ' XAML width.
        Dim volVis As Visibility = If(_showVolCert, Windows.Visibility.Visible, Windows.Visibility.Collapsed)
        If _showVolCert Then
            SearchCriteria1.VolCertColumn.Width = New GridLength(1, GridUnitType.Star)
        End If
        SearchCriteria1.VolCert.Visibility = volVis
        SearchCriteria1.VolCertLabel.Visibility = volVis
        ' _volCertLabel is never Nothing here, because of the & "" in LoadSettings, so Trim can
        ' run directly.
        SearchCriteria1.VolCertLabel.Content = If(_volCertLabel.Trim = "", "Volume", _volCertLabel)

        SearchCriteria1.RelatedVolCert.Visibility = volVis
        SearchCriteria1.RelatedVolCertLabel.Visibility = volVis
        SearchCriteria1.RelatedVolCertLabel.Content = _volCertLabel

        ' The main and related book and page fields share the same label text.
        SearchCriteria1.BookLabel.Content = BookLabel
        SearchCriteria1.RelatedBookLabel.Content = BookLabel
        SearchCriteria1.PageLabel.Content = PageLabel
        SearchCriteria1.RelatedPageLabel.Content = PageLabel

        ' Runs after the metes branch, so this setting decides GovLot visibility in either layout.
        SearchCriteria1.GovLot.Visibility = _lotVisibility
        SearchCriteria1.GovLotLabel.Visibility = _lotVisibility

        ' Puts the caret in the first party box once the layout is done.
        SearchCriteria1.Party1TextBox.Focus()

    End Sub

    ''' <summary>
    ''' Hands every department-instrument row to SearchCriteria1; also rerun when the
    ''' instrument-type list is requested.
    ''' </summary>
    Public Sub LoadInstruments()
        Dim dc As New ServerDataDC
        Dim dis = From di In dc.DeptInstruments
                  Select di

        SearchCriteria1.DepartmentInstruments = dis.ToList

    End Sub

    ''' <summary>
    ''' Fills the shared InstrumentCombo with groups ordered by Name. LoadBookTypes reuses the same
    ''' combo, so it holds whichever list was requested last.
    ''' </summary>
    Public Sub LoadInstrumentGroups()
        Dim dc As New ServerDataDC
        Dim groups = From g In dc.InstrumentGroups
                     Order By g.Name

        ' ItemsSource gets the query itself, not a list, so the rows are read when the combo
        ' enumerates it.
        SearchCriteria1.InstrumentCombo.ItemsSource = groups
        SearchCriteria1.InstrumentCombo.DisplayMemberPath = "Name"

    End Sub

    ''' <summary>
    ''' Replaces the InstrumentCombo items with book types ordered by TypeName and shows TypeName.
    ''' </summary>
    Public Sub LoadBookTypes()
        Dim dc As New ServerDataDC
        Dim types = From t In dc.BookTypes
                     Order By t.TypeName

        SearchCriteria1.InstrumentCombo.ItemsSource = types
        SearchCriteria1.InstrumentCombo.DisplayMemberPath = "TypeName"

    End Sub

    ''' <summary>
    ''' Collects each distinct non-null Book value from DocInstruments, then orders the values.
    ''' </summary>
    Public Sub LoadBooks()
        Dim dc As New ServerDataDC
        Dim bks = (From di In dc.DocInstruments
                  Where Not di.Book Is Nothing
                  Select di.Book).Distinct
        Dim bksort = From Book In bks
                     Order By Book
                     Select Book

        SearchCriteria1.Books = bksort.ToList

    End Sub

    Public Sub LoadExtendedFieldSets()
        SearchCriteria1.ExtendedFieldSets = _queryEngine.GetExtendedFieldSets.ToList

    End Sub

    ''' <summary>
    ''' Uses a new DocSearchEngine rather than _queryEngine to fetch the fields of one field set
    ''' into the extended grid.
    ''' </summary>
    Public Sub LoadExtendedFields(ByVal fieldSetID As Integer)
        Dim engine As New DocSearchEngine
        SearchCriteria1.ExtendedGrid.ItemsSource = engine.GetExtendedFields(fieldSetID)
        Dim temp = SearchCriteria1.ExtendedGrid
        temp = Nothing

    End Sub

    ''' <summary>
    ''' Cities are ordered by CityName; this runs only when subdivision-only mode is off.
    ''' </summary>
    Public Sub LoadCities()
        Dim dc As New ServerDataDC
        Dim cities = From c In dc.Cities
                     Order By c.CityName
                     Select c

        SearchCriteria1.Cities = cities.ToList
    End Sub

    Public Sub LoadSubs()
        Dim dc As New ServerDataDC
        Dim subs = From ss In dc.Subdivisions
                     Order By ss.SubdivisionName
                     Select ss

        SearchCriteria1.Subdivisions = subs.ToList
    End Sub

    ''' <summary>
    ''' Puts a pseudo-department with DeptID -1 ahead of the user's departments. Union also drops
    ''' duplicate entries. AddCriteriaToEngine treats this name as no department filter.
    ''' </summary>
    Public Sub LoadDepartments()
        Dim allDepts As New List(Of Department)
        allDepts.Add(New Department With {.DeptName = "All Departments", .DeptID = -1})
        Dim depts = allDepts.Union(From d In _queryEngine.GetUserDepts Select d)

        SearchCriteria1.Departments = depts.ToList

    End Sub

    ''' <summary>
    ''' Fills the results view picker with the user's saved grid views of the Search type.
    ''' </summary>
    Public Sub LoadViews()
        Dim vm As New GridViews.GridViewManager
        SearchResults1.GridViewList.ItemsSource = vm.GetUserGridViewList(GridViews.GridViewTypeEnum.Search)

    End Sub
    'loads dropdown with available book types
    Private Sub SearchCriteria1_BookTypesLoadRequest() Handles SearchCriteria1.BookTypesLoadRequest
        LoadBookTypes()
    End Sub

    ''' <summary>
    ''' Reloads the extended-field grid whenever another field set is chosen.
    ''' </summary>
    Private Sub SearchCriteria1_ExtendedFieldSetChanged(ByVal fieldSet As ExtendedFieldSetDetail) Handles SearchCriteria1.ExtendedFieldSetChanged
        LoadExtendedFields(fieldSet.FieldSetID)
    End Sub

    'loads instrument groups in dropdown
    Private Sub SearchCriteria1_InstrumentGroupsLoadRequest() Handles SearchCriteria1.InstrumentGroupsLoadRequest
        LoadInstrumentGroups()
    End Sub

    'loads instruments in dropdown
    Private Sub SearchCriteria1_InstrumentTypesLoadRequest() Handles SearchCriteria1.InstrumentTypesLoadRequest
        LoadInstruments()
    End Sub

    'starts the search
    Private Sub SearchCriteria1_SearchRequested() Handles SearchCriteria1.SearchRequested
        ' Rebuilds the engine from the form first, so HasCriteria checks only what is on screen
        ' now. An empty form shows a popup and beeps instead of searching.
        AddCriteriaToEngine()
        If _queryEngine.HasCriteria() Then

            CoverAni.Visibility = Windows.Visibility.Visible
            CoverText.Text = "Searching..."
            CoverText.Visibility = Windows.Visibility.Visible

            Dim sb As Storyboard = Me.FindResource("ScrollUpCriteria")
            sb.Begin()
        Else
            Dim sb As Storyboard = Me.FindResource("ShowPopup")

            PopupMessage.Text = "Please enter your search criteria"
            sb.Begin()
            Beep()
        End If

    End Sub

    ''' <summary>
    ''' Each call builds a new engine, so filters from an earlier search never carry over. Only
    ''' PadTRS is copied from the previous engine.
    ''' </summary>
    Private Sub AddCriteriaToEngine()
        Dim engine As New DocSearchEngine()
        If Not _queryEngine Is Nothing Then engine.PadTRS = _queryEngine.PadTRS
        _queryEngine = engine

        With SearchCriteria1 'get Doc Record Criteria
            Dim dateFrom As Date? = .RecordDateFrom.SelectedDate
            Dim dateTo As Date? = .RecordDateTo.SelectedDate
            ' A start date without a time starts at midnight.
            If dateFrom.HasValue Then
                If Not String.IsNullOrEmpty(.RecordTimeFrom.MaskedText) Then
                    dateFrom = Date.Parse(dateFrom.Value.ToShortDateString + " " + .RecordTimeFrom.MaskedText)
                Else
                    dateFrom = Date.Parse(dateFrom.Value.ToShortDateString + " 12:00 AM")
                End If
            End If
            ' An end date without a time is stretched to the last second of that day. For example,
            ' 3/5 00:00 plus one day is 3/6 00:00, minus one second is 3/5 23:59:59.
            If dateTo.HasValue Then
                If Not String.IsNullOrEmpty(.RecordTimeTo.MaskedText) Then
                    dateTo = Date.Parse(dateTo.Value.ToShortDateString + " " + .RecordTimeTo.MaskedText)
                Else
                    dateTo = dateTo.Value.AddDays(1).AddSeconds(-1)
                End If
            End If
            ' An open end is bounded by the current time, and an open start by 1/1/1900.
            If dateFrom.HasValue And dateTo.HasValue Then
                _queryEngine.AddRecordRangeFilter(dateFrom, dateTo)
            ElseIf dateFrom.HasValue Then
                _queryEngine.AddRecordRangeFilter(dateFrom, Now)
            ElseIf dateTo.HasValue Then
                _queryEngine.AddRecordRangeFilter(Date.Parse("1/1/1900"), dateTo)
            End If
        End With

        'doc number criteria
        With SearchCriteria1
            Dim docNumberFrom = .DocNumberFrom.MaskedText
            Dim docNumberTo = .DocNumberTo.MaskedText
            ' Nothing becomes empty, so a range with only one bound is still passed with the other
            ' bound empty.
            If docNumberFrom Is Nothing Then docNumberFrom = String.Empty
            If docNumberTo Is Nothing Then docNumberTo = String.Empty
            If Not String.IsNullOrEmpty(docNumberFrom) Or Not String.IsNullOrEmpty(docNumberTo) Then _queryEngine.AddDocNumberRange(docNumberFrom, docNumberTo)
        End With

        'get Party 1 Filter
        If Not String.IsNullOrEmpty(SearchCriteria1.Party1TextBox.MaskedText) Then
            Dim party1SearchType As SearchType
            Dim party1Type As PartyType

            ' Index 0, 1 and 2 map to begins with, ends with and contains. Any other index, such
            ' as -1, leaves the variable at its enum default.
            Select Case SearchCriteria1.Party1SearchCombo.SelectedIndex
                Case 0
                    party1SearchType = SearchType.BeginsWith
                Case 1
                    party1SearchType = SearchType.EndsWith
                Case 2
                    party1SearchType = SearchType.Contains
            End Select

            ' Index 0, 1 and 2 map to grantor, grantee and both; any other index leaves the enum
            ' default.
            Select Case SearchCriteria1.Party1TypeCombo.SelectedIndex
                Case 0
                    party1Type = PartyType.Grantor
                Case 1
                    party1Type = PartyType.Grantee
                Case 2
                    party1Type = PartyType.Both
            End Select

            _queryEngine.AddPartyFilter(SearchCriteria1.Party1TextBox.MaskedText, party1Type, party1SearchType)
        End If

        'get Party 2 Filter
        If Not String.IsNullOrEmpty(SearchCriteria1.Party2TextBox.MaskedText) Then
            ' Party 2 follows the same index mapping as party 1 and adds a second party filter
            ' alongside it.
            Dim party2SearchType As SearchType
            Dim party2Type As PartyType

            Select Case SearchCriteria1.Party2SearchCombo.SelectedIndex
                Case 0
                    party2SearchType = SearchType.BeginsWith
                Case 1
                    party2SearchType = SearchType.EndsWith
                Case 2
                    party2SearchType = SearchType.Contains
            End Select

            Select Case SearchCriteria1.Party2TypeCombo.SelectedIndex
                Case 0
                    party2Type = PartyType.Grantor
                Case 1
                    party2Type = PartyType.Grantee
                Case 2
                    party2Type = PartyType.Both
            End Select

            _queryEngine.AddPartyFilter(SearchCriteria1.Party2TextBox.MaskedText, party2Type, party2SearchType)
        End If

        'Get Department Filter
        With SearchCriteria1
            ' "All Departments" and empty text add no filter. Other text is looked up by name, and
            ' an unmatched name (-1) adds none.
            If .DeptList.Text = "All Departments" Then
            ElseIf Not String.IsNullOrEmpty(.DeptList.Text) Then
                Dim deptID = GetDeptID(.DeptList.Text)
                If deptID >= 0 Then _queryEngine.AddDepartmentFilter(deptID)
            End If
        End With

        With SearchCriteria1 'get Instrument Filter
            ' The radio button decides which type SelectedItem is converted to, so the combo must
            ' hold the list loaded for that radio. A missing selection adds no filter.
            If .InstrumentTypeRadio.IsChecked Then
                Dim instrument As Instrument
                instrument = SearchCriteria1.InstrumentCombo.SelectedItem

                If Not instrument Is Nothing Then _queryEngine.AddInstrumentFilter(instrument.InstrumentID)

            ElseIf .InstrumentGroupRadio.IsChecked Then
                Dim instrumentGroup As InstrumentGroup
                instrumentGroup = SearchCriteria1.InstrumentCombo.SelectedItem
                If Not instrumentGroup Is Nothing Then _queryEngine.AddInstrumentGroupFilter(instrumentGroup.ID)

            ElseIf .BookTypeRadio.IsChecked Then
                Dim bookType As BookType
                bookType = SearchCriteria1.InstrumentCombo.SelectedItem
                If Not bookType Is Nothing Then _queryEngine.AddBookTypeFilter(bookType.BookTypeID)
            End If
        End With

        'Get Book Page Filter
        With SearchCriteria1
            Dim book = .Book.Text
            Dim page = .Page.MaskedText
            Dim volCert = .VolCert.MaskedText
            ' Nothing concatenates as empty, so the filter is skipped only when book, page and
            ' volume are all empty.
            If Not book & page & volCert = "" Then
                _queryEngine.AddBookPageFilter(book, page, volCert)
            End If
        End With

        'Get City/Subdivision/Block/Lot Filter
        With SearchCriteria1
            ' A missing selection leaves the ID at 0, which counts as no city or subdivision.
            Dim city = CType(.CityCombo.SelectedItem, City)
            Dim sub1 = CType(.SubdivisionCombo.SelectedItem, Subdivision)
            Dim cityID As Integer = 0
            Dim subID As Integer = 0
            Dim block = .Block.MaskedText
            Dim lotFrom = .LotFrom.MaskedText
            Dim lotTo = .LotTo.MaskedText

            If Not city Is Nothing Then
                cityID = city.CityID
            End If

            If Not sub1 Is Nothing Then
                subID = sub1.SubdivisionID
            End If

            ' City, subdivision, block or LotFrom triggers the filter; LotTo alone does not.
            If cityID > 0 Or subID > 0 Or Not block & lotFrom = "" Then
                _queryEngine.AddCityFilter(cityID, subID, block, lotFrom, lotTo)
            End If
        End With

        'T/R/S and Metes/Bounds Criteria
        With SearchCriteria1
            ' In metes mode with every metes field empty, the TRS branch is still tested,
            ' including the hidden township and range boxes.
            If _useMetes AndAlso .AbstractNumber.MaskedText & .SurveyName.MaskedText & .Section.MaskedText & .Legal.MaskedText & .GovLot.MaskedText <> "" Then
                _queryEngine.AddMetesAndBoundsFilter(.AbstractNumber.MaskedText, .SurveyName.MaskedText, .Section.MaskedText, .Legal.MaskedText, .GovLot.MaskedText)
            ElseIf .Township.MaskedText & .Range.MaskedText & .Section.MaskedText & .Legal.MaskedText & .GovLot.MaskedText <> "" Then
                _queryEngine.AddTRSFilter(.Township.MaskedText, .Range.MaskedText, .Section.MaskedText, .Legal.MaskedText, .GovLot.MaskedText)
            End If

        End With

        'Get Extended Field Filters
        For Each efd As ExtendedFieldDetail In SearchCriteria1.ExtendedGrid.Items
            ' Boolean fields filter only when checked true; an unset or false value adds nothing.
            ' Other types filter on any non-empty value.
            If efd.Type = "bool" Then
                If Not efd.Value Is Nothing AndAlso efd.Value = True Then
                    _queryEngine.AddExtendedFilter(efd.FieldID, efd.Value)
                End If
            Else
                If Not String.IsNullOrEmpty(efd.Value) Then
                    _queryEngine.AddExtendedFilter(efd.FieldID, efd.Value)
                End If
            End If
        Next

        With SearchCriteria1
            If Not String.IsNullOrEmpty(.FileNumber.MaskedText) Then _queryEngine.AddFileNumberFilter(.FileNumber.MaskedText)
            If Not String.IsNullOrEmpty(.DocNotes.MaskedText) Then _queryEngine.AddDocNotesFilter(.DocNotes.MaskedText)
            If Not String.IsNullOrEmpty(.LegalNotes.MaskedText) Then _queryEngine.AddLegalNotesFilter(.LegalNotes.MaskedText)
            If Not String.IsNullOrEmpty(.AssessorNumber.MaskedText) Then _queryEngine.AddAssessorNumberFilter(.AssessorNumber.MaskedText)

            If Not String.IsNullOrEmpty(.Custom1.MaskedText) Then _queryEngine.AddCustom1Filter(.Custom1.MaskedText)
            If Not String.IsNullOrEmpty(.Custom2.MaskedText) Then _queryEngine.AddCustom2Filter(.Custom2.MaskedText)
            If Not String.IsNullOrEmpty(.Custom3.MaskedText) Then _queryEngine.AddCustom3Filter(.Custom3.MaskedText)
        End With


        With SearchCriteria1
            ' Related criteria come from Value rather than MaskedText and are added when any of
            ' the four is filled.
            If .RelatedDocNum.Value & .RelatedBook.Value & .RelatedPage.Value & .RelatedVolCert.Value <> "" Then _queryEngine.AddRelatedFilter(.RelatedDocNum.Value, .RelatedBook.Value, .RelatedPage.Value, .RelatedVolCert.Value)
        End With

    End Sub

    ''' <summary>
    ''' Called from the ScrollUpCriteria Completed handler after the criteria panel has scrolled
    ''' away.
    ''' </summary>
    Public Sub StartSearch()
        Debug.WriteLine("Starting search...")
        _queryEngine.StartQuery()
    End Sub

    ''' <summary>
    ''' Binds the results with asynchronous loading. It then picks a view name in the order Rural,
    ''' City, Party and matches the extended columns to the selected field set. Finally it selects
    ''' the first row and reveals the grid.
    ''' </summary>
    Private Sub _queryEngine_QueryComplete(ByVal results As System.Collections.IList) Handles _queryEngine.QueryComplete

        Debug.WriteLine("Loading results...")
        SearchResults1.ResultsGrid.DataLoadMode = GridView.DataLoadMode.Asynchronous
        SearchResults1.ResultsGrid.ItemsSource = CType(results, System.Collections.IList) 'reuse, refresh

        If _queryEngine.RuralSearch Then
            SearchResults1.GridViewList.Text = "Rural"
        ElseIf _queryEngine.CitySearch Then
            SearchResults1.GridViewList.Text = "City"
        Else
            SearchResults1.GridViewList.Text = "Party"
        End If

        If Not SearchCriteria1.ExtendedFieldSetCombo.SelectedItem Is Nothing Then
            Dim fs As ExtendedFieldSetDetail = SearchCriteria1.ExtendedFieldSetCombo.SelectedItem
            SearchResults1.LoadExtendedFieldColumns(_queryEngine.GetExtendedFields(fs.FieldSetID))
        Else
            SearchResults1.RemoveExtendedColumns()

        End If
        ' Clears the sidebar first, so it stays empty when there are no rows and otherwise shows
        ' the first row.
        SearchResults1.DocSidebar.DataContext = Nothing

        If SearchResults1.ResultsGrid.Items.Count > 0 Then
            SearchResults1.ResultsGrid.SelectedItem = SearchResults1.ResultsGrid.Items(0)
            SearchResults1.SetSidebarDC()
        End If

        Debug.WriteLine("Done.")

        SearchResults1.CriteriaList.Text = _queryEngine.GetCriteriaString()

        ' Adding a 10-unit spacer column, forcing a layout pass and removing it again makes the
        ' grid measure its columns again.
        DoScrollFix()

        RaiseEvent OnShowResults()

        Dim sb As Storyboard = Me.FindResource("HideGridCover")
        sb.Begin()
    End Sub

    'This fixes a scrollbar/filter bug, do not remove
    Private Sub DoScrollFix()
        Dim dummyColumn As New GridViewColumn
        dummyColumn.UniqueName = "spacer"
        dummyColumn.Width = New GridViewLength(10)
        SearchResults1.ResultsGrid.Columns.Add(dummyColumn)
        SearchResults1.ResultsGrid.UpdateLayout()
        SearchResults1.ResultsGrid.Columns.Remove(dummyColumn)
    End Sub

    ''' <summary>
    ''' Plays ShowCriteria; its Completed handler hides the searching cover and raises
    ''' OnShowCriteria.
    ''' </summary>
    Public Sub ModifySearch()
        Dim sb As Storyboard = Me.FindResource("ShowCriteria")
        sb.Begin()
    End Sub

    Private Sub ShowSearchCompleted()
        CoverAni.Visibility = Windows.Visibility.Hidden
        CoverText.Visibility = Windows.Visibility.Hidden

        RaiseEvent OnShowCriteria()
    End Sub
    'Pops up user controls to open a document
    Private Sub SearchResults1_DocOpenRequest(ByVal DocID As Integer) Handles SearchResults1.DocOpenRequest
        ' Shows the wait cursor while the document opens. Setting Cursor to Nothing returns to the
        ' inherited cursor.
        Me.Cursor = System.Windows.Input.Cursors.Wait
        OpenDocument(DocID, DocOpenSource.Search, Me)
        Me.Cursor = Nothing
    End Sub

    Private Sub SearchResults1_ModifySearchRequested() Handles SearchResults1.ModifySearchRequested
        ModifySearch()

    End Sub

    ''' <summary>
    ''' Clears every criteria field before showing the panel, unlike Modify, which keeps them.
    ''' </summary>
    Private Sub SearchResults1_NewSearchRequested() Handles SearchResults1.NewSearchRequested
        SearchCriteria1.ClearCriteria()
        ModifySearch()
    End Sub

    Private Sub SearchResults1_ReportRequested() Handles SearchResults1.ReportRequested
        ShowSearchReport()
    End Sub

    ''' <summary>
    ''' Sets MaxResults to 0 on the current engine before fetching its documents. It then reads each
    ''' item's DocID through reflection and skips items without that property. The collected IDs,
    ''' criteria text, tract SQL and the LegalsSearched flag go to a report form shown modally over
    ''' MainForm.
    ''' </summary>
    Private Sub ShowSearchReport()
        Dim colDocs As New Collection
        Me.SearchEngine.MaxResults = 0

        Dim res = Me.SearchEngine.GetDocs
        For Each item In res
            Dim pis = From pi In item.GetType.GetProperties Where pi.Name = "DocID"
            If pis.Any Then
                ' GetValue returns Object; ToString followed by the implicit conversion gives the
                ' Integer ID.
                Dim id As Integer = pis.FirstOrDefault.GetValue(item, Nothing).ToString
                colDocs.Add(id)
            End If
        Next


        Dim f As New frmSearchResultsReport
        f.colDocs = colDocs
        f.sFilters = _queryEngine.GetCriteriaString()
        f.sTract = _queryEngine.GetTractReportSQL
        f.bTract = _queryEngine.LegalsSearched
        f.ShowDialog(MainForm)


    End Sub

    ''' <summary>
    ''' For example, an engine total of 500, a grid total of 500 and 120 rows after the grid filter
    ''' give "Showing 120 of 500 documents found (filtered)". A total of 1000 with 500 rows in the
    ''' grid, none filtered out, gives "Showing 500 of 1000 documents found".
    ''' </summary>
    Private Sub SearchResults1_RowCountChanged() Handles SearchResults1.RowCountChanged
        Dim iTotal As Integer = _queryEngine.ResultsFound
        Dim iFound As Integer

        iFound = SearchResults1.GridItemsTotal
        Dim iFiltered As Integer = SearchResults1.GridItemsFiltered
        Dim sMsg As String
        sMsg = String.Empty
        sMsg = iTotal & " documents found"
        If iFiltered < iTotal Then sMsg = "Showing " & iFiltered & " of " & sMsg
        If iFiltered < iFound Then sMsg = sMsg & " (filtered)"

        SearchResults1.ResultsCount.Text = sMsg
    End Sub

    'Gets the ID of a department based of its formated dept name
    Private Function GetDeptID(ByVal deptName As String) As Integer
        Dim deptID As Integer = -1
        Dim dc As New ServerDataDC
        Dim depts = From d In dc.Departments
                    Where d.DeptName = deptName

        If depts.Any Then
            deptID = depts.FirstOrDefault.DeptID
        End If

        Return deptID
    End Function

    ''' <summary>
    ''' Runs on the worker thread, so everything DoBackgroundLoading calls runs there too.
    ''' </summary>
    Private Sub _loader_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles _loader.DoWork
        DoBackgroundLoading()
    End Sub

    Private Sub _loader_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles _loader.RunWorkerCompleted
        ' On failure the flag is reset so the next Loaded event retries. AfterBackgroundLoad is
        ' skipped, so no layout, bindings or storyboard handlers are set up.
        If e.Error IsNot Nothing Then
            _loadStarted = False
            MessageBox.Show("Unable to load search lists: " & e.Error.Message)
            Return
        End If
        AfterBackgroundLoad()
    End Sub
End Class
