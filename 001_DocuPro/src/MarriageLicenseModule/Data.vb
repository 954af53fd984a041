' MarriageLicenseModule data: the module's connection (EntityDataManager), the start page's search
' criteria (Model.Data), the reading and writing of licenses, lookups and settings in the
' program's database through OleDb (Data.MarriageDataFactory) and the checks a license passes
' before it is saved (Model.BLL), written from the calls in frmStartPage, frmMain and the marriage
' windows. Tables: MarriageLicenses, MarriageLookups, Options.
Imports System.Data.OleDb
Imports System.Globalization
Imports AdminDb = DocuPro.AdminDb
Imports MarriageLicenseModule.Domain

Namespace Global.MarriageLicenseModule

    ''' <summary>The database the module works in, given once by DocuPro.</summary>
    Public NotInheritable Class EntityDataManager
        ''' <summary>
        ''' The private constructor keeps the class from being instantiated, so its shared members
        ''' hold the one connection setting for the whole process.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' Shared by every caller in the process; stays Nothing until InitializeConnection runs,
        ''' and a later call replaces it.
        ''' </summary>
        Private Shared _connectionString As String

        Public Shared Sub InitializeConnection(ByVal server As String, ByVal database As String)
            ' Builds a SQL Server OLE DB string with Windows integrated authentication, so no user
            ' name or password is part of it.
            _connectionString = "Provider=SQLOLEDB.1;Persist Security Info=False;Integrated Security=SSPI;" &
                                "Data Source=" & server & ";Initial Catalog=" & database & ";"
        End Sub

        Public Shared ReadOnly Property ConnectionInitialized As Boolean
            Get
                ' Both Nothing and an empty string count as not yet set.
                Return Not String.IsNullOrEmpty(_connectionString)
            End Get
        End Property

        ''' <summary>The string InitializeConnection built, else the program's own.</summary>
        Public Shared ReadOnly Property ConnectionString As String
            Get
                ' The connection is set up lazily, on the first read, when no one has called
                ' InitializeConnection.
                If Not ConnectionInitialized Then
                    ' A marriage window opened before the start page's pane: DocuPro's database.
                    Dim info = Global.DocuPro.modMain.CurrentConnectionInfo
                    ' With no connection info, the program's own string is returned without being
                    ' stored, so the next read tries again.
                    If info Is Nothing Then Return Global.DocuPro.modMain.DBConStr
                    ' Storing the string here makes later reads skip this branch.
                    InitializeConnection(info.Server, info.Database)
                End If
                Return _connectionString
            End Get
        End Property
    End Class

End Namespace

Namespace Global.MarriageLicenseModule.Model.Data

    ''' <summary>
    ''' Each criterion narrows the search only when it is set; an empty string or a Nothing value
    ''' adds no condition in SearchLicenses.
    ''' </summary>
    Public Class MarriageSearchCriteria
        ''' <summary>Header text; {0} and {1} take DateFrom and DateTo.</summary>
        Public Property SearchTitle As String = "Marriage Licenses"
        ''' <summary>Range of the application date (whole days).</summary>
        Public Property DateFrom As Date?
        ''' <summary>
        ''' Taken as the whole day: SearchLicenses compares against the start of the following day.
        ''' </summary>
        Public Property DateTo As Date?
        ''' <summary>
        ''' Matched as a prefix of the number after trimming, so "ML1" finds ML1, ML10 and ML123.
        ''' </summary>
        Public Property LicenseNumber As String = ""
        ''' <summary>Matches either applicant's first, last or new last name (start of the name).</summary>
        Public Property ApplicantName As String = ""
        ''' <summary>
        ''' Nothing means licenses of any status.
        ''' </summary>
        Public Property Status As LicenseStatus?
        ''' <summary>
        ''' A license whose Exported value is NULL counts as not exported.
        ''' </summary>
        Public Property NotExportedOnly As Boolean
        ''' <summary>Text, as the start page hands over the max_locate_docs option (which may be
        ''' empty); empty or 0 returns every match.</summary>
        Public Property MaxReturns As String = ""
    End Class

End Namespace

Namespace Global.MarriageLicenseModule.Data

    ''' <summary>Licenses, lookups and the module's settings in the database.</summary>
    Public NotInheritable Class MarriageDataFactory
        Private Sub New()
        End Sub

        ''' <summary>
        ''' The order must match the values AddApplicant adds, because the columns and values are
        ''' paired by position.
        ''' </summary>
        Private Shared ReadOnly ApplicantColumns As String() = {
            "FirstName", "MiddleName", "LastName", "NewLastName", "BirthDate", "BirthPlace", "Address", "City", "State", "Zip",
            "RaceID", "PreviousMarriages", "EndReasonID", "EndDate", "ProofID", "ProofNumber"}

        ''' <summary>
        ''' The order must match the first values SaveLicense lists, because the two lists are
        ''' paired by position into the SQL placeholders.
        ''' </summary>
        Private Shared ReadOnly LicenseColumns As String() = {
            "LicenseNumber", "Status", "ApplicationDate", "IssueDate", "ExpirationDate", "MarriageDate", "CeremonyCity",
            "CeremonyCounty", "OfficiantName", "OfficiantTitle", "Notes", "ReceiptID", "DocID", "RecordedDocID", "Exported",
            "ExportedDate"}

        ''' <summary>The grid's columns: one row per license with both applicants' names.</summary>
        Private Const GridSelect As String =
            "SELECT MarriageLicenseID, LicenseNumber, Status, ApplicationDate, IssueDate, MarriageDate, " &
            "Applicant1LastName + ', ' + Applicant1FirstName AS Applicant1, " &
            "Applicant2LastName + ', ' + Applicant2FirstName AS Applicant2, " &
            "Exported, ReceiptID, DocID, RecordedDocID FROM MarriageLicenses "

#Region " Data access "
        ''' <summary>A new connection to the module's database, which AdminDb opens and closes.</summary>
        Friend Shared Function Connection() As OleDbConnection
            ' Every call makes a fresh connection from the current ConnectionString, so a change
            ' of connection takes effect on the next query.
            Return New OleDbConnection(EntityDataManager.ConnectionString)
        End Function

        ''' <summary>
        ''' Turns a database value into a date: NULL gives Nothing, a Date passes through, and text
        ''' is parsed with the invariant culture; text that does not parse also gives Nothing.
        ''' </summary>
        Friend Shared Function ToDate(ByVal v As Object) As Date?
            If v Is Nothing OrElse IsDBNull(v) Then Return Nothing
            If TypeOf v Is Date Then Return CDate(v)
            Dim d As Date
            If Date.TryParse(CStr(v), CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
            Return Nothing
        End Function

        ''' <summary>
        ''' A Boolean is handled first because Val("True") is 0; a bit column read as True would
        ''' otherwise become 0.
        ''' </summary>
        Friend Shared Function ToInt(ByVal v As Object) As Integer
            If v Is Nothing OrElse IsDBNull(v) Then Return 0
            If TypeOf v Is Boolean Then Return If(CBool(v), 1, 0)
            ' Val reads only the leading number, so "12abc" gives 12 and empty or non-numeric text
            ' gives 0.
            Return CInt(Val(v.ToString))
        End Function

        ''' <summary>
        ''' NULL and Nothing become an empty string, so callers never see DBNull.
        ''' </summary>
        Friend Shared Function ToStr(ByVal v As Object) As String
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            Return v.ToString
        End Function

        ''' <summary>
        ''' An empty date is passed as Nothing instead of a Date value.
        ''' </summary>
        Private Shared Function DateArg(ByVal d As Date?) As Object
            Return If(d.HasValue, CObj(d.Value), Nothing)
        End Function
#End Region

#Region " Licenses "
        Public Shared Function GetLicense(ByVal licenseId As Integer) As MarriageLicense
            ' The id is passed as an OleDb positional parameter; an unknown id gives no rows and
            ' the function returns Nothing.
            Dim dt = AdminDb.Table(Connection, Nothing, "SELECT * FROM MarriageLicenses WHERE MarriageLicenseID = ?", licenseId)
            If dt.Rows.Count = 0 Then Return Nothing
            Return FromRow(dt.Rows(0))
        End Function

        ''' <summary>The license of a number; an empty license (Id 0) when there is none.</summary>
        Public Shared Function GetSingleLicense(ByVal licenseNumber As String) As MarriageLicense
            ' When several licenses share a number, sorting by descending id picks the newest. A
            ' Nothing number is searched as an empty string.
            Dim dt = AdminDb.Table(Connection, Nothing, "SELECT * FROM MarriageLicenses WHERE LicenseNumber = ? ORDER BY MarriageLicenseID DESC", If(licenseNumber, ""))
            ' Id 0 makes the result IsNew. ApplicationDate is cleared because a new
            ' MarriageLicense would otherwise default it to Today.
            If dt.Rows.Count = 0 Then Return New MarriageLicense With {.ApplicationDate = Nothing}
            Return FromRow(dt.Rows(0))
        End Function

        ''' <summary>Licenses matching the criteria as the grid's rows, newest application first.</summary>
        Public Shared Function SearchLicenses(ByVal criteria As Model.Data.MarriageSearchCriteria) As DataTable
            ' The conditions and their arguments are built in step, so each "?" lines up with the
            ' argument at the same position.
            Dim where As New List(Of String)
            Dim args As New List(Of Object)
            If criteria IsNot Nothing Then
                If criteria.DateFrom.HasValue Then
                    ' The time of day is dropped, so the range starts at midnight of DateFrom.
                    where.Add("ApplicationDate >= ?") : args.Add(criteria.DateFrom.Value.Date)
                End If
                If criteria.DateTo.HasValue Then
                    ' Using the next day's midnight keeps the whole DateTo day: a DateTo of any
                    ' time on the 5th becomes "before the 6th, 00:00".
                    where.Add("ApplicationDate < ?") : args.Add(criteria.DateTo.Value.Date.AddDays(1))
                End If
                If Not String.IsNullOrEmpty(criteria.LicenseNumber) Then
                    where.Add("LicenseNumber LIKE ?") : args.Add(criteria.LicenseNumber.Trim & "%")
                End If
                If Not String.IsNullOrEmpty(criteria.ApplicantName) Then
                    ' The trailing % makes the name a prefix match.
                    Dim name = criteria.ApplicantName.Trim & "%"
                    where.Add("(Applicant1LastName LIKE ? OR Applicant1FirstName LIKE ? OR Applicant1NewLastName LIKE ? OR " &
                              "Applicant2LastName LIKE ? OR Applicant2FirstName LIKE ? OR Applicant2NewLastName LIKE ?)")
                    ' There are six placeholders in the condition above, so the same name is added
                    ' six times.
                    For i = 1 To 6
                        args.Add(name)
                    Next
                End If
                If criteria.Status.HasValue Then
                    where.Add("Status = ?") : args.Add(CInt(criteria.Status.Value))
                End If
                ' This condition has no parameter, so args is left unchanged.
                If criteria.NotExportedOnly Then where.Add("ISNULL(Exported, 0) = 0")
            End If
            ' A MaxReturns of "", "0" or non-numeric text gives 0, which means no limit; "50"
            ' gives TOP 50.
            Dim top = If(criteria Is Nothing, 0, CInt(Val(criteria.MaxReturns & "")))
            ' TOP (?) is the first placeholder in the SQL, so its value must come first in the
            ' argument list.
            If top > 0 Then args.Insert(0, top)
            ' Only the leading "SELECT " in GridSelect is replaced. Both sort keys are descending,
            ' so licenses with the same date appear newest first.
            Dim sql = GridSelect.Replace("SELECT ", If(top > 0, "SELECT TOP (?) ", "SELECT ")) &
                      If(where.Count > 0, "WHERE " & String.Join(" AND ", where) & " ", "") &
                      "ORDER BY ApplicationDate DESC, MarriageLicenseID DESC"
            ' The grid's rows come without the applicant detail columns, so they are shown as they
            ' are and not read back through FromRow.
            Dim dt = AdminDb.Table(Connection, Nothing, sql, args.ToArray)
            ' Status as text for the grid.
            dt.Columns.Add("StatusText", GetType(String))
            For Each r As DataRow In dt.Rows
                ' The enum name becomes the text; a stored value outside LicenseStatus shows as
                ' its number.
                r("StatusText") = CType(ToInt(r("Status")), LicenseStatus).ToString
            Next
            Return dt
        End Function

        ''' <summary>Issued or returned licenses not yet sent to the state.</summary>
        Public Shared Function GetUnexportedLicenses() As List(Of MarriageLicense)
            ' Only Issued and Returned licenses are picked; Application and Void licenses are
            ' never exported. They are ordered by id so the export follows creation order.
            Dim dt = AdminDb.Table(Connection, Nothing, "SELECT * FROM MarriageLicenses WHERE ISNULL(Exported, 0) = 0 AND Status IN (?, ?) ORDER BY MarriageLicenseID",
                           CInt(LicenseStatus.Issued), CInt(LicenseStatus.Returned))
            Return dt.Rows.Cast(Of DataRow).Select(Function(r) FromRow(r)).ToList
        End Function

        Public Shared Sub MarkExported(ByVal licenses As IEnumerable(Of MarriageLicense))
            If licenses Is Nothing Then Return
            ' A single timestamp is shared by every license in this call.
            Dim now = Date.Now
            For Each l In licenses
                ' One UPDATE runs per license. The objects in memory are then set to match the
                ' database, so the caller's list reflects the export.
                AdminDb.Execute(Connection, Nothing, "UPDATE MarriageLicenses SET Exported = 1, ExportedDate = ? WHERE MarriageLicenseID = ?", now, l.Id)
                l.Exported = True
                l.ExportedDate = now
            Next
        End Sub

        ''' <summary>Inserts or updates the license; a new one gets the next number when it has
        ''' none. Returns its id.</summary>
        Public Shared Function SaveLicense(ByVal license As MarriageLicense) As Integer
            ' With no current user this is 0, which is then written to EnteredBy and ModifiedBy.
            Dim userId = EventManager.CurrentUserId
            ' A number is assigned to any license whose number is empty, whether new or existing,
            ' and it is assigned before the values are built so the new number is saved.
            If String.IsNullOrEmpty(license.LicenseNumber) Then license.LicenseNumber = TakeNextLicenseNumber()
            ' A copy is made, so adding the audit and applicant columns does not change the shared
            ' LicenseColumns array.
            Dim cols As New List(Of String)(LicenseColumns)
            Dim values As New List(Of Object) From {
                license.LicenseNumber, CInt(license.Status), DateArg(license.ApplicationDate), DateArg(license.IssueDate),
                DateArg(license.ExpirationDate), DateArg(license.MarriageDate), license.CeremonyCity, license.CeremonyCounty,
                license.OfficiantName, license.OfficiantTitle, license.Notes, license.ReceiptId, license.DocId,
                license.RecordedDocId, If(license.Exported, 1, 0), DateArg(license.ExportedDate)}
            ' Applicant 1's 16 columns go before applicant 2's, matching the order of the values.
            AddApplicant(cols, values, "Applicant1", license.Applicant1)
            AddApplicant(cols, values, "Applicant2", license.Applicant2)
            Dim now = Date.Now
            ' EnteredBy and EnteredDate are written only on insert; an update leaves them
            ' unchanged in the table.
            If license.IsNew Then
                cols.AddRange({"EnteredBy", "EnteredDate", "ModifiedBy", "ModifiedDate"})
                values.AddRange({userId, now, userId, now})
                ' The value that AdminDb.Insert returns becomes the license's Id, so IsNew is
                ' False after the save.
                license.Id = AdminDb.Insert(Connection, Nothing, "INSERT INTO MarriageLicenses (" & String.Join(", ", cols) & ") VALUES (" &
                                    String.Join(", ", cols.Select(Function(c) "?")) & ")", values.ToArray)
                license.EnteredBy = userId
                license.EnteredDate = now
            Else
                cols.AddRange({"ModifiedBy", "ModifiedDate"})
                values.AddRange({userId, now})
                ' The id is added last because the WHERE placeholder comes after every SET
                ' placeholder.
                values.Add(license.Id)
                AdminDb.Execute(Connection, Nothing, "UPDATE MarriageLicenses SET " & String.Join(", ", cols.Select(Function(c) c & " = ?")) &
                     " WHERE MarriageLicenseID = ?", values.ToArray)
            End If
            license.ModifiedBy = userId
            license.ModifiedDate = now
            Return license.Id
        End Function

        Private Shared Sub AddApplicant(ByVal cols As List(Of String), ByVal values As List(Of Object), ByVal prefix As String, ByVal a As MarriageApplicant)
            ' Adds the prefix to each name, so "FirstName" becomes "Applicant1FirstName".
            cols.AddRange(ApplicantColumns.Select(Function(c) prefix & c))
            values.AddRange({a.FirstName, a.MiddleName, a.LastName, a.NewLastName, DateArg(a.BirthDate), a.BirthPlace,
                             a.Address, a.City, a.State, a.Zip, a.RaceId, a.PreviousMarriages, a.EndReasonId,
                             DateArg(a.EndDate), a.ProofId, a.ProofNumber})
        End Sub

        ''' <summary>
        ''' Reads one applicant from the prefixed columns; any column the row lacks gives that field
        ''' its default.
        ''' </summary>
        Private Shared Function ReadApplicant(ByVal r As DataRow, ByVal prefix As String) As MarriageApplicant
            Dim t = r.Table
            ' Checking the column first avoids an exception for a missing column; the conversion
            ' helpers turn Nothing into "", 0 or Nothing.
            Dim f = Function(name As String) As Object
                        Return If(t.Columns.Contains(prefix & name), r(prefix & name), Nothing)
                    End Function
            Return New MarriageApplicant With {
                .FirstName = ToStr(f("FirstName")), .MiddleName = ToStr(f("MiddleName")), .LastName = ToStr(f("LastName")),
                .NewLastName = ToStr(f("NewLastName")), .BirthDate = ToDate(f("BirthDate")), .BirthPlace = ToStr(f("BirthPlace")),
                .Address = ToStr(f("Address")), .City = ToStr(f("City")), .State = ToStr(f("State")), .Zip = ToStr(f("Zip")),
                .RaceId = ToInt(f("RaceID")), .PreviousMarriages = ToInt(f("PreviousMarriages")),
                .EndReasonId = ToInt(f("EndReasonID")), .EndDate = ToDate(f("EndDate")), .ProofId = ToInt(f("ProofID")),
                .ProofNumber = ToStr(f("ProofNumber"))}
        End Function

        ''' <summary>
        ''' Every field goes through the helpers, so a NULL becomes "", 0, False or Nothing and a
        ''' missing column gives the same defaults.
        ''' </summary>
        Private Shared Function FromRow(ByVal r As DataRow) As MarriageLicense
            Dim t = r.Table
            Dim f = Function(name As String) As Object
                        Return If(t.Columns.Contains(name), r(name), Nothing)
                    End Function
            Return New MarriageLicense With {
                .Id = ToInt(f("MarriageLicenseID")), .LicenseNumber = ToStr(f("LicenseNumber")),
                .Status = CType(ToInt(f("Status")), LicenseStatus), .ApplicationDate = ToDate(f("ApplicationDate")),
                .IssueDate = ToDate(f("IssueDate")), .ExpirationDate = ToDate(f("ExpirationDate")),
                .MarriageDate = ToDate(f("MarriageDate")), .CeremonyCity = ToStr(f("CeremonyCity")),
                .CeremonyCounty = ToStr(f("CeremonyCounty")), .OfficiantName = ToStr(f("OfficiantName")),
                .OfficiantTitle = ToStr(f("OfficiantTitle")), .Notes = ToStr(f("Notes")),
                .Applicant1 = ReadApplicant(r, "Applicant1"), .Applicant2 = ReadApplicant(r, "Applicant2"),
                .ReceiptId = ToInt(f("ReceiptID")), .DocId = ToInt(f("DocID")), .RecordedDocId = ToInt(f("RecordedDocID")),
                .Exported = ToInt(f("Exported")) <> 0, .ExportedDate = ToDate(f("ExportedDate")),
                .EnteredBy = ToInt(f("EnteredBy")), .EnteredDate = ToDate(f("EnteredDate")),
                .ModifiedBy = ToInt(f("ModifiedBy")), .ModifiedDate = ToDate(f("ModifiedDate"))}
        End Function

        ''' <summary>The prefix and the ml_next_license_number counter (which is advanced).</summary>
        Public Shared Function TakeNextLicenseNumber() As String
            ' Val of an empty or missing setting is 0, and Math.Max raises it to 1, so numbering
            ' starts at 1.
            Dim nextNumber = Math.Max(1, CInt(Val(GetSetting(Global.DocuPro.MarriageLicense.MarriageOptions.NextLicenseNumber))))
            Dim prefix = GetSetting(Global.DocuPro.MarriageLicense.MarriageOptions.LicensePrefix)
            ' A number already taken (entered by hand) is passed over.
            While ToInt(AdminDb.Scalar(Connection, Nothing, "SELECT COUNT(*) FROM MarriageLicenses WHERE LicenseNumber = ?", prefix & nextNumber)) > 0
                ' The loop stops at the first prefix and number pair no license uses. With prefix
                ' "ML", counter 7 and ML7 already taken, the result is ML8.
                nextNumber += 1
            End While
            ' The counter is saved one past the number handed out, so the next call starts after
            ' it.
            SetSetting(Global.DocuPro.MarriageLicense.MarriageOptions.NextLicenseNumber, (nextNumber + 1).ToString)
            Return prefix & nextNumber
        End Function

        ''' <summary>True when another license than licenseId has the number.</summary>
        Public Shared Function LicenseNumberExists(ByVal licenseNumber As String, ByVal licenseId As Integer) As Boolean
            ' The license's own id is excluded, so an existing license keeps its number without
            ' conflict; a new license uses id 0.
            Return ToInt(AdminDb.Scalar(Connection, Nothing, "SELECT COUNT(*) FROM MarriageLicenses WHERE LicenseNumber = ? AND MarriageLicenseID <> ?", licenseNumber, licenseId)) > 0
        End Function
#End Region

#Region " Lookups "
        Public Shared Function GetLookups(ByVal lookupType As TypeDefinition.ValidationType, Optional ByVal includeInactive As Boolean = False) As List(Of LookupValue)
            ' Unless includeInactive is True, inactive entries are left out; a NULL Inactive
            ' counts as active. The list is sorted by description.
            Dim dt = AdminDb.Table(Connection, Nothing, "SELECT * FROM MarriageLookups WHERE LookupType = ?" & If(includeInactive, "", " AND ISNULL(Inactive, 0) = 0") &
                           " ORDER BY Description", CInt(lookupType))
            Return dt.Rows.Cast(Of DataRow).Select(Function(r) New LookupValue With {
                .Id = ToInt(r("MarriageLookupID")), .LookupType = lookupType, .Code = ToStr(r("Code")),
                .Description = ToStr(r("Description")), .Inactive = ToInt(r("Inactive")) <> 0}).ToList
        End Function

        Public Shared Function SaveLookup(ByVal value As LookupValue) As Integer
            ' An Id of 0 or less means the entry is not in the table yet, so it is inserted and
            ' takes the id that AdminDb.Insert returns.
            If value.Id <= 0 Then
                value.Id = AdminDb.Insert(Connection, Nothing, "INSERT INTO MarriageLookups (LookupType, Code, Description, Inactive) VALUES (?, ?, ?, ?)",
                                  CInt(value.LookupType), value.Code, value.Description, If(value.Inactive, 1, 0))
            Else
                AdminDb.Execute(Connection, Nothing, "UPDATE MarriageLookups SET Code = ?, Description = ?, Inactive = ? WHERE MarriageLookupID = ?",
                     value.Code, value.Description, If(value.Inactive, 1, 0), value.Id)
            End If
            Return value.Id
        End Function

        ''' <summary>Deletes an entry no license uses; an entry in use is made inactive instead.
        ''' Returns True when it was deleted.</summary>
        Public Shared Function DeleteLookup(ByVal value As LookupValue) As Boolean
            ' Chooses the applicant column that refers to this lookup kind; any type other than
            ' Race or EndReason uses ProofID.
            Dim column = If(value.LookupType = TypeDefinition.ValidationType.Race, "RaceID",
                         If(value.LookupType = TypeDefinition.ValidationType.EndReason, "EndReasonID", "ProofID"))
            ' A license using the entry for either applicant counts. For a Race entry the columns
            ' are Applicant1RaceID and Applicant2RaceID.
            Dim used = ToInt(AdminDb.Scalar(Connection, Nothing, "SELECT COUNT(*) FROM MarriageLicenses WHERE Applicant1" & column & " = ? OR Applicant2" & column & " = ?", value.Id, value.Id)) > 0
            ' An entry in use is kept so that existing licenses still resolve its description; it
            ' is hidden from default lookups instead.
            If used Then
                value.Inactive = True
                SaveLookup(value)
                Return False
            End If
            AdminDb.Execute(Connection, Nothing, "DELETE FROM MarriageLookups WHERE MarriageLookupID = ?", value.Id)
            Return True
        End Function

        Public Shared Function GetLookupDescription(ByVal id As Integer) As String
            ' 0 or a negative id means no choice was made, so no query runs.
            If id <= 0 Then Return ""
            Return ToStr(AdminDb.Scalar(Connection, Nothing, "SELECT Description FROM MarriageLookups WHERE MarriageLookupID = ?", id))
        End Function
#End Region

#Region " Settings "
        Public Shared Function GetSetting(ByVal key As String) As String
            ' Only the global row is read, with no user and no workstation. A missing row comes
            ' back empty through ToStr.
            Return ToStr(AdminDb.Scalar(Connection, Nothing, "SELECT OptionValue FROM Options WHERE OptionKey = ? AND ISNULL(UserID, 0) = 0 AND ISNULL(Workstation, '') = ''", key))
        End Function

        Public Shared Sub SetSetting(ByVal key As String, ByVal value As String)
            ' The first statement updates the global row; when Execute returns 0, no such row
            ' exists and one is inserted with only the key and value.
            If AdminDb.Execute(Connection, Nothing, "UPDATE Options SET OptionValue = ? WHERE OptionKey = ? AND ISNULL(UserID, 0) = 0 AND ISNULL(Workstation, '') = ''", value, key) = 0 Then
                AdminDb.Execute(Connection, Nothing, "INSERT INTO Options (OptionKey, OptionValue) VALUES (?, ?)", key, value)
            End If
        End Sub
#End Region
    End Class

End Namespace

Namespace Global.MarriageLicenseModule.Model.BLL

    ''' <summary>The checks a license passes before it is saved: criticals stop the save,
    ''' warnings are shown and the save goes on.</summary>
    Public NotInheritable Class LicenseValidator
        Private Sub New()
        End Sub

        Public Shared Sub Validate(ByVal license As MarriageLicense, ByVal warnings As List(Of String), ByVal criticals As List(Of String))
            ' An empty or non-numeric MinimumAge setting gives 0, which turns off the age warning.
            Dim minimumAge = CInt(Val(MarriageLicenseModule.Data.MarriageDataFactory.GetSetting(Global.DocuPro.MarriageLicense.MarriageOptions.MinimumAge)))
            ' Ages are measured on the application date; without one, today is used so the
            ' applicant checks still run.
            Dim day = If(license.ApplicationDate, Today)
            If Not license.ApplicationDate.HasValue Then criticals.Add("The application date is required.")
            CheckApplicant(license.Applicant1, "First applicant", day, minimumAge, warnings, criticals)
            CheckApplicant(license.Applicant2, "Second applicant", day, minimumAge, warnings, criticals)
            ' Only a non-empty number is checked; an empty one is assigned later by SaveLicense
            ' through TakeNextLicenseNumber.
            If Not String.IsNullOrEmpty(license.LicenseNumber) AndAlso
               MarriageLicenseModule.Data.MarriageDataFactory.LicenseNumberExists(license.LicenseNumber, license.Id) Then
                criticals.Add("License number " & license.LicenseNumber & " is already used by another license.")
            End If
            ' Officiant and marriage date are checked only for Returned licenses; the date-order
            ' checks below apply at any status.
            If license.Status = LicenseStatus.Returned Then
                If Not license.MarriageDate.HasValue Then criticals.Add("A returned license needs the date of the marriage.")
                If String.IsNullOrEmpty(license.OfficiantName) Then warnings.Add("The officiant's name is empty.")
            End If
            ' Only the date parts are compared, so a marriage on the day of issue passes.
            If license.MarriageDate.HasValue AndAlso license.IssueDate.HasValue AndAlso license.MarriageDate.Value.Date < license.IssueDate.Value.Date Then
                criticals.Add("The marriage date is before the license was issued.")
            End If
            ' Being after expiry is only a warning, so the save can still go ahead.
            If license.MarriageDate.HasValue AndAlso license.ExpirationDate.HasValue AndAlso license.MarriageDate.Value.Date > license.ExpirationDate.Value.Date Then
                warnings.Add("The marriage date is after the license expired.")
            End If
        End Sub

        Private Shared Sub CheckApplicant(ByVal a As MarriageApplicant, ByVal label As String, ByVal day As Date, ByVal minimumAge As Integer, ByVal warnings As List(Of String), ByVal criticals As List(Of String))
            ' Names made up only of spaces count as empty.
            If String.IsNullOrWhiteSpace(a.FirstName) OrElse String.IsNullOrWhiteSpace(a.LastName) Then criticals.Add(label & ": first and last name are required.")
            ' The ElseIf chain runs the age check only when a birth date exists and is not in the
            ' future, so AgeOn never returns Nothing here.
            If Not a.BirthDate.HasValue Then
                criticals.Add(label & ": the date of birth is required.")
            ElseIf a.BirthDate.Value.Date > day.Date Then
                criticals.Add(label & ": the date of birth is in the future.")
            ElseIf minimumAge > 0 AndAlso a.AgeOn(day) < minimumAge Then
                warnings.Add(label & " is under " & minimumAge & " (" & a.AgeOn(day) & "): consent is required.")
            End If
            ' Any value of 0 or less counts as no lookup chosen, matching the id rule of
            ' GetLookupDescription.
            If a.ProofId <= 0 Then warnings.Add(label & ": no proof of age or identity is chosen.")
            ' The end reason is expected only when the applicant reports earlier marriages.
            If a.PreviousMarriages > 0 AndAlso a.EndReasonId <= 0 Then warnings.Add(label & ": how the last marriage ended is not given.")
        End Sub
    End Class

End Namespace
