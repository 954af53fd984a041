' DocSearchEngine: the document search's own query logic, apart from its WPF views. Each Add*Filter
' call adds one condition on Documents (values always go as OLE DB parameters); StartQuery runs the
' search in the background and raises QueryComplete with the found rows (DocSearchResult), GetDocs
' runs it at once. It also serves the views' look-ups: a document's details, related documents and
' extended fields, the extended field sets, the user's departments and the validated dates
' (IProgressableReadOnly.Start). Used by DocumentSearch, SearchResults and SearchCriteria.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Text.RegularExpressions

''' <summary>
''' Each Add*Filter call appends to _filters in call order. BuildWhere joins the conditions in that
''' same order and appends their values in that order, so the ? placeholders and the parameter list
''' stay aligned. The shown members only ever add filters and set the search flags, so every
''' condition added stays in every later query made by this instance.
''' </summary>
Public Class DocSearchEngine
    Implements IProgressableReadOnly

    ''' <summary>Raised on the thread that called StartQuery with the rows GetDocs found.</summary>
    Public Event QueryComplete(ByVal results As IList)
    ''' <summary>
    ''' Raised by Start when the background read of the validated dates ends, whether it succeeded
    ''' or failed; e.Error carries any failure.
    ''' </summary>
    Public Event ProcessComplete(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Implements IProgressableReadOnly.ProcessComplete

    ''' <summary>One condition on the documents (alias D), its ? values in order, and its wording.</summary>
    Private Class Filter
        Public Condition As String
        ''' <summary>
        ''' The parameter values, in the order their ? marks appear in Condition.
        ''' </summary>
        Public Values As New List(Of Object)
        ''' <summary>
        ''' Wording of the condition, joined by GetCriteriaString.
        ''' </summary>
        Public Description As String
    End Class

    ''' <summary>
    ''' Every condition of the search, legal ones included in their EXISTS wrapping.
    ''' </summary>
    Private ReadOnly _filters As New List(Of Filter)
    ''' <summary>
    ''' The bare legal conditions on alias L, kept apart so GetTractReportSQL can apply them to
    ''' Legals rows directly rather than to whole documents.
    ''' </summary>
    Private ReadOnly _legalFilters As New List(Of Filter)
    ''' <summary>
    ''' Set only by a successful COUNT(*) in GetDocs; if a query fails before that point, the
    ''' previous count remains.
    ''' </summary>
    Private _resultsFound As Integer
    ''' <summary>
    ''' Stays empty until Start completes with a non-empty result.
    ''' </summary>
    Private _validatedDisplay As String = String.Empty
    Private _lastError As Exception
    ''' <summary>
    ''' Set by the city, TRS, metes-and-bounds and legal filter methods; nothing in this class
    ''' clears them.
    ''' </summary>
    Private _citySearch, _ruralSearch, _legalsSearched As Boolean

    ''' <summary>Township, range and section typed as plain numbers are padded as stored.</summary>
    Public Property PadTRS As Boolean = True

    ''' <summary>
    ''' How many rows GetDocs returns; 0 returns all. Below 0 (the default) the "max_locate_docs"
    ''' option decides, 400 when it is missing or under 50.
    ''' </summary>
    Public Property MaxResults As Integer = -1

    ''' <summary>The user whose departments bound the search; the current user by default.</summary>
    Public Property UserID As Integer = -1

    ''' <summary>
    ''' When Nothing, OpenConnection falls back to DBConStr.
    ''' </summary>
    Public Property ConnectionString As String

    ''' <summary>The error of the last query, or Nothing when it succeeded.</summary>
    Public ReadOnly Property LastError As Exception
        Get
            Return _lastError
        End Get
    End Property

    ''' <summary>How many documents the last query matched, before MaxResults cut the rows.</summary>
    Public ReadOnly Property ResultsFound As Integer
        Get
            Return _resultsFound
        End Get
    End Property

    ''' <summary>A city, subdivision, block or lot was searched.</summary>
    Public ReadOnly Property CitySearch As Boolean
        Get
            Return _citySearch
        End Get
    End Property

    ''' <summary>A township, range, section, survey or aliquot legal was searched.</summary>
    Public ReadOnly Property RuralSearch As Boolean
        Get
            Return _ruralSearch
        End Get
    End Property

    ''' <summary>Any condition on the documents' legals was added.</summary>
    Public ReadOnly Property LegalsSearched As Boolean
        Get
            Return _legalsSearched
        End Get
    End Property

    ''' <summary>The departments' validated-through dates read by Start, e.g. "Recording: 3/5/2024".</summary>
    Public ReadOnly Property ValidatedDisplayString As String
        Get
            Return _validatedDisplay
        End Get
    End Property

    ''' <summary>
    ''' Counts only added filters; the department restriction that BuildWhere adds on its own does
    ''' not count.
    ''' </summary>
    Public Function HasCriteria() As Boolean
        Return _filters.Count > 0
    End Function

#Region "Filters"

    ''' <summary>
    ''' Stores the filter and returns it, so AddLegalFilter can add its own record next to it.
    ''' </summary>
    Private Function AddFilter(ByVal condition As String, ByVal description As String, ByVal ParamArray values() As Object) As Filter
        Dim f As New Filter With {.Condition = condition, .Description = description}
        f.Values.AddRange(values)
        _filters.Add(f)
        Return f
    End Function

    ''' <summary>Adds a condition on the document's legals (alias L); the tract report reuses it.</summary>
    Private Sub AddLegalFilter(ByVal legalCondition As String, ByVal description As String, ByVal values As List(Of Object))
        ' The EXISTS makes a document match when one of its legal rows meets every part of the
        ' condition at once. For example, city and lot given in one AddCityFilter call must both
        ' hold on the same legal row.
        Dim f = AddFilter("EXISTS (SELECT 1 FROM Legals L WHERE L.DocID = D.DocID AND " & legalCondition & ")", description, values.ToArray)
        ' Keeps the bare condition together with the caller's values list for GetTractReportSQL.
        ' AddFilter above received a copied array.
        _legalFilters.Add(New Filter With {.Condition = legalCondition, .Values = values, .Description = description})
        _legalsSearched = True
    End Sub

    ''' <summary>
    ''' Both ends are inclusive and compared with the full date and time, so a dateTo at midnight
    ''' matches nothing later on that day.
    ''' </summary>
    Public Sub AddRecordRangeFilter(ByVal dateFrom As Date, ByVal dateTo As Date)
        AddFilter("D.RecordDateTime >= ? AND D.RecordDateTime <= ?",
                  "Recorded " & dateFrom.ToString("g") & " to " & dateTo.ToString("g"), dateFrom, dateTo)
    End Sub

    ''' <summary>Both ends give a range of numbers; one end alone finds that one number.</summary>
    Public Sub AddDocNumberRange(ByVal docNumberFrom As String, ByVal docNumberTo As String)
        ' Appending "" turns Nothing into "" before Trim, so either end may be Nothing.
        docNumberFrom = (docNumberFrom & "").Trim
        docNumberTo = (docNumberTo & "").Trim
        ' The range compares text, not numbers. For example, "A100" to "A105" finds numbers that
        ' sort between them as strings.
        If docNumberFrom <> "" And docNumberTo <> "" Then
            AddFilter("D.DocNumber >= ? AND D.DocNumber <= ?", "Doc # " & docNumberFrom & " to " & docNumberTo, docNumberFrom, docNumberTo)
        ElseIf docNumberFrom & docNumberTo <> "" Then
            AddFilter("D.DocNumber = ?", "Doc # " & docNumberFrom & docNumberTo, docNumberFrom & docNumberTo)
        End If
    End Sub

    Public Sub AddPartyFilter(ByVal name As String, ByVal party As PartyType, ByVal match As SearchType)
        Dim pattern As String
        ' For the name SMITH: BeginsWith gives "SMITH%", EndsWith gives "%SMITH", and any other
        ' match type gives "%SMITH%".
        Select Case match
            Case SearchType.BeginsWith : pattern = name & "%"
            Case SearchType.EndsWith : pattern = "%" & name
            Case Else : pattern = "%" & name & "%"
        End Select
        ' EXISTS lets a document match through any one of its parties, not only the first grantor
        ' or grantee shown in the results.
        Dim sql As String = "EXISTS (SELECT 1 FROM Parties P WHERE P.DocID = D.DocID AND P.PartyName LIKE ?"
        Dim values As New List(Of Object) From {pattern}
        ' Only Grantor or Grantee narrows the party type, passed as its integer value. Any other
        ' PartyType value searches all parties.
        If party = PartyType.Grantor Or party = PartyType.Grantee Then
            sql &= " AND P.PartyType = ?"
            values.Add(CInt(party))
        End If
        ' Builds the wording, e.g. "Grantor begins with 'SMITH'".
        Dim side As String = If(party = PartyType.Grantor, "Grantor", If(party = PartyType.Grantee, "Grantee", "Party"))
        Dim how As String = If(match = SearchType.BeginsWith, "begins with", If(match = SearchType.EndsWith, "ends with", "contains"))
        AddFilter(sql & ")", side & " " & how & " '" & name & "'", values.ToArray)
    End Sub

    Public Sub AddDepartmentFilter(ByVal deptID As Integer)
        ' The name is looked up once, when the filter is added; an unknown id gives "Department: "
        ' with no name. BuildWhere recognises this condition by its "D.DepartmentID" prefix and
        ' then leaves out the user's own departments.
        AddFilter("D.DepartmentID = ?", "Department: " & LookupName("SELECT DeptName FROM Departments WHERE DeptID = ?", deptID), deptID)
    End Sub

    Public Sub AddInstrumentFilter(ByVal instrumentID As Integer)
        ' Any of the document's instruments may match, not only the primary one that GetDocs
        ' shows.
        AddFilter("EXISTS (SELECT 1 FROM DocInstruments DI WHERE DI.DocID = D.DocID AND DI.InstrumentID = ?)",
                  "Instrument: " & LookupName("SELECT Name FROM Instruments WHERE InstrumentID = ?", instrumentID), instrumentID)
    End Sub

    ''' <summary>Documents holding an instrument of the group (InstrumentGroupMembers).</summary>
    Public Sub AddInstrumentGroupFilter(ByVal groupID As Integer)
        ' A document matches when any of its instruments belongs to the group.
        AddFilter("EXISTS (SELECT 1 FROM DocInstruments DI INNER JOIN InstrumentGroupMembers G ON G.InstrumentID = DI.InstrumentID WHERE DI.DocID = D.DocID AND G.GroupID = ?)",
                  "Instrument group: " & LookupName("SELECT Name FROM InstrumentGroups WHERE ID = ?", groupID), groupID)
    End Sub

    Public Sub AddBookTypeFilter(ByVal bookTypeID As Integer)
        ' Matches through the book type of any of the document's instruments.
        AddFilter("EXISTS (SELECT 1 FROM DocInstruments DI INNER JOIN Instruments I ON I.InstrumentID = DI.InstrumentID WHERE DI.DocID = D.DocID AND I.BookTypeID = ?)",
                  "Book type: " & LookupName("SELECT TypeName FROM BookTypes WHERE BookTypeID = ?", bookTypeID), bookTypeID)
    End Sub

    Public Sub AddBookPageFilter(ByVal book As String, ByVal page As String, ByVal volCert As String)
        Dim sql As String = "EXISTS (SELECT 1 FROM DocInstruments DI WHERE DI.DocID = D.DocID"
        Dim values As New List(Of Object)
        Dim words As New List(Of String)
        ' Each entry is column, typed value and wording. Appending "" makes a Nothing part count
        ' as blank.
        For Each spec As String() In {New String() {"DI.Book", book & "", "Book"}, New String() {"DI.Page", page & "", "Page"}, New String() {"DI.VolCert", volCert & "", "Volume"}}
            If spec(1).Trim <> "" Then
                ' All given parts are tested on one DocInstruments row. For example, book "12" and
                ' page "34" give "DI.Book = ? AND DI.Page = ?" with values {"12", "34"} and the
                ' wording "Book 12, Page 34".
                sql &= " AND " & spec(0) & " = ?"
                values.Add(spec(1).Trim)
                words.Add(spec(2) & " " & spec(1).Trim)
            End If
        Next
        ' If all three parts are blank, nothing is added.
        If values.Count > 0 Then AddFilter(sql & ")", String.Join(", ", words), values.ToArray)
    End Sub

    ''' <summary>
    ''' City, subdivision (0 = any), block and a lot or a range of lots (LegalUtil's lot range, so
    ''' "1" to "4" and "A1" to "A3" are listed lot by lot).
    ''' </summary>
    Public Sub AddCityFilter(ByVal cityID As Integer, ByVal subID As Integer, ByVal block As String, ByVal lotFrom As String, ByVal lotTo As String)
        Dim conds As New List(Of String)
        Dim values As New List(Of Object)
        Dim words As New List(Of String)
        ' An id of 0 or below leaves the city (or subdivision) out of the condition.
        If cityID > 0 Then
            conds.Add("L.CityID = ?") : values.Add(cityID)
            words.Add("City: " & LookupName("SELECT CityName FROM Cities WHERE CityID = ?", cityID))
        End If
        If subID > 0 Then
            conds.Add("L.SubdivisionID = ?") : values.Add(subID)
            words.Add("Subdivision: " & LookupName("SELECT SubdivisionName FROM Subdivisions WHERE SubdivisionID = ?", subID))
        End If
        If (block & "").Trim <> "" Then
            conds.Add("L.Block = ?") : values.Add(block.Trim)
            words.Add("Block " & block.Trim)
        End If
        lotFrom = (lotFrom & "").Trim
        lotTo = (lotTo & "").Trim
        If lotFrom <> "" Then
            Dim lots As New List(Of String)
            ' A range is expanded only when both ends are given.
            If lotTo <> "" Then lots = New LegalUtil.Util().GetLotRange(lotFrom, lotTo)
            ' An empty expansion falls back to the first lot alone.
            If lots.Count = 0 Then lots.Add(lotFrom)
            ' One placeholder per lot, e.g. lots {"1","2","3","4"} give "L.Lot IN (?, ?, ?, ?)"
            ' with those four values.
            conds.Add("L.Lot IN (" & String.Join(", ", lots.Select(Function(l) "?")) & ")")
            values.AddRange(lots)
            words.Add(If(lotTo <> "", "Lots " & lotFrom & " to " & lotTo, "Lot " & lotFrom))
        End If
        ' With nothing given, no filter is added and CitySearch stays as it was.
        If conds.Count = 0 Then Exit Sub
        AddLegalFilter(String.Join(" AND ", conds), String.Join(", ", words), values)
        _citySearch = True
    End Sub

    ''' <summary>Township, range, section, aliquot legal (e.g. "NE4, S2NW4") and government lot.</summary>
    Public Sub AddTRSFilter(ByVal township As String, ByVal range As String, ByVal section As String, ByVal legal As String, ByVal govLot As String)
        Dim conds As New List(Of String)
        Dim values As New List(Of Object)
        Dim words As New List(Of String)
        ' A bare number is padded to the option's width, e.g. township "5" with max_twp_digits "3"
        ' becomes "005". "5n" is not numeric, so it only becomes "5N".
        township = PadTRSValue(township, "max_twp_digits")
        range = PadTRSValue(range, "max_rge_digits")
        ' An empty option name means the fixed section width of 2, so "7" becomes "07".
        section = PadTRSValue(section, "")
        ' In a single-line If, every colon-separated statement after Then is conditional, so the
        ' condition, its value and its wording are added together or not at all.
        If township <> "" Then conds.Add("L.Twp = ?") : values.Add(township) : words.Add("Twp " & township)
        If range <> "" Then conds.Add("L.Rge = ?") : values.Add(range) : words.Add("Rge " & range)
        If section <> "" Then conds.Add("L.Sec = ?") : values.Add(section) : words.Add("Sec " & section)
        ' Receives the padded values, which GovernmentLotArea reduces to their numbers anyway.
        AddAreaConditions(township, range, section, legal, govLot, conds, values, words)
        If conds.Count = 0 Then Exit Sub
        AddLegalFilter(String.Join(" AND ", conds), String.Join(", ", words), values)
        _ruralSearch = True
    End Sub

    Public Sub AddMetesAndBoundsFilter(ByVal abstractNumber As String, ByVal surveyName As String, ByVal section As String, ByVal legal As String, ByVal govLot As String)
        Dim conds As New List(Of String)
        Dim values As New List(Of Object)
        Dim words As New List(Of String)
        ' Val reads leading digits, so "12A" searches AbstractNumber 12 while the wording keeps
        ' "12A". A value of 0 or text without leading digits adds nothing.
        If Val(abstractNumber & "") > 0 Then conds.Add("L.AbstractNumber = ?") : values.Add(CInt(Val(abstractNumber))) : words.Add("Abstract " & abstractNumber)
        ' The survey name is matched from its beginning.
        If (surveyName & "").Trim <> "" Then conds.Add("L.SurveyName LIKE ?") : values.Add(surveyName.Trim & "%") : words.Add("Survey " & surveyName.Trim)
        section = PadTRSValue(section, "")
        If section <> "" Then conds.Add("L.Sec = ?") : values.Add(section) : words.Add("Sec " & section)
        ' No township or range exists here, so a government lot is looked up by section alone.
        AddAreaConditions("", "", section, legal, govLot, conds, values, words)
        If conds.Count = 0 Then Exit Sub
        AddLegalFilter(String.Join(" AND ", conds), String.Join(", ", words), values)
        _ruralSearch = True
    End Sub

    ''' <summary>
    ''' The aliquot legal and the government lot both become a 64-cell pattern (LegalUtil), and a
    ''' legal matches when its stored LegalCompare shares a cell with it. A government lot is looked
    ''' up in GovernmentLots for the township, range and section; one not found there is matched
    ''' by name in the legal text.
    ''' </summary>
    Private Sub AddAreaConditions(ByVal township As String, ByVal range As String, ByVal section As String, ByVal legal As String, ByVal govLot As String,
                                  ByVal conds As List(Of String), ByVal values As List(Of Object), ByVal words As List(Of String))
        ' Stays 0 when neither the legal nor a found government lot supplies a pattern; then no
        ' overlap condition is added.
        Dim area As Long = 0
        If (legal & "").Trim <> "" Then
            ' Turns the aliquot text into its 64-cell pattern as a 64-bit mask.
            area = New LegalUtil.PatternProvider(LegalUtil.ResolutionModes.SixtyFourths).GetPattern(legal).ToInt64
            words.Add("Legal " & legal.Trim)
        End If
        If (govLot & "").Trim <> "" Then
            words.Add("Gov. lot " & govLot.Trim)
            Dim lotArea As Long = GovernmentLotArea(township, range, section, govLot.Trim)
            If lotArea <> 0 Then
                ' ORing the masks lets a legal match when it shares a cell with either the aliquot
                ' or the lot.
                area = area Or lotArea
            Else
                ' A lot not found in GovernmentLots is matched as "LOT n" anywhere in the legal
                ' text, e.g. "%LOT 3%".
                conds.Add("L.Legal LIKE ?") : values.Add("%LOT " & govLot.Trim & "%")
            End If
        End If
        ' Bitwise AND in SQL is nonzero exactly when the masks share a cell. For example, 0b0011 &
        ' 0b0110 = 0b0010, which matches.
        If area <> 0 Then conds.Add("(L.LegalCompare & ?) <> 0") : values.Add(area)
    End Sub

    Private Function GovernmentLotArea(ByVal township As String, ByVal range As String, ByVal section As String, ByVal lot As String) As Long
        Dim sql As String = "SELECT G.LegalCompare FROM GovernmentLots G INNER JOIN TRS T ON T.TRSID = G.TRSID WHERE G.Lot = ?"
        Dim values As New List(Of Object) From {lot}
        For Each spec As String() In {New String() {"T.Township", township}, New String() {"T.Range", range}, New String() {"T.Section", section}}
            ' Takes the first run of digits, e.g. "005N" gives 5. It is compared with CAST(... AS
            ' INT), so stored padding does not matter.
            Dim number As String = Regex.Match(spec(1) & "", "\d+").Value
            ' A part with no digits is left out, which widens the look-up to more TRS rows.
            If number <> "" Then
                sql &= " AND CAST(" & spec(0) & " AS INT) = ?"
                values.Add(CInt(number))
            End If
        Next
        Dim area As Long = 0
        Using con = OpenConnection(), cmd = AdminDb.Command(con, Nothing, sql, values.ToArray)
            Using dr = cmd.ExecuteReader
                While dr.Read
                    ' ORs the masks of every matching row. With no rows the result stays 0, which
                    ' makes AddAreaConditions fall back to the text match.
                    area = area Or CLng(Val(dr(0) & ""))
                End While
            End Using
        End Using
        Return area
    End Function

    ''' <summary>
    ''' With PadTRS, a value typed as a bare number is padded with zeros as FormatTwp/FormatRge
    ''' store it ("max_twp_digits"/"max_rge_digits"; sections to 2 digits).
    ''' </summary>
    Private Function PadTRSValue(ByVal value As String, ByVal digitsOption As String) As String
        value = (value & "").Trim.ToUpper
        ' Only when PadTRS is on and the value is numeric; anything else comes back trimmed and
        ' upper-cased.
        If PadTRS AndAlso value <> "" AndAlso IsNumeric(value) Then
            ' A missing option reads as "", so Val gives 0. PadLeft(0) then leaves the number
            ' unpadded.
            Dim width As Integer = If(digitsOption = "", 2, CInt(Val(ReadOption(digitsOption))))
            ' CInt(Val()) drops any zeros already typed, so "0012" with a width of 3 becomes
            ' "012".
            value = CInt(Val(value)).ToString.PadLeft(width, "0"c)
        End If
        Return value
    End Function

    ''' <summary>A field's value: a checked bool field finds "True", others the text anywhere.</summary>
    Public Sub AddExtendedFilter(ByVal fieldID As Integer, ByVal value As Object)
        ' The field name is read at add time, for the wording only.
        Dim name As String = LookupName("SELECT FieldName FROM CustomFields WHERE FieldID = ?", fieldID)
        ' A Boolean is compared exactly as CStr writes it ("True" or "False"); any other value is
        ' matched as text anywhere in the stored value.
        If TypeOf value Is Boolean Then
            AddFilter("EXISTS (SELECT 1 FROM CustomFieldValues V WHERE V.DocID = D.DocID AND V.FieldID = ? AND V.FieldValue = ?)",
                      name & " is " & CStr(value), fieldID, CStr(value))
        Else
            AddFilter("EXISTS (SELECT 1 FROM CustomFieldValues V WHERE V.DocID = D.DocID AND V.FieldID = ? AND V.FieldValue LIKE ?)",
                      name & " contains '" & CStr(value) & "'", fieldID, "%" & CStr(value) & "%")
        End If
    End Sub

    Public Sub AddFileNumberFilter(ByVal fileNumber As String)
        ' The file number is matched from its beginning.
        AddFilter("D.FileNumber LIKE ?", "File # begins with " & fileNumber, fileNumber & "%")
    End Sub

    Public Sub AddDocNotesFilter(ByVal notes As String)
        ' The notes are matched anywhere in the text.
        AddFilter("D.Notes LIKE ?", "Notes contain '" & notes & "'", "%" & notes & "%")
    End Sub

    Public Sub AddLegalNotesFilter(ByVal notes As String)
        ' Goes through AddLegalFilter, so it sets LegalsSearched and is applied by the tract
        ' report.
        AddLegalFilter("L.Notes LIKE ?", "Legal notes contain '" & notes & "'", New List(Of Object) From {"%" & notes & "%"})
    End Sub

    ''' <summary>The parcel (assessor) number, from its beginning.</summary>
    Public Sub AddAssessorNumberFilter(ByVal assessorNumber As String)
        ' Any of the document's parcel numbers may match, not only the first one shown in the
        ' results.
        AddFilter("EXISTS (SELECT 1 FROM AssessorNumbers A WHERE A.DocID = D.DocID AND A.AssessorNumber LIKE ?)",
                  "Parcel begins with " & assessorNumber, assessorNumber & "%")
    End Sub

    Public Sub AddCustom1Filter(ByVal value As String)
        ' The custom fields live on Legals, so they count as legal filters too.
        AddLegalFilter("L.Custom1 LIKE ?", "Custom 1 begins with " & value, New List(Of Object) From {value & "%"})
    End Sub

    Public Sub AddCustom2Filter(ByVal value As String)
        AddLegalFilter("L.Custom2 LIKE ?", "Custom 2 begins with " & value, New List(Of Object) From {value & "%"})
    End Sub

    Public Sub AddCustom3Filter(ByVal value As String)
        AddLegalFilter("L.Custom3 LIKE ?", "Custom 3 begins with " & value, New List(Of Object) From {value & "%"})
    End Sub

    ''' <summary>
    ''' Documents that relate to the given document: its number, book, page or volume as stored on
    ''' the relation, or those of the linked document.
    ''' </summary>
    Public Sub AddRelatedFilter(ByVal docNumber As Object, ByVal book As Object, ByVal page As Object, ByVal volCert As Object)
        ' The LEFT JOINs reach the linked document and its primary instrument, when the relation
        ' names one.
        Dim sql As String = "EXISTS (SELECT 1 FROM RelatedDocs R LEFT JOIN Documents RD ON RD.DocID = R.RelatedDocID " &
                            "LEFT JOIN DocInstruments RDI ON RDI.DocID = RD.DocID AND RDI.IsPrimary = 1 WHERE R.DocID = D.DocID"
        Dim values As New List(Of Object)
        Dim words As New List(Of String)
        ' Each entry is the relation's own column, the linked document's column, the typed value
        ' and the wording.
        For Each spec As String() In {New String() {"R.RelatedDocNumber", "RD.DocNumber", docNumber & "", "Doc #"},
                          New String() {"R.RelatedBook", "RDI.Book", book & "", "Book"},
                          New String() {"R.RelatedPage", "RDI.Page", page & "", "Page"},
                          New String() {"R.RelatedVolCert", "RDI.VolCert", volCert & "", "Volume"}}
            If spec(2).Trim <> "" Then
                ' Each part matches either the text stored on the relation or the linked
                ' document's value. For example, book "12" gives "(R.RelatedBook = ? OR RDI.Book =
                ' ?)", so the value is added twice.
                sql &= " AND (" & spec(0) & " = ? OR " & spec(1) & " = ?)"
                values.Add(spec(2).Trim) : values.Add(spec(2).Trim)
                words.Add(spec(3) & " " & spec(2).Trim)
            End If
        Next
        ' All given parts must hold on the same relation row; if every part is blank, nothing is
        ' added.
        If values.Count > 0 Then AddFilter(sql & ")", "Relates to " & String.Join(", ", words), values.ToArray)
    End Sub

#End Region

#Region "Query"

    ''' <summary>Runs the search in the background; QueryComplete follows with the rows.</summary>
    Public Sub StartQuery()
        ' A new worker for each call: DoWork runs GetDocs off the calling thread, and
        ' RunWorkerCompleted returns to the caller's synchronization context.
        Dim worker As New BackgroundWorker
        AddHandler worker.DoWork, Sub(s, e) e.Result = GetDocs()
        AddHandler worker.RunWorkerCompleted, Sub(s, e)
                                                  ' GetDocs catches its own errors, so a failure shows
                                                  ' as LastError with whatever rows were read. The
                                                  ' empty list here covers only an exception escaping
                                                  ' GetDocs.
                                                  RaiseEvent QueryComplete(If(e.Error Is Nothing, CType(e.Result, IList), New List(Of DocSearchResult)))
                                              End Sub
        worker.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' The documents matching every filter, oldest recording first, at most MaxResults of them,
    ''' each with its primary instrument, first grantor and grantee, first legal, first parcel and
    ''' extended field values. ResultsFound is set to the full count.
    ''' </summary>
    Public Function GetDocs() As IList
        Dim results As New List(Of DocSearchResult)
        ' Cleared first, so LastError always describes this run.
        _lastError = Nothing
        Try
            Dim values As New List(Of Object)
            ' The same WHERE text and values serve all three queries below, and each query adds
            ' its own parameters in front of them.
            Dim where As String = BuildWhere(values)
            Using con = OpenConnection()
                ' This count has no joins, so it counts each matching document once, before any
                ' row limit.
                Using cmd = AdminDb.Command(con, Nothing, "SELECT COUNT(*) FROM Documents D" & where, values.ToArray)
                    _resultsFound = CInt(cmd.ExecuteScalar)
                End Using

                Dim max As Integer = MaxResults
                If max < 0 Then
                    ' A missing option reads as 0. Any value under 50 gives 400, e.g. "30" gives
                    ' 400 and "1000" gives 1000. MaxResults of 0 skips TOP entirely.
                    max = CInt(Val(ReadOption("max_locate_docs")))
                    If max < 50 Then max = 400
                End If
                ' TOP (?) is the first placeholder in the text, which is why max is put in front
                ' of the filter values below.
                Dim sql As String = "SELECT " & If(max > 0, "TOP (?) ", "") &
                    "D.DocID, D.DocNumber, I.Name AS Instrument, D.DocumentDate, D.RecordDateTime, D.Pages, D.Consideration, " &
                    "DI.Book, DI.Page, DI.VolCert, GR.PartyName AS Grantor, GE.PartyName AS Grantee, C.CityName, S.SubdivisionName, " &
                    "L.Block, L.Lot, L.Twp, L.Rge, L.Sec, L.Legal, L.Notes AS LegalNotes, L.Custom1, L.Custom2, L.Custom3, " &
                    "(SELECT MIN(A.AssessorNumber) FROM AssessorNumbers A WHERE A.DocID = D.DocID) AS AssessorNumber, " &
                    "D.FileNumber, D.Notes, D.DateReturned, D.ValidatedDate, DP.DeptName " &
                    "FROM Documents D " &
                    "LEFT JOIN DocInstruments DI ON DI.DocID = D.DocID AND DI.IsPrimary = 1 " &
                    "LEFT JOIN Instruments I ON I.InstrumentID = DI.InstrumentID " &
                    "LEFT JOIN Parties GR ON GR.DocID = D.DocID AND GR.PartyType = 1 AND GR.SortOrder = 1 " &
                    "LEFT JOIN Parties GE ON GE.DocID = D.DocID AND GE.PartyType = 2 AND GE.SortOrder = 1 " &
                    "LEFT JOIN Legals L ON L.DocID = D.DocID AND L.Sort = 1 " &
                    "LEFT JOIN Cities C ON C.CityID = L.CityID " &
                    "LEFT JOIN Subdivisions S ON S.SubdivisionID = L.SubdivisionID " &
                    "LEFT JOIN Departments DP ON DP.DeptID = D.DepartmentID" &
                    where & " ORDER BY D.RecordDateTime, D.DocNumber"
                Dim byID As New Dictionary(Of Integer, DocSearchResult)
                ' The parameters are max first when TOP is used, then the filter values in
                ' BuildWhere order.
                Using cmd = AdminDb.Command(con, Nothing, sql, If(max > 0, {CObj(max)}.Concat(values), values).ToArray), dr = cmd.ExecuteReader
                    While dr.Read
                        Dim id As Integer = CInt(dr("DocID"))
                        ' The LEFT JOINs can repeat a document when several rows match a join (for
                        ' example, two legal rows with Sort 1); only its first row is kept.
                        If byID.ContainsKey(id) Then Continue While
                        ' Recorded and RecordTime both take RecordDateTime; the grid can show the
                        ' date and the time separately.
                        Dim r As New DocSearchResult With {
                            .DocID = id, .DocNumber = Text(dr("DocNumber")), .Instrument = Text(dr("Instrument")),
                            .DocumentDate = DateOrNothing(dr("DocumentDate")), .Recorded = DateOrNothing(dr("RecordDateTime")),
                            .RecordTime = DateOrNothing(dr("RecordDateTime")), .Book = Text(dr("Book")), .Page = Text(dr("Page")),
                            .VolCert = Text(dr("VolCert")), .Grantor = Text(dr("Grantor")), .Grantee = Text(dr("Grantee")),
                            .CityName = Text(dr("CityName")), .SubdivisionName = Text(dr("SubdivisionName")), .Block = Text(dr("Block")),
                            .Lot = Text(dr("Lot")), .Twp = Text(dr("Twp")), .Rge = Text(dr("Rge")), .Sec = Text(dr("Sec")),
                            .Legal = Text(dr("Legal")), .LegalNotes = Text(dr("LegalNotes")), .Custom1 = Text(dr("Custom1")),
                            .Custom2 = Text(dr("Custom2")), .Custom3 = Text(dr("Custom3")), .AssessorNumber = Text(dr("AssessorNumber")),
                            .FileNumber = Text(dr("FileNumber")), .DocNotes = Text(dr("Notes")), .DateReturned = DateOrNothing(dr("DateReturned")),
                            .ValidatedDate = DateOrNothing(dr("ValidatedDate")), .Department = Text(dr("DeptName"))}
                        ' Pages and Consideration stay Nothing for NULL columns.
                        If Not IsDBNull(dr("Pages")) Then r.Pages = CInt(dr("Pages"))
                        If Not IsDBNull(dr("Consideration")) Then r.Consideration = CDec(dr("Consideration"))
                        byID.Add(id, r)
                        results.Add(r)
                    End While
                End Using

                If results.Count > 0 Then
                    ' Reads the extended values of every matching document, not only the returned
                    ' rows. TryGetValue drops those beyond the row limit.
                    Using cmd = AdminDb.Command(con, Nothing, "SELECT V.DocID, V.FieldID, V.FieldValue FROM CustomFieldValues V WHERE V.DocID IN (SELECT D.DocID FROM Documents D" & where & ")", values.ToArray),
                          dr = cmd.ExecuteReader
                        While dr.Read
                            Dim r As DocSearchResult = Nothing
                            If byID.TryGetValue(CInt(dr("DocID")), r) Then r.Extended(CInt(dr("FieldID"))) = Text(dr("FieldValue"))
                        End While
                    End Using
                End If
            End Using
        Catch ex As Exception
            ' Rows already read are still returned alongside the error.
            _lastError = ex
            Debug.WriteLine("Document search failed: " & ex.Message)
        End Try
        Return results
    End Function

    ''' <summary>
    ''' " WHERE ..." joining every filter, and, with no department chosen, the user's own
    ''' departments when the user belongs to any.
    ''' </summary>
    Private Function BuildWhere(ByVal values As List(Of Object)) As String
        Dim conds As New List(Of String)
        ' Each condition is parenthesised so an OR inside it cannot mix with the AND that joins
        ' the filters.
        For Each f As Filter In _filters
            conds.Add("(" & f.Condition & ")")
            values.AddRange(f.Values)
        Next
        ' Only AddDepartmentFilter writes a condition starting "D.DepartmentID". If a department
        ' was chosen, the user's own departments are not added.
        If Not _filters.Any(Function(f) f.Condition.StartsWith("D.DepartmentID")) Then
            Dim user As Integer = CurrentUserID()
            ' A user in no department is not restricted. Otherwise the subquery limits results to
            ' the user's departments, using the same user id.
            If GetUserDepts().Any Then
                conds.Add("D.DepartmentID IN (SELECT UD.DeptID FROM UserDept UD WHERE UD.UserID = ?)")
                values.Add(user)
            End If
        End If
        ' With no condition, the queries run without a WHERE.
        If conds.Count = 0 Then Return ""
        Return " WHERE " & String.Join(" AND ", conds)
    End Function

    ''' <summary>The search's criteria in words, one after another, for the results and the report.</summary>
    Public Function GetCriteriaString() As String
        ' E.g. "Doc # A100; Grantor begins with 'SMITH'".
        Return String.Join("; ", _filters.Select(Function(f) f.Description))
    End Function

    ''' <summary>
    ''' For the tract report: a condition on Legals naming the legal rows of the found documents that
    ''' meet the legal criteria ("Legals.LegalID IN (...)"), or "" when no legal was searched.
    ''' </summary>
    Public Function GetTractReportSQL() As String
        If _legalFilters.Count = 0 Then Return ""
        Dim values As New List(Of Object)
        ' The documents are chosen by every filter, just as GetDocs chooses them.
        Dim where As String = BuildWhere(values)
        Dim sql As String = "SELECT L.LegalID FROM Legals L WHERE L.DocID IN (SELECT D.DocID FROM Documents D" & where & ")"
        ' The bare legal conditions then narrow the result to legal rows that meet them
        ' themselves; a document's other legals are left out. Their values follow the WHERE
        ' values, matching the placeholder order.
        For Each f As Filter In _legalFilters
            sql &= " AND " & f.Condition
            values.AddRange(f.Values)
        Next
        Dim ids As New List(Of String)
        Using con = OpenConnection(), cmd = AdminDb.Command(con, Nothing, sql, values.ToArray), dr = cmd.ExecuteReader
            While dr.Read
                ids.Add(CInt(dr(0)).ToString)
            End While
        End Using
        ' "0" keeps the IN list valid SQL when no legal row matched.
        If ids.Count = 0 Then ids.Add("0")
        Return "Legals.LegalID IN (" & String.Join(", ", ids) & ")"
    End Function

#End Region

#Region "Look-ups"

    ''' <summary>One document for the details sidebar: its fields, all its parties and legals.</summary>
    Public Function GetDocDetails(ByVal docID As Integer) As DocumentDetail
        Dim d As New DocumentDetail With {.DocID = docID}
        Using con = OpenConnection()
            Using cmd = AdminDb.Command(con, Nothing, "SELECT D.DocNumber, D.RecordDateTime, D.DocumentDate, D.Pages, D.Consideration, D.Notes, D.FileNumber, " &
                                        "I.Name AS Instrument, DI.Book, DI.Page, DI.VolCert, DP.DeptName FROM Documents D " &
                                        "LEFT JOIN DocInstruments DI ON DI.DocID = D.DocID AND DI.IsPrimary = 1 " &
                                        "LEFT JOIN Instruments I ON I.InstrumentID = DI.InstrumentID " &
                                        "LEFT JOIN Departments DP ON DP.DeptID = D.DepartmentID WHERE D.DocID = ?", docID),
                  dr = cmd.ExecuteReader
                ' Returning inside the Using blocks still closes the reader and the connection; an
                ' unknown DocID gives Nothing.
                If Not dr.Read Then Return Nothing
                d.DocNumber = Text(dr("DocNumber")) : d.Instrument = Text(dr("Instrument"))
                d.Recorded = DateOrNothing(dr("RecordDateTime")) : d.DocumentDate = DateOrNothing(dr("DocumentDate"))
                d.Book = Text(dr("Book")) : d.Page = Text(dr("Page")) : d.VolCert = Text(dr("VolCert"))
                d.Notes = Text(dr("Notes")) : d.FileNumber = Text(dr("FileNumber")) : d.Department = Text(dr("DeptName"))
                If Not IsDBNull(dr("Pages")) Then d.Pages = CInt(dr("Pages"))
                If Not IsDBNull(dr("Consideration")) Then d.Consideration = CDec(dr("Consideration"))
            End Using
            Using cmd = AdminDb.Command(con, Nothing, "SELECT PartyName, PartyType FROM Parties WHERE DocID = ? ORDER BY PartyType, SortOrder", docID),
                  dr = cmd.ExecuteReader
                While dr.Read
                    ' Any party type other than Grantor is listed as a grantee.
                    If Val(dr("PartyType") & "") = PartyType.Grantor Then d.Grantors.Add(Text(dr("PartyName"))) Else d.Grantees.Add(Text(dr("PartyName")))
                End While
            End Using
            Using cmd = AdminDb.Command(con, Nothing, "SELECT L.Lot, L.Block, C.CityName, S.SubdivisionName, L.Twp, L.Rge, L.Sec, L.Legal FROM Legals L " &
                                        "LEFT JOIN Cities C ON C.CityID = L.CityID LEFT JOIN Subdivisions S ON S.SubdivisionID = L.SubdivisionID " &
                                        "WHERE L.DocID = ? ORDER BY L.Sort", docID),
                  dr = cmd.ExecuteReader
                While dr.Read
                    Dim parts As New List(Of String)
                    If Text(dr("Lot")) <> "" Then parts.Add("Lot " & Text(dr("Lot")))
                    If Text(dr("Block")) <> "" Then parts.Add("Block " & Text(dr("Block")))
                    If Text(dr("SubdivisionName")) <> "" Then parts.Add(Text(dr("SubdivisionName")))
                    If Text(dr("CityName")) <> "" Then parts.Add(Text(dr("CityName")))
                    ' Section, township and range joined by "-" with blanks skipped, e.g. Sec
                    ' "07", Twp "005", Rge "" give "07-005".
                    Dim trs As String = String.Join("-", {Text(dr("Sec")), Text(dr("Twp")), Text(dr("Rge"))}.Where(Function(s) s <> ""))
                    If trs <> "" Then parts.Add(trs)
                    If Text(dr("Legal")) <> "" Then parts.Add(Text(dr("Legal")))
                    ' A legal row with none of these fields set adds an empty string.
                    d.Legals.Add(String.Join(", ", parts))
                End While
            End Using
        End Using
        Return d
    End Function

    ''' <summary>
    ''' The documents this one relates to, with the linked document's number, book and page when the
    ''' relation names one (DocID 0 when it does not).
    ''' </summary>
    Public Function GetRelatedDocs(ByVal docID As Integer) As List(Of RelatedDocDetail)
        Dim list As New List(Of RelatedDocDetail)
        Using con = OpenConnection(), cmd = AdminDb.Command(con, Nothing,
                "SELECT R.RelatedDocID, R.RelatedDocNumber, R.RelatedBook, R.RelatedPage, RD.DocNumber, RDI.Book, RDI.Page, I.Name " &
                "FROM RelatedDocs R LEFT JOIN Documents RD ON RD.DocID = R.RelatedDocID " &
                "LEFT JOIN DocInstruments RDI ON RDI.DocID = RD.DocID AND RDI.IsPrimary = 1 " &
                "LEFT JOIN Instruments I ON I.InstrumentID = RDI.InstrumentID WHERE R.DocID = ? ORDER BY R.SortOrder", docID),
              dr = cmd.ExecuteReader
            While dr.Read
                ' A relation counts as linked when the join found a document. Otherwise the text
                ' stored on the relation is shown, with DocID 0.
                Dim linked As Boolean = Not IsDBNull(dr("DocNumber"))
                list.Add(New RelatedDocDetail With {
                    .DocID = If(linked, CInt(dr("RelatedDocID")), 0),
                    .DocNumber = If(linked, Text(dr("DocNumber")), Text(dr("RelatedDocNumber"))),
                    .Book = If(linked, Text(dr("Book")), Text(dr("RelatedBook"))),
                    .Page = If(linked, Text(dr("Page")), Text(dr("RelatedPage"))),
                    .Instrument = Text(dr("Name"))})
            End While
        End Using
        Return list
    End Function

    ''' <summary>The document's extended fields that hold a value.</summary>
    Public Function GetExtendedData(ByVal docID As Integer) As List(Of ExtendedFieldDetail)
        ' The inner join lists only fields that have a stored value row for the document, in field
        ' order.
        Return ReadFields("SELECT F.FieldID, F.FieldName, F.FieldType, V.FieldValue FROM CustomFieldValues V " &
                          "INNER JOIN CustomFields F ON F.FieldID = V.FieldID WHERE V.DocID = ? ORDER BY F.SortOrder", docID)
    End Function

    ''' <summary>The fields of a field set, with no value.</summary>
    Public Function GetExtendedFields(ByVal fieldSetID As Integer) As List(Of ExtendedFieldDetail)
        ' NULL AS FieldValue gives the same columns as GetExtendedData, so ReadFields serves both.
        Return ReadFields("SELECT FieldID, FieldName, FieldType, NULL AS FieldValue FROM CustomFields WHERE FieldGroupID = ? ORDER BY SortOrder", fieldSetID)
    End Function

    Private Function ReadFields(ByVal sql As String, ByVal id As Integer) As List(Of ExtendedFieldDetail)
        Dim list As New List(Of ExtendedFieldDetail)
        Using con = OpenConnection(), cmd = AdminDb.Command(con, Nothing, sql, id), dr = cmd.ExecuteReader
            While dr.Read
                ' Value keeps the stored object as read, or Nothing for NULL.
                list.Add(New ExtendedFieldDetail With {.FieldID = CInt(dr("FieldID")), .Name = Text(dr("FieldName")),
                                                       .Type = Text(dr("FieldType")), .Value = If(IsDBNull(dr("FieldValue")), Nothing, dr("FieldValue"))})
            End While
        End Using
        Return list
    End Function

    Public Function GetExtendedFieldSets() As List(Of ExtendedFieldSetDetail)
        Dim list As New List(Of ExtendedFieldSetDetail)
        Using con = OpenConnection(), cmd = AdminDb.Command(con, Nothing, "SELECT FieldGroupID, GroupName FROM CustomFieldGroups ORDER BY GroupName"),
              dr = cmd.ExecuteReader
            While dr.Read
                list.Add(New ExtendedFieldSetDetail With {.FieldSetID = CInt(dr("FieldGroupID")), .FieldSetName = Text(dr("GroupName"))})
            End While
        End Using
        Return list
    End Function

    ''' <summary>The departments the user belongs to (UserDept), by name.</summary>
    Public Function GetUserDepts() As List(Of Department)
        Dim list As New List(Of Department)
        ' Uses CurrentUserID, so a UserID set on the engine overrides the current user here and in
        ' BuildWhere.
        Using con = OpenConnection(), cmd = AdminDb.Command(con, Nothing, "SELECT DP.DeptID, DP.DeptName FROM Departments DP INNER JOIN UserDept UD ON UD.DeptID = DP.DeptID " &
                                                            "WHERE UD.UserID = ? ORDER BY DP.DeptName", CurrentUserID()),
              dr = cmd.ExecuteReader
            While dr.Read
                list.Add(New Department With {.DeptID = CInt(dr("DeptID")), .DeptName = Text(dr("DeptName"))})
            End While
        End Using
        Return list
    End Function

    ''' <summary>Reads the departments' validated-through dates in the background.</summary>
    Public Sub Start() Implements IProgressableReadOnly.Start
        Dim worker As New BackgroundWorker
        ' Appending "" turns a Nothing result into "".
        AddHandler worker.DoWork, Sub(s, e) e.Result = GetValidatedRecordDatesString() & ""
        AddHandler worker.RunWorkerCompleted, Sub(s, e)
                                                  ' The display changes only on a non-empty result;
                                                  ' otherwise it keeps its earlier value.
                                                  If e.Error Is Nothing AndAlso CStr(e.Result) <> "" Then _validatedDisplay = "Validated through " & CStr(e.Result)
                                                  RaiseEvent ProcessComplete(Me, e)
                                              End Sub
        worker.RunWorkerAsync()
    End Sub

#End Region

#Region "Data helpers"

    Private Function OpenConnection() As OleDbConnection
        ' Each call opens a new connection, which the caller disposes through Using.
        Dim con As New OleDbConnection(If(ConnectionString, DBConStr))
        con.Open()
        Return con
    End Function

    Private Function CurrentUserID() As Integer
        ' With the default UserID of -1, the current user is used when there is one; otherwise -1
        ' is returned, which matches no UserDept rows.
        If UserID < 0 AndAlso CurrentUser IsNot Nothing Then Return CurrentUser.UserID
        Return UserID
    End Function

    Private Function ReadOption(ByVal key As String) As String
        Using con = OpenConnection(), cmd = AdminDb.Command(con, Nothing, "SELECT OptionValue FROM Options WHERE OptionKey = ?", key)
            ' A missing option row gives Nothing, which appending "" turns into "".
            Return cmd.ExecuteScalar & ""
        End Using
    End Function

    Private Function LookupName(ByVal sql As String, ByVal id As Integer) As String
        Using con = OpenConnection(), cmd = AdminDb.Command(con, Nothing, sql, id)
            ' Each look-up opens its own connection at the moment a filter is added.
            Return cmd.ExecuteScalar & ""
        End Using
    End Function

    Private Shared Function Text(ByVal value As Object) As String
        ' DBNull becomes "", and any other value becomes its text.
        Return If(IsDBNull(value), "", value & "")
    End Function

    Private Shared Function DateOrNothing(ByVal value As Object) As Date?
        ' NULL and Nothing both give an empty Date?; anything else must convert to a date.
        If IsDBNull(value) OrElse value Is Nothing Then Return Nothing
        Return CDate(value)
    End Function

#End Region

End Class

''' <summary>
''' One row of the results grid. Extended holds the document's extended field values by field id,
''' which the grid's "xt_" columns read through the indexer ("[42]").
''' </summary>
Public Class DocSearchResult
    Public Property DocID As Integer
    Public Property DocNumber As String
    Public Property Instrument As String
    Public Property DocumentDate As Date?
    ''' <summary>
    ''' Filled from the same RecordDateTime column as RecordTime.
    ''' </summary>
    Public Property Recorded As Date?
    Public Property RecordTime As Date?
    ''' <summary>
    ''' Nothing when the stored column is NULL, as is Consideration.
    ''' </summary>
    Public Property Pages As Integer?
    Public Property Consideration As Decimal?
    Public Property Book As String
    Public Property Page As String
    Public Property VolCert As String
    Public Property Grantor As String
    Public Property Grantee As String
    Public Property CityName As String
    Public Property SubdivisionName As String
    Public Property Block As String
    Public Property Lot As String
    Public Property Twp As String
    Public Property Rge As String
    Public Property Sec As String
    Public Property Legal As String
    Public Property LegalNotes As String
    Public Property Custom1 As String
    Public Property Custom2 As String
    Public Property Custom3 As String
    Public Property AssessorNumber As String
    Public Property FileNumber As String
    Public Property DocNotes As String
    Public Property DateReturned As Date?
    Public Property ValidatedDate As Date?
    Public Property Department As String
    ''' <summary>
    ''' Filled by GetDocs from CustomFieldValues, keyed by field id.
    ''' </summary>
    Public ReadOnly Property Extended As New Dictionary(Of Integer, String)

    ''' <summary>
    ''' Returns Nothing for a field the document has no value for, instead of throwing.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal fieldID As Integer) As String
        Get
            Dim value As String = Nothing
            Extended.TryGetValue(fieldID, value)
            Return value
        End Get
    End Property
End Class

''' <summary>A document as the details sidebar shows it.</summary>
Public Class DocumentDetail
    Public Property DocID As Integer
    Public Property DocNumber As String
    Public Property Instrument As String
    Public Property Recorded As Date?
    Public Property DocumentDate As Date?
    Public Property Book As String
    Public Property Page As String
    Public Property VolCert As String
    Public Property Pages As Integer?
    Public Property Consideration As Decimal?
    Public Property FileNumber As String
    Public Property Department As String
    Public Property Notes As String
    ''' <summary>
    ''' Filled by GetDocDetails in party type and sort order; every non-grantor type goes to
    ''' Grantees.
    ''' </summary>
    Public ReadOnly Property Grantors As New List(Of String)
    Public ReadOnly Property Grantees As New List(Of String)
    ''' <summary>
    ''' Each entry is one legal row joined into text, in Sort order.
    ''' </summary>
    Public ReadOnly Property Legals As New List(Of String)
End Class

''' <summary>A document that another one relates to; DocID is 0 when it is not in the system.</summary>
Public Class RelatedDocDetail
    Public Property DocID As Integer
    Public Property DocNumber As String
    Public Property Book As String
    Public Property Page As String
    Public Property Instrument As String

    Public Overrides Function ToString() As String
        ' E.g. DocNumber "A100", Book "12", Page "34", Instrument "DEED" give "A100 (12/34) DEED".
        ' A Nothing instrument compares equal to "" in VB, so no suffix is added.
        Return DocNumber & If(Book & Page <> "", " (" & Book & "/" & Page & ")", "") & If(Instrument <> "", " " & Instrument, "")
    End Function
End Class
