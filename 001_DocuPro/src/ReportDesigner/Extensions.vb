' Provides a module-level helper that turns a positive integer into its English ordinal string,
' such as 1st, 22nd or 113th.
Imports DocuPro.ReportDesigner

Namespace ReportDesigner
Friend Module Extensions

#Region "Split"
    Public Function Suffixed(ByVal value As Integer) As String
        If value > 0 Then
            Select Case True
                ' The teens are tested first, so 11, 12, 13 and 112 get "th" instead of the suffix
                ' their last digit would choose, while 21 still gives "21st".
                Case value Mod 100 = 11 Or value Mod 100 = 12 Or value Mod 100 = 13 : Return value.ToString & "th"
                Case value Mod 10 = 1 : Return value.ToString & "st"
                Case value Mod 10 = 2 : Return value.ToString & "nd"
                Case value Mod 10 = 3 : Return value.ToString & "rd"
                Case Else : Return value.ToString & "th"
            End Select
        Else
            ' Zero and negative values get no suffix: -3 returns "-3".
            Return CStr(value)
        End If
    End Function
#End Region

End Module
End Namespace
