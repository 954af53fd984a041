''' <summary>
''' Pattern records which of 64 cells of an 8 by 8 grid are selected, and PatternProvider keeps an
''' ordered catalog of named patterns built from those cells, from the whole grid down to halves,
''' quarters, sixteenths and, optionally, sixty-fourths. Cells are set through nested quarter,
''' sixteenth and sixty-fourth choices, and patterns combine by union, difference and containment.
''' GetMatchingPatterns walks the catalog from largest to smallest, taking each entry still wholly
''' inside a working copy and removing its cells, so the coarsest names win. GetPattern goes the
''' other way, turning comma-separated names back into a combined pattern.
''' </summary>
Public Class Pattern

#Region "Public Properties"

    Private Const MAXBITS As Integer = 64

    ''' <summary>
    ''' Cells are stored row by row, so bit index equals row times 8 plus column.
    ''' </summary>
    Private _bits(MAXBITS - 1) As Boolean
    Private _quads As String() = {"NW4", "NE4", "SW4", "SE4"}
    ''' <summary>
    ''' These three offset tables are summed by SetSixtyFourth: _q picks a 4 by 4 block, _qq a 2 by
    ''' 2 block inside it, and _qqq a 1-based cell inside that.
    ''' </summary>
    Private _qqq As Integer() = {1, 2, 9, 10}
    Private _qq As Integer() = {0, 2, 16, 18}
    Private _q As Integer() = {0, 4, 32, 36}
    Private _DisplayName As String

#End Region

#Region "Constructors"

    Sub New()
    End Sub

    Sub New(ByVal quarter As QuarterTypes)
        SetQuarter(quarter)
        DisplayName = quarter.ToString
    End Sub

    Sub New(ByVal quarter As QuarterTypes, ByVal sixteenth As QuarterTypes)
        SetSixteenth(quarter, sixteenth)
        ' Names run from smallest part to largest, so sixteenth NE4 of quarter NW4 is named
        ' NE4NW4.
        DisplayName = sixteenth.ToString & quarter.ToString
    End Sub

    Sub New(ByVal quarter As QuarterTypes,
            ByVal sixteenth As QuarterTypes,
            ByVal sixtyfourth As QuarterTypes)
        SetSixtyFourth(quarter, sixteenth, sixtyfourth)
        DisplayName = sixtyfourth.ToString & sixteenth.ToString & quarter.ToString
    End Sub

    ''' <summary>
    ''' Sets all 16 cells of the quarter by setting each of its four sixteenths in turn.
    ''' </summary>
    Public Sub SetQuarter(ByVal quarter As QuarterTypes)
        For i As Integer = 1 To 4
            SetSixteenth(quarter, CType(i, QuarterTypes))
        Next i
    End Sub

    Public Sub SetSixteenth(ByVal quarter As QuarterTypes, ByVal sixteenth As QuarterTypes)
        For i As Integer = 1 To 4
            SetSixtyFourth(quarter, sixteenth, CType(i, QuarterTypes))
        Next i
    End Sub

    Public Sub SetSixtyFourth(ByVal quarter As QuarterTypes, ByVal sixteenth As QuarterTypes, ByVal sixtyfourth As QuarterTypes)
        ' QuarterTypes values must be 1 to 4. For example, choices 2, 3 and 4 give 4 + 16 + 10 =
        ' 30, which is bit 29, meaning row 3, column 5.
        Dim index As Integer = _q(quarter - 1) + _qq(sixteenth - 1) + _qqq(sixtyfourth - 1)
        _bits(index - 1) = True
    End Sub

#End Region

    Public Sub Clear()
        For i As Integer = 0 To MAXBITS - 1
            _bits(i) = False
        Next i
    End Sub

    ''' <summary>
    ''' Leaves cells that are not in the given pattern unchanged.
    ''' </summary>
    Public Sub Subtract(ByVal pattern As Pattern)
        For i As Integer = 0 To MAXBITS - 1
            If pattern.Bits(i) Then
                _bits(i) = False
            End If
        Next
    End Sub

    Public Sub Add(ByVal pattern As Pattern)
        For i As Integer = 0 To MAXBITS - 1
            If pattern.Bits(i) Then
                _bits(i) = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns True when match is a subset of this pattern. An empty match is therefore always
    ''' contained.
    ''' </summary>
    Public Function Contains(ByVal match As Pattern) As Boolean
        For i As Integer = 0 To MAXBITS - 1
            ' if match has a bit set and ours does not, return false
            If match.Bits(i) AndAlso Not _bits(i) Then
                Return False
            End If
        Next
        Return True
    End Function

    Public Function ToInt64() As Long
        Dim bits As BitArray = New BitArray(_bits)
        ' Bits.Length / 8 is 8, giving an upper bound of 8 and so nine bytes. Only the first eight
        ' are read, with _bits(0) landing in the lowest bit of byte 0.
        Dim bytes As Byte() = New Byte(bits.Length / 8) {}
        bits.CopyTo(bytes, 0)
        Return BitConverter.ToInt64(bytes, 0)
    End Function

    ''' <summary>
    ''' Overwrites all 64 cells, so there is no need to call Clear first.
    ''' </summary>
    Public Sub SetValue(ByVal source As Int64)
        Dim bytes As Byte() = BitConverter.GetBytes(source)
        Dim bits As BitArray = New BitArray(bytes)
        bits.CopyTo(_bits, 0)
    End Sub

    Private Function getValue() As ULong
        Dim m As ULong = 1, result As ULong
        For i As Integer = MAXBITS To 1 Step -1
            result += IIf(_bits(i - 1), 1, 0) * m
            m = m * 2
        Next
        Return result
    End Function

    ''' <summary>
    ''' The getter hands out the live array rather than a copy, so writes through it change this
    ''' pattern.
    ''' </summary>
    Public Property Bits As Boolean()
        Get
            Return _bits
        End Get
        Set(value As Boolean())
            _bits = value
        End Set
    End Property

    Public Property DisplayName As String
        Get
            Return _DisplayName
        End Get
        Set(value As String)
            _DisplayName = value
        End Set
    End Property

End Class

''' <summary>
''' Catalog order is significant because GetMatchingPatterns takes the first entry that fits.
''' </summary>
Public Class PatternProvider

#Region "Local Variables"

    Private _patterns As New List(Of Pattern)
    ''' <summary>
    ''' The default mode leaves sixty-fourth entries out of the catalog.
    ''' </summary>
    Private _mode As ResolutionModes = ResolutionModes.Sixteenths

#End Region


#Region "Constructors"

    Public Sub New()
        buildPatterns()
    End Sub

    Public Sub New(ByVal mode As ResolutionModes)
        ' The mode must be set before buildPatterns, which reads it.
        _mode = mode
        buildPatterns()
    End Sub

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Returns the internal list itself, so changing it changes later matching.
    ''' </summary>
    Public Function GetAllPatterns() As List(Of Pattern)
        Return _patterns
    End Function

    Public Function GetMatchingPatterns(ByVal source As Pattern) As List(Of Pattern)

        ' create copy of source pattern
        Dim working As New Pattern
        ' Bits returns the live array, so the copy keeps Subtract below from clearing the caller's
        ' pattern.
        Array.Copy(source.Bits, working.Bits, source.Bits.Length)

        Dim result As New List(Of Pattern)

        ' cycle through patterns in order, removing if matched
        For Each candidate In _patterns
            ' Matching is greedy. For example, a source covering W2 plus NE4 first matches N2,
            ' which leaves only SW4, and that then matches SW4, giving "N2, SW4". Cells that no
            ' catalog entry covers are left out of the result.
            If working.Contains(candidate) Then
                result.Add(candidate)
                working.Subtract(candidate)
            End If
        Next

        ' return result
        Return result
    End Function

    Public Function GetMatchingPatternString(ByVal source As Pattern) As String
        ' get matching patters
        Dim patterns As List(Of Pattern) = Me.GetMatchingPatterns(source)
        ' build string
        Dim result As String = String.Empty
        For Each item In patterns
            ' The separator goes only between names. An empty match list yields an empty string.
            If Not String.IsNullOrEmpty(result) Then result += ", "
            result += item.DisplayName
        Next
        ' return result
        Return result
    End Function

    ' Gets a pattern based on a legal description.  Example S2, S2NE4
    Public Function GetPattern(ByVal legal As String) As Pattern

        ' create result
        Dim result As New Pattern

        ' A null or empty description gives an empty pattern.
        If Not String.IsNullOrEmpty(legal) Then
            Dim values() As String = legal.Split(",")
            For Each value In values
                ' Names that match no catalog entry are skipped silently. Sixty-fourth names
                ' resolve only when those entries were built.
                Dim found As Pattern = findMatchingPattern(value.Trim.ToUpper)
                If found IsNot Nothing Then result.Add(found)
            Next
        End If

        Return result

    End Function

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Compares the name exactly against DisplayName and returns the first hit, or Nothing.
    ''' </summary>
    Private Function findMatchingPattern(ByVal name As String) As Pattern
        Dim query As IEnumerable(Of Pattern) = From p As Pattern In _patterns
                                          Where p.DisplayName = name
        If query.Any Then
            Return query.FirstOrDefault
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' The catalog is built in descending size: ALL, four halves, four quarters, sixteen
    ''' half-quarters and sixteen sixteenths, which makes 41 entries.
    ''' </summary>
    Private Sub buildPatterns()
        Dim quarter As Pattern
        Dim result As New List(Of Pattern)

        quarter = New Pattern
        quarter.SetQuarter(QuarterTypes.NW4)
        quarter.SetQuarter(QuarterTypes.NE4)
        quarter.SetQuarter(QuarterTypes.SW4)
        quarter.SetQuarter(QuarterTypes.SE4)
        quarter.DisplayName = "ALL"
        result.Add(quarter)

        ' Build 50% patterns
        quarter = New Pattern
        quarter.SetQuarter(QuarterTypes.NW4)
        quarter.SetQuarter(QuarterTypes.NE4)
        quarter.DisplayName = "N2"
        result.Add(quarter)

        quarter = New Pattern
        quarter.SetQuarter(QuarterTypes.SW4)
        quarter.SetQuarter(QuarterTypes.SE4)
        quarter.DisplayName = "S2"
        result.Add(quarter)

        quarter = New Pattern
        quarter.SetQuarter(QuarterTypes.NW4)
        quarter.SetQuarter(QuarterTypes.SW4)
        quarter.DisplayName = "W2"
        result.Add(quarter)

        quarter = New Pattern
        quarter.SetQuarter(QuarterTypes.NE4)
        quarter.SetQuarter(QuarterTypes.SE4)
        quarter.DisplayName = "E2"
        result.Add(quarter)

        ' These constructors name the pattern after the quarter itself, for example NW4.
        quarter = New Pattern(QuarterTypes.NW4)
        result.Add(quarter)
        quarter = New Pattern(QuarterTypes.NE4)
        result.Add(quarter)
        quarter = New Pattern(QuarterTypes.SW4)
        result.Add(quarter)
        quarter = New Pattern(QuarterTypes.SE4)
        result.Add(quarter)

        For quarters As Integer = 1 To 4

            Dim sixteenth As Pattern

            ' Build 50% patterns
            sixteenth = New Pattern
            ' A half of a quarter is named by the half followed by the quarter, for example N2NE4.
            sixteenth.SetSixteenth(CType(quarters, QuarterTypes), QuarterTypes.NW4)
            sixteenth.SetSixteenth(CType(quarters, QuarterTypes), QuarterTypes.NE4)
            sixteenth.DisplayName = "N2" & CType(quarters, QuarterTypes).ToString
            result.Add(sixteenth)

            sixteenth = New Pattern
            sixteenth.SetSixteenth(CType(quarters, QuarterTypes), QuarterTypes.SW4)
            sixteenth.SetSixteenth(CType(quarters, QuarterTypes), QuarterTypes.SE4)
            sixteenth.DisplayName = "S2" & CType(quarters, QuarterTypes).ToString
            result.Add(sixteenth)

            sixteenth = New Pattern
            sixteenth.SetSixteenth(CType(quarters, QuarterTypes), QuarterTypes.NW4)
            sixteenth.SetSixteenth(CType(quarters, QuarterTypes), QuarterTypes.SW4)
            sixteenth.DisplayName = "W2" & CType(quarters, QuarterTypes).ToString
            result.Add(sixteenth)

            sixteenth = New Pattern
            sixteenth.SetSixteenth(CType(quarters, QuarterTypes), QuarterTypes.NE4)
            sixteenth.SetSixteenth(CType(quarters, QuarterTypes), QuarterTypes.SE4)
            sixteenth.DisplayName = "E2" & CType(quarters, QuarterTypes).ToString
            result.Add(sixteenth)

        Next quarters

        For quarters As Integer = 1 To 4

            For sixteenths As Integer = 1 To 4
                ' Named by the sixteenth followed by the quarter through the two-argument
                ' constructor.
                result.Add(New Pattern(CType(quarters, QuarterTypes), CType(sixteenths, QuarterTypes)))
            Next

        Next

        ' now set 
        _patterns = result

        ' add extras?
        If _mode = ResolutionModes.SixtyFourths Then
            ' Must run after _patterns has been assigned, because it appends to that list.
            addExtendedPatterns()
        End If

    End Sub

    ''' <summary>
    ''' Adds 64 single sixty-fourths after everything else, making 105 entries. Since they come
    ''' last, larger entries are always tried first.
    ''' </summary>
    Private Sub addExtendedPatterns()
        Dim result As New List(Of Pattern)
        For quarters As Integer = 1 To 4
            For sixteenths As Integer = 1 To 4
                For sixtyfourths As Integer = 1 To 4
                    result.Add(New Pattern(CType(quarters, QuarterTypes), CType(sixteenths, QuarterTypes), CType(sixtyfourths, QuarterTypes)))
                Next
            Next
        Next
        _patterns.AddRange(result)
    End Sub

#End Region

End Class
