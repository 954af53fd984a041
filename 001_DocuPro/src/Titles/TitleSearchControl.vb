' The start page's title search bar: a strip above the titles grid that opens (ShowBar), closes
' (CollapseBar), builds TitleCriteria from its fields or takes the criteria of a view, searches the
' titles on a background worker and hands the titles found to the page (FoundTitles). Written from
' frmStartPage and its designer, in the shape of BirthDeathSearchControl and ReceiptSearchControl.
Imports CSA.Titles.Data.Criteria
Imports CSA.Titles.Domain

Public Class TitleSearchControl

    Public Event FoundTitles(ByVal titles As List(Of Title), ByVal newCriteria As TitleCriteria)
    Public Event SearchStarted()

    Private WithEvents searcher As New System.ComponentModel.BackgroundWorker

    Private Const DefaultSearchTitle As String = "Titles Search"

    Private _titleCriteria As New TitleCriteria
    ''' <summary>The criteria of the last search; never Nothing when read.</summary>
    Public Property TitleCriteria() As TitleCriteria
        Get
            If _titleCriteria Is Nothing Then
                _titleCriteria = New TitleCriteria With {.SearchTitle = DefaultSearchTitle}
            End If
            Return _titleCriteria
        End Get
        Set(ByVal value As TitleCriteria)
            _titleCriteria = value
        End Set
    End Property

    Public Sub ShowBar()
        TitleCriteria = Nothing
        LoadCombos()
        Me.Height = 150
        NumberTextBox.Focus()
        ClearResults()
    End Sub

    Public Sub CollapseBar()
        Me.Height = 0
    End Sub

    Public Sub ClearForm()
        NumberTextBox.Text = ""
        TypeComboBox.SelectedIndex = 0
        IssuedFromTextBox.Text = ""
        IssuedToTextBox.Text = ""
        OwnerTextBox.Text = ""
        OwnerSearchTypeComboBox.Text = "Contains"
        SellerTextBox.Text = ""
        SellerSearchTypeComboBox.Text = "Contains"
        VinTextBox.Text = ""
        VinSearchTypeComboBox.Text = "Contains"
        MakeComboBox.Text = ""
        BodyTypeComboBox.Text = ""
        YearTextBox.Text = ""
        TitleCriteria = Nothing
    End Sub

    ''' <summary>Fills the make and body type lists from the titles lookups.</summary>
    Public Sub LoadCombos()
        Try
            Dim repo As New CSA.Titles.Data.Repository
            Dim make = MakeComboBox.Text
            Dim body = BodyTypeComboBox.Text
            MakeComboBox.DataSource = Nothing
            MakeComboBox.Items.Clear()
            MakeComboBox.Items.Add("")
            For Each m In repo.Makes.GetAllActive()
                MakeComboBox.Items.Add(m.Code)
            Next
            BodyTypeComboBox.Items.Clear()
            BodyTypeComboBox.Items.Add("")
            For Each b In repo.BodyTypes.GetAllActive()
                BodyTypeComboBox.Items.Add(b.Code)
            Next
            MakeComboBox.Text = make
            BodyTypeComboBox.Text = body
        Catch ex As Exception
            ' Without a database (designer, no connection) the lists stay empty.
            Debug.WriteLine("Title search lists: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Searches with the criteria given (a view's), or with the bar's fields when none are given.
    ''' A call while a search runs does nothing.
    ''' </summary>
    Public Sub StartSearch(Optional criteria As TitleCriteria = Nothing)
        If searcher.IsBusy Then Return

        SearchButton.Enabled = False
        ClearResults()
        RaiseEvent SearchStarted()

        If criteria Is Nothing Then
            criteria = New TitleCriteria With {
                .Number = NumberTextBox.Text.Trim(),
                .TypeCode = Choose(TypeComboBox.SelectedIndex + 1, "", "R", "W") & "",
                .DateFrom = CorrectDate(IssuedFromTextBox.Text),
                .DateTo = CorrectDate(IssuedToTextBox.Text),
                .OwnerName = OwnerTextBox.Text.Trim(),
                .OwnerSearchType = SearchType(OwnerSearchTypeComboBox.Text),
                .SellerName = SellerTextBox.Text.Trim(),
                .SellerSearchType = SearchType(SellerSearchTypeComboBox.Text),
                .VIN = VinTextBox.Text.Trim(),
                .VinSearchType = SearchType(VinSearchTypeComboBox.Text),
                .Make = MakeComboBox.Text.Trim(),
                .BodyType = BodyTypeComboBox.Text.Trim(),
                .Year = If(IsNumeric(YearTextBox.Text), CInt(Val(YearTextBox.Text)), CType(Nothing, Integer?)),
                .SearchTitle = DefaultSearchTitle}
        End If
        TitleCriteria = criteria

        searcher.RunWorkerAsync(criteria)
    End Sub

    Private Shared Function SearchType(text As String) As StringSearchTypes
        Select Case text
            Case "Equals" : Return StringSearchTypes.Is
            Case "Starts With" : Return StringSearchTypes.StartsWith
            Case "Ends With" : Return StringSearchTypes.EndsWith
            Case Else : Return StringSearchTypes.Contains
        End Select
    End Function

    Private Shared Function CorrectDate(text As String) As Date?
        If String.IsNullOrWhiteSpace(text) OrElse Not IsDate(text) Then Return Nothing
        Return CDate(text)
    End Function

    ''' <summary>An empty list tells the page to empty its grid.</summary>
    Private Sub ClearResults()
        RaiseEvent FoundTitles(New List(Of Title), TitleCriteria)
        Application.DoEvents()
    End Sub

    ''' <summary>Runs on a worker thread: no controls here.</summary>
    Private Sub searcher_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles searcher.DoWork
        Dim repo As New CSA.Titles.Data.Repository
        e.Result = repo.Titles.Search(CType(e.Argument, TitleCriteria))
    End Sub

    Private Sub searcher_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles searcher.RunWorkerCompleted
        SearchButton.Enabled = True
        Dim found As List(Of Title)
        If e.Error IsNot Nothing Then
            MessageBox.Show("The title search failed: " & e.Error.Message, "Title Search", MessageBoxButtons.OK, MessageBoxIcon.Error)
            found = New List(Of Title)
        Else
            found = CType(e.Result, List(Of Title))
        End If
        RaiseEvent FoundTitles(found, TitleCriteria)
    End Sub

    Private Sub Field_KeyDown(sender As Object, e As KeyEventArgs) Handles NumberTextBox.KeyDown, TypeComboBox.KeyDown,
        IssuedFromTextBox.KeyDown, IssuedToTextBox.KeyDown, OwnerTextBox.KeyDown, OwnerSearchTypeComboBox.KeyDown,
        SellerTextBox.KeyDown, SellerSearchTypeComboBox.KeyDown, VinTextBox.KeyDown, VinSearchTypeComboBox.KeyDown,
        MakeComboBox.KeyDown, BodyTypeComboBox.KeyDown, YearTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            If SearchButton.Enabled Then StartSearch() Else Beep()
            e.Handled = True
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub SearchButton_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        StartSearch()
    End Sub

    Private Sub ClearButton_Click(sender As Object, e As EventArgs) Handles ClearButton.Click
        ClearForm()
        ClearResults()
    End Sub

    Private Sub CloseButton_Click(sender As Object, e As EventArgs) Handles CloseButton.Click
        CollapseBar()
    End Sub

End Class
