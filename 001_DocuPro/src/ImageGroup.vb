''' <summary>
''' Wraps a list of ImageInfo entries, which the constructor creates empty.
''' </summary>
Friend Class ImageGroup
    Friend Images As List(Of ImageInfo)

    Public Sub New()
        Images = New List(Of ImageInfo)
    End Sub
End Class
