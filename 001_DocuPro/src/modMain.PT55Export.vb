' Computes how many licensed days remain and writes the monthly PT55 transfer export, with a
' routine that seeds workflow and event-log tables. License checks look first for a per-user
' override file and otherwise decrypt a key stored in the database, which must carry a hash of the
' current server path and database name. ExportPT55 opens one connection, streams the month's
' documents through a reader, and builds each CSV row with helpers that run further commands on
' that same connection. Those helpers each return quoted fields that already end in a comma, so
' the caller just concatenates them.
Imports System.Data.OleDb
Imports DocuProUtilities
Imports System.Transactions
Imports System.Windows.Forms
Imports DevExpress.XtraGrid.Columns

Partial Module modMain

    ''' <summary>
    ''' Returns the days until the module's license expires, or zero when there is no key, the date
    ''' is past or unreadable, or the key's hash does not match this server and database.
    ''' </summary>
    Public Function LicenseDaysRemaining(ByVal ModuleCode As String) As Integer
        Dim con As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim sec As New DocuProSecUtil.Security
        Dim bLicenseFound As Boolean = False
        Dim days As Integer
        Dim key As String, licensedate As String, sqlstr As String, confirm As String
        Dim fullpath As String = ""
        Dim dbname As String = ""
        Dim license As String

        days = 0
        'check if there's a license override
        days = OverrideDaysRemaining()
        ' An override ends the check here, so a file dated 10 days ahead returns 10 even if
        ' LicenseKeys has no row for the module.
        If days > 0 Then Return days Else days = 0

        ' The key's hash is compared against these two values, so a key copied to another data
        ' source or database name yields zero.
        fullpath = SharedConnection.DataSource
        dbname = SharedConnection.Database

        con.ConnectionString = DBConStr
        con.Open()
        cmd.Connection = con

        'Modules
        ' 0 - Docupro Standard
        ' 1 - Docupro Land Records
        ' 2 - Docupro Vital Records
        ' 3 - Docupro Licensing module
        sqlstr = "SELECT [Key] FROM LicenseKeys WHERE [Module] = '" & SQLSafe(ModuleCode, False) & "'"
        cmd.CommandText = sqlstr
        ' Appending "" turns both a missing row (Nothing) and DBNull into an empty string, which
        ' the next test treats as no license.
        license = cmd.ExecuteScalar & ""

        cmd.Dispose()
        con.Close()
        con.Dispose()

        If license <> "" Then

            license = sec.Decrypt(license, "<license-passphrase>")

            ' The decrypted text holds the year at index 3–6, month at 7–8, day at 9–10 and a
            ' 24-character hash at 21–44; the date is rebuilt as "MM/DD/YYYY".
            If license.Length >= 50 Then   'changed for 3.8
                licensedate = license.Substring(7, 2) & "/" & license.Substring(9, 2) & "/" & license.Substring(3, 4)
                key = license.Substring(21, 24)
            End If

            If IsDate(licensedate) = True Then
                ' DateDiff counts day boundaries from today, so an expiry tomorrow gives 1 and one
                ' already passed is clamped to 0.
                days = DateDiff(DateInterval.Day, Today, DateValue(licensedate))
                If days < 0 Then days = 0
            End If

            ' The expected hash is built from "datasource-databasename"; a valid date with a
            ' different hash still ends as zero below.
            confirm = sec.GetHash(fullpath & "-" & dbname)
            If key = confirm Then
                bLicenseFound = True
            End If

        End If

        If bLicenseFound = False Then days = 0
        Return days

    End Function

    ''' <summary>
    ''' Reads CSAKey.dpl from the user's Personal folder, decrypts the whole file and, if the result
    ''' is a date, returns the days until it; no file, empty content or a non-date give 0.
    ''' </summary>
    Public Function OverrideDaysRemaining() As Integer
        Dim sec As New DocuProSecUtil.Security
        Dim days As Integer = 0
        Dim strlicensepath As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\CSAKey.dpl"
        Dim license As String
        Dim sr As System.IO.StreamReader
        Dim licensedate As Date

        If System.IO.File.Exists(strlicensepath) = True Then
            sr = New System.IO.StreamReader(strlicensepath)
            license = sr.ReadToEnd
            sr.Close()
            sr.Dispose()

            If license.Length > 0 Then
                license = sec.Decrypt(license, "<license-passphrase>")
                If IsDate(license) = True Then
                    licensedate = DateValue(license)
                    days = DateDiff(DateInterval.Day, Today, licensedate)
                End If

            End If
        End If

        If days < 0 Then days = 0
        Return days
    End Function

    ''' <summary>
    ''' Builds a fixed, ordered name list; Collection.Add without a key keeps the repeated entries
    ''' as separate items.
    ''' </summary>
    Public Function GetWFFields() As Collection
        Dim WFFields As New Collection
        Dim i As Integer = 0
        Dim ex As Int64
        Dim ba As New BitArray(128)
        WFFields.Add("DocNumber")
        WFFields.Add("RecordDate")
        WFFields.Add("Instrument")
        WFFields.Add("Instrument")
        WFFields.Add("Instrument")
        WFFields.Add("Instrument")
        WFFields.Add("Instrument")
        WFFields.Add("Instrument")
        WFFields.Add("Instrument")
        WFFields.Add("Instrument")
        WFFields.Add("Instrument")



        ' For entry i this sets bit i in the bit array and ORs 2^i into ex, so after 11 entries ex
        ' is 2^11 − 1 = 2047; only the debug line reads them.
        For Each f As String In WFFields
            ba.Set(i, True)
            ex = ex Or CLng(2 ^ i)
            Debug.WriteLine("val: " & ba.ToString)
            i += 1
        Next

        Return WFFields

    End Function

    ''' <summary>
    ''' Seeds workflow data in a fixed order: each later EventLog step selects the rows written by
    ''' the step before it, so reordering the statements changes what gets created.
    ''' </summary>
    Public Sub GetWFData()
        Dim con As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim sqlstr As String

        con.ConnectionString = DBConStr
        con.Open()
        cmd.Connection = con

        ' A cross join with no filter, so 3 users and 5 tasks give 15 rows.
        sqlstr = "INSERT INTO UserWorkflowTasks (UserID, TaskID) SELECT Users.UserID, WorkflowTasks.TaskID FROM Users, WorkflowTasks"
        cmd.CommandText = sqlstr
        cmd.ExecuteNonQuery()

        sqlstr = "INSERT INTO WorkflowSchemas ([SchemaName]) VALUES ('Recorded'); INSERT INTO WorkflowSchemas ([SchemaName]) VALUES ('Filed'); "
        cmd.CommandText = sqlstr
        cmd.ExecuteNonQuery()

        ' Pairs every schema with every task, reusing TaskID as TaskOrder and giving each a
        ' 24-hour due time.
        sqlstr = "INSERT INTO WorkflowSchemaTasks ([SchemaID], [TaskID], [TaskOrder], [DueInHours]) SELECT SchemaID, TaskID, TaskID, 24 FROM WorkflowSchemas, WorkflowTasks"
        cmd.CommandText = sqlstr
        cmd.ExecuteNonQuery()
        sqlstr = "UPDATE Instruments SET WorkflowSchemaID = 1" 'assumes recorded and filed
        cmd.CommandText = sqlstr
        cmd.ExecuteNonQuery()

        sqlstr = "INSERT INTO EventLog ([Title], [UserID], [EventDateTime], [ItemType], [ItemID], [WorkflowTaskID], [DueDateTime]) SELECT TOP 125 'Created', 1, '" & Now.AddDays(-1).ToString() & "', 2, DocID, 1, '" & Now.AddDays(-1).ToString() & "' FROM Documents ORDER BY RecordDateTime DESC"
        ' Logs a 'Created' entry for task 1, dated yesterday, for each document recorded within
        ' one fixed day window.
        sqlstr = "INSERT INTO EventLog ([Title], [UserID], [EventDateTime], [ItemType], [ItemID], [WorkflowTaskID], [DueDateTime]) SELECT 'Created', 1, '" & Now.AddDays(-1).ToString() & "', 2, DocID, 1, '" & Now.AddDays(-1).ToString() & "' FROM Documents WHERE Documents.RecordDateTime BETWEEN '11/14/2007 12:00:00 AM' AND '11/15/2007 12:00:00 AM' "
        cmd.CommandText = sqlstr
        cmd.ExecuteNonQuery()

        ' Up to 125 task-1 items move to task 2; the following steps take 100, 75 and 50,
        ' narrowing at each stage.
        sqlstr = "INSERT INTO EventLog ([Title], [UserID], [EventDateTime], [ItemType], [ItemID], [WorkflowTaskID], [DueDateTime]) SELECT TOP 125 'Scanned', 1, '" & Now.AddDays(-1).ToString() & "', 2, ItemID, 2, '" & Now.AddDays(0).ToString() & "' FROM EventLog WHERE WorkFlowTaskID = 1"
        cmd.CommandText = sqlstr
        cmd.ExecuteNonQuery()

        ' Highest EntryID means the 25 most recently inserted task-2 entries lose their event
        ' time.
        sqlstr = "UPDATE EventLog SET EventDateTime = NULL WHERE EntryID IN (SELECT TOP 25 EntryID FROM EventLog WHERE WorkflowTaskID = 2 ORDER BY EntryID DESC)"
        cmd.CommandText = sqlstr
        cmd.ExecuteNonQuery()

        ' The source filter is only on task ID, so the 25 entries blanked above can still be
        ' carried on to task 3.
        sqlstr = "INSERT INTO EventLog ([Title], [UserID], [EventDateTime], [ItemType], [ItemID], [WorkflowTaskID], [DueDateTime]) SELECT TOP 100 'Indexed', 1, '" & Now.AddDays(0).ToString() & "', 2, ItemID, 3, '" & Now.AddDays(1).ToString() & "' FROM EventLog WHERE WorkFlowTaskID = 2"
        cmd.CommandText = sqlstr
        cmd.ExecuteNonQuery()

        sqlstr = "UPDATE EventLog SET EventDateTime = NULL WHERE EntryID IN (SELECT TOP 25 EntryID FROM EventLog WHERE WorkflowTaskID = 3 ORDER BY EntryID DESC)"
        cmd.CommandText = sqlstr
        cmd.ExecuteNonQuery()

        sqlstr = "INSERT INTO EventLog ([Title], [UserID], [EventDateTime], [ItemType], [ItemID], [WorkflowTaskID], [DueDateTime]) SELECT TOP 75 'Validated', 1, '" & Now.AddDays(1).ToString() & "', 2, ItemID, 4, '" & Now.AddDays(2).ToString() & "' FROM EventLog WHERE WorkFlowTaskID = 3"
        cmd.CommandText = sqlstr
        cmd.ExecuteNonQuery()
        sqlstr = "UPDATE EventLog SET EventDateTime = NULL WHERE EntryID IN (SELECT TOP 25 EntryID FROM EventLog WHERE WorkflowTaskID = 4 ORDER BY EntryID DESC)"
        cmd.CommandText = sqlstr
        cmd.ExecuteNonQuery()

        sqlstr = "INSERT INTO EventLog ([Title], [UserID], [EventDateTime], [ItemType], [ItemID], [WorkflowTaskID], [DueDateTime]) SELECT TOP 50 'Returned', 1, '" & Now.AddDays(1).ToString() & "', 2, ItemID, 5, '" & Now.AddDays(3).ToString() & "' FROM EventLog WHERE WorkFlowTaskID = 4"
        cmd.CommandText = sqlstr
        cmd.ExecuteNonQuery()

        sqlstr = "UPDATE EventLog SET EventDateTime = NULL WHERE EntryID IN (SELECT TOP 25 EntryID FROM EventLog WHERE WorkflowTaskID = 5 ORDER BY EntryID DESC)"
        cmd.CommandText = sqlstr
        cmd.ExecuteNonQuery()

        cmd.Dispose()

        con.Close()
        con.Dispose()

    End Sub

    ''' <summary>
    ''' Writes one CSV per month to resourcepath\PT55, replacing any file of the same name, with one
    ''' row per document recorded in that month.
    ''' </summary>
    Public Sub ExportPT55(ByVal Month As Integer, ByVal Year As Integer)

        Dim con As New OleDbConnection
        Dim cmd As New OleDbCommand

        Dim dr As OleDbDataReader
        Dim enc As New System.Text.ASCIIEncoding
        Dim resourcepath As String = GetOption(DocuProResourcePath)
        Dim countyname As String = GetOption("county_name")
        Dim sqlstr As String
        Dim RecordDate As Date
        Dim RecordDateDocDate As Date
        Dim NextMonth As Date
        Dim CurrMonth As Date
        Dim str As String
        Dim filename As String
        Dim sw As System.IO.StreamWriter
        Dim pt55line As String

        ' Built directly from the parts, so it is the first of the month whatever the culture.
        CurrMonth = New Date(Year, Month, 1)

        ' The query uses the half-open range from CurrMonth to NextMonth; Month 12 rolls over to
        ' January 1 of Year + 1.
        NextMonth = CurrMonth.AddMonths(1)

        ' The month name comes from the current culture's "MMMM" format.
        filename = countyname & " PT55 Export " & CurrMonth.ToString("MMMM yyyy") & ".csv"

        If System.IO.Directory.Exists(resourcepath & "\" & "PT55") = False Then System.IO.Directory.CreateDirectory(resourcepath & "\" & "PT55")

        ' ASCIIEncoding writes "?" for any character outside ASCII.
        sw = New System.IO.StreamWriter(resourcepath & "\" & "PT55" & "\" & filename, False, enc)

        ' The 33 header columns must stay in the same order as the fields appended per row below.
        pt55line = "Sequence Number, Year, Mo/Yr, Week, Parcel Number, County, Book, Page, " & _
                   "Seller First Name, Seller Last Name, Sellers - Other, Seller Address 1, Seller Address 2, Seller City, Seller State, Seller Zip, " & _
                   "Purchaser First Name, Purchaser Last Name, Purchasers - Other, Purchaser Address 1, Purchaser Address 2, Purchaser City, Purchaser State, Purchaser Zip, " & _
                   "Legal Description, Date of Filing, Instrument Date, Type of Deed, Other, " & _
                   "Transfer Fee, Exemption Number, Stated Consideration, Document_Number"

        sw.WriteLine(pt55line)

        con.ConnectionString = DBConStr
        con.Open()

        cmd.Connection = con
        ' Inner joins drop documents without a PT55 row or a primary instrument, and a document
        ' with several primary instrument rows appears once for each.
        sqlstr = "SELECT Documents.DocumentDate, Documents.RecordDateTime, Documents.DocID, Documents.Consideration, Documents.DocNumber, PT55.*, Instruments.Name, Instruments.Code, DocInstruments.Book, DocInstruments.Page " & _
                 "FROM Documents INNER JOIN PT55 ON Documents.DocID = PT55.DocID " & _
                 "INNER JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID AND IsPrimary = 1 " & _
                 "INNER JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID " & _
                 "WHERE Documents.RecordDateTime >= ? AND Documents.RecordDateTime < ? " & _
                 "ORDER BY RecordDateTime"

        cmd.CommandText = sqlstr
        ' OleDb binds parameters by position, so these must be added in the same order as the two
        ' "?" markers.
        cmd.Parameters.AddWithValue("@CurrMonth", CurrMonth)
        cmd.Parameters.AddWithValue("@NextMonth", NextMonth)

        dr = cmd.ExecuteReader()

        ' The helpers below run their own readers on con while dr is still open, so the connection
        ' must allow that.
        While dr.Read

            ' The date filter excludes NULL RecordDateTime, so this parse always gets a value.
            RecordDate = DateTime.Parse(dr("RecordDateTime") & "")

            ' A missing or unparseable DocumentDate leaves the Instrument Date column empty.
            If IsDate(dr("DocumentDate") & "") = True Then
                RecordDateDocDate = DateTime.Parse(dr("DocumentDate") & "")
                str = RecordDateDocDate.ToShortDateString
            Else
                str = ""
            End If


            pt55line = dr("SeqNumber") & ","
            pt55line = pt55line & RecordDate.Year & ","
            ' Month name in quotes, then an empty Week column.
            pt55line = pt55line & """" & RecordDate.ToString("MMMM") & ""","
            pt55line = pt55line & ","
            pt55line = pt55line & dr("ParcelNo") & ","
            pt55line = pt55line & """" & countyname & ""","
            pt55line = pt55line & """" & dr("Book") & ""","
            pt55line = pt55line & """" & dr("Page") & ""","

            ' Each call contributes eight quoted fields ending in a comma; party type 1 fills the
            ' seller columns and 2 the purchaser columns.
            pt55line = pt55line & GetPT55PartyEntries(con, dr("DocID"), 1) 'Sellers
            pt55line = pt55line & GetPT55PartyEntries(con, dr("DocID"), 2) 'Buyers

            pt55line = pt55line & GetPT55Legals(con, dr("DocID"))

            pt55line = pt55line & RecordDate.ToShortDateString & ","
            pt55line = pt55line & str & ","
            pt55line = pt55line & """" & dr("Code") & ""","
            pt55line = pt55line & """" & dr("Name") & ""","

            ' The fee helper's result is appended unquoted and followed by the column separator.
            pt55line = pt55line & GetPT55TransFee(con, dr("DocID")) & ","

            pt55line = pt55line & """" & dr("ExemptionNo") & ""","
            pt55line = pt55line & """" & dr("Consideration") & ""","


            ' The final column has no trailing comma.
            pt55line = pt55line & """" & dr("DocNumber") & """"

            sw.WriteLine(pt55line)

        End While

        ' The file is closed before the reader and connection.
        sw.Flush()
        sw.Close()



        dr.Close()
        cmd.Dispose()

        con.Close()
        con.Dispose()

    End Sub

    ''' <summary>
    ''' Returns eight quoted CSV fields; the first party by SortOrder supplies name and address, and
    ''' each later party adds its trimmed "First Last" to the others field.
    ''' </summary>
    Private Function GetPT55PartyEntries(ByVal con As OleDbConnection, ByVal DocID As Integer, ByVal PartyType As Integer) As String
        Dim cmd As New OleDbCommand
        Dim dr As OleDbDataReader
        Dim str As String
        Dim Count As Integer = 1
        Dim add1 As String
        Dim add2 As String
        Dim city As String
        Dim state As String
        Dim zip As String
        Dim otherstr As String
        Dim naField As String
        Dim fname As String
        Dim lname As String

        cmd.Connection = con
        str = "SELECT PartyAddresses.*, PT55PartyNames.FirstName, PT55PartyNames.LastName FROM Parties LEFT JOIN PartyAddresses ON Parties.PartyID = PartyAddresses.PartyID LEFT JOIN PT55PartyNames ON Parties.PartyID = PT55PartyNames.PartyID WHERE Parties.DocID = " & DocID & " AND Parties.PartyType = " & PartyType & " ORDER BY SortOrder"
        cmd.CommandText = str
        dr = cmd.ExecuteReader
        While dr.Read

            ' With parties A, "B C" and "D E", the first fields come from A and the others field
            ' becomes "B C;D E".
            If Count = 1 Then

                fname = dr("FirstName") & ""
                lname = dr("LastName") & ""
                add1 = dr("Address1") & ""
                add2 = dr("Address2") & ""
                city = dr("City") & ""
                state = dr("State") & ""
                zip = dr("Zip") & ""

            Else

                If otherstr <> "" Then
                    otherstr = otherstr & ";"
                End If

                naField = dr("FirstName") & " " & dr("LastName")
                otherstr = otherstr & naField.Trim

            End If

            Count = Count + 1
        End While

        dr.Close()
        cmd.Dispose()

        ' If no rows came back the variables are Nothing and & "" makes them empty; embedded
        ' quotes are doubled, so Bob "Jr" becomes "Bob ""Jr""".
        str = """" & (fname & "").Replace("""", """""") & ""","
        str = str & """" & (lname & "").Replace("""", """""") & ""","
        str = str & """" & (otherstr & "").Replace("""", """""") & ""","
        str = str & """" & (add1 & "").Replace("""", """""") & ""","
        str = str & """" & (add2 & "").Replace("""", """""") & ""","
        str = str & """" & (city & "").Replace("""", """""") & ""","
        str = str & """" & (state & "").Replace("""", """""") & ""","
        str = str & """" & (zip & "").Replace("""", """""") & ""","

        Return str
    End Function

    ''' <summary>
    ''' Renders each legal row of the document through the PT55LegalFormat template and joins the
    ''' rows with ";" into one quoted CSV field.
    ''' </summary>
    Private Function GetPT55Legals(ByVal con As OleDbConnection, ByVal DocID As Integer) As String
        Dim cmd As New OleDbCommand
        Dim dr As OleDbDataReader
        Dim str As String
        Dim str2 As String
        Dim Block As String
        Dim City As String
        Dim Custom1 As String
        Dim Custom2 As String
        Dim Custom3 As String
        Dim Lot As String
        Dim Notes As String
        Dim Sec As String
        Dim Sub2 As String
        Dim Twp As String
        Dim Legal As String
        Dim Rge As String

        ' These options are read on every call, so once per exported document.
        Dim PT55LegalFormat As String = GetOption("PT55LegalFormat")
        Dim d As String
        Dim PT55lblLot As String = GetOption("PT55_lbl_lot")
        Dim PT55LblBlock As String = GetOption("PT55_lbl_block")
        Dim PT55LblCity As String = GetOption("PT55_lbl_city")
        Dim PT55LblSub As String = GetOption("PT55_lbl_sub")
        Dim PT55LblTwp As String = GetOption("PT55_lbl_twp")
        Dim PT55LblRge As String = GetOption("PT55_lbl_rge")
        Dim PT55LblSec As String = GetOption("PT55_lbl_sec")
        Dim PT55LblLegal As String = GetOption("PT55_lbl_legal")
        Dim PT55LblNotes As String = GetOption("PT55_lbl_notes")
        Dim PT55Custom1Label As String = GetOption("PT55_custom1_label")
        Dim PT55Custom2Label As String = GetOption("PT55_custom2_label")
        Dim PT55Custom3Label As String = GetOption("PT55_custom3_label")

        cmd.Connection = con
        str = "SELECT Legals.*, Cities.CityName, Subdivisions.SubdivisionName FROM Legals LEFT JOIN Cities ON Legals.CityID = Cities.CityID LEFT JOIN Subdivisions ON Legals.SubdivisionID = Subdivisions.SubdivisionID WHERE DocID = " & DocID
        cmd.CommandText = str
        dr = cmd.ExecuteReader

        While dr.Read

            Lot = dr("Lot") & ""
            Block = dr("Block") & ""
            City = dr("CityName") & ""
            Sub2 = dr("SubdivisionName") & ""
            Twp = dr("Twp") & ""
            Rge = dr("Rge") & ""
            Sec = dr("Sec") & ""
            Legal = dr("Legal") & ""
            Notes = dr("Notes") & ""
            Custom1 = dr("Custom1") & ""
            Custom2 = dr("Custom2") & ""
            Custom3 = dr("Custom3") & ""

            ' Only Notes is flattened, keeping that text from breaking the CSV row across lines.
            Notes = Notes.Replace(Environment.NewLine, " ")

            d = PT55LegalFormat

            ' With template "[lot] [sub]", Lot "5", SubdivisionName "Oak" and labels "L" and "S:",
            ' the result is "L5 S:Oak"; an empty value drops both label and value.
            d = d.Replace("[lot]", IIf(Lot <> "", PT55lblLot & Lot, ""))
            d = d.Replace("[block]", IIf(Block <> "", PT55LblBlock & Block, ""))
            d = d.Replace("[city]", IIf(City <> "", PT55LblCity & City, ""))
            d = d.Replace("[sub]", IIf(Sub2 <> "", PT55LblSub & Sub2, ""))
            d = d.Replace("[twp]", IIf(Twp <> "", PT55LblTwp & Twp, ""))
            d = d.Replace("[rge]", IIf(Rge <> "", PT55LblRge & Rge, ""))
            d = d.Replace("[sec]", IIf(Sec <> "", PT55LblSec & Sec, ""))
            d = d.Replace("[legal]", IIf(Legal <> "", PT55LblLegal & Legal, ""))
            d = d.Replace("[notes]", IIf(Notes <> "", PT55LblNotes & Notes, ""))
            d = d.Replace("[custom1]", IIf(Custom1 <> "", PT55Custom1Label & Custom1, ""))
            d = d.Replace("[custom2]", IIf(Custom2 <> "", PT55Custom2Label & Custom2, ""))
            d = d.Replace("[custom3]", IIf(Custom3 <> "", PT55Custom3Label & Custom3, ""))

            ' The separator goes only between rows, so one legal gives no ";".
            If str2 <> "" Then
                str2 = str2 & ";"
            End If

            str2 = str2 & d

        End While

        dr.Close()
        cmd.Dispose()

        ' With no legal rows this yields an empty quoted field plus its comma, keeping the column
        ' count intact.
        str2 = """" & (str2 & "").Replace("""", """""") & ""","

        Return str2
    End Function

End Module
