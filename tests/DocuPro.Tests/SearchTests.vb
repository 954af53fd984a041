Imports Xunit

' The document search: DocSearchEngine called as DocumentSearch calls it (one filter per criterion
' of the search form, then StartQuery or GetDocs), on documents prepared in a fresh database.
Public Class SearchTests

    ' Deed 2024-0001 (recorded 3/5/2024): SMITH JOHN to JONES MARY, lot 3 block 2 of Oak Park in
    ' Bismarck, extended field "Parcel note" = "corner lot". Mortgage 2024-0002 (recorded
    ' 4/10/2024): JONES MARY to FIRST BANK, NE4 of 12-139-080. Deed 2024-0003 (4/11/2024) in the
    ' Torrens department, which the user is not in: SMITH JOHN to SMITHSON ANN.
    Private Shared deed, mortgage, torrens, oakPark, bismarck, noteField, deedDoc1, mortgageDoc, torrensDoc As Integer

    ''' <summary>
    ''' Records one document with one primary instrument in book '10', the page taken from the
    ''' number after its first five characters ("2024-0001" gives "0001"). It also adds one grantor
    ''' (type 1) and one grantee (type 2), and returns the new document's ID.
    ''' </summary>
    Private Shared Function AddDoc(ByVal number As String, ByVal recorded As Date, ByVal dept As Integer, ByVal instrument As Integer, ByVal grantor As String, ByVal grantee As String) As Integer
        Dim id = Insert("INSERT INTO Documents (DocNumber, RecordDateTime, DepartmentID, Pages) VALUES (?, ?, ?, 1)", number, recorded, dept)
        Insert("INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary, Book, Page) VALUES (?, ?, 1, '10', ?)", id, instrument, number.Substring(5))
        Insert("INSERT INTO Parties (DocID, PartyName, PartyType, SortOrder) VALUES (?, ?, 1, 1)", id, grantor)
        Insert("INSERT INTO Parties (DocID, PartyName, PartyType, SortOrder) VALUES (?, ?, 2, 1)", id, grantee)
        Return id
    End Function

    Private Shared Sub Prepare()
        ' Each test calls Prepare, so the shared IDs below are overwritten with the rows of the
        ' current test's database.
        TestDatabase.Connect()
        deed = AddInstrument(1, "Warranty Deed")
        mortgage = AddInstrument(2, "Mortgage")
        ' Every flag set, as the instruments and departments windows save them.
        torrens = Insert("INSERT INTO Departments (DeptName, Active, ExportToNDRIN) VALUES ('Torrens', 1, 0)")
        TestDatabase.Scalar("UPDATE Departments SET ExportToNDRIN = 0")
        bismarck = Insert("INSERT INTO Cities (CityName) VALUES ('Bismarck')")
        oakPark = Insert("INSERT INTO Subdivisions (SubdivisionName, CityID) VALUES ('Oak Park', ?)", bismarck)
        noteField = Insert("INSERT INTO CustomFields (FieldName, FieldType, SortOrder) VALUES ('Parcel note', 'text', 1)")
        ' Three digits is the stored width of township and range, so a typed "80" is matched as
        ' "080".
        modMain.SetOption("max_twp_digits", "3")
        modMain.SetOption("max_rge_digits", "3")

        deedDoc1 = AddDoc("2024-0001", #3/5/2024 10:00:00 AM#, 1, deed, "SMITH JOHN", "JONES MARY")
        Insert("INSERT INTO Legals (DocID, CityID, SubdivisionID, Block, Lot, Sort) VALUES (?, ?, ?, '2', '3', 1)", deedDoc1, bismarck, oakPark)
        Insert("INSERT INTO CustomFieldValues (FieldID, DocID, FieldValue) VALUES (?, ?, 'corner lot')", noteField, deedDoc1)

        mortgageDoc = AddDoc("2024-0002", #4/10/2024 9:30:00 AM#, 1, mortgage, "JONES MARY", "FIRST BANK")
        ' The aliquot NE4 is stored as a 64-bit pattern at sixty-fourths resolution. The TRS test
        ' expects N2 to match it and SW4 not to.
        Dim ne4 As Long = New BrateNo.LegalUtil.PatternProvider(BrateNo.LegalUtil.ResolutionModes.SixtyFourths).GetPattern("NE4").ToInt64
        Insert("INSERT INTO Legals (DocID, Twp, Rge, Sec, Legal, LegalCompare, Sort) VALUES (?, '139', '080', '12', 'NE4', ?, 1)", mortgageDoc, ne4)

        ' This document has the same instrument and grantor as the first deed but is in the
        ' Torrens department, so only the department filter separates the two.
        torrensDoc = AddDoc("2024-0003", #4/11/2024 8:00:00 AM#, torrens, deed, "SMITH JOHN", "SMITHSON ANN")
    End Sub

    ''' <summary>
    ''' GetDocs runs the query on the calling thread. Requiring LastError to be Nothing makes a
    ''' failed query fail the test instead of passing as an empty result. The IDs keep the result
    ''' order, which the assertions compare.
    ''' </summary>
    Private Shared Function Found(ByVal engine As DocSearchEngine) As Integer()
        Dim rows = engine.GetDocs
        Assert.Null(engine.LastError)
        Return rows.Cast(Of DocSearchResult).Select(Function(r) r.DocID).ToArray
    End Function

    <Fact>
    Public Sub ADocumentNumberOrRangeFindsItsDocumentsThroughStartQuery()
        Prepare()
        Dim engine As New DocSearchEngine
        engine.AddDocNumberRange("2024-0001", "2024-0002")
        Dim done As New Threading.ManualResetEvent(False)
        Dim results As IList = Nothing
        ' StartQuery returns before the results are ready. The handler stores them and signals the
        ' event that the test waits on.
        AddHandler engine.QueryComplete, Sub(r)
                                             results = r
                                             done.Set()
                                         End Sub
        engine.StartQuery()
        ' After 20 seconds WaitOne returns False and the assertion fails instead of hanging.
        Assert.True(done.WaitOne(20000))
        Dim rows = results.Cast(Of DocSearchResult).ToList
        ' Both documents in the range come back in document number order.
        Assert.Equal({deedDoc1, mortgageDoc}, rows.Select(Function(r) r.DocID).ToArray)
        Assert.Equal("Warranty Deed", rows(0).Instrument)
        Assert.Equal("SMITH JOHN", rows(0).Grantor)
        ' A result row is indexed by an extended field's ID to read its value.
        Assert.Equal("corner lot", rows(0)(noteField))

        engine = New DocSearchEngine
        ' With an empty "from" number, the test expects only the "to" document, not every document
        ' up to it.
        engine.AddDocNumberRange("", "2024-0002")
        Assert.Equal({mortgageDoc}, Found(engine))
    End Sub

    <Fact>
    Public Sub RecordDatesBoundTheSearch()
        Prepare()
        Dim engine As New DocSearchEngine
        ' The form's "to" date without a time runs to the day's last second.
        engine.AddRecordRangeFilter(#4/10/2024#, #4/10/2024#.AddDays(1).AddSeconds(-1))
        Assert.Equal({mortgageDoc}, Found(engine))
        Assert.Equal(1, engine.ResultsFound)
    End Sub

    <Fact>
    Public Sub AnInstrumentFindsTheDocumentsHoldingIt()
        Prepare()
        Dim engine As New DocSearchEngine
        engine.AddInstrumentFilter(mortgage)
        Assert.Equal({mortgageDoc}, Found(engine))
        ' GetCriteriaString turns the filters into readable text, here "Instrument: " followed by
        ' the instrument's name.
        Assert.Equal("Instrument: Mortgage", engine.GetCriteriaString)
    End Sub

    <Fact>
    Public Sub APartyIsMatchedOnItsSideByTheMatchKind()
        Prepare()
        Dim engine As New DocSearchEngine
        ' Only the mortgage has a grantor ending in MARY. With Both below, the deed also matches
        ' through its grantee.
        engine.AddPartyFilter("MARY", PartyType.Grantor, SearchType.EndsWith)
        Assert.Equal({mortgageDoc}, Found(engine))

        engine = New DocSearchEngine
        engine.AddPartyFilter("MARY", PartyType.Both, SearchType.EndsWith)
        Assert.Equal({deedDoc1, mortgageDoc}, Found(engine))

        engine = New DocSearchEngine
        engine.AddPartyFilter("JONES", PartyType.Grantee, SearchType.BeginsWith)
        Assert.Equal({deedDoc1}, Found(engine))

        engine = New DocSearchEngine
        ' BANK ends the mortgage's grantee rather than starting it, so BeginsWith finds nothing.
        engine.AddPartyFilter("BANK", PartyType.Grantee, SearchType.BeginsWith)
        Assert.Empty(Found(engine))

        engine = New DocSearchEngine
        ' Contains matches text from the middle of a name.
        engine.AddPartyFilter("RST BA", PartyType.Grantee, SearchType.Contains)
        Assert.Equal({mortgageDoc}, Found(engine))
    End Sub

    <Fact>
    Public Sub ATownshipRangeSectionAndAliquotLegalFindTheRuralLegal()
        Prepare()
        Dim engine As New DocSearchEngine
        ' Typed as plain numbers, township and range are padded as stored ("080").
        engine.AddTRSFilter("139", "80", "12", "N2", "")
        Assert.Equal({mortgageDoc}, Found(engine))
        Assert.True(engine.RuralSearch)

        engine = New DocSearchEngine
        engine.AddTRSFilter("139", "80", "12", "SW4", "")
        Assert.Empty(Found(engine))
    End Sub

    <Fact>
    Public Sub ACitySubdivisionBlockAndLotRangeFindTheCityLegal()
        Prepare()
        Dim engine As New DocSearchEngine
        ' Block 2 with lots 1 to 4 includes the deed's lot 3. Lots 4 to 6 below leave it out.
        engine.AddCityFilter(bismarck, oakPark, "2", "1", "4")
        Assert.Equal({deedDoc1}, Found(engine))
        Assert.True(engine.CitySearch)

        engine = New DocSearchEngine
        engine.AddCityFilter(bismarck, oakPark, "2", "4", "6")
        Assert.Empty(Found(engine))
    End Sub

    <Fact>
    Public Sub AnExtendedFieldFindsTheDocumentsHoldingTheValue()
        Prepare()
        Dim engine As New DocSearchEngine
        ' The value "corner" is part of the stored "corner lot", and the test expects it to find
        ' the deed.
        engine.AddExtendedFilter(noteField, "corner")
        Assert.Equal({deedDoc1}, Found(engine))
        Assert.Equal({"Parcel note"}, engine.GetExtendedData(deedDoc1).Select(Function(f) f.Name).ToArray)
    End Sub

    <Fact>
    Public Sub ADepartmentIsSearchedOnlyWhenChosenOtherwiseTheUsersOwn()
        Prepare()
        Dim engine As New DocSearchEngine
        ' Without a department filter, the Torrens document is left out even though it has the
        ' same grantor.
        engine.AddPartyFilter("SMITH", PartyType.Grantor, SearchType.BeginsWith)
        Assert.Equal({deedDoc1}, Found(engine))

        engine = New DocSearchEngine
        engine.AddPartyFilter("SMITH", PartyType.Grantor, SearchType.BeginsWith)
        ' Choosing Torrens searches that department only, so the first deed drops out.
        engine.AddDepartmentFilter(torrens)
        Assert.Equal({torrensDoc}, Found(engine))
    End Sub

    <Fact>
    Public Sub AFoundDocumentOpensInTheDocumentWindow()
        Prepare()
        ' A main window is set before OpenDocument and disposed in the Finally, so it does not
        ' outlive the test.
        modMain.MainForm = New frmMain
        Dim engine As New DocSearchEngine
        ' With an empty "to" number, only the "from" document is expected.
        engine.AddDocNumberRange("2024-0002", "")
        Dim id = Found(engine).Single
        Dim window = modMain.OpenDocument(id, modMain.DocOpenSource.Search, Nothing)
        Try
            Assert.NotNull(window)
            Assert.Equal(id, window.lDocID)
        Finally
            ' The window is closed even when an assertion fails.
            If window IsNot Nothing Then window.Close()
            modMain.MainForm.Dispose()
        End Try
    End Sub

End Class
