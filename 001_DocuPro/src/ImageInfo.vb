''' <summary>
''' A plain record for one image: its path, byte count, two flags, page number and index.
''' </summary>
Friend Class ImageInfo
    Friend ImagePath As String
    Friend FileBytes As Integer
    Friend IsExtra As Boolean
    Friend IsPrivate As Boolean
    Friend PageNumber As Integer
    Friend Index As Integer
End Class
