''' <summary>
''' Manage ▸ Book Types: the BookTypes table. An instrument names its book type
''' (Instruments.BookTypeID); with auto book on, recording takes the current book and the next page
''' from here and moves NextAvailPage on (modMain GetAutoBookInfo, frmReceipt).
''' </summary>
Public Class frmBookTypes

    Public Sub New()
        InitializeComponent()

        TableName = "BookTypes"
        KeyColumn = "BookTypeID"
        OrderBy = "TypeName"

        AddField("TypeName", "Name").Required = True
        AddCheck("AutoBookEnabled", "Automatic book and page", False, True)
        AddField("CurrentBookName", "Current book")
        AddField("NextAvailPage", "Next page", SetupFieldKind.Number).DefaultValue = 1
        AddField("IncrementBy", "Page increment", SetupFieldKind.Number).DefaultValue = 1
        AddField("MaxPagesPerBook", "Pages per book", SetupFieldKind.Number)

        InUseChecks.Add(New KeyValuePair(Of String, String)("SELECT COUNT(*) FROM Instruments WHERE BookTypeID = ?",
                                                            "This book type is used by instrument types and cannot be deleted."))
    End Sub

End Class
