' A short text printed as one page inside a box of PrintWidth x PrintHeight (hundredths of an inch)
' at the given margins: the check endorsement on an Epson slip printer (modMain.5.vb SendValidationText).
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
    ' 10 points: the page is drawn in points (world units).
    Public Property Font As New Font("Courier New", 10, FontStyle.Regular, GraphicsUnit.World)

    Public Sub New(ByVal text As String)
        Me.Text = text
        DocumentName = "Endorsement"
    End Sub

    Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
        MyBase.OnPrintPage(e)
        ' In points: Mono's printer places text in points whatever the page unit, drops text in a box
        ' otherwise, and sizes a font given in points a third too large.
        e.Graphics.PageUnit = GraphicsUnit.Point
        Dim box As New RectangleF(LeftMargin * 0.72F, TopMargin * 0.72F, (PrintWidth - LeftMargin - RightMargin) * 0.72F, (PrintHeight - TopMargin - BottomMargin) * 0.72F)
        e.Graphics.DrawString(Text, Font, Brushes.Black, box)
        e.HasMorePages = False
    End Sub
End Class
