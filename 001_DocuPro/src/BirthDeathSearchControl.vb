' Collects birth and death record search criteria from a bar of text boxes, radio buttons, date
' pickers and combo boxes, runs the search on a BackgroundWorker, and reports the results to the
' host through events. StartSearch either builds a SearchCriteria from the form or uses one passed
' in, stores it in BirthDeathCriteria and hands it to the worker. DoWork queries a Repository off
' the UI thread, and RunWorkerCompleted raises FoundBirthDeath with the list. ClearResults raises
' the same event with an empty list so listeners blank their display. ShowBar and CollapseBar
' resize the control and announce the new height through BarResize, while the search button stays
' disabled for as long as a search runs, which the key handlers check.
Imports Tyler.BirthAndDeath.Enums
Imports Tyler.BirthAndDeath.Domain
Imports Tyler.BirthAndDeath

Public Class BirthDeathSearchControl

    ''' <summary>
    ''' Raised with an empty list whenever results are cleared, and with the repository's list when
    ''' a search completes; the second argument is the criteria in effect at that moment.
    ''' </summary>
    Public Event FoundBirthDeath(ByVal birthDeathRecords As List(Of Tyler.BirthAndDeath.Domain.BirthAndDeath), ByVal newCriteria As Tyler.BirthAndDeath.SearchCriteria)
    Public Event SearchStarted()
    Public Event BarResize(ByVal height As Integer)

    ''' <summary>
    ''' Runs one search at a time; StartSearch ignores calls while it is busy, and its DoWork
    ''' handler receives the criteria as its argument.
    ''' </summary>
    Private WithEvents searcher As New System.ComponentModel.BackgroundWorker

    Private stopwatch As New Stopwatch

    Private _birthDeathCriteria As New Tyler.BirthAndDeath.SearchCriteria
    ''' <summary>
    ''' Never returns Nothing: setting it to Nothing, as ShowBar and ClearCriteria do, makes the
    ''' next read create a fresh SearchCriteria with the default title.
    ''' </summary>
    Public Property BirthDeathCriteria() As Tyler.BirthAndDeath.SearchCriteria
        Get
            If _birthDeathCriteria Is Nothing Then
                _birthDeathCriteria = New Tyler.BirthAndDeath.SearchCriteria
                _birthDeathCriteria.SearchTitle = "Birth && Death Records Search"
            End If
            Return _birthDeathCriteria
        End Get
        Set(ByVal value As Tyler.BirthAndDeath.SearchCriteria)
            _birthDeathCriteria = value
        End Set
    End Property

    Public Sub ClearForm()

        DocNumberFromTextBox.Text = ""
        DocNumberToTextBox.Text = ""

        BothRadioButton.Checked = True

        DocDateFromDatePicker.Text = ""

        DocDateToDatePicker.Text = ""

        EitherGenderRadioButton.Checked = True

        RecordDateFromDatePicker.Text = ""

        RecordDateToDatePicker.Text = ""

        NameSearchTypeComboBox.Text = "Contains"
        NameTextBox.Text = ""

        BirthDateFromDatePicker.Text = ""

        BirthDateToDatePicker.Text = ""

        MotherSearchTypeComboBox.Text = "Contains"
        MotherTextBox.Text = ""


        DeathDateFromDatePicker.Text = ""

        DeathDateToDatePicker.Text = ""

        FatherTextBox.Text = ""
        FatherSearchTypeComboBox.Text = "Contains"

        SSNTextBox.Text = ""

        ' Dropping the stored criteria means the next read of BirthDeathCriteria yields an empty
        ' default, so old filters are not reported alongside cleared results.
        ClearCriteria()

    End Sub

    Public Sub ShowBar()
        ' Clearing first means ClearResults below reports a fresh default criteria; focus goes to
        ' the first field so typing can begin at once.
        BirthDeathCriteria = Nothing
        Me.Height = 175
        DocNumberFromTextBox.Focus()
        RaiseEvent BarResize(Me.Height)
        ClearResults()
    End Sub

    Public Sub CollapseBar()
        ' Height zero hides the bar; BarResize lets the host lay itself out again around the new
        ' height.
        Me.Height = 0
        RaiseEvent BarResize(Me.Height)
    End Sub

    Public Sub ClearCriteria()
        BirthDeathCriteria = Nothing
    End Sub

    Private Sub BirthDeathSearch_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles DocNumberFromTextBox.KeyDown, DocNumberToTextBox.KeyDown, BothRadioButton.KeyDown, BirthRadioButton.KeyDown, DeathRadioButton.KeyDown, DocDateFromDatePicker.KeyDown, DocDateToDatePicker.KeyDown, EitherGenderRadioButton.KeyDown, MaleRadioButton.KeyDown, FemaleRadioButton.KeyDown, RecordDateFromDatePicker.KeyDown, RecordDateToDatePicker.KeyDown, NameSearchTypeComboBox.KeyDown, NameTextBox.KeyDown, BirthDateFromDatePicker.KeyDown, BirthDateToDatePicker.KeyDown, MotherSearchTypeComboBox.KeyDown, MotherTextBox.KeyDown, DeathDateFromDatePicker.KeyDown, DeathDateToDatePicker.KeyDown, FatherTextBox.KeyDown, FatherSearchTypeComboBox.KeyDown, SSNTextBox.KeyDown
        Select Case e.KeyCode
            ' Key code 13 is Enter: pressing it in any listed field starts a search, or beeps if a
            ' search is already running, because SearchButton stays disabled until completion.
            ' Setting Handled stops the key from being processed further.
            Case 13
                If SearchButton.Enabled = False Then
                    Beep()
                Else
                    StartSearch()
                    e.Handled = True
                End If
        End Select
    End Sub

    Private Sub SearchButton_Click(sender As System.Object, e As System.EventArgs) Handles SearchButton.Click
        StartSearch()
    End Sub

    Private Sub ClearButton_Click(sender As System.Object, e As System.EventArgs) Handles ClearButton.Click
        BirthDeathCriteria.SearchTitle = "Birth && Death Records Search"
        ClearForm()
        ClearResults()
    End Sub

    ''' <summary>
    ''' When criteria is supplied it is used as is and the form fields are ignored; otherwise the
    ''' criteria are read from the form. Either way the result is stored in BirthDeathCriteria
    ''' before the worker starts, so the completion handler reports the same object.
    ''' </summary>
    Public Sub StartSearch(Optional criteria As Tyler.BirthAndDeath.SearchCriteria = Nothing)
        searcher.WorkerSupportsCancellation = True

        ' A call while the worker is running does nothing, since RunWorkerAsync throws on a busy
        ' worker.
        If searcher.IsBusy = True Then

        Else
            SearchButton.Enabled = False
            ClearResults()
            RaiseEvent SearchStarted()
            Dim type As Tyler.BirthAndDeath.Enums.Types = Tyler.BirthAndDeath.Enums.Types.Both
            Dim gender As String = "Both"
            If BirthRadioButton.Checked = True Then
                type = Tyler.BirthAndDeath.Enums.Types.Birth
            ElseIf DeathRadioButton.Checked = True Then
                type = Tyler.BirthAndDeath.Enums.Types.Death
            End If

            If MaleRadioButton.Checked = True Then
                gender = "male"
            ElseIf FemaleRadioButton.Checked = True Then
                gender = "female"
            End If

            BirthDeathCriteria = criteria

            ClearResults()
            SearchButton.Enabled = False
            RaiseEvent SearchStarted()

            ' Empty date pickers become Nothing, and text that IsDate rejects also becomes Nothing
            ' through CorrectDate, so neither one bounds the search.
            If criteria Is Nothing Then
                Me.BirthDeathCriteria = New Tyler.BirthAndDeath.SearchCriteria With {
                .DocNumberFrom = DocNumberFromTextBox.Text,
                .DocNumberTo = DocNumberToTextBox.Text,
                .Type = type,
                .DocDateFrom = If(DocDateFromDatePicker.Text = "", Nothing, CorrectDate(DocDateFromDatePicker.Text)),
                .DocDateTo = If(DocDateToDatePicker.Text = "", Nothing, CorrectDate(DocDateToDatePicker.Text)),
                .Gender = gender,
                .RecDateFrom = If(RecordDateFromDatePicker.Text = "", Nothing, CorrectDate(RecordDateFromDatePicker.Text)),
                .RecDateTo = If(RecordDateToDatePicker.Text = "", Nothing, CorrectDate(RecordDateToDatePicker.Text)),
                .Name = NameTextBox.Text,
                .BirthDateFrom = If(BirthDateFromDatePicker.Text = "", Nothing, CorrectDate(BirthDateFromDatePicker.Text)),
                .BirthDateTo = If(BirthDateToDatePicker.Text = "", Nothing, CorrectDate(BirthDateToDatePicker.Text)),
                .Mother = MotherTextBox.Text,
                .DeathDateFrom = If(DeathDateFromDatePicker.Text = "", Nothing, CorrectDate(DeathDateFromDatePicker.Text)),
                .DeathDateTo = If(DeathDateToDatePicker.Text = "", Nothing, CorrectDate(DeathDateToDatePicker.Text)),
                .Father = FatherTextBox.Text,
                .SSN = SSNTextBox.Text,
                .SearchTitle = "Birth && Death Records Search"
            }


                ' Maps the combo box wording onto the match mode; text outside these four entries
                ' leaves NameTypeSearch unset. The Mother and Father blocks below follow the same
                ' mapping.
                Select Case NameSearchTypeComboBox.Text
                    Case "Equals"
                        BirthDeathCriteria.NameTypeSearch = Tyler.BirthAndDeath.Enums.StringSearchTypes.Is
                    Case "Contains"
                        BirthDeathCriteria.NameTypeSearch = Tyler.BirthAndDeath.Enums.StringSearchTypes.Contains
                    Case "Starts With"
                        BirthDeathCriteria.NameTypeSearch = Tyler.BirthAndDeath.Enums.StringSearchTypes.StartsWith
                    Case "Ends With"
                        BirthDeathCriteria.NameTypeSearch = Tyler.BirthAndDeath.Enums.StringSearchTypes.EndsWith
                End Select

                Select Case MotherSearchTypeComboBox.Text
                    Case "Equals"
                        BirthDeathCriteria.MotherTypeSearch = Tyler.BirthAndDeath.Enums.StringSearchTypes.Is
                    Case "Contains"
                        BirthDeathCriteria.MotherTypeSearch = Tyler.BirthAndDeath.Enums.StringSearchTypes.Contains
                    Case "Starts With"
                        BirthDeathCriteria.MotherTypeSearch = Tyler.BirthAndDeath.Enums.StringSearchTypes.StartsWith
                    Case "Ends With"
                        BirthDeathCriteria.MotherTypeSearch = Tyler.BirthAndDeath.Enums.StringSearchTypes.EndsWith
                End Select

                Select Case FatherSearchTypeComboBox.Text
                    Case "Equals"
                        BirthDeathCriteria.FatherTypeSearch = Tyler.BirthAndDeath.Enums.StringSearchTypes.Is
                    Case "Contains"
                        BirthDeathCriteria.FatherTypeSearch = Tyler.BirthAndDeath.Enums.StringSearchTypes.Contains
                    Case "Starts With"
                        BirthDeathCriteria.FatherTypeSearch = Tyler.BirthAndDeath.Enums.StringSearchTypes.StartsWith
                    Case "Ends With"
                        BirthDeathCriteria.FatherTypeSearch = Tyler.BirthAndDeath.Enums.StringSearchTypes.EndsWith
                End Select

            End If

            SearchButton.Enabled = False
            ' The criteria travel as the worker argument, so DoWork reads no controls from the
            ' background thread.
            searcher.RunWorkerAsync(BirthDeathCriteria)
        End If

    End Sub

    ''' <summary>
    ''' Raises FoundBirthDeath with a new empty list so listeners blank their results, then pumps
    ''' pending messages so the cleared display is painted before a search or other work goes on.
    ''' </summary>
    Private Sub ClearResults()
        Dim foundEmpty As New List(Of Tyler.BirthAndDeath.Domain.BirthAndDeath)
        RaiseEvent FoundBirthDeath(foundEmpty, BirthDeathCriteria)

        Application.DoEvents()
    End Sub

    Private Sub searcher_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles searcher.DoWork
        ' Runs on a background thread; a new Repository is made for each search, and any exception
        ' it throws reaches RunWorkerCompleted as e.Error instead of escaping on the worker
        ' thread.
        Dim criteria As Tyler.BirthAndDeath.SearchCriteria = CType(e.Argument, Tyler.BirthAndDeath.SearchCriteria)
        Dim repo As New Tyler.BirthAndDeath.Data.Repository
        e.Result = repo.BirthsAndDeaths.Search(criteria)
    End Sub

    ''' <summary>
    ''' This runs on the UI thread. If DoWork threw, the error is shown and the results are emptied.
    ''' </summary>
    Private Sub searcher_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles searcher.RunWorkerCompleted
        ' Re-enabled before the error check so both the failure path and the success path allow
        ' another search.
        SearchButton.Enabled = True

        If e.Error IsNot Nothing Then
            MessageBox.Show(e.Error.Message, "Search failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ClearResults()
            Return
        End If

        ' e.Result holds whatever Search returned in DoWork, cast back to the list type the event
        ' expects.
        RaiseEvent FoundBirthDeath(CType(e.Result, List(Of Tyler.BirthAndDeath.Domain.BirthAndDeath)), BirthDeathCriteria)
    End Sub

    Private Sub BirthDeathSearchControl_KeyDown(sender As System.Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Unlike the field handler above, this beeps on any key while a search is running, and
        ' otherwise only Enter starts a search.
        If SearchButton.Enabled = False Then
            Beep()
        Else
            Select Case e.KeyCode
                Case 13
                    StartSearch()
                    e.Handled = True
            End Select
        End If
    End Sub

    Private Sub CloseButton_Click(sender As System.Object, e As System.EventArgs) Handles CloseButton.Click
        CollapseBar()
    End Sub
    ''' <summary>
    ''' Returns Nothing for text IsDate rejects, for example "not a date", instead of letting CDate
    ''' throw; valid text such as a picker's date string converts to that date.
    ''' </summary>
    Private Function CorrectDate(ByVal candiDate As String) As Date?
        Dim result As Date? = Nothing
        If IsDate(candiDate) = True Then
            result = CDate(candiDate)
        End If

        Return result
    End Function

End Class
