' The section picker of the search criteria (SectionPicker.xaml): clicking cells of the section builds its
' aliquot legal (e.g. "N2, SE4") with LegalUtil's patterns and raises LegalUpdated; setting
' CurrentLegal shows a typed legal on the cells. Used by SearchCriteria.
Imports System.Windows
Imports System.Windows.Controls.Primitives

Public Class SectionPicker

    ''' <summary>Raised when the user clicks a cell, with the legal the cells now make.</summary>
    Public Event LegalUpdated(ByVal legalText As String)

    Private _currentLegal As String = String.Empty
    Private _sixtyFourths As Boolean = False
    Private _buttons As New List(Of ToggleButton)
    Private _updating As Boolean = False

    Public Sub New()
        InitializeComponent()
        BuildCells()
    End Sub

    ''' <summary>The legal the cells show. Setting it redraws the cells and raises nothing.</summary>
    Public Property CurrentLegal As String
        Get
            Return _currentLegal
        End Get
        Set(ByVal value As String)
            _currentLegal = If(value, "") & ""
            ShowPattern(Provider.GetPattern(_currentLegal))
        End Set
    End Property

    ''' <summary>True draws 8 x 8 sixty-fourths, False 4 x 4 sixteenths.</summary>
    Public Property UseSixtyFourthsSections As Boolean
        Get
            Return _sixtyFourths
        End Get
        Set(ByVal value As Boolean)
            If value = _sixtyFourths Then Exit Property
            _sixtyFourths = value
            BuildCells()
            ShowPattern(Provider.GetPattern(_currentLegal))
        End Set
    End Property

    Private ReadOnly Property Provider As LegalUtil.PatternProvider
        Get
            Return New LegalUtil.PatternProvider(If(_sixtyFourths, LegalUtil.ResolutionModes.SixtyFourths, LegalUtil.ResolutionModes.Sixteenths))
        End Get
    End Property

    ''' <summary>Cells per side: 8 for sixty-fourths, 4 for sixteenths.</summary>
    Private ReadOnly Property Side As Integer
        Get
            Return If(_sixtyFourths, 8, 4)
        End Get
    End Property

    Private Sub BuildCells()
        Cells.Children.Clear()
        _buttons.Clear()
        Cells.Rows = Side
        Cells.Columns = Side
        For i As Integer = 0 To Side * Side - 1
            Dim cell As New ToggleButton With {.Margin = New Thickness(0.5)}
            AddHandler cell.Click, AddressOf Cell_Click
            _buttons.Add(cell)
            Cells.Children.Add(cell)
        Next
    End Sub

    ''' <summary>
    ''' The pattern's 64 bits are an 8 x 8 grid read row by row; a sixteenth cell covers 2 x 2 of
    ''' them and is shown set when all four are.
    ''' </summary>
    Private Sub ShowPattern(ByVal pattern As LegalUtil.Pattern)
        _updating = True
        Dim size As Integer = 8 \ Side
        For i As Integer = 0 To _buttons.Count - 1
            Dim row As Integer = i \ Side, col As Integer = i Mod Side
            Dim allSet As Boolean = True
            For r As Integer = row * size To row * size + size - 1
                For c As Integer = col * size To col * size + size - 1
                    If Not pattern.Bits(r * 8 + c) Then allSet = False
                Next
            Next
            _buttons(i).IsChecked = allSet
        Next
        _updating = False
    End Sub

    Private Function CellsPattern() As LegalUtil.Pattern
        Dim pattern As New LegalUtil.Pattern
        Dim size As Integer = 8 \ Side
        For i As Integer = 0 To _buttons.Count - 1
            If _buttons(i).IsChecked = True Then
                Dim row As Integer = i \ Side, col As Integer = i Mod Side
                For r As Integer = row * size To row * size + size - 1
                    For c As Integer = col * size To col * size + size - 1
                        pattern.Bits(r * 8 + c) = True
                    Next
                Next
            End If
        Next
        Return pattern
    End Function

    Private Sub Cell_Click(ByVal sender As Object, ByVal e As RoutedEventArgs)
        If _updating Then Exit Sub
        _currentLegal = Provider.GetMatchingPatternString(CellsPattern())
        RaiseEvent LegalUpdated(_currentLegal)
    End Sub

End Class
