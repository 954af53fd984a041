' A printer choice as the options store it: "PrinterName|PaperSource|PaperSize" (an empty choice is
' "||"). SetValue reads a stored value, GetValue gives it back, GetDisplayText shows it.
Public Class PrinterDefinition
    Public Property PrinterName As String = ""
    Public Property PaperSource As String = ""
    Public Property PaperSize As String = ""

    Public Sub SetValue(ByVal value As String)
        Dim parts = (value & "").Split("|"c)
        PrinterName = parts(0).Trim
        PaperSource = If(parts.Length > 1, parts(1).Trim, "")
        PaperSize = If(parts.Length > 2, parts(2).Trim, "")
    End Sub

    Public Function GetValue() As String
        Return PrinterName & "|" & PaperSource & "|" & PaperSize
    End Function

    Public Function GetDisplayText() As String
        Dim extra = String.Join(", ", {PaperSource, PaperSize}.Where(Function(s) s <> ""))
        Return PrinterName & If(extra <> "", " (" & extra & ")", "")
    End Function
End Class
