' Loads everything the document form shows for the current lDocID from the database: image pages
' into dtImages and the viewer, related documents, legal descriptions, fees and assessor numbers
' into their list views. LoadImages builds one dtImages row per stored page and attaches each
' file's XMP annotation text through GetAnnotationData. It uses GetPrivateImageTypes and the
' user's img_view_private right to decide which pages are kept, then opens page 1.
' CacheCurrentAnnotations later writes the viewer's annotations back into the matching row. Legal
' rows go through AddLegalToList, whose column layout depends on bMetesMode and which UpdateLegal
' and the sort comparer rely on. Most loaders read through SharedConnection, while
' LoadAssessorNumbers opens its own connection from DBConStr.
Imports ActiveReports.Document
Imports Atalasoft.Annotate

Partial Public Class frmDocument
    Inherits DocuproFormTemplate


    ''' <summary>
    ''' Everything is reset before reading, so calling this again replaces the current pages rather
    ''' than appending to them. Rows are read in PageNumber order. Private pages are dropped for
    ''' users without img_view_private, but they still set ContainsPrivateImages and still count in
    ''' NonDocumentImages.
    ''' </summary>
    Public Sub LoadImages() 'Loads the information into the DataTable

        Dim SQL As String
        Dim Cmd As New OleDb.OleDbCommand
        Dim dtr As OleDb.OleDbDataReader

        Dim encoding As New System.Text.UTF8Encoding
        Dim iTypeID As Integer
        Dim rImage As System.Data.DataRow
        Dim sPath As String
        Dim ImageFilename As String
        Dim ImageTypeStr As String
        Dim hasRights As Boolean
        Dim ImageTypes As Microsoft.VisualBasic.Collection

        Dim ShowPrivateImages As Boolean


        ' The collection is keyed by the type ID as a string. The integer passed to Contains later
        ' is converted to that same string key.
        ImageTypes = GetPrivateImageTypes()
        ShowPrivateImages = False

        hasRights = CurrentUser.HasRights("img_view_private")
        If hasRights = True Then ShowPrivateImages = True

        'First make sure there are no left-over images in the viewer
        dtImages.Rows.Clear()
        ' These flags are recalculated from scratch for every load.
        ContainsPrivateImages = False
        NonDocumentImages = 0

        Me.ImageControl.imgMain.Images.Clear()

        Me.ImageControl.imgMain.Undos.Clear()
        ' The viewer may have no current annotation layer, so it is only cleared when one exists.
        If Not (Me.ImageControl.imgMain.Annotations.CurrentLayer Is Nothing) Then Me.ImageControl.imgMain.Annotations.CurrentLayer.Items.Clear()
        iCurrentImage = 0
        iTotalImages = 0

        tvThumbs.Items.Clear()

        ' An empty resource_path falls back to the application folder. For example, "D:\Res"
        ' becomes "D:\Res\Images", and a row with RelativePath "Vol1" and Filename "p1.tif" then
        ' resolves to "D:\Res\Images\Vol1\p1.tif".
        sPath = GetOption("resource_path")
        If sPath = "" Then
            sPath = Application.StartupPath & "\Images"
        Else
            sPath = sPath & "\Images"
        End If

        SQL = "SELECT * FROM Images WHERE DocID = " & lDocID & " ORDER BY PageNumber"
        Cmd.CommandText = SQL
        Cmd.Connection = SharedConnection
        dtr = Cmd.ExecuteReader


        While dtr.Read

            ' Val gives 0 for a null or non-numeric type, and types 0 and 1 are not counted as
            ' non-document images.
            iTypeID = Val(dtr("ImageTypeID"))

            'Find the filename with the relative path
            ImageFilename = sPath & "\" & dtr("RelativePath") & "\" & dtr("Filename")


            ' Load the entries into the datatable
            rImage = dtImages.NewRow
            rImage("ImageID") = dtr("ImageID")
            ' The combined path is split again so that the row keeps the file name and its folder
            ' in separate columns.
            rImage("Filename") = System.IO.Path.GetFileName(ImageFilename)
            rImage("Path") = System.IO.Path.GetDirectoryName(ImageFilename)
            rImage("Page") = dtr("PageNumber")
            rImage("LastModified") = dtr("LastModified")
            rImage("ImageTypeID") = iTypeID
            rImage("Status") = "old"
            rImage("New") = False

            'Grab the xmpdata and store in datatable
            If Not (GetAnnotationData(ImageFilename) Is Nothing) Then
                Dim sData As String = encoding.GetString(GetAnnotationData(ImageFilename))
                rImage("XMPData") = sData
            End If

            ' This count is taken before the private check, so pages hidden from the user are
            ' included.
            If iTypeID > 1 Then NonDocumentImages = NonDocumentImages + 1

            'If its a private image... make a note of it and don't load it if they don't have rights to see it
            If ImageTypes.Contains(iTypeID) Then
                ContainsPrivateImages = True

                If ShowPrivateImages = True Then dtImages.Rows.Add(rImage)

            Else
                'Add the record to the datatable
                dtImages.Rows.Add(rImage)
            End If


        End While
        dtr.Close()

        'Set the display alias mode and default zoom setting
        Me.ImageControl.imgMain.AntialiasDisplay = Atalasoft.Imaging.WinControls.AntialiasDisplayMode.Full

        Dim sDefaultZoom As String
        ' The zoom is a per-workstation option. A stored value is typed into the zoom box and
        ' applied by ZoomImage. With no value, the viewer fits to width and the box reads "Page
        ' Width".
        sDefaultZoom = GetOptionByWorkstation("default_zoom")
        If Not sDefaultZoom = "" Then
            Me.ImageControl.tscZoom.Text = sDefaultZoom
            Me.ImageControl.ZoomImage()
        Else
            Me.ImageControl.imgMain.AutoZoom = Atalasoft.Imaging.WinControls.AutoZoomMode.FitToWidth
            Me.ImageControl.tscZoom.Text = "Page Width"
        End If
        Me.ImageControl.imgMain.MouseTool = Atalasoft.Imaging.WinControls.MouseToolType.Pan


        'Load images into the imageviewer
        iTotalImages = dtImages.Rows.Count

        If iTotalImages > 0 Then
            ' Pending window messages are processed before the first page is loaded and the
            ' current-image display is refreshed.
            Application.DoEvents()
            iCurrentImage = 1
            LoadImage(1, False, True)
            UpdateCurrentImage()

        Else
            ' With no pages, the page indicator is blanked.
            Me.ImageControl.tstCurrentImage.Text = ""
        End If

        Me.ImageControl.SetImageMode(ImageMode.Drag)

    End Sub

    ''' <summary>
    ''' Returns the IDs of image types flagged Private, each stored as the item and, as a string, as
    ''' the key. When no type is private, the collection is empty and LoadImages treats every page
    ''' as public.
    ''' </summary>
    Public Function GetPrivateImageTypes() As Microsoft.VisualBasic.Collection

        Dim colList As New Microsoft.VisualBasic.Collection
        Dim dbDocOneDC As New ServerDataDC

        Dim qImageTypes = From t In dbDocOneDC.ImageTypes Where t.Private = True

        For Each itm In qImageTypes
            colList.Add(itm.ImageTypeID, CType(itm.ImageTypeID, String))
        Next


        Return colList

    End Function


    ''' <summary>
    ''' Returns the raw XMP bytes embedded in the image file. It returns Nothing when the file does
    ''' not exist or when reading the metadata raises any exception, because the exception is
    ''' swallowed.
    ''' </summary>
    Public Function GetAnnotationData(ByVal Filename As String) As Byte()

        Dim parser As New Atalasoft.Imaging.Metadata.XmpParser
        Dim xmpdata As Byte() = Nothing

        If IO.File.Exists(Filename) Then

            ' Extract the file annotation data if any
            Try
                xmpdata = parser.BytesFromImage(Filename)

            Catch ex As Exception

            End Try
        End If

        Return xmpdata

    End Function

    ''' <summary>
    ''' Serialises the viewer's current annotation layer to XMP and stores it as UTF-8 text in the
    ''' dtImages row whose page equals Page. Only the first matching row is updated, and nothing
    ''' changes if no row matches.
    ''' </summary>
    Public Sub CacheCurrentAnnotations(ByVal Page As Integer)

        ' Copy the current annotation layer as XML to the data table
        Dim encoding As New System.Text.UTF8Encoding
        ' Redaction view mode is switched off before the layer is saved, and it stays off even if
        ' Save returns Nothing and the method exits.
        Me.ImageControl.SetRedactionViewMode(False)
        Dim rImage As System.Data.DataRow
        Dim sXml = Me.ImageControl.imgMain.Annotations.Save(New Atalasoft.Annotate.Formatters.XmpFormatter(System.Xml.Formatting.None, 0, True, True))

        If sXml Is Nothing Then Exit Sub
        Dim sData As String = encoding.GetString(sXml)

        ' Find the right row for the current annotations (current page)
        For Each rImage In dtImages.Rows
            If Val(rImage("page")) = Page Then
                rImage("XMPData") = sData
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Fills two lists. lvwRelateTo holds the documents this one points to, and lvwRelateFrom holds
    ''' the documents that point to this one.
    ''' </summary>
    Public Sub LoadRelated() 'Loads the information into the related documents lists
        Dim Cmd As New OleDb.OleDbCommand
        Dim dtr As OleDb.OleDbDataReader
        Dim SQL As String
        Dim ln As ListViewItem
        Dim ltg As RelatedDocInfo
        Dim ap As Integer = 0
        Dim ParentRestricted As String
        Dim Count As Integer = 0

        If CurrentUser.HasRights("view_res") = False Then
            ParentRestricted = "AND (Instruments.Restricted = 0 OR RelatedDocs.RelatedDocID = 0) "
        Else
            ParentRestricted = ""
        End If

        lvwRelateTo.Items.Clear()
        lvwRelateFrom.Items.Clear()

        ' The LEFT joins keep link rows whose RelatedDocID has no matching document. Allowing a
        ' null IsPrimary keeps those rows, whose instrument columns are all null.
        SQL = "SELECT RelatedDocs.*, Documents.DocNumber, DocInstruments.Book, DocInstruments.Page, DocInstruments.VolCert, " &
            "Instruments.Name FROM " &
            "((RelatedDocs LEFT JOIN Documents ON Documents.DocID = RelatedDocs.RelatedDocID) " &
            "LEFT JOIN DocInstruments ON DocInstruments.DocID = RelatedDocs.RelatedDocID) " &
            "LEFT JOIN Instruments ON Instruments.InstrumentID = DocInstruments.InstrumentID " &
            "WHERE RelatedDocs.DocID = " & lDocID & " AND (DocInstruments.IsPrimary = " & SQL_TRUE &
            " OR DocInstruments.IsPrimary is null) ORDER BY SortOrder"

        Cmd.Connection = SharedConnection
        Cmd.CommandText = SQL
        Debug.Print(SQL)

        dtr = Cmd.ExecuteReader
        While dtr.Read
            ' Setting ltg to Nothing resets every field to its default, so values such as
            ' FullRelease from the previous row do not carry over.
            ltg = Nothing
            ' A positive RelatedDocID takes its details from the joined document. Otherwise the
            ' number, book, page and volume typed onto the link row are used.
            If dtr("RelatedDocID") > 0 Then
                ltg.DocID = dtr("RelatedDocID") & ""
                ltg.DocNumber = dtr("DocNumber") & ""
                ltg.Book = dtr("Book") & ""
                ltg.Page = dtr("Page") & ""
                ltg.VolCert = dtr("VolCert") & ""
                ltg.InstrumentType = dtr("Name") & ""

                ltg.Released = IIf(dtr("Released") = SQL_TRUE, True, False)
                If Not dtr("SortOrder") Is DBNull.Value Then
                    ' A missing SortOrder continues from the previous value. For example,
                    ' SortOrder 3, null, null gives 3, 4, 5, and a leading null gives 1 because ap
                    ' starts at 0.
                    ap = dtr("SortOrder")
                Else
                    ap = ap + 1
                End If
                ltg.Sort = ap
            Else
                ltg.DocNumber = dtr("RelatedDocNumber") & ""
                ltg.Book = dtr("RelatedBook") & ""
                ltg.Page = dtr("RelatedPage") & ""
                ltg.VolCert = dtr("RelatedVolCert") & ""
                ltg.InstrumentType = ""
                If Not dtr("SortOrder") Is DBNull.Value Then
                    ap = dtr("SortOrder")
                Else
                    ap = ap + 1
                End If
                ltg.Sort = ap
            End If

            If dtr("FullRelease") = SQL_TRUE Then ltg.FullRelease = True
            If dtr("PartialRelease") = SQL_TRUE Then ltg.PartialRelease = True

            ltg.PrimaryID = dtr("PrimaryID")

            ln = New ListViewItem
            ln.Text = ltg.DocNumber
            ln.SubItems.Add(ltg.VolCert)
            ln.SubItems.Add(ltg.Book)
            ln.SubItems.Add(ltg.Page & "")
            ln.SubItems.Add(ltg.InstrumentType)
            ln.SubItems.Add(ltg.Sort)

            ' Image 0 marks a full release and image 1 a partial one. Full release wins when both
            ' are set, and the item has no icon when neither is set.
            If ltg.FullRelease Then
                ln.ImageIndex = 0
            ElseIf ltg.PartialRelease Then
                ln.ImageIndex = 1
            End If

            ' The full record rides on the item's Tag, so other code can read the related-document
            ' details back from the list.
            ln.Tag = ltg
            lvwRelateTo.Items.Add(ln)
            Count = Count + 1

        End While
        dtr.Close()

        ShowRelatedToCount()

        ' Text numbers are left-padded with zeros to a fixed width so they sort numerically. For
        ' example, "95" and "100" become "…0095" and "…0100", which puts 95 first, whereas plain
        ' text would sort "100" first. Unlike the first query, this one requires a primary
        ' instrument.
        SQL = "SELECT RelatedDocs.*, Documents.DocNumber, DocInstruments.Book, DocInstruments.Page, DocInstruments.VolCert, " &
            "Instruments.Name, " &
            "RIGHT('00000000000000000000' + Documents.DocNumber,20) AS DocOrder, " &
            "RIGHT('00000000000000000000' + RelatedDocs.RelatedDocNumber,20) AS RelatedDocOrder, " &
            "RIGHT('000000000000000000000000000000' + RelatedDocs.RelatedBook,30) as BookOrder, " &
            "RIGHT('0000000000' + RelatedDocs.RelatedPage,10) AS PageOrder " &
            "FROM ((RelatedDocs LEFT JOIN Documents ON Documents.DocID = RelatedDocs.DocID) " &
            "LEFT JOIN DocInstruments ON DocInstruments.DocID = RelatedDocs.DocID) " &
            "LEFT JOIN Instruments ON Instruments.InstrumentID = DocInstruments.InstrumentID " &
            "WHERE RelatedDocs.RelatedDocID = " & lDocID & " AND DocInstruments.IsPrimary = " & SQL_TRUE &
            " ORDER BY Documents.RecordDateTime, DocOrder, RelatedDocOrder, BookOrder, PageOrder"
        Cmd.Connection = SharedConnection
        Cmd.CommandText = SQL
        dtr = Cmd.ExecuteReader
        While dtr.Read
            ln = New ListViewItem
            ln.Text = dtr("DocNumber")
            ln.SubItems.Add(dtr("VolCert") & "")
            ln.SubItems.Add(dtr("Book") & "")
            ln.SubItems.Add(dtr("Page") & "")
            ln.SubItems.Add(dtr("Name") & "")

            ' ImageIndex is set to -1 explicitly when the row has neither release flag.
            If dtr("FullRelease") = SQL_TRUE Then
                ln.ImageIndex = 0
            ElseIf dtr("PartialRelease") = SQL_TRUE Then
                ln.ImageIndex = 1
            Else
                ln.ImageIndex = -1
            End If

            ' When several released rows qualify, the last one read in the ORDER BY sequence sets
            ' sReleasedBy and the text box.
            If dtr("Released") = SQL_TRUE And dtr("DocID") > 0 Then
                sReleasedBy = ln.Text
                txtReleasedBy.Text = sReleasedBy
            End If

            lvwRelateFrom.Items.Add(ln)
            Count = Count + 1

        End While
        dtr.Close()

        ShowRelatedFromCount()

        Cmd.Dispose()

    End Sub

    ''' <summary>
    ''' Reads every legal row for the document and adds it through AddLegalToList. The list is then
    ''' sorted on the Sort column.
    ''' </summary>
    Public Sub LoadLegals() 'Loads the information into the lvwLegals listview

        Dim Cmd As New OleDb.OleDbCommand
        Dim dtr As OleDb.OleDbDataReader
        Dim SQL As String
        Dim li As ListViewItem
        Dim ltg As LegalInfo


        lvwLegals.Items.Clear()

        SQL = "SELECT Legals.*, Cities.CityName, Subdivisions.SubdivisionName FROM " &
        "(Legals LEFT JOIN Cities ON Legals.CityID = Cities.CityID) LEFT JOIN Subdivisions ON Legals.SubdivisionID = Subdivisions.SubdivisionID WHERE DocID = " & lDocID
        Cmd.Connection = SharedConnection
        Cmd.CommandText = SQL

        dtr = Cmd.ExecuteReader
        While dtr.Read
            ' ltg is reset so that no field of the previous legal survives into this one.
            ltg = Nothing
            ' Appending "" turns a DBNull into an empty string, which Val then turns into 0.
            ltg.CityID = Val(dtr("CityID") & "")
            ltg.SubdivisionID = Val(dtr("SubdivisionID") & "")
            ltg.City = dtr("CityName") & ""
            ltg.Subdivision = dtr("SubdivisionName") & ""
            ltg.Lot = dtr("Lot") & ""
            ltg.Block = dtr("Block") & ""
            ltg.Twp = dtr("Twp") & ""
            ltg.Rge = dtr("Rge") & ""
            ltg.Sec = dtr("Sec") & ""
            ltg.Abstract = dtr("AbstractNumber") & ""
            ltg.Survey = dtr("SurveyName") & ""
            ltg.Legal = dtr("Legal") & ""
            Dim oLegalCompare As Object
            ' A null or blank LegalCompare becomes 0. Any other value is converted with CLng.
            oLegalCompare = dtr("LegalCompare") & ""
            Dim LegalCompare As Long = 0
            If Not String.IsNullOrWhiteSpace(oLegalCompare) Then
                LegalCompare = CLng(oLegalCompare)
            End If
            ltg.LegalCompare = LegalCompare
            ltg.Custom1 = dtr("Custom1") & ""
            ltg.Custom2 = dtr("Custom2") & ""
            ltg.Custom3 = dtr("Custom3") & ""
            ltg.Notes = dtr("Notes") & ""
            ltg.Sort = Val(dtr("Sort") & "")
            ltg.Page = Val(dtr("Page") & "")

            ltg.LegalID = Val(dtr("LegalID") & "")

            ' An abstract number of "0" is shown as blank.
            If ltg.Abstract = "0" Then ltg.Abstract = ""

            li = AddLegalToList(ltg)
            ' ltg is read back from the Tag so that the item whose Sort is 1 can be selected.
            ltg = li.Tag
            If ltg.Sort = 1 Then
                li.Selected = True
            End If
        End While
        dtr.Close()
        Cmd.Dispose()

        ' The index passed is where AddLegalToList places the Sort column: 10 in metes mode, which
        ' has two mode-specific columns before it, and 12 otherwise, which has four.
        lvwLegals.ListViewItemSorter = New ListViewItemComparerInt(If(bMetesMode, 10, 12))

        lvwLegals.Sort()

        UpdateLegalCount()

    End Sub

    ''' <summary>
    ''' Builds the list row for one legal. The mode-specific fields come right after Block, followed
    ''' by Custom1–3, Notes and Sort, and the other mode's fields are appended at the end. The legal
    ''' count is refreshed on each add.
    ''' </summary>
    Private Function AddLegalToList(ByVal lgl As LegalInfo) As ListViewItem

        Dim li As New ListViewItem

        li.Text = lgl.City
        li.SubItems.Add(lgl.Subdivision)
        li.SubItems.Add(lgl.Lot)
        li.SubItems.Add(lgl.Block)
        If bMetesMode Then
            li.SubItems.Add(lgl.Abstract)
            li.SubItems.Add(lgl.Survey)
        Else
            li.SubItems.Add(lgl.Twp)
            li.SubItems.Add(lgl.Rge)
            li.SubItems.Add(lgl.Sec)
            li.SubItems.Add(lgl.Legal)
        End If
        li.SubItems.Add(lgl.Custom1)
        li.SubItems.Add(lgl.Custom2)
        li.SubItems.Add(lgl.Custom3)
        li.SubItems.Add(lgl.Notes)
        li.SubItems.Add(lgl.Sort)
        If bMetesMode Then
            li.SubItems.Add(lgl.Twp)
            li.SubItems.Add(lgl.Rge)
            li.SubItems.Add(lgl.Sec)
            li.SubItems.Add(lgl.Legal)
        Else
            li.SubItems.Add(lgl.Abstract)
            li.SubItems.Add(lgl.Survey)
        End If

        li.Tag = lgl
        lvwLegals.Items.Add(li)

        UpdateLegalCount()

        Return CType(li, ListViewItem)

    End Function


    ''' <summary>
    ''' Rewrites an existing row using the same column indexes as AddLegalToList, up to and
    ''' including Sort. The trailing columns from the other mode are not touched. A Nothing item is
    ''' ignored. When SelectIt is True, any other selection is cleared first.
    ''' </summary>
    Private Sub UpdateLegal(ByVal lgl As LegalInfo, ByVal li As ListViewItem, Optional SelectIt As Boolean = True)

        If li Is Nothing Then Exit Sub


        li.Text = lgl.City
        li.SubItems(1).Text = lgl.Subdivision
        li.SubItems(2).Text = lgl.Lot
        li.SubItems(3).Text = lgl.Block
        If bMetesMode Then
            li.SubItems(4).Text = lgl.Abstract
            li.SubItems(5).Text = lgl.Survey
            li.SubItems(6).Text = lgl.Custom1
            li.SubItems(7).Text = lgl.Custom2
            li.SubItems(8).Text = lgl.Custom3
            li.SubItems(9).Text = lgl.Notes
            li.SubItems(10).Text = lgl.Sort
        Else
            li.SubItems(4).Text = lgl.Twp
            li.SubItems(5).Text = lgl.Rge
            li.SubItems(6).Text = lgl.Sec
            li.SubItems(7).Text = lgl.Legal
            li.SubItems(8).Text = lgl.Custom1
            li.SubItems(9).Text = lgl.Custom2
            li.SubItems(10).Text = lgl.Custom3
            li.SubItems(11).Text = lgl.Notes
            li.SubItems(12).Text = lgl.Sort
        End If

        li.Tag = lgl

        If SelectIt = True Then
            lvwLegals.SelectedItems.Clear()
            li.Selected = True
        End If

    End Sub

    ''' <summary>
    ''' Lists only non-void 'Charge' transactions for the document. The fee totals come from
    ''' TotalCharges and AmountPaid.
    ''' </summary>
    Public Sub LoadFees() 'Loads the information into the lvwFees listview <Fees>

        Dim Cmd As New OleDb.OleDbCommand
        Dim dtr As OleDb.OleDbDataReader
        Dim SQL As String
        Dim li As ListViewItem
        Dim Amount As Double

        lvwFees.Items.Clear()

        ' The <FALSE /> token is left in the text for SQLCompat to handle before the command runs.
        SQL = "SELECT Transactions.Amount, FeeItems.Name FROM Transactions " &
        "INNER JOIN FeeItems ON Transactions.FeeItemID = FeeItems.FeeItemID " &
        "WHERE PaymentType = 'Charge' AND DocumentID = " & lDocID &
        " AND Transactions.Void = <FALSE />"
        Cmd.Connection = SharedConnection
        Cmd.CommandText = SQLCompat(SQL)

        dtr = Cmd.ExecuteReader
        While dtr.Read
            li = New ListViewItem
            Amount = dtr("Amount") & ""
            li.Text = dtr("Name") & ""
            ' Amounts are displayed as absolute values, so a stored negative charge shows as
            ' positive.
            li.SubItems.Add(Format(Math.Abs(Amount), "Currency"))
            lvwFees.Items.Add(li)
        End While
        dtr.Close()
        Cmd.Dispose()

        lblTotalFees.Text = Format(Math.Abs(TotalCharges()), "Currency")
        lblAmountPaid.Text = Format(AmountPaid(), "Currency")

    End Sub

    ''' <summary>
    ''' Uses a separate connection built from DBConStr instead of SharedConnection. The Finally
    ''' block always ends the list update and closes the connection, even when the query fails.
    ''' </summary>
    Public Sub LoadAssessorNumbers()
        Dim acn As New OleDb.OleDbConnection
        Dim acm As New OleDb.OleDbCommand

        Dim adr As OleDb.OleDbDataReader = Nothing
        Dim SQL As String
        Dim sRI As String
        Dim li As ListViewItem

        lvwAssessors.BeginUpdate()


        lvwAssessors.Items.Clear()

        acn.ConnectionString = DBConStr
        Try
        acn.Open()

        acm.Connection = acn
        SQL = "SELECT * FROM AssessorNumbers WHERE DocID = " & lDocID
        acm.CommandText = SQL
        adr = acm.ExecuteReader
        While adr.Read

            sRI = adr("AssessorNumber") & ""

            li = New ListViewItem
            li.Text = sRI
            ' The Tag holds the row's AssessorID as a string, and the visible text holds the
            ' number.
            li.Tag = adr("AssessorID") & ""
            li.ToolTipText = ""
            li.ImageIndex = 0
            li.ImageKey = sRI
            lvwAssessors.Items.Add(li)

        End While

        Finally
        lvwAssessors.EndUpdate()

        ' The reader is only closed if ExecuteReader got far enough to create it.
        If adr IsNot Nothing Then adr.Close()
        acm.Dispose()
        acn.Close()
        acn.Dispose()
        End Try

        ' The count is refreshed after the list and the connection have been released.
        ShowAssessorCount()

    End Sub

End Class
