Imports DataDynamics.ActiveReports

''' <summary>
''' The receipts report. ReceiptBuilder fills dsPrimary (tables Receipts, Items, PaymentInfo,
''' Totals, PaymentTypeTotals, AccountTotals, Instruments, POAs, POAItems, POAPayments and their
''' relations) and dAppliedTotal; the receipts are listed by rptSubFNRReceiptItems, which reads the
''' Show* flags of this report (one of the detail modes), and the totals by payment type, by account
''' and by instrument follow; the pay-on-account receipts close the report.
''' </summary>
Public Class rptFNRReceipts
    Inherits SimpleListReport

    ''' <summary>
    ''' POAList reads these flags on every row. ShowPaymentDetail or ShowItemAndPayment shows a
    ''' pay-on-account's payments, and ShowDetail, ShowDocInfo or ShowItemAndPayment shows its
    ''' items.
    ''' </summary>
    Public ShowDetail As Boolean
    Public ShowPaymentDetail As Boolean
    Public ShowMemo As Boolean
    Public DoShading As Boolean
    Public ShowDocInfo As Boolean
    Public ShowItemAndPayment As Boolean
    Public bVoidFilter As Boolean
    ''' <summary>
    ''' This sets whether the instrument totals subreport is visible when the report starts. It is
    ''' True unless the caller clears it.
    ''' </summary>
    Public ShowInstrumentTotals As Boolean = True
    ''' <summary>
    ''' The caller sets this before running, and it is copied as is into the POA Applied total.
    ''' </summary>
    Public dAppliedTotal As Decimal
    ''' <summary>
    ''' If the caller leaves this unset, ReportStart takes it from DataSource when that is a
    ''' DataSet. POAList filters its POAPayments and POAItems tables for each row, so those tables
    ''' must be present.
    ''' </summary>
    Public dsPrimary As DataSet

    ''' <summary>
    ''' These subreports and total boxes are built once in the constructor, and each run of
    ''' ReportStart fills their data.
    ''' </summary>
    Private ReadOnly subReceipts As SubReport
    Private ReadOnly subPaymentTypes As SubReport
    Private ReadOnly subAccounts As SubReport
    Private ReadOnly subInstruments As SubReport
    Private ReadOnly subPOAs As SubReport
    Private ReadOnly txtTotalPaid As TextBox
    Private ReadOnly txtTotalCharged As TextBox
    Private ReadOnly txtTotalDebited As TextBox
    Private ReadOnly txtTotalApplied As TextBox

    Public Sub New()
        MyBase.New("Receipt Report", 10.0!)
        PageSettings.Orientation = DataDynamics.ActiveReports.Document.PageOrientation.Landscape
        DetailSection.Height = 1.5!
        ' This subreport gets no Report here. ReportStart creates a fresh receipt items report for
        ' it on each run.
        subReceipts = New SubReport With {.Name = "subReceipts", .Left = 0, .Top = 0, .Width = 9.875!, .Height = 0.1!}
        DetailSection.Controls.Add(subReceipts)
        AddLabel(DetailSection, "Totals", 0, 0.2!, 2.0!, HeadingStyle)
        AddLabel(DetailSection, "Paid:", 0, 0.4!, 1.2!, HeadingStyle)
        ' The total fields are bound to no data field, so they show only the values that
        ' ReportStart assigns.
        txtTotalPaid = AddField(DetailSection, "", 1.2!, 0.4!, 1.0!, "$#,##0.00", TextStyle & "; text-align: right")
        AddLabel(DetailSection, "Charged:", 2.4!, 0.4!, 1.0!, HeadingStyle)
        txtTotalCharged = AddField(DetailSection, "", 3.4!, 0.4!, 1.0!, "$#,##0.00", TextStyle & "; text-align: right")
        AddLabel(DetailSection, "On Account:", 4.6!, 0.4!, 1.0!, HeadingStyle)
        txtTotalDebited = AddField(DetailSection, "", 5.6!, 0.4!, 1.0!, "$#,##0.00", TextStyle & "; text-align: right")
        AddLabel(DetailSection, "POA Applied:", 6.8!, 0.4!, 1.0!, HeadingStyle)
        txtTotalApplied = AddField(DetailSection, "", 7.8!, 0.4!, 1.0!, "$#,##0.00", TextStyle & "; text-align: right")
        subPaymentTypes = New SubReport With {.Name = "subPaymentTypes", .Left = 0, .Top = 0.65!, .Width = 4.5!, .Height = 0.1!, .Report = New TotalsList("Payment Types", "PaymentType", "Total")}
        ' The account totals sit at left 5.0, beside the payment type totals. TotalsList also puts
        ' the AccountNumber column before the name.
        subAccounts = New SubReport With {.Name = "subAccounts", .Left = 5.0!, .Top = 0.65!, .Width = 4.5!, .Height = 0.1!, .Report = New TotalsList("Accounts", "Name", "Total", "AccountNumber")}
        ' The instrument totals use a count column (InstrumentCount) and TotalFees as their
        ' amount.
        subInstruments = New SubReport With {.Name = "subInstruments", .Left = 0, .Top = 0.85!, .Width = 6.0!, .Height = 0.1!, .Report = New TotalsList("Instruments", "Instrument", "TotalFees", "", "InstrumentCount")}
        DetailSection.Controls.Add(subPaymentTypes)
        DetailSection.Controls.Add(subAccounts)
        DetailSection.Controls.Add(subInstruments)
        ' The footer holds the pay-on-account list. Inserting it directly after DetailSection
        ' makes it print after the receipts and totals.
        Dim footer As New ReportFooter With {.Name = "ReportFooter", .Height = 0.3!}
        subPOAs = New SubReport With {.Name = "subPOAs", .Left = 0, .Top = 0.2!, .Width = 9.875!, .Height = 0.1!, .Report = New POAList(Me)}
        footer.Controls.Add(subPOAs)
        Sections.Insert(Sections.IndexOf(DetailSection) + 1, footer)
        AddHandler ReportStart, AddressOf rptFNRReceipts_ReportStart
    End Sub

    Private Sub rptFNRReceipts_ReportStart(ByVal sender As Object, ByVal e As EventArgs)
        ' Without a DataSet from either the field or DataSource, the handler returns early, so the
        ' receipts subreport gets no report and the totals keep their defaults.
        If dsPrimary Is Nothing Then dsPrimary = TryCast(DataSource, DataSet)
        If dsPrimary Is Nothing Then Return
        Dim items As New rptSubFNRReceiptItems
        items.DataSource = dsPrimary
        items.DataMember = "Receipts"
        subReceipts.Report = items
        Dim paid, charged, debited As Decimal
        ' A missing or empty Totals table leaves paid, charged and debited at 0.
        If dsPrimary.Tables.Contains("Totals") AndAlso dsPrimary.Tables("Totals").Rows.Count > 0 Then
            Dim t = dsPrimary.Tables("Totals").Rows(0)
            ' Each total adds its Doc and NonDoc parts. Val turns blank text into 0, so DocPaid
            ' "100.50" with an empty NonDocPaid gives 100.50.
            paid = Val(t("DocPaid") & "") + Val(t("NonDocPaid") & "")
            charged = Val(t("DocCharged") & "") + Val(t("NonDocCharged") & "")
            debited = Val(t("DocDebited") & "") + Val(t("NonDocDebited") & "")
        End If
        txtTotalPaid.Value = paid
        txtTotalCharged.Value = charged
        txtTotalDebited.Value = debited
        txtTotalApplied.Value = dAppliedTotal
        ' A table that is missing binds the subreport to Nothing instead of failing.
        subPaymentTypes.Report.DataSource = If(dsPrimary.Tables.Contains("PaymentTypeTotals"), dsPrimary.Tables("PaymentTypeTotals"), Nothing)
        subAccounts.Report.DataSource = If(dsPrimary.Tables.Contains("AccountTotals"), dsPrimary.Tables("AccountTotals"), Nothing)
        subInstruments.Report.DataSource = If(dsPrimary.Tables.Contains("Instruments"), dsPrimary.Tables("Instruments"), Nothing)
        subInstruments.Visible = ShowInstrumentTotals
        ' POAs is read without a Contains check, so the dataset must have that table at this
        ' point.
        subPOAs.Report.DataSource = dsPrimary.Tables("POAs")
        ' The pay-on-account list is hidden when there are no POAs rows.
        subPOAs.Visible = dsPrimary.Tables("POAs").Rows.Count > 0
    End Sub

    ''' <summary>
    ''' The pay-on-account and refund-on-account receipts (POAs rows): what each posted, had applied
    ''' and refunded; under each, with the payment detail modes its payments (POAPayments), and with
    ''' the item modes the items it paid for (POAItems).
    ''' </summary>
    Private Class POAList
        Inherits SimpleListReport

        ''' <summary>
        ''' This reference back to the owner gives access to dsPrimary and the Show* flags while
        ''' rows are formatted.
        ''' </summary>
        Private ReadOnly owner As rptFNRReceipts
        ''' <summary>
        ''' This list collects the three amount boxes so Detail_Format can replace their bound text
        ''' with numbers.
        ''' </summary>
        Private ReadOnly amounts As New List(Of TextBox)
        ''' <summary>
        ''' The amount is placed at 6.3 to line up with the Posted column. The items subreport below
        ''' uses 7.35, the Applied column (6.3 + 1.05).
        ''' </summary>
        Private ReadOnly subPayments As New SubReport With {.Name = "subPOAPayments", .Left = 0, .Top = 0.18!, .Width = 9.5!, .Height = 0.01!, .Report = New POALines(6.3!, "PaymentType")}
        Private ReadOnly subItems As New SubReport With {.Name = "subPOAItems", .Left = 0, .Top = 0.19!, .Width = 9.5!, .Height = 0.01!, .Report = New POALines(7.35!, "DocNumber", "Instrument")}

        Public Sub New(ByVal owner As rptFNRReceipts)
            MyBase.New("Pay on Account", 9.5!, True)
            Me.owner = owner
            AddColumn("Receipt #", "ReceiptNumber", 0, 0.9!)
            AddColumn("Date", "ReceiptDateTime", 0.95!, 1.3!, "M/d/yyyy h:mm tt")
            AddColumn("Type", "Type", 2.3!, 0.5!)
            AddColumn("Customer", "CustomerName", 2.85!, 2.3!)
            AddColumn("User", "UserName", 5.2!, 1.0!)
            ' The columns step by 1.05, so Posted starts at 6.3, Applied at 7.35 and Refunded at
            ' 8.4. Only the first total carries the "Totals:" caption.
            For Each f In {"Posted", "Applied", "Refunded"}
                Dim left = 6.3! + 1.05! * amounts.Count
                amounts.Add(AddColumn(f, f, left, 1.0!, "$#,##0.00", True))
                AddTotal(If(f = "Posted", "Totals:", ""), f, left, 1.0!, "$#,##0.00")
            Next
            DetailSection.Controls.Add(subPayments)
            DetailSection.Controls.Add(subItems)
            AddHandler DetailSection.Format, AddressOf Detail_Format
        End Sub

        ''' <summary>
        ''' This runs once per POAs row. It converts the amounts and binds both subreports to that
        ''' receipt's rows.
        ''' </summary>
        Private Sub Detail_Format(ByVal sender As Object, ByVal e As EventArgs)
            ' The builder keeps the amounts as text.
            For Each t In amounts
                ' Val parses the text, and a blank value becomes 0.
                t.Value = Val(Fields(t.DataField).Value & "")
            Next
            ' Val keeps the filter numeric: an ID of 42 gives "ReceiptID = 42", and a blank ID
            ' gives "ReceiptID = 0".
            Dim receipt = "ReceiptID = " & Val(Fields("ReceiptID").Value & "")
            ' DataTable.Select returns the matching rows as an array, and that array becomes the
            ' subreport's data source.
            subPayments.Report.DataSource = owner.dsPrimary.Tables("POAPayments").Select(receipt)
            subPayments.Visible = owner.ShowPaymentDetail OrElse owner.ShowItemAndPayment
            subItems.Report.DataSource = owner.dsPrimary.Tables("POAItems").Select(receipt)
            subItems.Visible = owner.ShowDetail OrElse owner.ShowDocInfo OrElse owner.ShowItemAndPayment
        End Sub
    End Class

    ''' <summary>A pay on account's payments (PaymentType) or the items it paid for (DocNumber, Instrument), each with its Amount.</summary>
    Private Class POALines
        Inherits SimpleListReport
        ''' <summary>
        ''' The text fields are placed at 0.95 + 1.35 × i, so the first starts at 0.95 and the
        ''' second at 2.3. These match the Date and Type columns of POAList, and the Amount goes at
        ''' the caller's amountLeft.
        ''' </summary>
        Public Sub New(ByVal amountLeft As Single, ByVal ParamArray textFields() As String)
            MyBase.New("", 9.5!, True)
            ' The heading and title are removed so that only the lines print under the parent row.
            Heading.Height = 0
            lblTitle.Visible = False
            DetailSection.Height = 0.18!
            For i = 0 To textFields.Length - 1
                AddField(DetailSection, textFields(i), 0.95! + 1.35! * i, 0, 1.3!)
            Next
            AddField(DetailSection, "Amount", amountLeft, 0, 1.0!, "$#,##0.00", TextStyle & "; text-align: right")
        End Sub
    End Class

    ''' <summary>One table of totals: a name column, an optional second text column and a count, and the amount.</summary>
    Private Class TotalsList
        Inherits SimpleListReport
        ''' <summary>
        ''' The name column always ends at 3.3. With a code column it is 1.0 to 3.3, and without one
        ''' it is 0 to 3.3. The amount starts at 3.8 after a count column (3.3 to 3.8), or at 3.5
        ''' when there is no count.
        ''' </summary>
        Public Sub New(ByVal title As String, ByVal nameField As String, ByVal amountField As String, Optional ByVal codeField As String = "", Optional ByVal countField As String = "")
            MyBase.New(title, 4.5!, True)
            Dim x As Single = 0
            If codeField <> "" Then AddColumn("Number", codeField, 0, 1.0!) : x = 1.0!
            ' TrimEnd turns the plural title into the column caption, for example "Payment Types"
            ' becomes "Payment Type".
            AddColumn(title.TrimEnd("s"c), nameField, x, 2.3! - x + 1.0!)
            If countField <> "" Then AddColumn("Count", countField, 3.3!, 0.5!, "", True)
            AddColumn("Amount", amountField, If(countField <> "", 3.8!, 3.5!), 1.0!, "$#,##0.00", True)
            AddTotal("Total:", amountField, If(countField <> "", 3.8!, 3.5!), 1.0!, "$#,##0.00")
        End Sub
    End Class
End Class
