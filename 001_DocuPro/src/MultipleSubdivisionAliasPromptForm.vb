Public Class MultipleSubdivisionAliasPromptForm

    Public Property SubdivisionPrompts As List(Of AutoIndexPrompt)
    Private _isLoaded As Boolean = False
    Private _currentCity As Integer?
    Private _subdivisions As List(Of Subdivision) = Nothing
    Private _fromDoc As Boolean = True


    ''' <summary>
    ''' Key is the document item ID, value is the assigned SubdivisionID.
    ''' </summary>
    Private _addedAliases As New Dictionary(Of Integer, Integer)

    Public Property CurrentCity As Integer?
        Get
            Return _currentCity
        End Get
        Set(value As Integer?)
            _currentCity = value
        End Set
    End Property

    Private ReadOnly Property Subdivisions As List(Of Subdivision)
        Get
            If _subdivisions Is Nothing Then
                Dim dc As New ServerDataDC

                Dim defaultsub As Subdivision
                ' The -1 ID marks the blank "nothing chosen" row that Apply and OK refuse to save.
                defaultsub = New Subdivision With {.SubdivisionID = -1, .SubdivisionName = "", .CityID = -1}

                _subdivisions = (From s In dc.Subdivisions Order By s.SubdivisionName).ToList
                _subdivisions.Insert(0, defaultsub)

            End If

            ' The cached list is copied before filtering, so a city filter never removes rows from
            ' the cache.
            Dim ret = _subdivisions.ToList
            ' When no city is set, the comparison is not true, so the list is left unfiltered. The
            ' "* Subdivision Only" entry (-2) also skips the filter. With a filter, rows with no
            ' CityID are dropped, but the blank default row (SubdivisionID -1) is kept.
            If _currentCity >= 0 Then
                ret = ret.Where(Function(x) CBool(If(x.CityID.HasValue, x.CityID = _currentCity OrElse x.SubdivisionID = -1, False))).ToList
            End If
            Return ret
        End Get
    End Property

    Public ReadOnly Property AddedAliases As Dictionary(Of Integer, Integer)
        Get
            Return _addedAliases
        End Get
    End Property

    Private Sub SubdivisionAliasPromptForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dc As New ServerDataDC

        ' Without prompts from the caller, every unhandled prompt of type 1 is loaded.
        If SubdivisionPrompts Is Nothing OrElse SubdivisionPrompts.Count = 0 Then
            'Get prompts for this item
            SubdivisionPrompts = (From p In dc.AutoIndexPrompts
                                  Where p.Handled = False AndAlso p.AutoIndexPromptType.PromptTypeID = 1).ToList
            _fromDoc = False

        End If

        'Load combobox with distinct prompt values 
        For Each value As String In (From sp As AutoIndexPrompt In SubdivisionPrompts Select sp.ValueFound).Distinct

            Dim item As New ListViewItem With {.Text = value}

            FoundValuesListView.Items.Add(item)
        Next

        FoundValuesListView.SelectedItems.Clear()
        If FoundValuesListView.Items.Count > 0 Then
            FoundValuesListView.Items(0).Selected = True
        End If

        'find the most likely match for subdivision
        LoadCities(dc)
        LoadSubdivisions(dc)

        _isLoaded = True

    End Sub

    Private Sub FoundValuesListView_SelectedIndexChanged(sender As Object, e As EventArgs) Handles FoundValuesListView.SelectedIndexChanged
        ' Binding lists and selecting the first value during Load fire this event. The flag
        ' ignores those calls until both combo boxes are filled.
        If Not _isLoaded Then Exit Sub

        ' Each newly selected value starts with Ignore cleared and a fresh suggestion.
        IgnoreCheckBox.Checked = False
        SelectSubdivisionWarningLabel.Visible = False

        If FoundValuesListView.SelectedItems.Count = 0 Then
            'Nothing selected, disable options
            OptionsGroupBox.Enabled = False
            IgnoreCheckBox.Enabled = False
            AssignSubdivisionComboBox.Text = ""
        Else
            OptionsGroupBox.Enabled = True
            IgnoreCheckBox.Enabled = True
            FindMostLikelyMatch()
        End If

    End Sub

    Private Sub LoadCities(ByRef dataContext As ServerDataDC)

        ' The requested city is restored after binding and then selected in the list.
        Dim savedCity As Integer? = CurrentCity

        CityComboBox.DisplayMember = "CityName"
        CityComboBox.ValueMember = "CityID"

        Dim cities As List(Of City) = (From c In dataContext.Cities).ToList


        Dim defaultcity As New City With {.CityName = "* Subdivision Only", .CityID = -2}
        cities.Insert(0, defaultcity)

        CityComboBox.DataSource = cities

        CurrentCity = savedCity

        If CurrentCity.HasValue Then
            CityComboBox.SelectedValue = CurrentCity
        End If

    End Sub

    Private Sub LoadSubdivisions(Optional ByRef dataContext As ServerDataDC = Nothing)

        If dataContext Is Nothing Then dataContext = New ServerDataDC

        AssignSubdivisionComboBox.DisplayMember = "SubdivisionName"
        AssignSubdivisionComboBox.ValueMember = "SubdivisionId"
        AssignSubdivisionComboBox.DataSource = Subdivisions

        FindMostLikelyMatch()
    End Sub

    Private Sub ApplyButton_Click(sender As Object, e As EventArgs) Handles ApplyButton.Click

        If Not IgnoreCheckBox.Checked AndAlso (AssignSubdivisionComboBox.SelectedIndex = -1 OrElse AssignSubdivisionComboBox.SelectedValue = -1) Then
            'Make sure subdivision is selected
            SelectSubdivisionWarningLabel.Visible = True
            Exit Sub
        End If

        SaveCurrentAlias()

    End Sub

    Private Sub FindMostLikelyMatch()
        If FoundValuesListView.SelectedItems.Count > 0 Then

            Dim bibValue As String = FoundValuesListView.SelectedItems(0).Text

            Dim thisIndex As Integer = -1
            Dim matchIndex As Integer = -1
            Dim matchName As String = ""

            'Loop through all subdivisions
            For Each sub_ As Subdivision In Subdivisions

                'Find which subdivision has the most matching characters and assign it to the combobox
                Dim match As Integer = Me.MatchingCharacters(sub_.SubdivisionName, bibValue)

                ' Because of the strict greater-than, the earliest subdivision with the top score
                ' wins ties. The blank default row scores 0 and comes first.
                If match > matchIndex Then
                    'Match found select subdivision
                    matchIndex = match
                    matchName = sub_.SubdivisionName
                End If

            Next

            ' When several subdivisions share a name, this selects the first one in the combo box.
            thisIndex = AssignSubdivisionComboBox.FindStringExact(matchName) 'returns -1 if not found

            If thisIndex <> -1 Then
                AssignSubdivisionComboBox.SelectedIndex = thisIndex
            End If

        End If
    End Sub

    ''' <summary>
    ''' Save the current alias (if exists) or create a new alias for this item
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SaveCurrentAlias()

        'Save Alias and mark prompt as handled

        Dim dc As New ServerDataDC
        Dim subdivisionId As Integer = CInt(AssignSubdivisionComboBox.SelectedValue)

        For Each lvi As ListViewItem In FoundValuesListView.SelectedItems

            Dim valueFoundMatch As String = lvi.Text

            Dim matchingPrompts As List(Of AutoIndexPrompt) = _
                        (From sp As AutoIndexPrompt In SubdivisionPrompts Where sp.ValueFound = valueFoundMatch).ToList


            If Not IgnoreCheckBox.Checked Then

                'Create new unknown sub alias
                Dim newAlias As New SubdivisionAlias With {
                    .SubdivisionID = subdivisionId,
                    .AliasText = valueFoundMatch}
                dc.SubdivisionAlias.InsertOnSubmit(newAlias)

            End If

            'Remove bad _subdivision prompts
            For Each sp As AutoIndexPrompt In matchingPrompts
                Dim promptId As Integer = sp.PromptID

                'Mark item as handled in database
                Dim realPrompt As AutoIndexPrompt = (From p In dc.AutoIndexPrompts Where p.PromptID = promptId).First

                ' The in-memory prompt is updated too, so the caller's list reflects the change.
                sp.Handled = True
                realPrompt.Handled = True

                If ApplyUpdatesCheckBox.Checked Then
                    ' A later value for the same ItemID replaces the earlier one.
                    AddedAliases(sp.AutoIndexFieldEntry.ItemID) = subdivisionId
                End If
            Next

            'Remove from listview
            FoundValuesListView.Items.Remove(lvi)
        Next

        ' Alias inserts and handled flags from every selected value are written together in this
        ' one submit.
        dc.SubmitChanges()
        SelectSubdivisionWarningLabel.Visible = False

    End Sub

    Private Sub OkayButton_Click(sender As Object, e As EventArgs) Handles OkayButton.Click

        ' Values without a real subdivision chosen (and not ignored) are left unhandled when the form closes.
        If IgnoreCheckBox.Checked OrElse Not (AssignSubdivisionComboBox.SelectedIndex = -1 OrElse AssignSubdivisionComboBox.SelectedValue = -1) Then SaveCurrentAlias()
        Me.Close()

    End Sub

    Private Sub CityComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CityComboBox.SelectedIndexChanged
        If Not _isLoaded Then Exit Sub
        CurrentCity = CityComboBox.SelectedValue
        LoadSubdivisions()
    End Sub

    Private Sub IgnoreCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles IgnoreCheckBox.CheckedChanged
        If IgnoreCheckBox.Checked Then
            OptionsGroupBox.Enabled = False
            AssignSubdivisionComboBox.Text = ""
        Else
            OptionsGroupBox.Enabled = True
            FindMostLikelyMatch()
        End If
    End Sub

#Region "Helper Functions"

    ''' <summary>
    ''' Find the most matching characters between the two strings
    ''' Takes into account order of characters, as in e.g. you match all characters at the start and end of both srings
    ''' </summary>
    ''' <param name="firstValue">The first string</param>
    ''' <param name="secondValue">The second string</param>
    ''' <returns>the number representing how well the two strings match</returns>
    ''' <remarks></remarks>
    Private Function MatchingCharacters(firstValue As String, secondValue As String) As Integer
        ' Characters other than ASCII letters, digits, underscore and period are dropped first, so
        ' spaces and punctuation never count toward a match.
        firstValue = RemoveSpecialCharacters(firstValue)
        secondValue = RemoveSpecialCharacters(secondValue)

        'Calculate the number of matching charaters at the beginning of the string
        Dim startingMatching = Enumerable.Range(0, Math.Min(firstValue.Length, secondValue.Length)).Sum(Function(i) If(firstValue(i) = secondValue(i), 1, 0) * (Math.Min(firstValue.Length, secondValue.Length) - i))
        'Used for weighting the end of string values to be less important, then weight the beginning of the string first
        firstValue = New String(firstValue.Reverse().ToArray())
        secondValue = New String(secondValue.Reverse().ToArray())
        'Calculate the number of matching charaters at the end of the string
        Dim endMatching = Enumerable.Range(0, Math.Min(firstValue.Length, secondValue.Length)).Sum(Function(i) If(firstValue(i) = secondValue(i), 1, 0) * (Math.Min(firstValue.Length, secondValue.Length) - i))
        'Edit the values less important to weight it less.
        Return startingMatching * 2 + endMatching
    End Function

    ''' <summary>
    ''' Remove all characters in a string that are not uppercase or lowercase letters, numbers, underscores, or periods.
    ''' </summary>
    ''' <param name="value">String from which to remove the characters</param>
    ''' <returns>The string without the special characters</returns>
    ''' <remarks></remarks>
    Function RemoveSpecialCharacters(value As String) As String
        Return System.Text.RegularExpressions.Regex.Replace(value, "[^0-9a-zA-Z\._]", [String].Empty)
    End Function

#End Region

End Class
