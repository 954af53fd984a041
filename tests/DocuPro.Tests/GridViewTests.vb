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
        WhenShown(Function(w) w.GetType.Name = "MessageBoxForm", Sub(w) w.DialogResult = DialogResult.Yes)
        f.fStart.ToolCode("SAVEGRIDVIEW")

        WhenShown(Function(w) w.GetType.Name = "MessageBoxForm", Sub(w) w.DialogResult = DialogResult.Yes)
        f.fStart.ToolCode("RESTOREGRIDVIEW")
        Assert.Equal(DevExpress.Data.ColumnSortOrder.None, f.fStart.gvMain.Columns("DocID").SortOrder)
        Assert.True(f.fStart.gvMain.Columns("Grantor").Visible)
        Assert.Equal(12, f.fStart.gvMain.Columns("Grantor").VisibleIndex)
        ' The default is now the user's saved view.
        Assert.DoesNotContain("Descending", modMain.GetOptionByUser("doc_grid_view_party", modMain.CurrentUser.UserID))
        f.Close()
        ' Later tests' reports look for an open main window.
        modMain.MainForm = Nothing
    End Sub

    ''' <summary>Opens the main window as Main does and logs the administrator in through frmLogin.</summary>
    Private Shared Function OpenMain() As frmMain
        Dim f As New frmMain
        modMain.MainForm = f
        f.fSplash = New frmSplash
        WhenShown(Function(w) TypeOf w Is frmLogin, Sub(w)
                                                       Dim login = DirectCast(w, frmLogin)
                                                       login.txtUserName.Text = "docupro"
                                                       login.txtPassword.Text = ""
                                                       login.btnOK.PerformClick()
                                                   End Sub)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Acts on the first window that match finds open, from a timer, so a modal window can be answered.</summary>
    Private Shared Sub WhenShown(ByVal match As Func(Of Form, Boolean), ByVal act As Action(Of Form))
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim w As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(o) o.Visible AndAlso match(o))
                               If w Is Nothing Then Return
                               t.Stop()
                               act(w)
                           End Sub
        t.Start()
    End Sub

End Class
