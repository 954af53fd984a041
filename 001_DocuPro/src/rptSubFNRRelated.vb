''' <summary>Related documents (DocNumber, Book, Page, InstrumentName) under a heading set with SetTitle ("Relates To:").</summary>
Public Class rptSubFNRRelated
    Inherits SimpleListReport

    Public Sub New()
        MyBase.New("Related:", 3.5!, True)
        AddColumn("Doc #", "DocNumber", 0, 0.9!)
        AddColumn(BookLabel, "Book", 0.9!, 0.5!)
        AddColumn(PageLabel, "Page", 1.4!, 0.5!)
        AddColumn("Instrument", "InstrumentName", 1.9!, 1.6!)
    End Sub

    Public Sub SetTitle(ByVal Title As String)
        lblTitle.Text = Title
    End Sub
End Class
