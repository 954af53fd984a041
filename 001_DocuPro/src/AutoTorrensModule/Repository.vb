' AutoTorrensModule.Repository: reads and writes Torrens certificates, memorials, transfers, the
' module's lookups and report choices in the program's database through OleDb, written from the
' calls in frmTorrensCertificate, frmStartPage and frmMain. Tables: TorrensCertificates,
' TorrensMemorials, TorrensTransfers, TorrensLookups (and Documents, Instruments, States read-only).
Imports System.Data.OleDb
Imports System.Globalization
Imports AdminDb = DocuPro.AdminDb
Imports AutoTorrensModule.Domain
Imports AutoTorrensModule.Model.Data

Namespace Global.AutoTorrensModule

    Partial Public NotInheritable Class Repository
        ''' <summary>
        ''' Shared, so one string serves every repository for the life of the process.
        ''' </summary>
        Private Shared _connectionString As String

        ''' <summary>Sets the connection string every repository uses.</summary>
        Public Shared Sub CreateConnectionString(ByVal connectionString As String)
            ' Not checked: Nothing or "" simply makes ConnectionString fall back to the program's
            ' own string.
            _connectionString = connectionString
        End Sub

        Friend Shared ReadOnly Property IsConnectionSet As Boolean
            Get
                ' DataManager.ConnectionInitialized reports this; it is False until the module is
                ' given a non-empty string.
                Return Not String.IsNullOrEmpty(_connectionString)
            End Get
        End Property

        ''' <summary>The string given to CreateConnectionString, else the program's own.</summary>
        Public Shared ReadOnly Property ConnectionString As String
            Get
                ' With no string set, for example before the start page calls
                ' DataManager.InitializeConnection, every query runs against the program's
                ' PrimaryConnectionString.
                If String.IsNullOrEmpty(_connectionString) Then Return Global.DocuPro.My.MySettings.Default.PrimaryConnectionString
                Return _connectionString
            End Get
        End Property

        ''' <summary>
        ''' Each is one shared instance for the process; they keep no state of their own and open a
        ''' new connection on each call.
        ''' </summary>
        Public Shared ReadOnly Property Torrens As New CertificateRepository
        Public Shared ReadOnly Property Memorials As New MemorialRepository
        Public Shared ReadOnly Property Transfers As New TransferRepository
        Public Shared ReadOnly Property Reports As New ReportRepository
        Public Shared ReadOnly Property Lookups As New LookupRepository
        Public Shared ReadOnly Property Documents As New DocumentRepository

    End Class

#Region " Data access "
    ''' <summary>
    ''' Shared helpers for the repositories: a new connection per call and conversions from DataRow
    ''' values, where DBNull is turned into Nothing, 0 or "".
    ''' </summary>
    Friend NotInheritable Class TorrensDb
        ''' <summary>A new connection to the module's database, which AdminDb opens and closes.</summary>
        Friend Shared Function Connection() As OleDbConnection
            ' Returned closed, so AdminDb opens it for that single call and disposes it
            ' afterwards; each repository call therefore uses its own connection and no
            ' transaction, and an object returned here must not be used again after an AdminDb
            ' call.
            Return New OleDbConnection(Repository.ConnectionString)
        End Function

        ''' <summary>
        ''' A value already of type Date is returned as it is; anything else is parsed as text.
        ''' </summary>
        Friend Shared Function ToDate(ByVal v As Object) As Date?
            If v Is Nothing OrElse IsDBNull(v) Then Return Nothing
            If TypeOf v Is Date Then Return CDate(v)
            Dim d As Date
            ' Parsed with the invariant culture so the result does not depend on the machine's
            ' regional settings; text that fails to parse gives Nothing instead of an error.
            If Date.TryParse(CStr(v), CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
            Return Nothing
        End Function

        Friend Shared Function ToInt(ByVal v As Object) As Integer
            If v Is Nothing OrElse IsDBNull(v) Then Return 0
            ' Val reads the leading number of the text, so "12abc" gives 12, "abc" gives 0, and
            ' "3.7" gives 3.7, which CInt rounds to 4.
            Return CInt(Val(v.ToString))
        End Function

        Friend Shared Function ToStr(ByVal v As Object) As String
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            Return v.ToString
        End Function

        Friend Shared Function ToDec(ByVal v As Object) As Decimal?
            ' An empty string counts as no value; any other text that is not a number makes CDec
            ' throw.
            If v Is Nothing OrElse IsDBNull(v) OrElse v.ToString = "" Then Return Nothing
            Return CDec(v)
        End Function

        Friend Shared Function Zero(ByVal id As Integer) As Object
            ' An id of 0 or below becomes Nothing, which AdminDb.Command passes as DBNull, so a
            ' missing reference is stored as NULL instead of 0.
            Return If(id > 0, CObj(id), Nothing)
        End Function
    End Class
#End Region

    Partial Public NotInheritable Class Repository

#Region " Certificates "
    Public Class CertificateRepository
        ''' <summary>
        ''' {0} takes "TOP (?)" or ""; the LEFT JOINs keep certificates that have no type lookup or
        ''' no deed, and for those TypeName, DeedNumber and DeedRecorded come back NULL.
        ''' </summary>
        Private Const SelectSql As String =
            "SELECT {0} c.CertificateID, c.DeedDocID, c.CertificateNumber, c.CertificateDate, c.CertificateType, c.Owner, c.OwnerAddress, c.OwnerCity," &
            " c.OwnerCounty, c.OwnerState, c.OwnerType, c.ConsiderationType, c.Consideration, c.Legal, c.Status, c.CancelledDate, c.CancelledByCertifcateID," &
            " c.RecordedDocID, c.FileNumber, c.RecordDate, l.Name AS TypeName, d.DocNumber AS DeedNumber, d.RecordDateTime AS DeedRecorded" &
            " FROM TorrensCertificates c LEFT JOIN TorrensLookups l ON l.LookupID = c.CertificateType LEFT JOIN Documents d ON d.DocID = c.DeedDocID"

        ''' <summary>
        ''' Each column goes through a TorrensDb helper, so NULLs become 0, "" or Nothing instead of
        ''' throwing.
        ''' </summary>
        Private Function Read(ByVal r As DataRow) As TorrensCertificate
            Dim c As New TorrensCertificate With {
                .Id = TorrensDb.ToInt(r("CertificateID")), .DeedDocumentId = TorrensDb.ToInt(r("DeedDocID")), .Number = TorrensDb.ToStr(r("CertificateNumber")),
                .CertificateDate = If(TorrensDb.ToDate(r("CertificateDate")), Today), .CertificateTypeId = TorrensDb.ToInt(r("CertificateType")),
                .CertificateType = TorrensDb.ToStr(r("TypeName")), .Owner = TorrensDb.ToStr(r("Owner")), .OwnerAddress = TorrensDb.ToStr(r("OwnerAddress")),
                .OwnerCity = TorrensDb.ToStr(r("OwnerCity")), .OwnerCounty = TorrensDb.ToStr(r("OwnerCounty")), .OwnerStateId = TorrensDb.ToInt(r("OwnerState")),
                .OwnerType = TorrensDb.ToStr(r("OwnerType")), .ConsiderationType = TorrensDb.ToStr(r("ConsiderationType")), .Consideration = TorrensDb.ToDec(r("Consideration")),
                .Legal = TorrensDb.ToStr(r("Legal")), .Status = CType(TorrensDb.ToInt(r("Status")), CertificateStatus), .CancelledDate = TorrensDb.ToDate(r("CancelledDate")),
                .CancelledByCertificateId = TorrensDb.ToInt(r("CancelledByCertifcateID")), .RecordedDocumentId = TorrensDb.ToInt(r("RecordedDocID")),
                .FileNumber = TorrensDb.ToStr(r("FileNumber")), .RecordDate = TorrensDb.ToDate(r("RecordDate"))}
            ' The deed is only built when there is a DeedDocID; otherwise DeedDocument stays
            ' Nothing.
            If c.DeedDocumentId > 0 Then
                c.DeedDocument = New TorrensDocument With {.Id = c.DeedDocumentId, .Number = TorrensDb.ToStr(r("DeedNumber")), .Recorded = TorrensDb.ToDate(r("DeedRecorded"))}
            End If
            Return c
        End Function

        Private Function Query(ByVal where As String, ByVal top As Integer, ByVal loadTransfers As Boolean, ByVal args() As Object) As List(Of ITorrensCertificate)
            ' OleDb ? markers are matched by position, and TOP (?) comes before the WHERE markers,
            ' so top is put at the front of args. For example, MaxReturns "50" with Owner "smith"
            ' gives the arguments 50 and "%smith%", in that order.
            Dim sql = String.Format(SelectSql, If(top > 0, "TOP (?)", "")) & where
            If top > 0 Then args = {CObj(top)}.Concat(args).ToArray
            Dim list As New List(Of ITorrensCertificate)
            ' A new connection goes to each AdminDb call, which opens and disposes it.
            For Each r As DataRow In AdminDb.Table(TorrensDb.Connection, Nothing, sql, args).Rows
                list.Add(Read(r))
            Next
            ' Memorials are read for all the certificates found in one batched call; transfers are
            ' read one certificate at a time.
            If list.Count > 0 Then
                ' Maps each certificate's Id to its object, so each memorial row can be appended
                ' to its owner by its CertificateID.
                Dim byId = list.ToDictionary(Function(c) c.Id)
                ' The memorials arrive ordered by SortOrder and MemorialID, and appending keeps
                ' that order within each certificate.
                For Each m In Repository.Memorials.GetForCertificates(byId.Keys)
                    byId(m.TorrensCertificateId).Memorials.Add(m)
                Next
                ' Transfers load their source certificate through GetByIdShallow, which passes
                ' False here, so the reading stops one level down instead of following a chain of
                ' transfers.
                If loadTransfers Then
                    For Each c In list
                        c.Transfers.AddRange(Repository.Transfers.GetForCertificate(c.Id))
                    Next
                End If
            End If
            Return list
        End Function

        ''' <summary>Every certificate with its memorials and transfers (report designer data).</summary>
        Public Function GetAll() As List(Of ITorrensCertificate)
            ' Loads transfers for every row, which costs a query per certificate and a further
            ' read per transfer.
            Return Query(" ORDER BY c.CertificateID", 0, True, {})
        End Function

        Public Function GetById(ByVal id As Integer) As ITorrensCertificate
            ' FirstOrDefault gives Nothing when no certificate has this Id.
            Return Query(" WHERE c.CertificateID = ?", 0, True, {id}).FirstOrDefault
        End Function

        ''' <summary>The certificate without its transfers (the source side of a transfer).</summary>
        Friend Function GetByIdShallow(ByVal id As Integer) As ITorrensCertificate
            ' Memorials are still loaded; only the transfers are left out.
            Return Query(" WHERE c.CertificateID = ?", 0, False, {id}).FirstOrDefault
        End Function

        ''' <summary>A processed, not cancelled certificate with this number, or Nothing.</summary>
        Public Function GetTransferable(ByVal number As String, ByVal excludeId As Integer) As ITorrensCertificate
            ' A blank number returns Nothing without a query.
            If String.IsNullOrWhiteSpace(number) Then Return Nothing
            ' Status = 1 is CertificateStatus.Active; excludeId keeps the certificate being edited
            ' from matching itself.
            Return Query(" WHERE c.CertificateNumber = ? AND c.Status = 1 AND c.CertificateID <> ?", 0, False, {number.Trim, excludeId}).FirstOrDefault
        End Function

        Public Function Search(ByVal criteria As TorrensSearchCriteria) As List(Of ITorrensCertificate)
            Dim where As New List(Of String)
            Dim args As New List(Of Object)
            ' Only the date part is used, so the search starts at midnight of DateFrom.
            If criteria.DateFrom.HasValue Then where.Add("c.CertificateDate >= ?") : args.Add(criteria.DateFrom.Value.Date)
            ' Compared as less than the next midnight, so a DateTo at any hour still takes in
            ' every certificate dated on that day.
            If criteria.DateTo.HasValue Then where.Add("c.CertificateDate < ?") : args.Add(criteria.DateTo.Value.Date.AddDays(1))
            AddLike(where, args, "c.CertificateNumber", criteria.CertificateNumber)
            AddLike(where, args, "c.Owner", criteria.Owner)
            AddLike(where, args, "c.FileNumber", criteria.FileNumber)
            AddLike(where, args, "c.Legal", criteria.Legal)
            ' An exact match on the deed's or a memorial's number; both markers take the same
            ' trimmed text, because the markers are matched by position.
            If Not String.IsNullOrWhiteSpace(criteria.DocumentNumber) Then
                where.Add("(d.DocNumber = ? OR c.CertificateID IN (SELECT CertificateID FROM TorrensMemorials WHERE DocumentNumber = ?))")
                args.Add(criteria.DocumentNumber.Trim) : args.Add(criteria.DocumentNumber.Trim)
            End If
            ' 2 is CertificateStatus.Cancelled.
            If Not criteria.IncludeCancelled Then where.Add("c.Status <> 2")
            ' With no criteria there is no WHERE, so every certificate is returned, newest date
            ' first and then newest Id.
            Dim sql = If(where.Count > 0, " WHERE " & String.Join(" AND ", where), "") & " ORDER BY c.CertificateDate DESC, c.CertificateID DESC"
            ' Val turns "" or text that is not a number into 0 and "25" into 25; 0 or a negative
            ' number adds no TOP, so every match is returned.
            Return Query(sql, CInt(Val(criteria.MaxReturns)), False, args.ToArray)
        End Function

        ''' <summary>
        ''' Blank values add nothing; any other value is trimmed and matched anywhere in the column.
        ''' </summary>
        Private Shared Sub AddLike(ByVal where As List(Of String), ByVal args As List(Of Object), ByVal column As String, ByVal value As String)
            If String.IsNullOrWhiteSpace(value) Then Return
            where.Add(column & " LIKE ?")
            args.Add("%" & value.Trim & "%")
        End Sub

        ''' <summary>
        ''' The count leaves out excludeId, so a certificate saved again with its own number is not
        ''' reported as a clash.
        ''' </summary>
        Public Function NumberInUse(ByVal number As String, ByVal excludeId As Integer) As Boolean
            Return TorrensDb.ToInt(AdminDb.Scalar(TorrensDb.Connection, Nothing, "SELECT COUNT(*) FROM TorrensCertificates WHERE CertificateNumber = ? AND CertificateID <> ?", number, excludeId)) > 0
        End Function

        ''' <summary>One more than the highest numeric certificate number.</summary>
        Public Function NextNumber() As String
            ' Every stored number is read and compared in code, because the column is text.
            Dim highest As Long = 0
            For Each r As DataRow In AdminDb.Table(TorrensDb.Connection, Nothing, "SELECT CertificateNumber FROM TorrensCertificates").Rows
                Dim n As Long
                ' Numbers that do not parse as a whole Long after trimming, such as "A-40", are
                ' skipped: with "7", "12" and "A-40" stored, the result is "13", and with no rows
                ' it is "1".
                If Long.TryParse(TorrensDb.ToStr(r(0)).Trim, n) AndAlso n > highest Then highest = n
            Next
            Return (highest + 1).ToString
        End Function

        ''' <summary>Stores the certificate, its memorials and its transfers; a transfer cancels the
        ''' certificate it comes from once this one is processed.</summary>
        Public Sub Save(ByVal c As ITorrensCertificate)
            ' The order of these values matches both the INSERT column list and the UPDATE SET
            ' list; the UPDATE adds the Id at the end for its WHERE.
            Dim args As Object() = {TorrensDb.Zero(c.DeedDocumentId), c.Number, c.CertificateDate, TorrensDb.Zero(c.CertificateTypeId), c.Owner, c.OwnerAddress, c.OwnerCity,
                c.OwnerCounty, TorrensDb.Zero(c.OwnerStateId), c.OwnerType, c.ConsiderationType, c.Consideration, c.Legal, CInt(c.Status), c.CancelledDate,
                TorrensDb.Zero(c.CancelledByCertificateId), c.RecordedDocumentId, c.FileNumber, c.RecordDate}
            ' Id 0 or below means not stored yet; AdminDb.Insert runs the INSERT and SELECT
            ' @@IDENTITY on the same opened connection and the new Id is written back onto the
            ' certificate.
            If c.Id <= 0 Then
                c.Id = AdminDb.Insert(TorrensDb.Connection, Nothing, "INSERT INTO TorrensCertificates (DeedDocID, CertificateNumber, CertificateDate, CertificateType, Owner, OwnerAddress, OwnerCity," &
                    " OwnerCounty, OwnerState, OwnerType, ConsiderationType, Consideration, Legal, Status, CancelledDate, CancelledByCertifcateID, RecordedDocID," &
                    " FileNumber, RecordDate) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", args)
            Else
                AdminDb.Execute(TorrensDb.Connection, Nothing, "UPDATE TorrensCertificates SET DeedDocID = ?, CertificateNumber = ?, CertificateDate = ?, CertificateType = ?, Owner = ?, OwnerAddress = ?," &
                    " OwnerCity = ?, OwnerCounty = ?, OwnerState = ?, OwnerType = ?, ConsiderationType = ?, Consideration = ?, Legal = ?, Status = ?, CancelledDate = ?," &
                    " CancelledByCertifcateID = ?, RecordedDocID = ?, FileNumber = ?, RecordDate = ? WHERE CertificateID = ?", args.Concat({CObj(c.Id)}).ToArray)
            End If
            ' Runs after the certificate row is written, so a new certificate's Id is already set
            ' when SaveAll stamps it on the memorials; each later write uses its own connection,
            ' so a failure part way leaves the earlier writes stored.
            Repository.Memorials.SaveAll(c)
            For Each t In c.Transfers
                ' Set before the transfer is saved so a transfer added to a new certificate points
                ' at the Id just assigned.
                t.TransferredToCertificateId = c.Id
                Repository.Transfers.Save(t)
                ' Cancels only when this certificate is Active, the source is loaded and not yet
                ' cancelled: saving a Draft stores the transfer but leaves the source alone, and
                ' saving again after a cancel does not cancel or log twice.
                If c.Status = CertificateStatus.Active AndAlso t.TransferredFromCertificate IsNot Nothing AndAlso t.TransferredFromCertificate.Status <> CertificateStatus.Cancelled Then
                    ' Cancel also changes the loaded source object, so its
                    ' TransferredFromIsCancelled reads True from here on without a reload.
                    Cancel(t.TransferredFromCertificate, c.Id)
                    ' One entry is written for each of the two certificates, each under its own
                    ' Id.
                    LogEvent(c, "Certificate Transferred", "was transferred from certificate " & t.TransferredFromCertificate.Number & ".")
                    LogEvent(t.TransferredFromCertificate, "Certificate Transferred", "was transferred to certificate " & c.Number & " and cancelled.")
                End If
            Next
        End Sub

        ''' <summary>Logs a certificate event in the program's event log, as the program logs its
        ''' document events; View Details lists them.</summary>
        Friend Sub LogEvent(ByVal c As ITorrensCertificate, ByVal title As String, ByVal details As String)
            ' The details follow "Certificate " and the number; for example certificate 120 with
            ' "was transferred from certificate 95." reads "Certificate 120 was transferred from
            ' certificate 95.".
            DocuPro.LogEvent(title, "Certificate " & c.Number & " " & details, DocuPro.EventItemType.TorrensCertificates, c.Id)
        End Sub

        ''' <summary>
        ''' Changes the object in memory and the stored row together, so the two agree afterwards.
        ''' </summary>
        Private Sub Cancel(ByVal source As ITorrensCertificate, ByVal byCertificateId As Integer)
            source.Status = CertificateStatus.Cancelled
            ' Now keeps the time of day as well as the date.
            source.CancelledDate = Now
            source.CancelledByCertificateId = byCertificateId
            ' With no current user, Zero turns the Id 0 into NULL for CancelledByUser.
            AdminDb.Execute(TorrensDb.Connection, Nothing, "UPDATE TorrensCertificates SET Status = 2, CancelledDate = ?, CancelledByUser = ?, CancelledByCertifcateID = ? WHERE CertificateID = ?",
                    source.CancelledDate, TorrensDb.Zero(EventManager.CurrentUserId), byCertificateId, source.Id)
        End Sub

        ''' <summary>Removes the certificate with its memorials and transfers; certificates it had
        ''' cancelled by transfer become active again.</summary>
        Public Sub Delete(ByVal c As ITorrensCertificate)
            ' Nothing, or a certificate never stored, leaves the database untouched.
            If c Is Nothing OrElse c.Id <= 0 Then Return
            ' Every certificate this one cancelled is made Active again and has its cancel fields
            ' cleared before this certificate's memorials, its incoming transfers and its own row
            ' are removed.
            AdminDb.Execute(TorrensDb.Connection, Nothing, "UPDATE TorrensCertificates SET Status = 1, CancelledDate = NULL, CancelledByUser = NULL, CancelledByCertifcateID = NULL WHERE CancelledByCertifcateID = ?", c.Id)
            AdminDb.Execute(TorrensDb.Connection, Nothing, "DELETE FROM TorrensMemorials WHERE CertificateID = ?", c.Id)
            AdminDb.Execute(TorrensDb.Connection, Nothing, "DELETE FROM TorrensTransfers WHERE TransferToID = ?", c.Id)
            AdminDb.Execute(TorrensDb.Connection, Nothing, "DELETE FROM TorrensCertificates WHERE CertificateID = ?", c.Id)
        End Sub
    End Class
#End Region

#Region " Memorials "
    ''' <summary>
    ''' Reads and stores the memorials, either one at a time or as the whole list of a certificate.
    ''' </summary>
    Public Class MemorialRepository
        ''' <summary>
        ''' RecordDate comes from the RecordDateTime column; the other members come from columns of
        ''' the same name.
        ''' </summary>
        Private Function Read(ByVal r As DataRow) As TorrensMemorial
            Return New TorrensMemorial With {
                .Id = TorrensDb.ToInt(r("MemorialID")), .TorrensCertificateId = TorrensDb.ToInt(r("CertificateID")), .DocumentId = TorrensDb.ToInt(r("DocumentID")),
                .DocumentNumber = TorrensDb.ToStr(r("DocumentNumber")), .InstrumentType = TorrensDb.ToStr(r("InstrumentType")), .RecordDate = TorrensDb.ToDate(r("RecordDateTime")),
                .DocumentDate = TorrensDb.ToDate(r("DocumentDate")), .Consideration = TorrensDb.ToDec(r("Consideration")), .RunningFavor = TorrensDb.ToStr(r("RunningFavor")),
                .Signature = TorrensDb.ToStr(r("Signature")), .SortOrder = TorrensDb.ToInt(r("SortOrder")), .Notes = TorrensDb.ToStr(r("Notes"))}
        End Function

        Public Function GetForCertificate(ByVal certificateId As Integer) As List(Of ITorrensMemorial)
            ' A single id goes through the batched read as a one-element list.
            Return GetForCertificates({certificateId})
        End Function

        ''' <summary>The certificates' memorials, read for 2000 certificates at a time (SQL Server takes
        ''' at most 2100 values in one command).</summary>
        Friend Function GetForCertificates(ByVal ids As IEnumerable(Of Integer)) As List(Of ITorrensMemorial)
            ' Cast to Object so the ids can be passed as the ParamArray values of AdminDb.Table.
            Dim all = ids.Cast(Of Object).ToList
            Dim list As New List(Of ITorrensMemorial)
            ' For 4500 ids the loop runs three commands of 2000, 2000 and 500 ids; with no ids it
            ' runs none and the list is empty. The results are sorted within each batch, not
            ' across batches.
            For i As Integer = 0 To all.Count - 1 Step 2000
                Dim part = all.Skip(i).Take(2000).ToArray
                ' One ? per id in the batch, each filled from part in the same order.
                Dim sql = "SELECT * FROM TorrensMemorials WHERE CertificateID IN (" & String.Join(",", part.Select(Function(v) "?")) & ") ORDER BY SortOrder, MemorialID"
                list.AddRange(AdminDb.Table(TorrensDb.Connection, Nothing, sql, part).Rows.Cast(Of DataRow).Select(Function(r) CType(Read(r), ITorrensMemorial)))
            Next
            Return list
        End Function

        Public Sub Save(ByVal m As ITorrensMemorial)
            ' The order of these values matches the INSERT column list and the UPDATE SET list;
            ' the UPDATE adds the Id at the end.
            Dim args As Object() = {m.TorrensCertificateId, m.DocumentId, m.DocumentNumber, m.InstrumentType, m.RecordDate, m.DocumentDate, m.Consideration,
                m.RunningFavor, m.Signature, m.SortOrder, m.Notes}
            ' Id 0 or below inserts and takes the new identity, which is how a memorial from
            ' CopyAsNew gets a row of its own.
            If m.Id <= 0 Then
                m.Id = AdminDb.Insert(TorrensDb.Connection, Nothing, "INSERT INTO TorrensMemorials (CertificateID, DocumentID, DocumentNumber, InstrumentType, RecordDateTime, DocumentDate, Consideration," &
                    " RunningFavor, Signature, SortOrder, Notes) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", args)
            Else
                AdminDb.Execute(TorrensDb.Connection, Nothing, "UPDATE TorrensMemorials SET CertificateID = ?, DocumentID = ?, DocumentNumber = ?, InstrumentType = ?, RecordDateTime = ?, DocumentDate = ?," &
                    " Consideration = ?, RunningFavor = ?, Signature = ?, SortOrder = ?, Notes = ? WHERE MemorialID = ?", args.Concat({CObj(m.Id)}).ToArray)
            End If
        End Sub

        ''' <summary>Stores the certificate's memorials and removes the stored ones no longer in its list.</summary>
        Friend Sub SaveAll(ByVal c As ITorrensCertificate)
            ' Only memorials that are already stored have an Id to keep; new ones have 0 and are
            ' inserted in the loop below.
            Dim keep = c.Memorials.Where(Function(m) m.Id > 0).Select(Function(m) CObj(m.Id)).ToList
            ' Deletes the certificate's stored memorials that are not in the list, and all of them
            ' when no stored memorial is left in it. It runs before the saves below, so the rows
            ' those saves insert are not deleted.
            AdminDb.Execute(TorrensDb.Connection, Nothing, "DELETE FROM TorrensMemorials WHERE CertificateID = ?" & If(keep.Count > 0, " AND MemorialID NOT IN (" & String.Join(",", keep.Select(Function(v) "?")) & ")", ""),
                            {CObj(c.Id)}.Concat(keep).ToArray)
            For Each m In c.Memorials
                ' Stamps the owner on every memorial, which moves a memorial carried over from
                ' another certificate to this one.
                m.TorrensCertificateId = c.Id
                Save(m)
            Next
        End Sub
    End Class
#End Region

#Region " Transfers "
    ''' <summary>
    ''' Reads and stores the links that record where a certificate's title came from.
    ''' </summary>
    Public Class TransferRepository
        ''' <summary>The transfers into a certificate, each with the certificate it came from.</summary>
        Public Function GetForCertificate(ByVal certificateId As Integer) As List(Of ITorrensTransfer)
            ' One query for the transfers, then one shallow certificate read for each transfer
            ' that has a source.
            Dim list As New List(Of ITorrensTransfer)
            For Each r As DataRow In AdminDb.Table(TorrensDb.Connection, Nothing, "SELECT * FROM TorrensTransfers WHERE TransferToID = ? ORDER BY TransferID", certificateId).Rows
                Dim t As New TorrensTransfer With {
                    .Id = TorrensDb.ToInt(r("TransferID")), .TransferredFromCertificateId = TorrensDb.ToInt(r("TransferFromID")), .TransferredToCertificateId = TorrensDb.ToInt(r("TransferToID")),
                    .TransferredFromCertificateNumber = TorrensDb.ToStr(r("TransferredFromCertificateNumber")), .TransferDate = TorrensDb.ToDate(r("TransferDate"))}
                ' A source id of 0, which a NULL column also reads as, leaves the source as
                ' Nothing; a source id with no certificate row gives Nothing too, through
                ' FirstOrDefault.
                If t.TransferredFromCertificateId > 0 Then t.TransferredFromCertificate = Repository.Torrens.GetByIdShallow(t.TransferredFromCertificateId)
                list.Add(t)
            Next
            Return list
        End Function

        Public Sub Save(ByVal t As ITorrensTransfer)
            ' A loaded source takes precedence over the stored id and number, so the copy of its
            ' number is refreshed each time the transfer is saved.
            If t.TransferredFromCertificate IsNot Nothing Then
                t.TransferredFromCertificateId = t.TransferredFromCertificate.Id
                t.TransferredFromCertificateNumber = t.TransferredFromCertificate.Number
            End If
            ' A missing date is set to the moment of saving, and it stays on the object as well.
            If Not t.TransferDate.HasValue Then t.TransferDate = Now
            ' Ids of 0 are stored as NULL; the UPDATE adds the transfer's Id at the end.
            Dim args As Object() = {TorrensDb.Zero(t.TransferredFromCertificateId), TorrensDb.Zero(t.TransferredToCertificateId), t.TransferredFromCertificateNumber, t.TransferDate}
            If t.Id <= 0 Then
                t.Id = AdminDb.Insert(TorrensDb.Connection, Nothing, "INSERT INTO TorrensTransfers (TransferFromID, TransferToID, TransferredFromCertificateNumber, TransferDate) VALUES (?, ?, ?, ?)", args)
            Else
                AdminDb.Execute(TorrensDb.Connection, Nothing, "UPDATE TorrensTransfers SET TransferFromID = ?, TransferToID = ?, TransferredFromCertificateNumber = ?, TransferDate = ? WHERE TransferID = ?", args.Concat({CObj(t.Id)}).ToArray)
            End If
        End Sub
    End Class
#End Region

#Region " Reports, lookups, documents "
    ''' <summary>
    ''' The report designs chosen for the certificate types.
    ''' </summary>
    Public Class ReportRepository
        ''' <summary>The report definition chosen for a certificate type; 0 when none is.</summary>
        Public Function RetrieveReport(ByVal certificateTypeId As Integer) As Integer
            ' Scalar gives Nothing for a NULL column, and also when there is no such row, and
            ' ToInt turns both into 0.
            Return TorrensDb.ToInt(AdminDb.Scalar(TorrensDb.Connection, Nothing, "SELECT ReportDefinitionID FROM TorrensLookups WHERE LookupID = ?", certificateTypeId))
        End Function

        ''' <summary>The stored Torrens report designs (ReportDefinitionID, Name).</summary>
        Public Function GetTorrensReports() As DataTable
            ' Builds a table with fixed column types instead of passing on the query's own, so
            ' NULL names become "" and NULL ids 0.
            Dim t As New DataTable
            t.Columns.Add("ReportDefinitionID", GetType(Integer))
            t.Columns.Add("Name", GetType(String))
            ' Only report definitions whose ReportType is the designer's Torrens value are listed.
            For Each r As DataRow In AdminDb.Table(TorrensDb.Connection, Nothing, "SELECT ReportDefinitionID, Name FROM ReportDefinitions WHERE ReportType = ? ORDER BY Name", CInt(Global.DocuPro.ReportDesigner.ReportTypeEnum.Torrens)).Rows
                t.Rows.Add(TorrensDb.ToInt(r(0)), TorrensDb.ToStr(r(1)))
            Next
            Return t
        End Function
    End Class

    ''' <summary>
    ''' Reads and writes the module's editable lists and reads the program's States, Instruments and
    ''' Departments tables.
    ''' </summary>
    Public Class LookupRepository
        ''' <summary>LookupID, Name, ReportDefinitionID of one list, by name.</summary>
        Public Function GetList(ByVal type As TypeDefinition.ValidationType) As DataTable
            Dim t As New DataTable
            t.Columns.Add("LookupID", GetType(Integer))
            t.Columns.Add("Name", GetType(String))
            ' Rows added in a grid start with 0, which means no report design.
            t.Columns.Add("ReportDefinitionID", GetType(Integer)).DefaultValue = 0
            For Each r As DataRow In AdminDb.Table(TorrensDb.Connection, Nothing, "SELECT LookupID, Name, ReportDefinitionID FROM TorrensLookups WHERE LookupType = ? ORDER BY Name", CInt(type)).Rows
                t.Rows.Add(TorrensDb.ToInt(r(0)), TorrensDb.ToStr(r(1)), TorrensDb.ToInt(r(2)))
            Next
            ' Marks every loaded row Unchanged, so SaveList writes only the edits made after this
            ' call.
            t.AcceptChanges()
            Return t
        End Function

        ''' <summary>Writes the added, changed and deleted rows of a table from GetList.</summary>
        Public Sub SaveList(ByVal type As TypeDefinition.ValidationType, ByVal table As DataTable)
            ' Rows includes the rows marked Deleted until AcceptChanges removes them below.
            For Each r As DataRow In table.Rows
                Select Case r.RowState
                    Case DataRowState.Deleted
                        ' A deleted row's current values cannot be read and accessing them throws,
                        ' so the id is taken from the Original version.
                        AdminDb.Execute(TorrensDb.Connection, Nothing, "DELETE FROM TorrensLookups WHERE LookupID = ?", TorrensDb.ToInt(r("LookupID", DataRowVersion.Original)))
                    Case DataRowState.Added
                        ' An added row with a blank name is not written.
                        If TorrensDb.ToStr(r("Name")).Trim <> "" Then
                            AdminDb.Execute(TorrensDb.Connection, Nothing, "INSERT INTO TorrensLookups (LookupType, Name, ReportDefinitionID) VALUES (?, ?, ?)", CInt(type), TorrensDb.ToStr(r("Name")).Trim, TorrensDb.ToInt(r("ReportDefinitionID")))
                        End If
                    Case DataRowState.Modified
                        ' The name is trimmed on every write, so spaces typed around it are not
                        ' stored.
                        AdminDb.Execute(TorrensDb.Connection, Nothing, "UPDATE TorrensLookups SET Name = ?, ReportDefinitionID = ? WHERE LookupID = ?", TorrensDb.ToStr(r("Name")).Trim, TorrensDb.ToInt(r("ReportDefinitionID")), TorrensDb.ToInt(r("LookupID")))
                End Select
            Next
            ' Removes the deleted rows and marks the rest Unchanged, so calling SaveList again
            ' does not repeat the writes.
            table.AcceptChanges()
        End Sub

        ''' <summary>
        ''' Returned as the query produces it, without the conversions used for the lookup lists.
        ''' </summary>
        Public Function GetStates() As DataTable
            Return AdminDb.Table(TorrensDb.Connection, Nothing, "SELECT StateID, Abbreviation FROM States ORDER BY Abbreviation")
        End Function

        Public Function GetInstruments() As DataTable
            Return AdminDb.Table(TorrensDb.Connection, Nothing, "SELECT InstrumentID, Name FROM Instruments ORDER BY Name")
        End Function

        Public Function GetDepartments() As DataTable
            Return AdminDb.Table(TorrensDb.Connection, Nothing, "SELECT DeptID, DeptName FROM Departments ORDER BY DeptName")
        End Function
    End Class

    ''' <summary>
    ''' Looks up the program's own documents by number, for deeds and memorials.
    ''' </summary>
    Public Class DocumentRepository
        ''' <summary>The program's document with this number, or Nothing.</summary>
        Public Function FindByNumber(ByVal number As String) As ITorrensDocument
            If String.IsNullOrWhiteSpace(number) Then Return Nothing
            ' Several documents can share a number; ordering by DocID DESC and taking the first
            ' row picks the one with the highest DocID.
            Dim t = AdminDb.Table(TorrensDb.Connection, Nothing, "SELECT DocID, DocNumber, RecordDateTime FROM Documents WHERE DocNumber = ? ORDER BY DocID DESC", number.Trim)
            If t.Rows.Count = 0 Then Return Nothing
            Return New TorrensDocument With {.Id = TorrensDb.ToInt(t.Rows(0)("DocID")), .Number = TorrensDb.ToStr(t.Rows(0)("DocNumber")), .Recorded = TorrensDb.ToDate(t.Rows(0)("RecordDateTime"))}
        End Function

        ''' <summary>Fills a memorial's document fields (id, dates, consideration, instrument) from
        ''' the program's document of that number; False when there is none.</summary>
        Public Function FillMemorial(ByVal m As ITorrensMemorial) As Boolean
            ' Without a document number there is nothing to look up, and the memorial is left
            ' unchanged.
            If String.IsNullOrWhiteSpace(m.DocumentNumber) Then Return False
            Dim t = AdminDb.Table(TorrensDb.Connection, Nothing, "SELECT DocID, DocumentDate, RecordDateTime, Consideration FROM Documents WHERE DocNumber = ? ORDER BY DocID DESC", m.DocumentNumber.Trim)
            If t.Rows.Count = 0 Then Return False
            Dim r = t.Rows(0)
            ' The id and both dates are replaced even when the document's value is NULL, which
            ' clears a date entered before.
            m.DocumentId = TorrensDb.ToInt(r("DocID"))
            m.DocumentDate = TorrensDb.ToDate(r("DocumentDate"))
            m.RecordDate = TorrensDb.ToDate(r("RecordDateTime"))
            ' A consideration already on the memorial is kept; the document's is used only when
            ' the memorial has none.
            If Not m.Consideration.HasValue Then m.Consideration = TorrensDb.ToDec(r("Consideration"))
            ' TOP 1 with IsPrimary DESC takes the document's primary instrument when it has one;
            ' with no instrument the memorial's InstrumentType stays as it was.
            Dim instrument = AdminDb.Scalar(TorrensDb.Connection, Nothing, "SELECT TOP 1 i.Name FROM DocInstruments di INNER JOIN Instruments i ON i.InstrumentID = di.InstrumentID WHERE di.DocID = ? ORDER BY di.IsPrimary DESC", m.DocumentId)
            If instrument IsNot Nothing Then m.InstrumentType = instrument.ToString
            Return True
        End Function
    End Class
#End Region
    End Class

End Namespace
