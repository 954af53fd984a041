' Page margins of the image editor's margin lines: the recording margins of a document's first page
' and of its other pages, in inches, kept as options "margin_<type>_top/left/right/bottom" (e.g.
' margin_eRecordingFirstPage_top = 3). A type with no margin options set is empty (no lines drawn).

Public Enum MarginTypes
    eRecordingFirstPage
    eRecordingAdditionalPages
End Enum

Public Class PageMargins
    Public Property Top As Decimal
    Public Property Left As Decimal
    Public Property Right As Decimal
    Public Property Bottom As Decimal

    Public ReadOnly Property IsEmpty As Boolean
        Get
            Return Top = 0 AndAlso Left = 0 AndAlso Right = 0 AndAlso Bottom = 0
        End Get
    End Property

    ''' <summary>The option key of one side, e.g. margin_eRecordingFirstPage_top.</summary>
    Public Shared Function OptionKey(ByVal type As MarginTypes, ByVal side As String) As String
        Return "margin_" & type.ToString() & "_" & side
    End Function

    Public Shared Function GetMargins(ByVal type As MarginTypes) As PageMargins
        Dim m As New PageMargins
        m.Top = ReadInches(OptionKey(type, "top"))
        m.Left = ReadInches(OptionKey(type, "left"))
        m.Right = ReadInches(OptionKey(type, "right"))
        m.Bottom = ReadInches(OptionKey(type, "bottom"))
        Return m
    End Function

    ''' <summary>A missing, empty or unreadable value counts as 0; negative values as 0.</summary>
    Private Shared Function ReadInches(ByVal key As String) As Decimal
        Dim value As Decimal
        If Decimal.TryParse(GetOption(key), Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture, value) AndAlso value > 0 Then
            Return value
        End If
        Return 0
    End Function
End Class
