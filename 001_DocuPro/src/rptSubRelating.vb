''' <summary>The document sheet's related documents (ToFrom, DocNumber, Instrument, Book, Page).</summary>
Public Class rptSubRelating
    Inherits SimpleListReport

    Public Sub New()
        MyBase.New("", 7.0!, True)
        AddColumn("", "ToFrom", 0, 0.5!)
        AddColumn("Doc #", "DocNumber", 0.5!, 1.2!)
        AddColumn("Instrument", "Instrument", 1.7!, 2.5!)
        AddColumn(BookLabel, "Book", 4.2!, 1.0!)
        AddColumn(PageLabel, "Page", 5.2!, 1.0!)
    End Sub
End Class
