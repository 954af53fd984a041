' Stand-in for DataDynamics ActiveReports: the Document that a report run produces. A page is a list
' of drawn items (text, lines, boxes, images) in inches, drawn with System.Drawing for the viewer,
' the printer (System.Drawing.Printing) and the exports. Written from the calls in DocuPro.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Namespace DataDynamics.ActiveReports.Document

    Public Enum PageOrientation
        [Default] = 0
        Portrait = 1
        Landscape = 2
    End Enum

    Public MustInherit Class PageItem
        Public Bounds As RectangleF
        ''' <summary>Draws the item; s is the number of device pixels per inch.</summary>
        Public MustOverride Sub Draw(ByVal g As Graphics, ByVal s As Single)
        Protected Function Px(ByVal r As RectangleF, ByVal s As Single) As RectangleF
            Return New RectangleF(r.X * s, r.Y * s, r.Width * s, r.Height * s)
        End Function
        ''' <summary>A copy moved by (dx, dy) inches.</summary>
        Public Overridable Function Moved(ByVal dx As Single, ByVal dy As Single) As PageItem
            Dim c = DirectCast(MemberwiseClone(), PageItem)
            c.Bounds.Offset(dx, dy)
            Return c
        End Function
    End Class

    Public Class TextItem
        Inherits PageItem
        Public Text As String
        Public Style As TextStyle
        Public Wrap As Boolean = True
        ' Set when the text is the report's page count, which is known only at the end.
        Public TotalPagesFormat As String
        Public Overrides Sub Draw(ByVal g As Graphics, ByVal s As Single)
            If String.IsNullOrEmpty(Text) Then Return
            Using f = Style.MakeFont(s), sf = Style.MakeFormat(Wrap), b As New SolidBrush(Style.ForeColor)
                g.DrawString(Text, f, b, Px(Bounds, s), sf)
            End Using
        End Sub
    End Class

    Public Class LineItem
        Inherits PageItem
        Public X1, Y1, X2, Y2 As Single
        Public Color As Color = Color.Black
        Public Weight As Single = 1
        Public Overrides Sub Draw(ByVal g As Graphics, ByVal s As Single)
            If Color.A = 0 Then Return
            Using p As New Pen(Color, Math.Max(Weight, 1.0F) * s / 96.0F)
                g.DrawLine(p, X1 * s, Y1 * s, X2 * s, Y2 * s)
            End Using
        End Sub
        Public Overrides Function Moved(ByVal dx As Single, ByVal dy As Single) As PageItem
            Dim c = DirectCast(MyBase.Moved(dx, dy), LineItem)
            c.X1 += dx : c.X2 += dx : c.Y1 += dy : c.Y2 += dy
            Return c
        End Function
    End Class

    Public Class RectItem
        Inherits PageItem
        Public Fill As Color = Color.Transparent
        Public Border As Color = Color.Transparent
        Public BorderWeight As Single = 1
        Public Radius As Single
        Public Overrides Sub Draw(ByVal g As Graphics, ByVal s As Single)
            Using path As New GraphicsPath
                Dim r = Px(Bounds, s), d = Math.Min(Radius * 2 * s, Math.Min(r.Width, r.Height))
                If d > 0 Then
                    path.AddArc(r.X, r.Y, d, d, 180, 90) : path.AddArc(r.Right - d, r.Y, d, d, 270, 90)
                    path.AddArc(r.Right - d, r.Bottom - d, d, d, 0, 90) : path.AddArc(r.X, r.Bottom - d, d, d, 90, 90)
                    path.CloseFigure()
                Else
                    path.AddRectangle(r)
                End If
                If Fill.A > 0 AndAlso Fill <> Color.Empty Then
                    Using b As New SolidBrush(Fill)
                        g.FillPath(b, path)
                    End Using
                End If
                If Border.A > 0 AndAlso Border <> Color.Empty Then
                    Using p As New Pen(Border, Math.Max(BorderWeight, 1.0F) * s / 96.0F)
                        g.DrawPath(p, path)
                    End Using
                End If
            End Using
        End Sub
    End Class

    Public Class ImageItem
        Inherits PageItem
        Public Image As Image
        Public Overrides Sub Draw(ByVal g As Graphics, ByVal s As Single)
            g.DrawImage(Image, Px(Bounds, s))
        End Sub
    End Class

    ''' <summary>Marks a page break inside a section; it draws nothing.</summary>
    Public Class BreakItem
        Inherits PageItem
        Public Overrides Sub Draw(ByVal g As Graphics, ByVal s As Single)
        End Sub
    End Class

    ''' <summary>One page of the document: its size in inches and what is drawn on it.</summary>
    Public Class Page
        Public Property Width As Single
        Public Property Height As Single
        Public Property PageNumber As Integer
        Public ReadOnly Property Items As New List(Of PageItem)

        ''' <summary>
        ''' Draws the page with its top-left corner at the graphics' origin, in device pixels; on a printer in
        ''' points, as Mono's printer places text in points whatever the page unit.
        ''' </summary>
        Public Sub Draw(ByVal g As Graphics, Optional ByVal onPrinter As Boolean = False)
            Dim unit = g.PageUnit
            g.PageUnit = If(onPrinter, GraphicsUnit.Point, GraphicsUnit.Pixel)
            g.SmoothingMode = SmoothingMode.AntiAlias
            g.TextRenderingHint = Text.TextRenderingHint.AntiAlias
            For Each it In Items
                it.Draw(g, If(onPrinter, 72.0F, g.DpiX))
            Next
            g.PageUnit = unit
        End Sub

        ''' <summary>The page as a white bitmap at the given resolution.</summary>
        Public Function ToBitmap(ByVal dpi As Single) As Bitmap
            Dim bmp As New Bitmap(CInt(Math.Ceiling(Width * dpi)), CInt(Math.Ceiling(Height * dpi)))
            bmp.SetResolution(dpi, dpi)
            Using g = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                Draw(g)
            End Using
            Return bmp
        End Function
    End Class

    Public Class PagesCollection
        Inherits System.Collections.ObjectModel.Collection(Of Page)
    End Class

    ''' <summary>The printer a document prints to: a PrintDocument, as callers cast it.</summary>
    Public Class Printer
        Inherits PrintDocument
        Public Property PrinterName As String
            Get
                Return PrinterSettings.PrinterName
            End Get
            Set(ByVal value As String)
                PrinterSettings.PrinterName = value
            End Set
        End Property
    End Class

    Public Class Document
        Inherits Component

        Public Property Name As String = ""
        Public ReadOnly Property Pages As New PagesCollection
        Public ReadOnly Property Printer As New Printer
        ''' <summary>Bookmarks added by the sections: text and page number.</summary>
        Public ReadOnly Property Bookmarks As New List(Of KeyValuePair(Of String, Integer))

        Public Sub New()
        End Sub
        Public Sub New(ByVal name As String)
            Me.Name = name
        End Sub

        ''' <summary>Pages named by a range such as "1,3-5" (empty: all), in order.</summary>
        Friend Function PagesInRange(ByVal range As String) As List(Of Page)
            If String.IsNullOrWhiteSpace(range) Then Return Pages.ToList()
            Dim result As New List(Of Page)
            For Each part In range.Split(","c)
                Dim ends = part.Split("-"c)
                Dim a As Integer, b As Integer
                If Not Integer.TryParse(ends(0).Trim(), a) Then Continue For
                b = a
                If ends.Length > 1 AndAlso Not Integer.TryParse(ends(1).Trim(), b) Then b = Pages.Count
                For i = Math.Max(1, a) To Math.Min(b, Pages.Count)
                    result.Add(Pages(i - 1))
                Next
            Next
            Return result
        End Function

        ''' <summary>Prints the pages on Printer; with showPrintDialog the user picks the printer first and may cancel.</summary>
        Public Function Print(ByVal showPrintDialog As Boolean, ByVal showPrintProgressDialog As Boolean) As Boolean
            If Pages.Count = 0 Then Return False
            Using pd As New PrintDocument
                pd.DocumentName = Name
                pd.PrinterSettings = Printer.PrinterSettings
                If showPrintDialog Then
                    Using dlg As New System.Windows.Forms.PrintDialog With {.Document = pd, .AllowSomePages = True, .UseEXDialog = True}
                        pd.PrinterSettings.MinimumPage = 1 : pd.PrinterSettings.MaximumPage = Pages.Count
                        pd.PrinterSettings.FromPage = 1 : pd.PrinterSettings.ToPage = Pages.Count
                        If dlg.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Return False
                    End Using
                End If
                Dim list = If(pd.PrinterSettings.PrintRange = PrintRange.SomePages,
                              PagesInRange(pd.PrinterSettings.FromPage & "-" & pd.PrinterSettings.ToPage), Pages.ToList())
                ' With progress shown, the printer's own controller (Windows' default shows a progress window).
                pd.PrintController = If(showPrintProgressDialog, Printer.PrintController, New StandardPrintController)
                Dim index As Integer = 0
                ' The paper and its orientation, for the whole job (Mono reads them only here).
                Dim first = list(0)
                pd.DefaultPageSettings.Landscape = first.Width > first.Height
                pd.DefaultPageSettings.PaperSize = New PaperSize("Custom", CInt(Math.Min(first.Width, first.Height) * 100), CInt(Math.Max(first.Width, first.Height) * 100))
                AddHandler pd.PrintPage, Sub(s, e)
                                             Dim pg = list(index)
                                             ' The page's own coordinates start at the paper's edge.
                                             e.Graphics.TranslateTransform(-e.PageSettings.HardMarginX * 0.72F, -e.PageSettings.HardMarginY * 0.72F)
                                             pg.Draw(e.Graphics, True)
                                             index += 1
                                             e.HasMorePages = index < list.Count
                                         End Sub
                pd.Print()
            End Using
            Return True
        End Function
    End Class

End Namespace
