''' <summary>The document sheet's classes (ClassName), one a line.</summary>
Public Class rptSubClasses
    Inherits SimpleListReport

    Public Sub New()
        MyBase.New("", 3.0!, True)
        DetailSection.Height = 0.17!
        AddField(DetailSection, "ClassName", 0, 0, PrintWidth)
    End Sub
End Class
