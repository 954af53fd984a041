' SetupField: one column of a setup table as the Manage menu's lists show and edit it
' (SetupListForm lists it, SetupEditForm edits it).

Public Enum SetupFieldKind
    Text
    Memo
    Number
    Money
    Check
    Lookup
    Choice
End Enum

Public Class SetupField
    Public Property Column As String
    Public Property Caption As String
    Public Property Kind As SetupFieldKind = SetupFieldKind.Text
    ''' <summary>For Lookup: a SELECT of two columns, the stored value and the text shown.</summary>
    Public Property LookupSql As String
    ''' <summary>For Choice: the values offered (other text may be typed).</summary>
    Public Property Choices As String()
    ''' <summary>The value a new row starts with.</summary>
    Public Property DefaultValue As Object
    Public Property Required As Boolean
    Public Property ShowInList As Boolean = True
    Public Property MaxLength As Integer

    Public Sub New(column As String, caption As String, Optional kind As SetupFieldKind = SetupFieldKind.Text)
        Me.Column = column
        Me.Caption = caption
        Me.Kind = kind
    End Sub

    ''' <summary>The value given by the user turned into what the column stores (DBNull when empty).</summary>
    Public Function ToDbValue(value As Object) As Object
        If value Is Nothing OrElse IsDBNull(value) Then
            If Kind = SetupFieldKind.Check Then Return False
            Return DBNull.Value
        End If
        Select Case Kind
            Case SetupFieldKind.Check
                Return CBool(value)
            Case SetupFieldKind.Number
                If value.ToString.Trim = "" Then Return DBNull.Value
                Dim d As Double = CDbl(value)
                If d = Math.Floor(d) AndAlso Math.Abs(d) < Integer.MaxValue Then Return CInt(d)
                Return d
            Case SetupFieldKind.Money
                If value.ToString.Trim = "" Then Return DBNull.Value
                Return CDec(value)
            Case SetupFieldKind.Lookup
                If value.ToString = "" Then Return DBNull.Value
                Return value
            Case Else
                Return value.ToString
        End Select
    End Function

End Class
