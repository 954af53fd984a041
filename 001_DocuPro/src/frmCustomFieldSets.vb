''' <summary>
''' Manage ▸ Extended Fields: the CustomFieldGroups table (a set of extended fields and the tab it
''' shows on) and, through "Fields...", each set's CustomFields. An instrument names its set
''' (Instruments.FieldGroupID); the document's extended tab shows the set's fields in SortOrder,
''' with an editor for the field type (text, bool, date, curr, list of ";"-separated values).
''' </summary>
Public Class frmCustomFieldSets

    Public Sub New()
        InitializeComponent()

        TableName = "CustomFieldGroups"
        KeyColumn = "FieldGroupID"
        OrderBy = "GroupName"

        AddField("GroupName", "Name").Required = True
        AddField("TabName", "Tab caption")

        InUseChecks.Add(New KeyValuePair(Of String, String)("SELECT COUNT(*) FROM Instruments WHERE FieldGroupID = ?",
                                                            "Instrument types use this field set; it cannot be deleted."))
        InUseChecks.Add(New KeyValuePair(Of String, String)("SELECT COUNT(*) FROM CustomFieldValues INNER JOIN CustomFields ON CustomFieldValues.FieldID = CustomFields.FieldID WHERE CustomFields.FieldGroupID = ?",
                                                            "Documents hold values for this field set; it cannot be deleted."))
        CascadeDeletes.Add("DELETE FROM CustomFields WHERE FieldGroupID = ?")

        AddButton("&Fields...", AddressOf btnFields_Click)
    End Sub

    Public Function FieldsList(groupID As Object) As SetupListForm
        Dim f As New SetupListForm
        f.Text = "Extended Fields"
        f.TableName = "CustomFields"
        f.KeyColumn = "FieldID"
        f.ParentColumn = "FieldGroupID"
        f.ParentID = groupID
        f.OrderBy = "SortOrder, FieldName"
        f.AddField("FieldName", "Name").Required = True
        Dim type As SetupField = f.AddField("FieldType", "Type", SetupFieldKind.Choice)
        type.Choices = {"text", "bool", "date", "curr", "list"}
        type.DefaultValue = "text"
        type.Required = True
        f.AddField("ListValues", "List values (; between)").ShowInList = False
        f.AddField("MaxLength", "Maximum length", SetupFieldKind.Number)
        f.AddField("SortOrder", "Sort order", SetupFieldKind.Number)
        f.InUseChecks.Add(New KeyValuePair(Of String, String)("SELECT COUNT(*) FROM CustomFieldValues WHERE FieldID = ?",
                                                              "Documents hold values for this field; it cannot be deleted."))
        Return f
    End Function

    Private Sub btnFields_Click(sender As Object, e As EventArgs)
        If SelectedID IsNot Nothing Then ShowChild(FieldsList(SelectedID), "Extended Fields - " & SelectedRow("GroupName"))
    End Sub

End Class
