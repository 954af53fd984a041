' The driver of an installed printer, asked of WMI (Win32_Printer); "" where WMI has no answer.
Public Class WMIPrinter
    Public Shared Function GetDriverName(ByVal printerName As String) As String
        Try
            Using searcher As New System.Management.ManagementObjectSearcher("SELECT Name, DriverName FROM Win32_Printer")
                For Each p In searcher.Get()
                    If String.Equals(p("Name") & "", printerName, StringComparison.OrdinalIgnoreCase) Then Return p("DriverName") & ""
                Next
            End Using
        Catch ex As Exception
        End Try
        Return ""
    End Function
End Class
