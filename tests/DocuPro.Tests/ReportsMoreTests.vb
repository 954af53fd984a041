Imports System.Reflection
Imports Xunit

' The reports ReportTests leaves: lien search, pay orders, the table lists, returned documents and a
' designed title layout, each through its window's own preview path over ReportTests' seeded data.
Public Class ReportsMoreTests

    <Fact>
    Public Sub TheLienSearchListsTheDocumentsOfTheNamesEntered()
        TestDatabase.Connect()
        Seed()
        Dim f As New frmLienSearch
        f.txtNames.Text = "FIRST" & vbCrLf & vbCrLf & "NOBODY"
        Dim preview = f.ShowReport()
        Dim text = Texts(preview)
        Assert.Contains("1002", text)
        Assert.Contains("FIRST BANK", text)
        ' 1001 shows only as the document 1002 relates to, never with its own parties.
        Assert.DoesNotContain("SMITH JOHN", text)
        preview.Close()
    End Sub

    <Fact>
    Public Sub PayOrdersListTheChargesOfThePayOrderInstrument()
        TestDatabase.Connect()
        Seed()
        Dim account = Insert("INSERT INTO Accounts (Name, AccountNumber) VALUES ('Recording', '100-200')")
        TestDatabase.Scalar("UPDATE Transactions SET AccountID = ?", account)
        modMain.SetOption("pay_order_inst", CStr(TestDatabase.Scalar("SELECT InstrumentID FROM Instruments WHERE Code = 'MTG'")))
        Dim f As New frmPayOrderReport
        f.StartDatePicker.Text = Today.ToShortDateString
        f.DoReport(True)
        Dim text = Texts(LastPreview())
        Assert.Contains("R101", text)
        Assert.DoesNotContain("R100", text)
        Assert.Contains("$25.00", text)
        Assert.Contains("100-200", text)
        LastPreview().Close()
    End Sub

    <Fact>
    Public Sub TheCitySubdivisionListShowsEachCitysSubdivisions()
        TestDatabase.Connect()
        Seed()
        ' As the main window's City/Subdivision List item builds it.
        Dim rpt As New rptTableCitySub
        rpt.PrepareReport()
        rpt.Run()
        Dim preview As New frmPreview
        preview.arView.Document = rpt.Document
        preview.Show()
        Dim text = Texts(preview)
        Assert.Contains("Bismarck", text)
        Assert.Contains("Northridge Addition", text)
        preview.Close()
    End Sub

    <Fact>
    Public Sub TheReturnedDocumentsPrintLists()
        TestDatabase.Connect()
        Seed()
        Dim f As New frmReturnDocuments
        f.Show()
        Assert.True(f.AddDocument("1001"))
        f.btnPrint.PerformClick()
        Dim text = Texts(LastPreview())
        Assert.Contains("1001", text)
        Assert.DoesNotContain("1002", text)
        Assert.Contains("Warranty Deed", text)
        LastPreview().Close()
        f.Close()
    End Sub

    <Fact>
    Public Sub ATitleLayoutSavedInTheDesignerIsUsedByTheTitleWindow()
        TestDatabase.Connect()
        Seed()
        ' Tools > Designers > Title, as the main window opens it; a field is added to the layout text.
        Dim designer As New ReportDesigner.frmReportDesigner
        Dim report As New ReportDesigner.ReportDefinition()
        report.ReportType = ReportDesigner.ReportTypeEnum.Title
        report.DataSource = New CSA.Titles.Data.Repository().TitlesReports.GetDesignerDataSource
        designer.LoadDefinition(report)
        designer.Show()
        Dim layout = XDocument.Parse(designer.txtLayout.Text)
        layout.Descendants("Section").First(Function(x) x.@Type = "Detail").Add(
            <Control Type="TextBox" Name="txtOwner" DataField="OwnerName" Width="3" Height="0.25"/>)
        designer.txtLayout.Text = layout.ToString
        CType(Field(designer, "txtName"), TextBox).Text = "County Title"
        Dismissing(Sub() CType(Field(designer, "_btnSave"), Button).PerformClick())
        designer.Close()
        Assert.Equal(1L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM ReportDefinitions WHERE ReportType = 3 AND Name = 'County Title'")))

        ' The title window's print path (its preview here: no printer) runs the stored layout.
        Dim title As New TitleForm
        title.LoadTitle(CInt(TestDatabase.Scalar("SELECT ID FROM Titles WHERE Number = 'T100'")))
        title.Show()
        GetType(TitleForm).GetMethod("PreviewTitle", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(title, Nothing)
        Assert.Contains("DAKOTA MOTORS", Texts(LastPreview()))
        LastPreview().Close()
        title.Close()
    End Sub

End Class
