Imports System.Reflection
Imports Xunit

' The customer and title reports ReportTests and ReportsMoreTests leave: cancelled titles, exported
' titles, the title cancel file, marriage applications and customer balances, each through its
' window's own preview path over ReportTests' seeded data.
Public Class CustomerTitleReportTests

    <Fact>
    Public Sub CancelledTitlesListTheTitlesCancelledInTheRange()
        TestDatabase.Connect()
        Seed()
        Dim f As New CanceledTitlesReportForm
        f.Show()
        f.CancelFromDatePicker.Text = Today.ToShortDateString
        f.CancelToDatePicker.Text = Today.ToShortDateString
        f.DoReport(True)
        Dim text = Texts(LastPreview())
        Assert.Contains("T100", text)
        Assert.Contains("Junked", text)
        LastPreview().Close()
        ' Filtered to the CANTITLE kind, the junked title is left out.
        f.CanTitleCheckBox.Checked = True
        Assert.Equal(0, f.GetReportData.Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub TheTitleExportAndCancelFileReportsShowTheirTitles()
        TestDatabase.Connect()
        Seed()
        TestDatabase.Scalar("INSERT INTO Titles (Number, IssueDate, OwnerName, Year, Make1, VIN, Cancelled) VALUES ('T200', ?, 'PRAIRIE AUTO', 2021, 'CHEV', '1GNEK13ZX3R298765', 0)", Now)
        ' The export's report of the titles issued today.
        Dim export As New TitleExportForm
        Dim titles = New CSA.Titles.Data.Repository().Titles.Search(New CSA.Titles.Data.Criteria.TitleCriteria With {.DateFrom = Today, .DateTo = Today})
        GetType(TitleExportForm).GetMethod("ShowReport", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(export, {titles, "Issue Date Range"})
        Dim text = Texts(LastPreview())
        Assert.Contains("PRAIRIE AUTO", text)
        Assert.Contains("DAKOTA MOTORS", text)
        LastPreview().Close()

        ' A cancel file: T200 is cancelled, T100 is rejected as already cancelled.
        Dim file = IO.Path.GetTempFileName()
        IO.File.WriteAllText(file, "TitleNumber,VIN,Type" & vbCrLf & "T200,1GNEK13ZX3R298765,CANTITLE" & vbCrLf & "T100,," & vbCrLf)
        Dim cancel As New TitlesProcessCancelFileForm
        cancel.Show()
        CType(Field(cancel, "FileTextBox"), TextBox).Text = file
        CType(Field(cancel, "_ProcessButton"), Button).PerformClick()
        text = Texts(LastPreview())
        Assert.Contains("T200", text)
        Assert.Contains("Title already cancelled", text)
        LastPreview().Close()
        Assert.Equal("CANTITLE", TestDatabase.Scalar("SELECT CancelledDescription FROM Titles WHERE Number = 'T200'"))
        cancel.Close()
    End Sub

    <Fact>
    Public Sub MarriageApplicationsListTheSavedLicense()
        TestDatabase.Connect()
        Dim license As New MarriageLicenseModule.Domain.MarriageLicense
        license.Applicant1.FirstName = "JOHN"
        license.Applicant1.LastName = "SMITH"
        license.Applicant2.FirstName = "MARY"
        license.Applicant2.LastName = "JONES"
        MarriageLicenseModule.Data.MarriageDataFactory.SaveLicense(license)
        Dim f As New frmMarriageReportCriteria
        f.Show()
        Assert.Equal(1, f.ShowReport())
        Dim grid = CType(Field(f, "grid"), DevExpress.XtraGrid.GridControl)
        Dim row = CType(grid.DataSource, DataTable).Rows(0)
        Assert.Equal("SMITH, JOHN", row("Applicant1"))
        Assert.Equal("Application", row("StatusText"))
        f.Close()
    End Sub

    <Fact>
    Public Sub CustomerBalancesShowWhatIsChargedOnAccount()
        TestDatabase.Connect()
        Seed()
        ' Acme pays $5 on account, as the payment on account window writes it.
        TestDatabase.Scalar("INSERT INTO Receipts (ReceiptNumber, ReceiptDateTime, CustomerID, CustomerName, UserID, CashDrawerID, Type, Memo) VALUES ('P1', ?, (SELECT CustomerID FROM Customers WHERE CodeName = 'ACME'), 'Acme Title', 1, 1, 'POA', '')", Now.AddSeconds(-1))
        TestDatabase.Scalar("INSERT INTO Transactions (ReceiptID, ReceiptItemID, AccountID, FeeItemID, Amount, DocumentID, TransactionType, PaymentType, PaymentReference, RefTransID, POAReceiptID, ReceiptVoid, Void, CreatedDateStamp) VALUES (last_insert_rowid(), 0, 0, 0, 5, 0, 'POA', 'Check', '77', 0, 0, 0, 0, ?)", Now)
        Dim f As New frmCustomerBalancesReport
        f.Show()
        Dim text = Texts(f.ShowReport())
        ' R100 charged $20 to Acme's account, $5 of it is paid; R101's charge was paid by check at the counter.
        Assert.Contains("Acme Title", text)
        Assert.Contains("$15.00", text)
        LastPreview().Close()
        f.Close()
    End Sub

End Class
