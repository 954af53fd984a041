' Sets up the document form when it loads. It reads configuration options, per-user settings and
' user rights, and uses them to relabel, show, hide and resize the data-entry controls. It also
' switches the legal-description area between a metes-and-bounds layout and a
' township/range/section layout. A few option-backed and database-backed values are read once and
' cached on first use. Other routines fill the image-type menus from the database, build the
' in-memory images table, and load the primary instrument's custom field definitions into the
' extended-fields grid. LoadCustomFieldValues works on the table that LoadCustomFields binds to
' gcFields, so the definitions must be loaded first or the values step does nothing.
Imports System.IO
Imports ActiveReports
Imports ActiveReports.Export.Pdf
Imports ActiveReports.Export.Tiff
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports Atalasoft.dotImage.Lib
Imports Atalasoft.Imaging
Imports Atalasoft.Imaging.Codec
Imports Atalasoft.Imaging.ImageProcessing
Imports Atalasoft.Imaging.Printing
Imports Atalasoft.Imaging.WinControls
Imports ImageExporter
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports System.Data.OleDb
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports DocuPro.DocuProControlLibrary.AutoIndexing
Imports DocuPro.Layers
Imports DocuPro.ImageMarkup
Imports DevExpress.XtraReports.UI
Imports ActiveReports.Drawing
Imports System.Data.Linq.SqlClient
Imports PureComponents.EntrySet
Imports System.Transactions

#Const imagelayerdebug = False

Partial Public Class frmDocument
    Inherits DocuproFormTemplate

#Region " Properties & Declarations "

    ''' <summary>
    ''' Reads the option only while the cached field is Nothing. Appending "" turns a missing option
    ''' into an empty string, so after the first read the cache is never Nothing and the option is
    ''' not looked up again for this form. An empty value is replaced by -1.
    ''' </summary>
    Private ReadOnly Property BirthInstrument As String
        Get
            If _birthInstrument Is Nothing Then _birthInstrument = GetOption(Tyler.BirthAndDeath.Options.Keys.BirthInstrument) & ""
            If _birthInstrument & "" = "" Then _birthInstrument = -1
            Return _birthInstrument
        End Get
    End Property

    ''' <summary>
    ''' Same caching and empty-to-minus-one rule as BirthInstrument, applied to the death instrument
    ''' option.
    ''' </summary>
    Private ReadOnly Property DeathInstrument As String
        Get
            If _deathInstrument Is Nothing Then _deathInstrument = GetOption(Tyler.BirthAndDeath.Options.Keys.DeathInstrument) & ""
            If _deathInstrument & "" = "" Then _deathInstrument = -1
            Return _deathInstrument
        End Get
    End Property

    ''' <summary>
    ''' Built once per form from the default data context as the TRS of every GovernmentLot row.
    ''' Lots added to the database after the first read are not seen until a new form is created.
    ''' </summary>
    Private ReadOnly Property GovernmentLots As List(Of TRS)
        Get
            If _governmentLots Is Nothing Then
                Dim sdc As ServerDataDC = ServerDataDC.GetDefaultContext

                _governmentLots = (From g As GovernmentLot In sdc.GovernmentLots Select g.TRS).ToList
            End If
            Return _governmentLots
        End Get
    End Property
#End Region

#Region " Form Behaviour "

    ''' <summary>
    ''' When the image viewer is detached, it is hidden whenever this form loses activation.
    ''' </summary>
    Private Sub frmDocument_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        If _viewerDetached Then
            HideDetachedViewer()
        End If
    End Sub

    ''' <summary>
    ''' Applies every option-driven layout change before the form is shown. The order matters in
    ''' places: columns are removed from lvwLegals before LoadListViewSettings restores saved list
    ''' settings, so those settings apply only to the remaining columns.
    ''' </summary>
    Private Sub frmDocument_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sTemp As String
        Dim tipNavButtonDeceased As ToolTip

        ' Each custom label falls back to "Custom N" when its option is empty. The text box label
        ' gets a trailing colon and the list column header does not.
        sTemp = GetOption("legal_custom1_label")
        If sTemp = "" Then sTemp = "Custom 1"
        lblCustom1.Text = sTemp & ":"
        chCustom1.Text = sTemp
        sTemp = GetOption("legal_custom2_label")
        If sTemp = "" Then sTemp = "Custom 2"
        lblCustom2.Text = sTemp & ":"
        chCustom2.Text = sTemp
        sTemp = GetOption("legal_custom3_label")
        If sTemp = "" Then sTemp = "Custom 3"
        lblCustom3.Text = sTemp & ":"
        chCustom3.Text = sTemp
        BookLabel.Text = modMain.BookLabel & ":"
        PageLabel.Text = modMain.PageLabel & ":"

        'hide custom fields if they are not used
        'custom 1
        Dim bVisCustom1 As Boolean = IIf(GetOption("show_custom1") = "no", False, True)
        ' Only an option value of exactly "no" hides a custom field. Any other value, including an
        ' empty one, leaves it visible.
        txtCustom1.Visible = bVisCustom1
        lblCustom1.Visible = bVisCustom1
        'custom 2
        Dim bVisCustom2 As Boolean = IIf(GetOption("show_custom2") = "no", False, True)
        txtCustom2.Visible = bVisCustom2
        lblCustom2.Visible = bVisCustom2
        'custom 3
        Dim bVisCustom3 As Boolean = IIf(GetOption("show_custom3") = "no", False, True)
        txtCustom3.Visible = bVisCustom3
        lblCustom3.Visible = bVisCustom3

        'change the assessor tab text
        sTemp = GetOption("assessor_tab_label")
        If Not sTemp = "" Then tabAssessors.Text = sTemp

        'change assessor field mask
        sTemp = GetOption("assessor_mask")
        ' A non-empty assessor_mask is applied as a regular-expression mask to both assessor
        ' boxes. Otherwise their existing masks are kept.
        If Not sTemp = "" Then
            txtAssessorFrom.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
            txtAssessorFrom.Properties.Mask.EditMask = sTemp
            txtAssessorTo.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
            txtAssessorTo.Properties.Mask.EditMask = sTemp
        End If
        ' The "to" assessor box always starts disabled, whatever the options say.
        txtAssessorTo.Enabled = False

        'change show/hide based on metes & bounds
        bMetesMode = IIf(GetOption("use_metes") = "yes", True, False)

        ' Metes mode needs the use_metes option to be exactly "yes", so the township/range/section
        ' layout is the default.
        txtTwp.Visible = Not bMetesMode
        txtRge.Visible = Not bMetesMode
        txtSec.Visible = Not bMetesMode
        lblTRS3.Visible = Not bMetesMode
        LegalLabel.Visible = Not bMetesMode
        txtLegal.Visible = Not bMetesMode

        AbstractNumberTextBox.Visible = bMetesMode
        SurveyNameTextBox.Visible = bMetesMode

        'reset TRS lookup if not using metes bounds
        If bMetesMode Then
            lglGrid.Visible = False
            lblTRS1.Text = "Abstract #:"
            lblTRS2.Text = "Survey Name:"
            lblTRS3.Text = ""
            ' Fixed pixel positions and widths spread the three custom boxes across the space left
            ' when the township/range/section boxes are hidden.
            txtCustom1.Width = 119
            txtCustom2.Left = 128
            txtCustom2.Width = 119
            txtCustom3.Left = 253
            txtCustom3.Width = 118
            lblCustom2.Left = 125
            lblCustom3.Left = 250
            ' Removed columns stay gone for the life of the form, because nothing here adds them
            ' back.
            lvwLegals.Columns.Remove(chTwp)
            lvwLegals.Columns.Remove(chSec)
            lvwLegals.Columns.Remove(chRge)
            lvwLegals.Columns.Remove(chLegal)
        Else
            lglGrid.Visible = True
            lvwLegals.Columns.Remove(AbstractNumberColumnHeader)
            lvwLegals.Columns.Remove(SurveyNameColumnHeader)
            'figure out terminology for TRS from the config setting
            If GetOption("use_str") = "yes" Then
                bUseSTR = True
                lblTRS1.Text = "Section:"
                lblTRS2.Text = "Township:"
                lblTRS3.Text = "Range:"
                ' Both the column display order and the text box length limits switch with
                ' use_str. In STR order, section is shown at index 4, township at 5 and range at
                ' 6.
                chTwp.DisplayIndex = 5
                chRge.DisplayIndex = 6
                chSec.DisplayIndex = 4
                txtTwp.MaxLength = 2        'these are the view_box sizes
                txtRge.MaxLength = 7
                txtSec.MaxLength = 7
            Else
                bUseSTR = False
                lblTRS1.Text = "Township:"
                lblTRS2.Text = "Range:"
                lblTRS3.Text = "Section:"
                chTwp.DisplayIndex = 4
                chRge.DisplayIndex = 5
                chSec.DisplayIndex = 6
                txtTwp.MaxLength = 7        'these are the view_box sizes
                txtRge.MaxLength = 7
                txtSec.MaxLength = 2
            End If

        End If

        ' Sixty-fourth sections are enabled only when the global option is exactly "yes".
        Dim bUseSixtyFourths As Boolean = GetOption(Utilities.OptionKeys.AKeys(Of Utilities.OptionKeys.GlobalKeys).Instance.UseSixtyFourthSections) = "yes"
        lglGrid.UseSixtyFourthsSections = bUseSixtyFourths

        LoadListViewSettings(lvwLegals, "DocLegals")
        LoadListViewSettings(lvwCollateral, "DocCollateral")

        'subdivision-only mode hides the city and widens the subdivision
        bSubdivisionOnlyMode = IIf(GetOption("lgl_subdiv_only") = "yes", True, False)
        If bSubdivisionOnlyMode Then
            cboCity.Visible = False
            chCity.Width = 0
            ' Width must grow before Left moves, or the difference would be zero. Example: with
            ' the city box at Left 10 and the subdivision box at Left 150 and Width 200, the
            ' subdivision box becomes Width 340 at Left 10.
            cboSubdiv.Width += cboSubdiv.Left - cboCity.Left
            cboSubdiv.Left = cboCity.Left
            lblCity.Visible = False
            lblSubdivision.Left = lblCity.Left
            ' Keeps the alias icon 66 pixels to the right of the shifted subdivision label.
            SubdivisionAliasPictureBox.Left = lblSubdivision.Left + 66
        End If

        ' Adding TRS entries is allowed unless the option is exactly "no".
        bCanAddTRS = IIf(GetOption("allow_add_trs") = "no", False, True)

        ' when setting up an index, optionally default the record date to today
        If BackIndexMode Then
            ' In back-index mode, the record date defaults to today only when di_record_time_now
            ' is "yes". Otherwise it is blank, and the document date is always cleared.
            If GetOption("di_record_time_now") = "yes" Then
                RecordDatePicker.Text = DateValue(Now)
            Else
                RecordDatePicker.Text = ""
            End If
            DocumentDatePicker.Text = ""
            ' With auto numbering, the document number box shows a "<- auto ->" placeholder
            ' instead of a real number.
            If UseAutoDocNumber() Then
                txtDocID.Text = "<- auto ->"

            Else
                txtDocID.Text = ""

            End If
        End If

        'This is for party codes now
        If GetOption("auto_party_codes") = "yes" Then
            ' Grantor and grantee entry switch to automatic party-code lookup only when
            ' auto_party_codes is "yes".
            pleGrantors.UseAutoLookup = True
            pleGrantees.UseAutoLookup = True
        End If

        ' set the default zoom levels from options
        ImageControl.LoadZoomRates()

        ' get the image-types into the ribbon-bar
        LoadImageTypes()

        ' Removing buttons from undesired roles to make it unavailable for print only version
        If Not CurrentUser.HasRights("doc_copy_images") Then
            ' Users without the matching right keep the buttons on screen, but the buttons are
            ' disabled.
            ImageControl.tsbCopySelection.Enabled = False
        End If
        If Not CurrentUser.HasRights("doc_copy_text") Then
            ImageControl.tsbCopyText.Enabled = False
        End If
        ' Read a few user-settings for data-entry mode
        tbbDIIncrementDocNum.Down = IIf(GetOptionByUser("di_incdoc", CurrentUser.UserID) = "yes", True, False)
        tbbDIRememberRecDate.Down = IIf(GetOptionByUser("di_saverec", CurrentUser.UserID) = "yes", True, False)

        ' The redaction view mode is changed only for users with the right. Other users keep the
        ' control's default mode.
        Dim showTransparentRedactions As Boolean = CurrentUser.HasRights("ShowTransRedactions")
        ImageControl.ShowTransparentRedactions = showTransparentRedactions
        If showTransparentRedactions Then
            ImageControl.SetRedactionViewMode(showTransparentRedactions)
        End If

        LoadLabels()
        LoadNavType()
        ' The file-number caption depends on the document currently loaded, so lDocID must already
        ' be set when the form loads.
        Label12.Text = GetFileNumberLabel(lDocID)
        ' The help file is expected next to the application executable.
        hpMain.HelpNamespace = Path.Combine(Application.StartupPath, "docupro.chm")

        Dim bVolCert As Boolean = If(GetOption("show_volcert") = "yes", True, False)
        VolCertTextBox.Visible = bVolCert
        VolCertLabel.Visible = bVolCert

        ' prepare the dialog for when the volcert is disabled --> use up the width of the volcert-field
        If Not bVolCert Then
            ' The four percentages add to 100. The second column, which holds the
            ' volume/certificate field, is collapsed to 0%, and its share goes to the other three
            ' columns.
            BookPageLayoutPanel.ColumnStyles.Clear()
            BookPageLayoutPanel.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 46))
            BookPageLayoutPanel.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 0))
            BookPageLayoutPanel.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 27))
            BookPageLayoutPanel.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 27))

            ' An empty display name leaves both relates-to volume headers blank, and their width
            ' of 0 hides them.
            _volCertDisplay = ""
            VolCertRelatesFromColumnHeader.Width = 0
            VolCertRelatesToColumnHeader.Width = 0
        Else
            VolCertLabel.Text = GetOption("volcert_display") & ""

            ' depending on what setting he has for volcert-display
            ' set the headers for the relates-to-grid
            ' also setup different column-widths for the fields
            ' so we don't have too much empty space
            If VolCertLabel.Text.Trim = "" Then
                ' A blank volcert_display option falls back to "Volume".
                VolCertLabel.Text = "Volume:"
                _volCertDisplay = "Volume"
            ElseIf Not VolCertLabel.Text.EndsWith(":") Then
                _volCertDisplay = VolCertLabel.Text
                VolCertLabel.Text = VolCertLabel.Text & ":"
            Else
                ' The display name drops the label's trailing colon. For example, an option of
                ' "Cert:" gives the label "Cert:" and the header name "Cert", while "Vol" becomes
                ' the label "Vol:" with the header "Vol".
                _volCertDisplay = VolCertLabel.Text.Substring(0, VolCertLabel.Text.Length - 1)
            End If

            txtReleasedBy.Width = 140

            VolCertTextBox.Width = 69
            txtBook.Width = 69
            txtPage.Width = 69
        End If
        ' These headers are set after both branches, so they hold an empty string when the volume
        ' field is disabled.
        VolCertRelatesFromColumnHeader.Text = _volCertDisplay
        VolCertRelatesToColumnHeader.Text = _volCertDisplay
        BookFromColumnHeader.Text = modMain.BookLabel
        BookToColumnHeader.Text = modMain.BookLabel
        PageFromColumnHeader.Text = modMain.PageLabel
        PageToColumnHeader.Text = modMain.PageLabel

        ' Auto-indexing is loaded for the current document id, which must be set before Load runs.
        LoadAutoIndexing(lDocID)


        ' The tooltip is created locally and attached only to the government-lots search button.
        tipNavButtonDeceased = New ToolTip()
        tipNavButtonDeceased.SetToolTip(SearchGovernmentLotsButton, "View Government Lots" & Environment.NewLine & "for this section.")

    End Sub

    ''' <summary>
    ''' Maps stored per-user navigation values onto combo entries: "department" becomes "By Doc #",
    ''' "grid" or "Grid Docs" becomes "Search Results", and any other value is used as is. An empty
    ''' or missing setting leaves the combo unchanged.
    ''' </summary>
    Private Sub LoadNavType()
        Dim navType As String = GetOptionByUser("doc_nav", CurrentUser.UserID)
        If Not String.IsNullOrEmpty(navType) Then
            Select Case navType
                Case "department"
                    cboNavType.EditValue = "By Doc #"
                Case "grid", "Grid Docs"
                    cboNavType.EditValue = "Search Results"
                Case Else
                    cboNavType.EditValue = navType
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Clears both menus before refilling them, so repeated calls do not duplicate entries. Each
    ''' menu item's Tag holds the ImageTypeID, so a handler can recover the type from the clicked
    ''' item. The ribbon menu and the image pop-up menu get the same list in the same order.
    ''' </summary>
    Public Sub LoadImageTypes()
        Dim sdc As New ServerDataDC
        Dim imageTypes = From t As ImageType In sdc.ImageTypes Select t
        Dim tsi As ToolStripItem

        tbbThumbSetType.DropDownItems.Clear()
        ImageControl.miImagePopSetType.DropDown.Items.Clear()
        For Each i As ImageType In imageTypes
            tsi = tbbThumbSetType.DropDownItems.Add(i.Name)
            tsi.Tag = i.ImageTypeID
            tsi = ImageControl.miImagePopSetType.DropDownItems.Add(i.Name)
            tsi.Tag = i.ImageTypeID
        Next
    End Sub

    ''' <summary>
    ''' Returns an empty string for an id with no matching image type. Any followed by First runs
    ''' the query twice against a fresh data context.
    ''' </summary>
    Public Function GetImageTypeName(imageTypeID As Integer) As String
        Dim sdc As New ServerDataDC
        Dim image = From i As ImageType In sdc.ImageTypes
                    Where i.ImageTypeID = imageTypeID Select i

        If image.Any Then
            Return image.First.Name
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Replaces any existing images table with a new empty one. Every column except XMPData
    ''' (String) and LastModified (DateTime) is created with the default String type.
    ''' </summary>
    Public Sub InitTables()
        dtImages = New DataTable
        dtImages.Columns.Add("ImageID")
        dtImages.Columns.Add("Filename")
        dtImages.Columns.Add("Path")
        dtImages.Columns.Add("OldFilename")
        dtImages.Columns.Add("OldPath")
        dtImages.Columns.Add("Page")
        dtImages.Columns.Add("Status")
        dtImages.Columns.Add("New")
        dtImages.Columns.Add("ImageTypeID")
        dtImages.Columns.Add("XMPData", type:=Type.GetType("System.String"))
        dtImages.Columns.Add("LastModified", type:=Type.GetType("System.DateTime"))

    End Sub

    ''' <summary>
    ''' Finds the custom field group of the primary instrument, retitles the Extended tab, and
    ''' builds one grid row and one editor per field in SortOrder. The resulting table is bound to
    ''' gcFields with empty values for LoadCustomFieldValues to fill in. Editors from a previous
    ''' call are cleared first.
    ''' </summary>
    Public Sub LoadCustomFields()
        Dim cn As New OleDbConnection
        Dim dt As New DataTable
        Dim dr As DataRow
        Dim cmd As New OleDbCommand
        Dim rdr As OleDbDataReader
        Dim sql As String
        Dim lGroupID As Integer
        Dim sTitle As String
        Dim sTemp As String
        Dim sType As String
        Dim iMax As Integer
        Dim sldb As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
        Dim ldd As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Dim ldt As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
        Dim ldb As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Dim sItems() As String
        Dim sItem As String

        gcFields.RepositoryItems.Clear()

        dt.Columns.Add("FieldID")
        dt.Columns.Add("FieldName")
        dt.Columns.Add("FieldType")
        dt.Columns.Add("FieldValue")

        cn.ConnectionString = DBConStr
        cn.Open()
        cmd.Connection = cn

        'get the group id for the fields we want
        sql = "SELECT CustomFieldGroups.*  " &
            "FROM CustomFieldGroups INNER JOIN Instruments ON " &
            "Instruments.FieldGroupID = CustomFieldGroups.FieldGroupID " &
            "WHERE Instruments.InstrumentID = " & iiPrimary.InstrumentID
        cmd.CommandText = sql
        rdr = cmd.ExecuteReader

        ' Only the first matching group is used. When no group matches, the group id stays 0, no
        ' field query runs, and the grid is bound to an empty table.
        If rdr.Read Then
            lGroupID = Val(rdr("FieldGroupID") & "")
            sTitle = rdr("TabName") & ""
        Else
            lGroupID = 0
            sTitle = ""
        End If

        rdr.Close()

        If Not sTitle = "" Then
            tabExtended.Text = "Extended [" & sTitle & "]"
        Else
            tabExtended.Text = "Extended"
        End If

        If lGroupID > 0 Then
            'get the fields and the repository items to load them in
            sql = "SELECT * FROM CustomFields WHERE FieldGroupID = " & lGroupID & " ORDER BY SortOrder"
            cmd.CommandText = sql
            rdr = cmd.ExecuteReader
            While rdr.Read
                'store data and get ready to insert
                sType = rdr("FieldType") & ""
                iMax = Val(rdr("MaxLength") & "")
                ' A missing, zero or over-256 MaxLength becomes 256. For example, 500 becomes 256,
                ' 0 becomes 256, and 40 stays 40.
                If iMax = 0 Or iMax > 256 Then iMax = 256
                dr = dt.NewRow
                dr("FieldID") = rdr("FieldID")
                dr("FieldName") = rdr("FieldName")
                dr("FieldType") = rdr("FieldType")
                ' Values start empty and are filled later from CustomFieldValues.
                dr("FieldValue") = ""
                dt.Rows.Add(dr)

                'create the repository item for this control
                Select Case sType
                    Case "text"
                        ldb = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
                        ' Each editor is named "ri" plus the field id, so field 12 gives "ri12".
                        ldb.Name = "ri" & rdr("FieldID")
                        ldb.MaxLength = iMax
                        gcFields.RepositoryItems.Add(ldb)

                    Case "bool"
                        ldd = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
                        ldd.Name = "ri" & rdr("FieldID")
                        ' The check box stores its state as the strings "True" and "False",
                        ' matching the text column it edits, and shows a null value as unchecked.
                        ldd.NullStyle = StyleIndeterminate.Unchecked
                        ldd.ValueChecked = "True"
                        ldd.ValueUnchecked = "False"
                        gcFields.RepositoryItems.Add(ldd)

                    Case "date"
                        ldt = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
                        ldt.Name = "ri" & rdr("FieldID")
                        gcFields.RepositoryItems.Add(ldt)

                    Case "curr"
                        ldb = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
                        ldb.Name = "ri" & rdr("FieldID")
                        ' A numeric mask with the "c" format shows values as currency.
                        ldb.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
                        ldb.Mask.EditMask = "c"
                        gcFields.RepositoryItems.Add(ldb)

                    Case "list"
                        sldb = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
                        sldb.Name = "ri" & rdr("FieldID")
                        sTemp = rdr("ListValues") & ""
                        If Not sTemp = "" Then
                            ' List values are separated by semicolons, so "A;B;C" gives three
                            ' choices. With the text editor disabled, the user can only pick a
                            ' listed choice.
                            sItems = sTemp.Split(";")

                            For Each sItem In sItems
                                sldb.Items.Add(sItem)

                            Next
                        End If
                        sldb.TextEditStyle = TextEditStyles.DisableTextEditor
                        gcFields.RepositoryItems.Add(sldb)

                End Select


            End While
            ' A field type other than text, bool, date, curr or list still gets a grid row, but no
            ' editor is created for it.
            rdr.Close()
        End If

        'load the datasource
        gcFields.DataSource = dt

        ' The connection is opened and closed within this call, so nothing stays open after the
        ' fields are loaded.
        cmd.Dispose()
        cn.Close()
        cn.Dispose()

    End Sub

    ''' <summary>
    ''' Fills the FieldValue column of the table bound to gcFields with the values stored for the
    ''' current document, one query per field.
    ''' </summary>
    Public Sub LoadCustomFieldValues()
        Dim cn As New OleDbConnection
        Dim dt As DataTable
        Dim dr As DataRow
        Dim cmd As New OleDbCommand
        Dim sql As String
        Dim iFieldID As Integer
        Dim sValue As String

        dt = gcFields.DataSource
        ' The table is detached while its rows are edited and then rebound, so the grid redisplays
        ' it with the new values.
        gcFields.DataSource = Nothing

        ' If no field table is bound yet, the method exits before opening a connection.
        If dt Is Nothing Then Exit Sub

        cn.ConnectionString = DBConStr
        cn.Open()
        cmd.Connection = cn

        For Each dr In dt.Rows
            iFieldID = Val(dr("FieldID"))
            sql = "SELECT FieldValue FROM CustomFieldValues WHERE FieldID = " & iFieldID & " AND DocID = " & lDocID
            cmd.CommandText = sql
            ' ExecuteScalar returns Nothing when no row exists. Appending "" turns that, or a null
            ' value, into an empty string, so the row keeps its empty default.
            sValue = cmd.ExecuteScalar & ""
            If Not sValue = "" Then dr("FieldValue") = sValue
        Next

        'reset the datasource
        gcFields.DataSource = dt

        cmd.Dispose()
        cn.Close()
        cn.Dispose()

    End Sub

#End Region

End Class
