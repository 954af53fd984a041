''' <summary>
''' A dialog that works through a queue of auto-index prompts one at a time, letting the user link
''' each found text to a subdivision or ignore it. The caller can supply the queue; if it doesn't,
''' Load builds it from unhandled prompts in the database. Load fills the city list and the
''' subdivision list, then preselects the subdivision whose name scores highest against the found
''' text. Changing the city filters the subdivisions again and repeats that guess. Save validates
''' the choice, writes it through the form's shared data context, records it in AddedAliases when
''' asked, drops the first prompt, and then either shows the next prompt or closes.
''' </summary>
Public Class SubdivisionAliasPromptForm
#Region "Variable Declaration"
    Private _isLoaded As Boolean = False
    Private _dataContext As New ServerDataDC
    ''' <summary>
    ''' Load clears this when it has to query the prompts itself instead of using the ones the
    ''' caller passed.
    ''' </summary>
    Private _fromDoc As Boolean = True
    Public Property SubdivisionPrompts As List(Of AutoIndexPrompt)
    Public Property SubdivisionOnly As Boolean = False
    ''' <summary>
    ''' Nothing, 0 and the blank entry's -2 all leave the subdivision list unfiltered.
    ''' </summary>
    Private _currentCity As Integer?
    ''' <summary>
    ''' A lazily built cache of every subdivision plus the blank placeholder; LoadCities sets it to
    ''' Nothing to force a fresh query.
    ''' </summary>
    Private _subdivisions As List(Of Subdivision) = Nothing

    Public Structure SelectedAlias
        Public CityId As Integer
        Public CityName As String
        Public SubdivisionId As Integer
        Public SubdivisionName As String
    End Structure

    ''' <summary>
    ''' Keyed by the prompt's field entry ItemID, so a later save for the same item overwrites the
    ''' earlier choice.
    ''' </summary>
    Private _addedAliases As New Dictionary(Of Integer, SelectedAlias)


#End Region

#Region "Properties"
    Public Property CurrentCity As Integer?
        Get
            Return _currentCity
        End Get
        Set(value As Integer?)
            _currentCity = value
        End Set
    End Property

    ''' <summary>
    ''' Each get returns a new copy of the cached list, filtered to the current city, with the blank
    ''' placeholder (ID -1) always kept at index 0. For example, with city 7 it returns the
    ''' placeholder followed by city 7's subdivisions sorted by name.
    ''' </summary>
    Private ReadOnly Property Subdivisions As List(Of Subdivision)
        Get
            If _subdivisions Is Nothing Then
                Dim dc As New ServerDataDC
                Dim ds As New Subdivision
                ds.SubdivisionID = -1
                ds.SubdivisionName = ""
                ds.CityID = -1
                Dim p = dc.Subdivisions.Select(Function(s) s).OrderBy(Function(x) x.SubdivisionName).ToList
                p.Insert(0, ds)
                _subdivisions = p
            End If

            Dim g = _subdivisions.ToList
            ' With a Nothing city, the nullable comparison yields Nothing, which If treats as
            ' False, so no filter is applied.
            If _currentCity > 0 Then
                g = g.Where(Function(x) (x.CityID = _currentCity AndAlso x.SubdivisionID <> -1) OrElse (x.SubdivisionID = -1)).ToList
            End If
            Return g
        End Get
    End Property

    Public ReadOnly Property AddedAliases As Dictionary(Of Integer, SelectedAlias)
        Get
            Return _addedAliases
        End Get
    End Property

#End Region
#Region "Events"
    Private Sub SubdivisionAliasPromptForm_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        If SubdivisionPrompts Is Nothing OrElse SubdivisionPrompts.Count = 0 Then
            SubdivisionPrompts = (From p In _dataContext.AutoIndexPrompts
                                 Where Not p.Handled AndAlso
                                      p.AutoIndexPromptType.PromptTypeID = 1).ToList
            _fromDoc = False
        End If
        ' With an empty queue, _isLoaded stays False, so the city and next-prompt handlers do
        ' nothing.
        If SubdivisionPrompts.Count = 0 Then
            ValueFoundLabel.Text = "There are no unhandled subdivisions."
            AliasGroupBox.Enabled = False
            ApplyUpdatesCheckBox.Visible = False
            IgnoreCheckBox.Visible = False
        Else
            ValueFoundLabel.Text = SubdivisionPrompts(0).ValueFound
            LoadCities()
            LoadSubdivisions()
            ' Set only after both lists are bound, so the change events fired by binding don't
            ' reload the subdivisions partway through setup.
            _isLoaded = True
        End If

    End Sub

    ''' <summary>
    ''' The caller has already put the next prompt's text in the label; the current city filter is
    ''' kept.
    ''' </summary>
    Private Sub LoadNextSubdivision()
        If Not _isLoaded Then Exit Sub
        SelectSubdivisionWarningLabel.Visible = False
        AliasGroupBox.Enabled = True
        IgnoreCheckBox.Checked = False
        IgnoreCheckBox.Enabled = True
        FindMostLikelyMatch()
    End Sub


    Private Sub LoadCities()
        Dim city = _currentCity
        CityComboBox.DisplayMember = "CityName"
        CityComboBox.ValueMember = "CityID"

        ' In subdivision-only mode, the combo holds a single unbound -2 entry and stays disabled.
        If SubdivisionOnly Then
            CityComboBox.Items.Add(New City With {.CityName = "* Subdivision Only", .CityID = -2})
            CityComboBox.Enabled = False
            CityLabel.Enabled = False
        Else
            Dim cities = (From c In _dataContext.Cities Select c).ToList()
            cities.Insert(0, New City With {.CityName = "", .CityID = -2})
            CityComboBox.DataSource = cities
            CurrentCity = city
        End If

        ' A Nothing city makes this comparison Nothing, which is treated as False, so a new form
        ' clears the cache and selects the blank city.
        If _currentCity <> 0 Then
            CityComboBox.SelectedValue = CurrentCity
        Else
            _subdivisions = Nothing
            CityComboBox.SelectedValue = -2
        End If
    End Sub

    Private Sub LoadSubdivisions()
        AssignSubdivisionComboBox.DisplayMember = "SubdivisionName"
        AssignSubdivisionComboBox.ValueMember = "SubdivisionId"
        AssignSubdivisionComboBox.DataSource = Subdivisions

        FindMostLikelyMatch()
    End Sub

    ''' <summary>
    ''' Scores every name in the filtered list; because the test is strict, ties keep the earlier
    ''' name. The blank placeholder scores 10, since any text contains "", giving (0+5)*2. A real
    ''' name therefore has to beat 10 to be chosen. If FindStringExact finds nothing, the selection
    ''' stays as it was.
    ''' </summary>
    Private Sub FindMostLikelyMatch()
        Dim searchValue = ValueFoundLabel.Text
        Dim highestMatch As Integer = -1
        Dim tempMatch As Integer = -1
        Dim valueToUse As String = ""
        For Each subDiv In Subdivisions
            Dim value = subDiv.SubdivisionName
            Dim matchingCharacterCount As Integer = MatchingCharacters(value.ToLower, searchValue.ToLower)
            If matchingCharacterCount > highestMatch Then
                highestMatch = matchingCharacterCount
                valueToUse = subDiv.SubdivisionName
            End If
        Next
        tempMatch = AssignSubdivisionComboBox.FindStringExact(valueToUse)
        If tempMatch <> -1 Then AssignSubdivisionComboBox.SelectedIndex = tempMatch
    End Sub

    Private Sub SaveButton_Click(sender As System.Object, e As System.EventArgs) Handles SaveButton.Click
        'check for an alias on this line
        'commit alias to db
        If IsFormValid() Then
            SaveCurrentAlias()
            If SubdivisionPrompts.Count > 0 Then
                ValueFoundLabel.Text = SubdivisionPrompts(0).ValueFound
                LoadNextSubdivision()
            Else
                Me.Close()
            End If
        End If
    End Sub

    Private Sub CityComboBox_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CityComboBox.SelectedIndexChanged
        If Not _isLoaded Then Exit Sub
        ' Selecting the blank city gives -2, which removes the filter.
        CurrentCity = CType(CityComboBox.SelectedValue, Integer?)
        LoadSubdivisions()
    End Sub

    Private Sub IgnoreCheckBox_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles IgnoreCheckBox.CheckedChanged
        If IgnoreCheckBox.Checked Then
            AliasGroupBox.Enabled = False
            ' An ignored prompt passes IsFormValid whatever the combo holds.
            AssignSubdivisionComboBox.Text = ""
        Else
            AliasGroupBox.Enabled = True
            FindMostLikelyMatch()
        End If
    End Sub

    ''' <summary>
    ''' Compares the two strings after stripping them. Each equal position counted from the start
    ''' adds the second string's length minus the index, so early matches weigh more. Containment in
    ''' either direction adds 5, and that total is doubled. Then the count of equal positions
    ''' aligned from the end is added. Example: "oak" against "oaks" gives 4+3+2=9 from the start,
    ''' plus 5 for containment, which is 14, doubled to 28. Aligned from the end, "kao" against
    ''' "skao" has no equal positions, so the score is 28.
    ''' </summary>
    Private Function MatchingCharacters(firstValue As String, secondValue As String) As Integer

        Dim matchValue As Integer = -1

        firstValue = RemoveSpecialCharacters(firstValue)
        secondValue = RemoveSpecialCharacters(secondValue)
        matchValue = Enumerable.Range(0, Math.Min(firstValue.Length, secondValue.Length)) _
                      .Select(Function(i) If(firstValue(i) = secondValue(i), 1, 0) * (secondValue.Length - i)).Sum()
        If firstValue.Contains(secondValue) Or secondValue.Contains(firstValue) Then
            matchValue += 5
        End If

        Dim tempValue As Integer

        firstValue = New String((firstValue.Reverse).ToArray())
        secondValue = New String((secondValue.Reverse).ToArray())

        tempValue = Enumerable.Range(0, Math.Min(firstValue.Length, secondValue.Length)) _
            .Count(Function(i) firstValue(i) = secondValue(i))

        matchValue = (matchValue * 2) + tempValue

        Return matchValue
    End Function

    Function RemoveSpecialCharacters(value As String) As String
        ' Keeps letters, digits, underscore, space and tab.
        Return System.Text.RegularExpressions.Regex.Replace(value, "[^0-9a-zA-Z_ \t]", String.Empty)
    End Function

    Private Sub AssignSubdivisionComboBox_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles AssignSubdivisionComboBox.SelectedIndexChanged
        ' Index 0 is the placeholder and -1 means nothing is selected; both show the warning.
        SelectSubdivisionWarningLabel.Visible = (AssignSubdivisionComboBox.SelectedIndex <= 0)
    End Sub

    Private Sub CancelButton_Click(sender As System.Object, e As System.EventArgs) Handles CancelButton.Click
        Me.Close()
    End Sub
    ''' <summary>Valid when the found text is ignored or a subdivision is chosen for it.</summary>
    Private Function IsFormValid() As Boolean
        If IgnoreCheckBox.Checked Then Return True
        ' Appending "" turns a Nothing value into "", which Val reads as 0, so both the
        ' placeholder's -1 and an empty selection fail.
        If Val(AssignSubdivisionComboBox.SelectedValue & "") > 0 Then Return True
        SelectSubdivisionWarningLabel.Visible = True
        Return False
    End Function

    ''' <summary>
    ''' Saves the choice for the first waiting prompt: a SubdivisionAlias for its found text (unless
    ''' ignored), the prompt marked handled, and, with "apply updates", the choice for its legal in
    ''' AddedAliases (SubdivisionId -1 when ignored). The prompt then leaves the list.
    ''' </summary>
    Private Sub SaveCurrentAlias()
        Dim prompt As AutoIndexPrompt = SubdivisionPrompts(0)
        ' Ignoring writes no alias row, but the prompt is still marked handled.
        Dim chosen As Subdivision = If(IgnoreCheckBox.Checked, Nothing, TryCast(AssignSubdivisionComboBox.SelectedItem, Subdivision))
        If chosen IsNot Nothing Then
            _dataContext.SubdivisionAlias.InsertOnSubmit(New SubdivisionAlias With {.SubdivisionID = chosen.SubdivisionID, .AliasText = prompt.ValueFound})
        End If
        ' A prompt passed in by the caller may not be tracked by this context, so the matching
        ' stored row is looked up and flagged as well.
        Dim stored As AutoIndexPrompt = _dataContext.AutoIndexPrompts.FirstOrDefault(Function(p) p.PromptID = prompt.PromptID)
        If stored IsNot Nothing Then stored.Handled = True
        prompt.Handled = True
        _dataContext.SubmitChanges()
        ' The city name comes from the combo text even when the prompt was ignored.
        If ApplyUpdatesCheckBox.Checked AndAlso prompt.AutoIndexFieldEntry IsNot Nothing Then
            _addedAliases(prompt.AutoIndexFieldEntry.ItemID) = New SelectedAlias With {
                .SubdivisionId = If(chosen Is Nothing, -1, chosen.SubdivisionID), .SubdivisionName = If(chosen Is Nothing, "", chosen.SubdivisionName),
                .CityId = If(chosen Is Nothing, -1, chosen.CityID.GetValueOrDefault), .CityName = CityComboBox.Text}
        End If
        ' Removed only after SubmitChanges, so if the submit throws, the prompt stays at the head
        ' of the queue.
        SubdivisionPrompts.RemoveAt(0)
    End Sub
#End Region
End Class
