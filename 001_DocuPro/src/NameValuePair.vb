''' <summary>
''' A name shown in a list and the value it stands for.
''' </summary>
Public Class NameValuePair
    Public Property Name As String
    Public Property Value As String

    Public Sub New(ByVal name As String, ByVal value As String)
        Me.Name = name
        Me.Value = value
    End Sub

    Public Overrides Function ToString() As String
        Return Name
    End Function
End Class
