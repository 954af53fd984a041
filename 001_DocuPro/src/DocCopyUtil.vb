' Reads one field of an earlier document for the document window's "copy from previous"
' (Ctrl+Plus, frmCopyDoc). Party rows come back without their PartyID, so the copies are saved as
' new parties of the current document.
Imports System.Data.OleDb

''' <summary>
''' Each Get method runs its own query for the given docId. ConnectionString is the only state kept
''' between calls.
''' </summary>
Public Class DocCopyUtil

    ''' <summary>The fields that can be copied. Some have two names (the key handler's and the copy's).</summary>
    Public Enum DocFieldEnum As Integer
        ''' <summary>
        ''' Aliases share values, so an enum value cannot tell its names apart. For example,
        ''' GrantorSigners and GranteesFromGrantors are both 4, and a Select Case on one also
        ''' matches the other.
        ''' </summary>
        ExamingDeputy = 0
        Instrument = 1
        InstrumentType = 1
        Grantors = 2
        Grantees = 3
        GrantorSigners = 4
        GranteeSigners = 5
        GrantorsFromGrantees = 5
        GranteesFromGrantors = 4
        Consideration = 6
        Description = 7
        UCCDescription = 7
        Notes = 8
        ReceivedFrom = 9
        ReturnTo = 10
        Legals = 11
        ParcelNumbers = 12
        Assessors = 12
        Collateral = 13
        Relating = 14
        Related = 14
        Volume = 15
        Book = 15
        DocumentDate = 16
        VolCert = 17
    End Enum

    ''' <summary>
    ''' These values are compared with Parties.PartyType.
    ''' </summary>
    Public Enum PartyTypeEnum As Integer
        Grantors = 1
        Grantees = 2
    End Enum

    ''' <summary>
    ''' When this is Nothing, DBConStr is used. An empty string is not Nothing and is passed on as
    ''' it is.
    ''' </summary>
    Public Property ConnectionString As String

    Private Function GetTable(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        ' Every call builds its own OleDbConnection from the connection string chosen above.
        Return AdminDb.Table(New OleDbConnection(If(ConnectionString, DBConStr)), Nothing, sql, values)
    End Function

    Private Function GetValue(ByVal column As String, ByVal docId As Integer) As Object
        ' The column name is put into the SQL text, while docId goes in as a parameter. This
        ' Private method is called only with the fixed column names used in this class.
        Dim dt As DataTable = GetTable("SELECT " & column & " FROM Documents WHERE DocID = ?", docId)
        ' This returns Nothing when there is no such document and DBNull when the column is null.
        ' Callers append "" to turn both into an empty string.
        If dt.Rows.Count = 0 Then Return Nothing
        Return dt.Rows(0)(0)
    End Function

    Public Function GetInstrument(ByVal docId As Integer) As String
        ' Only the primary instrument row is read. The result is "" when the document has none.
        Dim dt As DataTable = GetTable("SELECT Instruments.Name FROM DocInstruments INNER JOIN Instruments ON Instruments.InstrumentID = DocInstruments.InstrumentID WHERE DocInstruments.DocID = ? AND DocInstruments.IsPrimary = 1", docId)
        Return If(dt.Rows.Count = 0, "", dt.Rows(0)(0) & "")
    End Function

    Public Function GetParties(ByVal docId As Integer, ByVal partyType As PartyTypeEnum) As DataTable
        ' The LEFT JOIN repeats a party once for each of its PartyAddresses rows. A party with no
        ' address row comes back with null address columns.
        Return GetTable("SELECT NULL AS PartyID, PartyName, Address1, Address2, City, State, Zip FROM Parties LEFT JOIN PartyAddresses ON Parties.PartyID = PartyAddresses.PartyID" &
                        " WHERE DocID = ? AND PartyType = ? ORDER BY SortOrder", docId, CInt(partyType))
    End Function

    Public Function GetLegals(ByVal docId As Integer) As DataTable
        ' ISNULL gives 0 for missing IDs and '' for missing text, so these columns hold no DBNull.
        ' A legal with no city has CityID 0 and City ''.
        Return GetTable("SELECT ISNULL(Legals.CityID, 0) AS CityID, ISNULL(Cities.CityName, '') AS City, ISNULL(Legals.SubdivisionID, 0) AS SubdivisionID, ISNULL(Subdivisions.SubdivisionName, '') AS Subdivision," &
                        " ISNULL(Block, '') AS Block, ISNULL(Lot, '') AS Lot, ISNULL(Twp, '') AS Twp, ISNULL(Rge, '') AS Rge, ISNULL(Sec, '') AS Sec, ISNULL(Legal, '') AS Legal," &
                        " ISNULL(Legals.Notes, '') AS Notes, ISNULL(Custom1, '') AS Custom1, ISNULL(Custom2, '') AS Custom2, ISNULL(Custom3, '') AS Custom3" &
                        " FROM Legals LEFT JOIN Cities ON Cities.CityID = Legals.CityID LEFT JOIN Subdivisions ON Subdivisions.SubdivisionID = Legals.SubdivisionID" &
                        " WHERE Legals.DocID = ? ORDER BY Legals.Sort", docId)
    End Function

    Public Function GetAssessors(ByVal docId As Integer) As DataTable
        Return GetTable("SELECT AssessorNumber FROM AssessorNumbers WHERE DocID = ? ORDER BY AssessorID", docId)
    End Function

    Public Function GetCollateral(ByVal docId As Integer) As DataTable
        Return GetTable("SELECT ISNULL([Year], '') AS [Year], ISNULL(Make, '') AS Make, ISNULL(VIN, '') AS VIN, ISNULL(Notes, '') AS Notes FROM Collateral WHERE DocID = ? ORDER BY CollateralID", docId)
    End Function

    Public Function GetRelating(ByVal docId As Integer) As DataTable
        ' A related document that is not in the system gets DocID 0, and its Instrument is null
        ' because the join finds no DocInstruments row.
        Return GetTable("SELECT RelatedDocs.RelatedDocNumber AS DocNumber, RelatedDocs.RelatedBook AS Book, RelatedDocs.RelatedPage AS Page, RelatedDocs.RelatedVolCert AS VolCert," &
                        " ISNULL(RelatedDocs.RelatedDocID, 0) AS DocID, Instruments.Name AS Instrument FROM RelatedDocs" &
                        " LEFT JOIN DocInstruments ON DocInstruments.DocID = RelatedDocs.RelatedDocID AND DocInstruments.IsPrimary = 1" &
                        " LEFT JOIN Instruments ON Instruments.InstrumentID = DocInstruments.InstrumentID" &
                        " WHERE RelatedDocs.DocID = ? ORDER BY RelatedDocs.SortOrder", docId)
    End Function

    Public Function GetBook(ByVal docId As Integer) As String
        ' Book, like VolCert below, comes from the document's primary DocInstruments row and is ""
        ' when there is none.
        Dim dt As DataTable = GetTable("SELECT Book FROM DocInstruments WHERE DocID = ? AND IsPrimary = 1", docId)
        Return If(dt.Rows.Count = 0, "", dt.Rows(0)(0) & "")
    End Function

    Public Function GetVolCert(ByVal docId As Integer) As String
        Dim dt As DataTable = GetTable("SELECT VolCert FROM DocInstruments WHERE DocID = ? AND IsPrimary = 1", docId)
        Return If(dt.Rows.Count = 0, "", dt.Rows(0)(0) & "")
    End Function

    Public Function GetConsideration(ByVal docId As Integer) As Decimal
        ' Val reads the leading number of the text. A null column or a missing document gives ""
        ' and so 0, while "1500.5" gives 1500.5.
        Return CDec(Val(GetValue("Consideration", docId) & ""))
    End Function

    Public Function GetDocDate(ByVal docId As Integer) As Date?
        Dim v As Object = GetValue("DocumentDate", docId)
        ' The time of day is dropped. A null column or a missing document is not a date and
        ' returns Nothing.
        If IsDate(v & "") Then Return CDate(v & "").Date
        Return Nothing
    End Function

    Public Function GetNotes(ByVal docId As Integer) As String
        Return GetValue("Notes", docId) & ""
    End Function

    Public Function GetReceivedFrom(ByVal docId As Integer) As String
        Return GetValue("ReceivedFrom", docId) & ""
    End Function

    Public Function GetUCCDesc(ByVal docId As Integer) As String
        Return GetValue("UCCDesc", docId) & ""
    End Function

    Friend Function GetReturnTo(ByVal docId As Integer) As CustomerInfo
        ' When the document is not found, the CustomerInfo is returned as newly constructed.
        Dim ci As New CustomerInfo
        Dim dt As DataTable = GetTable("SELECT ReturnTo, ReturnAdd1, ReturnAdd2, ReturnCity, ReturnState, ReturnZip FROM Documents WHERE DocID = ?", docId)
        If dt.Rows.Count > 0 Then
            Dim r As DataRow = dt.Rows(0)
            ' Appending "" turns each null return-address column into an empty string.
            ci.Name = r("ReturnTo") & "" : ci.Address1 = r("ReturnAdd1") & "" : ci.Address2 = r("ReturnAdd2") & ""
            ci.City = r("ReturnCity") & "" : ci.State = r("ReturnState") & "" : ci.Zip = r("ReturnZip") & ""
        End If
        Return ci
    End Function
End Class
