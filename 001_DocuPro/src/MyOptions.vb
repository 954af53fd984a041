Imports System.IO

''' <summary>
''' The options file beside the program, DocuPro.ini: one "Key=Value" a line (DataStore, Database).
''' </summary>
Public Class MyOptions
    ''' <summary>
    ''' Keys are compared without regard to case, so "database" finds a "Database" line.
    ''' </summary>
    Private ReadOnly _options As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    Public Sub Load()
        Dim file As String = Path.Combine(Application.StartupPath, "DocuPro.ini")
        ' The dictionary is cleared first, so a reload drops keys removed from the file. A missing
        ' file leaves no options at all.
        _options.Clear()
        If Not IO.File.Exists(file) Then Return
        For Each line As String In IO.File.ReadAllLines(file)
            Dim at As Integer = line.IndexOf("="c)
            ' Lines are split at the first "=", so "A=b=c" stores "b=c". Lines with no key are
            ' skipped, and a later duplicate key wins.
            If at > 0 Then _options(line.Substring(0, at).Trim) = line.Substring(at + 1).Trim
        Next
    End Sub

    Public Function GetOption(ByVal key As String) As String
        Dim value As String = ""
        ' TryGetValue overwrites value, so a missing key returns Nothing rather than "".
        _options.TryGetValue(key, value)
        Return value
    End Function
End Class
