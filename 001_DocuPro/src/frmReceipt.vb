' Builds and edits one receipt in memory: InitTables creates the charge, fee, input and payment
' tables, adds one charge column per fee input, and binds the charge table to the entries grid. On
' load the form either prepares a new receipt (department, tables, instrument list, date and time
' defaults, print options) or, in view mode, sets only the print options; both paths then fill the
' cash drawer and user lists and sum the charge totals. Entries are added through frmReceiptDetail
' or frmMultiInstrument, and each takes a temporary EntryID from iNextEntryID, which counts down
' after use. Every added entry is also recorded in colAddedItems under that ID, so InitTables must
' run before any entry method touches dtCharges.
Imports System.Data
Imports System.Data.OleDb
Imports DevExpress
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Grid

Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports System.ServiceModel

Imports DocuPro.Automation.Receipts
Imports System.Linq.Expressions
Imports DocuPro.Utilities.ExtensionMethods
Partial Public Class frmReceipt
    Inherits DocuproFormTemplate

    ''' <summary>
    ''' Replaced by a new Receipt every time InitTables runs.
    ''' </summary>
    Private _receipt As Receipt
    Public dtCharges As DataTable
    Public dtInputs As DataTable
    Public dtFees As DataTable
    Public dtPayments As DataTable
    Public iCashDrawerID As Integer
    Public iReceiptID As Integer
    ''' <summary>
    ''' Set to -1 on load and lowered by one after each added entry, so successive entries get -1,
    ''' -2, -3 and no two share an ID within the form.
    ''' </summary>
    Dim iNextEntryID As Integer
    ''' <summary>
    ''' Reset to 1 on load.
    ''' </summary>
    Dim iNextPaymentID As Integer
    Dim iDeptID As Integer
    ''' <summary>
    ''' Selects the view branch in Load, blocks ChangeCashDrawer, and is passed to the detail dialog
    ''' as LockedMode when editing.
    ''' </summary>
    Dim bViewMode As Boolean
    Dim bDirty As Boolean
    Dim iUserID As Integer
    ''' <summary>
    ''' Holds EntryDetails objects keyed by their EntryID; a VB Collection key is a string, so -1 is
    ''' stored as "-1", and adding a key already present raises an error.
    ''' </summary>
    Dim colAddedItems As New Collection
    Dim colDocuments As New Collection
    Dim bNew As Boolean
    ''' <summary>
    ''' Sum of every charge row's Total, computed at the end of Load.
    ''' </summary>
    Dim dReceiptAmount As Decimal

    Friend WithEvents hpMain As System.Windows.Forms.HelpProvider
    Friend WithEvents txtReceiptTime As System.Windows.Forms.TextBox
    Friend WithEvents cboCashDrawers As System.Windows.Forms.ComboBox
    Friend WithEvents txtClone As System.Windows.Forms.TextBox
    Friend WithEvents cboUser As System.Windows.Forms.ComboBox
    Friend WithEvents lblUser As System.Windows.Forms.Label
    Friend WithEvents chkPrintReceipt As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrintLabels As System.Windows.Forms.CheckBox
    Friend WithEvents gridEntries As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvEntries As DevExpress.XtraGrid.Views.Grid.GridView

#Region "Entries, Fees, Inputs, Payments"
#Region "Entries"
    ''' <summary>
    ''' Columns added without a type hold strings; only Sort (Int16) and Amount (Single) are typed,
    ''' so comparing Sort values orders 2 before 10 rather than as text.
    ''' </summary>
    Public Sub InitTables()
        'DEPT 200
        dtCharges = New DataTable
        With dtCharges
            .Columns.Add("EntryID")
            .Columns.Add("EntryType")
            .Columns.Add("Description")
            .Columns.Add("InstrumentID")
            .Columns.Add("ReceiptItemID")
            .Columns.Add("Total")
            .Columns.Add("Sort", Type.GetType("System.Int16"))
            .Columns.Add("DocID")
            .Columns.Add("DocNumber")
            .Columns.Add("DepartmentID")
        End With

        dtFees = New DataTable
        With dtFees
            .Columns.Add("EntryID")
            .Columns.Add("Name")
            .Columns.Add("Formula")
            .Columns.Add("Total")
            .Columns.Add("FeeItemID")
            .Columns.Add("AccountID")
        End With

        dtInputs = New DataTable
        With dtInputs
            .Columns.Add("EntryID")
            .Columns.Add("FeeInputID")
            .Columns.Add("Name")
            .Columns.Add("Value")
            .Columns.Add("Type")
            .Columns.Add("Code")
            .Columns.Add("InternalType")
            .Columns.Add("MaxLength")
        End With

        dtPayments = New DataTable
        With dtPayments
            .Columns.Add("PaymentID")
            .Columns.Add("PaymentTypeID")
            .Columns.Add("PaymentType")
            .Columns.Add("Amount", GetType(Single))
            .Columns.Add("Reference")
        End With

        'what i want to do is find out if the datatype for that column ("Type") is bool, if  so then do this...
        LoadFeeInputsAsColumns()

        ' Binding happens after LoadFeeInputsAsColumns, so the grid creates a column for each fee
        ' input as well.
        gridEntries.DataSource = dtCharges

        With gvEntries
            .Columns("EntryID").Visible = False
            .Columns("EntryID").OptionsColumn.ShowInCustomizationForm = False
            .Columns("EntryType").Visible = False
            .Columns("EntryType").OptionsColumn.ShowInCustomizationForm = False
            .Columns("InstrumentID").Visible = False
            .Columns("InstrumentID").OptionsColumn.ShowInCustomizationForm = False
            .Columns("ReceiptItemID").Visible = False
            .Columns("ReceiptItemID").OptionsColumn.ShowInCustomizationForm = False
            .Columns("DocID").Visible = False
            .Columns("DocID").OptionsColumn.ShowInCustomizationForm = False
            .Columns("DocNumber").Visible = False
            .Columns("Sort").Visible = False
            .Columns("Sort").OptionsColumn.ShowInCustomizationForm = False
            .Columns("DepartmentID").Visible = False
            .Columns("DepartmentID").OptionsColumn.ShowInCustomizationForm = False
        End With

        ' Hides every column except Description and Total, including DocNumber and the fee input
        ' columns; those were not removed from the customization form, so a user can show them
        ' again.
        For Each col As DevExpress.XtraGrid.Columns.GridColumn In gvEntries.Columns
            If col.FieldName <> "Description" And col.FieldName <> "Total" Then
                col.Visible = False
            End If
        Next

        _receipt = New Receipt()
        LoadGridView()
    End Sub
#End Region

#Region "Charge Inputs as Columns"
    ''' <summary>
    ''' Adds a charge column named after each FeeInputs row, in SortOrder; a row named Pages becomes
    ''' "(Pages)", and a repeated name makes Columns.Add throw because the column already exists.
    ''' </summary>
    Public Sub LoadFeeInputsAsColumns()
        Dim cnII As New OleDbConnection
        Dim cmdII As New OleDbCommand
        Dim drII As OleDbDataReader
        Dim sSQL As String
        Dim tempstr As String

        'find out if the datatype for that column ("Type") is bool, if  so then do this...
        cnII.ConnectionString = DBConStr
        cnII.Open()
        cmdII.Connection = cnII


        sSQL = "SELECT * FROM FeeInputs ORDER BY SortOrder"
        cmdII.CommandText = sSQL
        drII = cmdII.ExecuteReader
        Do While drII.Read

            tempstr = "(" & drII("Name") & ")"


            dtCharges.Columns.Add(tempstr)
            ' Appending "" turns a null Type into an empty string, so only an exact "b" gives a
            ' Boolean column defaulting to False.
            If drII("Type") & "" = "b" Then 'Specifies if boolean col
                dtCharges.Columns(tempstr).DataType = GetType(Boolean)
                dtCharges.Columns(tempstr).DefaultValue = False
            End If
        Loop

        drII.Close()
        cmdII.Dispose()

        cnII.Close()
        cnII.Dispose()


    End Sub

    ''' <summary>
    ''' Copies each fee input value into the "(Name)" column of the charge row with the same
    ''' EntryID, scanning every input for every charge row; an input with EntryID -1, Name Pages and
    ''' Value 3 sets "(Pages)" to "3" on entry -1.
    ''' </summary>
    Sub LoadInputValuesIntoGrid()
        Dim sCol As String
        For Each MyRow As DataRow In dtCharges.Rows
            For Each MyInputRow As DataRow In dtInputs.Rows
                If MyInputRow("EntryID") = MyRow("EntryID") Then
                    sCol = "(" & MyInputRow("Name") & ")"
                    ' Tests the current cell value, not the column: a Boolean column holds False
                    ' by default, so it takes this branch and an empty input value becomes False.
                    If MyRow(sCol).GetType Is GetType(Boolean) Then
                        MyRow(sCol) = If(String.IsNullOrEmpty(MyInputRow("Value")), False, MyInputRow("Value"))
                    Else
                        MyRow(sCol) = MyInputRow("Value") & ""
                    End If
                End If
            Next
        Next
    End Sub

#End Region

#Region "Events"
    Private Sub frmReceipt_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ClearData()
    End Sub

    ''' <summary>
    ''' Load requires InitTables to have run first in view mode, because the totals loop below reads
    ''' dtCharges in both branches and only the new-receipt branch creates it here.
    ''' </summary>
    Private Sub frmReceipt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim tttooltip As ToolTip
        iNextEntryID = -1
        iNextPaymentID = 1
        If bViewMode Then
            ' Any option value other than exactly "no" leaves the box checked.
            Me.chkPrintReceipt.Checked = If(GetOptionByWorkstation("print_receipt_onedit") <> "no", True, False)
            Me.chkPrintLabels.Checked = If(GetOptionByWorkstation("print_label_onedit") <> "no", True, False)
        Else
            ' This department filters the instrument list and is stored on each entry.
            iDeptID = CurrentUser.CurrentDeptID

            'Charge Table Setup
            InitTables()

            LoadInstruments()
            ShowEntries()
            UpdateEntryButtons()
            ShowPayments()

            ' The options are checked in priority order: "<-auto->" placeholders when the time is
            ' set on save, server date and time, server date only with the cursor in the time box,
            ' or else the cursor goes to an empty date picker or the instrument list.
            If GetOption("receipttime_on_save") = "yes" Then
                ReceiptDatePicker.Text = "<-auto->"
                txtReceiptTime.Text = "<-auto->"
            ElseIf GetOption("default_receipttime") = "yes" Then
                ReceiptDatePicker.Date = GetServerDateAndTime().Date
                If GetOption("use_long_time_format") = "yes" Then
                    ' TimeValue keeps only the time part of the server timestamp.
                    txtReceiptTime.Text = TimeValue(GetServerDateAndTime()).ToLongTimeString
                Else
                    txtReceiptTime.Text = TimeValue(GetServerDateAndTime()).ToShortTimeString
                End If
            ElseIf GetOption("default_receiptdate") = "yes" Then
                ReceiptDatePicker.Date = GetServerDateAndTime().Date
                txtReceiptTime.Select()
            Else
                If ReceiptDatePicker.Text = "" Then
                    CType(ReceiptDatePicker, Control).Select()
                Else
                    cboInstrumentType.Select()
                End If
            End If

            Me.chkPrintReceipt.Checked = If(GetOptionByWorkstation("print_receipt_onnew") <> "no", True, False)
            Me.chkPrintLabels.Checked = If(GetOptionByWorkstation("print_label_onnew") <> "no", True, False)
            bNew = True
            bDirty = True
        End If

        ' Runs in both modes so the receipt's drawer is selected even when viewing.
        LoadCashDrawers()

        If GetOptionByWorkstation("require_login_addreceipt") = "yes" Then
            LoadUsers()
        Else
            cboUser.Visible = False
            lblUser.Visible = False
        End If

        SetFormCaption()

        'ADDING HELP
        hpMain.HelpNamespace = System.IO.Path.Combine(Application.StartupPath, "docupro.chm")
        ' Defaults the clone count to one.
        txtClone.Text = 1

        'get the total for the grid to setup receipt amount
        Dim dRow As DataRow
        Dim wholenumstr As String
        dReceiptAmount = 0.0
        ' Totals are stored as currency text; stripping "$" before Val turns "$12.50" into 12.5,
        ' and an empty Total adds 0.
        For Each dRow In dtCharges.Rows
            wholenumstr = dRow("Total") & ""
            wholenumstr = wholenumstr.Replace("$", "")
            dReceiptAmount += Val(wholenumstr & "")
        Next


        ' Create the ToolTip and associate with the Form container.
        tttooltip = New ToolTip()

        ' Set up the delays for the ToolTip.
        tttooltip.AutoPopDelay = 5000
        ' Delays are in milliseconds.
        tttooltip.InitialDelay = 750
        tttooltip.ReshowDelay = 500
        ' Force the ToolTip text to be displayed whether or not the form is active.
        tttooltip.ShowAlways = True

        ' Set up the ToolTip text for the Object.
        tttooltip.SetToolTip(Me.chkPrintLabels, "Print Labels")
        tttooltip.SetToolTip(Me.chkPrintReceipt, "Print Receipt")

        'determine if we are using receipt tracking id instead of cashdrawer id and post receipt id
        If GetOption("use_receipt_tracking_number") = "yes" Then
            tbbPrintTrackingReceipt.Enabled = True
        Else
            tbbPrintTrackingReceipt.Enabled = False
        End If

    End Sub
#End Region

#Region "Form Controls"
    ''' <summary>
    ''' Lists active users who hold a role with the rec_add key and belong to the current user's
    ''' department, sorted by name, and preselects the one whose UserID equals iUserID.
    ''' </summary>
    Sub LoadUsers()
        Dim cn As New OleDbConnection()
        Dim cmd As New OleDbCommand()
        Dim dr As OleDbDataReader

        cboUser.BeginUpdate()
        cboUser.Items.Clear()
        cn.ConnectionString = DBConStr
        cn.Open()
        cmd.Connection = cn

        Dim sSQL As String = "SELECT * FROM Users " & _
                        "WHERE Active = 1 AND " & _
                        "UserID IN (SELECT UserID FROM RoleKeys INNER JOIN UserRoles ON RoleKeys.RoleID = UserRoles.RoleID WHERE RoleKeys.KeyID = 'rec_add') AND " & _
                        "UserID IN (SELECT UserID FROM UserDept WHERE DeptID = " & CurrentUser.CurrentDeptID & ") " & _
                        "ORDER BY UserName"
        cmd.CommandText = sSQL
        dr = cmd.ExecuteReader
        Do While dr.Read
            cboUser.Items.Add(dr("UserName") & "")
            ' Val of a null UserID gives 0, so such a row is selected only when iUserID is 0.
            If Val(dr("UserID") & "") = iUserID Then cboUser.Text = dr("UserName") & ""
        Loop
        cboUser.EndUpdate()

        dr.Close()
        cmd.Dispose()

        cn.Close()
        cn.Dispose()
    End Sub

    ''' <summary>
    ''' Loads active drawers plus the drawer the current receipt references even if it is inactive,
    ''' so an existing receipt still shows its drawer; when no receipt matches iReceiptID, only
    ''' active drawers are returned.
    ''' </summary>
    Sub LoadCashDrawers()
        'LEGACY CASHDRAWER CODE
        Dim cn As New OleDbConnection()
        Dim cmd As New OleDbCommand()
        Dim da As New OleDbDataAdapter
        Dim dt As New DataTable

        ' Clearing the binding first lets the combo be rebound to the new table.
        cboCashDrawers.DataSource = Nothing

        cn.ConnectionString = DBConStr
        cn.Open()
        cmd.Connection = cn

        Dim sSQL As String = "SELECT Name, CashDrawerID FROM CashDrawers " & _
                            "WHERE Active = 1 OR CashDrawerID = (SELECT CashDrawerID FROM Receipts WHERE ReceiptID = " & iReceiptID & ") " & _
                            "ORDER BY Name"


        cmd.CommandText = sSQL
        da.SelectCommand = cmd
        da.Fill(dt)


        da.Dispose()
        cmd.Dispose()

        cn.Close()
        cn.Dispose()

        cboCashDrawers.DataSource = dt
        cboCashDrawers.DisplayMember = "Name"
        cboCashDrawers.ValueMember = "CashDrawerID"

        cboCashDrawers.SelectedValue = iCashDrawerID 'set the combobox to point to the current CashDrawerID
    End Sub

    ''' <summary>
    ''' Ignored in view mode; otherwise updates both the stored drawer ID and the combo.
    ''' </summary>
    Public Sub ChangeCashDrawer(ByVal DrawerID As Integer)
        If Not bViewMode Then
            iCashDrawerID = DrawerID  'update form level iCashdrawerID variable
            cboCashDrawers.SelectedValue = DrawerID
        End If
    End Sub

    ''' <summary>
    ''' Lists the department's instruments whose Active flag is true, treating a null flag as false,
    ''' ordered by name; clearing Text leaves nothing chosen after binding.
    ''' </summary>
    Public Sub LoadInstruments()
        Dim db As New ServerDataDC

        Dim source As IOrderedQueryable(Of Instrument)
        source = (From di In db.DeptInstruments
                  Where di.DeptID = iDeptID
                  Select di.Instrument).Where(Function(i) If(i.Active, False)).OrderBy(Function(i) i.Name)

        cboInstrumentType.DataSource = source
        cboInstrumentType.DisplayMember = "Name"
        cboInstrumentType.ValueMember = "InstrumentID"
        cboInstrumentType.Text = ""
    End Sub

    ''' <summary>
    ''' An instrument named MULTI, in any letter case, goes to the multi-instrument dialog; every
    ''' other choice goes to the single-entry dialog.
    ''' </summary>
    Public Sub AddInstrument()
        If cboInstrumentType.SelectedIndex >= 0 Then
            If cboInstrumentType.Text.ToUpper = "MULTI" Then
                AddMultiInstrument()
            Else
                AddSingleInstrument()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Refuses a second non-document entry with the same description, while document entries may
    ''' repeat; this method adds no row to dtCharges itself, it records the entry and refreshes the
    ''' view.
    ''' </summary>
    Private Sub AddSingleInstrument()
        'VALIDATE CHOSEN INSTRUMENT IS NOT ALREADY IN THE CHARGES
        For Each MyRow As DataRow In dtCharges.Rows
            If MyRow("EntryType") <> "Document" And MyRow("Description") = cboInstrumentType.Text Then
                MessageBox.Show("Only one entry of type '" & cboInstrumentType.Text & " can be included per receipt.", "Entry Already Exists", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Next

        ' With three charge rows the new entry gets sort 4.
        Dim newSort As Integer = dtCharges.Rows.Count + 1

        If cboInstrumentType.SelectedIndex >= 0 Then
            Dim selectedInstrument As Instrument = cboInstrumentType.SelectedItem
            Dim dlgReceiptDetail As New frmReceiptDetail
            With dlgReceiptDetail
                .InstrumentID = selectedInstrument.InstrumentID
                .EntryID = iNextEntryID
                .ChargeDesc = selectedInstrument.Name
                ' Document-type instruments get the type "Document", which is what exempts them
                ' from the duplicate check.
                .ChargeType = If(selectedInstrument.IsDocumentType, "Document", selectedInstrument.Name)
                .SortOrder = newSort
                .DeptID = iDeptID
                .Owner = Me
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' The counter moves on only when the dialog is accepted, so a cancelled dialog
                    ' does not use up an ID.
                    iNextEntryID -= 1
                    'Add to ReceiptFee Collection
                    Dim newFeeBinding As New EntryDetails
                    With newFeeBinding
                        .EntryID = dlgReceiptDetail.EntryID
                        .Description = dlgReceiptDetail.ChargeDesc
                        .DocNumber = dlgReceiptDetail.DocNumber
                    End With
                    Me.colAddedItems.Add(newFeeBinding, dlgReceiptDetail.EntryID)

                    ShowEntries()
                    UpdateEntryButtons()
                    cboInstrumentType.Text = ""
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Builds the charge row here from the dialog's fee items: the Total is the sum of fee amounts,
    ''' so fees of 10 and 2.5 give 12.5, shown in the currency format. Unlike the single path, this
    ''' path makes no duplicate check.
    ''' </summary>
    Private Sub AddMultiInstrument()
        Dim newSort As Integer = dtCharges.Rows.Count + 1
        Dim dtInputRow As DataRow

        If cboInstrumentType.SelectedIndex >= 0 Then
            Dim selectedInstrument As Instrument = cboInstrumentType.SelectedItem

            'CREATE A NEW INSTRUMENTDETAIL DIALOG
            Dim dlgMultiInstrument As New frmMultiInstrument
            With dlgMultiInstrument
                .Owner = Me
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Dim fAmount As Decimal = 0.0
                    Dim recitd As ReceiptItemDetailBinding = DirectCast(dlgMultiInstrument.ReceiptItemDetail1.DataContext, ReceiptItemDetailBinding)

                    Dim listOfFees = recitd.ReceiptItem.FeeItems.Select(Function(fib) fib.FeeAmount)
                    ' With no fee items the amount stays 0.
                    If listOfFees.Any Then fAmount = listOfFees.Sum()


                    Dim dtRow As DataRow = dtCharges.NewRow
                    dtRow("EntryID") = iNextEntryID
                    ' The temporary ID serves as both EntryID and ReceiptItemID, linking the
                    ' charge row to its fee and input rows.
                    dtRow("ReceiptItemID") = iNextEntryID

                    dtRow("EntryType") = If(selectedInstrument.IsDocumentType, "Document", selectedInstrument.Name)
                    dtRow("Description") = selectedInstrument.Name
                    dtRow("Total") = Format(fAmount, "Currency")
                    dtRow("Sort") = newSort
                    dtRow("InstrumentID") = selectedInstrument.InstrumentID
                    dtRow("DocNumber") = ""
                    dtRow("DepartmentID") = iDeptID
                    dtCharges.Rows.Add(dtRow)
                    For Each fee As FeeItemBinding In recitd.ReceiptItem.FeeItems
                        dtFees.Rows.Add(iNextEntryID, fee.Name, fee.Formula, fee.FeeAmount, fee.FeeItemID, fee.AccountID)
                    Next

                    ' Runs after the charge and fee rows are added but before the input rows.
                    SortEntries()

                    'Enumerate Inputs
                    For Each fInputBinding As FeeInputBinding In recitd.ReceiptItem.FeeInputs
                        dtInputRow = dtInputs.NewRow
                        dtInputRow("EntryID") = iNextEntryID
                        dtInputRow("FeeInputID") = fInputBinding.ID
                        dtInputRow("Name") = fInputBinding.Name
                        dtInputRow("Value") = fInputBinding.Value
                        dtInputRow("Type") = fInputBinding.Type
                        dtInputs.Rows.Add(dtInputRow)
                    Next

                    Dim edRow As New EntryDetails
                    edRow.EntryID = iNextEntryID
                    edRow.Description = selectedInstrument.Name
                    edRow.DocNumber = ""
                    Me.colAddedItems.Add(edRow, edRow.EntryID)
                    ' Lowered only after every row for this entry has used the current ID.
                    iNextEntryID -= 1

                    ShowEntries()
                    UpdateEntryButtons()
                    cboInstrumentType.Text = ""
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Looks up the instrument by ID and does nothing if none exists or if a non-document entry
    ''' with its name is already present; otherwise it only records an EntryDetails with blank
    ''' DocNumber and consumes a temporary ID, without opening a dialog or adding a charge row.
    ''' </summary>
    Public Sub AddInstrument(ByVal instrumentID As Integer, ByVal pages As Integer)
        Dim db = New ServerDataDC()
        Dim source As IQueryable(Of Instrument) = (From i In db.Instruments Where i.InstrumentID = instrumentID).Take(1)
        If (source.Any()) Then
            Dim instrument As Instrument = source.FirstOrDefault
            'Instrument/Document IS NOT ALREADY IN THE CHARGES
            For Each MyRow As DataRow In dtCharges.Rows
                If MyRow("EntryType") <> "Document" And MyRow("Description") = instrument.Name Then
                    Return
                End If
            Next
            Dim newSort As Integer = dtCharges.Rows.Count + 1

            'Create detail instance
            Dim newFeeBinding As New EntryDetails
            With newFeeBinding
                .EntryID = iNextEntryID
                .Description = instrument.Name
                .DocNumber = ""
            End With

            Me.colAddedItems.Add(newFeeBinding, iNextEntryID)
            iNextEntryID -= 1
        End If
    End Sub

    ''' <summary>
    ''' Works only when exactly one grid row is selected; it loads that row's values into the detail
    ''' dialog in edit mode, locked in view mode, and refreshes the entries if the dialog is
    ''' accepted.
    ''' </summary>
    Public Sub EditEntry()
        If gvEntries.SelectedRowsCount = 1 Then
            Dim MyRow As DataRow = gvEntries.GetDataRow(gvEntries.GetSelectedRows(0))

            Dim lEntryID As Integer = MyRow("EntryID")

            Dim dlgReceiptDetail As New frmReceiptDetail

            dlgReceiptDetail.InitTables()
            dlgReceiptDetail.EntryID = lEntryID

            dlgReceiptDetail.EditMode = True
            dlgReceiptDetail.LockedMode = bViewMode

            ' Val turns a blank DocID or InstrumentID into 0.
            dlgReceiptDetail.DocID = Val(MyRow("DocID") & "")
            dlgReceiptDetail.InstrumentID = Val(MyRow("InstrumentID") & "")
            dlgReceiptDetail.ChargeDesc = MyRow("Description") & ""
            dlgReceiptDetail.ChargeType = MyRow("EntryType") & ""
            dlgReceiptDetail.DocNumber = MyRow("DocNumber") & ""
            dlgReceiptDetail.SortOrder = Val(MyRow("Sort") & "")
            dlgReceiptDetail.DeptID = MyRow("DepartmentID")
            dlgReceiptDetail.Owner = Me
            If dlgReceiptDetail.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ShowEntries()
            End If
        End If
    End Sub
#End Region
#End Region
End Class
