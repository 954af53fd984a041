' Stand-in for DataDynamics ActiveReports: the ActiveReport base class and its run engine, written
' from the calls in DocuPro. Run walks the DataSource record by record, fills Fields and the bound
' controls, raises the report and section events in order, keeps the summaries, breaks groups on
' their DataField, runs subreports and lays the sections out into the pages of Document.
Imports System.Collections
Imports System.ComponentModel
Imports System.Data
Imports System.Drawing
Imports DataDynamics.ActiveReports.Document

Namespace DataDynamics.ActiveReports

    Public Class Field
        Public Property Name As String
        Public Property Value As Object
    End Class

    Public Class FieldCollection
        Inherits System.Collections.ObjectModel.Collection(Of Field)

        ''' <summary>The field of that name; an unknown name adds an empty field (as for unbound data).</summary>
        Default Public Overloads ReadOnly Property Item(ByVal name As String) As Field
            Get
                Dim f = Me.FirstOrDefault(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase))
                If f Is Nothing Then
                    f = New Field With {.Name = name}
                    Add(f)
                End If
                Return f
            End Get
        End Property

        Public Overloads Function Contains(ByVal name As String) As Boolean
            Return Me.Any(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Public Class Margins
        Public Property Top As Single = 1
        Public Property Bottom As Single = 1
        Public Property Left As Single = 1
        Public Property Right As Single = 1
    End Class

    ''' <summary>Paper and margins in inches.</summary>
    Public Class PageSettings
        Public ReadOnly Property Margins As New Margins
        Public Property PaperWidth As Single = 8.5
        Public Property PaperHeight As Single = 11
        Public Property Orientation As PageOrientation = PageOrientation.Default
        Public Property PaperKind As System.Drawing.Printing.PaperKind = System.Drawing.Printing.PaperKind.Letter
        Public Property PaperName As String = ""
        Public Property DefaultPaperSize As Boolean = True
        Public Property MirrorMargins As Boolean

        ''' <summary>The page size as printed: landscape puts the long side across.</summary>
        Friend ReadOnly Property PageSize As SizeF
            Get
                Dim w = PaperWidth, h = PaperHeight
                If Orientation = PageOrientation.Landscape AndAlso w < h Then Return New SizeF(h, w)
                Return New SizeF(w, h)
            End Get
        End Property
    End Class

    Partial Public Class ActiveReport
        Inherits Component
        Implements ISupportInitialize

        Public Class FetchEventArgs
            Inherits EventArgs
            Public Property EOF As Boolean
        End Class

        Public Delegate Sub FetchEventHandler(ByVal sender As Object, ByVal eArgs As FetchEventArgs)

        Public Event ReportStart As EventHandler
        Public Event ReportEnd As EventHandler
        Public Event FetchData As FetchEventHandler
        Public Event NoData As EventHandler
        Public Event PageStart As EventHandler
        Public Event PageEnd As EventHandler

        Public Property DataSource As Object
        Public Property DataMember As String = ""
        Public ReadOnly Property Document As New Document.Document
        Public ReadOnly Property Fields As New FieldCollection
        Public Property ParentReport As ActiveReport
        Public ReadOnly Property PageSettings As New PageSettings
        Public ReadOnly Property Sections As SectionCollection
        Public ReadOnly Property StyleSheet As New Global.DDCssLib.StyleSheet
        Public Property PrintWidth As Single = 6.5
        Public Property MasterReport As Boolean = True
        Public Property ShowParameterUI As Boolean = True

        Public Sub New()
            Sections = New SectionCollection(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ' ---- run state ----
        Private _embedded As Boolean
        Private _items As List(Of PageItem)
        Private _y As Single, _bodyTop As Single, _bodyBottom As Single, _x0 As Single
        Private _page As Page
        Private _pageNumber As Integer
        Private _records As IList
        Private _current As Object
        Private _groups As List(Of GroupHeader)
        Private _footers As List(Of GroupFooter)
        Private _groupKeys As Object()
        Private _groupOpen As Boolean()
        Private _summaries As List(Of TextBox)
        Private _pageSections As List(Of Object())
        Private _pageHeader As PageHeader, _pageFooter As PageFooter
        Private _width As Single

        ''' <summary>Runs the report into Document.Pages.</summary>
        Public Sub Run()
            _embedded = False
            Document.Pages.Clear()
            Document.Bookmarks.Clear()
            Execute(PrintWidth)
        End Sub

        ''' <summary>Runs this report inside a parent's SubReport control: no pages, no page header or footer.</summary>
        Friend Function RunEmbedded(ByVal parent As ActiveReport, ByVal width As Single, ByRef height As Single) As List(Of PageItem)
            ParentReport = parent
            _embedded = True
            _items = New List(Of PageItem)
            _y = 0
            Execute(width)
            height = _y
            Return _items
        End Function

        Private Sub Execute(ByVal width As Single)
            _width = width
            Dim rh = Sections.OfType(Of ReportHeader).FirstOrDefault()
            Dim rf = Sections.OfType(Of ReportFooter).FirstOrDefault()
            Dim detail = Sections.OfType(Of Detail).FirstOrDefault()
            _pageHeader = Sections.OfType(Of PageHeader).FirstOrDefault()
            _pageFooter = Sections.OfType(Of PageFooter).FirstOrDefault()
            _groups = Sections.OfType(Of GroupHeader).ToList()
            ' Footers stand in reverse order of their headers: the last footer closes the first group.
            _footers = Sections.OfType(Of GroupFooter).Reverse().ToList()
            _groupKeys = New Object(_groups.Count - 1) {}
            _groupOpen = New Boolean(_groups.Count - 1) {}
            _summaries = Sections.SelectMany(Function(s) s.Controls.OfType(Of TextBox)()).
                Where(Function(t) t.SummaryType <> SummaryType.None AndAlso t.SummaryType <> SummaryType.PageCount).ToList()
            For Each t In _summaries
                t.ResetSummary()
            Next
            _pageSections = New List(Of Object())
            _pageNumber = 0
            _current = Nothing
            _records = Nothing

            RaiseEvent ReportStart(Me, EventArgs.Empty)
            LoadRecords()

            If Not _embedded Then StartPage()
            PrintSection(rh)

            Dim bound = _records IsNot Nothing
            If bound AndAlso _records.Count = 0 Then RaiseEvent NoData(Me, EventArgs.Empty)
            Dim index As Integer = 0
            Do
                Dim e As New FetchEventArgs With {.EOF = If(bound, index >= _records.Count, index > 0)}
                If bound AndAlso Not e.EOF Then SetRecord(index)
                RaiseEvent FetchData(Me, e)
                If e.EOF OrElse (bound AndAlso index >= _records.Count) Then Exit Do

                ' The first group whose key changed closes (with the previous record's values) and reopens.
                Dim level = _groups.Count
                For i = 0 To _groups.Count - 1
                    Dim key = If(_groups(i).DataField = "", Nothing, FieldValue(_groups(i).DataField))
                    If Not _groupOpen(i) OrElse Not Object.Equals(key, _groupKeys(i)) Then
                        level = Math.Min(level, i)
                    End If
                    _groupKeys(i) = key
                Next
                If index > 0 AndAlso level < _groups.Count Then
                    If bound Then SetRecord(index - 1)
                    CloseGroups(level)
                    If bound Then SetRecord(index)
                End If
                OpenGroups(level)

                For Each t In _summaries
                    t.Accumulate(If(t.DataField = "", 1, FieldValue(t.DataField)))
                Next
                PrintSection(detail)
                index += 1
            Loop
            If index > 0 Then
                If bound Then SetRecord(index - 1)
                CloseGroups(0)
            End If
            PrintSection(rf)

            If Not _embedded Then
                EndPage()
                FinishPages()
            End If
            RaiseEvent ReportEnd(Me, EventArgs.Empty)
        End Sub

        Private Sub OpenGroups(ByVal level As Integer)
            For i = level To _groups.Count - 1
                Dim gh = _groups(i)
                For Each t In _summaries
                    If t.SummaryType = SummaryType.SubTotal AndAlso t.SummaryRunning <> SummaryRunning.All AndAlso SummaryGroupIndex(t) = i Then t.ResetSummary()
                Next
                If Not _embedded AndAlso (gh.NewPage = NewPage.Before OrElse gh.NewPage = NewPage.BeforeAfter) AndAlso _y > _bodyTop Then BreakPage()
                If Not _embedded AndAlso gh.GroupKeepTogether <> GroupKeepTogether.None AndAlso _y > _bodyTop Then
                    ' The header stays with its first detail.
                    Dim d = Sections.OfType(Of Detail).FirstOrDefault()
                    ' Here any GroupKeepTogether other than None only keeps the header with its
                    ' first detail, unlike ActiveReports, where All keeps the whole group on one
                    ' page.
                    If _y + gh.Height + If(d IsNot Nothing, d.Height, 0) > _bodyBottom Then BreakPage()
                End If
                _groupOpen(i) = True
                PrintSection(gh)
            Next
        End Sub

        Private Sub CloseGroups(ByVal level As Integer)
            For i = _groups.Count - 1 To level Step -1
                If i < _footers.Count Then PrintSection(_footers(i))
                _groupOpen(i) = False
                If Not _embedded AndAlso i < _footers.Count AndAlso (_footers(i).NewPage = NewPage.After OrElse _footers(i).NewPage = NewPage.BeforeAfter) Then BreakPage()
            Next
        End Sub

        ''' <summary>The group a subtotal restarts with: SummaryGroup, else the group of the footer or header holding it, else the innermost.</summary>
        Private Function SummaryGroupIndex(ByVal t As TextBox) As Integer
            If t.SummaryGroup <> "" Then Return _groups.FindIndex(Function(g) String.Equals(g.Name, t.SummaryGroup, StringComparison.OrdinalIgnoreCase))
            If TypeOf t.Section Is GroupFooter Then Return _footers.IndexOf(DirectCast(t.Section, GroupFooter))
            If TypeOf t.Section Is GroupHeader Then Return _groups.IndexOf(DirectCast(t.Section, GroupHeader))
            Return _groups.Count - 1
        End Function

        ' ---- pages ----
        Private Sub StartPage()
            Dim size = PageSettings.PageSize
            _page = New Page With {.Width = size.Width, .Height = size.Height}
            Document.Pages.Add(_page)
            _pageNumber += 1
            _page.PageNumber = _pageNumber
            _items = _page.Items
            _x0 = PageSettings.Margins.Left
            If PageSettings.MirrorMargins AndAlso _pageNumber Mod 2 = 0 Then _x0 = PageSettings.Margins.Right
            For Each t In _summaries
                If t.SummaryType = SummaryType.PageTotal AndAlso t.SummaryRunning <> SummaryRunning.All Then t.ResetSummary()
            Next
            RaiseEvent PageStart(Me, EventArgs.Empty)
            _y = PageSettings.Margins.Top
            _bodyBottom = size.Height - PageSettings.Margins.Bottom - If(_pageFooter IsNot Nothing, _pageFooter.Height, 0)
            If _pageHeader IsNot Nothing Then
                BindSection(_pageHeader)
                _pageHeader.RaiseFormat()
                If _pageHeader.Visible Then
                    _pageSections.Add(New Object() {_page, _pageHeader, _pageHeader.SaveState(), _y, _x0})
                    _y += _pageHeader.Height
                End If
            End If
            _bodyTop = _y
            ' Open groups that repeat on each page print their header again, without events.
            For i = 0 To _groups.Count - 1
                If _groupOpen(i) AndAlso _groups(i).RepeatStyle <> RepeatStyle.None Then PrintSection(_groups(i), False)
            Next
            _bodyTop = _y
        End Sub

        Private Sub EndPage()
            If _pageFooter IsNot Nothing Then
                BindSection(_pageFooter)
                _pageFooter.RaiseFormat()
                _pageSections.Add(New Object() {_page, _pageFooter, _pageFooter.SaveState(), _page.Height - PageSettings.Margins.Bottom - _pageFooter.Height, _x0})
            End If
            RaiseEvent PageEnd(Me, EventArgs.Empty)
        End Sub

        Private Sub BreakPage()
            EndPage()
            StartPage()
        End Sub

        ''' <summary>
        ''' Once the page count is known, the page headers and footers are drawn: each gets back its
        ''' state from its page, its page-count boxes get "this page" (running) or "all pages", and
        ''' then BeforePrint runs, so "Page N of M" text can be built there.
        ''' </summary>
        Private Sub FinishPages()
            Dim total = Document.Pages.Count
            For Each p In _pageSections
                Dim pg = DirectCast(p(0), Page), sec = DirectCast(p(1), Section)
                sec.RestoreState(DirectCast(p(2), Object()))
                For Each t In sec.Controls.OfType(Of TextBox)().Where(Function(x) x.SummaryType = SummaryType.PageCount)
                    t.Value = If(t.SummaryRunning = SummaryRunning.None, total, pg.PageNumber)
                Next
                sec.RaiseBeforePrint()
                If sec.Visible Then
                    Dim items As New List(Of PageItem)
                    RenderSection(sec, items, CSng(p(4)), CSng(p(3)), MeasureSection(sec))
                    If TypeOf sec Is PageHeader Then pg.Items.InsertRange(0, items) Else pg.Items.AddRange(items)
                End If
                sec.RaiseAfterPrint()
            Next
            For Each pg In Document.Pages
                For Each ti In pg.Items.OfType(Of TextItem)().Where(Function(x) x.TotalPagesFormat IsNot Nothing)
                    ti.Text = ValueText(total, ti.TotalPagesFormat)
                Next
            Next
        End Sub

        ' ---- sections ----
        Private Sub BindSection(ByVal sec As Section)
            For Each c In sec.Controls
                Dim t = TryCast(c, TextBox)
                If t IsNot Nothing AndAlso t.SummaryType = SummaryType.PageCount Then
                    Dim running = t.SummaryRunning <> SummaryRunning.None
                    t.TotalPagesPending = Not running AndAlso Not (TypeOf sec Is PageHeader OrElse TypeOf sec Is PageFooter)
                    t.Value = If(running OrElse Not t.TotalPagesPending, CObj(RootReport()._pageNumber), Nothing)
                ElseIf t IsNot Nothing AndAlso t.SummaryType <> SummaryType.None Then
                    t.Value = t.SummaryResult()
                ElseIf c.DataField <> "" AndAlso Not TypeOf c Is SubReport Then
                    c.Bind(FieldValue(c.DataField))
                End If
                If TypeOf c Is RichTextBox Then DirectCast(c, RichTextBox).ReplaceFields(Me)
            Next
        End Sub

        ''' <summary>Heights of the visible controls and the shift each gets from growing controls above it.</summary>
        Private Function MeasureSection(ByVal sec As Section) As Dictionary(Of ARControl, SizeF)
            Dim result As New Dictionary(Of ARControl, SizeF)
            Dim visible = sec.Controls.Where(Function(c) c.Visible).ToList()
            Dim heights = visible.ToDictionary(Function(c) c, Function(c) c.Measure(Me))
            For Each c In visible
                Dim shift As Single = 0
                For Each g In visible
                    Dim grow = heights(g) - g.Height
                    If g IsNot c AndAlso grow <> 0 AndAlso c.Top >= g.Top + g.Height - 0.001 Then shift = Math.Max(shift, grow)
                Next
                result(c) = New SizeF(shift, heights(c))
            Next
            Return result
        End Function

        Private Function SectionHeight(ByVal sec As Section, ByVal m As Dictionary(Of ARControl, SizeF)) As Single
            Dim bottom As Single = 0
            For Each kv In m
                If Not TypeOf kv.Key Is PageBreak Then bottom = Math.Max(bottom, kv.Key.Top + kv.Value.Width + kv.Value.Height)
            Next
            Dim h = sec.Height
            If sec.CanGrow AndAlso bottom > h Then h = bottom
            If sec.CanShrink AndAlso bottom < h Then h = bottom
            Return h
        End Function

        Private Sub RenderSection(ByVal sec As Section, ByVal items As List(Of PageItem), ByVal x As Single, ByVal y As Single, ByVal m As Dictionary(Of ARControl, SizeF))
            Dim h = SectionHeight(sec, m)
            If sec.BackColor.A > 0 AndAlso sec.BackColor <> Color.White Then
                items.Add(New RectItem With {.Bounds = New RectangleF(x, y, _width, h), .Fill = sec.BackColor})
            End If
            For Each c In sec.Controls
                If m.ContainsKey(c) AndAlso c.Visible Then c.Render(items, x, y + m(c).Width, m(c).Height, Me)
            Next
        End Sub

        ''' <summary>Binds, formats, measures, places (breaking pages as needed) and draws one section.</summary>
        Private Sub PrintSection(ByVal sec As Section, Optional ByVal raiseEvents As Boolean = True)
            If sec Is Nothing Then Return
            BindSection(sec)
            If raiseEvents Then sec.RaiseFormat()
            If Not sec.Visible Then Return
            Dim m = MeasureSection(sec)
            Dim h = SectionHeight(sec, m)
            If Not _embedded AndAlso raiseEvents Then
                If (sec.NewPage = NewPage.Before OrElse sec.NewPage = NewPage.BeforeAfter) AndAlso _y > _bodyTop Then BreakPage()
                If _y + h > _bodyBottom AndAlso _y > _bodyTop AndAlso h <= _bodyBottom - _bodyTop Then BreakPage()
            End If
            If raiseEvents Then sec.RaiseBeforePrint()
            Dim items As New List(Of PageItem)
            RenderSection(sec, items, If(_embedded, 0, _x0), 0, m)
            PlaceItems(items, h)
            If raiseEvents Then sec.RaiseAfterPrint()
            If Not _embedded AndAlso raiseEvents AndAlso (sec.NewPage = NewPage.After OrElse sec.NewPage = NewPage.BeforeAfter) AndAlso Not TypeOf sec Is GroupFooter Then BreakPage()
        End Sub

        ''' <summary>Puts a section's items at the current position; a section too tall for the page continues on the next.</summary>
        Private Sub PlaceItems(ByVal items As List(Of PageItem), ByVal h As Single)
            If _embedded OrElse (_y + h <= _bodyBottom + 0.001 AndAlso Not items.OfType(Of BreakItem).Any()) Then
                For Each it In items
                    If Not TypeOf it Is BreakItem Then _items.Add(it.Moved(0, _y))
                Next
                _y += h
                Return
            End If
            Dim offset As Single = 0
            For Each it In items.Where(Function(i) Not (TypeOf i Is RectItem AndAlso i.Bounds.Height >= h)).OrderBy(Function(i) i.Bounds.Top)
                Dim rel = it.Bounds.Top - offset
                If TypeOf it Is BreakItem Then
                    BreakPage()
                    offset = it.Bounds.Top
                    Continue For
                End If
                If _y + rel + it.Bounds.Height > _bodyBottom AndAlso rel > 0 Then
                    BreakPage()
                    offset = it.Bounds.Top
                End If
                _items.Add(it.Moved(0, _y - offset))
            Next
            _y += Math.Max(0, h - offset)
        End Sub

        Private Function RootReport() As ActiveReport
            Dim r = Me
            While r._embedded AndAlso r.ParentReport IsNot Nothing
                r = r.ParentReport
            End While
            Return r
        End Function

        ''' <summary>The number of the page being laid out.</summary>
        Public ReadOnly Property PageNumber As Integer
            Get
                Return RootReport()._pageNumber
            End Get
        End Property

        Friend Sub AddBookmark(ByVal text As String)
            Dim r = RootReport()
            r.Document.Bookmarks.Add(New KeyValuePair(Of String, Integer)(text, r._pageNumber))
        End Sub

        ' ---- data ----
        Private Sub LoadRecords()
            Dim src = DataSource, member = If(DataMember, "")
            If src Is Nothing AndAlso _embedded AndAlso ParentReport IsNot Nothing AndAlso member <> "" Then
                ' A subreport with no data of its own takes the parent record's member of that name.
                src = ParentReport.FieldValue(member)
                member = ""
            End If
            If src Is Nothing OrElse IsDBNull(src) Then Return
            If TypeOf src Is DataSet Then
                Dim ds = DirectCast(src, DataSet)
                Dim table = If(member <> "" AndAlso ds.Tables.Contains(member), ds.Tables(member), If(ds.Tables.Count > 0, ds.Tables(0), Nothing))
                If table Is Nothing Then Return
                src = table
            End If
            If TypeOf src Is DataTable Then src = DirectCast(src, DataTable).DefaultView
            If TypeOf src Is IListSource Then src = DirectCast(src, IListSource).GetList()
            If TypeOf src Is IList Then
                _records = DirectCast(src, IList)
            ElseIf TypeOf src Is IEnumerable AndAlso Not TypeOf src Is String Then
                _records = DirectCast(src, IEnumerable).Cast(Of Object)().ToList()
            Else
                _records = New Object() {src}
            End If
            Fields.Clear()
            Dim names As New List(Of String)
            If TypeOf src Is DataView Then
                names.AddRange(DirectCast(src, DataView).Table.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName))
            ElseIf _records.Count > 0 AndAlso TypeOf _records(0) Is DataRow Then
                names.AddRange(DirectCast(_records(0), DataRow).Table.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName))
            ElseIf _records.Count > 0 AndAlso _records(0) IsNot Nothing Then
                names.AddRange(TypeDescriptor.GetProperties(_records(0)).Cast(Of PropertyDescriptor)().Select(Function(p) p.Name))
            End If
            For Each n In names
                Fields.Add(New Field With {.Name = n})
            Next
        End Sub

        Private Sub SetRecord(ByVal index As Integer)
            _current = _records(index)
            For Each f In Fields
                f.Value = RecordValue(_current, f.Name)
            Next
        End Sub

        Private Shared Function RecordValue(ByVal rec As Object, ByVal name As String) As Object
            If rec Is Nothing Then Return Nothing
            If TypeOf rec Is DataRowView Then
                Dim rv = DirectCast(rec, DataRowView)
                Return If(rv.Row.Table.Columns.Contains(name), rv(name), Nothing)
            End If
            If TypeOf rec Is DataRow Then
                Dim r = DirectCast(rec, DataRow)
                Return If(r.Table.Columns.Contains(name), r(name), Nothing)
            End If
            If TypeOf rec Is IDictionary Then Return DirectCast(rec, IDictionary)(name)
            Dim p = TypeDescriptor.GetProperties(rec).Find(name, True)
            Return If(p IsNot Nothing, p.GetValue(rec), Nothing)
        End Function

        ''' <summary>The value of a field of the current record, or of an expression "=a + ""text""".</summary>
        Friend Function FieldValue(ByVal name As String) As Object
            If name.StartsWith("=") Then Return Evaluate(name.Substring(1))
            Dim n = name.Trim("["c, "]"c)
            If _current IsNot Nothing Then
                Dim v = RecordValue(_current, n)
                If v IsNot Nothing Then Return v
            End If
            Return If(Fields.Contains(n), Fields(n).Value, Nothing)
        End Function

        ''' <summary>Field names, "string" and number literals joined by + or &amp;: text joins, numbers add.</summary>
        Private Function Evaluate(ByVal expr As String) As Object
            Dim parts As New List(Of Object)
            ' The stub reads only tokens: quoted strings, numbers, and bracketed or bare names. It
            ' skips the operators between them, so "=a - b" adds like "=a + b", and a function
            ' name is looked up as a field. ActiveReports, by contrast, evaluates the full
            ' expression.
            For Each m As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(expr, """((?:[^""]|"""")*)""|(\d+(?:\.\d+)?)|\[([^\]]+)\]|([A-Za-z_]\w*)")
                If m.Groups(1).Success Then
                    parts.Add(m.Groups(1).Value.Replace("""""", """"))
                ElseIf m.Groups(2).Success Then
                    parts.Add(Double.Parse(m.Groups(2).Value, Globalization.CultureInfo.InvariantCulture))
                Else
                    parts.Add(FieldValue(If(m.Groups(3).Success, m.Groups(3).Value, m.Groups(4).Value)))
                End If
            Next
            If parts.Count = 1 Then Return parts(0)
            If parts.All(Function(p) p IsNot Nothing AndAlso Not IsDBNull(p) AndAlso Not TypeOf p Is String AndAlso IsNumeric(p)) Then Return parts.Sum(Function(p) CDbl(p))
            Return String.Concat(parts.Select(Function(p) ValueText(p, Nothing)))
        End Function

        ''' <summary>A value as shown: empty for null, else through the OutputFormat (a .NET or VB format string).</summary>
        Friend Shared Function ValueText(ByVal v As Object, ByVal fmt As String) As String
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            If TypeOf v Is String Then Return DirectCast(v, String)
            If Not String.IsNullOrEmpty(fmt) Then
                Try
                    Return Microsoft.VisualBasic.Strings.Format(v, fmt)
                Catch ex As FormatException
                End Try
            End If
            Return CStr(v)
        End Function

    End Class

End Namespace

Namespace DDCssLib

    ''' <summary>A named style (CSS text) of a report, optionally based on another.</summary>
    Public Class StyleSheetRule
        Public Property Name As String
        Public Property Css As String
        Public Property ParentName As String
        Public Sub New(ByVal css As String, ByVal name As String)
            Me.Css = css : Me.Name = name
        End Sub
        Public Sub New(ByVal css As String, ByVal name As String, ByVal parentName As String)
            Me.New(css, name)
            Me.ParentName = parentName
        End Sub
    End Class

    Public Class StyleSheet
        Inherits System.Collections.ObjectModel.Collection(Of StyleSheetRule)

        ''' <summary>The CSS of a named style with its parents' CSS before it.</summary>
        Friend Function CssFor(ByVal name As String) As String
            Dim r = Me.LastOrDefault(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase))
            If r Is Nothing Then Return ""
            Return If(r.ParentName <> "" AndAlso r.ParentName <> name, CssFor(r.ParentName) & ";", "") & r.Css
        End Function
    End Class

End Namespace
