' The MULTI receipt item dialog (frmReceipt.vb AddMultiInstrument, frmReceipt.ToolbarHandlers.vb "Add Multi"):
' one item carrying the fees of several instruments of the department. The instruments checked
' give the fee lines and inputs in ReceiptItemDetail1; its DataContext is what the receipt reads
' back on OK.
Imports System.Data.OleDb

Public Class frmMultiInstrument
    Inherits DocuproFormTemplate

    ''' <summary>
    ''' Each item is a NameValuePair holding the instrument name and its InstrumentID as text;
    ''' Rebuild turns that text back into an integer, and CheckOnClick lets a single click toggle
    ''' the box.
    ''' </summary>
    Friend WithEvents lstInstruments As New CheckedListBox With {.Dock = DockStyle.Left, .Width = 200, .CheckOnClick = True}
    Friend WithEvents ReceiptItemDetail1 As New ReceiptItemDetail With {.Dock = DockStyle.Fill}
    Friend WithEvents pnlButtons As New Panel With {.Dock = DockStyle.Bottom, .Height = 36}
    Friend WithEvents btnOK As New Button With {.Text = "OK", .Location = New Point(410, 6), .Width = 80}
    ''' <summary>
    ''' Cancel closes the dialog through its DialogResult, while OK only sets DialogResult in
    ''' btnOK_Click once its check passes.
    ''' </summary>
    Friend WithEvents btnCancel As New Button With {.Text = "Cancel", .Location = New Point(496, 6), .Width = 80, .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Multiple Instruments"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(590, 420)
        pnlButtons.Controls.Add(btnOK)
        pnlButtons.Controls.Add(btnCancel)
        Controls.Add(ReceiptItemDetail1)
        Controls.Add(lstInstruments)
        Controls.Add(pnlButtons)
        AcceptButton = btnOK
        CancelButton = btnCancel
        ' The empty item gives Rebuild an existing binding to read from the first time an
        ' instrument is checked.
        ReceiptItemDetail1.DataContext = New ReceiptItemDetailBinding With {.ReceiptItem = New ReceiptItemBinding}
    End Sub

    Private Sub frmMultiInstrument_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Lists only the current department's active instruments and leaves out MULTI itself, so a
        ' multi item cannot contain another one; the single ? is bound by position to the
        ' department ID.
        Using cn As New OleDbConnection(DBConStr), cmd As New OleDbCommand("SELECT Instruments.InstrumentID, Instruments.Name FROM Instruments INNER JOIN DeptInstruments ON Instruments.InstrumentID = DeptInstruments.InstrumentID WHERE DeptInstruments.DeptID = ? AND Instruments.Active = 1 AND Instruments.Name <> 'MULTI' ORDER BY Instruments.Name", cn)
            cmd.Parameters.AddWithValue("?", CurrentUser.CurrentDeptID)
            cn.Open()
            Using r = cmd.ExecuteReader()
                While r.Read()
                    lstInstruments.Items.Add(New NameValuePair(r("Name") & "", CStr(r("InstrumentID"))))
                End While
            End Using
        End Using
        lstInstruments.DisplayMember = "Name"
    End Sub

    ''' <summary>
    ''' BeginInvoke posts Rebuild to run after this handler returns, when CheckedItems already
    ''' includes the new state.
    ''' </summary>
    Private Sub lstInstruments_ItemCheck(ByVal sender As Object, ByVal e As ItemCheckEventArgs) Handles lstInstruments.ItemCheck
        ' ItemCheck comes before the check state changes, so the list is rebuilt once it has.
        BeginInvoke(New MethodInvoker(AddressOf Rebuild))
    End Sub

    ''' <summary>Fees and inputs of the checked instruments; values already typed are kept.</summary>
    Private Sub Rebuild()
        ' The old item is read before the DataContext is replaced, so its typed values can still
        ' be copied over.
        Dim old = DirectCast(ReceiptItemDetail1.DataContext, ReceiptItemDetailBinding).ReceiptItem
        Dim ids = lstInstruments.CheckedItems.Cast(Of NameValuePair).Select(Function(p) CInt(p.Value)).ToList()
        Dim item = ReceiptItemBinding.Load(CurrentUser.CurrentDeptID, ids, False)
        For Each inp In item.FeeInputs
            ' Inputs are matched by ID: an input with value 1000 that remains after another
            ' instrument is checked keeps 1000, and inputs of unchecked instruments are dropped.
            Dim prev = old.FeeInputs.FirstOrDefault(Function(i) i.ID = inp.ID)
            If prev IsNot Nothing Then inp.Value = prev.Value
        Next
        ReceiptItemDetail1.DataContext = New ReceiptItemDetailBinding With {.ReceiptItem = item}
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' With nothing checked, the dialog stays open because DialogResult is never set.
        If lstInstruments.CheckedItems.Count = 0 Then
            MessageBox.Show("Check at least one instrument.", "Multiple Instruments", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        ' Setting DialogResult closes the modal dialog and returns OK to the receipt, which then
        ' reads the DataContext.
        DialogResult = DialogResult.OK
    End Sub
End Class
