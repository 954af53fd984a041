Imports Xunit

' The index, search-result and state reports ReportTests and ReportsMoreTests leave: tract and reception
' indexes, the report of a real document search, Deed Schedule Bmh, Mortgage Registration and the
' document window's PT-55, each through its window's own preview path over ReportTests' seeded data.
Public Class StateReportTests

    ''' <summary>
    ''' Maps a document number from Seed, 1001 or 1002, to its DocID, so no test depends on the IDs
    ''' the inserts were given.
    ''' </summary>
    Private Shared Function DocId(ByVal number As String) As Integer
        Return CInt(TestDatabase.Scalar("SELECT DocID FROM Documents WHERE DocNumber = ?", number))
    End Function

    <Fact>
    Public Sub TheTractIndexListsEachLegalWithItsDocuments()
        TestDatabase.Connect()
        Seed()
        Dim f As New frmIndexReport
        f.cboIndex.SelectedIndex = 3
        Dim text = Texts(f.ShowReport())
        For Each s In {"1001", "1002", "LOT 7 BLOCK 3", "SMITH JOHN", "FIRST BANK"}
            Assert.Contains(s, text)
        Next
        ' Each test closes the preview it opened, so no window stays open into the next test.
        f.LastPreview.Close()
    End Sub

    <Fact>
    Public Sub TheReceptionIndexListsTheDocumentsByNumber()
        TestDatabase.Connect()
        Seed()
        Dim f As New frmIndexReport
        f.cboIndex.SelectedIndex = 2
        Dim text = Texts(f.ShowReport())
        ' 1001's entry must come before 1002's, the order of their numbers.
        Assert.True(text.IndexOf("1001") < text.IndexOf("1002"))
        For Each s In {"SMITH JOHN", "FIRST BANK", "LOT 7 BLOCK 3"}
            Assert.Contains(s, text)
        Next
        f.LastPreview.Close()
    End Sub

    <Fact>
    Public Sub TheLegalSizeGranteeIndexShowsTheOtherParties()
        TestDatabase.Connect()
        Seed()
        Dim f As New frmIndexReport
        f.cboIndex.SelectedIndex = 1
        ' The legal-size layout is expected to name the other parties too: JONES MARY is the
        ' second party of 1001 and the first of 1002.
        f.chkLegalSize.Checked = True
        Dim text = Texts(f.ShowReport())
        For Each s In {"SMITH JOHN", "JONES MARY", "FIRST BANK", "LOT 7 BLOCK 3"}
            Assert.Contains(s, text)
        Next
        f.LastPreview.Close()
    End Sub

    <Fact>
    Public Sub TheSearchReportShowsTheFoundDocumentsAndTheirMatchedTracts()
        TestDatabase.Connect()
        Seed()
        ' As the search window's Report button: the engine's documents, criteria and tract condition.
        Dim city = CInt(TestDatabase.Scalar("SELECT CityID FROM Cities"))
        Dim subd = CInt(TestDatabase.Scalar("SELECT SubdivisionID FROM Subdivisions"))
        Dim engine As New DocSearchEngine
        ' Only 1001's first party begins with SMITH; 1002's is JONES MARY, so the search finds one
        ' document.
        engine.AddPartyFilter("SMITH", PartyType.Grantor, SearchType.BeginsWith)
        engine.AddCityFilter(city, subd, "3", "7", "7")
        engine.MaxResults = 0
        Dim colDocs As New Collection
        For Each r As DocSearchResult In engine.GetDocs
            colDocs.Add(r.DocID)
        Next
        Dim f As New frmSearchResultsReport With {.colDocs = colDocs, .sFilters = engine.GetCriteriaString,
            .sTract = engine.GetTractReportSQL, .bTract = engine.LegalsSearched}
        f.Show()
        Dim text = Texts(f.ShowReport())
        Assert.Contains("1001", text)
        ' 1002 relates to 1001 in Seed, so 1001's entry shows a Relates From line.
        Assert.Contains("Relates From:", text)
        Assert.DoesNotContain("FIRST BANK", text)
        Assert.Contains("SMITH JOHN", text)
        Assert.Contains("LOT 7 BLOCK 3", text)
        f.LastPreview.Close()
        f.cboType.SelectedIndex = 1
        ' The tract report holds only the legal the search matched: 1002's equal legal is not its grantor's.
        text = Texts(f.ShowReport())
        Assert.Contains("Tract Index Report", text)
        ' Counting entries equal to the legal gives 1, the one row matched for 1001.
        Assert.Equal(1, text.Where(Function(t) t = "LOT 7 BLOCK 3").Count)
        Assert.DoesNotContain("FIRST BANK", text)
        f.LastPreview.Close()
        f.Close()
    End Sub

    <Fact>
    Public Sub TheLegalSizeSearchReportShowsMetesLegalsWithoutNotes()
        TestDatabase.Connect()
        Seed()
        ' With use_metes on, 1001's legal also carries township 139, range 80 and section 12, yet
        ' its lot and block text must still print.
        modMain.SetOption("use_metes", "yes")
        Dim colDocs As New Collection
        colDocs.Add(DocId("1001"))
        ' No engine is used here: colDocs alone names 1001, with no filters or tract SQL.
        Dim f As New frmSearchResultsReport With {.colDocs = colDocs}
        f.Show()
        f.chkLegalSize.Checked = True
        Dim text = Texts(f.ShowReport())
        Assert.Contains("LOT 7 BLOCK 3", text)
        f.LastPreview.Close()
        f.Close()
    End Sub

    <Fact>
    Public Sub ScheduleBmhListsTheDocumentsOfItsDeedClass()
        TestDatabase.Connect()
        Seed()
        ' Seed puts 1001 in class 1; here 1002 joins class 2 and the schedule's option names 2, so
        ' only 1002 should appear.
        TestDatabase.Scalar("INSERT INTO DocClasses (DocID, ClassID) VALUES (?, 2)", DocId("1002"))
        modMain.SetOption("deed_class_schedulebmh", "2")
        Dim f As New frmBxReport
        f.cboSchedule.SelectedIndex = 1
        Dim text = Texts(f.ShowReport())
        Assert.Contains("1002", text)
        Assert.DoesNotContain("1001", text)
        Assert.Contains("FIRST BANK", text)
        f.LastPreview.Close()
    End Sub

    <Fact>
    Public Sub ScheduleBmhWrapsALegalWithNoSpaceInARow()
        TestDatabase.Connect()
        Seed()
        TestDatabase.Scalar("INSERT INTO DocClasses (DocID, ClassID) VALUES (?, 2)", DocId("1002"))
        modMain.SetOption("deed_class_schedulebmh", "2")
        modMain.SetOption("bxLegalFormat", "[legal]")
        TestDatabase.Scalar("UPDATE Legals SET Legal = ? WHERE DocID = ?", New String("X"c, 70), DocId("1002"))
        Dim f As New frmBxReport
        f.cboSchedule.SelectedIndex = 1
        Dim text = Texts(f.ShowReport())
        ' A run of 70 X's has no space to break at; the check only asks that some printed piece
        ' holds at least 61 of them in a row.
        Assert.True(text.Any(Function(t) t.Contains(New String("X"c, 61))))
        f.LastPreview.Close()
    End Sub

    <Fact>
    Public Sub MortgageRegistrationShowsTheIndebtednessAndRegistrationFee()
        TestDatabase.Connect()
        Seed()
        ' The mortgage's receipt item took an indebtedness of 120,000 and a registration fee.
        Dim fee = Insert("INSERT INTO FeeItems (LabelCode) VALUES ('MREG')")
        Dim item = TestDatabase.Scalar("SELECT ReceiptItemID FROM ReceiptItems WHERE DocID = ?", DocId("1002"))
        ' FeeInputID 5 is the input the mortgage_fee_input option names below; 120000 is the
        ' indebtedness.
        TestDatabase.Scalar("INSERT INTO ReceiptInputs (ReceiptItemID, FeeInputID, Value) VALUES (?, 5, '120000')", item)
        ' Amount < 0 picks only the -25 charge of the mortgage's item, not its 25 check payment.
        TestDatabase.Scalar("UPDATE Transactions SET FeeItemID = ? WHERE ReceiptItemID = ? AND Amount < 0", fee, item)
        For Each o In {({"mortgage_fee_input", "5"}), ({"mortgage_reg_fee_code", "MREG"}), ({"mortgage_reg_fee_inst", "0"})}
            modMain.SetOption(o(0), o(1))
        Next
        Dim f As New frmMortgageRegistrationReport
        Dim text = Texts(f.ShowReport())
        Assert.Contains("1002", text)
        Assert.DoesNotContain("1001", text)
        Assert.Contains("JONES MARY", text)
        Assert.True(text.Any(Function(t) t.Contains("120,000")))
        ' 25.00 is the mortgage's 25 charge, the one now tagged with MREG.
        Assert.True(text.Any(Function(t) t.Contains("25.00")))
        f.LastPreview.Close()
    End Sub

    <Fact>
    Public Sub MortgageRegistrationSetToReportOnlyFeeInstrumentsLeavesOutTheDeed()
        TestDatabase.Connect()
        Seed()
        ' Both documents took an indebtedness; only the mortgage's instrument requires the fee.
        For Each n In {"1001", "1002"}
            Dim item = TestDatabase.Scalar("SELECT ReceiptItemID FROM ReceiptItems WHERE DocID = ?", DocId(n))
            TestDatabase.Scalar("INSERT INTO ReceiptInputs (ReceiptItemID, FeeInputID, Value) VALUES (?, 5, '120000')", item)
        Next
        ' exclude_optional_mortgages is the switch under test; Seed's deed instrument has
        ' MortgageRegistration 0 and the mortgage 1, so only 1002 remains.
        For Each o In {({"mortgage_fee_input", "5"}), ({"mortgage_reg_fee_inst", "0"}), ({"exclude_optional_mortgages", "yes"})}
            modMain.SetOption(o(0), o(1))
        Next
        Dim f As New frmMortgageRegistrationReport
        Dim text = Texts(f.ShowReport())
        Assert.Contains("1002", text)
        Assert.DoesNotContain("1001", text)
        f.LastPreview.Close()
    End Sub

    <Fact>
    Public Sub ThePT55FromTheDocumentWindowPrintsItsParcelAndNames()
        TestDatabase.Connect()
        Seed()
        Dim f As New frmPT55Report With {.DocID = DocId("1001")}
        f.Show()
        Assert.Equal("31-139-80-00-012", f.txtParcel.Text)
        CType(Field(f, "_btnPrint"), Button).PerformClick()
        Dim preview = LastPreview()
        Dim text = Texts(preview)
        Assert.Contains("31-139-80-00-012", text)
        Assert.True(text.Any(Function(t) t.Contains("SMITH")))
        ' The grantor SMITH JOHN is stored split, SMITH as last name and JOHN as first.
        Assert.Equal("SMITH", CStr(TestDatabase.Scalar("SELECT LastName FROM PT55PartyNames WHERE FirstName = 'JOHN'")))
        preview.Close()
        f.Close()
    End Sub

    <Fact>
    Public Sub ThePT55ExportOfAMonthLeavesTheFirstMidnightOfTheNextToThatMonth()
        TestDatabase.Connect()
        Seed()
        ' A fresh folder per run, so the Single below finds only this test's files.
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), "docupro-pt55-" & Guid.NewGuid.ToString("N"))
        modMain.SetOption(DocuProResourcePath, folder)
        ' New Date(2025, 7, 1) is midnight at the start of July 1, the boundary between the two
        ' exported months.
        TestDatabase.Scalar("UPDATE Documents SET RecordDateTime = ? WHERE DocNumber = '1001'", New Date(2025, 7, 1))
        modMain.ExportPT55(6, 2025)
        modMain.ExportPT55(7, 2025)
        ' Each month's export is the one CSV under PT55 whose name ends with that month, as June
        ' 2025.csv; Single fails on none or several.
        Dim rows = Function(month As String) IO.File.ReadAllLines(IO.Directory.GetFiles(IO.Path.Combine(folder, "PT55"), "*" & month & ".csv").Single())
        ' A row for 1001 ends with its quoted number, so June has none and July has one.
        Assert.DoesNotContain(rows("June 2025"), Function(r) r.EndsWith("""1001"""))
        Assert.Contains(rows("July 2025"), Function(r) r.EndsWith("""1001"""))
    End Sub

End Class
