' Describes a printable label as two lists of positioned items, loads and saves it as XML, and
' prints or renders it for one document. LoadFields runs first: it queries the document, receipt,
' creator, fees and fee inputs into name/value pairs and builds the list of pages to print. For
' each page, DoFieldSubstitute fills every item's Value from its Text template, and
' RenderToGraphics draws the items. When OnePerPage is set, page 1 uses the primary items and
' later pages use the secondary ones if there are any. The page range flags, the page collection
' and the printing flag are shared state, so LoadFields must run before any page is rendered.
Imports System.Text.RegularExpressions
Imports ExpEval.mcCalc
Imports System.Data.Linq.SqlClient
Imports System.Runtime.Serialization
Imports System.Xml.Serialization

<Serializable()> _
Partial Public Class LabelDefinition
    Private mDisplayName As String
    Private mWidth As Double
    Private mHeight As Double
    ''' <summary>
    ''' Items drawn on page 1, and on every page when OnePerPage is off or the secondary list is
    ''' empty.
    ''' </summary>
    Private mPrimaryItems As New ArrayList
    ''' <summary>
    ''' Items drawn on pages after the first when OnePerPage is set and this list has items.
    ''' </summary>
    Private mSecondaryItems As New ArrayList
    ''' <summary>
    ''' Merge fields for the current document: the document fields first, then a copy of the
    ''' settings fields. LoadFields replaces it on each run.
    ''' </summary>
    Private mFields As New Collection
    ''' <summary>
    ''' Placeholders filled once from the options in the constructor and appended to mFields on
    ''' every LoadFields call.
    ''' </summary>
    Private mSettingsFields As New Collection
    Private mOnePerPage As Boolean
    ''' <summary>
    ''' Starts as the document's page count, then becomes the number of entries in mPageCollection,
    ''' so it counts pages that will actually print.
    ''' </summary>
    Private mPages As Integer
    ''' <summary>
    ''' Document page number being rendered, taken from mPageCollection; it drives [CurrentPage] and
    ''' [CurrentRecordedPage].
    ''' </summary>
    Private mCurrentPage As Integer
    ''' <summary>
    ''' Lets GetRenderedLabel skip reloading fields on repeated calls; Open clears it so a newly
    ''' opened definition reloads.
    ''' </summary>
    Private _FieldsLoaded As Boolean = False
    Private _longTimeFormat As Boolean = False
    Private _filename As String

    <OptionalField(VersionAdded:=2)> _
    Private mLabelType As LabelTypeEnum

    <OnDeserializing()> _
    Private Sub SetLabelTypeDefault(ByVal sc As StreamingContext)
        ' Default for streams that have no label type stored.
        mLabelType = LabelTypeEnum.DocumentLabel
    End Sub

    'Printing variables
    <NonSerialized()> _
    Private mIsPrinting As Boolean = False
    <NonSerialized()> _
    Private mRecordedPage As Integer
    <NonSerialized()> _
    Private mCurrentRecordedPage As Integer
    <NonSerialized()> _
    Private mPageCollection As New Collection
    <NonSerialized()> _
    Private mPageRangeMin As Integer
    <NonSerialized()> _
    Private mPageRangeMax As Integer
    <NonSerialized()> _
    Private mPageIndex As Integer
    <NonSerialized()> _
    Private mPageRange As Boolean

    <System.Xml.Serialization.XmlArrayItem(GetType(LabelItem))> _
    <System.ComponentModel.Browsable(False)> _
    Public Property PrimaryItems() As ArrayList
        Get
            Return mPrimaryItems
        End Get
        Set(ByVal value As ArrayList)
            mPrimaryItems = value
        End Set
    End Property
    <System.Xml.Serialization.XmlArrayItem(GetType(LabelItem))> _
    <System.ComponentModel.Browsable(False)> _
    Public Property SecondaryItems() As ArrayList
        Get
            Return mSecondaryItems
        End Get
        Set(ByVal value As ArrayList)
            mSecondaryItems = value
        End Set
    End Property
    Public Property DisplayName() As String
        Get
            Return mDisplayName
        End Get
        Set(ByVal value As String)
            mDisplayName = value
        End Set
    End Property
    Public Property Width() As Double
        Get
            Return mWidth
        End Get
        Set(ByVal value As Double)
            mWidth = value
        End Set
    End Property
    Public Property Height() As Double
        Get
            Return mHeight
        End Get
        Set(ByVal value As Double)
            mHeight = value
        End Set
    End Property
    Public Property OnePerPage() As Boolean
        Get
            Return mOnePerPage
        End Get
        Set(ByVal value As Boolean)
            mOnePerPage = value
        End Set
    End Property
    Public Property LabelType() As LabelTypeEnum
        Get
            Return mLabelType
        End Get
        Set(ByVal value As LabelTypeEnum)
            mLabelType = value
        End Set
    End Property

    Public ReadOnly Property Filename As String
        Get
            Return _filename
        End Get
    End Property

    ''' <summary>
    ''' Loads the file named by the contract, then sets the label type from the contract's printer
    ''' type, replacing the type read from the file. Any other printer type keeps the type from the
    ''' file.
    ''' </summary>
    Public Function Open(labelContract As LabelContract) As Boolean
        Open(labelContract.AbsoluteFilePath)
        If labelContract.PrinterType = LabelPrinterType.Primary Then
            mLabelType = LabelTypeEnum.DocumentLabel
        ElseIf labelContract.PrinterType = LabelPrinterType.Secondary Then
            mLabelType = LabelTypeEnum.DocumentLabelSecondary
        ElseIf labelContract.PrinterType = LabelPrinterType.Return Then
            mLabelType = LabelTypeEnum.ReturnLabel
        End If
    End Function

    Public Function Open(ByVal Filename As String) As Boolean
        ' Deserializes into a separate instance and copies its persisted values onto this one, so
        ' handlers and the settings fields loaded by the constructor stay in place.
        Dim x As New System.Xml.Serialization.XmlSerializer(Me.GetType)
        Dim f As System.IO.FileStream = Nothing
        Dim ld As LabelDefinition

        Try

            f = New System.IO.FileStream(Filename, IO.FileMode.Open, IO.FileAccess.Read)

            ld = x.Deserialize(f)
            f.Close()

            DisplayName = ld.DisplayName
            Height = ld.Height
            Width = ld.Width
            PrimaryItems = ld.PrimaryItems
            SecondaryItems = ld.SecondaryItems
            OnePerPage = ld.OnePerPage
            LabelType = ld.LabelType
            ' Clears any leftover range and forces LoadFields to run again, because the item lists
            ' have just been replaced.
            mPageRange = False
            ' Kept so picture items resolve their image files relative to this file's folder.
            _filename = Filename
            _FieldsLoaded = False
            Return True
        Catch ex As Exception
            Dim msg As String
            msg = String.Format("An error occurred while trying to retrieve a Label file. Label file name: {0}", Filename)
            MessageBox.Show(msg, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If f IsNot Nothing Then f.Close()
        End Try

    End Function

    Public Overridable Function Save(ByVal Filename As String) As Boolean
        ' FileMode.Create overwrites an existing file.
        Dim f As IO.Stream = IO.File.Open(Filename, IO.FileMode.Create)
        Dim x As New System.Xml.Serialization.XmlSerializer(Me.GetType)
        ' A single empty prefix-to-namespace mapping keeps the serializer from writing the default
        ' xmlns attributes on the root element.
        Dim emptyNamepsaces As XmlSerializerNamespaces = New XmlSerializerNamespaces()
        emptyNamepsaces.Add("", "")
        x.Serialize(f, Me, emptyNamepsaces)
        f.Flush()
        f.Close()
        f.Dispose()
        Return True
    End Function

    ''' <summary>
    ''' Draws page 1 from PrimaryItems and any other page number from SecondaryItems. Item positions
    ''' and sizes are multiplied by the surface DPI, so they are in inches; for example, Left 0.5 on
    ''' a 300 dpi bitmap lands at x = 150.
    ''' </summary>
    Public Overridable Sub RenderToGraphics(ByVal g As Graphics, ByVal Page As Integer)
        Dim itms As ArrayList
        If Page = 1 Then
            itms = PrimaryItems
        Else
            itms = SecondaryItems
        End If
        For Each itm As LabelItem In itms
            Dim f As Font
            Dim fs As FontStyle = FontStyle.Regular
            ' FontStyle values are separate bit flags with Regular as zero, so adding Bold and
            ' Italic combines them.
            If itm.FontBold Then fs += FontStyle.Bold
            If itm.FontItalic Then fs += FontStyle.Italic
            Dim rf As New Rectangle
            Select Case itm.ItemType
                Case LabelItem.LabelItemType.Text, LabelItem.LabelItemType.Field
                    Dim sb As New SolidBrush(itm.FontColor)
                    f = New Font(itm.FontFace, itm.FontSize, fs, GraphicsUnit.Point)
                    rf = New Rectangle(itm.Left * g.DpiX, itm.Top * g.DpiY, itm.Width * g.DpiX, itm.Height * g.DpiY)
                    Dim sf As New StringFormat
                    sf.Alignment = itm.Alignment
                    ' While printing or rendering, the merged Value is drawn; otherwise the raw
                    ' Text template with its placeholders is shown.
                    If mIsPrinting Then
                        g.DrawString(itm.Value, f, sb, rf, sf)
                    Else
                        g.DrawString(itm.Text, f, sb, rf, sf)
                    End If
                    f.Dispose()
                    sb.Dispose()
                Case LabelItem.LabelItemType.Rectangle
                    Dim p As New Pen(Color.Black, 2)
                    rf = New Rectangle(itm.Left * g.DpiX, itm.Top * g.DpiY, itm.Width * g.DpiX, itm.Height * g.DpiY)
                    g.DrawRectangle(p, rf)
                Case LabelItem.LabelItemType.Picture
                    ' Image files are looked up beside the label file, or in the labels resource
                    ' folder when no file has been opened. A missing file is skipped without
                    ' drawing anything.
                    If Not String.IsNullOrEmpty(itm.ImageFile) Then
                        Dim ImagePath As String
                        ImagePath = GetBasePath()

                        Dim labelImageFilename As String = ImagePath & "\" & itm.ImageFile
                        If IO.File.Exists(labelImageFilename) Then
                            Dim img As New Bitmap(labelImageFilename)
                            rf = New Rectangle(itm.Left * g.DpiX, itm.Top * g.DpiY, itm.Width * g.DpiX, itm.Height * g.DpiY)
                            g.DrawImage(img, rf)
                            img.Dispose()
                        End If
                    End If
            End Select
        Next
    End Sub
    ''' <summary>
    ''' Chooses the printer from the workstation option that matches the label type, unless a
    ''' PrinterDefinition is passed in. It then loads the fields and prints, previews or shows a
    ''' print dialog. Nothing is printed when LoadFields leaves zero pages.
    ''' </summary>
    Public Sub PrintDocLabels(ByVal DocID As Integer, Optional ByVal Preview As Boolean = False, Optional ByVal PageSetup As Boolean = False, Optional ByVal printerDefinition As PrinterDefinition = Nothing)
        Dim pd As New System.Drawing.Printing.PrintDocument
        Dim printerDef As New PrinterDefinition
        Dim printerSettings As String = ""

        Select Case mLabelType
            Case LabelTypeEnum.DocumentLabel
                printerSettings = GetOptionByWorkstation("doc_label_printer")
            Case LabelTypeEnum.DocumentLabelSecondary
                printerSettings = GetOptionByWorkstation("doc_label_printer_secondary")
            Case LabelTypeEnum.ReturnLabel
                printerSettings = GetOptionByWorkstation("return_label_printer")
        End Select

        If Not printerDefinition Is Nothing Then
            printerDef = printerDefinition
        Else
            ' The workstation option string is parsed by the PrinterDefinition only when no
            ' definition was supplied.
            printerDef.SetValue(printerSettings)
        End If

        pd.DefaultPageSettings.PrinterSettings.PrinterName = printerDef.PrinterName
        pd.DefaultPageSettings.PaperSource.SourceName = printerDef.PaperSource
        ' PaperSize takes hundredths of an inch, so a 4 by 2 label is sent as 400 by 200.
        If GetOption("send_label_size") = "yes" Then
            pd.DefaultPageSettings.PaperSize = New Printing.PaperSize("Custom", mWidth * 100, mHeight * 100)
        End If
        ' On Mono's print surface text lands as if Pixel units were points (text in a rectangle is
        ' dropped otherwise): at 72 dpi they are, so the label prints in place.
        pd.DefaultPageSettings.PrinterResolution = New Printing.PrinterResolution With {.Kind = Printing.PrinterResolutionKind.Custom, .X = 72, .Y = 72}
        AddHandler pd.BeginPrint, AddressOf PDBeginPrint
        AddHandler pd.PrintPage, AddressOf PDPrintPage

        ' This must run before printing starts, because the page handlers read mPageCollection and
        ' mPages.
        LoadFields(DocID) 'merge fields and get page count
        If mPages > 0 Then
            ' RenderToGraphics reads this flag to draw merged values instead of templates. It is
            ' cleared again after the dialog or print call returns.
            mIsPrinting = True
            If Preview Then
                Dim ppd As New PrintPreviewDialog
                ppd.Document = pd
                ppd.ShowDialog()
            ElseIf PageSetup Then
                Dim d As New PrintDialog
                d.PrinterSettings.FromPage = 1
                d.AllowSomePages = True
                d.Document = pd
                ' Prints only if the user confirms the dialog; cancelling leaves nothing printed.
                If d.ShowDialog = Windows.Forms.DialogResult.OK Then
                    pd.Print()
                End If
            Else
                pd.Print()
            End If
        End If
        mIsPrinting = False
    End Sub

    ''' <summary>
    ''' Sets the range that LoadFields uses to build the page list, then clears it. Pages past the
    ''' document's count are dropped, so 2 to 10 on a 4-page document prints pages 2, 3 and 4.
    ''' </summary>
    Public Sub PrintDocLabelsByRange(ByVal DocID As Integer, ByVal FromPage As Integer, ByVal ToPage As Integer, Optional ByVal printerDefinition As PrinterDefinition = Nothing)
        mPageRangeMin = FromPage
        mPageRangeMax = ToPage
        mPageRange = True
        If Not printerDefinition Is Nothing Then
            PrintDocLabels(DocID, False, False, printerDefinition)
        Else
            PrintDocLabels(DocID)
        End If
        mPageRange = False
    End Sub

    Public Sub PDBeginPrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        ' Restarts the page position for each print job, including a preview followed by a print.
        mPageIndex = 1
    End Sub

    Public Sub PDPrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' Pixel units match RenderToGraphics, which converts inches to pixels using the surface
        ' DPI.
        e.Graphics.PageUnit = GraphicsUnit.Pixel
        mCurrentPage = mPageCollection.Item(mPageIndex)
        DoFieldSubstitute()
        If mOnePerPage Then
            If mCurrentPage = 1 Or SecondaryItems.Count = 0 Then
                RenderToGraphics(e.Graphics, 1)
            Else
                RenderToGraphics(e.Graphics, 2)
            End If
            ' mPages is the size of the page list, so with three entries positions 1 and 2 ask for
            ' more pages and position 3 ends the job.
            If mPageIndex < mPages Then
                e.HasMorePages = True
            Else
                e.HasMorePages = False
            End If
        Else
            ' Without OnePerPage, only one sheet is printed, with the primary items, whatever the
            ' page count.
            RenderToGraphics(e.Graphics, 1)
            e.HasMorePages = False
        End If
        mPageIndex += 1
    End Sub

    ''' <summary>
    ''' Called from the constructor, including when the XML serializer creates its instance. It
    ''' reads the county and clerk options once and records whether [RecTime] uses the long time
    ''' format.
    ''' </summary>
    Private Sub LoadSettings()
        With mSettingsFields
            Dim k As New ServerDataDC
            Utilities.Repository.CreateConnectionString(k.Connection.ConnectionString)
            .Add(New NameValuePair("[CountyName]", Utilities.Repository.Options.GetValueFromOptions("county_name")))
            .Add(New NameValuePair("[CountySeat]", Utilities.Repository.Options.GetValueFromOptions("county_seat")))
            .Add(New NameValuePair("[ClerkName]", Utilities.Repository.Options.GetValueFromOptions("clerk_name")))
            If Utilities.Repository.Options.GetValueFromOptions("use_long_time_format") = "yes" Then
                _longTimeFormat = True
            End If
        End With
    End Sub

    Private Sub LoadFields(ByVal DocID As Integer)
        Dim dc As New ServerDataDC
        LoadFields(DocID, dc)
    End Sub

    ''' <summary>
    ''' Builds mFields and mPageCollection for one document. If the document is not found, mPages
    ''' stays 0 and the page list is empty, so nothing prints. If the document has no pages, the
    ''' user is warned and the method returns before changing mFields or the page list.
    ''' </summary>
    Private Sub LoadFields(ByVal DocID As Integer, ByVal dc As ServerDataDC)
        Dim fields As New Collection
        Dim fees As Double
        Dim creatorUserName, creatorFullName, Initials As String
        creatorUserName = ""
        creatorFullName = ""
        Initials = ""
        With dc
            ' The group join with DefaultIfEmpty keeps documents that have no receipt; the receipt
            ' fields then come from a missing row. Only the first primary instrument row is used.
            Dim doc = (From di In .DocInstruments _
            Group Join r In .Receipts On di.Document.ReceiptID Equals r.ReceiptID Into g = Group _
            From r In g.DefaultIfEmpty() Where _
             di.DocID = DocID And di.IsPrimary _
            Select DocNumber = di.Document.DocNumber, _
            RecordDateTime = di.Document.RecordDateTime, _
            Pages = di.Document.Pages, _
            FileNumber = di.Document.FileNumber, _
            ReturnTo = di.Document.ReturnTo, _
            ReturnAdd1 = di.Document.ReturnAdd1, _
            ReturnAdd2 = di.Document.ReturnAdd2, _
            ReturnCity = di.Document.ReturnCity, _
            ReturnState = di.Document.ReturnState, _
            ReturnZip = di.Document.ReturnZip, _
            Consideration = di.Document.Consideration, _
            InstName = di.Instrument.Name, _
            InstCode = di.Instrument.Code, _
            ReceiptNumber = r.ReceiptNumber, _
            CustomerName = r.CustomerName, _
            CustomerAdd1 = r.CustomerAdd1, _
            CustomerAdd2 = r.CustomerAdd2, _
            CustomerCity = r.CustomerCity, _
            CustomerState = r.CustomerState, _
            CustomerZip = r.CustomerZip, _
            ReceiptReturnName = r.ReturnName, _
            ReceiptReturnAdd1 = r.ReturnAdd1, _
            ReceiptReturnAdd2 = r.ReturnAdd2, _
            ReceiptReturnCity = r.ReturnCity, _
            ReceiptReturnState = r.ReturnState, _
            ReceiptReturnZip = r.ReturnZip, _
            Book = di.Book, _
            Page = di.Page, _
            BookType = di.Instrument.BookType.TypeName, _
            DeptName = di.Document.Department.DeptName, _
            DeptCode = di.Document.Department.DeptCode).FirstOrDefault

            mPages = 0
            If Not doc Is Nothing Then
                If doc.Pages Is Nothing OrElse doc.Pages = 0 Then
                    MessageBox.Show("Document #" & doc.DocNumber & " does not have any pages to print.", "Nothing to Print", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return
                End If
                ' Val turns a non-numeric recorded page into 0, which later makes
                ' [CurrentRecordedPage] blank.
                mRecordedPage = Val(doc.Page)

                With fields
                    .Add(New NameValuePair("[DocNumber]", doc.DocNumber))
                    .Add(New NameValuePair("[Instrument]", doc.InstName))
                    .Add(New NameValuePair("[InstCode]", doc.InstCode))
                    .Add(New NameValuePair("[RecDate]", doc.RecordDateTime.Value.ToShortDateString))
                    .Add(New NameValuePair("[RecDate.Long]", doc.RecordDateTime.Value.ToString("MMMM d, yyyy")))
                    If _longTimeFormat Then
                        .Add(New NameValuePair("[RecTime]", Format(doc.RecordDateTime, "Long Time")))
                    Else
                        .Add(New NameValuePair("[RecTime]", Format(doc.RecordDateTime, "Short Time")))
                    End If
                    .Add(New NameValuePair("[RecordBook]", doc.Book))
                    .Add(New NameValuePair("[RecordPage]", doc.Page))
                    .Add(New NameValuePair("[BookType]", doc.BookType))
                    ' The last page of the recording is the start page plus the page count minus
                    ' one; page 120 with 4 pages gives 123.
                    .Add(New NameValuePair("[LastRecordPage]", Val(doc.Page) + (Val(doc.Pages) - 1)))
                    .Add(New NameValuePair("[PageCount]", Val(doc.Pages)))
                    .Add(New NameValuePair("[Department]", doc.DeptName))
                    .Add(New NameValuePair("[DeptCode]", doc.DeptCode))
                    .Add(New NameValuePair("[FileNo]", doc.FileNumber))
                    .Add(New NameValuePair("[ReturnTo]", doc.ReturnTo))
                    .Add(New NameValuePair("[ReturnAdd1]", doc.ReturnAdd1))
                    .Add(New NameValuePair("[ReturnAdd2]", doc.ReturnAdd2))
                    .Add(New NameValuePair("[ReturnCity]", doc.ReturnCity))
                    .Add(New NameValuePair("[ReturnState]", doc.ReturnState))
                    .Add(New NameValuePair("[ReturnZip]", doc.ReturnZip))
                    .Add(New NameValuePair("[ReceiptNumber]", doc.ReceiptNumber))
                    .Add(New NameValuePair("[CustomerName]", doc.CustomerName))
                    .Add(New NameValuePair("[CustomerAdd1]", doc.CustomerAdd1))
                    .Add(New NameValuePair("[CustomerAdd2]", doc.CustomerAdd2))
                    .Add(New NameValuePair("[CustomerCity]", doc.CustomerCity))
                    .Add(New NameValuePair("[CustomerState]", doc.CustomerState))
                    .Add(New NameValuePair("[CustomerZip]", doc.CustomerZip))
                    .Add(New NameValuePair("[ReceiptReturnName]", doc.ReceiptReturnName))
                    .Add(New NameValuePair("[ReceiptReturnAdd1]", doc.ReceiptReturnAdd1))
                    .Add(New NameValuePair("[ReceiptReturnAdd2]", doc.ReceiptReturnAdd2))
                    .Add(New NameValuePair("[ReceiptReturnCity]", doc.ReceiptReturnCity))
                    .Add(New NameValuePair("[ReceiptReturnState]", doc.ReceiptReturnState))
                    .Add(New NameValuePair("[ReceiptReturnZip]", doc.ReceiptReturnZip))
                    .Add(New NameValuePair("[Consideration]", Format(doc.Consideration, "0.00")))
                End With
                mPages = doc.Pages
            End If
        End With

        ' The document's creator supplies [UserName] and [UserInitials]; with no matching user
        ' both fields are built from empty names.
        Dim users = (From u In dc.Users Join d In dc.Documents _
                            On u.UserID Equals d.CreatorID
                            Where d.DocID = DocID _
                            Select u.UserName, u.FullName)

        If users.Any Then
            creatorUserName = users.FirstOrDefault.UserName
            creatorFullName = users.FirstOrDefault.FullName
        End If

        Initials = GetInitials(creatorFullName)

        With fields
            .Add(New NameValuePair("[UserName]", creatorUserName))
            .Add(New NameValuePair("[UserInitials]", Initials))


            fees = GetDocFees(DocID, dc)
            .Add(New NameValuePair("[DocFees]", Format(fees, "0.00") & ""))

            .Add(New NameValuePair("[Today]", Today.Date.ToShortDateString & ""))
            fields = AddLabelFees(fields, DocID, dc)
            fields = AddReceiptInputFees(fields, DocID, dc)
        End With
        ' Document fields come before the settings fields, and substitution follows this order.
        mFields = fields

        'add _SETTING fields
        For Each o As Object In mSettingsFields
            mFields.Add(o)
        Next
        mPageCollection = New Collection

        ' A range keeps only the requested numbers that do not exceed the document's page count,
        ' in ascending order. A range whose start is after its end adds nothing.
        If mPageRange Then
            For I As Integer = mPageRangeMin To mPageRangeMax
                If I <= mPages Then
                    mPageCollection.Add(I)
                End If
            Next
        Else
            For I As Integer = 1 To mPages
                mPageCollection.Add(I)
            Next
        End If
        ' From here on, mPages counts entries in the page list; the page handlers and
        ' GetRenderedLabel depend on that.
        mPages = mPageCollection.Count
        _FieldsLoaded = True
    End Sub

    Public Function AddLabelFees(ByVal col As Collection, ByVal DocID As Integer) As Collection
        Dim dc As New ServerDataDC
        Return AddLabelFees(col, DocID, dc)
    End Function

    ''' <summary>
    ''' Every fee item label code gets two entries, "fee: CODE" and "[fee:CODE]", holding this
    ''' document's charges for the fee items with that code ("0.00" when none).
    ''' </summary>
    Public Function AddLabelFees(ByVal col As Collection, ByVal DocID As Integer, ByVal dc As ServerDataDC) As Collection
        ' Codes are matched without regard to case, so codes that differ only in case share one
        ' total.
        Dim fees As New Dictionary(Of String, Decimal)(StringComparer.OrdinalIgnoreCase)
        ' The left join returns every fee item with a label code, even without a charge on this
        ' document; its Amount is then empty and adds 0. Only non-void charges count.
        Using cn As New System.Data.OleDb.OleDbConnection(DBConStr), cmd As New System.Data.OleDb.OleDbCommand("SELECT FeeItems.LabelCode, Transactions.Amount FROM FeeItems LEFT JOIN Transactions ON Transactions.FeeItemID = FeeItems.FeeItemID AND Transactions.DocumentID = ? AND Transactions.PaymentType = 'Charge' AND Transactions.Void = 0 WHERE ISNULL(FeeItems.LabelCode, '') <> ''", cn)
            cmd.Parameters.AddWithValue("?", DocID)
            cn.Open()
            Using r = cmd.ExecuteReader()
                While r.Read()
                    Dim code As String = r("LabelCode") & ""
                    If Not fees.ContainsKey(code) Then fees(code) = 0
                    ' Charges add up per code; two charges of 10 and 5.5 under one code give 15.5.
                    fees(code) += Val(r("Amount") & "")
                End While
            End Using
        End Using
        For Each kv In fees
            ' The absolute value is written, so a negative total prints without its sign.
            col.Add(New NameValuePair("fee: " & kv.Key, Format(Math.Abs(kv.Value), "0.00")))
            col.Add(New NameValuePair("[fee:" & kv.Key & "]", Format(Math.Abs(kv.Value), "0.00")))
        Next
        Return col
    End Function

    Public Function AddReceiptInputFees(ByVal col As Collection, ByVal DocID As Integer) As Collection
        Dim dc As New ServerDataDC
        Return AddReceiptInputFees(col, DocID, dc)
    End Function

    Public Function AddReceiptInputFees(ByVal col As Collection, ByVal DocID As Integer, ByVal dc As ServerDataDC) As Collection
        ' Starts with one entry for every fee input, each with an empty value, so every input code
        ' gets placeholders even if the receipt has no value for it.
        Dim InputFees = dc.FeeInputs.ToList.Select(Function(fi) New With {.Code = fi.Code, .ID = fi.FeeInputID, .Value = ""}).ToList

        Dim ReceiptInputFees = (From fi In dc.ReceiptInputs
                Where fi.ReceiptItem.DocID = DocID
                Select FeeInputID = fi.FeeInputID, Value = fi.Value)

        ' Copies each receipt input value for this document onto the fee input with the same ID.
        ' If several receipt rows share an ID, the last one read wins.
        For Each ReceiptRow In ReceiptInputFees
            For Each RowInput In InputFees
                If RowInput.ID = ReceiptRow.FeeInputID Then
                    ' Anonymous type properties in VB are writable unless marked Key, and the loop
                    ' variable refers to the list element, so this updates InputFees.
                    RowInput.Value = ReceiptRow.Value
                    Exit For
                End If
            Next
        Next

        Dim InputCode As String
        Dim inputValue As String

        For Each row In InputFees
            inputValue = row.Value
            InputCode = "input: " & row.Code & ""
            col.Add(New NameValuePair(InputCode, inputValue))

            ' Brackets are removed from the code so the key has a single pair around it; code
            ' [ABC] becomes [feeinput:ABC].
            Dim name As New System.Text.StringBuilder(row.Code)
            name = name.Replace("[", "")
            name = name.Replace("]", "")

            InputCode = "[feeinput:" & name.ToString & "]"
            col.Add(New NameValuePair(InputCode, inputValue))
        Next

        Return col


    End Function

    ''' <summary>
    ''' Rebuilds every item's Value from its Text for the current page, in a fixed order: page
    ''' placeholders, then calc() expressions, then the merge fields, then num{} formatting.
    ''' </summary>
    Private Sub DoFieldSubstitute()
        ' The recorded page runs from the document's first recorded page. With start 120, document
        ' page 3 gives 122. When the start is 0, the placeholder becomes blank.
        Dim CurrentRecordedPage As String = IIf(mRecordedPage > 0, mRecordedPage + (mCurrentPage - 1), "")
        For Each itm As LabelItem In PrimaryItems
            ' Drops a ">" that comes right before an opening bracket, so the placeholder that
            ' follows still matches.
            Dim s As String = itm.Text.Replace(">[", "[")
            ' VB Replace with CompareMethod.Text ignores case, so [currentpage] matches too.
            s = Replace(s, "[CurrentPage]", mCurrentPage, , , CompareMethod.Text)
            s = Replace(s, "[CurrentRecordedPage]", CurrentRecordedPage, , , CompareMethod.Text)
            ' Calculations run before the general field pass, and ReplaceCalculatedFields replaces
            ' fields inside each expression itself.
            s = ReplaceCalculatedFields(s)
            For Each nv As NameValuePair In mFields
                s = Replace(s, nv.Name, nv.Value, , , CompareMethod.Text)
            Next
            s = FormatFields(s)
            itm.Value = s
        Next
        For Each itm As LabelItem In SecondaryItems
            Dim s As String = itm.Text.Replace(">[", "[")
            s = Replace(s, "[CurrentPage]", mCurrentPage, , , CompareMethod.Text)
            s = Replace(s, "[CurrentRecordedPage]", CurrentRecordedPage, , , CompareMethod.Text)
            s = ReplaceCalculatedFields(s)
            For Each nv As NameValuePair In mFields
                s = Replace(s, nv.Name, nv.Value, , , CompareMethod.Text)
            Next
            s = FormatFields(s)
            itm.Value = s
        Next


    End Sub

    ''' <summary>
    ''' Evaluates calc(...) expressions after putting field values into them. With [PageCount] equal
    ''' to 4, calc([PageCount]*2) becomes 8.00.
    ''' </summary>
    Public Function ReplaceCalculatedFields(ByVal ItemText As String) As String
        'This routine checks for calc() fields and substitutes the fields,
        'performs the calculation, and returns the value.
        Dim rx As New System.Text.RegularExpressions.Regex("calc\(.+\)")

        Dim calc As New ExpEval.mcCalc
        Dim f As Double
        Dim c As String
        If ItemText = "" Then Return ItemText
        For Each calcitem As System.Text.RegularExpressions.Match In rx.Matches(ItemText)
            c = calcitem.Value
            c = c.Replace("calc(", "")
            c = c.Substring(0, c.Length - 1)

            'substitute fields
            For Each nv As NameValuePair In mFields
                c = Replace(c, nv.Name, nv.Value, , , CompareMethod.Text)
            Next

            f = calc.evaluate(c)
            c = f.ToString
            ' Every calculated result is written with two decimals.
            c = Format(Val(c), "0.00")
            ItemText = ItemText.Replace(calcitem.Value, c)
        Next
        Return ItemText
    End Function

    ''' <summary>
    ''' Turns num{...} into a number with thousands separators and two decimals, so num{1234.5}
    ''' becomes 1,234.50. Val reads only the leading numeric part, so text that is not a number
    ''' becomes 0.00.
    ''' </summary>
    Public Function FormatFields(ByVal ItemText As String) As String
        ' Greedy like the calc pattern: one match spans from the first "num{" to the last "}" in
        ' the text.
        Dim rx As New System.Text.RegularExpressions.Regex("num\{.*\}")
        Dim c As String
        ' A missing template becomes an empty string, so RenderToGraphics always gets text.
        If IsNothing(ItemText) Then Return ""

        For Each calcitem As System.Text.RegularExpressions.Match In rx.Matches(ItemText)
            c = calcitem.Value
            c = c.Replace("num{", "")
            c = c.Substring(0, c.Length - 1)
            c = Format(Val(c), "#,##0.00")
            ItemText = ItemText.Replace(calcitem.Value, c)
        Next
        Return ItemText
    End Function

    Public Sub New()
        LoadSettings()
    End Sub

    ''' <summary>
    ''' Draws one page of the label into a new transparent bitmap sized from the label's inch
    ''' dimensions at the given DPI. The caller owns the returned bitmap and must dispose it.
    ''' </summary>
    Public Function GetRenderedLabel(ByVal docID As Integer, ByVal page As Integer, ByVal dpi As Integer, ByVal dc As ServerDataDC) As Bitmap

        Dim b As New Bitmap(mWidth * dpi, mHeight * dpi, Imaging.PixelFormat.Format32bppArgb)
        ' Setting the resolution makes Graphics.DpiX and DpiY equal dpi, which RenderToGraphics
        ' uses to convert inches to pixels.
        b.SetResolution(dpi, dpi)
        Dim g As Graphics = Graphics.FromImage(b)
        Try

            g.Clear(Color.Transparent)
            ' Fields and the page list are loaded once per opened definition and reused by later
            ' calls.
            If Not _FieldsLoaded Then
                LoadFields(docID, dc)
            End If
            ' page is a 1-based position in the page list; with a range of 3 to 5, page 1 draws
            ' document page 3.
            mCurrentPage = mPageCollection.Item(page)
            DoFieldSubstitute()
            ' Setting the flag makes RenderToGraphics draw the merged values; it is cleared
            ' afterwards.
            mIsPrinting = True
            If mCurrentPage = 1 Or SecondaryItems.Count = 0 Then
                RenderToGraphics(g, 1)
            Else
                RenderToGraphics(g, 2)
            End If

            mIsPrinting = False
        Finally
            If Not g Is Nothing Then g.Dispose()
        End Try

        Return b

    End Function

    ''' <summary>
    ''' Folder for picture items: the opened label file's folder, or the resource path plus the
    ''' labels subfolder when no file has been opened.
    ''' </summary>
    Private Function GetBasePath() As String
        If Not String.IsNullOrEmpty(_filename) Then
            Return IO.Path.GetDirectoryName(_filename)
        Else
            Dim labelPath As String
            labelPath = Utilities.Repository.Paths.DocurProResourcePath
            Return labelPath & Utilities.Keys.Resources.LabelsSubPath
        End If

    End Function

End Class

