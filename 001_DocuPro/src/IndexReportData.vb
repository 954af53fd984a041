''' <summary>
''' The data of the index, tract, search-result and lien reports: a DataSet whose table
''' "Documents" holds one row per document (or per party for the grantor and grantee indexes,
''' per legal for the tract index) with the fields the reports bind to. The reports read their
''' parties, legals and related documents either per row themselves or, for the search-result
''' and lien reports, through the relations DocGrantors, DocGrantees, DocPrimaryGrantor,
''' DocPrimaryGrantee, DocLegals, DocRelateTo and DocRelateFrom that GetDocumentSet adds.
''' </summary>
Public Module IndexReportData

    ''' <summary>The document fields every index row carries (Documents, primary instrument).</summary>
    Private Const DocFields As String = "Documents.DocID, Documents.DocNumber, Documents.RecordDateTime, Documents.DocumentDate, " &
        "Documents.Consideration, Documents.FileNumber, Documents.UCCDesc, Documents.ReleasedBy, Documents.Notes, Documents.Pages, " &
        "Documents.ReturnTo, Documents.ReturnAdd1, Documents.ReturnAdd2, Documents.ReturnCity, Documents.ReturnState, Documents.ReturnZip, " &
        "DocInstruments.Book, DocInstruments.Page, DocInstruments.VolCert, Instruments.Name AS Instrument, Instruments.Name AS Type"

    Private Const DocJoins As String = " LEFT JOIN DocInstruments ON DocInstruments.DocID = Documents.DocID AND DocInstruments.IsPrimary = <TRUE /> " &
        "LEFT JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID"

    ''' <summary>
    ''' The grantor (partyType 1) or grantee (2) index: one row per party of the documents recorded
    ''' in the range, by name, with the party's name as Grantor/Grantee and its first letter as
    ''' GrantorInitial/GranteeInitial. nameStart limits it to names that begin with that text.
    ''' </summary>
    Public Function GetPartyIndex(ByVal partyType As Integer, ByVal fromDate As Date, ByVal toDate As Date, Optional ByVal nameStart As String = "") As DataSet
        Dim nameCol = If(partyType = 1, "Grantor", "Grantee")
        Dim sql = "SELECT " & DocFields & ", Parties.PartyID, Parties.PartyName AS " & nameCol & " FROM Parties " &
            "INNER JOIN Documents ON Parties.DocID = Documents.DocID" & DocJoins &
            " WHERE Parties.PartyType = ? AND Documents.RecordDateTime >= ? AND Documents.RecordDateTime <= ?"
        Dim values As New List(Of Object) From {partyType, fromDate, toDate}
        If nameStart <> "" Then
            sql &= " AND Parties.PartyName LIKE ?"
            values.Add(nameStart & "%")
        End If
        sql &= " ORDER BY Parties.PartyName, Documents.RecordDateTime, Documents.DocNumber"
        Dim docs = ReportTable(sql, values.ToArray)
        docs.Columns.Add(nameCol & "Initial", GetType(String))
        For Each r As DataRow In docs.Rows
            r(nameCol & "Initial") = Strings.Left((r(nameCol) & "").Trim, 1).ToUpper
        Next
        Return Finish(docs)
    End Function

    ''' <summary>The reception (document number) index: the documents recorded in the range, by number.</summary>
    Public Function GetReceptionIndex(ByVal fromDate As Date, ByVal toDate As Date) As DataSet
        Return Finish(ReportTable("SELECT " & DocFields & " FROM Documents" & DocJoins &
            " WHERE Documents.RecordDateTime >= ? AND Documents.RecordDateTime <= ? ORDER BY Documents.RecordDateTime, Documents.DocNumber", fromDate, toDate))
    End Function

    ''' <summary>
    ''' The tract index: one row per legal (where is a condition on Legals and Documents, with ?
    ''' markers for values), by subdivision, block, lot and section-township-range, with the
    ''' document's fields and its grantors and grantees as text.
    ''' </summary>
    Public Function GetTractIndex(ByVal where As String, ByVal ParamArray values() As Object) As DataSet
        Dim docs = ReportTable("SELECT " & DocFields & ", Legals.LegalID, Legals.Lot, Legals.Block, Legals.Twp, Legals.Rge, Legals.Sec, Legals.Legal, " &
            "Legals.Notes AS LegalNotes, Legals.Custom1, Legals.Custom2, Legals.Custom3, Cities.CityName, Subdivisions.SubdivisionName " &
            "FROM Legals INNER JOIN Documents ON Legals.DocID = Documents.DocID" & DocJoins &
            " LEFT JOIN Cities ON Legals.CityID = Cities.CityID LEFT JOIN Subdivisions ON Legals.SubdivisionID = Subdivisions.SubdivisionID" &
            " WHERE " & where & " ORDER BY Subdivisions.SubdivisionName, Legals.Block, Legals.Lot, Legals.Twp, Legals.Rge, Legals.Sec, Documents.RecordDateTime", values)
        docs.Columns.Add("Grantor", GetType(String))
        docs.Columns.Add("Grantee", GetType(String))
        For Each r As DataRow In docs.Rows
            Dim parties = ReportTable("SELECT PartyName, PartyType FROM Parties WHERE DocID = ? ORDER BY PartyType, SortOrder, PartyID", r("DocID"))
            r("Grantor") = String.Join("; ", parties.Select("PartyType = 1").Select(Function(p) p("PartyName") & ""))
            r("Grantee") = String.Join("; ", parties.Select("PartyType = 2").Select(Function(p) p("PartyName") & ""))
        Next
        Return Finish(docs)
    End Function

    ''' <summary>
    ''' The documents whose DocID the query docIdSql selects (with ? markers for values), in
    ''' record order, with their first grantor and grantee, full return-to address, assessor
    ''' numbers and collateral as text, and the child tables and relations the search-result and
    ''' lien reports read.
    ''' </summary>
    Public Function GetDocumentSet(ByVal docIdSql As String, ByVal ParamArray values() As Object) As DataSet
        Dim docs = ReportTable("SELECT " & DocFields & " FROM Documents" & DocJoins &
            " WHERE Documents.DocID IN (" & docIdSql & ") ORDER BY Documents.RecordDateTime, Documents.DocNumber", values)
        docs.Columns.Add("Grantor", GetType(String))
        docs.Columns.Add("Grantee", GetType(String))
        docs.Columns.Add("FullReturnTo", GetType(String))
        docs.Columns.Add("AssessorNumbers", GetType(String))
        docs.Columns.Add("Extended", GetType(String))
        Dim ds = Finish(docs)
        Dim byId As New Dictionary(Of Long, DataRow)
        For Each r As DataRow In docs.Rows
            byId(CLng(r("DocID"))) = r
            Dim ci As New CustomerInfo
            ci.Name = r("ReturnTo") & "" : ci.Address1 = r("ReturnAdd1") & "" : ci.Address2 = r("ReturnAdd2") & ""
            ci.City = r("ReturnCity") & "" : ci.State = r("ReturnState") & "" : ci.Zip = r("ReturnZip") & ""
            r("FullReturnTo") = FormatAddress(ci)
        Next

        Dim parties = ReportTable("SELECT Parties.DocID, Parties.PartyID, Parties.PartyName, Parties.PartyType, Parties.SortOrder, " &
            "PartyAddresses.Address1, PartyAddresses.Address2, PartyAddresses.City, PartyAddresses.State, PartyAddresses.Zip " &
            "FROM Parties LEFT JOIN PartyAddresses ON PartyAddresses.PartyID = Parties.PartyID " &
            "WHERE Parties.DocID IN (" & docIdSql & ") ORDER BY Parties.DocID, Parties.PartyType, Parties.SortOrder, Parties.PartyID", values)
        parties.Columns.Add("PartyInfo", GetType(String))
        For Each p As DataRow In parties.Rows
            Dim ci As New CustomerInfo
            ci.Name = p("PartyName") & "" : ci.Address1 = p("Address1") & "" : ci.Address2 = p("Address2") & ""
            ci.City = p("City") & "" : ci.State = p("State") & "" : ci.Zip = p("Zip") & ""
            p("PartyInfo") = FormatAddress(ci)
        Next
        For Each kind In {1, 2}
            Dim all = parties.Clone(), first = parties.Clone()
            Dim nameCol = If(kind = 1, "Grantor", "Grantee")
            all.TableName = nameCol & "s"
            first.TableName = "Primary" & nameCol
            For Each p As DataRow In parties.Select("PartyType = " & kind, "DocID, SortOrder, PartyID")
                all.ImportRow(p)
                Dim doc As DataRow = Nothing
                If byId.TryGetValue(CLng(p("DocID")), doc) AndAlso (doc(nameCol) & "") = "" Then
                    doc(nameCol) = p("PartyName") & ""
                    first.ImportRow(p)
                End If
            Next
            ds.Tables.Add(all)
            ds.Tables.Add(first)
        Next

        Dim legals = ReportTable("SELECT Legals.*, Cities.CityName, Subdivisions.SubdivisionName FROM Legals " &
            "LEFT JOIN Cities ON Legals.CityID = Cities.CityID LEFT JOIN Subdivisions ON Legals.SubdivisionID = Subdivisions.SubdivisionID " &
            "WHERE Legals.DocID IN (" & docIdSql & ") ORDER BY Legals.DocID, Legals.Sort, Legals.LegalID", values)
        legals.TableName = "Legals"
        ds.Tables.Add(legals)
        Dim relTo = RelatedTo("RelatedDocs.DocID IN (" & docIdSql & ")", values)
        relTo.TableName = "RelateTo"
        ds.Tables.Add(relTo)
        Dim relFrom = RelatedFrom("RelatedDocs.RelatedDocID IN (" & docIdSql & ")", values)
        relFrom.TableName = "RelateFrom"
        ds.Tables.Add(relFrom)

        For Each a As DataRow In ReportTable("SELECT DocID, AssessorNumber FROM AssessorNumbers WHERE DocID IN (" & docIdSql & ") ORDER BY DocID, AssessorID", values).Rows
            Dim doc As DataRow = Nothing
            If byId.TryGetValue(CLng(a("DocID")), doc) Then doc("AssessorNumbers") = If((doc("AssessorNumbers") & "") = "", "", doc("AssessorNumbers") & ", ") & a("AssessorNumber")
        Next

        Dim key = docs.Columns("DocID")
        For Each t As DataTable In ds.Tables
            If t IsNot docs Then MatchKeyType(t, key.DataType)
        Next
        ds.Relations.Add("DocGrantors", key, ds.Tables("Grantors").Columns("DocID"), False)
        ds.Relations.Add("DocGrantees", key, ds.Tables("Grantees").Columns("DocID"), False)
        ds.Relations.Add("DocPrimaryGrantor", key, ds.Tables("PrimaryGrantor").Columns("DocID"), False)
        ds.Relations.Add("DocPrimaryGrantee", key, ds.Tables("PrimaryGrantee").Columns("DocID"), False)
        ds.Relations.Add("DocLegals", key, legals.Columns("DocID"), False)
        ds.Relations.Add("DocRelateTo", key, relTo.Columns("DocID"), False)
        ds.Relations.Add("DocRelateFrom", key, relFrom.Columns("DocID"), False)
        Return ds
    End Function

    ''' <summary>The documents the documents of the condition relate to (DocID is the relating document).</summary>
    Private Function RelatedTo(ByVal where As String, ByVal values() As Object) As DataTable
        Return ReportTable("SELECT RelatedDocs.DocID, RelatedDocs.PrimaryID, ISNULL(Documents.DocNumber, RelatedDocs.RelatedDocNumber) AS DocNumber, " &
            "ISNULL(DocInstruments.Book, RelatedDocs.RelatedBook) AS Book, ISNULL(DocInstruments.Page, RelatedDocs.RelatedPage) AS Page, Instruments.Name AS InstrumentName " &
            "FROM RelatedDocs LEFT JOIN Documents ON Documents.DocID = RelatedDocs.RelatedDocID " &
            "LEFT JOIN DocInstruments ON DocInstruments.DocID = RelatedDocs.RelatedDocID AND DocInstruments.IsPrimary = <TRUE /> " &
            "LEFT JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID " &
            "WHERE " & where & " ORDER BY RelatedDocs.DocID, RelatedDocs.PrimaryID", values)
    End Function

    ''' <summary>The documents that relate to the documents of the condition (DocID is the related document).</summary>
    Private Function RelatedFrom(ByVal where As String, ByVal values() As Object) As DataTable
        Return ReportTable("SELECT RelatedDocs.RelatedDocID AS DocID, RelatedDocs.PrimaryID, Documents.DocNumber, DocInstruments.Book, DocInstruments.Page, Instruments.Name AS InstrumentName " &
            "FROM RelatedDocs INNER JOIN Documents ON Documents.DocID = RelatedDocs.DocID " &
            "LEFT JOIN DocInstruments ON DocInstruments.DocID = RelatedDocs.DocID AND DocInstruments.IsPrimary = <TRUE /> " &
            "LEFT JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID " &
            "WHERE " & where & " ORDER BY RelatedDocs.RelatedDocID, Documents.DocNumber", values)
    End Function

    ''' <summary>Names the table Documents, adds the collateral text and puts it in a DataSet.</summary>
    Private Function Finish(ByVal docs As DataTable) As DataSet
        docs.TableName = "Documents"
        If Not docs.Columns.Contains("Collateral") Then docs.Columns.Add("Collateral", GetType(String))
        Dim ids = docs.Rows.Cast(Of DataRow)().Select(Function(r) CObj(CLng(r("DocID")))).Distinct().ToList()
        If ids.Count > 0 Then
            Dim text As New Dictionary(Of Long, String)
            ' 2000 documents at a time: SQL Server takes at most 2100 values in one command.
            For i As Integer = 0 To ids.Count - 1 Step 2000
                Dim part = ids.Skip(i).Take(2000).ToArray()
                For Each c As DataRow In ReportTable("SELECT DocID, Year, Make, VIN FROM Collateral WHERE DocID IN (" & String.Join(",", part.Select(Function(v) "?")) & ") ORDER BY DocID, CollateralID", part).Rows
                    Dim id = CLng(c("DocID"))
                    Dim one = Trim(c("Year") & " " & c("Make") & " " & c("VIN"))
                    text(id) = If(text.ContainsKey(id), text(id) & "; ", "") & one
                Next
            Next
            For Each r As DataRow In docs.Rows
                Dim t As String = Nothing
                If text.TryGetValue(CLng(r("DocID")), t) Then r("Collateral") = t
            Next
        End If
        Dim ds As New DataSet
        ds.Tables.Add(docs)
        Return ds
    End Function

    ''' <summary>Gives a child table's DocID the parent's type, as a relation needs.</summary>
    Private Sub MatchKeyType(ByVal t As DataTable, ByVal type As Type)
        Dim c = t.Columns("DocID")
        If c Is Nothing OrElse c.DataType Is type Then Return
        Dim copy = t.Columns.Add("DocID_", type)
        For Each r As DataRow In t.Rows
            If Not IsDBNull(r(c)) Then r(copy) = Convert.ChangeType(r(c), type)
        Next
        t.Columns.Remove(c)
        copy.ColumnName = "DocID"
    End Sub

End Module
