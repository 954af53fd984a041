' A short text printed as one page inside a box of PrintWidth x PrintHeight (hundredths of an inch)
' at the given margins: the check endorsement on an Epson slip printer (modMain.ReceiptPrinting.vb SendValidationText).
Imports System.Drawing.Printing

Public Class PrintText
    Inherits PrintDocument

    Public Property Text As String
    Public Property PrintWidth As Integer = 275
    Public Property PrintHeight As Integer = 300
    Public Property LeftMargin As Integer
    Public Property TopMargin As Integer
    Public Property RightMargin As Integer
    Public Property BottomMargin As Integer

    Public Sub New(ByVal text As String)
        Me.Text = text
        DocumentName = "Endorsement"
    End Sub

    Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
        MyBase.OnPrintPage(e)
        DrawInHundredths(e.Graphics)
        Dim box As New RectangleF(LeftMargin, TopMargin, PrintWidth - LeftMargin - RightMargin, PrintHeight - TopMargin - BottomMargin)
        Using f = PageFont(e.Graphics, "Courier New", 10)
            e.Graphics.DrawString(Text, f, Brushes.Black, box)
        End Using
        e.HasMorePages = False
    End Sub
End Class
