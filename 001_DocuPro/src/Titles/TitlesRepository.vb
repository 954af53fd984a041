' The titles module (CSA.Titles), its repository: titles (read, search, new titles made from an
' earlier one, save with the auto number and the event log, cancel, reactivate), liens and the
' lookup lists, over the tables Titles, TitleLiens and Title*. Written from the calls in TitleForm,
' the start page and frmMain.
Imports System.Data.OleDb
Imports System.Text.RegularExpressions
Imports AdminDb = DocuPro.AdminDb
Imports CSA.Titles.Domain
Imports CSA.Titles.Data.Criteria

Namespace Global.CSA.Titles.Data

    ''' <summary>The way into the titles data; each call opens its own connection.</summary>
    Public Class Repository

        ''' <summary>
        ''' Each property creates its repository when the Repository is constructed. The lookup
        ''' repositories differ only in the table name they are given. That name goes straight into
        ''' their SQL, so it has to be an existing table whose columns match the writable properties
        ''' of the item type.
        ''' </summary>
        Public ReadOnly Property Titles As New TitleRepository
        Public ReadOnly Property Liens As New LienRepository
        Public ReadOnly Property TitlesReports As New TitlesReportRepository
        Public ReadOnly Property Makes As New LookupRepository(Of TitleMake)("TitleMakes")
        Public ReadOnly Property Models As New LookupRepository(Of TitleModel)("TitleModels")
        Public ReadOnly Property Colors As New LookupRepository(Of TitleColor)("TitleColors")
        Public ReadOnly Property Brands As New LookupRepository(Of TitleBrand)("TitleBrands")
        Public ReadOnly Property BodyTypes As New LookupRepository(Of TitleBodyType)("TitleBodyTypes")
        Public ReadOnly Property OdometerFlags As New LookupRepository(Of TitleOdometerFlag)("TitleOdometerFlags")

    End Class

    ''' <summary>
    ''' Titles read here come back as Modified with their liens not loaded. Titles made by the
    ''' Create methods come back as Original and carry PreviousTitle. Save uses ObjectState and ID
    ''' to decide between insert and update, so the state must stay as these methods leave it.
    ''' </summary>
    Public Class TitleRepository

        ''' <summary>The event log's item type for titles (after DocuPro's EventItemType values).</summary>
        Public Const TitleEventItemType As Integer = 7

        ''' <summary>The saved title, its liens not yet read (TitleLiens.Load reads them); Nothing when none.</summary>
        Public Function GetByID(id As Integer) As Title
            ' TitleSelect is followed directly by the WHERE clause here and in Search, Latest and
            ' GetMostRecentTitle, so it must end with whitespace.
            Dim t = TitlesDb.Query(Of Title)(TitlesDb.TitleSelect & "WHERE t.ID = ?", id).FirstOrDefault()
            ' Marking the title Modified is what makes a later Save update this row instead of
            ' inserting a copy of it.
            If t IsNot Nothing Then MarkRead(t)
            Return t
        End Function

        ''' <summary>Titles matching the criteria, newest first.</summary>
        Public Function Search(criteria As TitleCriteria) As List(Of Title)
            ' The "?" placeholders are positional, so each clause must add its arguments to args
            ' in the order they appear in the clause, and at the moment the clause is added.
            Dim where As New List(Of String)
            Dim args As New List(Of Object)
            If criteria IsNot Nothing Then
                With criteria
                    ' The number is matched as a prefix: "T12" finds "T12" and "T123".
                    If Not String.IsNullOrWhiteSpace(.Number) Then where.Add("t.Number LIKE ?") : args.Add(.Number.Trim() & "%")
                    If Not String.IsNullOrWhiteSpace(.TypeCode) Then where.Add("t.TypeCode = ?") : args.Add(.TypeCode.Trim())
                    If .DateFrom.HasValue Then where.Add("t.IssueDate >= ?") : args.Add(.DateFrom.Value.Date)
                    ' The upper bound is the start of the next day and is exclusive, so the whole
                    ' of DateTo is included. For example, DateTo of 5 March 14:30 gives IssueDate
                    ' < 6 March 00:00.
                    If .DateTo.HasValue Then where.Add("t.IssueDate < ?") : args.Add(.DateTo.Value.Date.AddDays(1))
                    If .IssuedBy.HasValue Then where.Add("t.IssuedBy = ?") : args.Add(.IssuedBy.Value)
                    ' The count is 2 because the clause has two placeholders, one for each name
                    ' column.
                    AddText(where, args, "(t.OwnerName LIKE ? OR t.OwnerName2 LIKE ?)", .OwnerName, .OwnerSearchType, 2)
                    AddText(where, args, "(t.SellerName LIKE ? OR t.SellerName2 LIKE ?)", .SellerName, .SellerSearchType, 2)
                    AddText(where, args, "t.VIN LIKE ?", .VIN, .VinSearchType, 1)
                    ' The same make is matched against either make column, so it is added twice.
                    If Not String.IsNullOrWhiteSpace(.Make) Then where.Add("(t.Make1 = ? OR t.Make2 = ?)") : args.Add(.Make.Trim()) : args.Add(.Make.Trim())
                    If Not String.IsNullOrWhiteSpace(.BodyType) Then where.Add("t.Body = ?") : args.Add(.BodyType.Trim())
                    If .Year.HasValue Then where.Add("t.[Year] = ?") : args.Add(.Year.Value)
                End With
            End If
            ' With Nothing or all-blank criteria, no WHERE is added and every title is returned,
            ' newest issue date first. Ties are broken by the higher ID.
            Dim sql = TitlesDb.TitleSelect & If(where.Count > 0, "WHERE " & String.Join(" AND ", where) & " ", "") &
                      "ORDER BY t.IssueDate DESC, t.ID DESC"
            Dim found = TitlesDb.Query(Of Title)(sql, args.ToArray())
            For Each t In found
                MarkRead(t)
            Next
            Return found
        End Function

        ''' <summary>
        ''' Builds the LIKE pattern from the search type. Is gives the trimmed text itself;
        ''' StartsWith gives "Smith" → "Smith%"; EndsWith gives "%Smith"; any other value gives
        ''' "%Smith%". Blank text adds no clause at all.
        ''' </summary>
        Private Shared Sub AddText(where As List(Of String), args As List(Of Object), clause As String, text As String, how As StringSearchTypes, count As Integer)
            If String.IsNullOrWhiteSpace(text) Then Return
            Dim pattern As String
            Select Case how
                Case StringSearchTypes.Is : pattern = text.Trim()
                Case StringSearchTypes.StartsWith : pattern = text.Trim() & "%"
                Case StringSearchTypes.EndsWith : pattern = "%" & text.Trim()
                Case Else : pattern = "%" & text.Trim() & "%"
            End Select
            where.Add(clause)
            ' The one pattern is added once for each placeholder in the clause.
            For i As Integer = 1 To count
                args.Add(pattern)
            Next
        End Sub

        ''' <summary>
        ''' IsLoaded False makes the first TitleLiens.Load read the liens from the database. It also
        ''' makes Save skip the liens of a title whose liens were never loaded.
        ''' </summary>
        Private Shared Sub MarkRead(t As Title)
            t.ObjectState = DomainObjectStates.Modified
            t.TitleLiens.IsLoaded = False
        End Sub

        ''' <summary>A new title for the vehicle of an earlier one, to a new owner: the old owner sells.</summary>
        Public Function CreateTransfer(previous As Title) As Title
            ' The vehicle comes from NewFrom. The owner fields stay empty for the new owner, and
            ' no liens are carried over. IsNew False marks the vehicle as used.
            Dim t = NewFrom(previous)
            t.IsNew = False
            t.PriorTitleNumber = previous.Number
            t.SellerName = previous.OwnerName
            t.SellerName2 = previous.OwnerName2
            t.SellerAddress1 = previous.OwnerAddress1
            t.SellerAddress2 = previous.OwnerAddress2
            t.SellerCity = previous.OwnerCity
            t.SellerState = previous.OwnerState
            t.SellerZip = previous.OwnerZip
            Return t
        End Function

        ''' <summary>A new title to the same owner in place of an earlier one, its open liens kept.</summary>
        Public Function CreateInLieuOf(previous As Title) As Title
            ' Unlike a transfer, CopyOf keeps the owner, seller and open liens; only the link to
            ' the earlier number differs from a duplicate.
            Dim t = CopyOf(previous)
            t.InLieuOfNumber = previous.Number
            Return t
        End Function

        ''' <summary>A duplicate of an earlier title under a new number, its open liens kept.</summary>
        Public Function CreateDuplicate(previous As Title) As Title
            Dim t = CopyOf(previous)
            t.DuplicateNumber = previous.Number
            Return t
        End Function

        ''' <summary>The vehicle of the earlier title on a new title to be issued now.</summary>
        Private Function NewFrom(previous As Title) As Title
            ' The number placeholder starts with "<", so Save replaces it with the next auto
            ' number. Only vehicle fields are copied, and Country falls back to "USA" when the
            ' earlier title has none.
            Dim t As New Title With {
                .TitleType = previous.TitleType,
                .Number = "< - auto - >",
                .IssueDate = Now,
                .Country = If(previous.Country, "USA"),
                .NoCharge = False,
                .BrandCode = previous.BrandCode, .BrandAlpha = previous.BrandAlpha, .Branded = previous.Branded,
                .Make1 = previous.Make1, .Make2 = previous.Make2, .Model = previous.Model, .Body = previous.Body,
                .Color1 = previous.Color1, .Color2 = previous.Color2, .Year = previous.Year, .VIN = previous.VIN,
                .Weight = previous.Weight, .FactoryPrice = previous.FactoryPrice, .OdometerFlag = previous.OdometerFlag,
                .State = previous.State,
                .VesselType = previous.VesselType, .HullType = previous.HullType, .PropType = previous.PropType,
                .EngineType = previous.EngineType}
            t.PreviousTitle = previous
            ' Original makes Save insert the title and give it a number.
            t.ObjectState = DomainObjectStates.Original
            Return t
        End Function

        ''' <summary>
        ''' Builds on NewFrom, adding the owner, seller, purchase, trust and notes fields, then the
        ''' open liens.
        ''' </summary>
        Private Function CopyOf(previous As Title) As Title
            Dim t = NewFrom(previous)
            With t
                .IsNew = previous.IsNew
                .PriorTitleNumber = previous.PriorTitleNumber
                .OdometerRead = previous.OdometerRead
                .PurchaseDate = previous.PurchaseDate
                .SalesTaxNumber = previous.SalesTaxNumber
                .JTWROS = previous.JTWROS
                .OwnerName = previous.OwnerName : .OwnerName2 = previous.OwnerName2
                .OwnerAddress1 = previous.OwnerAddress1 : .OwnerAddress2 = previous.OwnerAddress2
                .OwnerCity = previous.OwnerCity : .OwnerState = previous.OwnerState : .OwnerZip = previous.OwnerZip
                .SellerName = previous.SellerName : .SellerName2 = previous.SellerName2
                .SellerAddress1 = previous.SellerAddress1 : .SellerAddress2 = previous.SellerAddress2
                .SellerCity = previous.SellerCity : .SellerState = previous.SellerState : .SellerZip = previous.SellerZip
                .SellerCustomerId = previous.SellerCustomerId
                .Trust1 = previous.Trust1 : .Trust2 = previous.Trust2 : .Trust3 = previous.Trust3 : .Trust4 = previous.Trust4
                .Notes1 = previous.Notes1 : .Notes2 = previous.Notes2 : .Notes3 = previous.Notes3
            End With
            ' The earlier title's liens are loaded if needed so its unreleased liens can be
            ' copied; released liens are left behind. The copies get no LienID, so Save inserts
            ' them as new rows under the new title.
            If Not previous.TitleLiens.IsLoaded Then previous.TitleLiens.Load()
            For Each l In previous.TitleLiens.Where(Function(x) Not x.Released)
                ' The lien keeps its recorded document, so the new title records no lien again.
                t.TitleLiens.Add(New TitleLien With {
                    .DocID = l.DocID, .LienHolder = l.LienHolder, .Amount = l.Amount, .NumberOfTitles = l.NumberOfTitles,
                    .Pages = l.Pages, .Line1 = l.Line1, .Line2 = l.Line2, .Line3 = l.Line3, .Line4 = l.Line4,
                    .Notes = l.Notes, .CopiedLien = True})
            Next
            Return t
        End Function

        ''' <summary>
        ''' Writes the title and its liens in one transaction. A new title (Original) without a number
        ''' takes the next auto number; afterwards the title is Modified and its liens Unchanged. The
        ''' save is written to the event log.
        ''' </summary>
        Public Sub Save(title As Title)
            ' A title counts as new unless it is Modified with a positive ID. For example, an
            ' older title entered by number (Untouched, ID 0) is inserted but keeps its typed
            ' number, because only Original gets an auto number.
            Dim isNew = title.ObjectState <> DomainObjectStates.Modified OrElse title.ID <= 0
            Using con = TitlesDb.Open()
                Using tran = con.BeginTransaction()
                    If isNew Then
                        If title.ObjectState = DomainObjectStates.Original AndAlso
                           (String.IsNullOrWhiteSpace(title.Number) OrElse title.Number.StartsWith("<")) Then
                            title.Number = NextNumber(con, tran)
                        End If
                        ' A typed issue date is kept; EnteredDateTime always records the moment of
                        ' this save.
                        If Not title.IssueDate.HasValue Then title.IssueDate = Now
                        title.EnteredDateTime = Now
                        If Not title.Cancelled.HasValue Then title.Cancelled = False
                        ' The new ID is stored before the liens are written, so each lien receives
                        ' it as its TitleID.
                        title.ID = TitlesDb.Insert(con, tran, "Titles", TitlesDb.TitleColumns, title)
                    Else
                        TitlesDb.Update(con, tran, "Titles", TitlesDb.TitleColumns, title, title.ID)
                    End If

                    ' Liens that were never loaded are neither written nor touched.
                    If title.TitleLiens.IsLoaded Then
                        For Each l In title.TitleLiens
                            l.TitleID = title.ID
                            ' A lien is inserted when it is Detached or has no LienID yet.
                            ' Otherwise its row is updated.
                            If l.EntityState = EntityState.Detached OrElse Not l.LienID.HasValue Then
                                l.LienID = TitlesDb.Insert(con, tran, "TitleLiens", TitlesDb.LienColumns, l)
                            Else
                                TitlesDb.Update(con, tran, "TitleLiens", TitlesDb.LienColumns, l, l.LienID.Value)
                            End If
                            l.EntityState = EntityState.Unchanged
                        Next
                    End If

                    ' A new title logs Created. Otherwise the log uses the action set by
                    ' CancelTitle or ReactivateTitle, or Updated when none was set.
                    Dim action = If(isNew, LogActionTypes.Created, If(title.TitleAction = LogActionTypes.None, LogActionTypes.Updated, title.TitleAction))
                    LogEvent(con, tran, title, action)
                    ' The title, its liens, the number counter and the log entry are committed
                    ' together. If an exception occurs first, the Using block disposes the
                    ' transaction without committing it.
                    tran.Commit()
                End Using
            End Using
            ' The action is cleared only after the commit, so the next save of this title logs
            ' Updated.
            title.TitleAction = LogActionTypes.None
            title.ObjectState = DomainObjectStates.Modified
        End Sub

        ''' <summary>The next number from the AutoNumberFormat and NextAutoNumber options ([inc], [inc:n], [year]).</summary>
        Private Shared Function NextNumber(con As OleDbConnection, tran As OleDbTransaction) As String
            Dim format = TitlesDb.GetOption(con, tran, Options.Keys.AutoNumberFormat)
            Dim nextValue As Integer = CInt(Val(TitlesDb.GetOption(con, tran, Options.Keys.NextAutoNumber)))
            ' A missing or non-numeric counter reads as 0 and is raised to 1.
            If nextValue < 1 Then nextValue = 1
            ' A number already taken (older titles are entered by hand) is passed over.
            Dim number As String
            ' For example, with the format "T[inc:5]" and a counter of 42, the number "T00042" is
            ' tried. If it is taken, "T00043" is tried next. The stored counter ends one past the
            ' number returned.
            Do
                number = FormatNumber(format, nextValue)
                nextValue += 1
                ' The count uses the same connection and transaction, so it also sees titles
                ' inserted earlier in this transaction.
                If CInt(AdminDb.Scalar(con, tran, "SELECT COUNT(*) FROM Titles WHERE Number = ?", number)) = 0 Then Exit Do
            Loop
            TitlesDb.SetOption(con, tran, Options.Keys.NextAutoNumber, nextValue.ToString())
            Return number
        End Function

        Private Shared Function FormatNumber(format As String, value As Integer) As String
            If String.IsNullOrWhiteSpace(format) Then Return value.ToString()
            ' PadLeft only adds zeros and never shortens the value: [inc:3] with 1234 gives
            ' "1234". The tokens are matched regardless of case.
            Dim result = Regex.Replace(format, "\[inc(?::(\d+))?\]",
                Function(m) If(m.Groups(1).Success, value.ToString().PadLeft(CInt(m.Groups(1).Value), "0"c), value.ToString()),
                RegexOptions.IgnoreCase)
            result = Regex.Replace(result, "\[year\]", Now.Year.ToString(), RegexOptions.IgnoreCase)
            ' A format with no token would give the same text for every title, so the counter is
            ' appended. For example, "TTL-" with 7 gives "TTL-7".
            If result = format Then result &= value.ToString()
            Return result
        End Function

        Private Shared Sub LogEvent(con As OleDbConnection, tran As OleDbTransaction, title As Title, action As LogActionTypes)
            Dim heading As String
            Select Case action
                Case LogActionTypes.Created : heading = "Title Issued"
                Case LogActionTypes.Cancelled : heading = "Title Cancelled"
                Case LogActionTypes.Reactivated : heading = "Title Reactivated"
                Case Else : heading = "Title Updated"
            End Select
            Dim details = String.Format("{0} title {1}", title.TitleType, title.Number)
            ' Only a cancellation adds the stored reason to the details.
            If action = LogActionTypes.Cancelled Then details &= ": " & title.CancelledDescription
            Dim user = EventManager.CurrentUser
            ' When no user is signed in, the entry falls back to the title's IssuedBy.
            Dim userID As Object = If(user IsNot Nothing, CObj(user.UserID), CObj(title.IssuedBy))
            AdminDb.Execute(con, tran,
                "INSERT INTO EventLog ([Title], [UserID], [EventDateTime], [Details], [ItemType], [ItemID], [Workstation], [EntryDateTime]) VALUES (?, ?, ?, ?, ?, ?, ?, ?)",
                heading, userID, Now, details, TitleEventItemType, title.ID, Environment.MachineName, Now)
        End Sub

        ''' <summary>Puts the saved values back into the title and reads its liens again.</summary>
        Public Sub CancelChanges(title As Title)
            ' A title that was never saved has nothing to restore and is left unchanged.
            If title.ID <= 0 Then Return
            Using con = TitlesDb.Open()
                Using cmd = AdminDb.Command(con, Nothing, TitlesDb.TitleSelect & "WHERE t.ID = ?", title.ID)
                    Using r = cmd.ExecuteReader()
                        ' The saved row's values overwrite the title object in place, so
                        ' references held by the form stay valid.
                        If r.Read() Then TitlesDb.Fill(title, r)
                    End Using
                End Using
            End Using
            ' These two fields are copied again from the names just read back.
            title.LongSeller = title.SellerName
            title.LongReturn = title.ReturnToName
            title.TitleAction = LogActionTypes.None
            title.ObjectState = DomainObjectStates.Modified
            title.TitleLiens.Load()
        End Sub

        ''' <summary>Deletes a saved lien and takes it off its title.</summary>
        Public Sub DeleteLien(lien As TitleLien)
            ' The row is deleted at once, outside any title save. A lien that was never saved is
            ' only removed from its list.
            If lien.LienID.HasValue Then
                Using con = TitlesDb.Open()
                    AdminDb.Execute(con, Nothing, "DELETE FROM TitleLiens WHERE ID = ?", lien.LienID.Value)
                End Using
            End If
            If lien.Owner IsNot Nothing Then lien.Owner.Remove(lien)
        End Sub

        ''' <summary>The last title the user issued, or Nothing.</summary>
        Public Function GetMostRecentTitle(userID As Integer) As Title
            ' The highest ID is taken as the most recently entered title.
            Dim t = TitlesDb.Query(Of Title)(TitlesDb.TitleSelect & "WHERE t.IssuedBy = ? ORDER BY t.ID DESC", userID).FirstOrDefault()
            If t IsNot Nothing Then MarkRead(t)
            Return t
        End Function

        ''' <summary>The liens of the last title with liens that the user issued (none when there is no such title).</summary>
        Public Function GetMostRecentLiens(userID As Integer) As List(Of TitleLien)
            ' The subquery picks the user's newest title that has at least one lien. When there is
            ' none, the TitleID comparison matches nothing and the list is empty.
            Return TitlesDb.Query(Of TitleLien)(
                "SELECT * FROM TitleLiens WHERE TitleID = (SELECT TOP 1 t.ID FROM Titles t WHERE t.IssuedBy = ? " &
                "AND EXISTS (SELECT 1 FROM TitleLiens x WHERE x.TitleID = t.ID) ORDER BY t.ID DESC) ORDER BY ID", userID)
        End Function

        ''' <summary>
        ''' Only the object changes here. Nothing is written until Save, which logs Cancelled with
        ''' the reason. The reason is passed through Title.Cut with a limit of 30.
        ''' </summary>
        Public Sub CancelTitle(title As Title, cancelDateTime As Date, reason As String)
            title.Cancelled = True
            title.CancelledDateTime = cancelDateTime
            title.CancelledDescription = Domain.Title.Cut(reason, 30)
            title.TitleAction = LogActionTypes.Cancelled
        End Sub

        ''' <summary>
        ''' Clears the cancellation fields on the object only; the following Save writes them and
        ''' logs Reactivated.
        ''' </summary>
        Public Sub ReactivateTitle(title As Title)
            title.Cancelled = False
            title.CancelledDateTime = Nothing
            title.CancelledDescription = Nothing
            title.TitleAction = LogActionTypes.Reactivated
        End Sub

    End Class

    Public Class LienRepository

        Public Function GetByTitle(titleID As Integer) As List(Of TitleLien)
            Return TitlesDb.Query(Of TitleLien)("SELECT * FROM TitleLiens WHERE TitleID = ? ORDER BY ID", titleID)
        End Function

        ''' <summary>The last lien on a title the user issued, or Nothing.</summary>
        Public Function GetMostRecentLien(userID As Integer) As TitleLien
            ' Takes the user's lien with the highest lien ID across all of the user's titles, or
            ' Nothing when the user has none.
            Return TitlesDb.Query(Of TitleLien)(
                "SELECT l.* FROM TitleLiens l INNER JOIN Titles t ON t.ID = l.TitleID WHERE t.IssuedBy = ? ORDER BY l.ID DESC",
                userID).FirstOrDefault()
        End Function

    End Class

    ''' <summary>One lookup table: Code, Name, Active and the table's own columns.</summary>
    Public Class LookupRepository(Of T As New)

        ''' <summary>
        ''' This name is concatenated into every query and write of this repository.
        ''' </summary>
        Private ReadOnly _table As String

        Public Sub New(table As String)
            _table = table
        End Sub

        Public Function GetAllActive() As List(Of T)
            ' A row with a null Active is treated as active.
            Return TitlesDb.Query(Of T)("SELECT * FROM " & _table & " WHERE ISNULL(Active, 1) <> 0 ORDER BY Code")
        End Function

        Public Function GetAll() As List(Of T)
            Return TitlesDb.Query(Of T)("SELECT * FROM " & _table & " ORDER BY Code")
        End Function

        ''' <summary>Adds the entry (ID 0) or writes it back.</summary>
        Public Sub Save(item As T)
            ' The columns are every writable property except ID. Read-only properties such as
            ' CodeNameCombo are left out, while properties added by a subclass, such as
            ' UseVINCheck, are included, so the table needs a column for each of them.
            Dim columns = GetType(T).GetProperties().
                Where(Function(p) p.CanWrite AndAlso p.Name <> "ID").Select(Function(p) p.Name).ToArray()
            Dim idProperty = GetType(T).GetProperty("ID")
            Dim id = CInt(idProperty.GetValue(item, Nothing))
            Using con = TitlesDb.Open()
                If id <= 0 Then
                    ' The new ID is stored on the item, so the next Save of the same item updates
                    ' its row instead of inserting it again.
                    idProperty.SetValue(item, TitlesDb.Insert(con, Nothing, _table, columns, item), Nothing)
                Else
                    TitlesDb.Update(con, Nothing, _table, columns, item, id)
                End If
            End Using
        End Sub

    End Class

End Namespace
