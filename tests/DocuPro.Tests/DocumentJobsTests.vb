Imports System.IO
Imports System.Reflection
Imports Xunit

' The document window's other jobs: copy from the previous document, rotation of the auto-index
' regions, navigation, delete and the auto-index export.
Public Class DocumentJobsTests

    ''' <summary>Indexes and saves a new document with one grantor; returns its DocID.</summary>
    Private Shared Function SaveNew(instrument As Integer, docNumber As String, grantor As String) As Integer
        ' Opens the window the Direct Indexing way, so every document saved here has the same
        ' 01/06/2024 10:30 AM record time and differs only in number and grantor.
        Dim f = DocumentTests.NewDocument(instrument)
        f.txtDocID.Text = docNumber
        DocumentTests.TypeParty(f.pleGrantors, grantor)
        ' The warning list comes up during SaveDoc, so its answer is set up before the save;
        ' otherwise the save would wait on the dialog.
        WhenShown(Of frmWarnList)(Sub(d) d.btnOK.PerformClick())
        Assert.True(f.SaveDoc())
        Dim id = f.lDocID
        DocumentTests.Discard(f)
        Return id
    End Function

    ''' <summary>
    ''' Calls the form's protected OnKeyDown through reflection, so the window's own key handling
    ''' runs without a real keyboard.
    ''' </summary>
    Private Shared Sub PressKey(f As Form, key As Keys)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {New KeyEventArgs(key)})
    End Sub

    <Fact>
    Public Sub CtrlPlusInTheGrantorsCopiesThePreviousDocumentsGrantors()
        Dim instrument = DocumentTests.Prepare()
        ' Worked case: 2024-0100 is recorded at 10:30 AM and 2024-0101 at 11:00 AM on the same
        ' date, so the saved one is the latest lower number recorded by then, the previous
        ' document.
        SaveNew(instrument, "2024-0100", "SMITH JOHN")
        Dim f = DocumentTests.NewDocument(instrument)
        f.txtDocID.Text = "2024-0101"
        f.txtRecordTime.Text = "11:00 AM"
        Try
            f.Activate()
            f.pleGrantors.gridParty.Focus()
            Application.DoEvents()
            ' The Ctrl key goes down alone first, and then plus with Control held, in the order a
            ' keyboard sends them.
            PressKey(f, Keys.ControlKey Or Keys.Control)
            PressKey(f, Keys.Add Or Keys.Control)
            Assert.Equal({"SMITH JOHN"}, f.pleGrantors.DataSource.Rows.Cast(Of DataRow).Select(Function(r) r("PartyName") & ""))
        Finally
            DocumentTests.Discard(f)
        End Try
    End Sub

    <Fact>
    Public Sub RotatingThePageRightTurnsTheAutoIndexRegionsWithIt()
        Dim instrument = DocumentTests.Prepare()
        ' Each run gets its own folder, so pages from other runs are never in the feeder.
        Dim folder = Path.Combine(Path.GetTempPath(), "docupro-rotate-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Path.Combine(folder, "Feeder"))
        modMain.SetOption("resource_path", folder)
        modMain.SetOption("scan_folder", Path.Combine(folder, "Feeder"))
        ' The rotation arithmetic below works from this 200 by 300 page size.
        Using bmp As New Drawing.Bitmap(200, 300, Drawing.Imaging.PixelFormat.Format1bppIndexed)
            bmp.Save(Path.Combine(folder, "Feeder", "a.png"), Drawing.Imaging.ImageFormat.Png)
        End Using
        Dim f = DocumentTests.NewDocument(instrument)
        Try
            WhenShown(Of frmScan)(Sub(d)
                                      d.btnScan.PerformClick()
                                      d.btnOK.PerformClick()
                                  End Sub)
            f.ScanPage()
            f.LoadImage(1)
            ' A region auto-indexing found on the page, as HighlightImage draws it.
            Dim region As New Atalasoft.Annotate.UI.RectangleAnnotation(New Drawing.RectangleF(10, 20, 50, 30), New Atalasoft.Annotate.AnnotationBrush(Drawing.Color.Yellow), Nothing)
            f.ImageControl.imgMain.Annotations.Layers(0).Items.Add(region)
            ' The private dictionary is reached by reflection and given one entry; the key only
            ' has to match the one read back after the turn.
            Dim selections = DirectCast(Field(f, "_autoIndexingSelections"), Dictionary(Of Integer, List(Of Atalasoft.Annotate.UI.RectangleAnnotation)))
            selections(7) = New List(Of Atalasoft.Annotate.UI.RectangleAnnotation) From {region}
            ' Worked case: turning clockwise makes the page 300 wide, so x becomes 300 - (20 + 30)
            ' = 250, y becomes the old x of 10, and width and height swap to 30 and 50.
            f.ImageControl.tsbRotateRight.PerformClick()
            ' Turned clockwise on the 200 x 300 page: the region's width becomes its height.
            Dim turned = selections(7).Single
            Assert.Equal(New Drawing.RectangleF(250, 10, 30, 50), turned.Bounds)
            ' The turned region is a new annotation that replaces the old one, both in the layer
            ' and in the dictionary's list.
            Assert.Contains(turned, f.ImageControl.imgMain.Annotations.Layers(0).Items.Cast(Of Atalasoft.Annotate.UI.AnnotationUI))
            Assert.DoesNotContain(region, f.ImageControl.imgMain.Annotations.Layers(0).Items.Cast(Of Atalasoft.Annotate.UI.AnnotationUI))
        Finally
            DocumentTests.Discard(f)
        End Try
    End Sub

    <Fact>
    Public Sub FirstAndNextByDocNumberMoveBetweenSavedDocuments()
        Dim instrument = DocumentTests.Prepare()
        Dim first = SaveNew(instrument, "2024-0100", "SMITH JOHN")
        Dim second = SaveNew(instrument, "2024-0101", "JONES MARY")
        Dim f As New frmDocument
        f.OpenDoc(second)
        f.Show()
        Try
            ' In doc-number order, First goes to 2024-0100 even though the window opened on
            ' 2024-0101, and Next comes back.
            f.cboNavType.EditValue = "By Doc #"
            f.tbbNavFirst.PerformClick()
            Assert.Equal(first, f.lDocID)
            Assert.Equal("2024-0100", f.txtDocID.Text)
            f.tbbNavNext.PerformClick()
            Assert.Equal(second, f.lDocID)
            ' The party grid is reloaded for the document moved to and is not kept from the one
            ' left.
            Assert.Equal({"JONES MARY"}, f.pleGrantors.DataSource.Rows.Cast(Of DataRow).Select(Function(r) r("PartyName") & ""))
        Finally
            DocumentTests.Discard(f)
        End Try
    End Sub

    <Fact>
    Public Sub DeleteAfterConfirmingRemovesTheDocument()
        Dim instrument = DocumentTests.Prepare()
        modMain.SetOption("resource_path", Path.Combine(Path.GetTempPath(), "docupro-delete-" & Guid.NewGuid.ToString("N")))
        Dim id = SaveNew(instrument, "2024-0100", "SMITH JOHN")
        Dim f As New frmDocument
        f.OpenDoc(id)
        f.Show()
        Try
            ' The confirmation box: Yes.
            WhenShown(Of Form)(Sub(box) box.DialogResult = DialogResult.Yes, Function(box) box.Text = "Delete Document")
            f.tbbDeleteDoc.PerformClick()
            Assert.Equal(0L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM Documents WHERE DocID = ?", id)))
            Assert.Equal(0L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM Parties WHERE DocID = ?", id)))
        Finally
            DocumentTests.Discard(f)
        End Try
    End Sub

    ' The auto-index step checks the document out to the system user and exports its pages to the
    ' AutoIndexPath folder; when that folder cannot be made, the user is told and the document is free again.
    <Fact>
    Public Sub AnAutoIndexExportWhoseFolderCannotBeMadeIsReportedAndReleasesTheDocument()
        TestDatabase.Connect()
        modMain.MainForm = New frmMain
        Dim blocked = Path.Combine(Path.GetTempPath(), "docupro-autoindex-" & Guid.NewGuid.ToString("N"))
        ' A file, not a folder, stands where AutoIndexPath's parent should be, so creating the
        ' Index folder under it fails.
        File.WriteAllText(blocked, "")
        modMain.SetOption("AutoIndexPath", Path.Combine(blocked, "Index"))
        ' This is the system user the export checks the document out to.
        TestDatabase.Scalar("INSERT INTO Users (UserName, FullName, Password, Active, SystemUser) VALUES ('autoindex', 'Auto Index', '', 1, 1)")
        Dim id = TestDatabase.AddDocument("2024-0100", Today)
        Dim indexer As New AutoIndexer
        Dim shown = Dismissing(Sub()
                                   indexer.ExportImagesForAutoIndex(id, New ServerDataDC)
                                   ' The checkout can outlast the call, so the test waits until no
                                   ' checkout row is left for the document.
                                   WaitFor(Function() CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM DocumentCheckout WHERE DocID = ?", id)) = 0)
                               End Sub)
        ' At least one message was shown and dismissed while the export ran.
        Assert.NotEmpty(shown)
    End Sub

End Class
