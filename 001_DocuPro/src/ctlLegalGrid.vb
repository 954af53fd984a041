' The section grid of the legal tab (and of frmTRSGovtLots): a section drawn as 4x4 sixteenths
' (or 8x8 sixty-fourths), north up. Clicking a cell selects or clears it; Value is the legal
' description of the selection ("S2, NE4", through BrateNo.LegalUtil's PatternProvider) and setting
' it selects the cells it names. Cells of DisabledLots (other government lots) are shaded and
' cannot be picked.
Public Class ctlLegalGrid
    Inherits UserControl

    Public Event ValueChanged()

    Private _sixtyFourths As Boolean
    Private _provider As New LegalUtil.PatternProvider(LegalUtil.ResolutionModes.Sixteenths)
    Private _pattern As New LegalUtil.Pattern

    Public Property ActiveColor1 As Color = Color.FromArgb(192, 192, 255)
    Public Property ActiveColor2 As Color = Color.FromArgb(128, 128, 255)
    Public Property Color1 As Color = Color.White
    Public Property Color2 As Color = Color.Gainsboro
    Public Property SelectorColor As Color = Color.LightGray
    Public Property GutterWidth As Long = 6
    Public Property SelectorSize As Long = 60
    Public Property LotDisplayMode As Boolean
    Public ReadOnly Property DisabledLots As New List(Of LegalUtil.Pattern)

    Public Sub New()
        DoubleBuffered = True
        Size = New Size(240, 240)
    End Sub

    Public Property UseSixtyFourthsSections As Boolean
        Get
            Return _sixtyFourths
        End Get
        Set(ByVal value As Boolean)
            Dim current As String = Me.Value
            _sixtyFourths = value
            _provider = New LegalUtil.PatternProvider(If(value, LegalUtil.ResolutionModes.SixtyFourths, LegalUtil.ResolutionModes.Sixteenths))
            _pattern = _provider.GetPattern(current)
            Invalidate()
        End Set
    End Property

    ''' <summary>The legal description of the selected cells; Nothing or "" clears the grid.</summary>
    Public Property Value As String
        Get
            Return _provider.GetMatchingPatternString(_pattern)
        End Get
        Set(ByVal value As String)
            _pattern = _provider.GetPattern(value)
            Invalidate()
        End Set
    End Property

    Public Sub UpdateGrid()
        Invalidate()
    End Sub

    Private ReadOnly Property CellsPerSide As Integer
        Get
            Return If(_sixtyFourths, 8, 4)
        End Get
    End Property

    ''' <summary>The 64-cell bits (row by row, north-west first) that one grid cell covers.</summary>
    Private Function CellBits(ByVal row As Integer, ByVal col As Integer) As List(Of Integer)
        Dim span As Integer = 8 \ CellsPerSide
        Dim bits As New List(Of Integer)
        For r As Integer = row * span To row * span + span - 1
            For c As Integer = col * span To col * span + span - 1
                bits.Add(r * 8 + c)
            Next
        Next
        Return bits
    End Function

    Private Function IsDisabled(ByVal bit As Integer) As Boolean
        Return DisabledLots.Any(Function(p) p.Bits(bit))
    End Function

    Private Function CellRect(ByVal row As Integer, ByVal col As Integer) As Rectangle
        Dim gutter As Integer = CInt(GutterWidth)
        Dim n As Integer = CellsPerSide
        Dim w As Integer = (ClientSize.Width - gutter) \ n
        Dim h As Integer = (ClientSize.Height - gutter) \ n
        ' The gutter separates the quarters.
        Dim x As Integer = col * w + If(col >= n \ 2, gutter, 0)
        Dim y As Integer = row * h + If(row >= n \ 2, gutter, 0)
        Return New Rectangle(x, y, w - 1, h - 1)
    End Function

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        For row As Integer = 0 To CellsPerSide - 1
            For col As Integer = 0 To CellsPerSide - 1
                Dim bits As List(Of Integer) = CellBits(row, col)
                Dim rect As Rectangle = CellRect(row, col)
                Dim back As Color
                If bits.All(Function(b) _pattern.Bits(b)) Then
                    back = If(Enabled, ActiveColor1, ActiveColor2)
                ElseIf bits.Any(Function(b) IsDisabled(b)) Then
                    back = SelectorColor
                Else
                    back = If((row + col) Mod 2 = 0, Color1, Color2)
                End If
                Using br As New SolidBrush(back)
                    e.Graphics.FillRectangle(br, rect)
                End Using
                e.Graphics.DrawRectangle(Pens.Gray, rect)
                If LotDisplayMode Then
                    Dim lot = DisabledLots.FirstOrDefault(Function(p) bits.Any(Function(b) p.Bits(b)))
                    If lot IsNot Nothing AndAlso lot.DisplayName <> "" Then
                        TextRenderer.DrawText(e.Graphics, lot.DisplayName, Font, rect, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                    End If
                End If
            Next
        Next
    End Sub

    Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
        MyBase.OnMouseClick(e)
        For row As Integer = 0 To CellsPerSide - 1
            For col As Integer = 0 To CellsPerSide - 1
                If CellRect(row, col).Contains(e.Location) Then ToggleCell(row, col)
            Next
        Next
    End Sub

    ''' <summary>Selects a cell that is not (fully) selected, clears one that is, and raises ValueChanged.</summary>
    Friend Sub ToggleCell(ByVal row As Integer, ByVal col As Integer)
        Dim bits As List(Of Integer) = CellBits(row, col)
        If bits.Any(Function(b) IsDisabled(b)) Then Exit Sub
        Dim selectIt As Boolean = Not bits.All(Function(b) _pattern.Bits(b))
        For Each b In bits
            _pattern.Bits(b) = selectIt
        Next
        Invalidate()
        RaiseEvent ValueChanged()
    End Sub
End Class
