' DocuPro.Export.Importer: reads back a folder that the Exporter wrote (Import and Restore Deleted
' Documents): each "<DocNumber>.xml" becomes a document of this database with its index rows and
' its page images, which are copied under the resource path's Images folder as the document window
' stores them (<Dept>\<yyyy>\<MMM>\<dd>\<DocNumber>-0001.tif). Departments, instruments, cities,
' subdivisions, extended fields and classes are matched by name (an unknown department is the
' user's own; an unknown instrument, city or field is left out). A document whose number already
' stands in the department is skipped, or replaced when Overwrite is set. The Imported, Skipped and
' Overwritten tables list the documents for the import summary (rptImport).
Imports System.Data.OleDb
Imports System.IO

Namespace Export

    ''' <summary>
    ''' Counters, summary tables and NewDocIDs accumulate over every import one instance makes;
    ''' nothing here resets them.
    ''' </summary>
    Public Class Importer

        Public Property Overwrite As Boolean
        ''' <summary>
        ''' ImagesImported rises after each page is copied and its Images row inserted; neither
        ''' count is undone when the file's transaction later rolls back.
        ''' </summary>
        Public Property ImagesImported As Integer
        ''' <summary>
        ''' Rises before the copy when the target file already exists, including a page of a
        ''' replaced document stored under the same name.
        ''' </summary>
        Public Property ImagesOverwritten As Integer
        ''' <summary>
        ''' Each summary table has the NewList columns; a row holds the file's number, primary
        ''' instrument, record date, book and page, and Comment says why it was skipped or replaced.
        ''' </summary>
        Public ReadOnly Property Imported As DataTable = NewList()
        Public ReadOnly Property Skipped As DataTable = NewList()
        Public ReadOnly Property Overwritten As DataTable = NewList()
        ''' <summary>The DocIDs of the documents made by the last imports.</summary>
        Public ReadOnly Property NewDocIDs As New List(Of Integer)

        ''' <summary>
        ''' Every column is a string, so values appear as read from the file.
        ''' </summary>
        Private Shared Function NewList() As DataTable
            Dim dt As New DataTable("Docs")
            For Each c In {"DocNumber", "Instrument", "Comment", "RecordDateTime", "Book", "Page"}
                dt.Columns.Add(c, GetType(String))
            Next
            Return dt
        End Function

        ''' <summary>The export files of a folder, in name order.</summary>
        Public Shared Function DocumentFiles(ByVal folder As String) As List(Of String)
            ' A missing folder yields an empty list, so ImportFolder imports nothing and returns
            ' 0.
            If Not Directory.Exists(folder) Then Return New List(Of String)
            ' Only the top folder is searched; ordinal ignore-case ordering puts "a.xml" before
            ' "B.xml" regardless of enumeration order.
            Return Directory.GetFiles(folder, "*.xml").OrderBy(Function(f) f, StringComparer.OrdinalIgnoreCase).ToList
        End Function

        ''' <summary>Imports every document file of the folder; returns how many were imported.</summary>
        Public Function ImportFolder(ByVal folder As String, Optional ByVal progress As Action(Of Integer) = Nothing) As Integer
            ' n counts every file tried and feeds progress; count only files that produced a new
            ' DocID.
            Dim n As Integer = 0, count As Integer = 0
            For Each f In DocumentFiles(folder)
                ' ImportFile returns 0 for skipped or failed documents; a file ReadXml cannot
                ' parse throws before its Try and ends the whole loop.
                If ImportFile(f) > 0 Then count += 1
                n += 1
                If progress IsNot Nothing Then progress(n)
            Next
            Return count
        End Function

        ''' <summary>Imports one document file in one transaction; returns its new DocID, 0 when skipped.</summary>
        Public Function ImportFile(ByVal xmlFile As String) As Integer
            Dim ds As New DataSet
            ' ReadSchema uses the schema the Exporter wrote, so column types come back as
            ' exported.
            ds.ReadXml(xmlFile, XmlReadMode.ReadSchema)
            ' A file without a Documents row returns 0 and is not listed in Skipped.
            If Not ds.Tables.Contains("Documents") OrElse ds.Tables("Documents").Rows.Count = 0 Then Return 0
            Dim folder = Path.GetDirectoryName(xmlFile)
            Dim doc = ds.Tables("Documents").Rows(0)
            Dim docNumber As String = doc("DocNumber") & ""
            ' Rows with IsPrimary true sort first. With none flagged, the first row in file order
            ' is taken, because OrderByDescending is stable. Flags False, True pick the second
            ' row. With no DocInstruments table or no rows, primary is Nothing.
            Dim primary = If(ds.Tables.Contains("DocInstruments"), ds.Tables("DocInstruments").Rows.Cast(Of DataRow).OrderByDescending(Function(r) Flag(r("IsPrimary"))).FirstOrDefault, Nothing)
            ' The order matches NewList's columns; index 2, Comment, is filled in once the outcome
            ' is known.
            Dim listRow As Object() = {docNumber, If(primary Is Nothing, "", primary("InstrumentName") & ""), "", doc("RecordDateTime") & "",
                                       If(primary Is Nothing, "", primary("Book") & ""), If(primary Is Nothing, "", primary("Page") & "")}
            Dim newID As Integer
            Dim replaced As Boolean
            Using con As New OleDbConnection(DBConStr)
                con.Open()
                ' Every statement below runs on tr, so a document's rows are committed together or
                ' not at all.
                Dim tr = con.BeginTransaction
                Try
                    ' The department is matched by name. A missing or unknown name makes Val of an
                    ' empty string 0, which falls back to the current user's department.
                    Dim deptID As Integer = CInt(Val(AdminDb.Scalar(con, tr, "SELECT DeptID FROM Departments WHERE DeptName = ?", Col(doc, "DeptName")) & ""))
                    If deptID = 0 Then deptID = CurrentUser.CurrentDeptID
                    ' Duplicates are detected by number within the department only; the same
                    ' number in another department imports as a new document.
                    Dim existing As Integer = CInt(Val(AdminDb.Scalar(con, tr, "SELECT DocID FROM Documents WHERE DocNumber = ? AND DepartmentID = ?", docNumber, deptID) & ""))
                    If existing > 0 Then
                        If Not Overwrite Then
                            listRow(2) = "Already in the database"
                            Skipped.Rows.Add(listRow)
                            tr.Rollback()
                            Return 0
                        End If
                        ' Old rows are deleted inside this transaction, so a later failure
                        ' restores them; the replacement gets a new DocID.
                        RemoveDocument(existing, con, tr)
                        replaced = True
                    End If

                    ' Creates the row with only its key fields, ReceiptID and CustomerID 0 and the
                    ' current user as creator; newID is what AdminDb.Insert returns, and
                    ' CopyColumns then fills the remaining columns with an UPDATE.
                    newID = AdminDb.Insert(con, tr, "INSERT INTO Documents (DocNumber, DepartmentID, ReceiptID, CustomerID, CreatorID) VALUES (?, ?, 0, 0, ?)", docNumber, deptID, CurrentUser.UserID)
                    ' The skip list keeps the file from overwriting the new key, number,
                    ' department and the values the insert just set.
                    CopyColumns(con, tr, "Documents", "DocID", newID, doc, {"DocID", "DocNumber", "DepartmentID", "ReceiptID", "CustomerID", "CreatorID", "LastModID", "DeptName"})

                    For Each r In Rows(ds, "DocInstruments")
                        ' Matches by code first, ignoring empty codes, then by name; when both
                        ' fail, instID is 0 and the row is still inserted with that value.
                        Dim instID = LookupID(con, tr, "SELECT InstrumentID FROM Instruments WHERE Code = ? AND ISNULL(Code, '') <> ''", Col(r, "InstrumentCode"))
                        If instID = 0 Then instID = LookupID(con, tr, "SELECT InstrumentID FROM Instruments WHERE Name = ?", Col(r, "InstrumentName"))
                        AdminDb.Execute(con, tr, "INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary, Book, Page, VolCert) VALUES (?, ?, ?, ?, ?, ?)",
                                        newID, instID, Flag(r("IsPrimary")), Col(r, "Book"), Col(r, "Page"), Col(r, "VolCert"))
                    Next
                    For Each r In Rows(ds, "Legals")
                        Dim cityID = LookupID(con, tr, "SELECT CityID FROM Cities WHERE CityName = ?", Col(r, "CityName"))
                        Dim subID = LookupID(con, tr, "SELECT SubdivisionID FROM Subdivisions WHERE SubdivisionName = ?", Col(r, "SubdivisionName"))
                        ' City and subdivision IDs are replaced by this database's IDs, 0 when the
                        ' name is unknown; the exported name columns are not written.
                        InsertCopy(con, tr, "Legals", "LegalID", newID, r, New Dictionary(Of String, Object) From {{"CityID", cityID}, {"SubdivisionID", subID}}, {"CityName", "SubdivisionName"})
                    Next
                    For Each r In Rows(ds, "CustomFieldValues")
                        Dim fieldID = LookupID(con, tr, "SELECT FieldID FROM CustomFields WHERE FieldName = ?", Col(r, "FieldName"))
                        ' A field name this database lacks drops the value.
                        If fieldID > 0 Then AdminDb.Execute(con, tr, "INSERT INTO CustomFieldValues (FieldID, DocID, FieldValue) VALUES (?, ?, ?)", fieldID, newID, Col(r, "FieldValue"))
                    Next
                    For Each r In Rows(ds, "DocClasses")
                        Dim classID = LookupID(con, tr, "SELECT ClassID FROM Classes WHERE ClassName = ?", Col(r, "ClassName"))
                        ' An unknown class name drops the row.
                        If classID > 0 Then AdminDb.Execute(con, tr, "INSERT INTO DocClasses (DocID, ClassID) VALUES (?, ?)", newID, classID)
                    Next
                    For Each t In {"Parties", "RelatedDocs", "AssessorNumbers", "Collateral"}
                        ' The key column of each table is left out, so the database assigns the
                        ' copy a new key: "Collateral" maps to "CollateralID", "RelatedDocs" to
                        ' "PrimaryID".
                        Dim key = If(t = "Parties", "PartyID", If(t = "RelatedDocs", "PrimaryID", If(t = "AssessorNumbers", "AssessorID", "CollateralID")))
                        For Each r In Rows(ds, t)
                            InsertCopy(con, tr, t, key, newID, r, Nothing, {})
                        Next
                    Next
                    ' Runs after the index rows; image files copied here stay on disk if the
                    ' transaction is later rolled back.
                    ImportImages(con, tr, ds, folder, newID, docNumber, deptID, doc)

                    ' Logged with con and tr before Commit.
                    LogEvent("Document Imported", "Document " & docNumber & " was imported from " & xmlFile & ".", EventItemType.Document, newID, con, tr)
                    tr.Commit()
                Catch ex As Exception
                    tr.Rollback()
                    listRow(2) = "Not imported: " & ex.Message
                    Skipped.Rows.Add(listRow)
                    Return 0
                End Try
            End Using
            ' NewDocIDs and the summary tables change only after a commit.
            NewDocIDs.Add(newID)
            If replaced Then
                listRow(2) = "Replaced the document in the database"
                Overwritten.Rows.Add(listRow)
            Else
                Imported.Rows.Add(listRow)
            End If
            Return newID
        End Function

        ''' <summary>Copies the pages into the image store and adds their Images rows.</summary>
        Private Sub ImportImages(ByVal con As OleDbConnection, ByVal tr As OleDbTransaction, ByVal ds As DataSet, ByVal folder As String, ByVal docID As Integer, ByVal docNumber As String, ByVal deptID As Integer, ByVal doc As DataRow)
            If Not ds.Tables.Contains("Images") OrElse Not ds.Tables("Images").Columns.Contains("ExportFile") Then Return
            ' A missing or unparseable RecordDateTime files the pages under the current date.
            Dim recordDate As Date = Now
            If IsDate(doc("RecordDateTime") & "") Then recordDate = CDate(doc("RecordDateTime"))
            ' Yields "<Dept>\<year>\<abbreviated month>\<two-digit day>"; day 5 becomes "05".
            Dim relPath As String = ImageRelativePath(con, tr, deptID, recordDate)
            Dim target As String = Path.Combine(Exporter.ImagesFolder(), relPath.Replace("\", Path.DirectorySeparatorChar))
            Directory.CreateDirectory(target)
            For Each r In ds.Tables("Images").Rows.Cast(Of DataRow)
                Dim source = Path.Combine(folder, r("ExportFile") & "")
                ' Pages with no ExportFile, which the Exporter leaves empty when the source image
                ' was missing, or whose file is absent, are skipped.
                If (r("ExportFile") & "") = "" OrElse Not File.Exists(source) Then Continue For
                Dim page As Integer = CInt(Val(r("PageNumber") & ""))
                ' Names come from the document number, not the export file name. Two rows with the
                ' same PageNumber map to one file, so the second overwrites the first and counts
                ' in ImagesOverwritten.
                Dim fileName = Exporter.SafeFileName(docNumber) & "-" & page.ToString.PadLeft(4, "0"c) & ".tif"
                If File.Exists(Path.Combine(target, fileName)) Then ImagesOverwritten += 1
                File.Copy(source, Path.Combine(target, fileName), True)
                AdminDb.Execute(con, tr, "INSERT INTO Images (DocID, RelativePath, Filename, PageNumber, ImageTypeID, LastModified, XMPData) VALUES (?, ?, ?, ?, ?, ?, ?)",
                                docID, relPath, fileName, page, CInt(Val(r("ImageTypeID") & "")), Now, Col(r, "XMPData"))
                ImagesImported += 1
            Next
        End Sub

        ''' <summary>The image folder of a department and record date, relative to Images (as SaveImages makes it).</summary>
        Public Shared Function ImageRelativePath(ByVal con As OleDbConnection, ByVal tr As OleDbTransaction, ByVal deptID As Integer, ByVal recordDate As Date) As String
            Dim deptName As String = AdminDb.Scalar(con, tr, "SELECT DeptName FROM Departments WHERE DeptID = ?", deptID) & ""
            ' A department with no name, or no row, gets images filed under "Unknown".
            If deptName = "" Then deptName = "Unknown"
            ' Format "MMM" uses the current culture's abbreviated month names; the day is padded
            ' to two digits, the year is not.
            Return deptName & "\" & recordDate.Year & "\" & Format(recordDate, "MMM") & "\" & recordDate.Day.ToString.PadLeft(2, "0"c)
        End Function

        ''' <summary>Removes the rows of a document that an import replaces; its image files are overwritten by the import's.</summary>
        Private Shared Sub RemoveDocument(ByVal docID As Integer, ByVal con As OleDbConnection, ByVal tr As OleDbTransaction)
            ' Child tables are cleared before Documents; Images rows go, but their files are left
            ' for the import's copies to overwrite.
            For Each t In {"DocInstruments", "Parties", "Legals", "RelatedDocs", "CustomFieldValues", "DocClasses", "AssessorNumbers", "Collateral", "Images", "Documents"}
                AdminDb.Execute(con, tr, "DELETE FROM " & t & " WHERE DocID = ?", docID)
            Next
        End Sub

        Private Shared Function Rows(ByVal ds As DataSet, ByVal table As String) As IEnumerable(Of DataRow)
            ' A table absent from the file, such as Parties exported with IncludeParties off,
            ' yields no rows, so that section adds nothing.
            If Not ds.Tables.Contains(table) Then Return New DataRow() {}
            Return ds.Tables(table).Rows.Cast(Of DataRow)
        End Function

        Private Shared Function Col(ByVal r As DataRow, ByVal column As String) As Object
            ' A missing column and a DBNull value both give DBNull, so lookups return 0 and
            ' inserts store nulls.
            If Not r.Table.Columns.Contains(column) OrElse IsDBNull(r(column)) Then Return DBNull.Value
            Return r(column)
        End Function

        Private Shared Function Flag(ByVal v As Object) As Boolean
            ' "True" from the DataSet and "1" or "-1" from the database count as true; anything
            ' else, including null, is false.
            Select Case (v & "").ToLower
                Case "true", "1", "-1" : Return True
            End Select
            Return False
        End Function

        Private Shared Function LookupID(ByVal con As OleDbConnection, ByVal tr As OleDbTransaction, ByVal sql As String, ByVal value As Object) As Integer
            ' Empty values return 0 without a query; no match gives an empty string, which Val
            ' turns into 0.
            If value Is Nothing OrElse IsDBNull(value) OrElse (value & "") = "" Then Return 0
            Return CInt(Val(AdminDb.Scalar(con, tr, sql, value) & ""))
        End Function

        ''' <summary>The columns of this database's table (those an exported row may fill).</summary>
        Private Shared Function TableColumns(ByVal con As OleDbConnection, ByVal tr As OleDbTransaction, ByVal table As String) As List(Of String)
            ' WHERE 1 = 0 returns no rows, only the table's columns.
            Dim dt = AdminDb.Table(con, tr, "SELECT * FROM " & table & " WHERE 1 = 0")
            Return dt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToList
        End Function

        ''' <summary>Sets the exported row's values on the new row's columns of the same name.</summary>
        Private Shared Sub CopyColumns(ByVal con As OleDbConnection, ByVal tr As OleDbTransaction, ByVal table As String, ByVal keyColumn As String, ByVal keyValue As Integer, ByVal source As DataRow, ByVal skip As String())
            ' Keeps only columns that exist in both the database table and the file, minus skip,
            ' compared case-insensitively.
            Dim cols = TableColumns(con, tr, table).Where(Function(c) source.Table.Columns.Contains(c) AndAlso Not skip.Contains(c, StringComparer.OrdinalIgnoreCase)).ToList
            ' With nothing to copy, no UPDATE is issued.
            If cols.Count = 0 Then Return
            ' Values follow cols order, and the key goes last to match the WHERE placeholder.
            Dim values = cols.Select(Function(c) source(c)).ToList
            values.Add(keyValue)
            ' Brackets allow column names with spaces or reserved words; parameters are
            ' positional, so their order must match the SET list.
            AdminDb.Execute(con, tr, "UPDATE " & table & " SET " & String.Join(", ", cols.Select(Function(c) "[" & c & "] = ?")) & " WHERE " & keyColumn & " = ?", values.ToArray)
        End Sub

        ''' <summary>Inserts a copy of an exported child row for the new document (new key, new DocID).</summary>
        Private Shared Sub InsertCopy(ByVal con As OleDbConnection, ByVal tr As OleDbTransaction, ByVal table As String, ByVal keyColumn As String, ByVal docID As Integer, ByVal source As DataRow, ByVal replace As Dictionary(Of String, Object), ByVal skip As String())
            ' The key and DocID are always excluded. A replace entry counts even when the file
            ' lacks that column, and here skip is compared case-sensitively, unlike in
            ' CopyColumns.
            Dim cols = TableColumns(con, tr, table).Where(Function(c) Not c.Equals(keyColumn, StringComparison.OrdinalIgnoreCase) AndAlso Not c.Equals("DocID", StringComparison.OrdinalIgnoreCase) AndAlso
                                                            (source.Table.Columns.Contains(c) OrElse (replace IsNot Nothing AndAlso replace.ContainsKey(c))) AndAlso Not skip.Contains(c)).ToList
            ' docID comes first to match the leading DocID column.
            Dim values As New List(Of Object) From {docID}
            For Each c In cols
                values.Add(If(replace IsNot Nothing AndAlso replace.ContainsKey(c), replace(c), source(c)))
            Next
            ' With cols Name and Role this runs "INSERT INTO Parties (DocID, [Name], [Role])
            ' VALUES (?, ?, ?)".
            AdminDb.Execute(con, tr, "INSERT INTO " & table & " (DocID" & String.Concat(cols.Select(Function(c) ", [" & c & "]")) & ") VALUES (?" & String.Concat(cols.Select(Function(c) ", ?")) & ")", values.ToArray)
        End Sub

    End Class

End Namespace
