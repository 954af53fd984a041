Imports System.Reflection
Imports Xunit

''' <summary>
''' The windows as a user drives them: the main window opened as Main opens it and closed as Exit
''' closes it, modal windows answered from a timer while the code waits on them, previews read.
''' </summary>
Friend Module TestWindows

    ''' <summary>Does act on the first visible window of type T (that match accepts) once it is open,
    ''' from a timer, so a modal window can be answered.</summary>
    Friend Sub WhenShown(Of T As Form)(ByVal act As Action(Of T), Optional ByVal match As Func(Of T, Boolean) = Nothing)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim w = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(o) o.Visible AndAlso (match Is Nothing OrElse match(o)))
                                   If w Is Nothing Then Return
                                   timer.Stop()
                                   act(w)
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>Answers the modal windows the code opens: each one open is passed to answer while the returned timer lives.</summary>
    Friend Function Answering(ByVal answer As Action(Of Form)) As Timer
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If f.Modal Then answer(f)
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    ''' <summary>Runs the action, closing each modal window it opens (message boxes, warning lists);
    ''' returns their texts.</summary>
    Friend Function Dismissing(ByVal action As Action) As String
        Dim seen As New System.Text.StringBuilder
        Using Answering(Sub(d)
                            Dim message = d.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                            seen.Append(If(message IsNot Nothing, message.GetValue(d), d.Text)).Append(" ")
                            d.Close()
                        End Sub)
            action()
        End Using
        Return seen.ToString.Trim
    End Function

    ''' <summary>Handles the window messages until done holds, for at most 30 seconds, and fails if it does not.</summary>
    Friend Sub WaitFor(ByVal done As Func(Of Boolean))
        Dim until As Date = Now.AddSeconds(30)
        Do Until done() OrElse Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Assert.True(done())
    End Sub

    ''' <summary>Opens the main window as Main does and logs the administrator in through frmLogin.</summary>
    Friend Function OpenMain() As frmMain
        Dim f As New frmMain
        modMain.MainForm = f
        f.fSplash = New frmSplash
        WhenShown(Of frmLogin)(Sub(w) LogIn(w, "docupro"))
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Logs the user in at the login window, with an empty password.</summary>
    Friend Sub LogIn(ByVal login As frmLogin, ByVal name As String)
        login.txtUserName.Text = name
        login.txtPassword.Text = ""
        login.btnOK.PerformClick()
    End Sub

    ''' <summary>Closes the main window as Exit does, answering No to what it asks, and lets go of it.</summary>
    Friend Sub CloseMain(ByVal main As frmMain)
        Using Answering(Sub(d) d.DialogResult = DialogResult.No)
            main.Close()
        End Using
        main.Dispose()
        main.fSplash.Dispose()
        modMain.MainForm = Nothing
    End Sub

    ''' <summary>The main window that the code reads (MainForm) and its start page, neither shown.</summary>
    Friend Function NewMain() As frmMain
        Dim main As New frmMain
        modMain.MainForm = main
        main.fStart = New frmStartPage
        Return main
    End Function

    ''' <summary>A new receipt as modMain.NewReceipt opens it, with the date and time typed in.</summary>
    Friend Function NewReceipt() As frmReceipt
        Dim rec As New frmReceipt
        rec.iCashDrawerID = 1
        rec.NewRec()
        rec.Show()
        rec.ReceiptDatePicker.Text = Today.ToShortDateString
        rec.txtReceiptTime.Text = "10:30 AM"
        Return rec
    End Function

    ''' <summary>The text on the pages of a preview.</summary>
    Friend Function Texts(ByVal preview As frmPreview) As List(Of String)
        Return preview.arView.Document.Pages.Cast(Of DataDynamics.ActiveReports.Document.Page).
            SelectMany(Function(p) p.Items.OfType(Of DataDynamics.ActiveReports.Document.TextItem)).Select(Function(t) t.Text).ToList
    End Function

    ''' <summary>The preview a window last opened.</summary>
    Friend Function LastPreview() As frmPreview
        Return Application.OpenForms.OfType(Of frmPreview).Last
    End Function

    ''' <summary>The controls within a control, at every depth.</summary>
    Friend Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ''' <summary>A private field of a window: a control or view its designer made.</summary>
    Friend Function Field(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(target)
    End Function

    ''' <summary>Types an entry into a grid's new-row line, cell by cell, as a user does.</summary>
    Friend Sub TypeInNewRow(ByVal g As DataGridView, ParamArray values As String())
        Dim r = g.Rows.Count - 1
        For c = 0 To values.Length - 1
            g.CurrentCell = g.Rows(r).Cells(c)
            g.BeginEdit(False)
            g.EditingControl.Text = values(c)
            g.NotifyCurrentCellDirty(True)
            g.EndEdit()
        Next
    End Sub

End Module
