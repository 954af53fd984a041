' iDocDatesStore: the date fields of imported documents, as the options window's grid edits them
' (the imported field's name, its date format, and the document date it is stored as), kept as
' XML in the option "iDoc_dates" (FromXML/ToXML).

Imports System.ComponentModel
Imports System.Xml.Linq

''' <summary>One imported date field: its name in the import, its format, and where it is stored.</summary>
Public Class iDocDate
    Public Property Name As String = ""
    Public Property Format As String = ""
    Public Property Target As String = ""
End Class

Public Class iDocDatesStore

    ''' <summary>The rows; a BindingList so the grid can add, edit and delete them.</summary>
    Public Property Dates As New BindingList(Of iDocDate)

    ''' <summary>The store as XML: &lt;iDocDates&gt;&lt;Date Name="" Format="" Target="" /&gt;…</summary>
    Public Function ToXML() As String
        Dim root As New XElement("iDocDates")
        For Each d As iDocDate In Dates
            ' A row the user added but left empty is not kept.
            If String.IsNullOrWhiteSpace(d.Name) AndAlso String.IsNullOrWhiteSpace(d.Format) AndAlso String.IsNullOrWhiteSpace(d.Target) Then Continue For
            root.Add(New XElement("Date",
                                  New XAttribute("Name", If(d.Name, "")),
                                  New XAttribute("Format", If(d.Format, "")),
                                  New XAttribute("Target", If(d.Target, ""))))
        Next
        Return root.ToString(SaveOptions.DisableFormatting)
    End Function

    ''' <summary>The store read back from ToXML's text; empty when the text is not such XML.</summary>
    Public Shared Function FromXML(ByVal xml As String) As iDocDatesStore
        Dim store As New iDocDatesStore
        Try
            Dim root As XElement = XElement.Parse(xml)
            For Each e As XElement In root.Elements("Date")
                store.Dates.Add(New iDocDate With {
                    .Name = CStr(e.Attribute("Name")) & "",
                    .Format = CStr(e.Attribute("Format")) & "",
                    .Target = CStr(e.Attribute("Target")) & ""})
            Next
        Catch ex As System.Xml.XmlException
            ' Unreadable text gives an empty list rather than stopping the options window.
        End Try
        Return store
    End Function
End Class
