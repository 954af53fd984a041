' Tools ▸ Label Settings: the rows of LabelContracts that LabelController reads to choose the labels
' printed for a document: a registered label (LabelDefinitions; the label designer registers each
' layout it saves), the instrument and department it is for (0: any), the printer
' (LabelPrinterType), a condition over the fee inputs and whether it is active.
Imports System.Data.OleDb

Public Class frmLabelContracts

    Private Const SelectSql As String = "SELECT ContractID, DefinitionID, InstrumentID, DeptID, PrinterType, [Condition], Active FROM LabelContracts ORDER BY ContractID"
    ''' <summary>
    ''' Holds the working copy of the contracts. SaveContracts reads each row's RowState to decide
    ''' what to write.
    ''' </summary>
    Private _contracts As DataTable

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmLabelContracts_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A table of plain types, filled from the stored rows, so the grid's combo and check columns bind whatever types the database gives.
        _contracts = New DataTable("LabelContracts")
        _contracts.Columns.Add("ContractID", GetType(Integer))
        ' New rows default to 0, which the instrument and department lookups show as "(any)". A
        ' new row whose label is still 0 is not saved.
        For Each c In {"DefinitionID", "InstrumentID", "DeptID", "PrinterType"}
            _contracts.Columns.Add(c, GetType(Integer)).DefaultValue = 0
        Next
        _contracts.Columns.Add("Condition", GetType(String)).DefaultValue = ""
        _contracts.Columns.Add("Active", GetType(Boolean)).DefaultValue = True
        For Each r As DataRow In AdminDb.Table(SelectSql).Rows
            ' Val(... & "") maps a null value to 0. Active counts as true when its text lowercases
            ' to "true", "1" or "-1", so stored Boolean and numeric values are both read.
            _contracts.Rows.Add(CInt(Val(r("ContractID") & "")), CInt(Val(r("DefinitionID") & "")), CInt(Val(r("InstrumentID") & "")), CInt(Val(r("DeptID") & "")),
                                CInt(Val(r("PrinterType") & "")), r("Condition") & "", {"true", "1", "-1"}.Contains((r("Active") & "").ToLower))
        Next
        ' AcceptChanges marks the loaded rows as Unchanged, so only the user's edits reach
        ' SaveContracts.
        _contracts.AcceptChanges()

        ' The label lookup has no "(any)" row, so each contract must name a registered label.
        AddLookup("DefinitionID", "Label", AdminDb.Table("SELECT DefinitionID AS ID, DisplayName AS Name FROM LabelDefinitions ORDER BY DisplayName"))
        ' UNION ALL puts a 0 "(any)" row in front of the real rows, and ORDER BY sorts the whole
        ' union by name.
        AddLookup("InstrumentID", "Instrument", AdminDb.Table("SELECT 0 AS ID, '(any)' AS Name UNION ALL SELECT InstrumentID, Name FROM Instruments ORDER BY Name"))
        AddLookup("DeptID", "Department", AdminDb.Table("SELECT 0 AS ID, '(any)' AS Name UNION ALL SELECT DeptID, DeptName FROM Departments ORDER BY Name"))
        Dim printers As New DataTable
        printers.Columns.Add("ID", GetType(Integer))
        printers.Columns.Add("Name", GetType(String))
        ' The printer choices come from the LabelPrinterType values, not from a table.
        printers.Rows.Add(LabelPrinterType.Primary, "Document label printer")
        printers.Rows.Add(LabelPrinterType.Secondary, "Secondary label printer")
        printers.Rows.Add(LabelPrinterType.Return, "Return label printer")
        AddLookup("PrinterType", "Printer", printers)
        grdContracts.Columns.Add(New DataGridViewTextBoxColumn With {.DataPropertyName = "Condition", .HeaderText = "Condition", .FillWeight = 150})
        grdContracts.Columns.Add(New DataGridViewCheckBoxColumn With {.DataPropertyName = "Active", .HeaderText = "Active", .FillWeight = 40})
        grdContracts.DataSource = _contracts
    End Sub

    Private Sub AddLookup(ByVal column As String, ByVal caption As String, ByVal values As DataTable)
        ' The ids come back from the database as 64-bit numbers; the grid matches them to the row's Integer value by type.
        Dim list As New DataTable
        ' The ID column takes the type of the bound column, so the combo's values equal the cell
        ' values.
        list.Columns.Add("ID", _contracts.Columns(column).DataType)
        list.Columns.Add("Name", GetType(String))
        For Each r As DataRow In values.Rows
            list.Rows.Add(Convert.ChangeType(r("ID"), _contracts.Columns(column).DataType), r("Name") & "")
        Next
        grdContracts.Columns.Add(New DataGridViewComboBoxColumn With {.DataPropertyName = column, .HeaderText = caption, .DataSource = list,
                                                                     .ValueMember = "ID", .DisplayMember = "Name", .DisplayStyle = DataGridViewComboBoxDisplayStyle.DropDownButton})
    End Sub

    Private Sub grdContracts_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles grdContracts.DataError
        ' Keeps the grid from raising an exception when a cell value has no matching lookup entry,
        ' such as an instrument ID that is no longer listed.
        e.ThrowException = False
    End Sub

    ''' <summary>Writes the added, changed and deleted rows.</summary>
    Public Sub SaveContracts()
        ' Ends the current edit so the cell being edited reaches the DataTable before RowState is
        ' read.
        grdContracts.EndEdit()
        Using con As New OleDbConnection(DBConStr)
            con.Open()
            ' Every statement runs in one transaction that is committed only after the loop, so an
            ' exception commits none of them and the form stays open.
            Dim tr = con.BeginTransaction
            For Each r As DataRow In _contracts.Rows
                Select Case r.RowState
                    Case DataRowState.Deleted
                        ' A deleted row can only be read through its original values; reading its
                        ' current value would throw.
                        AdminDb.Execute(con, tr, "DELETE FROM LabelContracts WHERE ContractID = ?", r("ContractID", DataRowVersion.Original))
                    Case DataRowState.Added
                        ' An added row without a label is skipped silently and never written.
                        If CInt(Val(r("DefinitionID") & "")) = 0 Then Continue For
                        ' ContractID is not part of the insert; the new row has no key value to
                        ' supply.
                        AdminDb.Execute(con, tr, "INSERT INTO LabelContracts (DefinitionID, InstrumentID, DeptID, PrinterType, [Condition], Active) VALUES (?, ?, ?, ?, ?, ?)",
                                        r("DefinitionID"), r("InstrumentID"), r("DeptID"), r("PrinterType"), r("Condition") & "", CBool(If(IsDBNull(r("Active")), False, r("Active"))))
                    Case DataRowState.Modified
                        AdminDb.Execute(con, tr, "UPDATE LabelContracts SET DefinitionID = ?, InstrumentID = ?, DeptID = ?, PrinterType = ?, [Condition] = ?, Active = ? WHERE ContractID = ?",
                                        r("DefinitionID"), r("InstrumentID"), r("DeptID"), r("PrinterType"), r("Condition") & "", CBool(If(IsDBNull(r("Active")), False, r("Active"))), r("ContractID"))
                End Select
            Next
            tr.Commit()
        End Using
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Try
            SaveContracts()
        Catch ex As Exception
            MessageBox.Show("The label settings could not be saved: " & ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
        ' The modal form closes only after a save that did not throw.
        DialogResult = DialogResult.OK
    End Sub

End Class
