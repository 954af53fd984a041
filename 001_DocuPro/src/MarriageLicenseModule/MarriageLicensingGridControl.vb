' MarriageLicenseModule.MarriageLicensingGridControl: the start page's grid of marriage licenses,
' written from the calls in frmStartPage. It runs a search by criteria, shows one row per license,
' opens a license on double-click and its receipt or documents from the row's menu, and saves and
' restores its column layout (handed to the host as text through StoreGridView).
Imports System.IO
Imports System.Text
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports MarriageLicenseModule.Domain
Imports MarriageLicenseModule.Model.Data

Namespace Global.MarriageLicenseModule

    ''' <summary>
    ''' The grid only raises events; the host decides what to open, store or show for each.
    ''' </summary>
    Public Class MarriageLicensingGridControl
        Inherits UserControl

        Public Event LicenseSelected(ByVal sender As Object, ByVal e As SelectedLicenseEventArgs)
        ''' <summary>
        ''' Carries the text from GetGridLayout; raised only by SaveGridViewSettings.
        ''' </summary>
        Public Event StoreGridView(ByVal layout As String)
        Public Event ReceiptSelected(ByVal sender As Object, ByVal e As MarriageEventArgs(Of Integer))
        ''' <summary>
        ''' Raised with an id from either DocID or RecordedDocID, so a listener cannot tell which
        ''' menu item it came from.
        ''' </summary>
        Public Event DocumentSelected(ByVal sender As Object, ByVal e As MarriageEventArgs(Of Integer))
        ''' <summary>
        ''' Raised after every LoadLicenseSearch and ClearGrid, with 0 after a failure; the search
        ''' bar keeps its button off until its own SearchComplete is called.
        ''' </summary>
        Public Event SearchComplete(ByVal resultCount As Integer)

        Private ReadOnly grid As New GridControl
        Private ReadOnly view As New GridView
        Private ReadOnly rowMenu As New ContextMenuStrip
        Private ReadOnly mnuOpenLicense As New ToolStripMenuItem("Open License")
        Private ReadOnly mnuOpenReceipt As New ToolStripMenuItem("Open Receipt")
        Private ReadOnly mnuOpenDocument As New ToolStripMenuItem("Open Application Document")
        Private ReadOnly mnuOpenRecorded As New ToolStripMenuItem("Open Recorded Document")

        Public Sub New()
            grid.Dock = DockStyle.Fill
            grid.MainView = view
            ' Cells are read-only so a double-click opens the license instead of starting an edit.
            view.OptionsBehavior.Editable = False
            view.OptionsView.ShowGroupPanel = False
            ' Each column is bound by field name to a column of the table SearchLicenses returns.
            AddColumn("LicenseNumber", "License #", 90)
            AddColumn("StatusText", "Status", 70)
            AddColumn("ApplicationDate", "Applied", 80, "d")
            AddColumn("IssueDate", "Issued", 80, "d")
            ' Both applicant columns share the caption "Applicant".
            AddColumn("Applicant1", "Applicant", 150)
            AddColumn("Applicant2", "Applicant", 150)
            AddColumn("MarriageDate", "Married", 80, "d")
            AddColumn("Exported", "Exported", 60)
            ' One menu serves the whole grid; RowMenu_Opening fits it to the focused row each time
            ' it opens.
            rowMenu.Items.AddRange(New ToolStripItem() {mnuOpenLicense, mnuOpenReceipt, mnuOpenDocument, mnuOpenRecorded})
            grid.ContextMenuStrip = rowMenu
            Controls.Add(grid)
            AddHandler view.DoubleClick, AddressOf View_DoubleClick
            AddHandler rowMenu.Opening, AddressOf RowMenu_Opening
            AddHandler mnuOpenLicense.Click, Sub() OpenLicense()
            ' True marks the receipt, so RaiseOpen raises ReceiptSelected; the two document items
            ' raise DocumentSelected.
            AddHandler mnuOpenReceipt.Click, Sub() RaiseOpen("ReceiptID", True)
            AddHandler mnuOpenDocument.Click, Sub() RaiseOpen("DocID", False)
            AddHandler mnuOpenRecorded.Click, Sub() RaiseOpen("RecordedDocID", False)
        End Sub

        Private Sub AddColumn(ByVal field As String, ByVal caption As String, ByVal width As Integer, Optional ByVal format As String = "")
            Dim c = view.Columns.AddField(field)
            c.Caption = caption
            c.Width = width
            c.Visible = True
            ' A format makes the column a date column; "d" is the short date pattern of the
            ' current culture.
            If format <> "" Then
                c.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                c.DisplayFormat.FormatString = format
            End If
        End Sub

        ''' <summary>The rows shown (MarriageLicenseID, LicenseNumber, ... ReceiptID, DocID, RecordedDocID).</summary>
        Public ReadOnly Property Licenses As DataTable
            Get
                ' TryCast gives Nothing when nothing is bound, as after ClearGrid or a failed
                ' search.
                Return TryCast(grid.DataSource, DataTable)
            End Get
        End Property

        ''' <summary>Runs the search and shows its rows; raises SearchComplete with their count
        ''' (0 after a failure, which goes to EventManager's error channel).</summary>
        Public Sub LoadLicenseSearch(ByVal criteria As MarriageSearchCriteria)
            ' count stays 0 if the search throws, so SearchComplete still reports a count.
            Dim count = 0
            Try
                Dim dt = Data.MarriageDataFactory.SearchLicenses(criteria)
                grid.DataSource = dt
                count = dt.Rows.Count
            Catch ex As Exception
                ' The old rows are removed, so a failed search does not leave an earlier result on
                ' screen.
                grid.DataSource = Nothing
                EventManager.RaiseApplicationError(Me, "The marriage licenses could not be read: " & ex.Message & ".", ex)
            End Try
            ' Raised on success and failure alike, so the search bar's button can be enabled again
            ' either way.
            RaiseEvent SearchComplete(count)
        End Sub

        Public Sub ClearGrid()
            grid.DataSource = Nothing
            RaiseEvent SearchComplete(0)
        End Sub

        Public Sub ExpandAll()
            ' Master rows are expanded one at a time by row index.
            For i = 0 To view.RowCount - 1
                view.SetMasterRowExpanded(i, True)
            Next
        End Sub

        Public Sub CollapseAll()
            view.CollapseAllDetails()
        End Sub

#Region " Layout "
        ''' <summary>The columns' layout as text (XML).</summary>
        Public Function GetGridLayout() As String
            Using ms As New MemoryStream
                view.SaveLayoutToStream(ms)
                ' The layout is passed as UTF-8 text so the host can keep it as a string;
                ' LoadGridLayout decodes it with the same encoding.
                Return Encoding.UTF8.GetString(ms.ToArray)
            End Using
        End Function

        ''' <summary>Applies a layout written by GetGridLayout; an empty or unreadable one leaves
        ''' the columns as they are.</summary>
        Public Sub LoadGridLayout(ByVal layout As String)
            If String.IsNullOrWhiteSpace(layout) Then Return
            Try
                Using ms As New MemoryStream(Encoding.UTF8.GetBytes(layout))
                    view.RestoreLayoutFromStream(ms)
                End Using
            Catch ex As Exception
                ' The failure goes only to debug output; the user sees nothing and the columns
                ' keep their current layout.
                Debug.WriteLine("Marriage grid layout not applied: " & ex.Message)
            End Try
        End Sub

        ''' <summary>Applies the default layout and keeps it as the user's.</summary>
        Public Sub RestoreGridLayout(ByVal layout As String)
            LoadGridLayout(layout)
            ' The resulting layout is stored even when the given one could not be applied, so the
            ' current columns are what gets kept.
            SaveGridViewSettings()
        End Sub

        ''' <summary>Hands the current layout to the host to keep (StoreGridView).</summary>
        Public Sub SaveGridViewSettings()
            RaiseEvent StoreGridView(GetGridLayout())
        End Sub
#End Region

#Region " Row actions "
        Private Function FocusedRow() As DataRow
            ' With no rows there is no focused row; every caller treats Nothing as "do nothing".
            If view.RowCount = 0 Then Return Nothing
            Return view.GetDataRow(view.FocusedRowHandle)
        End Function

        Private Sub View_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
            OpenLicense()
        End Sub

        ''' <summary>Raises LicenseSelected for the focused row.</summary>
        Public Sub OpenLicense()
            Dim r = FocusedRow()
            If r Is Nothing Then Return
            ' The id and number come from the row's MarriageLicenseID and LicenseNumber cells,
            ' converted by ToInt and ToStr.
            RaiseEvent LicenseSelected(Me, New SelectedLicenseEventArgs(Data.MarriageDataFactory.ToInt(r("MarriageLicenseID")), Data.MarriageDataFactory.ToStr(r("LicenseNumber"))))
        End Sub

        Private Sub RaiseOpen(ByVal column As String, ByVal isReceipt As Boolean)
            Dim r = FocusedRow()
            If r Is Nothing Then Return
            Dim id = Data.MarriageDataFactory.ToInt(r(column))
            ' An id of 0 or less means nothing is linked, so no event is raised.
            If id <= 0 Then Return
            If isReceipt Then
                RaiseEvent ReceiptSelected(Me, New MarriageEventArgs(Of Integer)(id))
            Else
                RaiseEvent DocumentSelected(Me, New MarriageEventArgs(Of Integer)(id))
            End If
        End Sub

        Private Sub RowMenu_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
            Dim r = FocusedRow()
            If r Is Nothing Then
                ' With no rows the menu does not open at all.
                e.Cancel = True
                Return
            End If
            ' Each item is enabled by the same id > 0 test RaiseOpen applies, so a disabled item
            ' would raise nothing anyway.
            mnuOpenReceipt.Enabled = Data.MarriageDataFactory.ToInt(r("ReceiptID")) > 0
            mnuOpenDocument.Enabled = Data.MarriageDataFactory.ToInt(r("DocID")) > 0
            mnuOpenRecorded.Enabled = Data.MarriageDataFactory.ToInt(r("RecordedDocID")) > 0
        End Sub
#End Region

    End Class

End Namespace
