' Loads a document's receipt, customer and instruments from the shared OLE DB connection into the
' form, and resets the form when a new document is started. NewDoc drives the reset: it captures
' the previous document ID and record date, wipes the fields through ClearDocFields, optionally
' carries those values forward with IncrementDocNum, then reloads parties, instruments and cities
' or subdivisions and clears the image viewer. GetReceiptID fills iReceiptID, which LoadCustomer
' then reads, so it must run first. LoadThumbs builds the thumbnail strip from the rows of
' dtImages, and SafeLoadImage opens image files with shared read access.
Imports System.Runtime.InteropServices
Imports System.IO
Imports Atalasoft.Imaging
Imports Atalasoft.Imaging.WinControls
Imports Atalasoft.Imaging.Codec
Imports Atalasoft.Imaging.ImageProcessing
Imports Atalasoft.Twain
Imports Atalasoft.Annotate
Imports DevExpress.XtraGrid.Views.Grid


Partial Public Class frmDocument
    Inherits DocuproFormTemplate
#Region " VARIABLES "

    ''' <summary>
    ''' Adds a conditional format to the party grid so that any row whose RekeyValid column equals
    ''' "0" gets a light orange background across the whole row. Each call adds a new condition to
    ''' the collection rather than replacing an earlier one.
    ''' </summary>
    Private Sub ApplyGridStyle(ByVal partyControl As PartyListEdit)
        ' create new conditional format object:
        Dim fc As New DevExpress.XtraGrid.StyleFormatCondition()
        ' add the conditional format object to the Format collection for FocusedView
        partyControl.GridView1.FormatConditions.Add(fc)
        ' specify the column the conditional formatting depends on:
        fc.Column = partyControl.GridView1.Columns("RekeyValid")
        ' set the format condition (when to apply formatting)
        fc.Condition = DevExpress.XtraGrid.FormatConditionEnum.Equal
        ' specify value the condition depends on:
        fc.Value1 = "0"
        ' specify whether to apply formatting to the entire row
        ' or just to the grid cell in the column specified:
        fc.ApplyToRow = True
        ' set formatting options:
        fc.Appearance.BackColor = Color.FromArgb(255, 255, 211, 156)
    End Sub

#End Region

#Region " PROPERTIES "

#End Region


#Region " METHODS "

    Sub ShowValidationAlert()
    End Sub

    ''' <summary>
    ''' Shows the NDRIN item on the main form's bar when ExportedToNDRIN is True and hides it in
    ''' every other case.
    ''' </summary>
    Sub UpdateNDRINDisplay()
        Dim fMain As frmMain = MainForm

        If ExportedToNDRIN.Equals(True) Then
            fMain.siNDRIN.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        Else
            fMain.siNDRIN.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        End If
    End Sub

    Public Sub GetReceiptID()
        Dim oComm As New OleDb.OleDbCommand
        Dim sSQL As String

        ' Picks a single receipt linked to this document through a Charge transaction that is not
        ' void; the <FALSE /> marker goes through SQLCompat before the query runs.
        sSQL = "SELECT TOP 1 Receipts.ReceiptID FROM Receipts INNER JOIN Transactions ON Receipts.ReceiptID = Transactions.ReceiptID " & _
               "WHERE Transactions.DocumentID = " & lDocID & " AND Transactions.PaymentType = 'Charge' AND Transactions.Void = <FALSE />"

        oComm.Connection = SharedConnection
        oComm.CommandText = SQLCompat(sSQL)

        ' iReceiptID is shared form state that LoadCustomer uses to build its query, so this call
        ' has to come before LoadCustomer.
        iReceiptID = Val(oComm.ExecuteScalar)

        oComm.Dispose()
    End Sub

    Sub LoadCustomer()
        Dim tCustomer As CustomerInfo
        Dim oComm As New OleDb.OleDbCommand
        Dim oRead As OleDb.OleDbDataReader
        Dim sSQL As String

        ' Reads the receipt row picked by GetReceiptID; if no row matches, tCustomer keeps its
        ' default field values and the label is built from those.
        sSQL = "SELECT * FROM Receipts WHERE ReceiptID = " & iReceiptID

        oComm.Connection = SharedConnection
        oComm.CommandText = sSQL
        oRead = oComm.ExecuteReader

        If oRead.Read Then
            ' Concatenating with "" turns a DBNull column into an empty string, so a missing
            ' address part simply becomes blank.
            tCustomer.Name = oRead("CustomerName") & ""
            tCustomer.Address1 = oRead("CustomerAdd1") & ""
            tCustomer.Address2 = oRead("CustomerAdd2") & ""
            tCustomer.City = oRead("CustomerCity") & ""
            tCustomer.State = oRead("CustomerState") & ""
            tCustomer.Zip = oRead("CustomerZip") & ""
        End If

        oRead.Close()
        oComm.Dispose()

        lblCustomer.Text = FormatAddress(tCustomer)
    End Sub

    Sub LoadDocInstruments()
        Dim oComm As New OleDb.OleDbCommand
        Dim oRead As OleDb.OleDbDataReader
        Dim tInstrument As InstrumentInfo
        Dim sSQL As String

        oComm.Connection = SharedConnection

        ' The collection is rebuilt on every call; the primary instrument goes into the form
        ' controls and iiPrimary, and every other instrument is stored here under a key such as
        ' "ID42" for InstrumentID 42.
        colInstruments = New Collection
        sSQL = "SELECT Instruments.*, DocInstruments.Book, DocInstruments.Page, DocInstruments.VolCert, DocInstruments.IsPrimary " & _
               "FROM Instruments INNER JOIN DocInstruments ON Instruments.InstrumentID = DocInstruments.InstrumentID " & _
               "WHERE DocInstruments.DocID = " & lDocID
        oComm.CommandText = sSQL
        oRead = oComm.ExecuteReader

        Try
        Do While oRead.Read
            tInstrument = New InstrumentInfo
            tInstrument.Instrument = oRead("Name")
            tInstrument.Book = oRead("Book") & ""
            tInstrument.Page = oRead("Page") & ""
            ' BookID is filled from the same Book column as Book.
            tInstrument.BookID = oRead("Book") & ""
            tInstrument.VolCert = oRead("VolCert") & ""
            tInstrument.InstrumentID = oRead("InstrumentID") & ""
            tInstrument.Primary = oRead("IsPrimary")

            ' The CanRelease flag is compared with SQL_TRUE to turn the database value into a
            ' Boolean.
            tInstrument.CanRelease = IIf(oRead("CanRelease") = SQL_TRUE, True, False)

            If tInstrument.Primary = True Then
                sMainInstrument = tInstrument.Instrument
                cboInstrument.SelectedValue = CInt(tInstrument.InstrumentID)
                txtBook.Text = tInstrument.Book
                VolCertTextBox.Text = tInstrument.VolCert
                ' A page stored as "0" is shown as an empty box instead of a zero.
                txtPage.Text = IIf(tInstrument.Page = "0", "", tInstrument.Page)

                ' The party grid captions come from the instrument's Party1 and Party2 columns and
                ' fall back to "Grantor" and "Grantee" when these are empty or null.
                If oRead("Party1") & "" <> "" Then
                    pleGrantors.Caption = oRead("Party1") & ""
                Else
                    pleGrantors.Caption = "Grantor"
                End If

                If oRead("Party2") & "" <> "" Then
                    pleGrantees.Caption = oRead("Party2") & ""
                Else
                    pleGrantees.Caption = "Grantee"
                End If

                bCanRelease = tInstrument.CanRelease

                ' Flags on the primary instrument decide which tabs are shown; the birth and death
                ' tabs appear only when the instrument ID matches BirthInstrument or
                ' DeathInstrument.
                tabMain.PageVisible = IIf(oRead("ShowMainTab") = SQL_TRUE, True, False)
                tabFees.PageVisible = IIf(oRead("ShowFeeTab") = SQL_TRUE, True, False)
                tabRelating.PageVisible = IIf(oRead("ShowRelatingTab") = SQL_TRUE, True, False)
                tabLegal.PageVisible = IIf(oRead("ShowLegalsTab") = SQL_TRUE, True, False)
                tabExtended.PageVisible = IIf(oRead("ShowExtendedTab") = SQL_TRUE, True, False)
                tabAssessors.PageVisible = IIf(oRead("ShowAssessorTab") = SQL_TRUE, True, False)
                tabCollateral.PageVisible = IIf(oRead("ShowCollateralTab") = SQL_TRUE, True, False)
                tabBirth.PageVisible = (tInstrument.InstrumentID = BirthInstrument)
                tabDeath.PageVisible = (tInstrument.InstrumentID = DeathInstrument)

                bPT55Instrument = IIf(oRead("PT55") = SQL_TRUE, True, False)

                ' If several rows are flagged primary, the last one read wins, both here and in
                ' the controls set above.
                iiPrimary = tInstrument
            Else
                ' Collection.Add throws if the same key is added twice, so a repeated non-primary
                ' InstrumentID for one document would stop the load.
                colInstruments.Add(tInstrument, "ID" & tInstrument.InstrumentID)
            End If
        Loop

        Finally
        ' The Finally block closes the reader and command even when reading a field throws partway
        ' through the loop.
        oRead.Close()
        oComm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Builds the caption from the instrument name and document ID plus " *" while unsaved, e.g.
    ''' "Deed 100234 *"; back index mode always shows "Direct Indexing" instead.
    ''' </summary>
    Public Sub SetFormCaption()
        If BackIndexMode Then
            Me.Text = "Direct Indexing"
            Exit Sub
        End If
        Me.Text = cboInstrument.Text & " " & txtDocID.Text
        Me.Text &= IIf(bDirty, " *", "")
    End Sub

    Sub NewDoc()
        Dim sDocID As String
        Dim sDocDate As String
        Dim bIncDoc As Boolean
        Dim bSaveRecordDate As Boolean
        Dim sQuick As String

        ImageControl.Visible = True

        ' The previous document ID and record date are captured before ClearDocFields wipes the
        ' boxes, so they can be carried forward to the new document.
        sDocID = txtDocID.Text.Trim
        sDocDate = RecordDatePicker.Text

        _birthDeath = Nothing

        '** If set to record time now, then set to true
        If GetOption("di_record_time_now") = "yes" Then
            ' With the record-time-now option set, today's date replaces the previous record date
            ' as the value that may be carried forward.
            sDocDate = DateValue(Now)
        End If

        'dont increment document number for CAPTURE
        If UseAutoDocNumber() Then
            bIncDoc = False
        Else
            ' Incrementing is a per-user option, read only when automatic numbering is off.
            bIncDoc = IIf(GetOptionByUser("di_incdoc", CurrentUser.UserID) = "yes", True, False)
        End If
        bSaveRecordDate = IIf(GetOptionByUser("di_saverec", CurrentUser.UserID) = "yes", True, False)
        bSubdivisionOnlyMode = IIf(GetOption("lgl_subdiv_only") = "yes", True, False)

        iOriginalDeptID = CurrentUser.CurrentDeptID
        iDeptID = CurrentUser.CurrentDeptID

        ' LoadInstruments, called further down, puts lDocID into its query, so lDocID is reset to
        ' 0 before that call.
        lDocID = 0
        ClearDocFields()

        '** If the auto doc num flag is set, then...
        If UseAutoDocNumber() Then
            ' Under automatic numbering the ID box shows a placeholder; because bIncDoc is False
            ' in that case, the increment below never overwrites it.
            Me.txtDocID.Text = "<- auto ->"
        End If

        ' The ID is incremented only when there was a previous ID and the user's option allows it,
        ' e.g. "AB0099" becomes "AB0100".
        If sDocID <> "" And bIncDoc Then
            sDocID = IncrementDocNum(sDocID)
            Me.txtDocID.Text = sDocID.Trim
        End If

        ' The previous record date is kept only when the user's save-record-date option is on.
        If sDocDate <> "" And bSaveRecordDate Then RecordDatePicker.Text = sDocDate

        If BackIndexMode Then
            ' sTime stays Nothing when neither time option is set, and assigning that to the text
            ' box leaves it empty.
            Dim sTime As String

            '' Load Up Record Time

            If GetOption("di_default_record_time") = "yes" Then
                sTime = GetOption("di_record_time")
            End If

            '' If Record Time is set to Now
            '' USE AT YOUR OWN RISK
            If GetOption("di_record_time_now") = "yes" Then
                RecordDatePicker.Text = DateValue(Now)
                If GetOption("use_long_time_format") = "yes" Then
                    sTime = Format(TimeValue(Now), "Long time")
                Else
                    sTime = Format(TimeValue(Now), "Short time")
                End If
            End If

            ' A midnight value in either the long or the short format is treated as no time and
            ' leaves the box empty.
            If sTime = "12:00:00 AM" Or sTime = "12:00 AM" Then
                txtRecordTime.Text = String.Empty
            Else
                txtRecordTime.Text = sTime
            End If

            '** Sort by the appropriate column.

            lvwLegals.ListViewItemSorter = New ListViewItemComparerInt(If(bMetesMode, 10, 12))
            ' Legals are sorted by column 10 in metes mode and by column 12 otherwise.
            lvwLegals.Sort()
        End If

        ' The form is marked new and dirty before SetFormCaption runs, so the caption gets the "
        ' *" suffix.
        bIsNewDoc = True
        bDirty = True

        SetControlLockState(False)
        UpdateTools()

        SetFormCaption()
        UpdateLegalEditStatus()

        UpdateRelatedEditStatus()

        ' The primary instrument record is cleared and flagged primary before the tables and
        ' lookup lists are reloaded.
        iiPrimary = Nothing
        iiPrimary.Primary = True
        colInstruments = New Collection

        InitTables()
        LoadParties(PartyType.GrantorType)
        LoadParties(PartyType.GranteeType)
        LoadInstruments()

        ' Binding a new DataSource to a WinForms ComboBox selects its first row, so the selection
        ' is cleared again after LoadInstruments.
        cboInstrument.SelectedIndex = -1

        ClearLegal()

        ' Subdivision-only mode loads every subdivision directly instead of the city list that
        ' normally filters them.
        If bSubdivisionOnlyMode Then
            LoadSubdivisions()
        Else
            LoadCities()
        End If

        ' Makes sure at least one annotation layer exists, so the current layer below can be
        ' cleared.
        If Me.ImageControl.imgMain.Annotations.Layers.Count = 0 Then
            Me.ImageControl.imgMain.Annotations.Layers.Add(New Atalasoft.Annotate.UI.LayerAnnotation())
        End If

        dtImages.Rows.Clear()

        '** No image is loaded at this time
        If Not Me.ImageControl.imgMain.Annotations.CurrentLayer Is Nothing Then
            Me.ImageControl.imgMain.Annotations.CurrentLayer.Items.Clear()
        End If
        ' The image counters are reset before CountImages runs further down.
        iCurrentImage = 0
        iTotalImages = 0
        tvThumbs.Items.Clear()
        ImageControl.imgMain.Images.Clear()
        ImageControl.imgMain.Undos.Clear()
        ImageControl.imgMain.AntialiasDisplay = Atalasoft.Imaging.WinControls.AntialiasDisplayMode.Full

        ' A zoom setting saved for this workstation is applied through the zoom box; without one,
        ' the viewer fits images to the page width.
        sQuick = GetOptionByWorkstation("default_zoom")
        If sQuick <> "" Then
            Me.ImageControl.tscZoom.Text = sQuick
            ImageControl.ZoomImage()
        Else
            ImageControl.imgMain.AutoZoom = Atalasoft.Imaging.WinControls.AutoZoomMode.FitToWidth
            Me.ImageControl.tscZoom.Text = "Page Width"
        End If

        Me.ImageControl.imgMain.MouseTool = Atalasoft.Imaging.WinControls.MouseToolType.Pan

        CountImages()
        ShowAssessorCount()
        UpdateLegalCount()

        Me.ImageControl.tstCurrentImage.Text = ""
        linkViewReceipt.Enabled = False

        ' These tabs stay hidden until an instrument's flags turn them on, as LoadDocInstruments
        ' does for the primary instrument.
        tabExtended.PageVisible = False
        tabAssessors.PageVisible = False
        tabCollateral.PageVisible = False

        Me.tabSections.SelectedTabPage = Me.tabMain

        ' Focus goes to the document ID when it can be edited, otherwise to the instrument list.
        If Me.txtDocID.Enabled = True Then
            Me.txtDocID.Focus()
        Else
            Me.cboInstrument.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Splits the ID after its last non-digit, adds one to the numeric tail and pads it back to the
    ''' tail's length; "AB0099" gives "AB0100", "999" gives "1000" since padding never shortens, and
    ''' "12A" has an empty tail, so it gives "12A1".
    ''' </summary>
    Function IncrementDocNum(ByVal Original As String) As String
        Dim cur As Char
        Dim sLast As String
        Dim sFirst As String
        Dim chars() As Char
        Dim bIsLetter As Boolean = False

        chars = Original.ToCharArray

        ' Scans from the right, so x is the length of the prefix that ends with the last non-digit
        ' character.
        For x As Integer = chars.Length To 1 Step -1
            cur = chars(x - 1)

            If Not Char.IsDigit(cur) Then
                bIsLetter = True
                sFirst = Original.Substring(0, x)
                sLast = Original.Substring(x)
                Exit For
            End If
        Next

        ' An ID made only of digits has no prefix, and the whole ID is incremented.
        If Not bIsLetter Then
            sFirst = ""
            sLast = Original
        End If

        '** Get the starting value and increment it
        IncrementDocNum = Val(sLast) + 1

        '** Pad it with zeroes
        IncrementDocNum = IncrementDocNum.PadLeft(Original.Length - sFirst.Length, "0"c)

        '** Add in the letter from the original
        IncrementDocNum = sFirst & IncrementDocNum
    End Function

    ''' <summary>
    ''' Resets every data entry control on all tabs; it also reloads the grantor and grantee lists,
    ''' which NewDoc reloads again afterwards.
    ''' </summary>
    Sub ClearDocFields()
        txtDocID.Text = ""
        cboInstrument.SelectedIndex = -1
        DocumentDatePicker.Text = ""
        RecordDatePicker.Text = ""
        txtRecordTime.Text = ""
        txtPages.Text = ""
        LoadParties(PartyType.GrantorType)
        LoadParties(PartyType.GranteeType)
        txtBook.Text = ""
        txtPage.Text = ""
        VolCertTextBox.Text = ""
        txtFileNumber.Text = ""
        txtConsideration.Text = ""
        txtDescription.Text = ""
        txtNotes.Text = ""
        ' The class list is cleared and then redrawn so the display matches the now empty
        ' collection.
        colClasses.Clear()
        DisplayClassList()
        ReturnedDatePicker.Text = ""
        ValidatedDatePicker.Text = ""

        mReturnTo = Nothing
        lblReturnTo.Text = ""

        txtReceivedFrom.Text = ""

        lvwRelateFrom.Items.Clear()
        lvwRelateTo.Items.Clear()

        lvwLegals.Items.Clear()
        gcFields.DataSource = Nothing

        lvwAssessors.Items.Clear()

        lvwCollateral.Items.Clear()
        txtCollateralYear.Text = ""
        txtCollateralMake.Text = ""
        txtCollateralVIN.Text = ""
        txtCollateralNotes.Text = ""

        BirthNameTextBox.Text = ""
        BirthDatePicker.Text = ""
        BirthCityTextBox.Text = ""
        BirthCountyTextBox.Text = ""
        BirthMothersNameTextBox.Text = ""
        BirthFathersNameTextBox.Text = ""
        BirthMaleRadioButton.Checked = False
        BirthFemaleRadioButton.Checked = False

        DeathNameTextBox.Text = ""
        DeathBirthDatePicker.Text = ""
        DeathDeathDatePicker.Text = ""
        DeathSSNTextBox.Text = ""
        DeathMothersNameTextBox.Text = ""
        DeathFathersNameTextBox.Text = ""
        DeathMaleRadioButton.Checked = False
        DeathFemaleRadioButton.Checked = False
        DeathReturnToLabel.Text = ""
    End Sub

    Sub LoadInstruments()
        Dim sSQL As String
        Dim oComm As New OleDb.OleDbCommand
        Dim oAdapt As New OleDb.OleDbDataAdapter
        Dim dt As New DataTable
        Dim iInstrument As Integer = -1

        '** If there, but in bad data then we have a null.
        If cboInstrument.SelectedIndex >= 0 Then
            ' The current selection is remembered so that it can be restored once the list has
            ' been rebound.
            iInstrument = cboInstrument.SelectedValue
        End If

        If BackIndexMode Then
            ' Back index mode lists only active document types assigned to the current department.
            sSQL = "SELECT * FROM Instruments WHERE Active = <TRUE /> AND IsDocumentType = <TRUE />" & _
                   " AND InstrumentID IN (SELECT InstrumentID FROM DeptInstruments WHERE DeptID = " & iDeptID & ") ORDER BY Name"
        Else
            ' Otherwise the list also includes the document's own primary instrument, so an
            ' existing document can still show its instrument when that instrument is inactive or
            ' belongs to another department.
            sSQL = "SELECT * FROM Instruments WHERE (Active = <TRUE /> AND IsDocumentType = <TRUE />" & _
                   " AND InstrumentID IN (SELECT InstrumentID FROM DeptInstruments WHERE DeptID = " & iDeptID & ")) OR " & _
                   "InstrumentID = (SELECT InstrumentID FROM DocInstruments WHERE DocID = " & lDocID & " AND IsPrimary = <TRUE />) ORDER BY Name"
        End If

        oComm.Connection = SharedConnection
        oComm.CommandText = SQLCompat(sSQL)
        oAdapt.SelectCommand = oComm
        oAdapt.Fill(dt)

        oComm.Dispose()
        oAdapt.Dispose()

        cboInstrument.DataSource = dt
        cboInstrument.DisplayMember = "Name"
        cboInstrument.ValueMember = "InstrumentID"

        ' The old selection is restored only if one existed; -1 means nothing was selected.
        If iInstrument >= 0 Then cboInstrument.SelectedValue = iInstrument
    End Sub

    Sub LoadCities()
        Dim sSQL As String
        Dim oComm As New OleDb.OleDbCommand
        Dim oAdapt As New OleDb.OleDbDataAdapter
        Dim dt As New DataTable
        Dim dRow As DataRow

        ' The columns are created before Fill so that the blank row can be added first; Fill then
        ' appends the query rows after it under matching column names.
        dt.Columns.Add("CityID")
        dt.Columns.Add("CityName")

        sSQL = "SELECT CityID, CityName FROM Cities ORDER BY CityName"

        oComm.Connection = SharedConnection
        oComm.CommandText = sSQL
        oAdapt.SelectCommand = oComm

        ' A blank city with ID 0 sits at the top of the list and lets the user choose no city.
        dRow = dt.NewRow
        dRow("CityID") = 0
        dRow("CityName") = ""
        dt.Rows.Add(dRow)

        oAdapt.Fill(dt)

        cboCity.DataSource = dt
        cboCity.DisplayMember = "CityName"
        cboCity.ValueMember = "CityID"

        oAdapt.Dispose()
        oComm.Dispose()
    End Sub

    Sub LoadSubdivisions()
        Dim sSQL As String
        Dim oComm As New OleDb.OleDbCommand
        Dim oAdapt As New OleDb.OleDbDataAdapter
        Dim dt As New DataTable
        Dim lCityID As Long
        Dim dRow As DataRow

        ' lCityID stays 0 when no city is selected, which filters by CityID 0.
        If Not cboCity.SelectedItem Is Nothing Then lCityID = Val(cboCity.SelectedValue.ToString & "")

        oComm.Connection = SharedConnection

        ' Subdivision-only mode ignores the city and loads every subdivision.
        If bSubdivisionOnlyMode Then
            sSQL = "SELECT * FROM Subdivisions ORDER BY SubdivisionName"
        Else
            sSQL = "SELECT * FROM Subdivisions WHERE CityID = " & lCityID & " ORDER BY SubdivisionName"
        End If

        oComm.CommandText = sSQL
        oAdapt.SelectCommand = oComm

        ' An all-null first row gives the subdivision list an empty choice at the top.
        dRow = dt.NewRow
        dt.Rows.Add(dRow)

        oAdapt.Fill(dt)

        cboSubdiv.DataSource = dt
        cboSubdiv.DisplayMember = "SubdivisionName"
        cboSubdiv.ValueMember = "SubdivisionID"

        oAdapt.Dispose()
        oComm.Dispose()
    End Sub

    Sub LoadThumbs()
        Dim iCount As Integer = 0
        Dim dRow As DataRow
        Dim sPage As String
        Dim sPath As String

        Dim tmbItem As Thumbnail

        Me.tvThumbs.ThumbnailSize = New Size(135, 135)

        ' Pending asynchronous thumbnail loads are cancelled before the list is cleared and
        ' refilled.
        tvThumbs.Items.Cancel()
        tvThumbs.Items.Clear()

        tvThumbs.Asynchronous = True
        tvThumbs.LoadMethod = ThumbLoadMethod.Page

        For Each dRow In dtImages.Rows
            ' Rows marked "deleted" are skipped, so page numbering and iCount cover only the
            ' images that remain.
            If (dRow("Status") & "") <> "deleted" Then

                iCount += 1

                sPath = dRow("Path") & "\" & dRow("Filename")

                sPage = "Page " & dRow("Page")

                ' A missing file still gets a thumbnail, built from GetImageNotFoundThumb, so the
                ' page order is preserved.
                If File.Exists(sPath) Then
                    tmbItem = tvThumbs.Items.Add(sPath, 0, sPage)
                Else
                    tmbItem = tvThumbs.Items.Add(Atalasoft.Imaging.AtalaImage.FromBitmap(GetImageNotFoundThumb(sPath)), sPage)
                End If

                ' The full file path is kept in Tag so that the selected thumbnail can be traced
                ' back to its file.
                tmbItem.Tag = sPath

            End If

            '** Click the first thumb. Always draw
            If iCount = 1 And tvThumbs.Items.Count > 0 Then
                ' The first thumbnail is selected while iCount is 1, which shows the first
                ' remaining page.
                tvThumbs.Items(0).Selected = True
            End If
        Next

        Me.bThumbsLoaded = True
    End Sub

    ''' <summary>
    ''' Returns Nothing when the file does not exist; FileShare.ReadWrite lets the file be opened
    ''' while another process has it open for writing.
    ''' </summary>
    Function SafeLoadImage(ByVal Filename As String) As Atalasoft.Imaging.AtalaImage
        Dim oStream As FileStream

        If File.Exists(Filename) Then
            oStream = New FileStream(Filename, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            Try
                SafeLoadImage = New Atalasoft.Imaging.AtalaImage(CType(oStream, Global.System.IO.Stream))
                oStream.Close()
            Finally
                If Not oStream Is Nothing Then CType(oStream, IDisposable).Dispose()
            End Try
        End If
    End Function

    ''' <summary>
    ''' Reads the file into a GDI+ Bitmap, closes the stream, converts the bitmap into an AtalaImage
    ''' and then disposes the bitmap, returning Nothing when the file is absent.
    ''' </summary>
    Function SafeLoadImageOld(ByVal Filename As String) As Atalasoft.Imaging.AtalaImage
        Dim b As Bitmap
        Dim oStream As FileStream

        If File.Exists(Filename) Then
            oStream = New FileStream(Filename, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            Try
                b = New Bitmap(oStream)
            Finally
                oStream.Close()
            End Try
            Try
                SafeLoadImageOld = Atalasoft.Imaging.AtalaImage.FromBitmap(b)
            Finally
                b.Dispose()
            End Try
        End If
    End Function

#End Region

End Class
