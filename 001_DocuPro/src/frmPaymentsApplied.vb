' The POA payments applied to a receipt's items (frmReceipt.DocumentHelpers.vb linkDetails): dt holds the POA
' transactions RelatedPOAStatus read (ReceiptNumber, ReceiptDateTime, Amount).
Public Class frmPaymentsApplied
    Inherits DocuproFormTemplate

    ''' <summary>
    ''' Must be set before the form is shown, because only Load reads it. Each row fills one list
    ''' line from ReceiptNumber, ReceiptDateTime and Amount. When it is Nothing the list stays
    ''' empty.
    ''' </summary>
    Public dt As DataTable

    Friend WithEvents lvPayments As New ListView With {.Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True, .GridLines = True}
    Friend WithEvents btnClose As New Button With {.Text = "Close", .Dock = DockStyle.Bottom, .Height = 28}

    Public Sub New()
        Text = "Payments Applied"
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(420, 240)
        lvPayments.Columns.Add("POA Receipt", 120)
        lvPayments.Columns.Add("Date", 170)
        lvPayments.Columns.Add("Amount", 100, HorizontalAlignment.Right)
        ' The fill-docked list is added before the bottom-docked button. The button, later in the
        ' collection, is docked first, and the list then fills the space left above it.
        Controls.Add(lvPayments)
        Controls.Add(btnClose)
    End Sub

    Private Sub frmPaymentsApplied_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        If dt Is Nothing Then Return
        For Each row As DataRow In dt.Rows
            Dim item = lvPayments.Items.Add(row("ReceiptNumber") & "")
            item.SubItems.Add(row("ReceiptDateTime") & "")
            ' Appending "" turns DBNull into an empty string, and Val reads that as 0. A missing
            ' amount therefore shows as zero currency, while 12.5 shows as 12.50 in the machine's
            ' currency format.
            item.SubItems.Add(Format(Val(row("Amount") & ""), "Currency"))
        Next
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Close()
    End Sub
End Class
