Imports System.IO
Imports Xunit

' The document window's pages: scanned in through frmScan, annotated, saved as TIFF and read back.
Public Class ImageTests

    <Fact>
    Public Sub TwoScannedPagesAndARedactionOnThePageShownAreSavedAndReopened()
        Dim instrument = DocumentTests.Prepare()
        Dim folder = Path.Combine(Path.GetTempPath(), "docupro-scan-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(folder)
        modMain.SetOption("resource_path", folder)
        modMain.SetOption("scan_folder", Path.Combine(folder, "Feeder"))
        Directory.CreateDirectory(Path.Combine(folder, "Feeder"))
        ' A black and white page and a grey one: the scanner, set to black and white, delivers both in 1 bit.
        Using bmp As New Drawing.Bitmap(200, 300, Drawing.Imaging.PixelFormat.Format1bppIndexed)
            bmp.Save(Path.Combine(folder, "Feeder", "a.png"), Drawing.Imaging.ImageFormat.Png)
        End Using
        Using bmp As New Drawing.Bitmap(200, 300), g = Drawing.Graphics.FromImage(bmp)
            g.Clear(Drawing.Color.LightGray)
            g.FillRectangle(Drawing.Brushes.DimGray, 20, 20, 160, 30)
            bmp.Save(Path.Combine(folder, "Feeder", "b.png"), Drawing.Imaging.ImageFormat.Png)
        End Using
        Dim f = DocumentTests.NewDocument(instrument)
        TypeParty(f)
        ' Document > Scan: the scanner takes both pages from its feeder, Done puts them at the end.
        WhenShown(Of frmScan)(Sub(d)
                                  d.btnScan.PerformClick()
                                  d.btnOK.PerformClick()
                              End Sub)
        f.ScanPage()
        Assert.Equal(2, f.iTotalImages)
        Assert.False(f.ContainsInvalidImages())
        ' The page shows on screen as soon as it is loaded.
        f.Location = Drawing.Point.Empty
        f.LoadImage(2)
        Application.DoEvents()
        Dim viewer = f.ImageControl.imgMain
        Using shot As New Drawing.Bitmap(10, 10), g = Drawing.Graphics.FromImage(shot)
            g.CopyFromScreen(viewer.PointToScreen(Drawing.Point.Empty), Drawing.Point.Empty, shot.Size)
            Assert.Equal(Drawing.Color.White.ToArgb, shot.GetPixel(5, 5).ToArgb)
        End Using
        f.ImageControl.imgMain.Annotations.CurrentLayer.Items.Add(New Atalasoft.Annotate.UI.RectangleAnnotation(New Drawing.RectangleF(10, 10, 50, 20), New Atalasoft.Annotate.AnnotationBrush(Drawing.Color.Black), Nothing) With {.Name = DocImageControl.RedactionName})
        Assert.True(f.SaveDoc())
        Dim id = f.lDocID
        f.bDirty = False
        f.Close()

        Assert.Equal(2L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM Images WHERE DocID = ?", id)))
        Dim again As New frmDocument
        again.OpenDoc(id)
        again.Show()
        Try
            Assert.Equal(2, again.iTotalImages)
            again.LoadImage(2)
            Assert.Equal(DocImageControl.RedactionName, again.ImageControl.imgMain.Annotations.CurrentLayer.Items.Cast(Of Atalasoft.Annotate.UI.AnnotationUI).Single.Name)
        Finally
            again.bDirty = False
            again.Close()
        End Try
    End Sub

    Private Shared Sub TypeParty(f As frmDocument)
        DocumentTests.TypeParty(f.pleGrantors, "SMITH JOHN")
        f.txtPages.Text = "2"
    End Sub

End Class
