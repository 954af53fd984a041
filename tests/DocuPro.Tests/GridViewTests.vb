Imports Xunit

' The start page's grid views: Restore Grid View puts back the designed layout from the resources.
Public Class GridViewTests

    <Fact>
    Public Sub RestoreGridViewResetsAChangedViewToTheDesignedColumns()
        TestDatabase.Connect()
        Dim f As frmMain = OpenMain()
        f.fStart.navBar.SelectedPane = f.fStart.navDocuments
        f.fStart.gvMain.Columns("DocID").SortOrder = DevExpress.Data.ColumnSortOrder.Descending
        f.fStart.gvMain.Columns("Grantor").Visible = False
        WhenShown(Of Form)(Sub(box) box.DialogResult = DialogResult.Yes, Function(box) box.GetType.Name = "MessageBoxForm")
        f.fStart.ToolCode("SAVEGRIDVIEW")

        WhenShown(Of Form)(Sub(box) box.DialogResult = DialogResult.Yes, Function(box) box.GetType.Name = "MessageBoxForm")
        f.fStart.ToolCode("RESTOREGRIDVIEW")
        Assert.Equal(DevExpress.Data.ColumnSortOrder.None, f.fStart.gvMain.Columns("DocID").SortOrder)
        Assert.True(f.fStart.gvMain.Columns("Grantor").Visible)
        Assert.Equal(12, f.fStart.gvMain.Columns("Grantor").VisibleIndex)
        ' The default is now the user's saved view.
        Assert.DoesNotContain("Descending", modMain.GetOptionByUser("doc_grid_view_party", modMain.CurrentUser.UserID))
        CloseMain(f)
    End Sub

End Class
