' Drives the document and receipt panes of the start page. ShowReceiptPage uses the last receipt
' login time and the receipt_session_timeout option to choose between the receipts grid and a
' password panel, and switches the receipt links and the main form's toolbar buttons to match.
' ShowDocList takes a collection of DocIDs and loads a master Documents table plus Parcels,
' Parties and Legals child tables over SharedConnection, linked by DocID relations. It binds the
' result to gridDocs and configures gvMain and its detail views. ChangeUser reruns the login
' dialog and refreshes user labels, filter locks and main form state, while AddFirstParties and
' AddFirstLegals fill first-party and first-legal columns of a caller's table by DocID.
Imports System.Data.OleDb

Imports Infragistics.Win.UltraWinGrid

Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base

Imports DocuPro.Import.GridExtensions


Partial Public Class frmStartPage

    Inherits DocuproFormTemplate
#Region "Class level variables"

#End Region

#Region "Receipts Grid"
    ''' <summary>
    ''' Shows either the receipts grid or the receipt login panel. If the search control is already
    ''' visible, the expiry check is skipped entirely and the grid is shown. Otherwise the session
    ''' expires at dtLastReceiptLogin plus the timeout in minutes. For example, a timeout of 30 with
    ''' a last login at 10:00 expires at 10:30, so a call at 10:31 shows the password panel.
    ''' </summary>
    Private Sub ShowReceiptPage()
        Dim dtExp As Date
        Dim main As frmMain = modMain.MainForm
        Dim sMessage As String = ""


        Dim sTimeout As String
        If Me.ReceiptsSearchingControl.Visible = True Then
            Me.pnlReceiptLogin.Visible = False
            Me.gcReceipts.Visible = True
            Me.pnlReceipts.Visible = True
        Else


            ' When the user needs no receipt login, the login time is reset to now and the timeout
            ' is zero, so the one-year expiry below is always in the future and the grid is shown.
            If CurrentUser.RequireReceiptLogin Then
                ' Val turns a missing or non-numeric option into 0, which takes the no-expiry
                ' branch below.
                sTimeout = Val(GetOption("receipt_session_timeout"))
            Else
                sTimeout = 0
                dtLastReceiptLogin = Now ' 7/25/2011
                SetCashDrawer(CurrentUser.CashDrawerID) ' 2/4/2011
            End If

            If sTimeout > 0 Then
                dtExp = DateAdd(DateInterval.Minute, Val(sTimeout), dtLastReceiptLogin)
                sMessage = "  This login will expire in " & sTimeout & " minutes."
            Else
                ' A zero timeout pushes expiry a year past the last login, so the check below does
                ' not close the session.
                dtExp = DateAdd(DateInterval.Year, 1, dtLastReceiptLogin) ' essentially never expire
            End If


            lblReceiptLoginText.Text = "A password is required to access the receipt module." & sMessage ' 12/28/2011

            ' Expired session: the grid and every entry point for new receipts are disabled here
            ' and on the main form, and the login panel fills the pane.
            If dtExp <= Now Then
                Me.gcReceipts.Visible = False
                Me.linkAddReceipt.Enabled = False
                Me.linkPOA.Enabled = False
                Me.linkRefund.Enabled = False
                main.tbbNewPOA.Enabled = False ' 4/7/2011
                main.tbbNewROA.Enabled = False ' 4/7/2011

                LoadCashDrawers()
                Me.pnlReceiptLogin.Dock = DockStyle.Fill
                Me.pnlReceiptLogin.Visible = True
                Me.pnlReceipts.Visible = True
                ' Pressing Esc on the login panel triggers btnReceiptClear.
                Me.CancelButton = Me.btnReceiptClear
                Me.txtPassword.Focus()
                ' Only users with the rec_mod_cd right may pick a different cash drawer at login.
                Me.cboCashDrawer.Enabled = CurrentUser.HasRights("rec_mod_cd")
                ReceiptSearchControl.CollapseBar()

            Else
                Me.pnlReceiptLogin.Visible = False
                Me.gcReceipts.Visible = True
                Me.pnlReceipts.Visible = True

                ' prevents a receipt crash on logout/relogin: selects the receipts grid exactly as if just started
                Me.gcReceipts.Visible = True
                Me.linkAddReceipt.Enabled = True
                Me.linkPOA.Enabled = True
                Me.linkRefund.Enabled = True
                main.tbbNewPOA.Enabled = True ' 4/7/2011
                main.tbbNewROA.Enabled = True ' 4/7/2011

                ' Loads the default receipt view only on a fresh start, when no receipt criteria
                ' exist and the search bar is collapsed. This selects the first tree node and
                ' loads its view with an empty argument, so an existing search is not overwritten.
                If ReceiptCriteria Is Nothing And ReceiptSearchControl.Height = 0 Then
                    ReceiptsGridSelectorTreeView.SelectedNode = ReceiptsGridSelectorTreeView.Nodes(0)
                    LoadSelectedReceiptsView()
                    LoadReceiptGridView("")
                End If
            End If
        End If

    End Sub

    Private Sub linkPOA_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkPOA.LinkClicked
        ' Opens a new payment form for the cash drawer held in iCashDrawerID.
        NewPOA(iCashDrawerID) ' 10/18/2011
    End Sub

    Public Sub SetDocPaneHeader(ByVal sTitle As String)
        Me.headDocs.Text = sTitle
    End Sub

    Public Sub SetReceiptPaneHeader(ByVal sTitle As String)
        Me.headReceipts.Text = sTitle
    End Sub
    ''' <summary>
    ''' Shows frmLogin modally in login-changing mode, then refreshes everything that depends on
    ''' CurrentUser. This covers the name and department labels and the department filter combos,
    ''' which are locked when DoFilterLock returns True for the new user. It also updates the main
    ''' form's status bar and runs its AfterLogin step.
    ''' </summary>
    Public Sub ChangeUser() ' 2/29/2012
        Dim fUser As New frmLogin
        fUser.ChangingLogin = True
        fUser.ShowDialog()
        ShowUser()

        If DoFilterLock(CurrentUser.UserID) Then ' 7/21/2011
            Me.cboDocFilterDept.Enabled = False
            Me.cboWorkflowFilterDept.Enabled = False
        Else
            Me.cboDocFilterDept.Enabled = True
            Me.cboWorkflowFilterDept.Enabled = True
        End If

        Dim main As frmMain = modMain.MainForm
        main.UpdateStatusBar()
        main.AfterLogin()

    End Sub
    Private Sub linkChangeUser_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkChangeUser.LinkClicked ' 12/10/2011
        ChangeUser() ' 2/29/2012
        ' UserChanged is raised only after ChangeUser returns, so handlers see the new
        ' CurrentUser.
        RaiseEvent UserChanged(sender, e)
    End Sub
    Public Sub ShowUser()
        Me.lblUserName.Text = CurrentUser.FullName
        Me.lblDepartment.Text = CurrentUser.CurrentDept ' 10/2/2006
    End Sub

    ''' <summary>
    ''' The body is empty, so calls to this method have no effect.
    ''' </summary>
    Public Sub LoadRecordedChart(ByVal dtStart As Date, ByVal iDays As Int32)
        ' moved to frmMainCharts
    End Sub

    ''' <summary>
    ''' Fills gridDocs from a collection of DocIDs. A single entry of "0" or "no_criteria" sets
    ''' Zeroflag, which skips the child tables. Only the first max_locate_docs IDs are loaded. The
    ''' main query returns one row per document with its primary instrument, first grantor and
    ''' grantee, and first legal. Remaining assessor numbers, parties and legals go into child
    ''' tables that appear as detail tabs.
    ''' </summary>
    Public Sub ShowDocList(ByVal DocList As Collection, ByVal FromSearch As Boolean)

        Dim iCount As Int32
        Dim sDocs As String

        Dim cmd As New OleDbCommand
        Dim RecentDocs As New Collection
        Dim da As New OleDbDataAdapter
        Dim ds As New DataSet
        Dim dtDocs As New DataTable
        Dim dtLegals, dtParcels As New DataTable
        Dim dtParties As New DataTable
        Dim instr As DataRow
        Dim lRow As DataRow
        Dim Zeroflag As Boolean = False
        Dim searchflag As Boolean = False
        Me.Cursor = Cursors.WaitCursor
        Dim iTempDatasetIdentifier As Int32
        Dim AssessorLabel As String = GetOption("assessor_tab_label")
        Dim sTempAN As String
        Dim dtTempAN As New DataTable
        Dim drTempAN As DataRow
        If AssessorLabel = "" Then AssessorLabel = "Assessor Number"
        ' A max_locate_docs option below 50, including a missing one where Val gives 0, falls back
        ' to 400.
        Dim iMax As Int32 = Val(modMain.GetOption("max_locate_docs"))
        If iMax < 50 Then iMax = 400

        If DocList.Count = 1 Then

            If DocList(1).ToString = "0" Then
                Zeroflag = True
                ' moved up here to accommodate count==1 case
            ElseIf DocList(1).ToString = "no_criteria" Then
                ' "no_criteria" is replaced by the integer 0 because the loop below declares its
                ' item As Integer, and converting that string would throw. The list then builds an
                ' "IN (0)" clause.
                searchflag = True
                Zeroflag = True
                ' Clear the document list if no search criteria specified
                DocList.Clear()
                DocList.Add(0)
            End If
        End If

        ' Builds a comma-separated ID list from at most iMax entries. For example, with 1000 IDs
        ' and iMax 400, the first 400 are kept and the loop exits on the 401st. The list is
        ' concatenated straight into every IN clause below.
        For Each i As Integer In DocList
            iCount = iCount + 1
            If iCount <= iMax Then
                RecentDocs.Add(i)
                If sDocs = "" Then
                    sDocs = CStr(i)
                Else
                    sDocs = sDocs & ", " & i
                End If
            Else
                Exit For
            End If
        Next

        ' The query text contains a <TRUE /> token and is passed through SQLCompat before it runs,
        ' while the later queries are set on the command unchanged. Because Events,
        ' ePackageDocuments and the other joins are outer joins, a document with more than one
        ' matching row in them appears once per match.
        Dim sSQL As String = "SELECT Documents.DocID, Documents.DocNumber, Instruments.Name AS Instrument, Documents.DocumentDate, " & _
            "Documents.RecordDateTime AS Recorded, Documents.RecordDateTime AS RecordTime, " & _
            "Documents.Pages, Documents.Consideration, Documents.UCCDesc, Documents.FileNumber, Documents.eRecorded, " & _
            "Documents.Notes AS DocNotes, Grantors.PartyName AS Grantor, Grantees.PartyName AS Grantee, Legals.Block, Legals.Lot, " & _
            "Legals.Twp, Legals.Rge, Legals.Sec, Legals.Legal, " & _
            "Legals.Notes AS LegalNotes, Legals.Custom1, Legals.Custom2, Legals.Custom3, Cities.CityName, Subdivisions.SubdivisionName, DocInstruments.Book, DocInstruments.Page, " & _
            "Documents.DateReturned, Documents.ValidatedDate, Documents.ReleasedBy, " & _
            "Departments.DeptName, Events.IndexedBy, eVendors.VendorName AS [Vendor], ePackage.SubmitterName AS [Submitted by] " & _
            "FROM Documents INNER JOIN " & _
            "(Instruments INNER JOIN DocInstruments ON Instruments.InstrumentID = DocInstruments.InstrumentID " & _
            "AND DocInstruments.IsPrimary = <TRUE />) ON Documents.DocID = DocInstruments.DocID LEFT OUTER JOIN " & _
            "Parties AS Grantors ON Documents.DocID = Grantors.DocID AND Grantors.PartyType = 1 AND Grantors.SortOrder = 1 LEFT OUTER JOIN " & _
            "Parties AS Grantees ON Documents.DocID = Grantees.DocID AND Grantees.PartyType = 2 AND Grantees.SortOrder = 1 LEFT OUTER JOIN " & _
            "Legals ON Documents.DocID = Legals.DocID AND Legals.Sort = 1 LEFT OUTER JOIN " & _
            "Cities ON Legals.CityID = Cities.CityID LEFT OUTER JOIN " & _
            "Subdivisions ON Legals.SubdivisionID = Subdivisions.SubdivisionID LEFT OUTER JOIN " & _
            "Departments ON Documents.DepartmentID = Departments.DeptID LEFT OUTER JOIN " & _
            "ePackageDocuments ON Documents.DocID = ePackageDocuments.DocID LEFT OUTER JOIN " & _
            "ePackage ON ePackage.ePackageID = ePackageDocuments.ePackageID LEFT OUTER JOIN " & _
            "eVendors ON ePackage.eVendorID = eVendors.eVendorID LEFT OUTER JOIN " & _
            "(SELECT Users.UserName AS IndexedBy, Eventlog.WorkflowtaskID, " & _
            "Eventlog.ItemID FROM Eventlog INNER JOIN Users ON Eventlog.UserID = Users.UserID " & _
            "WHERE (Eventlog.WorkflowTaskID = 3)) AS Events ON Documents.DocID = Events.ItemID " & _
            "WHERE Documents.DocID IN (" & sDocs & ")"

        cmd.Connection = SharedConnection
        cmd.CommandText = SQLCompat(sSQL)
        Debug.WriteLine("Modified query: " & SQLCompat(sSQL))
        da.SelectCommand = cmd
        da.Fill(dtDocs)
        ' Viewed and AssessorNumber are added as untyped, that is String, columns. The format
        ' condition below compares Viewed to the string "1".
        dtDocs.Columns.Add("Viewed")
        dtDocs.Columns.Add("AssessorNumber") ' added to allow for multiple AN's
        dtDocs.TableName = "Documents" ' required since grid properties are set at design time as Documents
        ds.Tables.Add(dtDocs)

        'pull the first assessor number added 20201125 in an attempt to improve startup times
        If Not Zeroflag Then
            dtParcels = New DataTable
            dtParcels.Columns.Add("DocID", GetType(Integer))
            dtParcels.Columns.Add("AssessorNumber")

            For Each instr In dtDocs.Rows
                iTempDatasetIdentifier = instr.Item("DocID")
                ' TOP 1 with ORDER BY puts the lowest assessor number into the master row. The
                ' next query puts all the others into Parcels. For example, a document with A-1,
                ' B-2 and C-3 shows A-1 in the grid and B-2 and C-3 in the detail tab.
                sSQL = "SELECT TOP 1 AssessorNumber FROM AssessorNumbers WHERE DocID = " & CStr(iTempDatasetIdentifier) & " ORDER BY AssessorNumber"
                cmd.CommandText = sSQL
                ' Concatenating with "" turns a missing scalar result into an empty string, so
                ' documents without assessor numbers get "" and skip the second query.
                sTempAN = cmd.ExecuteScalar & ""
                instr.Item("AssessorNumber") = sTempAN & ""
                If (sTempAN & "") <> "" Then
                    ' OleDb binds the ? placeholder by position, not by parameter name. The
                    ' parameter is cleared after the fill because cmd is reused for the next
                    ' document and for the queries after the loop.
                    sSQL = "SELECT DocID, AssessorNumber FROM AssessorNumbers WHERE DocID = " & CStr(iTempDatasetIdentifier) & " AND AssessorNumber <> ?"
                    cmd.CommandText = sSQL
                    cmd.Parameters.AddWithValue("@AssessorNumber", sTempAN)
                    da.SelectCommand = cmd
                    da.Fill(dtTempAN)
                    cmd.Parameters.Clear()
                    If dtTempAN.Rows.Count > 0 Then
                        For Each drTempAN In dtTempAN.Rows
                            lRow = dtParcels.NewRow
                            lRow.Item("DocID") = drTempAN.Item("DocID")
                            lRow.Item("AssessorNumber") = drTempAN.Item("AssessorNumber") & ""
                            dtParcels.Rows.Add(lRow)
                        Next
                        ' dtTempAN is reused for every document, so it is emptied after copying to
                        ' keep earlier rows from being copied again.
                        dtTempAN.Clear()
                    End If
                End If

            Next

            dtParcels.TableName = "Parcels"
            ds.Tables.Add(dtParcels)
            ' Relations are created with createConstraints False, so no unique constraint is
            ' placed on Documents.DocID. Each relation name must match the LevelTree node name
            ' added below, because that is how the grid attaches each detail view.
            ds.Relations.Add("DocParcels", dtDocs.Columns("DocID"), dtParcels.Columns("DocID"), False)

            ' Add the Parties information...
            sSQL = "SELECT Parties.DocID, Parties.PartyName, Parties.PartyType, PartyAddresses.City FROM Parties LEFT JOIN PartyAddresses ON Parties.PartyID = PartyAddresses.PartyID " & _
                   "WHERE Parties.DocID IN (" & sDocs & ") AND SortOrder > 1 ORDER BY PartyType, SortOrder"

            cmd.CommandText = sSQL
            da.Fill(dtParties)
            dtParties.Columns.Add("Type", GetType(String))

            ' PartyType 1 becomes "Grantor" and 2 becomes "Grantee", and any other value leaves
            ' Type empty. PartyType is then dropped so the detail view shows only the text label.
            For Each instr In dtParties.Rows
                If instr.Item("PartyType") = 1 Then
                    instr.Item("Type") = "Grantor"
                ElseIf instr.Item("PartyType") = 2 Then
                    instr.Item("Type") = "Grantee"
                End If
            Next
            dtParties.Columns.Remove("PartyType")

            dtParties.TableName = "Parties"
            ds.Tables.Add(dtParties)
            ds.Relations.Add("DocParties", dtDocs.Columns("DocID"), dtParties.Columns("DocID"), False)

            ' Legals ...


            sSQL = "SELECT Legals.DocID, Legals.Twp, Legals.Rge, Legals.Sec, Cities.CityName, Subdivisions.SubdivisionName, Legals.Lot, Legals.Block, Legals.Legal, " & _
                  "Legals.Notes, Legals.Custom1, Legals.Custom2, Legals.Custom3 FROM (Legals LEFT JOIN Cities ON Legals.CityID = Cities.CityID) " & _
                  "LEFT JOIN Subdivisions ON Legals.SubdivisionID = Subdivisions.SubdivisionID WHERE Legals.DocID IN (" & sDocs & ") AND Legals.Sort > 1 "

            cmd.CommandText = sSQL
            da.Fill(dtLegals)

            dtLegals.TableName = "Legals"
            ds.Tables.Add(dtLegals)
            ds.Relations.Add("DocLegals", dtDocs.Columns("DocID"), dtLegals.Columns("DocID"), False)

        End If

        ' DataMember must equal the TableName set on dtDocs for the grid to bind the master level.
        Me.gridDocs.DataSource = ds
        Me.gridDocs.DataMember = "Documents"

        sw.Stop()


        '**********************************************************************************************
        'December 2019 -- Set up GridView (gvMain)
        '**********************************************************************************************
        If Zeroflag Then iCount = 0 Else iCount = DocList.Count

        ' Views, formats and captions are configured only when the grid has rows.
        If gvMain.RowCount > 0 Then

            ' Rows whose Viewed cell equals "1" are drawn entirely in gray.
            Dim cond As StyleFormatCondition = New StyleFormatCondition()
            gvMain.FormatConditions.Add(cond)
            cond.Column = gvMain.Columns("Viewed")
            cond.Condition = FormatConditionEnum.Equal
            cond.Value1 = "1"
            cond.ApplyToRow = True
            cond.Appearance.ForeColor = Color.Gray

            ' DocNumber stays pinned to the left while scrolling. DocID and Viewed are kept out of
            ' the column chooser.
            gvMain.Columns("DocNumber").Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
            gvMain.Columns("DocID").OptionsColumn.ShowInCustomizationForm = False
            gvMain.Columns("Viewed").OptionsColumn.ShowInCustomizationForm = False

            Dim PartiesView As DevExpress.XtraGrid.Views.Grid.GridView = New DevExpress.XtraGrid.Views.Grid.GridView(gridDocs)
            PartiesView.Columns.AddField("PartyName").VisibleIndex = 0
            PartiesView.Columns.AddField("Type").VisibleIndex = 1
            PartiesView.OptionsDetail.ShowDetailTabs = True
            With PartiesView.OptionsCustomization
                .AllowColumnMoving = False
                .AllowColumnResizing = False
                .AllowFilter = False
                .AllowGroup = False
                .AllowRowSizing = False
                .AllowSort = True
            End With
            PartiesView.OptionsView.ShowGroupPanel = False
            PartiesView.OptionsBehavior.Editable = False
            PartiesView.ViewCaption = "Parties"
            gridDocs.LevelTree.Nodes.Add("DocParties", PartiesView)


            Dim LegalsView As DevExpress.XtraGrid.Views.Grid.GridView = New DevExpress.XtraGrid.Views.Grid.GridView(gridDocs)
            With LegalsView.OptionsCustomization
                .AllowColumnMoving = False
                .AllowColumnResizing = True
                .AllowFilter = False
                .AllowGroup = False
                .AllowRowSizing = False
                .AllowSort = True
            End With
            LegalsView.OptionsView.ColumnAutoWidth = True
            LegalsView.OptionsView.ShowGroupPanel = False
            LegalsView.OptionsBehavior.Editable = False
            LegalsView.ViewCaption = "Legals"
            ' Legals columns are generated from dtLegals, and the Parcels columns come from
            ' dtParcels below. These tables exist with columns only on the non-Zeroflag path.
            LegalsView.PopulateColumns(dtLegals)
            LegalsView.Columns("DocID").Visible = False
            gridDocs.LevelTree.Nodes.Add("DocLegals", LegalsView)

            Dim ParcelsView As DevExpress.XtraGrid.Views.Grid.GridView = New DevExpress.XtraGrid.Views.Grid.GridView(gridDocs)
            With ParcelsView.OptionsCustomization
                .AllowColumnMoving = False
                .AllowColumnResizing = True
                .AllowFilter = False
                .AllowGroup = False
                .AllowRowSizing = False
                .AllowSort = True
            End With
            ParcelsView.OptionsView.ColumnAutoWidth = True
            ParcelsView.OptionsView.ShowGroupPanel = False
            ParcelsView.OptionsBehavior.Editable = False
            ParcelsView.ViewCaption = AssessorLabel
            ParcelsView.PopulateColumns(dtParcels)
            ParcelsView.Columns("DocID").Visible = False
            gvMain.Columns("Vendor").Visible = False
            gvMain.Columns("Submitted by").Visible = False
            gridDocs.LevelTree.Nodes.Add("DocParcels", ParcelsView)

            'Load Grid
            LoadDocGridView(mCurrentDocGridView)

            ' The assessor caption comes from the assessor_tab_label option, falling back to
            ' "Assessor Number", and is used for the master column, the Parcels column and the
            ' Parcels tab.
            gvMain.Columns("AssessorNumber").Caption = AssessorLabel

            ' The labels and chooser visibility for the three custom legal fields come from the
            ' _custom* fields of this class.
            LegalsView.Columns("Custom1").Caption = _custom1Label
            LegalsView.Columns("Custom2").Caption = _custom2Label
            LegalsView.Columns("Custom3").Caption = _custom3Label
            LegalsView.Columns("Custom1").OptionsColumn.ShowInCustomizationForm = _showCustom1
            LegalsView.Columns("Custom2").OptionsColumn.ShowInCustomizationForm = _showCustom2
            LegalsView.Columns("Custom3").OptionsColumn.ShowInCustomizationForm = _showCustom3

            ParcelsView.Columns("AssessorNumber").Caption = AssessorLabel
            gvMain.Columns("Consideration").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            ' "c2" shows Consideration as currency with two decimals.
            gvMain.Columns("Consideration").DisplayFormat.FormatString = "c2"
            gvMain.Columns("RecordTime").DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
            ' Only the exact option value "yes" adds seconds to the 12-hour record time.
            If modMain.GetOption("use_long_time_format") = "yes" Then
                gvMain.Columns("RecordTime").DisplayFormat.FormatString = "hh:mm:ss tt"
            Else
                gvMain.Columns("RecordTime").DisplayFormat.FormatString = "hh:mm tt"
            End If
            gvMain.Columns("CityName").Caption = "City"
            gvMain.Columns("SubdivisionName").Caption = "Subdivision"

            ' The default order of Recorded, then DocNumber, both ascending, is applied only when
            ' no sort is already set on gvMain.
            If gvMain.SortInfo.Count = 0 Then
                gvMain.SortInfo.Add(gvMain.Columns("Recorded"), DevExpress.Data.ColumnSortOrder.Ascending)
                gvMain.SortInfo.Add(gvMain.Columns("DocNumber"), DevExpress.Data.ColumnSortOrder.Ascending)
            End If

        End If

        Me.Cursor = Cursors.Default
        ' Only the adapter and command are disposed. The DataSet stays alive as the grid's data
        ' source.
        da.Dispose()
        cmd.Dispose()

    End Sub
    ''' <summary>
    ''' Writes the first grantor and grantee, the parties with SortOrder 1, into the Grantor and
    ''' Grantee columns of dt, which must also have a DocID column. For each reader row, every row
    ''' of dt is scanned for a matching DocID. PartyType 1 goes to Grantor and any other type goes
    ''' to Grantee. The rows of dt are changed in place.
    ''' </summary>
    Public Sub AddFirstParties(ByVal DocList As Collection, ByRef dt As DataTable)
        Dim strList As String
        Dim cmd As New OleDbCommand
        Dim dr As OleDbDataReader
        Dim rowTemp As DataRow
        Dim sSQL As String

        ' Builds the comma-separated DocID list for the IN clause, with the same format as in
        ' ShowDocList.
        For Each i As Integer In DocList
            If strList = "" Then
                strList = CStr(i)
            Else
                strList = strList & ", " & i
            End If
        Next

        sSQL = "SELECT DocID, PartyType, PartyName FROM Parties WHERE DocID IN (" & strList & ") AND SortOrder = 1"
        cmd.Connection = SharedConnection
        cmd.CommandText = sSQL
        dr = cmd.ExecuteReader
        Do While dr.Read
            For Each rowTemp In dt.Rows
                If rowTemp.Item("DocID") = dr.Item("DocID") Then
                    If dr.Item("PartyType") = 1 Then
                        rowTemp.Item("Grantor") = dr.Item("PartyName")
                    Else
                        rowTemp.Item("Grantee") = dr.Item("PartyName")
                    End If
                End If
            Next
        Loop

        dr.Close()
        cmd.Dispose()
    End Sub

    ''' <summary>
    ''' Copies city, subdivision, block, lot and the three custom fields of each document's first
    ''' legal, the one with Sort 1, into matching DocID rows of dt. The table must already have all
    ''' those columns. Missing cities or subdivisions come through the left joins as DBNull.
    ''' </summary>
    Public Sub AddFirstLegals(ByVal DocList As Collection, ByRef dt As DataTable)
        Dim strList As String
        Dim cmd As New OleDbCommand
        Dim dr As OleDbDataReader
        Dim rowTemp As DataRow
        Dim sSQL As String

        For Each i As Integer In DocList
            If strList = "" Then
                strList = CStr(i)
            Else
                strList = strList & ", " & i
            End If
        Next


        sSQL = "SELECT Legals.DocID, CityName, SubdivisionName, Block, Lot, Custom1, Custom2, Custom3 FROM (Legals LEFT JOIN Cities on Cities.CityID = Legals.CityID) LEFT JOIN Subdivisions ON Subdivisions.SubdivisionID = Legals.SubdivisionID WHERE Legals.DocID IN (" & strList & ") AND Sort = 1"
        cmd.Connection = SharedConnection
        cmd.CommandText = sSQL
        dr = cmd.ExecuteReader
        ' The Try/Finally closes the reader even if an assignment throws, for example when dt
        ' lacks one of the target columns.
        Try
            Do While dr.Read
                For Each rowTemp In dt.Rows
                    If rowTemp.Item("DocID") = dr.Item("DocID") Then
                        rowTemp.Item("CityName") = dr.Item("CityName")
                        rowTemp.Item("SubdivisionName") = dr.Item("SubdivisionName")
                        rowTemp.Item("Block") = dr.Item("Block")
                        rowTemp.Item("Lot") = dr.Item("Lot")
                        rowTemp.Item("Custom1") = dr.Item("Custom1")
                        rowTemp.Item("Custom2") = dr.Item("Custom2")
                        rowTemp.Item("Custom3") = dr.Item("Custom3")
                    End If
                Next
            Loop
        Finally
            dr.Close()
        End Try
        cmd.Dispose()
    End Sub
#End Region


End Class
