''' <summary>
''' Reads a global option (the Options table) by its key.
''' </summary>
Public Class OptionsProvider
    Public Function GetValueFromOptions(ByVal key As String) As String
        Return GetOption(key)
    End Function
End Class
