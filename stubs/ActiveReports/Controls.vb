' Stand-in for DataDynamics ActiveReports: the report controls (Label, TextBox, Line, Shape, Picture,
' RichTextBox, SubReport, PageBreak) that the report designers create, written from the calls in
' DocuPro. Each control measures itself and turns into drawn items of a page (see Document.vb).
Imports System.ComponentModel
Imports System.Drawing
Imports System.IO

Namespace DataDynamics.ActiveReports

    Public Enum SummaryType
        None = 0
        GrandTotal = 1
        PageTotal = 2
        SubTotal = 3
        PageCount = 4
    End Enum

    Public Enum SummaryRunning
        None = 0
        Group = 1
        All = 2
    End Enum

    ''' <summary>
    ''' Only these five functions exist in this stub, unlike ActiveReports, which also offers
    ''' variance, standard deviation and distinct-value forms; any other number cast to this type
    ''' reaches the Case Else of SummaryResult and gives the sum.
    ''' </summary>
    Public Enum SummaryFunc
        Sum = 0
        Avg = 1
        Count = 2
        Min = 3
        Max = 4
    End Enum

    ''' <summary>
    ''' Stretch (1) is not defined in this stub, unlike ActiveReports, whose SizeModes has it; a
    ''' value of 1 matches neither branch of Picture.Render, so the image is drawn over the whole
    ''' control rectangle.
    ''' </summary>
    Public Enum SizeModes
        Clip = 0
        Zoom = 2
    End Enum

    ''' <summary>Padding in points: left, top, right, bottom.</summary>
    Public Structure PaddingEx
        Public Left As Integer, Top As Integer, Right As Integer, Bottom As Integer
        Public Sub New(ByVal left As Integer, ByVal top As Integer, ByVal right As Integer, ByVal bottom As Integer)
            Me.Left = left : Me.Top = top : Me.Right = right : Me.Bottom = bottom
        End Sub
    End Structure

    ''' <summary>Base of every report control; positions and sizes are in inches within the section.</summary>
    Public MustInherit Class ARControl
        Inherits Component
        Implements ISupportInitialize

        Private _name As String = ""
        Public Property Name As String
            Get
                Return _name
            End Get
            Set(ByVal value As String)
                _name = value
            End Set
        End Property
        Public Overridable Property Left As Single
        Public Overridable Property Top As Single
        Public Property Width As Single
        Public Property Height As Single
        Public Property Visible As Boolean = True
        Public Property DataField As String = ""
        Friend Section As Section

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>Takes the value of the bound field of the current record.</summary>
        Friend Overridable Sub Bind(ByVal value As Object)
        End Sub

        ''' <summary>Height the control needs (CanGrow controls and subreports may need more than Height).</summary>
        Friend Overridable Function Measure(ByVal rpt As ActiveReport) As Single
            Return Height
        End Function

        ''' <summary>Adds the drawn items of this control, placed with its top-left at (x, y) inches.</summary>
        Friend MustOverride Sub Render(ByVal items As List(Of Document.PageItem), ByVal x As Single, ByVal y As Single, ByVal h As Single, ByVal rpt As ActiveReport)

        Friend Overridable Function SaveState() As Object()
            Return New Object() {Left, Top, Width, Height, Visible}
        End Function
        Friend Overridable Sub RestoreState(ByVal s As Object())
            Left = s(0) : Top = s(1) : Width = s(2) : Height = s(3) : Visible = s(4)
        End Sub
    End Class

    ''' <summary>Text controls share the CSS-like Style string, padding and wrapping.</summary>
    Public MustInherit Class TextControl
        Inherits ARControl

        Public Property Style As String = ""
        Public Property HyperLink As String
        Public Property MultiLine As Boolean = True
        Public Property WordWrap As Boolean = True
        Public Property CanGrow As Boolean = True
        Public Property CanShrink As Boolean
        Public Property Padding As PaddingEx
        Public Property ClassName As String = "Normal"
        Public Overridable Property Text As String = ""

        Friend Function GetStyle(ByVal rpt As ActiveReport) As TextStyle
            Return TextStyle.Parse(If(rpt IsNot Nothing, rpt.StyleSheet.CssFor(ClassName), "") & ";" & Style)
        End Function

        Protected Function InnerWidth() As Single
            Return Math.Max(0.01F, Width - (Padding.Left + Padding.Right) / 72.0F)
        End Function

        Friend Overrides Function Measure(ByVal rpt As ActiveReport) As Single
            If Not CanGrow AndAlso Not CanShrink Then Return Height
            Dim st = GetStyle(rpt)
            Dim need As Single = TextStyle.MeasureHeight(Text, st, InnerWidth(), WordWrap) + (Padding.Top + Padding.Bottom) / 72.0F
            If String.IsNullOrEmpty(Text) Then need = 0
            If CanGrow AndAlso need > Height Then Return need
            If CanShrink AndAlso need < Height Then Return need
            Return Height
        End Function

        Friend Overrides Sub Render(ByVal items As List(Of Document.PageItem), ByVal x As Single, ByVal y As Single, ByVal h As Single, ByVal rpt As ActiveReport)
            Dim st = GetStyle(rpt)
            Dim r As New RectangleF(x + Left, y + Top, Width, h)
            If st.BackColor <> Color.Empty AndAlso st.BackColor <> Color.Transparent Then
                items.Add(New Document.RectItem With {.Bounds = r, .Fill = st.BackColor})
            End If
            If String.IsNullOrEmpty(Text) Then Return
            items.Add(New Document.TextItem With {
                .Bounds = New RectangleF(r.X + Padding.Left / 72.0F, r.Y + Padding.Top / 72.0F, InnerWidth(), Math.Max(0.01F, h - (Padding.Top + Padding.Bottom) / 72.0F)),
                .Text = Text, .Style = st, .Wrap = WordWrap})
        End Sub

        Friend Overrides Function SaveState() As Object()
            Return MyBase.SaveState().Concat(New Object() {Text, Style}).ToArray()
        End Function
        Friend Overrides Sub RestoreState(ByVal s As Object())
            MyBase.RestoreState(s)
            Text = s(5) : Style = s(6)
        End Sub
    End Class

    Public Class Label
        Inherits TextControl

        Public Sub New()
            CanGrow = False
        End Sub

        Friend Overrides Sub Bind(ByVal value As Object)
            Text = ActiveReport.ValueText(value, Nothing)
        End Sub
    End Class

    Public Class TextBox
        Inherits TextControl

        Private _value As Object
        Private _text As String = ""
        Public Property OutputFormat As String = ""
        Public Property SummaryType As SummaryType = SummaryType.None
        Public Property SummaryRunning As SummaryRunning = SummaryRunning.None
        Public Property SummaryFunc As SummaryFunc = SummaryFunc.Sum
        Public Property SummaryGroup As String = ""
        Public Property DistinctField As String = ""
        ' Running state of a summary: sum, count, min and max of the values seen.
        Friend SumValue As Double, CountValue As Integer, MinValue As Double?, MaxValue As Double?
        ' A box in a body section that shows the total page count, filled in once it is known.
        Friend TotalPagesPending As Boolean

        ''' <summary>Setting Text also sets Value to that string.</summary>
        Public Overrides Property Text As String
            Get
                Return _text
            End Get
            Set(ByVal v As String)
                _text = If(v, "")
                _value = v
            End Set
        End Property

        ''' <summary>Setting Value shows it through OutputFormat.</summary>
        Public Property Value As Object
            Get
                Return _value
            End Get
            Set(ByVal v As Object)
                _value = v
                _text = ActiveReport.ValueText(v, OutputFormat)
            End Set
        End Property

        Friend Overrides Sub Bind(ByVal value As Object)
            Me.Value = value
        End Sub

        Friend Sub ResetSummary()
            SumValue = 0 : CountValue = 0 : MinValue = Nothing : MaxValue = Nothing
        End Sub

        Friend Sub Accumulate(ByVal v As Object)
            If v Is Nothing OrElse IsDBNull(v) Then Return
            CountValue += 1
            Dim d As Double
            If TypeOf v Is Date Then Return
            If Double.TryParse(CStr(v), d) Then
                SumValue += d
                If Not MinValue.HasValue OrElse d < MinValue Then MinValue = d
                If Not MaxValue.HasValue OrElse d > MaxValue Then MaxValue = d
            End If
        End Sub

        Friend Function SummaryResult() As Object
            Select Case SummaryFunc
                Case SummaryFunc.Count : Return CountValue
                Case SummaryFunc.Avg : Return If(CountValue = 0, 0.0, SumValue / CountValue)
                Case SummaryFunc.Min : Return If(MinValue, 0.0)
                Case SummaryFunc.Max : Return If(MaxValue, 0.0)
                Case Else : Return SumValue
            End Select
        End Function

        Friend Overrides Sub Render(ByVal items As List(Of Document.PageItem), ByVal x As Single, ByVal y As Single, ByVal h As Single, ByVal rpt As ActiveReport)
            Dim n = items.Count
            MyBase.Render(items, x, y, h, rpt)
            If TotalPagesPending Then
                ' The text is replaced by the page total when the report ends.
                If items.Count = n Then items.Add(New Document.TextItem With {.Bounds = New RectangleF(x + Left, y + Top, Width, h), .Style = GetStyle(rpt), .Wrap = WordWrap})
                DirectCast(items(items.Count - 1), Document.TextItem).TotalPagesFormat = If(OutputFormat, "")
            End If
        End Sub

        Friend Overrides Function SaveState() As Object()
            Return MyBase.SaveState().Concat(New Object() {_value}).ToArray()
        End Function
        Friend Overrides Sub RestoreState(ByVal s As Object())
            MyBase.RestoreState(s)
            _value = s(7)
        End Sub
    End Class

    ''' <summary>Rich text: kept as RTF, drawn as its plain text in Font.</summary>
    Public Class RichTextBox
        Inherits TextControl

        Private _rtf As String = ""
        Public Property Font As Font = New Font("Arial", 10)
        Public Property AutoReplaceFields As Boolean

        Public Property RTF As String
            Get
                Return _rtf
            End Get
            Set(ByVal value As String)
                _rtf = If(value, "")
                MyBase.Text = RtfText(_rtf)
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                MyBase.Text = If(value, "")
                _rtf = "{\rtf1 " & MyBase.Text.Replace("\", "\\").Replace("{", "\{").Replace("}", "\}").Replace(vbCrLf, "\par ").Replace(vbLf, "\par ") & "}"
            End Set
        End Property

        Friend Overrides Sub Bind(ByVal value As Object)
            Dim s = ActiveReport.ValueText(value, Nothing)
            If s.TrimStart().StartsWith("{\rtf") Then RTF = s Else Text = s
        End Sub

        ''' <summary>With AutoReplaceFields, [FieldName] in the text takes that field's value.</summary>
        Friend Sub ReplaceFields(ByVal rpt As ActiveReport)
            If Not AutoReplaceFields Then Return
            Dim t = MyBase.Text
            For Each f As Field In rpt.Fields
                t = t.Replace("[" & f.Name & "]", ActiveReport.ValueText(f.Value, Nothing))
            Next
            MyBase.Text = t
        End Sub

        Friend Overrides Sub Render(ByVal items As List(Of Document.PageItem), ByVal x As Single, ByVal y As Single, ByVal h As Single, ByVal rpt As ActiveReport)
            If String.IsNullOrEmpty(Text) Then Return
            Dim st = GetStyle(rpt)
            ' The whole text takes this one Font, so bold, colour and size changes inside the RTF
            ' are lost, unlike ActiveReports, which draws each run with its own formatting.
            st.FontFamily = Font.FontFamily.Name : st.FontSize = Font.SizeInPoints : st.FontStyle = Font.Style
            items.Add(New Document.TextItem With {.Bounds = New RectangleF(x + Left, y + Top, Width, h), .Text = Text, .Style = st, .Wrap = True})
        End Sub

        Friend Overrides Function Measure(ByVal rpt As ActiveReport) As Single
            Dim st = GetStyle(rpt)
            st.FontFamily = Font.FontFamily.Name : st.FontSize = Font.SizeInPoints : st.FontStyle = Font.Style
            Dim need = If(Text = "", 0, TextStyle.MeasureHeight(Text, st, Width, True))
            If CanGrow AndAlso need > Height Then Return need
            If CanShrink AndAlso need < Height Then Return need
            Return Height
        End Function

        ''' <summary>Plain text of an RTF string: groups starting with \* and the font/colour tables are dropped.</summary>
        Friend Shared Function RtfText(ByVal rtf As String) As String
            If Not rtf.TrimStart().StartsWith("{\rtf") Then Return rtf
            Dim sb As New System.Text.StringBuilder
            Dim skipDepth As Integer = -1, depth As Integer = 0, i As Integer = 0
            While i < rtf.Length
                Dim c = rtf(i)
                If c = "{"c Then
                    depth += 1 : i += 1
                    If skipDepth < 0 AndAlso i < rtf.Length AndAlso rtf(i) = "\"c Then
                        Dim m = System.Text.RegularExpressions.Regex.Match(rtf.Substring(i), "^\\(\*|fonttbl|colortbl|stylesheet|info|pict)")
                        If m.Success Then skipDepth = depth
                    End If
                ElseIf c = "}"c Then
                    If depth = skipDepth Then skipDepth = -1
                    depth -= 1 : i += 1
                ElseIf c = "\"c Then
                    Dim m = System.Text.RegularExpressions.Regex.Match(rtf.Substring(i, Math.Min(40, rtf.Length - i)), "^\\([a-zA-Z]+)(-?\d+)? ?|^\\'([0-9a-fA-F]{2})|^\\(.)")
                    i += Math.Max(1, m.Length)
                    If skipDepth >= 0 Then Continue While
                    If m.Groups(1).Success Then
                        Select Case m.Groups(1).Value
                            Case "par", "line" : sb.AppendLine()
                            Case "tab" : sb.Append(vbTab)
                        End Select
                    ElseIf m.Groups(3).Success Then
                        sb.Append(ChrW(Convert.ToInt32(m.Groups(3).Value, 16)))
                    ElseIf m.Groups(4).Success Then
                        sb.Append(m.Groups(4).Value)
                    End If
                Else
                    If skipDepth < 0 AndAlso c <> vbCr AndAlso c <> vbLf Then sb.Append(c)
                    i += 1
                End If
            End While
            Return sb.ToString().TrimEnd()
        End Function

        Friend Overrides Function SaveState() As Object()
            Return MyBase.SaveState().Concat(New Object() {_rtf}).ToArray()
        End Function
        Friend Overrides Sub RestoreState(ByVal s As Object())
            MyBase.RestoreState(s)
            _rtf = s(7)
        End Sub
    End Class

    ''' <summary>A line from (X1, Y1) to (X2, Y2), in inches within the section.</summary>
    Public Class Line
        Inherits ARControl

        Public Property X1 As Single
        Public Property X2 As Single
        Public Property Y1 As Single
        Public Property Y2 As Single
        Public Property LineColor As Color = Color.Black
        Public Property LineWeight As Single = 1

        ' Moving the line moves its end points with it.
        Public Overrides Property Left As Single
            Get
                Return MyBase.Left
            End Get
            Set(ByVal value As Single)
                X1 += value - MyBase.Left : X2 += value - MyBase.Left
                MyBase.Left = value
            End Set
        End Property
        Public Overrides Property Top As Single
            Get
                Return MyBase.Top
            End Get
            Set(ByVal value As Single)
                Y1 += value - MyBase.Top : Y2 += value - MyBase.Top
                MyBase.Top = value
            End Set
        End Property

        Friend Overrides Sub Render(ByVal items As List(Of Document.PageItem), ByVal x As Single, ByVal y As Single, ByVal h As Single, ByVal rpt As ActiveReport)
            items.Add(New Document.LineItem With {.X1 = x + X1, .Y1 = y + Y1, .X2 = x + X2, .Y2 = y + Y2, .Color = LineColor, .Weight = LineWeight,
                .Bounds = RectangleF.FromLTRB(x + Math.Min(X1, X2), y + Math.Min(Y1, Y2), x + Math.Max(X1, X2), y + Math.Max(Y1, Y2))})
        End Sub

        Friend Overrides Function SaveState() As Object()
            Return MyBase.SaveState().Concat(New Object() {X1, Y1, X2, Y2}).ToArray()
        End Function
        Friend Overrides Sub RestoreState(ByVal s As Object())
            MyBase.RestoreState(s)
            X1 = s(5) : Y1 = s(6) : X2 = s(7) : Y2 = s(8)
        End Sub
    End Class

    Public Class Shape
        Inherits ARControl

        Public Property BackColor As Color = Color.Transparent
        Public Property LineColor As Color = Color.Black
        Public Property LineWeight As Single = 1
        Public Property RoundingRadius As Single

        Friend Overrides Sub Render(ByVal items As List(Of Document.PageItem), ByVal x As Single, ByVal y As Single, ByVal h As Single, ByVal rpt As ActiveReport)
            items.Add(New Document.RectItem With {.Bounds = New RectangleF(x + Left, y + Top, Width, h), .Fill = BackColor, .Border = LineColor, .BorderWeight = LineWeight, .Radius = RoundingRadius})
        End Sub
    End Class

    Public Class Picture
        Inherits ARControl

        Private _data As Stream
        Public Property Image As Image
        Public Property SizeMode As SizeModes = SizeModes.Clip
        Public Property LineColor As Color = Color.Transparent
        Public Property HyperLink As String

        ''' <summary>The picture's bytes; the image is read from them.</summary>
        Public Property ImageData As Stream
            Get
                Return _data
            End Get
            Set(ByVal value As Stream)
                _data = value
                Image = Nothing
                If value IsNot Nothing Then
                    Try
                        Image = Image.FromStream(value)
                    Catch ex As ArgumentException
                    End Try
                End If
            End Set
        End Property

        Friend Overrides Sub Render(ByVal items As List(Of Document.PageItem), ByVal x As Single, ByVal y As Single, ByVal h As Single, ByVal rpt As ActiveReport)
            If Image Is Nothing Then Return
            Dim r As New RectangleF(x + Left, y + Top, Width, h)
            If SizeMode = SizeModes.Zoom Then
                Dim ratio = Math.Min(Width / (Image.Width / Image.HorizontalResolution), h / (Image.Height / Image.VerticalResolution))
                Dim w = Image.Width / Image.HorizontalResolution * ratio, hh = Image.Height / Image.VerticalResolution * ratio
                r = New RectangleF(r.X + (Width - w) / 2, r.Y + (h - hh) / 2, w, hh)
            ElseIf SizeMode = SizeModes.Clip Then
                r = New RectangleF(r.X, r.Y, Math.Min(Width, Image.Width / Image.HorizontalResolution), Math.Min(h, Image.Height / Image.VerticalResolution))
            End If
            items.Add(New Document.ImageItem With {.Bounds = r, .Image = Image})
        End Sub
    End Class

    ''' <summary>Hosts another report, which is run over its own DataSource each time the section prints.</summary>
    Public Class SubReport
        Inherits ARControl

        Public Property Report As ActiveReport
        Public Property ReportName As String = ""
        Public Property CloseBorder As Boolean
        Public Property CanGrow As Boolean = True
        Public Property CanShrink As Boolean
        Friend Content As List(Of Document.PageItem)
        Friend ContentHeight As Single

        Friend Overrides Function Measure(ByVal rpt As ActiveReport) As Single
            Content = Nothing
            If Report Is Nothing Then Return Height
            Content = Report.RunEmbedded(rpt, Width, ContentHeight)
            If CanGrow AndAlso ContentHeight > Height Then Return ContentHeight
            If CanShrink AndAlso ContentHeight < Height Then Return ContentHeight
            Return Height
        End Function

        Friend Overrides Sub Render(ByVal items As List(Of Document.PageItem), ByVal x As Single, ByVal y As Single, ByVal h As Single, ByVal rpt As ActiveReport)
            If Content Is Nothing Then Return
            For Each it In Content
                items.Add(it.Moved(x + Left, y + Top))
            Next
        End Sub
    End Class

    ''' <summary>Starts a new page at its Top within the section when Enabled.</summary>
    Public Class PageBreak
        Inherits ARControl

        Public Property Enabled As Boolean = True
        Public Property Size As SizeF
            Get
                Return New SizeF(Width, Height)
            End Get
            Set(ByVal value As SizeF)
                Width = value.Width : Height = value.Height
            End Set
        End Property

        Friend Overrides Sub Render(ByVal items As List(Of Document.PageItem), ByVal x As Single, ByVal y As Single, ByVal h As Single, ByVal rpt As ActiveReport)
            If Enabled Then items.Add(New Document.BreakItem With {.Bounds = New RectangleF(x, y + Top, 0, 0)})
        End Sub
    End Class

    ''' <summary>The parsed Style string of a text control (font, alignment, colours).</summary>
    Public Class TextStyle
        Public FontFamily As String = "Arial"
        Public FontSize As Single = 10
        Public FontStyle As FontStyle = FontStyle.Regular
        Public Align As StringAlignment = StringAlignment.Near
        Public VAlign As StringAlignment = StringAlignment.Near
        Public ForeColor As Color = Color.Black
        Public BackColor As Color = Color.Empty

        Public Shared Function Parse(ByVal css As String) As TextStyle
            Dim st As New TextStyle
            For Each part In If(css, "").Split(";"c)
                Dim kv = part.Split(New Char() {":"c}, 2)
                If kv.Length <> 2 Then Continue For
                Dim k = kv(0).Trim().ToLowerInvariant(), v = kv(1).Trim()
                Try
                    Select Case k
                        Case "font-family" : st.FontFamily = v.Trim("'"c, """"c)
                        Case "font-size" : st.FontSize = Single.Parse(v.ToLowerInvariant().Replace("pt", "").Trim(), Globalization.CultureInfo.InvariantCulture)
                        Case "font-weight" : st.FontStyle = If(v.ToLowerInvariant() = "bold", st.FontStyle Or FontStyle.Bold, st.FontStyle And Not FontStyle.Bold)
                        Case "font-style" : st.FontStyle = If(v.ToLowerInvariant() = "italic", st.FontStyle Or FontStyle.Italic, st.FontStyle And Not FontStyle.Italic)
                        Case "text-decoration"
                            st.FontStyle = st.FontStyle And Not (FontStyle.Underline Or FontStyle.Strikeout)
                            If v.ToLowerInvariant().Contains("underline") Then st.FontStyle = st.FontStyle Or FontStyle.Underline
                            If v.ToLowerInvariant().Contains("line-through") Then st.FontStyle = st.FontStyle Or FontStyle.Strikeout
                        Case "text-align"
                            st.Align = If(v = "right", StringAlignment.Far, If(v = "center", StringAlignment.Center, StringAlignment.Near))
                        Case "vertical-align"
                            st.VAlign = If(v = "bottom", StringAlignment.Far, If(v = "middle", StringAlignment.Center, StringAlignment.Near))
                        Case "color" : st.ForeColor = ColorTranslator.FromHtml(v)
                        Case "background-color" : st.BackColor = ColorTranslator.FromHtml(v)
                    End Select
                Catch ex As Exception
                    ' A value this stand-in cannot read keeps the default.
                End Try
            Next
            Return st
        End Function

        ''' <summary>The font sized in the drawing's own units, s to the inch (device pixels, or points on a printer).</summary>
        Friend Function MakeFont(ByVal s As Single) As Font
            Dim px = Math.Max(1.0F, FontSize) * s / 72.0F
            Try
                Return New Font(FontFamily, px, FontStyle, GraphicsUnit.World)
            Catch ex As ArgumentException
                Return New Font(Drawing.FontFamily.GenericSansSerif, px, FontStyle, GraphicsUnit.World)
            End Try
        End Function

        Friend Function MakeFormat(ByVal wrap As Boolean) As StringFormat
            Dim sf As New StringFormat With {.Alignment = Align, .LineAlignment = VAlign, .Trimming = StringTrimming.None}
            If Not wrap Then sf.FormatFlags = StringFormatFlags.NoWrap
            Return sf
        End Function

        Private Shared ReadOnly _measure As Graphics = MakeMeasureGraphics()
        Private Shared Function MakeMeasureGraphics() As Graphics
            Dim bmp As New Bitmap(1, 1)
            bmp.SetResolution(96, 96)
            Dim g = Graphics.FromImage(bmp)
            g.PageUnit = GraphicsUnit.Pixel
            Return g
        End Function

        ''' <summary>Height in inches that the text needs at this width.</summary>
        Friend Shared Function MeasureHeight(ByVal text As String, ByVal st As TextStyle, ByVal width As Single, ByVal wrap As Boolean) As Single
            If String.IsNullOrEmpty(text) Then Return 0
            Using f = st.MakeFont(96), sf = st.MakeFormat(wrap)
                SyncLock _measure
                    Return _measure.MeasureString(text, f, New SizeF(width * 96, 1000000), sf).Height / 96.0F
                End SyncLock
            End Using
        End Function
    End Class

End Namespace
