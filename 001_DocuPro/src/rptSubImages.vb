''' <summary>The document sheet's image files (Filename), one a line.</summary>
Public Class rptSubImages
    Inherits SimpleListReport

    Public Sub New()
        MyBase.New("", 5.0!, True)
        DetailSection.Height = 0.17!
        AddField(DetailSection, "Filename", 0, 0, PrintWidth)
    End Sub
End Class
