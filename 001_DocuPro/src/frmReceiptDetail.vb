' The receipt item dialog: the instrument's fee inputs and fees (frmReceipt.vb AddSingleInstrument,
' EditEntry). On OK it writes the item into the owning frmReceipt: its charge row (dtCharges), its
' fee lines (dtFees) and its input values (dtInputs), all keyed by EntryID.
Public Class frmReceiptDetail
    Inherits DocuproFormTemplate

    ''' <summary>
    ''' The caller sets these before showing the dialog. Load and WriteEntry only read them, except
    ''' DocNumber, which OK replaces with the trimmed text of the number box.
    ''' </summary>
    Public InstrumentID As Integer
    ''' <summary>
    ''' Key that ties this item's rows together in dtCharges, dtFees and dtInputs; WriteEntry also
    ''' stores it as the ReceiptItemID of a new charge row.
    ''' </summary>
    Public EntryID As Integer
    Public ChargeDesc As String = ""
    Public ChargeType As String = ""
    Public SortOrder As Integer
    Public DeptID As Integer
    Public DocID As Integer
    Public DocNumber As String = ""
    ''' <summary>
    ''' EditMode restores the item's saved input values on Load. LockedMode makes the detail
    ''' read-only and disables OK, so Cancel is the only way to close the dialog.
    ''' </summary>
    Public EditMode As Boolean
    Public LockedMode As Boolean

    ''' <summary>
    ''' Fee inputs and calculated fee items of the instrument; built in Load, then read by OK and
    ''' WriteEntry.
    ''' </summary>
    Private _item As ReceiptItemBinding
    Friend WithEvents ReceiptItemDetail1 As New ReceiptItemDetail With {.Dock = DockStyle.Fill}
    Friend WithEvents lblDescription As New Label With {.Dock = DockStyle.Top, .Height = 26, .Font = New Font("Tahoma", 9.75!, FontStyle.Bold), .TextAlign = ContentAlignment.MiddleLeft}
    Friend WithEvents pnlDocNumber As New Panel With {.Dock = DockStyle.Top, .Height = 28}
    Friend WithEvents txtDocNumber As New TextBox With {.Location = New Point(150, 3), .Width = 200, .MaxLength = 50}
    Friend WithEvents pnlButtons As New Panel With {.Dock = DockStyle.Bottom, .Height = 36}
    Friend WithEvents btnOK As New Button With {.Text = "OK", .Location = New Point(210, 6), .Width = 80}
    Friend WithEvents btnCancel As New Button With {.Text = "Cancel", .Location = New Point(296, 6), .Width = 80, .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Receipt Item"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(390, 420)
        pnlDocNumber.Controls.Add(New Label With {.Text = "Document Number:", .Location = New Point(6, 6), .AutoSize = True})
        pnlDocNumber.Controls.Add(txtDocNumber)
        pnlButtons.Controls.Add(btnOK)
        pnlButtons.Controls.Add(btnCancel)
        ' Adding the Fill control first puts it at the front of the z-order, so it is docked last
        ' and gets only the space the description label, number panel and button panel leave.
        Controls.Add(ReceiptItemDetail1)
        Controls.Add(pnlDocNumber)
        Controls.Add(lblDescription)
        Controls.Add(pnlButtons)
        AcceptButton = btnOK
        CancelButton = btnCancel
    End Sub

    ''' <summary>Starts an empty item; EditEntry calls it before the properties are set.</summary>
    Public Sub InitTables()
        _item = Nothing
    End Sub

    ''' <summary>
    ''' The dialog must be shown with a frmReceipt as its Owner; every table read and write goes
    ''' through this cast.
    ''' </summary>
    Private ReadOnly Property Receipt As frmReceipt
        Get
            Return DirectCast(Owner, frmReceipt)
        End Get
    End Property

    Private Sub frmReceiptDetail_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        lblDescription.Text = " " & ChargeDesc
        ' The number row appears only for charges of type "Document"; other charge types still
        ' write their unchanged DocNumber on OK.
        pnlDocNumber.Visible = (ChargeType = "Document")
        txtDocNumber.Text = DocNumber
        ' A saved document keeps its number.
        txtDocNumber.ReadOnly = LockedMode OrElse DocID > 0
        ' Passes a one-element instrument array; the last argument tells the binding whether this
        ' is a document charge.
        _item = ReceiptItemBinding.Load(DeptID, {InstrumentID}, ChargeType = "Document")
        ' Saved values are matched to the freshly loaded inputs by FeeInputID. A saved value with
        ' no matching ID is dropped, and an input with no saved row keeps what the binding gave
        ' it. Deleted rows are skipped because their fields cannot be read, and Val(... & "")
        ' reads a blank key as 0.
        If EditMode Then
            For Each row As DataRow In Receipt.dtInputs.Rows
                If row.RowState <> DataRowState.Deleted AndAlso Val(row("EntryID") & "") = EntryID Then
                    Dim inp = _item.FeeInputs.FirstOrDefault(Function(i) i.ID = Val(row("FeeInputID") & ""))
                    If inp IsNot Nothing Then inp.Value = row("Value") & ""
                End If
            Next
        End If
        ReceiptItemDetail1.ReadOnly = LockedMode
        ' The detail control is given this same _item, which OK later validates and writes.
        ReceiptItemDetail1.DataContext = New ReceiptItemDetailBinding With {.ReceiptItem = _item}
        btnOK.Enabled = Not LockedMode
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' Any fee item that reports an Error blocks OK; the dialog stays open and nothing is
        ' written.
        Dim bad = _item.FeeItems.FirstOrDefault(Function(f) f.Error IsNot Nothing)
        If bad IsNot Nothing Then
            MessageBox.Show("The fee '" & bad.Name & "' could not be calculated: " & bad.Error, "Receipt Item", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        DocNumber = txtDocNumber.Text.Trim
        ' WriteEntry runs before DialogResult is set, so the owner's tables are already updated
        ' when ShowDialog returns OK.
        WriteEntry(Receipt.dtCharges, Receipt.dtFees, Receipt.dtInputs)
        DialogResult = DialogResult.OK
    End Sub

    ''' <summary>Replaces (or adds) the charge row, fee lines and inputs of EntryID.</summary>
    Private Sub WriteEntry(ByVal dtCharges As DataTable, ByVal dtFees As DataTable, ByVal dtInputs As DataTable)
        ' If several live rows share EntryID, the loop keeps the last one as charge.
        Dim charge As DataRow = Nothing
        For Each row As DataRow In dtCharges.Rows
            If row.RowState <> DataRowState.Deleted AndAlso Val(row("EntryID") & "") = EntryID Then charge = row
        Next
        ' Identity columns are filled only when the charge row is created. An existing row keeps
        ' them, and only its Total and DocNumber are refreshed. A DocID of 0 or less is stored as
        ' an empty string.
        If charge Is Nothing Then
            charge = dtCharges.NewRow
            charge("EntryID") = EntryID
            charge("ReceiptItemID") = EntryID
            charge("EntryType") = ChargeType
            charge("Description") = ChargeDesc
            charge("InstrumentID") = InstrumentID
            charge("Sort") = SortOrder
            charge("DocID") = If(DocID > 0, CStr(DocID), "")
            charge("DepartmentID") = DeptID
            dtCharges.Rows.Add(charge)
        End If
        ' Total is stored as currency-formatted text; for example, 12.5 becomes "$12.50" under a
        ' US culture.
        charge("Total") = Format(_item.Total, "Currency")
        charge("DocNumber") = DocNumber

        ' The entry's old fee and input rows are dropped and rebuilt from _item. The loop runs
        ' backwards because Delete removes a never-accepted added row from the collection
        ' outright, which shifts later indexes. Rows already marked Deleted are skipped.
        For Each t In {dtFees, dtInputs}
            For i As Integer = t.Rows.Count - 1 To 0 Step -1
                If t.Rows(i).RowState <> DataRowState.Deleted AndAlso Val(t.Rows(i)("EntryID") & "") = EntryID Then t.Rows(i).Delete()
            Next
        Next
        For Each fee In _item.FeeItems
            ' Values go in by position, so their order must match the column order of dtFees.
            dtFees.Rows.Add(EntryID, fee.Name, fee.Formula, fee.FeeAmount, fee.FeeItemID, fee.AccountID)
        Next
        For Each inp In _item.FeeInputs
            Dim r = dtInputs.NewRow
            r("EntryID") = EntryID
            r("FeeInputID") = inp.ID
            r("Name") = inp.Name
            r("Value") = inp.Value
            r("Type") = inp.Type
            r("Code") = inp.Code
            r("InternalType") = inp.InternalType
            r("MaxLength") = inp.MaxLength
            dtInputs.Rows.Add(r)
        Next
    End Sub
End Class
