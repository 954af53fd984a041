''' <summary>
''' Manage ▸ TRS: the TRS table (township, range and section, each with its fraction and
''' direction), which the document's legal grid checks entries against; "Government Lots..."
''' edits the selected section's lots (frmTRSGovtLots). Deleting a section deletes its lots.
''' </summary>
Public Class frmTRSManagement

    Public Sub New()
        InitializeComponent()

        TableName = "TRS"
        KeyColumn = "TRSID"
        OrderBy = "CAST([Township] AS INT), [TwpFrac], CAST([Range] AS INT), [RgeFrac], CAST([Section] AS INT)"

        AddField("Township", "Township", SetupFieldKind.Number).Required = True
        AddField("TwpFrac", "Twp fraction")
        AddField("TwpDir", "Twp direction", SetupFieldKind.Choice).Choices = {"N", "S"}
        AddField("Range", "Range", SetupFieldKind.Number).Required = True
        AddField("RgeFrac", "Rge fraction")
        AddField("RgeDir", "Rge direction", SetupFieldKind.Choice).Choices = {"E", "W"}
        AddField("Section", "Section", SetupFieldKind.Number).Required = True

        CascadeDeletes.Add("DELETE FROM GovernmentLots WHERE TRSID = ?")

        AddButton("&Government Lots...", AddressOf btnLots_Click)
    End Sub

    Private Sub btnLots_Click(sender As Object, e As EventArgs)
        If SelectedID Is Nothing Then Return
        Dim r As DataRow = SelectedRow
        Dim f As New frmTRSGovtLots
        f.TRSID = CInt(SelectedID)
        f.TRS = r("Township") & If(r("TwpFrac") & "" <> "", "." & r("TwpFrac"), "") & r("TwpDir") & "-" &
                r("Range") & If(r("RgeFrac") & "" <> "", "." & r("RgeFrac"), "") & r("RgeDir") & "-" & r("Section")
        ShowChild(f)
    End Sub

End Class
