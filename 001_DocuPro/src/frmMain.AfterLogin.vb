' After login, AfterLogin decides which toolbar buttons, menus and start-form navigation panes are
' enabled, listed or visible. It bases this on CurrentUser.HasRights, IsLicensedFor module codes
' and the office_state option, then reloads the department and cash-drawer popup menus. LoadDepts
' and LoadCashDrawers each clear and rebuild their context menu from the database, bolding a
' default entry and checking the one in use. Clicking an entry updates CurrentUser or
' fStart.iCashDrawerID, refreshes the status bar and title, and rebuilds the menu so the check
' mark moves. Many controls copy another control's Enabled value, so the order of assignments
' inside AfterLogin matters.
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid
Imports DocuPro.Modules.ERecording.Utility

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Most items get an explicit True or False, so a rerun for a different user overwrites the
    ''' previous user's state. Several unlicensed branches, however, only hide items and leave their
    ''' Enabled value alone.
    ''' </summary>
    Public Sub AfterLogin()
        tbbUserManager.Enabled = CurrentUser.HasRights("x_userman")
        tbbOptions.Enabled = CurrentUser.HasRights("x_options")
        mnuToolsManage.Enabled = CurrentUser.HasRights("x_manage")
        tbbExport.Enabled = CurrentUser.HasRights("doc_export")
        mnuAdministrativeReports.Enabled = CurrentUser.HasRights("admin_reports")
        tbbScheduleBx.Enabled = CurrentUser.HasRights("rep_re_transfer")
        tbbSalesReport.Enabled = CurrentUser.HasRights("rep_re_transfer")

        ' Visibility of the PT55 button depends only on the office state. Its Enabled value comes
        ' separately from rep_re_transfer, so it is set even while hidden.
        If GetOption("office_state") = "SD" Then
            tbbPT55.Visibility = BarItemVisibility.Always
        Else
            tbbPT55.Visibility = BarItemVisibility.Never
        End If
        tbbPT55.Enabled = CurrentUser.HasRights("rep_re_transfer")


        tbbManageCustomers.Enabled = CurrentUser.HasRights("cust_access")
        tbbViewCustomers.Enabled = CurrentUser.HasRights("cust_access")

        ' Receipts need both the right and the RC license; VB's And evaluates both calls. Listed
        ' mirrors Enabled, so a pane the user cannot use is also unlisted, and the toolbar button
        ' follows the pane.
        fStart.navReceipts.Enabled = CurrentUser.HasRights("rec_access") And IsLicensedFor("RC")
        fStart.navReceipts.Listed = fStart.navReceipts.Enabled
        tbbViewReceipts.Enabled = fStart.navReceipts.Enabled
        fStart.dtLastReceiptLogin = Now.AddYears(-1)

        tbbSaveView.Enabled = CurrentUser.HasRights("save_grids")
        tbbRestoreGridView.Enabled = tbbSaveView.Enabled

        ' Six controls copy navDocuments.Enabled, so doc_access must be resolved here before they
        ' read it.
        fStart.navDocuments.Enabled = CurrentUser.HasRights("doc_access")
        fStart.navDocuments.Listed = fStart.navDocuments.Enabled
        tbbViewDocuments.Enabled = fStart.navDocuments.Enabled
        tbbDocSearch.Enabled = fStart.navDocuments.Enabled
        tbeQuickSearch.Enabled = fStart.navDocuments.Enabled
        tbbQuickSearchButton.Enabled = fStart.navDocuments.Enabled
        fStart.linkWelcomeFindDocs.Enabled = fStart.navDocuments.Enabled

        ' Unlicensed, the pane stays as LicenseCheck left it, also when a change of user runs this again.
        fStart.navWorkflow.Enabled = CurrentUser.HasRights("wf_access") And IsLicensedFor("WF")
        fStart.navWorkflow.Listed = fStart.navWorkflow.Enabled
        tbbViewWorkflow.Enabled = fStart.navWorkflow.Enabled

        ' With the ML license, items are shown and enabled per right. Without it they are only
        ' hidden and their Enabled values are not touched.
        If IsLicensedFor("ML") Then         'Marriage Licenses
            fStart.navMarriageLicenses.Enabled = CurrentUser.HasRights("ml_access")
            fStart.navMarriageLicenses.Listed = fStart.navMarriageLicenses.Enabled
            tbbMarriageLicenses.Enabled = fStart.navMarriageLicenses.Enabled
            tbbMarriageDesigner.Enabled = CurrentUser.HasRights("ml_license_designer")
            tbbMarriageSubMenu.Enabled = CurrentUser.HasRights("ml_edit_settings")
            fStart.navMarriageLicenses.Visible = True
            tbbMarriageLicenses.Visibility = BarItemVisibility.Always
            tbbMarriageDesigner.Visibility = BarItemVisibility.Always
            tbbMarriageSubMenu.Visibility = BarItemVisibility.Always
        Else
            fStart.navMarriageLicenses.Visible = False
            tbbMarriageLicenses.Visibility = BarItemVisibility.Never
            tbbMarriageDesigner.Visibility = BarItemVisibility.Never
            tbbMarriageSubMenu.Visibility = BarItemVisibility.Never
        End If

        ' CanAddNew on the Torrens task control is governed by its own right, separate from
        ' at_access, which opens the pane.
        If IsLicensedFor("AT") Then

            fStart.TorrensTaskControl.CanAddNew = CurrentUser.HasRights("at_add_torrens")
            fStart.navAutoTorrens.Enabled = CurrentUser.HasRights("at_access")
            fStart.navAutoTorrens.Listed = fStart.navAutoTorrens.Enabled
            fStart.navAutoTorrens.Visible = True
            tbbAutoTorrens.Enabled = fStart.navAutoTorrens.Enabled
            tbbAutoTorrens.Visibility = BarItemVisibility.Always
            tbbTorrensDesigner.Enabled = CurrentUser.HasRights("at_torrens_designer")
            tbbTorrensCertificates.Enabled = CurrentUser.HasRights("at_edit_settings")
        Else                'Auto Torrens
            tbbAutoTorrens.Visibility = BarItemVisibility.Never
            fStart.navAutoTorrens.Visible = False
        End If

        ' Captured once because it is used twice: inside the license check, and again further down
        ' for the status-bar item and navERecording.Enabled, where it is applied regardless of the
        ' ER license.
        Dim erecording As Boolean = CurrentUser.HasRights("er_access")

        If IsLicensedFor("ER") Then         'eRecording
            fStart.navERecording.Enabled = erecording
            fStart.navERecording.Listed = fStart.navERecording.Enabled
            fStart.navERecording.Visible = True
            tbbViewERecording.Enabled = erecording
            If erecording Then
                ' Runs on every AfterLogin call, but only when the ER license and the er_access
                ' right are both present.
                fStart.InitializeERecording()
            End If
        Else
            tbbViewERecording.Visibility = BarItemVisibility.Never
            fStart.navERecording.Visible = False
        End If

        ' Birth/death requires both the BD license and the right. Otherwise the pane is disabled
        ' and unlisted, though its visibility is not changed.
        If Not (IsLicensedFor("BD") And CurrentUser.HasRights("birthdeath_access")) Then
            fStart.navBirthDeath.Enabled = False
            fStart.navBirthDeath.Listed = False
        Else
            fStart.navBirthDeath.Enabled = True
            fStart.navBirthDeath.Listed = True
        End If

        ' Receipt and label designers share the rep_design right; the welcome FNR link likewise
        ' follows the fee-and-reception button.
        tbbReceiptDesigner.Enabled = CurrentUser.HasRights("rep_design")
        tbbLabelDesigner.Enabled = tbbReceiptDesigner.Enabled
        mnuCustomerReports.Enabled = CurrentUser.HasRights("rep_cust")
        tbbReportFeeAndReception.Enabled = CurrentUser.HasRights("rep_fnr")
        tbbReceiptReports.Enabled = CurrentUser.HasRights("rep_receipt")
        fStart.linkWelcomeFNRReport.Enabled = tbbReportFeeAndReception.Enabled
        DocumentStatisticsBarButtonItem.Enabled = CurrentUser.HasRights("report_documentstatistics")
        tbbIndexReport.Enabled = CurrentUser.HasRights("rep_index")
        tbbTimeCheck.Enabled = CurrentUser.HasRights("rep_timecheck")
        ' City/sub list and party lookup reports share rep_table through the instrument list
        ' button's Enabled value.
        tbbReportInstrumentList.Enabled = CurrentUser.HasRights("rep_table")
        tbbReportCitySubList.Enabled = tbbReportInstrumentList.Enabled
        tbbPartyLookupReport.Enabled = tbbReportInstrumentList.Enabled
        tbbPayOrders.Enabled = CurrentUser.HasRights("rep_payorder")
        tbbUserWorkflowStats.Enabled = CurrentUser.HasRights("rep_myworkflow")

        tbbReturnDocs.Enabled = CurrentUser.HasRights("util_return")
        fStart.linkReturnDocs.Enabled = tbbReturnDocs.Enabled
        fStart.linkWelcomeReturnDocs.Enabled = tbbReturnDocs.Enabled
        tbbBatchScan.Enabled = CurrentUser.HasRights("util_batch")
        tbbNDRINExport.Enabled = CurrentUser.HasRights("util_ndrin")

        ' mod_doc_grid switches column moving, filtering, grouping and the column menu of gvMain
        ' together, in both directions.
        If CurrentUser.HasRights("mod_doc_grid") Then
            With fStart.gvMain.OptionsCustomization
                .AllowColumnMoving = True
                .AllowFilter = True
                .AllowGroup = True
            End With
            fStart.gvMain.OptionsMenu.EnableColumnMenu = True
        Else
            With fStart.gvMain.OptionsCustomization
                .AllowColumnMoving = False
                .AllowFilter = False
                .AllowGroup = False
            End With
            fStart.gvMain.OptionsMenu.EnableColumnMenu = False
        End If

        tbbManageCitySub.Enabled = CurrentUser.HasRights("manage_city_subs")
        tbbManageInstruments.Enabled = CurrentUser.HasRights("manage_inst")
        tbbManageBookTypes.Enabled = CurrentUser.HasRights("manage_booktypes")
        tbbSetDefaultZoom.Enabled = CurrentUser.HasRights("doc_savezoom")

        tbbViewMarriageDetails.Enabled = CurrentUser.HasRights("ml_view_details")

        tbbLienSearch.Enabled = CurrentUser.HasRights("rep_lien_search")
        tbbPrintDocLabels.Enabled = CurrentUser.HasRights("print_doc_labels")

        tbbBackIndex.Enabled = CurrentUser.HasRights("direct_indexing")

        tbbDatabaseServer.Enabled = CurrentUser.HasRights("view_db_server")

        ' Mortgage registration is visible only for KS offices. Its Enabled value is set from its
        ' right independently.
        If GetOption("office_state") = "KS" Then
            tbbMortgageRegistration.Visibility = BarItemVisibility.Always
        Else
            tbbMortgageRegistration.Visibility = BarItemVisibility.Never
        End If
        tbbMortgageRegistration.Enabled = CurrentUser.HasRights("rep_mortgage_reg")

        tbbMarriageApplications.Enabled = CurrentUser.HasRights("rep_marriage_apps")

        ' The data source status item uses the same view_db_server right as tbbDatabaseServer, but
        ' toggles visibility instead of Enabled.
        If Not CurrentUser.HasRights("view_db_server") Then
            siDataSource.Visibility = BarItemVisibility.Never
        Else
            siDataSource.Visibility = BarItemVisibility.Always
        End If
        tbbChangePassword.Enabled = CurrentUser.HasRights("change_password")
        tbbWorkstationOptions.Enabled = CurrentUser.HasRights("ws_options")
        ' The workflow report button is tied to admin_reports, not wf_access.
        If CurrentUser.HasRights("admin_reports") Then
            tbbWorkflow.Enabled = True
        Else
            tbbWorkflow.Enabled = False
        End If
        tbbImport.Enabled = CurrentUser.HasRights("doc_import")
        tbbEmailSettings.Enabled = CurrentUser.HasRights("email_images")
        tbbLabelSettings.Enabled = CurrentUser.HasRights("label_settings_access")

        tbbPartyLookup.Enabled = CurrentUser.HasRights("manage_partylookup")

        Dim navOption As String
        ' Per-user option; an empty value leaves the nav bar's current ShowPanes untouched. Val
        ' reads leading digits, so "4x" gives 4 and "x" gives 0. A CInt overflow or a rejected
        ' ShowPanes value is swallowed, keeping the previous setting.
        navOption = GetOptionByUser("nav_items_visible", CurrentUser.UserID)
        If navOption <> "" Then
            Try
                fStart.navBar.ShowPanes = CInt(Val(navOption))
            Catch ex As Exception

            End Try
        End If

        ' Department filters are reloaded here, after rights are settled, so they reflect the
        ' newly logged-in user.
        fStart.LoadFilterDepartments()
        fStart.LoadWorkflowDeptFilter()

        Me.Text = GetTitleBarText()

        ' The restore button is shown only when the user name equals "docupro" exactly; every
        ' other user has it hidden.
        If CurrentUser.UserName = "docupro" Then
            tbbRestoreDocs.Visibility = BarItemVisibility.Always
        Else
            tbbRestoreDocs.Visibility = BarItemVisibility.Never
        End If

        ' These follow er_access alone. The Visible value set in the license branch still decides
        ' whether the pane appears at all.
        If erecording Then
            siERecording.Visibility = BarItemVisibility.Always
        Else
            siERecording.Visibility = BarItemVisibility.Never
        End If
        fStart.navERecording.Enabled = erecording
        fStart.navERecording.Listed = fStart.navERecording.Enabled

        ' Titles require the tl_access right and the TL license. The three designer/process
        ' buttons are hidden, while the view button is only disabled.
        fStart.navTitles.Enabled = CurrentUser.HasRights("tl_access") And IsLicensedFor("TL")
        fStart.navTitles.Listed = fStart.navTitles.Enabled
        tbbTitlesDesigner.Visibility = If(fStart.navTitles.Enabled, BarItemVisibility.Always, BarItemVisibility.Never)
        TitleApplicationDesignerBarButton.Visibility = If(fStart.navTitles.Enabled, BarItemVisibility.Always, BarItemVisibility.Never)
        ProcessTitleCancelFileBarButton.Visibility = If(fStart.navTitles.Enabled, BarItemVisibility.Always, BarItemVisibility.Never)
        ViewTitlesBarButton.Enabled = fStart.navTitles.Enabled
        ' Reset to Nothing on each login so values held from a previous user's session do not
        ' carry over.
        fStart._canCancelTitles = Nothing
        fStart._canReactivateTitles = Nothing

        tbbCanceledTitles.Enabled = CurrentUser.HasRights("tl_cancel_report")
        DealerReportBarButton.Enabled = CurrentUser.HasRights("titles_dealer_report")
        CheckOutAdminBarButton.Visibility = If(CurrentUser.HasRights("checkin_admin"), BarItemVisibility.Always, BarItemVisibility.Never)

        ' Called last because both menus read CurrentUser and fStart state that the steps above
        ' may depend on.
        LoadDepts()
        LoadCashDrawers()
    End Sub

    ''' <summary>
    ''' Clears cmDepts and adds one ToolStripButton per department linked to the current user
    ''' through UserDept. Text is DeptName and Tag is Val(DeptID), a Double. The user's default
    ''' department is bold, and the one matching CurrentDeptID is checked. Rows come back in
    ''' whatever order the database returns, since there is no ORDER BY.
    ''' </summary>
    Public Sub LoadDepts()

        Dim DBCon As New OleDb.OleDbConnection
        Dim Cmd As New OleDb.OleDbCommand
        Dim Reader As OleDb.OleDbDataReader = Nothing
        Dim SQL As String
        Dim Item As ToolStripButton

        ' Clearing first lets this be called repeatedly, after login and after every department
        ' click, without duplicating entries.
        cmDepts.Items.Clear()

        DBCon.ConnectionString = DBConStr
        Try
        DBCon.Open()

        SQL = "SELECT Departments.*, UserDept.[Default]" & _
       " FROM Departments INNER JOIN UserDept ON Departments.DeptID = UserDept.DeptID" & _
       " WHERE UserDept.UserID = " & CurrentUser.UserID
        Cmd.Connection = DBCon
        Cmd.CommandText = SQL
        Reader = Cmd.ExecuteReader()
        While Reader.Read
            Item = New ToolStripButton
            ' Appending "" turns a DBNull name into an empty string instead of failing.
            Item.Text = Reader.Item("DeptName") & ""
            Item.Tag = Val(Reader.Item("DeptID") & "")
            ' The Default column from UserDept is compared against SQL_TRUE to pick the bold
            ' entry.
            If Reader.Item("Default") = SQL_TRUE Then
                Item.Font = New Font(Item.Font, FontStyle.Bold)
            End If
            If Val(Reader.Item("DeptID") & "") = CurrentUser.CurrentDeptID Then
                Item.Checked = True
            End If
            cmDepts.Items.Add(Item)
        End While
        Finally
            ' Reader, command and connection are released even when the query throws; the
            ' exception still reaches the caller.
            If Reader IsNot Nothing Then Reader.Close()
            Cmd.Dispose()
            DBCon.Close()
            DBCon.Dispose()
        End Try

    End Sub

    Public Sub ShowDeptMenu()
        ' MousePosition is in screen coordinates, matching the Show(x, y) overload, so the menu
        ' opens at the cursor.
        cmDepts.Show(MousePosition.X, MousePosition.Y)
    End Sub

    Private Sub siDept_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles siDept.ItemClick
        ShowDeptMenu()
    End Sub

    ''' <summary>
    ''' Switching department updates CurrentUser first, then the status bar, user display and title
    ''' that read from it. It then rebuilds the menu so the check moves to the new entry.
    ''' </summary>
    Private Sub cmDepts_ItemClicked(sender As System.Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmDepts.ItemClicked
        Dim nDeptID As Integer

        nDeptID = Val(e.ClickedItem.Tag)
        Dim DeptName = e.ClickedItem.Text

        CurrentUser.CurrentDeptID = nDeptID
        CurrentUser.CurrentDept = DeptName
        UpdateStatusBar()
        fStart.ShowUser()
        Me.Text = GetTitleBarText()
        LoadDepts()
        ' When DoFilterLock holds for the user, both filter combos are forced to "All Depts" and
        ' disabled. Otherwise they take the new department name; this branch does not re-enable
        ' them.
        If fStart.DoFilterLock(CurrentUser.UserID) Then
            fStart.cboDocFilterDept.Text = "All Depts"
            fStart.cboDocFilterDept.Enabled = False
            fStart.cboWorkflowFilterDept.Text = "All Depts"
            fStart.cboWorkflowFilterDept.Enabled = False
        Else
            fStart.cboDocFilterDept.Text = DeptName
            fStart.cboWorkflowFilterDept.Text = DeptName
        End If

    End Sub

    Private Sub tbbExport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbExport.ItemClick
        ' With no active MDI child, child is Nothing, the TypeOf test fails and the start form's
        ' export runs.
        Dim child = Me.ActiveMdiChild
        If TypeOf child Is frmDocSearch Then
            SendToolCode("Export")
        Else
            fStart.DoExport()
        End If
    End Sub


    Private Sub tbbReportCustomer_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbReportCustomer.ItemClick
        ' DoEvents lets pending messages, such as the menu closing and repainting, finish before
        ' the new form is built.
        Application.DoEvents()
        Dim customerReport As New frmCustomerStatement
        customerReport.Owner = Me
        customerReport.Show()
    End Sub

    Private Sub tbbNDRINExport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbNDRINExport.ItemClick
        Application.DoEvents()
        Dim frmNDRIN As New DocuPro.NDRIN.Exporter
        ' The exporter gets both the OleDb connection string and the LINQ connection string from
        ' settings. It is shown modeless and owned by the main form.
        frmNDRIN.ConnectionString = DBConStr
        frmNDRIN.ConnectionStringLinq = My.Settings.PrimaryConnectionString
        frmNDRIN.Show(Me)
    End Sub

#Region "File"

    ''' <summary>
    ''' Re-evaluated each time the submenu opens, because receipt login validity can change between
    ''' openings. Without a valid receipt login, all three items are disabled whatever the rights.
    ''' </summary>
    Private Sub mnuFileNew_Popup(sender As Object, e As System.EventArgs) Handles mnuFileNew.Popup
        If fStart.ReceiptLoginValid() Then
            tbbNewReceipt.Enabled = CurrentUser.HasRights("rec_add")
            tbbNewPOA.Enabled = CurrentUser.HasRights("poa_add")
            tbbNewROA.Enabled = CurrentUser.HasRights("refund_add")
        Else
            tbbNewReceipt.Enabled = False
            tbbNewPOA.Enabled = False
            tbbNewROA.Enabled = False
        End If
    End Sub

    Private Sub mnuFile_Popup(sender As Object, e As System.EventArgs) Handles mnuFile.Popup
    End Sub

#End Region

#Region "Manage"

    Private Sub tbbManageFieldSets_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbManageFieldSets.ItemClick
        Application.DoEvents()
        Dim fField As New frmCustomFieldSets
        fField.ShowDialog(Me)
    End Sub

    Private Sub tbbSetDefaultZoom_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbSetDefaultZoom.ItemClick
        ' The zoom save is not handled here; it is forwarded through SendToolCode.
        SendToolCode("SaveDefaultZoom")
    End Sub

    Private Sub tbbManageBookTypes_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbManageBookTypes.ItemClick
        Application.DoEvents()
        Dim fType As New frmBookTypes
        fType.ShowDialog(Me)
    End Sub

    Private Sub tbbImportTRS_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbImportTRS.ItemClick
        Application.DoEvents()
        Dim fImport As New frmImportTRS
        fImport.ShowDialog(Me)
    End Sub

    Private Sub mnuToolsManage_Popup(sender As Object, e As System.EventArgs) Handles mnuToolsManage.Popup
        ' Import TRS appears only when Shift is held while the Manage menu opens; otherwise it is
        ' hidden again.
        If My.Computer.Keyboard.ShiftKeyDown Then
            tbbImportTRS.Visibility = BarItemVisibility.Always
        Else
            tbbImportTRS.Visibility = BarItemVisibility.Never
        End If
    End Sub

#End Region

#Region "Reports"

    Private Sub tbbIndexReport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbIndexReport.ItemClick
        Application.DoEvents()
        Dim fIndex As New frmIndexReport
        fIndex.Show(Me)
    End Sub

#End Region

#Region "Cash Drawers"

    Private Sub siDrawer_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles siDrawer.ItemClick
        ShowDrawerMenu()
    End Sub

    Public Sub ShowDrawerMenu()
        ' Without rec_mod_cd the click does nothing, so the drawer cannot be changed from the
        ' status bar.
        If CurrentUser.HasRights("rec_mod_cd") Then
            cmCashDrawers.Show(MousePosition.X, MousePosition.Y)
        End If
    End Sub

    ''' <summary>
    ''' Lists active cash drawers by name. The drawer whose Workstation matches this machine's name,
    ''' compared in upper case, is bold. If no drawer matches, the user's assigned drawer is bolded
    ''' instead. The drawer equal to fStart.iCashDrawerID is checked. Example: on machine FRONT1,
    ''' drawers A (workstation FRONT2, id 3) and B (no workstation, id 5), with user drawer 5, give
    ''' no match, so B becomes bold.
    ''' </summary>
    Public Sub LoadCashDrawers()

        Dim DBCon As New OleDb.OleDbConnection
        Dim Cmd As New OleDb.OleDbCommand
        Dim Reader As OleDb.OleDbDataReader = Nothing
        Dim SQL As String
        Dim Item As ToolStripButton
        Dim UserItem As ToolStripButton = Nothing
        Dim ComputerName As String
        Dim CurDrawer As Integer
        Dim HasBold As Boolean

        cmCashDrawers.Items.Clear()
        ComputerName = GetMachineName()
        SQL = "SELECT CashDrawerID FROM Users WHERE UserID = " & CurrentUser.UserID

        DBCon.ConnectionString = DBConStr
        Try
        DBCon.Open()
        Cmd.Connection = DBCon
        Cmd.CommandText = SQL
        ' With no user row or a null drawer, ExecuteScalar & "" yields "" and Val returns 0.
        CurDrawer = Val(Cmd.ExecuteScalar & "")

        SQL = "SELECT * FROM CashDrawers WHERE Active = 1 ORDER BY Name"
        Cmd.CommandText = SQL
        Reader = Cmd.ExecuteReader()
        While Reader.Read
            Item = New ToolStripButton
            Item.Text = Reader.Item("Name") & ""
            Item.Tag = Reader.Item("CashDrawerID")
            If UCase(Reader.Item("Workstation") & "") = ComputerName.ToUpper Then
                Item.Font = New Font(Item.Font, FontStyle.Bold)
                HasBold = True
            ElseIf CInt(Reader.Item("CashDrawerID") & "") = CurDrawer Then
                UserItem = Item
            End If
            If CInt(Item.Tag) = fStart.iCashDrawerID Then
                Item.Checked = True
            End If
            cmCashDrawers.Items.Add(Item)
        End While
        ' Every workstation match is bolded in the loop; the fallback runs only when there was
        ' none.
        If Not HasBold AndAlso UserItem IsNot Nothing Then
            UserItem.Font = New Font(UserItem.Font, FontStyle.Bold)
        End If
        Finally
            If Reader IsNot Nothing Then Reader.Close()
            Cmd.Dispose()
            DBCon.Close()
            DBCon.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' The new drawer is stored first, so the rebuilt menu checks it and the status bar shows it.
    ''' Each open frmReceipt or frmPOA child is then switched to it; other child types are left
    ''' alone.
    ''' </summary>
    Private Sub cmCashDrawers_ItemClicked(sender As System.Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmCashDrawers.ItemClicked
        Dim nDrawerID As Integer

        nDrawerID = CInt(e.ClickedItem.Tag)

        fStart.iCashDrawerID = nDrawerID

        LoadCashDrawers()
        UpdateStatusBar()

        For Each child As Form In Me.MdiChildren
            If TypeOf child Is frmReceipt Then
                DirectCast(child, frmReceipt).ChangeCashDrawer(fStart.iCashDrawerID)
            ElseIf TypeOf child Is frmPOA Then
                DirectCast(child, frmPOA).ChangeCashDrawer(fStart.iCashDrawerID)
            End If
        Next
    End Sub

#End Region

#Region "Receipt and Label Tools"

    Private Sub tbbReceiptDesigner_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbReceiptDesigner.ItemClick
        Dim fDesign As New frmLayoutDesigner
        ' The same layout designer form serves other modes, so ReceiptMode must be set before
        ' Show.
        fDesign.DesignerMode = frmLayoutDesigner.DesignerModeEnum.ReceiptMode
        fDesign.Show(Me)
    End Sub

#End Region

End Class
