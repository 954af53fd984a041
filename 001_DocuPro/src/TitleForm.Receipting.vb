' Turns the title record held in _title into recorded documents, either through a receipt or, in
' CreateDocumentsWithoutReceipt, as one standalone title document, and prints title and
' application reports. CreateReceipt reads the recording options, adds a title item and one item
' per eligible lien to a new receipt, and saves the receipt. Only after the receipt saves does it
' add owner names, save each document and write DocIDs, the fee total and filled lien text lines
' back onto _title and its liens. ReplaceLienFields fills those lien text lines. The printing
' methods load the first matching report definition and feed it data for _title.ID.
Imports CSA.Titles.Domain
Imports DocuPro.Automation.Receipts

Partial Public Class TitleForm
    Inherits DocuproFormTemplate

#Region "Receipt"

    ''' <summary>
    ''' Returns True only when the receipt saves with the Created status; on any other status
    ''' nothing is written back to _title or its liens, and the cursor is reset either way.
    ''' </summary>
    Private Function CreateReceipt() As Boolean

        Dim receiptItemTitle As DocuPro.Automation.Receipts.ReceiptItem
        Dim receiptItemLien As DocuPro.Automation.Receipts.ReceiptItem

        ' Val reads the leading number of an option and gives 0 for blank or non-numeric text, so
        ' a doc type of 0 switches off the matching title or lien item below.
        Dim cashDrawer = Val(GetOption(CSA.Titles.Options.Keys.RecordedCashDrawer))
        Dim titleDocType As Integer
        Dim titleDepartment As Integer
        Dim lienDocType As Integer
        Dim lienDepartment As Integer
        ' Keyed by the lien object so that, after saving, each saved document's DocID and number
        ' can be written back to the lien it came from.
        Dim lienReceiptItems As Dictionary(Of TitleLien, DocuPro.Automation.Receipts.ReceiptItem)
        Dim pages As Integer

        titleDocType = Val(GetOption(CSA.Titles.Options.Keys.RecordedTitleDocType))
        titleDepartment = Val(GetOption(CSA.Titles.Options.Keys.RecordedTitleDepartment))
        lienDocType = Val(GetOption(CSA.Titles.Options.Keys.RecordedLienDocType))
        lienDepartment = Val(GetOption(CSA.Titles.Options.Keys.RecordedLienDepartment))

        Dim grantorName As String = GetOption(CSA.Titles.Options.Keys.RecordedGrantorName)
        ' Both flags are on only when the option text equals "yes"; any other value, including
        ' blank, leaves them off.
        Dim recFileNumber = GetOption(CSA.Titles.Options.Keys.RecordSalesTaxAsFileNumber) = "yes"
        Dim recSeller = GetOption(CSA.Titles.Options.Keys.RecordSellerAsGrantor) = "yes"

        Dim receipt As Receipt
        receipt = New Receipt

        receipt.CreationSource = "Titles"
        receipt.DepartmentID = titleDepartment
        receipt.ReceiptDateTime = Now
        receipt.AllowLabelPrinting = False
        receipt.CashDrawerID = cashDrawer

        receipt.Customer.Name = _title.OwnerName
        receipt.Customer.Address1 = _title.OwnerAddress1
        receipt.Customer.Address2 = _title.OwnerAddress2
        receipt.Customer.City = _title.OwnerCity
        receipt.Customer.State = _title.OwnerState
        receipt.Customer.Zip = _title.OwnerZip

        receipt.ReturnTo.Name = _title.ReturnToName
        receipt.ReturnTo.Address1 = _title.ReturnToAddress1
        receipt.ReturnTo.Address2 = _title.ReturnToAddress2
        receipt.ReturnTo.City = _title.ReturnToCity
        receipt.ReturnTo.State = _title.ReturnToState
        receipt.ReturnTo.Zip = _title.ReturnToZip

        ' When the title doc type is 0 or below, no title item is made, receiptItemTitle stays
        ' Nothing, and the post-save title steps further down are skipped.
        If titleDocType > 0 Then

            pages = Val(PagesText.Text)

            receiptItemTitle = receipt.NewItem(titleDepartment, titleDocType, pages)
            receiptItemTitle.Document.DepartmentID = titleDepartment

            ' The first seller becomes the grantor when RecordSellerAsGrantor is on; otherwise the
            ' configured grantor name is used. With the option on, a blank SellerName and
            ' SellerName2 "X", the grantors are the configured name followed by "X".
            If recSeller AndAlso Not String.IsNullOrWhiteSpace(_title.SellerName) Then
                receiptItemTitle.Document.AddGrantor(_title.SellerName)
            ElseIf Not String.IsNullOrWhiteSpace(grantorName) Then
                receiptItemTitle.Document.AddGrantor(grantorName)
            End If
            If recSeller AndAlso Not String.IsNullOrWhiteSpace(_title.SellerName2) Then
                receiptItemTitle.Document.AddGrantor(_title.SellerName2)
            End If

            If recFileNumber Then
                receiptItemTitle.Document.FileNumber = _title.SalesTaxNumber
            End If

            receiptItemTitle.NoCharge = _title.NoCharge

            ' With the checkbox shown, one input is set: the chosen inspection type at quantity 1,
            ' or "[vin]" at 0 when none is chosen. Otherwise every fee input bound to the combo
            ' box is set, 1 for the chosen code and 0 for the rest; with codes A, B and C and type
            ' B, that gives A=0, B=1, C=0.
            If VinInspectionCheckBox.Visible Then
                If _title.InspectionType <> "" Then
                    receiptItemTitle.SetInput(_title.InspectionType, 1)
                Else
                    receiptItemTitle.SetInput("[vin]", 0)
                End If
            Else
                Dim inputs = CType(VinInspectionTypeComboBox.DataSource, List(Of FeeInput))

                For Each input As FeeInput In inputs
                    receiptItemTitle.SetInput(input.Code, If(_title.InspectionType = input.Code, 1, 0))
                Next
            End If

            receiptItemTitle.Document.ReturnTo = New DocuPro.Automation.Documents.Document.NameAndAddress() With
                {.Address1 = _title.ReturnToAddress1,
                 .Address2 = _title.ReturnToAddress2,
                 .City = _title.ReturnToCity,
                 .Name = _title.ReturnToName,
                 .State = _title.ReturnToState,
                 .Zip = _title.ReturnToZip}

            Dim collateral1 = New DocuPro.Automation.Documents.Collateral()

            ' Year is only copied when the title has one, so a missing year leaves the
            ' collateral's own default.
            If _title.Year.HasValue Then collateral1.Year = _title.Year
            collateral1.Make = _title.Make1
            collateral1.VIN = _title.VIN
            receiptItemTitle.Document.Collaterals.Add(collateral1)

        End If

        lienReceiptItems = New Dictionary(Of TitleLien, DocuPro.Automation.Receipts.ReceiptItem)

        If lienDocType > 0 Then
            For Each lien As TitleLien In _title.TitleLiens

                ' A lien is skipped unless RecreateDocument is set, when it is either a copied
                ' lien or already has a nonzero DocID. For example, DocID 42 without
                ' RecreateDocument is skipped, while RecreateDocument True is always processed.
                If If(lien.RecreateDocument, False, lien.CopiedLien OrElse If(lien.DocID.HasValue, lien.DocID <> 0, False)) Then Continue For

                receiptItemLien = receipt.NewItem(lienDepartment, lienDocType, lien.Pages)

                ' A missing title count is stored back on the lien as 0, and the "[titles]" input
                ' is then left unset on the item.
                If lien.NumberOfTitles.HasValue Then
                    receiptItemLien.SetInput("[titles]", lien.NumberOfTitles)
                Else
                    lien.NumberOfTitles = 0
                End If

                receiptItemLien.Document.DepartmentID = lienDepartment
                receiptItemLien.Document.Consideration = lien.Amount

                ' With RecordLienHolderAsDebtor on, the lien holder becomes the grantee and the
                ' owners are added as grantors after the save. With it off, the roles are
                ' reversed.
                If GetOption(CSA.Titles.Options.Keys.RecordLienHolderAsDebtor) = "yes" Then
                    If Not String.IsNullOrWhiteSpace(lien.LienHolder) Then
                        receiptItemLien.Document.AddGrantee(lien.LienHolder)
                    End If
                Else
                    If Not String.IsNullOrWhiteSpace(lien.LienHolder) Then
                        receiptItemLien.Document.AddGrantor(lien.LienHolder)
                    End If
                End If

                Dim collateral2 = New DocuPro.Automation.Documents.Collateral()

                If _title.Year.HasValue Then collateral2.Year = _title.Year
                collateral2.Make = _title.Make1
                collateral2.VIN = _title.VIN
                receiptItemLien.Document.Collaterals.Add(collateral2)

                receiptItemLien.Document.ReturnTo = New DocuPro.Automation.Documents.Document.NameAndAddress() With
                    {.Address1 = _title.ReturnToAddress1,
                     .Address2 = _title.ReturnToAddress2,
                     .City = _title.ReturnToCity,
                     .Name = _title.ReturnToName,
                     .State = _title.ReturnToState,
                     .Zip = _title.ReturnToZip}

                lienReceiptItems.Add(lien, receiptItemLien)

            Next
        End If

        ' Owner names, DocIDs and record numbers are only handled after this save, and only when
        ' it reports Created.
        Dim savedRcpt = receipt.Save()

        If savedRcpt = ReceiptStatus.ReceiptCreatedStatusEnum.Created Then

            ' Owners are added to each lien document here, after the receipt is saved, and each
            ' lien document is then saved on its own.
            For Each lienReceiptItem In lienReceiptItems
                If GetOption(CSA.Titles.Options.Keys.RecordLienHolderAsDebtor) = "yes" Then
                    If Not String.IsNullOrWhiteSpace(_title.OwnerName) Then
                        lienReceiptItem.Value.Document.AddGrantor(_title.OwnerName)
                    End If
                    If Not String.IsNullOrWhiteSpace(_title.OwnerName2) Then
                        lienReceiptItem.Value.Document.AddGrantor(_title.OwnerName2)
                    End If
                Else
                    If Not String.IsNullOrWhiteSpace(_title.OwnerName) Then
                        lienReceiptItem.Value.Document.AddGrantee(_title.OwnerName)
                    End If
                    If Not String.IsNullOrWhiteSpace(_title.OwnerName2) Then
                        lienReceiptItem.Value.Document.AddGrantee(_title.OwnerName2)
                    End If
                End If
                lienReceiptItem.Value.Document.Save(New ServerDataDC, True)
            Next lienReceiptItem

            _title.ReceiptID = receipt.ReceiptID

            Dim cust = False
            Dim returnTo = False

            If receiptItemTitle IsNot Nothing Then
                ' Sets returnTo when any field of the receipt's return-to address differs from the
                ' title's after the save. In that case the receipt's address is copied onto the
                ' title, the title document and, further down, every lien document.
                returnTo = If(receipt.ReturnTo.Address1 <> _title.ReturnToAddress1, True, False) Or
                If(receipt.ReturnTo.Address2 <> _title.ReturnToAddress2, True, False) Or
                If(receipt.ReturnTo.City <> _title.ReturnToCity, True, False) Or
                If(receipt.ReturnTo.Name <> _title.ReturnToName, True, False) Or
                If(receipt.ReturnTo.State <> _title.ReturnToState, True, False) Or
                If(receipt.ReturnTo.Zip <> _title.ReturnToZip, True, False)

                If returnTo Then

                    _title.LongReturn = receipt.ReturnTo.Name
                    _title.ReturnToName = receipt.ReturnTo.Name
                    _title.ReturnToAddress1 = receipt.ReturnTo.Address1
                    _title.ReturnToAddress2 = receipt.ReturnTo.Address2
                    ' Only a three-line title address has a third line, and the receipt address
                    ' has none, so it is cleared to keep the stored address consistent.
                    _title.ReturnToAddress3 = ""
                    _title.ReturnToCity = receipt.ReturnTo.City
                    _title.ReturnToState = receipt.ReturnTo.State
                    _title.ReturnToZip = receipt.ReturnTo.Zip

                    receiptItemTitle.Document.ReturnTo = New DocuPro.Automation.Documents.Document.NameAndAddress With
                        {.Address1 = _title.ReturnToAddress1,
                         .Address2 = _title.ReturnToAddress2,
                         .City = _title.ReturnToCity,
                         .Name = _title.ReturnToName,
                         .State = _title.ReturnToState,
                         .Zip = _title.ReturnToZip}

                    LoadReturnTo()

                End If

                ' Owners are added to the title document as grantees only after the receipt has
                ' saved, just before the document's own save below.
                If Not String.IsNullOrWhiteSpace(_title.OwnerName) Then
                    receiptItemTitle.Document.AddGrantee(_title.OwnerName)
                End If
                If Not String.IsNullOrWhiteSpace(_title.OwnerName2) Then
                    receiptItemTitle.Document.AddGrantee(_title.OwnerName2)
                End If

                ' The document's return-label flag is only ever turned on here, never cleared.
                If receipt.PrintLabelsInBatch Then receiptItemTitle.Document.PrintReturnLabel = receipt.PrintLabelsInBatch

                receiptItemTitle.Document.Save(New ServerDataDC, False)
                ' The DocID is read after Save, so it reflects whatever the save assigned.
                _title.DocID = receiptItemTitle.Document.DocID
            End If

            ' Runs even without a title item. It copies each saved lien document's DocID onto its
            ' lien and fills the lien's four text lines with that document's number and record
            ' date.
            For Each lienReceiptItem In lienReceiptItems
                lienReceiptItem.Key.DocID = lienReceiptItem.Value.Document.DocID

                Dim docNumber = lienReceiptItem.Value.Document.DocNumber
                Dim recDate = lienReceiptItem.Value.Document.RecordDateTime
                Dim lien = lienReceiptItem.Key
                lienReceiptItem.Key.Line1 = ReplaceLienFields(lienReceiptItem.Key.Line1, lien, docNumber, recDate)
                lienReceiptItem.Key.Line2 = ReplaceLienFields(lienReceiptItem.Key.Line2, lien, docNumber, recDate)
                lienReceiptItem.Key.Line3 = ReplaceLienFields(lienReceiptItem.Key.Line3, lien, docNumber, recDate)
                lienReceiptItem.Key.Line4 = ReplaceLienFields(lienReceiptItem.Key.Line4, lien, docNumber, recDate)

                If cust Then lienReceiptItem.Value.Document.CustomerID = receipt.Customer.ID

                ' A lien document is saved a second time only when the return-to address was
                ' changed from the receipt above.
                If returnTo Then
                    lienReceiptItem.Value.Document.ReturnTo = New DocuPro.Automation.Documents.Document.NameAndAddress With
                        {.Address1 = _title.ReturnToAddress1,
                         .Address2 = _title.ReturnToAddress2,
                         .City = _title.ReturnToCity,
                         .Name = _title.ReturnToName,
                         .State = _title.ReturnToState,
                         .Zip = _title.ReturnToZip}
                    lienReceiptItem.Value.Document.Save(New ServerDataDC, False)
                End If

            Next

            Dim total As Decimal

            ' The fee is the sum of every receipt item, so title and lien charges are combined
            ' into _title.Fee.
            For Each i In receipt.Items
                total += i.Amount
            Next
            _title.Fee = total

        End If

        Me.Cursor = Cursors.Default

        Return savedRcpt = ReceiptStatus.ReceiptCreatedStatusEnum.Created

    End Function
    ''' <summary>
    ''' Creates a receipt item outside any receipt and, when it has a document, sets its department
    ''' to the current user's department, its source, its pages and the title's return-to address.
    ''' Callers may override the department afterwards, as CreateDocumentsWithoutReceipt does.
    ''' </summary>
    Private Function CreateReceiptItem(departmentID As Integer, instrumentID As Integer, pages As Integer) As DocuPro.Automation.Receipts.ReceiptItem

        Dim ri As DocuPro.Automation.Receipts.ReceiptItem = New DocuPro.Automation.Receipts.ReceiptItem(departmentID, instrumentID)

        If ri.Document IsNot Nothing Then
            ri.Document.DepartmentID = CurrentUser.CurrentDeptID
            ri.Document.CreationSource = "Titles"
            ri.Document.Pages = pages
            ri.Document.ReturnTo = New DocuPro.Automation.Documents.Document.NameAndAddress With
            {
                .Address1 = _title.ReturnToAddress1,
                .Address2 = _title.ReturnToAddress2,
                .City = _title.ReturnToCity,
                .Name = _title.ReturnToName,
                .State = _title.ReturnToState,
                .Zip = _title.ReturnToZip}
        End If

        Return ri

    End Function
    ''' <summary>
    ''' Creates and saves only the title document without a receipt, when the title doc type is
    ''' above 0. Unlike CreateReceipt, grantees are added before saving, the document number is
    ''' taken from _title.Number, and the customer ID is set to 0.
    ''' </summary>
    Private Sub CreateDocumentsWithoutReceipt()
        Dim receiptItemTitle As DocuPro.Automation.Receipts.ReceiptItem
        Dim serverData As ServerDataDC
        Dim titleDocType As Integer
        Dim titleDepartment As Integer
        Dim lienDocType As Integer
        Dim lienDepartment As Integer
        Dim lienReceiptItems As Dictionary(Of TitleLien, DocuPro.Automation.Receipts.ReceiptItem)
        Dim pages As Integer

        titleDocType = Val(GetOption(CSA.Titles.Options.Keys.RecordedTitleDocType))
        titleDepartment = Val(GetOption(CSA.Titles.Options.Keys.RecordedTitleDepartment))
        lienDocType = Val(GetOption(CSA.Titles.Options.Keys.RecordedLienDocType))
        lienDepartment = Val(GetOption(CSA.Titles.Options.Keys.RecordedLienDepartment))

        Dim grantorName As String = GetOption(CSA.Titles.Options.Keys.RecordedGrantorName)
        Dim recFileNumber = GetOption(CSA.Titles.Options.Keys.RecordSalesTaxAsFileNumber) = "yes"
        Dim recSeller = GetOption(CSA.Titles.Options.Keys.RecordSellerAsGrantor) = "yes"

        serverData = New ServerDataDC

        If titleDocType > 0 Then

            pages = Val(PagesText.Text)

            receiptItemTitle = CreateReceiptItem(titleDepartment, titleDocType, pages)

            ' Overrides the current-user department that CreateReceiptItem set, so the document
            ' uses the configured title department.
            receiptItemTitle.Document.DepartmentID = titleDepartment

            If recSeller AndAlso Not String.IsNullOrWhiteSpace(_title.SellerName) Then
                receiptItemTitle.Document.AddGrantor(_title.SellerName)
            ElseIf Not String.IsNullOrWhiteSpace(grantorName) Then
                receiptItemTitle.Document.AddGrantor(grantorName)
            End If
            If recSeller AndAlso Not String.IsNullOrWhiteSpace(_title.SellerName2) Then
                receiptItemTitle.Document.AddGrantor(_title.SellerName2)
            End If
            If Not String.IsNullOrWhiteSpace(_title.OwnerName) Then
                receiptItemTitle.Document.AddGrantee(_title.OwnerName)
            End If
            If Not String.IsNullOrWhiteSpace(_title.OwnerName2) Then
                receiptItemTitle.Document.AddGrantee(_title.OwnerName2)
            End If

            If recFileNumber Then
                receiptItemTitle.Document.FileNumber = _title.SalesTaxNumber
            End If

            receiptItemTitle.NoCharge = _title.NoCharge

            receiptItemTitle.Document.ReturnTo = New DocuPro.Automation.Documents.Document.NameAndAddress() With
                {.Address1 = _title.ReturnToAddress1,
                 .Address2 = _title.ReturnToAddress2,
                 .City = _title.ReturnToCity,
                 .Name = _title.ReturnToName,
                 .State = _title.ReturnToState,
                 .Zip = _title.ReturnToZip}

            Dim collateral1 = New DocuPro.Automation.Documents.Collateral()

            If _title.Year.HasValue Then collateral1.Year = _title.Year
            collateral1.Make = _title.Make1
            collateral1.VIN = _title.VIN
            receiptItemTitle.Document.Collaterals.Add(collateral1)

            ' Uses the title's own number as the document number, since no receipt save supplies
            ' one here.
            receiptItemTitle.Document.DocNumber = _title.Number

        End If

        lienReceiptItems = New Dictionary(Of TitleLien, DocuPro.Automation.Receipts.ReceiptItem)

        For Each lienReceiptItem In lienReceiptItems

            lienReceiptItem.Key.DocID = CInt("")

            Dim docNumber = ""
            Dim recDate = Now
            Dim lien = lienReceiptItem.Key
            lienReceiptItem.Key.Line1 = ReplaceLienFields(lienReceiptItem.Key.Line1, lien, docNumber, recDate)
            lienReceiptItem.Key.Line2 = ReplaceLienFields(lienReceiptItem.Key.Line2, lien, docNumber, recDate)
            lienReceiptItem.Key.Line3 = ReplaceLienFields(lienReceiptItem.Key.Line3, lien, docNumber, recDate)
            lienReceiptItem.Key.Line4 = ReplaceLienFields(lienReceiptItem.Key.Line4, lien, docNumber, recDate)

        Next

        If receiptItemTitle IsNot Nothing AndAlso receiptItemTitle.Document IsNot Nothing Then
            receiptItemTitle.Document.CustomerID = 0
        End If

        ' SaveOrphan saves the item with no parent receipt; the DocID is then copied onto _title,
        ' as in CreateReceipt.
        If receiptItemTitle IsNot Nothing Then receiptItemTitle.SaveOrphan(serverData, 1)

        If receiptItemTitle IsNot Nothing Then _title.DocID = receiptItemTitle.Document.DocID

    End Sub
    ''' <summary>
    ''' Replaces each known token in a lien text line and returns "" for Nothing or empty input. For
    ''' example, "Doc [docnumber] for [lienholder]" with document number 5512 and lien holder "Bank"
    ''' gives "Doc 5512 for Bank".
    ''' </summary>
    Private Function ReplaceLienFields(format As String, lien As TitleLien, docNumber As String, recDate As Date) As String

        If format Is Nothing OrElse format = "" Then Return ""

        format = format.Replace("[docnumber]", docNumber)
        ' The record date is written as two-digit month, two-digit day and four-digit year,
        ' separated by slashes.
        format = format.Replace("[recdate]", recDate.ToString("MM/dd/yyyy"))
        format = format.Replace("[lienholder]", lien.LienHolder)
        format = format.Replace("[clerk]", GetOption("clerk_name"))

        ' The amount uses the current culture's currency format; a missing amount removes the
        ' token and leaves nothing in its place.
        If lien.Amount IsNot Nothing Then
            format = format.Replace("[amount]", lien.Amount.Value.ToString("c"))
        Else
            format = format.Replace("[amount]", "")
        End If

        Return format

    End Function

#End Region

#Region "Printing"

    ''' <summary>
    ''' Prints title reports, sending them to the default printer when printerName is blank.
    ''' </summary>
    Private Sub PrintTitle(printerName As String, copies As Integer)
        RunTitleReport(False, printerName, copies)
    End Sub

    Private Sub PreviewTitle()
        RunTitleReport(True, 0, 0)
    End Sub

    ''' <summary>
    ''' Uses the first report definition of type 3. The report's data is the title that the
    ''' repository returns for _title.ID, not the in-memory object. The three Set calls run before
    ''' the definition check, so they run even when no definition is found.
    ''' </summary>
    Private Sub RunTitleReport(preview As Boolean, printerName As String, copies As Integer)

        Dim reportDesign As New ReportDesigner.ReportDefinition
        Dim repo As CSA.Titles.Data.Repository
        Dim titles As List(Of Title)
        Dim serverData = New ServerDataDC()
        Dim reports = From r In serverData.ReportDefinitions Where r.ReportType = 3

        SetReturnTo()
        SetSeller()
        SetTitleFields()

        If reports.Any Then

            repo = New CSA.Titles.Data.Repository

            titles = New List(Of Title)

            Dim t = repo.TitlesReports.GetTitle(_title.ID)

            titles.Add(t)

            reportDesign.Open(reports.FirstOrDefault.ReportDefinitionID, ReportDesigner.ReportTypeEnum.Title)

            reportDesign.DataSource = titles

            reportDesign.Report.Document.Name = "Document Pro Title"

            If preview Then
                reportDesign.Preview()
            Else

                ' A blank printer name prints the requested copies to the default printer;
                ' otherwise the named printer is used.
                If String.IsNullOrWhiteSpace(printerName) Then reportDesign.Print(copies) _
                Else reportDesign.Print(printerName, copies)

            End If

        Else

            MessageBox.Show("No definitions found.")

        End If

    End Sub

    ''' <summary>
    ''' Same flow as RunTitleReport, but it uses the first type 4 definition with flat title data
    ''' from the repository and prints one copy, or calls Print with no arguments when no printer is
    ''' named.
    ''' </summary>
    Private Sub PrintApplication(preview As Boolean, printerName As String)

        Dim reportDesign As New ReportDesigner.ReportDefinition
        Dim repo As CSA.Titles.Data.Repository
        Dim serverData = New ServerDataDC()
        Dim reports = From r In serverData.ReportDefinitions Where r.ReportType = 4

        If reports.Any Then

            repo = New CSA.Titles.Data.Repository

            reportDesign.Open(reports.FirstOrDefault.ReportDefinitionID, ReportDesigner.ReportTypeEnum.TitleApplication)

            reportDesign.DataSource = repo.TitlesReports.GetFlatTitle(_title.ID)

            reportDesign.Report.Document.Name = "Application for Certificate of Title"

            If preview Then
                reportDesign.Preview()
            Else

                If String.IsNullOrWhiteSpace(printerName) Then reportDesign.Print() Else reportDesign.Print(printerName, 1)

            End If

        Else

            MessageBox.Show("No definitions found.")

        End If

    End Sub

#End Region

    ''' <summary>
    ''' Looks up the city and state only once the ZIP reaches exactly 5 characters and both the
    ''' owner city and the owner state are still blank, so values the user has already entered are
    ''' never overwritten.
    ''' </summary>
    Private Sub OwnerZipText_TextChanged(sender As Object, e As EventArgs) Handles OwnerZipCodeTextBox.TextChanged

        Dim zip As String = OwnerZipCodeTextBox.Text

        If zip.Length = 5 AndAlso String.IsNullOrWhiteSpace(_title.OwnerCity) AndAlso String.IsNullOrWhiteSpace(_title.OwnerState) Then

            Dim location As CityState = GetCityStateFromZip(zip)

            If Not String.IsNullOrWhiteSpace(location.City) Then
                ' Cuts the city to at most 20 characters; a 25-character city keeps its first 20,
                ' and a shorter one is kept whole.
                _title.OwnerCity = location.City.Substring(0, If(location.City.Length > 20, 20, location.City.Length))
                _title.OwnerState = location.State
                _title.OwnerZip = zip
                ' Moves the caret to the end of the ZIP text after the lookup fills in the fields.
                OwnerZipCodeTextBox.SelectionStart = zip.Length
            End If

        End If

    End Sub

End Class
