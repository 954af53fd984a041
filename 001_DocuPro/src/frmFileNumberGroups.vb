''' <summary>
''' Manage ▸ File Number Groups: the FileNumberGroups table. An instrument names its group
''' (Instruments.FileNumberGroupID); with automatic file numbers on, a receipt gives the document
''' NextAvailFileNumber and moves it on, and the document shows FieldLabel as the file number's
''' caption.
''' </summary>
Public Class frmFileNumberGroups

    Public Sub New()
        InitializeComponent()

        TableName = "FileNumberGroups"
        KeyColumn = "ID"
        OrderBy = "[Name]"

        AddField("Name", "Name").Required = True
        AddField("FieldLabel", "Field label")
        AddCheck("AutoFileEnabled", "Automatic file numbers", False, True)
        AddField("NextAvailFileNumber", "Next file number", SetupFieldKind.Number).DefaultValue = 1
        AddField("ConditionalStatement", "Condition", SetupFieldKind.Memo).ShowInList = False

        InUseChecks.Add(New KeyValuePair(Of String, String)("SELECT COUNT(*) FROM Instruments WHERE FileNumberGroupID = ?",
                                                            "This group is used by instrument types and cannot be deleted."))
    End Sub

End Class
