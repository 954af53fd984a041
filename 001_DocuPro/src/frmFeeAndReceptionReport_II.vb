''' <summary>
''' The fee and reception report window: the documents recorded in a date range with their fees
''' (rptFeeAndReception, or rptFeeAndReceptionLglSize on legal paper), the check payments of the
''' receipts in the range (rptCheckSummary) or the fees of each receipt item by instrument
''' (rptFNRItemDetail).
''' </summary>
Public Class frmFeeAndReceptionReport_II
    Inherits ReportCriteriaForm

    Private ReadOnly cboReport As ComboBox
    ''' <summary>
    ''' The constructor creates these boxes through AddCheck. Their Checked values are copied onto
    ''' whichever report BuildReport builds.
    ''' </summary>
    Friend ReadOnly chkLegalSize, chkAllParties, chkAddresses, chkLegals, chkRelated, chkNotes, chkAssessor, chkCollateral, chkClasses, chkExtended, chkAccounts, chkConsideration, chkReturnDate, chkShading As CheckBox

    Public Sub New()
        Me.Text = "Fee and Reception Report"
        ' The order of these choices fixes the ReportKind numbers: 0 is the document report, 1 the
        ' check summary and 2 the item detail.
        cboReport = AddChoice("Report:", "Fee and Reception by Document", "Check Summary", "Item Detail")
        ' Legal-size paper defaults on only when the option fnr_legal_size is exactly "yes". Of
        ' the remaining boxes, only legals, related documents and shading start checked.
        chkLegalSize = AddCheck("Legal size paper", GetOption("fnr_legal_size") = "yes")
        chkAllParties = AddCheck("Show all parties")
        chkAddresses = AddCheck("Show party addresses")
        chkLegals = AddCheck("Show legals", True)
        chkRelated = AddCheck("Show related documents", True)
        chkNotes = AddCheck("Show notes")
        chkAssessor = AddCheck("Show assessor numbers")
        chkCollateral = AddCheck("Show collateral")
        chkClasses = AddCheck("Show classes")
        chkExtended = AddCheck("Show extended fields")
        chkAccounts = AddCheck("Show account breakdown")
        chkConsideration = AddCheck("Show consideration")
        chkReturnDate = AddCheck("Show return date")
        chkShading = AddCheck("Shade alternate rows", True)
    End Sub

    ''' <summary>Which report: 0 by document, 1 check summary, 2 item detail.</summary>
    Public Property ReportKind As Integer
        Get
            ' This is the combo's SelectedIndex, so it reads -1 when nothing is selected.
            Return cboReport.SelectedIndex
        End Get
        Set(ByVal value As Integer)
            cboReport.SelectedIndex = value
        End Set
    End Property

    Protected Overrides Function BuildReport() As DataDynamics.ActiveReports.ActiveReport
        ' Only 1 and 2 return from inside the Select. Any other value, including 0 and -1, falls
        ' through to the document report below.
        Select Case ReportKind
            Case 1
                PreviewTitle = "Fee and Reception Check Summary Preview"
                Dim rpt As New rptCheckSummary
                rpt.DataSource = GetCheckData(StartDate, EndDate)
                rpt.CriteriaSelected = DateCriteria
                rpt.DoShading = chkShading.Checked
                Return rpt
            Case 2
                PreviewTitle = "Fee and Reception Item Detail Preview"
                Dim rpt As New rptFNRItemDetail
                Dim dt = GetItemData(StartDate, EndDate)
                rpt.DataSource = dt
                ' The empty-table flag is set before returning so the report knows there are no
                ' rows to print.
                rpt.NoResults = dt.Rows.Count = 0
                rpt.CriteriaString = DateCriteria
                rpt.DoShading = chkShading.Checked
                Return rpt
        End Select
        PreviewTitle = "Fee and Reception Preview"
        Dim ds = GetDocumentData(StartDate, EndDate)
        Dim noResults = ds.Tables("Documents").Rows.Count = 0
        ' The legal-size and standard reports receive the same data and the same settings; only
        ' the report class differs. The disclaimer is shown whenever the option fnr_disclaimer is
        ' non-empty.
        If chkLegalSize.Checked Then
            Dim r As New rptFeeAndReceptionLglSize
            r.DataSource = ds : r.DataMember = "Documents" : r.CriteriaString = DateCriteria : r.NoResults = noResults
            r.ShowAllParties = chkAllParties.Checked : r.ShowAddresses = chkAddresses.Checked : r.ShowLegals = chkLegals.Checked
            r.ShowRelated = chkRelated.Checked : r.ShowNotes = chkNotes.Checked : r.ShowAssessorInfo = chkAssessor.Checked
            r.ShowCollateralInfo = chkCollateral.Checked : r.ShowClasses = chkClasses.Checked : r.ShowExtendedFields = chkExtended.Checked
            r.ShowAcctBreakdown = chkAccounts.Checked : r.ShowConsideration = chkConsideration.Checked : r.ShowReturnDate = chkReturnDate.Checked
            r.DoShading = chkShading.Checked : r.ShowDisclaimer = GetOption("fnr_disclaimer") <> ""
            Return r
        End If
        Dim rpt2 As New rptFeeAndReception
        rpt2.DataSource = ds : rpt2.DataMember = "Documents" : rpt2.CriteriaString = DateCriteria : rpt2.NoResults = noResults
        rpt2.ShowAllParties = chkAllParties.Checked : rpt2.ShowAddresses = chkAddresses.Checked : rpt2.ShowLegals = chkLegals.Checked
        rpt2.ShowRelated = chkRelated.Checked : rpt2.ShowNotes = chkNotes.Checked : rpt2.ShowAssessorInfo = chkAssessor.Checked
        rpt2.ShowCollateralInfo = chkCollateral.Checked : rpt2.ShowClasses = chkClasses.Checked : rpt2.ShowExtendedFields = chkExtended.Checked
        rpt2.ShowAcctBreakdown = chkAccounts.Checked : rpt2.ShowConsideration = chkConsideration.Checked : rpt2.ShowReturnDate = chkReturnDate.Checked
        rpt2.DoShading = chkShading.Checked : rpt2.ShowDisclaimer = GetOption("fnr_disclaimer") <> ""
        Return rpt2
    End Function

    ''' <summary>
    ''' This subquery holds exactly two ? placeholders. Each query that embeds it passes fromDate
    ''' and toDate once, in that order. Both ends are inclusive (&gt;= and &lt;=).
    ''' </summary>
    Private Const DocsInRange As String = "SELECT DocID FROM Documents WHERE RecordDateTime >= ? AND RecordDateTime <= ?"

    ''' <summary>
    ''' The documents recorded in the range (table Documents, with their primary instrument, first
    ''' grantor and grantee, fees, assessor numbers, collateral, classes and custom fields) and
    ''' their parties, legals, related documents and fees by account, related to them by DocID as
    ''' the report's relations DocGrantors, DocGrantees, DocPrimaryGrantor, DocPrimaryGrantee,
    ''' DocLegals, DocRelateTo, DocRelateFrom and RevAcctBreakdown.
    ''' </summary>
    Public Shared Function GetDocumentData(ByVal fromDate As Date, ByVal toDate As Date) As DataSet
        Dim ds As New DataSet
        ' The primary instrument comes through LEFT JOINs, so a document with no primary
        ' DocInstruments row still appears, with empty Instrument, Book, Page and VolCert.
        Dim docs = ReportTable("SELECT Documents.DocID, Documents.DocNumber, Documents.RecordDateTime, Documents.DocumentDate, " &
            "Documents.ReceivedFrom, Documents.ReturnTo, Documents.ReturnAdd1, Documents.ReturnAdd2, Documents.ReturnCity, " &
            "Documents.ReturnState, Documents.ReturnZip, Documents.Pages, Documents.Consideration, Documents.FileNumber, " &
            "Documents.DateReturned, Documents.Notes, Documents.UCCDesc, Instruments.Name AS Instrument, " &
            "DocInstruments.Book, DocInstruments.Page, DocInstruments.VolCert FROM Documents " &
            "LEFT JOIN DocInstruments ON DocInstruments.DocID = Documents.DocID AND DocInstruments.IsPrimary = <TRUE /> " &
            "LEFT JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID " &
            "WHERE Documents.RecordDateTime >= ? AND Documents.RecordDateTime <= ? ORDER BY Documents.DocNumber", fromDate, toDate)
        docs.TableName = "Documents"
        ' These columns start empty. The loops and JoinInto calls below fill them through byId.
        For Each c In {"Grantor", "Grantee", "FullReturnTo", "AssessorNumbers", "Collateral", "Classes", "Extended"}
            docs.Columns.Add(c, GetType(String))
        Next
        docs.Columns.Add("Fees", GetType(Decimal))
        ' byId lets each later query write straight into its document's row. The Long key means a
        ' DocID read with CLng from any table finds the row whatever numeric type the database
        ' returned.
        Dim byId As New Dictionary(Of Long, DataRow)
        For Each r As DataRow In docs.Rows
            byId(CLng(r("DocID"))) = r
            ' Fees start at zero, so a document with no non-void receipt items shows 0 rather than
            ' a null.
            r("Fees") = 0D
            Dim ci As New CustomerInfo
            ci.Name = r("ReturnTo") & "" : ci.Address1 = r("ReturnAdd1") & "" : ci.Address2 = r("ReturnAdd2") & ""
            ci.City = r("ReturnCity") & "" : ci.State = r("ReturnState") & "" : ci.Zip = r("ReturnZip") & ""
            r("FullReturnTo") = FormatAddress(ci)
        Next
        ds.Tables.Add(docs)

        ' The fee is the absolute value of the summed ChargeTotal over non-void receipts. Signs
        ' net out before Abs is taken: items of -12.50 and -3.00 give 15.50, while 10 and -4 give
        ' 6. Rows whose DocID has no document row are ignored.
        For Each f As DataRow In ReportTable("SELECT ReceiptItems.DocID, SUM(ReceiptItems.ChargeTotal) AS Fees FROM ReceiptItems " &
                "INNER JOIN Receipts ON ReceiptItems.ReceiptID = Receipts.ReceiptID WHERE Receipts.Void = <FALSE /> AND ReceiptItems.DocID IN (" & DocsInRange & ") " &
                "GROUP BY ReceiptItems.DocID", fromDate, toDate).Rows
            If byId.ContainsKey(CLng(f("DocID"))) Then byId(CLng(f("DocID")))("Fees") = Math.Abs(Val(f("Fees") & ""))
        Next
        ' Because addresses are LEFT JOINed, a party with several address rows appears once per
        ' address, and a party with none appears once with empty address fields.
        Dim parties = ReportTable("SELECT Parties.DocID, Parties.PartyID, Parties.PartyName, Parties.PartyType, Parties.SortOrder, " &
            "PartyAddresses.Address1, PartyAddresses.Address2, PartyAddresses.City, PartyAddresses.State, PartyAddresses.Zip " &
            "FROM Parties LEFT JOIN PartyAddresses ON PartyAddresses.PartyID = Parties.PartyID " &
            "WHERE Parties.DocID IN (" & DocsInRange & ") ORDER BY Parties.DocID, Parties.PartyType, Parties.SortOrder, Parties.PartyID", fromDate, toDate)
        parties.Columns.Add("PartyInfo", GetType(String))
        For Each p As DataRow In parties.Rows
            Dim ci As New CustomerInfo
            ci.Name = p("PartyName") & "" : ci.Address1 = p("Address1") & "" : ci.Address2 = p("Address2") & ""
            ci.City = p("City") & "" : ci.State = p("State") & "" : ci.Zip = p("Zip") & ""
            p("PartyInfo") = FormatAddress(ci)
        Next
        ' PartyType 1 feeds the grantor tables and PartyType 2 the grantee tables. Each pass adds
        ' a table of all parties and a table of primary parties.
        For Each kind In {1, 2}
            ' Clone copies only the schema, so both tables start empty with the same columns as
            ' parties.
            Dim all = parties.Clone(), first = parties.Clone()
            all.TableName = If(kind = 1, "Grantors", "Grantees")
            first.TableName = If(kind = 1, "PrimaryGrantor", "PrimaryGrantee")
            For Each p As DataRow In parties.Select("PartyType = " & kind, "DocID, SortOrder, PartyID")
                all.ImportRow(p)
                Dim doc As DataRow = Nothing
                ' The first party in DocID, SortOrder, PartyID order fills the document's Grantor
                ' or Grantee column and is the only row copied into the primary table. A party
                ' whose name is empty leaves the column blank, so the next party of that type
                ' takes its place.
                If byId.TryGetValue(CLng(p("DocID")), doc) AndAlso (doc(If(kind = 1, "Grantor", "Grantee")) & "") = "" Then
                    doc(If(kind = 1, "Grantor", "Grantee")) = p("PartyName") & ""
                    first.ImportRow(p)
                End If
            Next
            ds.Tables.Add(all)
            ds.Tables.Add(first)
        Next

        Dim legals = ReportTable("SELECT Legals.*, Cities.CityName, Subdivisions.SubdivisionName FROM Legals " &
            "LEFT JOIN Cities ON Legals.CityID = Cities.CityID LEFT JOIN Subdivisions ON Legals.SubdivisionID = Subdivisions.SubdivisionID " &
            "WHERE Legals.DocID IN (" & DocsInRange & ") ORDER BY Legals.DocID, Legals.Sort, Legals.LegalID", fromDate, toDate)
        legals.TableName = "Legals"
        ds.Tables.Add(legals)

        ' ISNULL prefers the linked document's own number, book and page when RelatedDocID matches
        ' a document. Otherwise it uses the number, book and page stored on the RelatedDocs row.
        Dim relTo = ReportTable("SELECT RelatedDocs.DocID, RelatedDocs.PrimaryID, ISNULL(Documents.DocNumber, RelatedDocs.RelatedDocNumber) AS DocNumber, " &
            "ISNULL(DocInstruments.Book, RelatedDocs.RelatedBook) AS Book, ISNULL(DocInstruments.Page, RelatedDocs.RelatedPage) AS Page, Instruments.Name AS InstrumentName " &
            "FROM RelatedDocs LEFT JOIN Documents ON Documents.DocID = RelatedDocs.RelatedDocID " &
            "LEFT JOIN DocInstruments ON DocInstruments.DocID = RelatedDocs.RelatedDocID AND DocInstruments.IsPrimary = <TRUE /> " &
            "LEFT JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID " &
            "WHERE RelatedDocs.DocID IN (" & DocsInRange & ") ORDER BY RelatedDocs.DocID, RelatedDocs.SortOrder", fromDate, toDate)
        relTo.TableName = "RelateTo"
        ds.Tables.Add(relTo)
        ' This query covers the other direction: documents that point at a document in the range.
        ' RelatedDocID is renamed DocID so the same relation key applies. The INNER JOIN drops
        ' links whose source document row does not exist.
        Dim relFrom = ReportTable("SELECT RelatedDocs.RelatedDocID AS DocID, RelatedDocs.PrimaryID, Documents.DocNumber, DocInstruments.Book, DocInstruments.Page, Instruments.Name AS InstrumentName " &
            "FROM RelatedDocs INNER JOIN Documents ON Documents.DocID = RelatedDocs.DocID " &
            "LEFT JOIN DocInstruments ON DocInstruments.DocID = RelatedDocs.DocID AND DocInstruments.IsPrimary = <TRUE /> " &
            "LEFT JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID " &
            "WHERE RelatedDocs.RelatedDocID IN (" & DocsInRange & ") ORDER BY RelatedDocs.RelatedDocID, Documents.DocNumber", fromDate, toDate)
        relFrom.TableName = "RelateFrom"
        ds.Tables.Add(relFrom)

        ' Accounts.SortOrder is in the GROUP BY so the ORDER BY can use it. Only non-void Charge
        ' transactions are summed.
        Dim accts = ReportTable("SELECT Transactions.DocumentID AS DocID, Accounts.AccountNumber, Accounts.Name AS AccountName, SUM(Transactions.Amount) AS Amount " &
            "FROM Transactions INNER JOIN Accounts ON Transactions.AccountID = Accounts.AccountID " &
            "WHERE Transactions.PaymentType = 'Charge' AND Transactions.Void = <FALSE /> AND Transactions.DocumentID IN (" & DocsInRange & ") " &
            "GROUP BY Transactions.DocumentID, Accounts.AccountNumber, Accounts.Name, Accounts.SortOrder ORDER BY Transactions.DocumentID, Accounts.SortOrder", fromDate, toDate)
        accts.TableName = "AcctBreakdown"
        For Each a As DataRow In accts.Rows
            ' Each account total is made positive, so a charge stored as -25 prints as 25.
            a("Amount") = Math.Abs(CDec(Val(a("Amount") & "")))
        Next
        ds.Tables.Add(accts)

        ' The lists the report prints as one text each: assessor numbers, collateral, classes and custom fields.
        JoinInto(byId, "AssessorNumbers", ReportTable("SELECT DocID, AssessorNumber AS Item FROM AssessorNumbers WHERE DocID IN (" & DocsInRange & ") ORDER BY DocID, AssessorID", fromDate, toDate), ", ")
        ' Year, Make and VIN are joined with spaces within one row, and rows are joined with "; ".
        ' For example, two rows give "2010 Ford X1; 2015 Honda Y2". A blank part is skipped.
        JoinInto(byId, "Collateral", ReportTable("SELECT DocID, Year, Make, VIN FROM Collateral WHERE DocID IN (" & DocsInRange & ") ORDER BY DocID, CollateralID", fromDate, toDate), "; ")
        JoinInto(byId, "Classes", ReportTable("SELECT DocClasses.DocID, Classes.ClassName AS Item FROM DocClasses INNER JOIN Classes ON DocClasses.ClassID = Classes.ClassID WHERE DocClasses.DocID IN (" & DocsInRange & ") ORDER BY DocClasses.DocID, Classes.ClassName", fromDate, toDate), ", ")
        Dim custom = ReportTable("SELECT CustomFieldValues.DocID, CustomFields.FieldName, CustomFieldValues.FieldValue FROM CustomFieldValues INNER JOIN CustomFields ON CustomFieldValues.FieldID = CustomFields.FieldID " &
            "WHERE CustomFieldValues.DocID IN (" & DocsInRange & ") ORDER BY CustomFieldValues.DocID, CustomFields.SortOrder", fromDate, toDate)
        ' Only non-empty values are kept. Each document's values become one RTF string with one
        ' "Name: Value" line per field, separated by \par, in CustomFields.SortOrder.
        For Each grp In custom.Rows.Cast(Of DataRow)().Where(Function(r) (r("FieldValue") & "") <> "").GroupBy(Function(r) CLng(r("DocID")))
            If byId.ContainsKey(grp.Key) Then
                byId(grp.Key)("Extended") = "{\rtf1 " & String.Join("\par ", grp.Select(Function(r) RtfEscape(r("FieldName") & ": " & r("FieldValue")))) & "}"
            End If
        Next

        ' A DataRelation needs its parent and child columns to have one type. So every child
        ' table's DocID is converted to the Documents DocID type first, while the tables have no
        ' relations yet.
        Dim key = docs.Columns("DocID")
        For Each t As DataTable In ds.Tables
            If t IsNot docs Then MatchKeyType(t, key.DataType)
        Next
        ' The False argument tells Add to create no unique or foreign-key constraints. The parent
        ' and child rows are only linked for navigation.
        ds.Relations.Add("DocGrantors", key, ds.Tables("Grantors").Columns("DocID"), False)
        ds.Relations.Add("DocGrantees", key, ds.Tables("Grantees").Columns("DocID"), False)
        ds.Relations.Add("DocPrimaryGrantor", key, ds.Tables("PrimaryGrantor").Columns("DocID"), False)
        ds.Relations.Add("DocPrimaryGrantee", key, ds.Tables("PrimaryGrantee").Columns("DocID"), False)
        ds.Relations.Add("DocLegals", key, legals.Columns("DocID"), False)
        ds.Relations.Add("DocRelateTo", key, relTo.Columns("DocID"), False)
        ds.Relations.Add("DocRelateFrom", key, relFrom.Columns("DocID"), False)
        ds.Relations.Add("RevAcctBreakdown", key, accts.Columns("DocID"), False)
        Return ds
    End Function

''' <summary>Gives a child table's DocID the parent's type, as a relation needs.</summary>
    Private Shared Sub MatchKeyType(ByVal t As DataTable, ByVal type As Type)
        Dim c = t.Columns("DocID")
        ' A table with no DocID column, or one already of the right type, is left untouched.
        If c Is Nothing OrElse c.DataType Is type Then Return
        ' A column's type cannot be changed once it holds rows. So a new column is filled with
        ' converted values (nulls stay null), the old column is removed and the new one renamed.
        ' DocID ends up as the table's last column.
        Dim copy = t.Columns.Add("DocID_", type)
        For Each r As DataRow In t.Rows
            If Not IsDBNull(r(c)) Then r(copy) = Convert.ChangeType(r(c), type)
        Next
        t.Columns.Remove(c)
        copy.ColumnName = "DocID"
    End Sub

    Private Shared Function RtfEscape(ByVal s As String) As String
        ' Backslashes are doubled first. Doing it after the braces would double the backslashes
        ' just added before { and }.
        Return s.Replace("\", "\\").Replace("{", "\{").Replace("}", "\}")
    End Function

    ''' <summary>Joins each document's rows (the Item column, else all columns but DocID) into one text column.</summary>
    Private Shared Sub JoinInto(ByVal byId As Dictionary(Of Long, DataRow), ByVal column As String, ByVal rows As DataTable, ByVal separator As String)
        ' JoinInto never reads the Item alias: every column except DocID is used, in query order.
        Dim cols = rows.Columns.Cast(Of DataColumn)().Where(Function(c) c.ColumnName <> "DocID").ToList()
        For Each grp In rows.Rows.Cast(Of DataRow)().GroupBy(Function(r) CLng(r("DocID")))
            If Not byId.ContainsKey(grp.Key) Then Continue For
            ' Within a row the non-blank values are joined with spaces, and rows that produce no
            ' text are dropped. Documents with no rows at all keep DBNull in the column.
            Dim parts = grp.Select(Function(r) String.Join(" ", cols.Select(Function(c) r(c) & "").Where(Function(x) x.Trim() <> ""))).Where(Function(x) x <> "")
            byId(grp.Key)(column) = String.Join(separator, parts)
        Next
    End Sub

    ''' <summary>The check payments of the receipts in the range, grouped by the receipt's date.</summary>
    Public Shared Function GetCheckData(ByVal fromDate As Date, ByVal toDate As Date) As DataTable
        Dim dt = ReportTable("SELECT Receipts.ReceiptNumber, Receipts.ReceiptDateTime, Receipts.CustomerName, CashDrawers.Name AS DrawerName, " &
            "Users.UserName, Transactions.PaymentReference, Transactions.Amount FROM Transactions " &
            "INNER JOIN Receipts ON Transactions.ReceiptID = Receipts.ReceiptID LEFT JOIN CashDrawers ON Receipts.CashDrawerID = CashDrawers.CashDrawerID " &
            "LEFT JOIN Users ON Receipts.UserID = Users.UserID WHERE Transactions.PaymentType = 'Check' AND Transactions.Void = <FALSE /> " &
            "AND Receipts.Void = <FALSE /> AND Receipts.ReceiptDateTime >= ? AND Receipts.ReceiptDateTime <= ? " &
            "ORDER BY Receipts.ReceiptDateTime, Receipts.ReceiptNumber", fromDate, toDate)
        ' The report groups on ReceiptDateTime: one group a day.
        For Each r As DataRow In dt.Rows
            ' The time of day is cut off so every receipt of one day falls into the same report
            ' group. For example, 3/5 14:22 becomes 3/5 00:00.
            If IsDate(r("ReceiptDateTime")) Then r("ReceiptDateTime") = CDate(r("ReceiptDateTime")).Date
        Next
        Return dt
    End Function

    ''' <summary>The charged receipt items in the range with their fee, grouped by instrument (or item description).</summary>
    Public Shared Function GetItemData(ByVal fromDate As Date, ByVal toDate As Date) As DataTable
        ' Each item's fee is made positive on its own. Items whose document has no primary
        ' instrument, or that have no document, are grouped under their own description. Only
        ' non-void receipts of Type 'Receipt' are taken.
        Return ReportTable("SELECT ISNULL(Instruments.Name, ReceiptItems.Description) AS Instrument, Receipts.ReceiptDateTime, " &
            "Receipts.CustomerName, Documents.DocNumber, ABS(ReceiptItems.ChargeTotal) AS FeeAmount FROM ReceiptItems " &
            "INNER JOIN Receipts ON ReceiptItems.ReceiptID = Receipts.ReceiptID LEFT JOIN Documents ON ReceiptItems.DocID = Documents.DocID " &
            "LEFT JOIN DocInstruments ON DocInstruments.DocID = ReceiptItems.DocID AND DocInstruments.IsPrimary = <TRUE /> " &
            "LEFT JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID " &
            "WHERE Receipts.Void = <FALSE /> AND Receipts.Type = 'Receipt' AND Receipts.ReceiptDateTime >= ? AND Receipts.ReceiptDateTime <= ? " &
            "ORDER BY ISNULL(Instruments.Name, ReceiptItems.Description), Receipts.ReceiptDateTime", fromDate, toDate)
    End Function

End Class
