' Tools ▸ Designers ▸ Label: the label layouts that LabelDefinition prints, XML files in the Labels
' folder of the resource path (GetLabelList lists them for the main window's label menu). A layout
' has a name, a size in inches, a type (which workstation printer it goes to, or a stamp), whether
' each page gets a label, and the items of its first page and of the other pages (text with
' [Field] tokens, calc() and num{}, rectangles, pictures), each edited in the property grid and
' drawn in the preview. Save writes the file (LabelDefinition.Save) and registers it in
' LabelDefinitions, where the label settings (frmLabelContracts) choose it.
Imports System.IO

Public Class frmLabelDefinition

    ''' <summary>
    ''' Holds the layout being edited, or Nothing when no file is selected. _file is that layout's
    ''' path, or "" when none. Edits stay in memory until Save.
    ''' </summary>
    Private _label As LabelDefinition
    Private _file As String = ""

    Public Sub New()
        InitializeComponent()
        ' The combos hold enum values, so SelectedItem casts straight back to the enum, and
        ' setting it to an enum value selects the matching item.
        cboLabelType.DataSource = [Enum].GetValues(GetType(LabelTypeEnum))
        cboNewItem.DataSource = [Enum].GetValues(GetType(LabelItem.LabelItemType))
    End Sub

    Public Shared Function LabelsFolder() As String
        ' An empty resource-path option falls back to the program folder. CreateDirectory does
        ' nothing when the folder already exists, so callers always get an existing folder.
        Dim root As String = GetOption(DocuProResourcePath)
        If root = "" Then root = Application.StartupPath
        Dim folder = Path.Combine(root, "Labels")
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    Private Sub frmLabelDefinition_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadList("")
    End Sub

    Private Sub LoadList(ByVal selectFile As String)
        lstLabels.Items.Clear()
        ' Files are sorted case-insensitively and shown by file name without its extension, not by
        ' DisplayName.
        For Each f In Directory.GetFiles(LabelsFolder(), "*.xml").OrderBy(Function(x) x, StringComparer.OrdinalIgnoreCase)
            lstLabels.Items.Add(New NameValuePair(Path.GetFileNameWithoutExtension(f), f))
        Next
        For i As Integer = 0 To lstLabels.Items.Count - 1
            ' Selecting the match raises SelectedIndexChanged, which reopens the file from disk.
            ' When nothing matches, for example with "", the cleared list keeps index -1.
            If String.Equals(DirectCast(lstLabels.Items(i), NameValuePair).Value, selectFile, StringComparison.OrdinalIgnoreCase) Then lstLabels.SelectedIndex = i
        Next
        If lstLabels.SelectedIndex < 0 Then ShowLabel(Nothing, "")
    End Sub

    Private Sub lstLabels_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstLabels.SelectedIndexChanged
        Dim item = TryCast(lstLabels.SelectedItem, NameValuePair)
        If item Is Nothing Then Return
        Dim ld As New LabelDefinition
        ' Every selection reloads the layout from its file, so unsaved edits to the layout shown
        ' before are dropped.
        ld.Open(item.Value)
        ShowLabel(ld, item.Value)
    End Sub

    Private Sub ShowLabel(ByVal ld As LabelDefinition, ByVal file As String)
        _label = ld
        _file = file
        Dim has = ld IsNot Nothing
        ' These controls are enabled only while a layout is loaded.
        For Each c As Control In {txtDisplayName, txtWidth, txtHeight, cboLabelType, chkOnePerPage, radPrimary, radSecondary, lstItems, cboNewItem, btnAddItem, btnRemoveItem, pgItem, btnSave, btnDelete}
            c.Enabled = has
        Next
        If Not has Then
            txtDisplayName.Text = "" : txtWidth.Text = "" : txtHeight.Text = ""
            lstItems.Items.Clear()
            pgItem.SelectedObject = Nothing
            picPreview.Image = Nothing
            Return
        End If
        txtDisplayName.Text = ld.DisplayName & ""
        txtWidth.Text = ld.Width.ToString
        txtHeight.Text = ld.Height.ToString
        cboLabelType.SelectedItem = ld.LabelType
        chkOnePerPage.Checked = ld.OnePerPage
        ShowItems()
    End Sub

    Private ReadOnly Property CurrentItems As ArrayList
        Get
            ' The primary radio chooses the first-page items, otherwise the other pages' items.
            ' The ArrayList returned belongs to the layout, so Add and Remove change the layout
            ' directly.
            Return If(radPrimary.Checked, _label.PrimaryItems, _label.SecondaryItems)
        End Get
    End Property

    Private Sub ShowItems()
        lstItems.Items.Clear()
        If _label Is Nothing Then Return
        For Each it As LabelItem In CurrentItems
            lstItems.Items.Add(it)
        Next
        ' Clearing the grid's object keeps it from editing an item that is no longer listed.
        pgItem.SelectedObject = Nothing
        DrawPreview()
    End Sub

    ''' <summary>
    ''' CheckedChanged fires when radPrimary is either checked or unchecked, so switching to the
    ''' secondary radio also refreshes the list.
    ''' </summary>
    Private Sub radPrimary_CheckedChanged(sender As Object, e As EventArgs) Handles radPrimary.CheckedChanged
        ShowItems()
    End Sub

    Private Sub lstItems_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstItems.SelectedIndexChanged
        pgItem.SelectedObject = lstItems.SelectedItem
    End Sub

    Private Sub pgItem_PropertyValueChanged(s As Object, e As PropertyValueChangedEventArgs) Handles pgItem.PropertyValueChanged
        Dim i = lstItems.SelectedIndex
        ' Assigning an item back to its own slot makes the ListBox redraw that entry's text after
        ' a property change.
        If i >= 0 Then lstItems.Items(i) = lstItems.Items(i)
        DrawPreview()
    End Sub

    Private Sub btnAddItem_Click(sender As Object, e As EventArgs) Handles btnAddItem.Click
        Dim kind = DirectCast(cboNewItem.SelectedItem, LabelItem.LabelItemType)
        ' A Field item starts as "[DocNumber]", a Text item as "Text", and any other kind with
        ' empty text.
        Dim it As New LabelItem With {.ItemType = kind, .Text = If(kind = LabelItem.LabelItemType.Field, "[DocNumber]", If(kind = LabelItem.LabelItemType.Text, "Text", ""))}
        CurrentItems.Add(it)
        ShowItems()
        ' Selecting the new item opens it in the property grid.
        lstItems.SelectedIndex = lstItems.Items.Count - 1
    End Sub

    Private Sub btnRemoveItem_Click(sender As Object, e As EventArgs) Handles btnRemoveItem.Click
        If lstItems.SelectedItem Is Nothing Then Return
        ' The item is removed from the layout's list by reference.
        CurrentItems.Remove(lstItems.SelectedItem)
        ShowItems()
    End Sub

    ''' <summary>
    ''' Width and height are applied when those boxes lose focus, so the preview follows them. The
    ''' other settings are applied when the layout is saved.
    ''' </summary>
    Private Sub Settings_Changed(sender As Object, e As EventArgs) Handles txtWidth.Leave, txtHeight.Leave
        ApplySettings()
        DrawPreview()
    End Sub

    Private Sub ApplySettings()
        If _label Is Nothing Then Return
        _label.DisplayName = txtDisplayName.Text.Trim
        ' A value that is not positive leaves the size unchanged. Val reads the leading number, so
        ' "3.5 in" gives 3.5.
        If Val(txtWidth.Text) > 0 Then _label.Width = Val(txtWidth.Text)
        If Val(txtHeight.Text) > 0 Then _label.Height = Val(txtHeight.Text)
        If cboLabelType.SelectedItem IsNot Nothing Then _label.LabelType = DirectCast(cboLabelType.SelectedItem, LabelTypeEnum)
        _label.OnePerPage = chkOnePerPage.Checked
    End Sub

    ''' <summary>Draws the current page's items (their templates) at 96 dpi.</summary>
    Private Sub DrawPreview()
        If _label Is Nothing OrElse _label.Width <= 0 OrElse _label.Height <= 0 Then picPreview.Image = Nothing : Return
        ' Inches times 96 gives pixels: a 4 by 2 inch label becomes a 384 by 192 bitmap.
        Dim b As New Bitmap(CInt(_label.Width * 96), CInt(_label.Height * 96))
        b.SetResolution(96, 96)
        Using g = Graphics.FromImage(b)
            g.Clear(Color.White)
            g.PageUnit = GraphicsUnit.Pixel
            Try
                ' Page 1 draws the first-page items and page 2 the other pages' items.
                _label.RenderToGraphics(g, If(radPrimary.Checked, 1, 2))
            Catch ex As Exception
                ' A rendering error is drawn in red on the preview instead of escaping the
                ' handler.
                g.DrawString(ex.Message, SystemFonts.DefaultFont, Brushes.Red, 2, 2)
            End Try
        End Using
        ' The old image is disposed only after the new one is shown, so the PictureBox never holds
        ' a disposed image.
        Dim old = picPreview.Image
        picPreview.Image = b
        If old IsNot Nothing Then old.Dispose()
    End Sub

    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        ' A cancelled or blank entry trims to "" and adds nothing.
        Dim name = InputBox("Name of the new label:", Text).Trim
        If name = "" Then Return
        ' The file name comes from SafeFileName while the display name keeps the typed text. A
        ' name that maps to an existing file is refused.
        Dim file = Path.Combine(LabelsFolder(), DocuPro.Export.Exporter.SafeFileName(name) & ".xml")
        If IO.File.Exists(file) Then
            MessageBox.Show("There is a label of that name already.", Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        ' A new layout is a 4 by 2 inch document label with one bold DocNumber field. It is saved
        ' and registered at once so it appears in the list.
        Dim ld As New LabelDefinition With {.DisplayName = name, .Width = 4, .Height = 2, .LabelType = LabelTypeEnum.DocumentLabel}
        ld.PrimaryItems.Add(New LabelItem With {.ItemType = LabelItem.LabelItemType.Field, .Text = "[DocNumber]", .Left = 0.2, .Top = 0.2, .Width = 3.6, .Height = 0.3, .FontSize = 12, .FontBold = True})
        SaveLabel(ld, file)
        LoadList(file)
    End Sub

    ''' <summary>Writes the layout and registers it in LabelDefinitions (by file name).</summary>
    Public Shared Sub SaveLabel(ByVal ld As LabelDefinition, ByVal file As String)
        ld.Save(file)
        Dim fileName = Path.GetFileName(file)
        ' The registry row is found by file name alone, without the folder; Val gives 0 when no
        ' row exists.
        Dim id As Integer = CInt(Val(AdminDb.Scalar("SELECT DefinitionID FROM LabelDefinitions WHERE FileName = ?", fileName) & ""))
        If id = 0 Then
            AdminDb.Execute("INSERT INTO LabelDefinitions (DisplayName, FileName) VALUES (?, ?)", If(ld.DisplayName, ""), fileName)
        Else
            AdminDb.Execute("UPDATE LabelDefinitions SET DisplayName = ? WHERE DefinitionID = ?", If(ld.DisplayName, ""), id)
        End If
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If _label Is Nothing Then Return
        ApplySettings()
        ' ApplySettings trims the name, so a name of only spaces also stops the save.
        If _label.DisplayName = "" Then
            MessageBox.Show("Enter the label's name.", Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        Try
            SaveLabel(_label, _file)
        Catch ex As Exception
            MessageBox.Show("The label could not be saved: " & ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
        ' Reloading reselects the saved file, which reopens it from disk.
        LoadList(_file)
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If _file = "" Then Return
        Dim fileName = Path.GetFileName(_file)
        Dim id As Integer = CInt(Val(AdminDb.Scalar("SELECT DefinitionID FROM LabelDefinitions WHERE FileName = ?", fileName) & ""))
        ' The label cannot be deleted while any contract refers to its definition.
        If id > 0 AndAlso CInt(Val(AdminDb.Scalar("SELECT COUNT(*) FROM LabelContracts WHERE DefinitionID = ?", id) & "")) > 0 Then
            MessageBox.Show("The label settings print this label; remove it there first.", Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        ' No is the default button.
        If MessageBox.Show("Delete the label " & Path.GetFileNameWithoutExtension(_file) & "?", Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then Return
        ' The registry row is removed before the file, and the file is deleted even when no row
        ' exists.
        If id > 0 Then AdminDb.Execute("DELETE FROM LabelDefinitions WHERE DefinitionID = ?", id)
        IO.File.Delete(_file)
        ' Reloading with "" leaves nothing selected, which clears the editor.
        LoadList("")
    End Sub

End Class
