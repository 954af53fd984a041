Imports DataDynamics.ActiveReports

''' <summary>
''' The PT-55 report (South Dakota real estate transfers): one line per document with a PT-55
''' record: sequence number, document number, filing date, book and page, parcel number,
''' seller, purchaser, consideration and exemption number, with a count of the documents.
''' </summary>
Public Class rptPT55
    Inherits SimpleListReport

    Public Sub New()
        MyBase.New("PT-55 Report", 10.0!)
        AddColumn("Seq #", "SeqNumber", 0, 0.7!)
        AddColumn("Doc #", "DocNumber", 0.7!, 0.9!)
        AddColumn("Filed", "RecordDateTime", 1.6!, 0.8!, "M/d/yyyy")
        AddColumn(BookLabel, "Book", 2.4!, 0.5!)
        AddColumn(PageLabel, "Page", 2.9!, 0.5!)
        AddColumn("Parcel #", "ParcelNo", 3.4!, 1.1!)
        AddColumn("Seller", "Seller", 4.5!, 1.7!)
        AddColumn("Purchaser", "Purchaser", 6.2!, 1.7!)
        AddColumn("Consideration", "Consideration", 7.9!, 1.0!, "$#,##0.00", True)
        AddColumn("Exemption #", "ExemptionNo", 9.0!, 1.0!)
        AddTotal("Documents:", "DocNumber", 1.6!, 0.8!, "", SummaryFunc.Count)
    End Sub

    ''' <summary>The PT-55 documents recorded in the range, in sequence order.</summary>
    Public Shared Function GetData(ByVal fromDate As Date, ByVal toDate As Date) As DataTable
        Dim dt = ReportTable("SELECT PT55.SeqNumber, PT55.ParcelNo, PT55.ExemptionNo, Documents.DocID, Documents.DocNumber, Documents.RecordDateTime, " &
            "ISNULL(Documents.Consideration, 0) AS Consideration, DocInstruments.Book, DocInstruments.Page FROM PT55 " &
            "INNER JOIN Documents ON PT55.DocID = Documents.DocID " &
            "LEFT JOIN DocInstruments ON DocInstruments.DocID = Documents.DocID AND DocInstruments.IsPrimary = <TRUE /> " &
            "WHERE Documents.RecordDateTime >= ? AND Documents.RecordDateTime <= ? ORDER BY PT55.SeqNumber, Documents.RecordDateTime", fromDate, toDate)
        dt.Columns.Add("Seller", GetType(String))
        dt.Columns.Add("Purchaser", GetType(String))
        For Each r As DataRow In dt.Rows
            Dim parties = ReportTable("SELECT PartyName, PartyType FROM Parties WHERE DocID = ? ORDER BY PartyType, SortOrder, PartyID", r("DocID"))
            r("Seller") = String.Join("; ", parties.Select("PartyType = 1").Select(Function(p) p("PartyName") & ""))
            r("Purchaser") = String.Join("; ", parties.Select("PartyType = 2").Select(Function(p) p("PartyName") & ""))
        Next
        Return dt
    End Function

End Class
