' Holds a collateral item's year, make, VIN and notes; the empty constructor leaves all four at
' their defaults.
Namespace Automation.Documents
Public Class Collateral
    Public Property Year As Integer
    Public Property Make As String
    Public Property VIN As String
    Public Property Notes As String
    Public Sub New()

    End Sub

    Public Sub New(year As Integer, make As String, vin As String, notes As String)
        Me.Year = year
        Me.Make = make
        Me.VIN = vin
        Me.Notes = notes
    End Sub
End Class
End Namespace
