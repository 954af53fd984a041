''' <summary>
''' Manage ▸ Cash Drawers: the CashDrawers table. The drawer menu on the status bar and the
''' receipt list the active drawers (Active = 1); a drawer's workstation is bolded there on that
''' machine. Drawers are deactivated, never deleted, because receipts keep their IDs. On closing,
''' the main window's drawer menu is read again.
''' </summary>
Public Class frmCashDrawers

    Public Sub New()
        InitializeComponent()

        TableName = "CashDrawers"
        KeyColumn = "CashDrawerID"
        OrderBy = "[Name]"
        ActiveColumn = "Active"

        AddField("Name", "Name").Required = True
        AddCheck("Active", "Active", True, True)
        AddLookup("DeptID", "Department", "SELECT DeptID, DeptName FROM Departments ORDER BY DeptName")
        AddField("Workstation", "Workstation")
    End Sub

    Private Sub frmCashDrawers_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If RowsChanged AndAlso TypeOf Me.Owner Is frmMain Then
            DirectCast(Me.Owner, frmMain).LoadCashDrawers()
        End If
    End Sub

End Class
