Imports DataDynamics.ActiveReports

''' <summary>
''' A receipt's items (ReceiptBuilder's Items rows: DocNumber, Pages, Instrument or Description,
''' TotalFees) under the receipt line of rptSubFNRReceiptItems; with the "Receipt Item with
''' Document Info" rows also a second line of book, page, grantor, grantee and return-to.
''' </summary>
Public Class rptSubFNRReceiptList
    Inherits SimpleListReport

    Private ReadOnly txtInstrument As TextBox
    Private ReadOnly docInfo As New List(Of ARControl)

    Public Sub New()
        MyBase.New("", 9.5!, True)
        DetailSection.Height = 0.18!
        AddField(DetailSection, "DocNumber", 0, 0, 1.2!)
        AddField(DetailSection, "Pages", 1.25!, 0, 0.45!)
        txtInstrument = AddField(DetailSection, "Instrument", 1.75!, 0, 2.5!)
        AddField(DetailSection, "TotalFees", 4.3!, 0, 0.9!, "$#,##0.00", TextStyle & "; text-align: right")
        docInfo.Add(AddField(DetailSection, "Book", 0, 0.18!, 0.55!))
        docInfo.Add(AddField(DetailSection, "Page", 0.5625!, 0.18!, 0.5!))
        docInfo.Add(AddField(DetailSection, "Grantor", 1.0625!, 0.18!, 1.8!))
        docInfo.Add(AddField(DetailSection, "Grantee", 2.875!, 0.18!, 1.8!))
        docInfo.Add(AddField(DetailSection, "ReturnTo", 4.6875!, 0.18!, 2.5!))
        AddHandler DetailSection.Format, AddressOf Detail_Format
    End Sub

    Private Sub Detail_Format(ByVal sender As Object, ByVal e As EventArgs)
        ' Items that are not documents have no instrument: their description stands in its place.
        If (Fields("Instrument").Value & "") = "" Then txtInstrument.Text = Fields("Description").Value & ""
        Dim withDocInfo = Fields.Contains("Grantor")
        For Each c In docInfo
            c.Visible = withDocInfo
        Next
        DetailSection.Height = If(withDocInfo, 0.36!, 0.18!)
    End Sub
End Class
