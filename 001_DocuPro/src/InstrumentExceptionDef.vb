' An instrument exempt from the duplicate record date/time warning: the list is edited in the
' options window and kept as the option "duprectime_exceptions" (ID|Name lines).
Public Class InstrumentExceptionDef
    Private Const OptionKey As String = "duprectime_exceptions"

    Public Property ID As Integer
    Public Property Name As String

    Public Overrides Function ToString() As String
        Return Name
    End Function

    ''' <summary>The stored exceptions; empty when none are stored.</summary>
    Public Shared Function StoredExceptions() As List(Of InstrumentExceptionDef)
        Dim list As New List(Of InstrumentExceptionDef)
        For Each line As String In (GetOption(OptionKey) & "").Split(New Char() {ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            Dim parts() As String = line.Split("|"c)
            If Val(parts(0)) > 0 Then list.Add(New InstrumentExceptionDef With {.ID = CInt(Val(parts(0))), .Name = If(parts.Length > 1, parts(1), "")})
        Next
        Return list
    End Function

    Public Shared Sub StoreInstrumentExceptionDefs(ByVal defs As IEnumerable(Of InstrumentExceptionDef))
        SetOption(OptionKey, String.Join(ControlChars.Lf, defs.Select(Function(d) d.ID & "|" & d.Name)))
    End Sub
End Class
