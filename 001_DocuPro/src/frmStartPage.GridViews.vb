' Fills two department filter combo boxes from the current user's department rows, and saves and
' restores DevExpress grid layouts for the document, receipt, titles, birth/death, workflow and
' e-recording grids. Each save writes a grid layout into a MemoryStream, reads it back as a string
' and stores it as a per-user option through SetOptionByUser. Each load writes such a string back
' into a stream for RestoreLayoutFromStream. The three document views (TRS, City, Party) share
' gvMain, so their layouts are cached in the sGridLayout fields and mCurrentDocGridView records
' which view gvMain is showing. The Restore methods load the built-in resource default and then
' save it, so the default replaces the user's stored layout.
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports TD.Eyefinder
Imports System.Data.OleDb
Imports Infragistics.Win.UltraWinGrid
Imports System.IO
Imports CSA.Titles.Options
Imports Tyler.BirthAndDeath.Options

Partial Public Class frmStartPage
    Inherits DocuproFormTemplate



#Region "Filters"

    ''' <summary>
    ''' Fills cboWorkflowFilterDept with "All Depts" (value 0) followed by each department linked to
    ''' the current user, then preselects the user's default department. The option
    ''' filter_docs_by_dept set to "no", or the filter lock, forces "All Depts" instead. The lock
    ''' also disables the combo. Errors are not caught here; they reach the caller after the Finally
    ''' block cleans up.
    ''' </summary>
    Public Sub LoadWorkflowDeptFilter()
        Dim WFconn As New OleDbConnection
        Dim WFcmd As New OleDbCommand
        Dim rst As OleDbDataReader = Nothing
        Dim Default_Item As String = ""
        cboWorkflowFilterDept.Items.Clear()

        cboWorkflowFilterDept.DisplayMember = "Name"
        cboWorkflowFilterDept.ValueMember = "Value"
        cboWorkflowFilterDept.Items.Add(New NameValuePair("All Depts", 0))


        Try
        WFconn.ConnectionString = DBConStr
        WFconn.Open()
        WFcmd.Connection = WFconn
        ' OleDb binds "?" placeholders by position, so the parameter name below is ignored and
        ' only the order of AddWithValue calls matters.
        WFcmd.CommandText = "SELECT Departments.*, UserDept.[Default] FROM Departments INNER JOIN UserDept ON Departments.DeptID = UserDept.DeptID WHERE UserDept.UserID = ?"
        WFcmd.Parameters.AddWithValue("@UserID", CurrentUser.UserID)
        rst = WFcmd.ExecuteReader
        Do While rst.Read
            ' Concatenating with "" turns a DBNull name into an empty string instead of failing.
            cboWorkflowFilterDept.Items.Add(New NameValuePair(rst!DeptName & "", rst!DeptID))
            ' When several rows are flagged as default, the last one read wins.
            If rst!Default = SQL_TRUE Then
                Default_Item = rst!DeptName & ""
            End If
        Loop
        ' The per-user option is checked before the lock, and both set the same text, so either
        ' one alone yields "All Depts".
        If GetOptionByUser("filter_docs_by_dept", CurrentUser.UserID) = "no" Then
            Default_Item = "All Depts"
        End If
        'Check if user dept filter locked
        If DoFilterLock(CurrentUser.UserID) = True Then
            Default_Item = "All Depts"
            cboWorkflowFilterDept.Enabled = False
        End If

        ' Selection is done by text, so it relies on the combo matching this string against the
        ' Name display member of an added item.
        cboWorkflowFilterDept.Text = Default_Item

        Finally
        ' Runs even when Open or ExecuteReader throws. The Nothing check covers the case where the
        ' reader was never created, and the reader is closed before its connection.
        If rst IsNot Nothing Then rst.Close()
        WFcmd.Dispose()
        WFconn.Close()
        WFconn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same logic as LoadWorkflowDeptFilter, applied to cboDocFilterDept, so changes to one usually
    ''' belong in the other as well.
    ''' </summary>
    Public Sub LoadFilterDepartments()
        Dim WFconn As New OleDbConnection
        Dim WFcmd As New OleDbCommand
        Dim rst As OleDbDataReader = Nothing
        Dim Default_Item As String = ""
        cboDocFilterDept.Items.Clear()
        cboDocFilterDept.DisplayMember = "Name"
        cboDocFilterDept.ValueMember = "Value"
        cboDocFilterDept.Items.Add(New NameValuePair("All Depts", 0))


        Try
        WFconn.ConnectionString = DBConStr
        WFconn.Open()
        WFcmd.Connection = WFconn
        WFcmd.CommandText = "SELECT Departments.*, UserDept.[Default] FROM Departments INNER JOIN UserDept ON Departments.DeptID = UserDept.DeptID WHERE UserDept.UserID = ?"
        WFcmd.Parameters.AddWithValue("@UserID", CurrentUser.UserID)
        rst = WFcmd.ExecuteReader
        Do While rst.Read
            cboDocFilterDept.Items.Add(New NameValuePair(rst!DeptName & "", rst!DeptID))
            If rst!Default = SQL_TRUE Then
                Default_Item = rst!DeptName & ""
            End If
        Loop
        If GetOptionByUser("filter_docs_by_dept", CurrentUser.UserID) = "no" Then
            Default_Item = "All Depts"
        End If
        'Check if user dept filter locked
        If DoFilterLock(CurrentUser.UserID) = True Then
            Default_Item = "All Depts"
            cboDocFilterDept.Enabled = False
        End If
        cboDocFilterDept.Text = Default_Item

        Finally
        If rst IsNot Nothing Then rst.Close()
        WFcmd.Dispose()
        WFconn.Close()
        WFconn.Dispose()
        End Try
    End Sub
#End Region

#Region "Grid Views"

    ''' <summary>
    ''' Switches gvMain to the given document view. The layout comes from the in-memory cache, then
    ''' from the user's stored option, then from the resource default. The layout of the view being
    ''' left is cached first.
    ''' </summary>
    Private Sub LoadDocGridView(ByVal View As DocGridViewEnum)

        Dim s As New IO.MemoryStream
        Dim gv As DevExpress.Utils.OptionsLayoutGrid
        Dim strLayout As String = ""
        Dim strDefaultLayout As String = ""
        Dim sVariableName As String = ""

        'Cache the current view if we are not selecting the current view
        If View <> mCurrentDocGridView And gvMain.RowCount > 0 Then
            ' Caching happens only when the view actually changes and the grid has rows, so edits
            ' made to an empty grid are not kept when switching away.
            CacheDocGridView(mCurrentDocGridView)
        End If

        ' Only data settings and column layout are restored, leaving the grid's appearance and
        ' visual options as designed.
        gv = New DevExpress.Utils.OptionsLayoutGrid

        gv.StoreDataSettings = True
        gv.StoreAppearance = False
        gv.StoreVisualOptions = False
        gv.Columns.StoreAllOptions = False
        gv.Columns.StoreAppearance = False
        gv.Columns.StoreLayout = True

        ' Picks the cache field, the option key and the resource default for the view, and sets
        ' the dropdown text to match. A value outside the three cases leaves all three empty, so
        ' no layout is restored.
        Select Case View
            Case DocGridViewEnum.TRS
                strLayout = sGridLayoutTRS
                sVariableName = "doc_grid_view_trs"
                strDefaultLayout = My.Resources.Resources.DefaultDocGridViewRural
                cboGridView.Text = "By Rural Legal"

            Case DocGridViewEnum.City
                strLayout = sGridLayoutCity
                sVariableName = "doc_grid_view_city"
                strDefaultLayout = My.Resources.Resources.DefaultDocGridViewCity
                cboGridView.Text = "By City Legal"

            Case DocGridViewEnum.Party
                strLayout = sGridLayoutParty
                sVariableName = "doc_grid_view_party"
                strDefaultLayout = My.Resources.Resources.DefaultDocGridViewParty
                cboGridView.Text = "By Party"

        End Select
        'If the current list of layouts is empty then lets look in the DB for the user layout
        If strLayout = "" Then strLayout = GetOptionByUser(sVariableName, CurrentUser.UserID)
        'If the Layout is still empty from the DB then read from the resource file
        If strLayout = "" Then strLayout = strDefaultLayout
        'If the layout is still empty then don't attempt to restore a layout, just default to having hte default grid as it
        'was developed. This can happen when the user hits Restore in the options menu.
        If Not strLayout = "" Then
            ' The writer must be flushed before rewinding so the bytes are in s, and Position = 0
            ' makes the restore read from the start.
            Dim stw As New IO.StreamWriter(s)

            stw.Write(strLayout)
            stw.Flush()
            s.Position = 0
            gvMain.RestoreLayoutFromStream(s, gv)
            ' Any column filter carried in the layout is dropped, so a view always opens
            ' unfiltered.
            gvMain.ClearColumnsFilter()
        End If

        ' Set after the restore so the next switch caches gvMain into this view's field.
        mCurrentDocGridView = View
        ' Runs after the restore so it acts on the restored columns.
        LoadCustomColumnHeaders()

        s.Close()
        s.Dispose()
    End Sub

    ''' <summary>
    ''' Serializes gvMain into the cache field for View. It always reads gvMain, so callers must
    ''' pass the view gvMain is currently showing, or that view's layout lands in the wrong field.
    ''' </summary>
    Private Sub CacheDocGridView(ByVal View As DocGridViewEnum)
        ' Cache the current GridView as a string so that we can restore
        ' the layout when the user selects the grid view dropdown
        Dim gv As DevExpress.Utils.OptionsLayoutGrid
        Dim s As New IO.MemoryStream
        Dim sLayout As String = ""

        gv = New DevExpress.Utils.OptionsLayoutGrid
        gv.Columns.StoreAllOptions = True
        gv.StoreDataSettings = True

        gv.StoreAppearance = False
        gv.StoreVisualOptions = False

        ' The reader is created before anything is written. This works because it reads only after
        ' the stream is rewound.
        Dim str As New IO.StreamReader(s)

        gvMain.SaveLayoutToStream(s, gv)
        s.Position = 0
        sLayout = str.ReadToEnd()
        ' A view outside the three cases discards the serialized string.
        Select Case View
            Case DocGridViewEnum.TRS
                sGridLayoutTRS = sLayout
            Case DocGridViewEnum.City
                sGridLayoutCity = sLayout
            Case DocGridViewEnum.Party
                sGridLayoutParty = sLayout
        End Select

        str.Close()
        s.Close()
        s.Dispose()
    End Sub

    ''' <summary>
    ''' Serializes ReceiptsGridView with all column options and stores it under receipt_grid_view.
    ''' These are the same options LoadReceiptGridView restores with, so a save followed by a load
    ''' round-trips.
    ''' </summary>
    Public Sub SaveReceiptGridView()
        Dim gv As DevExpress.Utils.OptionsLayoutGrid
        Dim MyStream As New MemoryStream()
        Dim str As String = ""

        gv = New DevExpress.Utils.OptionsLayoutGrid
        gv.Columns.StoreAllOptions = True
        gv.StoreDataSettings = True
        gv.StoreAppearance = False
        gv.StoreVisualOptions = False

        Dim x As New StreamReader(MyStream)

        ' The reader only sees the data after Position is reset to 0, because the save leaves the
        ' stream positioned at its end.
        ReceiptsGridView.SaveLayoutToStream(MyStream, gv)
        MyStream.Position = 0
        str = x.ReadToEnd()
        x.Close()
        MyStream.Close()
        MyStream.Dispose()

        SetOptionByUser("receipt_grid_view", CurrentUser.UserID, str)
    End Sub

    ''' <summary>
    ''' Same save pattern for gvTitles, keyed by the Titles options key.
    ''' </summary>
    Private Sub SaveTitleGridView()
        Dim MyStream As New MemoryStream()
        Dim x As New StreamReader(MyStream)
        Dim gv As New DevExpress.Utils.OptionsLayoutGrid
        Dim sLayout As String = ""

        With gv
            .Columns.StoreAllOptions = True
            .StoreDataSettings = True
            .StoreAppearance = False
            .StoreVisualOptions = False
        End With

        gvTitles.SaveLayoutToStream(MyStream, gv)
        MyStream.Position = 0
        sLayout = x.ReadToEnd
        x.Close()
        MyStream.Close()
        MyStream.Dispose()

        SetOptionByUser(CSA.Titles.Options.Keys.TitlesGridView, CurrentUser.UserID, sLayout)
    End Sub
    ''' <summary>
    ''' Same save pattern for BirthDeathGridView, keyed by the birth and death options key.
    ''' </summary>
    Private Sub SaveBirthDeathGridView()
        Dim MyStream As New MemoryStream()
        Dim x As New StreamReader(MyStream)
        Dim gv As New DevExpress.Utils.OptionsLayoutGrid
        Dim sLayout As String = ""

        With gv
            .Columns.StoreAllOptions = True
            .StoreDataSettings = True
            .StoreAppearance = False
            .StoreVisualOptions = False
        End With

        BirthDeathGridView.SaveLayoutToStream(MyStream, gv)
        MyStream.Position = 0
        sLayout = x.ReadToEnd
        x.Close()
        MyStream.Close()
        MyStream.Dispose()

        SetOptionByUser(Tyler.BirthAndDeath.Options.Keys.BirthDeathGridView, CurrentUser.UserID, sLayout)
    End Sub

    ''' <summary>
    ''' Same save pattern for gvWorkflow, stored under workflow_grid_view.
    ''' </summary>
    Public Sub SaveWorkflowGridView()
        Dim gv As DevExpress.Utils.OptionsLayoutGrid
        Dim MyStream As New MemoryStream()
        Dim str As String = ""

        gv = New DevExpress.Utils.OptionsLayoutGrid
        gv.Columns.StoreAllOptions = True
        gv.StoreDataSettings = True
        gv.StoreAppearance = False
        gv.StoreVisualOptions = False

        Dim x As New StreamReader(MyStream)

        gvWorkflow.SaveLayoutToStream(MyStream, gv)
        MyStream.Position = 0
        str = x.ReadToEnd()
        x.Close()
        MyStream.Close()
        MyStream.Dispose()

        SetOptionByUser("workflow_grid_view", CurrentUser.UserID, str)
    End Sub
    Public Sub ResetWorkflowGridView()

    End Sub
    ''' <summary>
    ''' Persists a document view layout. The cache is refreshed from gvMain only when View is the
    ''' current view, and the option written is chosen by mCurrentDocGridView, not by View.
    ''' </summary>
    Private Sub SaveDocGridView(ByVal View As DocGridViewEnum)
        Dim gv As DevExpress.Utils.OptionsLayoutGrid
        Dim sLayoutText As String = ""
        Dim sVariable As String = ""

        gv = New DevExpress.Utils.OptionsLayoutGrid
        gv.Columns.StoreAllOptions = True
        gv.StoreDataSettings = True
        gv.StoreAppearance = False
        gv.StoreVisualOptions = False

        If View = mCurrentDocGridView Then
            CacheDocGridView(mCurrentDocGridView)
        End If

        Select Case mCurrentDocGridView
            Case DocGridViewEnum.TRS
                sLayoutText = sGridLayoutTRS
                sVariable = "doc_grid_view_trs"
            Case DocGridViewEnum.City
                sLayoutText = sGridLayoutCity
                sVariable = "doc_grid_view_city"
            Case DocGridViewEnum.Party
                sLayoutText = sGridLayoutParty
                sVariable = "doc_grid_view_party"
        End Select

        ' The stored value is the cached string, so it reflects the last cache of that view.
        SetOptionByUser(sVariable, CurrentUser.UserID, sLayoutText)
    End Sub
    ''' <summary>
    ''' Resets one document view to its resource default. The cache field is overwritten first, so
    ''' LoadDocGridView finds a non-empty cached layout and never consults the stored option.
    ''' LoadDocGridView then sets mCurrentDocGridView to View, so SaveDocGridView re-caches gvMain
    ''' and stores it under View's key. Example: restoring City while TRS is shown with rows first
    ''' caches TRS, then loads and saves the City default.
    ''' </summary>
    Private Sub RestoreDocGridView(ByVal View As DocGridViewEnum)
        Select Case View
            Case DocGridViewEnum.TRS
                sGridLayoutTRS = My.Resources.Resources.DefaultDocGridViewRural
            Case DocGridViewEnum.City
                sGridLayoutCity = My.Resources.Resources.DefaultDocGridViewCity
            Case DocGridViewEnum.Party
                sGridLayoutParty = My.Resources.Resources.DefaultDocGridViewParty
        End Select

        LoadDocGridView(View)
        SaveDocGridView(View)

    End Sub
    ''' <summary>
    ''' Passing the default as ViewData bypasses the stored option, and the save then overwrites
    ''' that option with the default.
    ''' </summary>
    Private Sub RestoreReceiptGridView()
        Dim layoutStr As String
        layoutStr = My.Resources.Resources.DefaultReceiptGridView
        LoadReceiptGridView(layoutStr)
        SaveReceiptGridView()
    End Sub
    ''' <summary>
    ''' Same reset-then-save sequence for the titles grid.
    ''' </summary>
    Private Sub RestoreTitlesGridView()
        Dim layoutStr As String
        layoutStr = My.Resources.Resources.DefaultTitlesGridView
        LoadTitlesGridView(layoutStr)
        SaveTitleGridView()
    End Sub
    ''' <summary>
    ''' Same reset-then-save sequence for the birth and death grid.
    ''' </summary>
    Private Sub RestoreBirthDeathGridView()
        Dim layoutStr As String
        layoutStr = My.Resources.Resources.DefaultBirthAndDeathGridView
        LoadBirthDeathGridView(layoutStr)
        SaveBirthDeathGridView()
    End Sub


    ''' <summary>
    ''' Same reset-then-save sequence for the workflow grid.
    ''' </summary>
    Private Sub RestoreWorkflowGridView()
        Dim layoutStr As String
        layoutStr = My.Resources.Resources.DefaultWorkflowGridView
        LoadWorkflowGridView(layoutStr)
        SaveWorkflowGridView()
    End Sub

    Public Sub LoadDocGridLayout()

    End Sub
    ''' <summary>
    ''' Restores ReceiptsGridView using ViewData if given, else the receipt_grid_view option, else
    ''' the resource default. Afterwards it fixes captions, hides the id column and migrates old
    ''' field names.
    ''' </summary>
    Public Sub LoadReceiptGridView(Optional ViewData As String = "")
        Dim s As New MemoryStream
        Dim vGrid As New DevExpress.Utils.OptionsLayoutGrid
        Dim str As String
        Dim x As StreamWriter = Nothing

        vGrid.Columns.StoreAllOptions = True
        vGrid.StoreDataSettings = True
        vGrid.StoreAppearance = False
        vGrid.StoreVisualOptions = False

        If ViewData <> "" Then
            str = ViewData
        Else
            str = GetOptionByUser("receipt_grid_view", CurrentUser.UserID)
            If str = "" Then
                str = My.Resources.Resources.DefaultReceiptGridView
            End If
        End If

        If str <> "" Then
            x = New StreamWriter(s)
            x.WriteLine(str)
            x.Flush()
            ' Processes pending window messages before the layout is applied.
            Application.DoEvents()
            s.Position = 0
            ReceiptsGridView.RestoreLayoutFromStream(s, vGrid)
            ReceiptsGridView.ClearColumnsFilter()
            ReceiptsGridView.Columns.Item("Date").Caption = "Date"
            ReceiptsGridView.Columns.Item("Time").Caption = "Time"
            ' The id column is hidden under whichever field name the layout uses, the new
            ' ReceiptId or the old "Receipt ID".
            If Not ReceiptsGridView.Columns.Item("ReceiptId") Is Nothing Then
                ReceiptsGridView.Columns.Item("ReceiptId").Visible = False
            ElseIf Not ReceiptsGridView.Columns.Item("Receipt ID") Is Nothing Then
                ReceiptsGridView.Columns.Item("Receipt ID").Visible = False
            End If


            ' True when any of the old field names is still present. Because the lookups are
            ' joined with And, all eight are evaluated. Once migrated, none remain, so
            ' UpdateReceiptsGridView runs only once per stored layout.
            If Not (ReceiptsGridView.Columns.Item("Receipt ID") Is Nothing And
                ReceiptsGridView.Columns.Item("Receipt Number") Is Nothing And
                ReceiptsGridView.Columns.Item("Date/Time") Is Nothing And
                ReceiptsGridView.Columns.Item("Customer") Is Nothing And
                ReceiptsGridView.Columns.Item("User") Is Nothing And
                ReceiptsGridView.Columns.Item("Drawer") Is Nothing And
                ReceiptsGridView.Columns.Item("Submitted by") Is Nothing And
                ReceiptsGridView.Columns.Item("Return to") Is Nothing) Then

                UpdateReceiptsGridView()
            End If
        End If
        x.Close()
        s.Close()
        s.Dispose()
    End Sub

    ''' <summary>
    ''' Restores gvTitles with the same source priority as the receipt grid: argument, then stored
    ''' option, then resource default.
    ''' </summary>
    Private Sub LoadTitlesGridView(Optional ByVal viewData As String = "")
        Dim sLayout As String = ""
        Dim MyStream As New MemoryStream()
        Dim x As New StreamWriter(MyStream)
        Dim gv As New DevExpress.Utils.OptionsLayoutGrid

        With gv
            .Columns.StoreAllOptions = True
            .StoreDataSettings = True
            .StoreAppearance = False
            .StoreVisualOptions = False
        End With

        If viewData <> "" Then
            sLayout = viewData
        Else
            sLayout = GetOptionByUser(CSA.Titles.Options.Keys.TitlesGridView, CurrentUser.UserID)
            If sLayout = "" Then
                sLayout = My.Resources.Resources.DefaultTitlesGridView
            End If
        End If

        If sLayout <> "" Then
            x.WriteLine(sLayout)
            x.Flush()

            MyStream.Position = 0
            gvTitles.RestoreLayoutFromStream(MyStream, gv)
            gvTitles.ClearColumnsFilter()

            ' Sorting is re-enabled on these five columns after the restore, because the restored
            ' layout includes all column options and could otherwise leave them unsortable.
            gcTitleYear.OptionsColumn.AllowSort = DefaultBoolean.True
            gcTitleIssued.OptionsColumn.AllowSort = DefaultBoolean.True
            gcTitleFactoryPrice.OptionsColumn.AllowSort = DefaultBoolean.True
            gcTitleWeight.OptionsColumn.AllowSort = DefaultBoolean.True
            gcTitleVINInspect.OptionsColumn.AllowSort = DefaultBoolean.True
        End If
        x.Close()
        MyStream.Close()
        MyStream.Dispose()
    End Sub

    ''' <summary>
    ''' Restores BirthDeathGridView with the same source priority and stream steps as the titles
    ''' grid.
    ''' </summary>
    Private Sub LoadBirthDeathGridView(Optional viewData As String = "")
        Dim sLayout As String = ""
        Dim MyStream As New MemoryStream()
        Dim x As New StreamWriter(MyStream)
        Dim gv As New DevExpress.Utils.OptionsLayoutGrid

        With gv
            .Columns.StoreAllOptions = True
            .StoreDataSettings = True
            .StoreAppearance = False
            .StoreVisualOptions = False
        End With

        If viewData <> "" Then
            sLayout = viewData
        Else
            sLayout = GetOptionByUser(Tyler.BirthAndDeath.Options.Keys.BirthDeathGridView, CurrentUser.UserID)
            If sLayout = "" Then
                sLayout = My.Resources.Resources.DefaultBirthAndDeathGridView
            End If
        End If

        If sLayout <> "" Then
            x.WriteLine(sLayout)
            x.Flush()

            MyStream.Position = 0
            BirthDeathGridView.RestoreLayoutFromStream(MyStream, gv)
            BirthDeathGridView.ClearColumnsFilter()
        End If
        x.Close()
        MyStream.Close()
        MyStream.Dispose()
    End Sub
    Private Sub UpdateReceiptsGridView()
        'Just a temp func to update the receipts grid view to
        'make it compatible with 8.2 changes
        UpdateReceiptColumn("Receipt ID", "ReceiptId")
        ' Each call renames a column's field name and keeps the old name as its caption. Example:
        ' the column with field name "Drawer" becomes field name CashDrawerName, captioned
        ' "Drawer". Missing columns are skipped.
        UpdateReceiptColumn("Receipt Number", "ReceiptNumber")
        UpdateReceiptColumn("Date/Time", "ReceiptDateTime")
        UpdateReceiptColumn("Customer", "CustomerName")
        UpdateReceiptColumn("User", "UserName")
        UpdateReceiptColumn("Drawer", "CashDrawerName")
        UpdateReceiptColumn("Submitted by", "SubmitterName")
        UpdateReceiptColumn("Return to", "ReturnName")
        ' Saving persists the new field names, so the check in LoadReceiptGridView finds no old
        ' names next time.
        Call SaveReceiptGridView()
    End Sub

    ''' <summary>
    ''' Looks the column up by its old field name. When no such column exists the method returns
    ''' without changes, so repeated calls are harmless.
    ''' </summary>
    Private Sub UpdateReceiptColumn(oldFieldName As String, newFieldName As String)
        Dim col = Me.ReceiptsGridView.Columns(oldFieldName)
        If col Is Nothing Then Exit Sub
        col.FieldName = newFieldName
        col.Caption = oldFieldName
    End Sub

    ''' <summary>
    ''' Hides the info bar, restores gvWorkflow with the same argument, option, default priority,
    ''' then reapplies custom headers.
    ''' </summary>
    Public Sub LoadWorkflowGridView(Optional ViewData As String = "")
        WorkflowInfoBar.Visible = False
        Dim s As New MemoryStream
        Dim vGrid As New DevExpress.Utils.OptionsLayoutGrid
        Dim str As String

        vGrid.Columns.StoreAllOptions = True
        vGrid.StoreDataSettings = True
        vGrid.StoreAppearance = False
        vGrid.StoreVisualOptions = False

        If ViewData <> "" Then
            str = ViewData
        Else
            str = GetOptionByUser("workflow_grid_view", CurrentUser.UserID)
            If str = "" Then
                str = My.Resources.Resources.DefaultWorkflowGridView
            End If
        End If

        If str <> "" Then
            Dim x As New StreamWriter(s)
            x.WriteLine(str)
            x.Flush()
            s.Position = 0
            gvWorkflow.RestoreLayoutFromStream(s, vGrid)
            gvWorkflow.ClearColumnsFilter()
        End If

        ' Runs even when no layout string was found, so headers are applied to whatever columns
        ' the grid has.
        LoadCustomColumnHeaders()
    End Sub
#End Region

#Region "ERecording Grid Views"
    ''' <summary>
    ''' Same save pattern for gveRecording, stored under erec_grid_view.
    ''' </summary>
    Private Sub SaveERecordingGridView()
        Dim gv As DevExpress.Utils.OptionsLayoutGrid
        Dim MyStream As New MemoryStream()
        Dim str As String = ""

        gv = New DevExpress.Utils.OptionsLayoutGrid
        gv.Columns.StoreAllOptions = True
        gv.StoreDataSettings = True
        gv.StoreAppearance = False
        gv.StoreVisualOptions = False

        Dim x As New StreamReader(MyStream)

        gveRecording.SaveLayoutToStream(MyStream, gv)
        MyStream.Position = 0
        str = x.ReadToEnd()
        x.Close()
        MyStream.Close()
        MyStream.Dispose()
        SetOptionByUser("erec_grid_view", CurrentUser.UserID, str)
    End Sub
    ''' <summary>
    ''' Unlike the other loads there is no resource fallback here. With no argument and no stored
    ''' option, the grid keeps its current layout.
    ''' </summary>
    Private Sub LoadERecordingGridView(Optional ViewData As String = "")
        Dim s As New MemoryStream
        Dim vGrid As New DevExpress.Utils.OptionsLayoutGrid
        Dim str As String

        vGrid.Columns.StoreAllOptions = True
        vGrid.StoreDataSettings = True
        vGrid.StoreAppearance = False
        vGrid.StoreVisualOptions = False

        If ViewData <> "" Then
            str = ViewData
        Else
            str = GetOptionByUser("erec_grid_view", CurrentUser.UserID)
        End If

        If str <> "" Then
            Dim x As New StreamWriter(s)
            x.WriteLine(str)
            x.Flush()
            s.Position = 0
            gveRecording.RestoreLayoutFromStream(s, vGrid)
            gveRecording.ClearColumnsFilter()
        End If
    End Sub
    ''' <summary>
    ''' Loads the resource default, then saves it, so it replaces the stored erec_grid_view option.
    ''' </summary>
    Private Sub RestoreERecordingGridView()
        Dim defaultData As String = String.Empty

        defaultData = My.Resources.Resources.DefaultERecordingGridView

        LoadERecordingGridView(defaultData)

        SaveERecordingGridView()
    End Sub


#End Region

    ''' <summary>
    ''' Opens the document search as another child of this form's MDI parent.
    ''' </summary>
    Private Sub linkFindDocs_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkFindDocs.LinkClicked
        Dim x As New frmDocSearch
        x.MdiParent = Me.MdiParent
        x.Show()
    End Sub

    ''' <summary>
    ''' Expands the DocParties detail of every row. The loop runs i from 1 to RowCount, and i - 1
    ''' gives visible indexes 0 to RowCount - 1 for GetRowHandle. BeginUpdate and EndUpdate batch
    ''' the repaint.
    ''' </summary>
    Private Sub linkExpandAllParties_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkExpandAllParties.LinkClicked
        Dim i As Integer

        Me.Cursor = Cursors.WaitCursor
        gvMain.BeginUpdate()
        If gvMain.RowCount > 0 Then
            For i = 1 To gvMain.RowCount
                gvMain.SetMasterRowExpanded(gvMain.GetRowHandle(i - 1), "DocParties", True)
            Next
        End If
        gvMain.EndUpdate()
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Same as expanding parties, but opens the DocLegals detail of each row.
    ''' </summary>
    Private Sub linkExpandAllLegals_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkExpandAllLegals.LinkClicked
        Dim i As Integer

        Me.Cursor = Cursors.WaitCursor
        gvMain.BeginUpdate()
        If gvMain.RowCount > 0 Then
            For i = 1 To gvMain.RowCount
                gvMain.SetMasterRowExpanded(gvMain.GetRowHandle(i - 1), "DocLegals", True)
            Next
        End If
        gvMain.EndUpdate()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Collapses every expanded detail in one batched update.
    ''' </summary>
    Private Sub linkCollapseAll_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkCollapseAll.LinkClicked
        gvMain.BeginUpdate()

        gvMain.CollapseAllDetails()
        gvMain.EndUpdate()

    End Sub

    ''' <summary>
    ''' Documents are reloaded only while the documents pane is selected, so toggling the box
    ''' elsewhere does not query.
    ''' </summary>
    Private Sub chkMyDocs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMyDocs.CheckedChanged
        If navBar.SelectedPane.Tag = "documents" Then
            LoadDocs()
        End If
    End Sub

End Class
