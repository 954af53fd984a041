''' <summary>
''' Manage ▸ Fee Structures: the FeeStructures table and, through "Fee Items...", each
''' structure's FeeItems (name, formula, revenue account, label code). A department's instrument
''' link names the structure it charges (DeptInstruments.FeeStructureID, set in Instrument Types ▸
''' Departments); the receipt adds the structure's active fee items for the instrument.
''' </summary>
Public Class frmFeeStructures

    Public Sub New()
        InitializeComponent()

        TableName = "FeeStructures"
        KeyColumn = "FeeStructureID"
        OrderBy = "[Name]"

        AddField("Name", "Name").Required = True

        InUseChecks.Add(New KeyValuePair(Of String, String)("SELECT COUNT(*) FROM DeptInstruments WHERE FeeStructureID = ?",
                                                            "Instrument types use this fee structure; it cannot be deleted."))
        CascadeDeletes.Add("DELETE FROM FeeItems WHERE FeeStructureID = ?")

        AddButton("&Fee Items...", AddressOf btnFeeItems_Click)
    End Sub

    ''' <summary>The fee items of one structure; items are deactivated, since transactions keep their IDs.</summary>
    Public Function FeeItemsList(structureID As Object) As SetupListForm
        Dim f As New SetupListForm
        f.Text = "Fee Items"
        f.TableName = "FeeItems"
        f.KeyColumn = "FeeItemID"
        f.ParentColumn = "FeeStructureID"
        f.ParentID = structureID
        f.OrderBy = "[Name]"
        f.ActiveColumn = "Active"
        f.AddField("Name", "Name").Required = True
        f.AddField("Formula", "Formula", SetupFieldKind.Memo).Required = True
        f.AddLookup("AccountID", "Account", "SELECT AccountID, Name FROM Accounts ORDER BY SortOrder, Name")
        f.AddCheck("Active", "Active", True, True)
        f.AddField("LabelCode", "Label code")
        Return f
    End Function

    Private Sub btnFeeItems_Click(sender As Object, e As EventArgs)
        If SelectedID IsNot Nothing Then ShowChild(FeeItemsList(SelectedID), "Fee Items - " & SelectedRow("Name"))
    End Sub

End Class
