' Tools ▸ Workstation Settings: the options kept for this workstation (GetOptionByWorkstation,
' per GetMachineName): the printers each kind of print goes to ("Printer|Source|Size", read through
' PrinterDefinition), the receipt layouts, what prints when a receipt is saved, the scanner's
' folder and the image viewer's defaults.
Public Class frmWorkstationSettings

    Public Sub New()
        InitializeComponent()
        ReadOption = Function(k) GetOptionByWorkstation(k)
        WriteOption = Sub(k, v) SetOptionByWorkstation(k, v)

        AddHeading("Printers")
        AddRow("receipt_printer", "Receipts:", RowKind.Printer)
        AddRow("doc_label_printer", "Document labels:", RowKind.Printer)
        AddRow("doc_label_printer_secondary", "Secondary labels:", RowKind.Printer)
        AddRow("return_label_printer", "Return labels:", RowKind.Printer)
        AddRow("endorse_printer", "Check endorsements:", RowKind.Printer)
        AddRow("ml_license_printer", "Marriage licenses:", RowKind.Printer)
        AddRow("ml_application_printer", "Marriage applications:", RowKind.Printer)
        AddRow("ml_report_printer", "Marriage reports:", RowKind.Printer)
        AddHeading("Receipts")
        AddRow("receipt_size", "Receipt layout:", RowKind.Choice, ReceiptChoices(True))
        AddRow("suspended_receipt_size", "Tracking receipt layout:", RowKind.Choice, ReceiptChoices(False))
        AddRow("poa_type", "Pay-on-account layout file:", RowKind.File)
        AddRow("print_receipt_onnew", "Print the receipt when a new receipt is saved", RowKind.Check)
        AddRow("print_label_onnew", "Print labels when a new receipt is saved", RowKind.Check)
        AddRow("print_receipt_onedit", "Print the receipt when a receipt is changed", RowKind.Check)
        AddRow("print_label_onedit", "Print labels when a receipt is changed", RowKind.Check)
        AddRow("print_endorsement", "Endorse checks", RowKind.Check)
        AddRow("require_login_addreceipt", "Require a user log in to add a receipt", RowKind.Check)
        AddHeading("Scanning and images")
        AddRow("scan_folder", "Scanner folder:", RowKind.Folder)
        AddRow("blank_page_threshold", "Blank page threshold (0-100):")
        AddRow("default_zoom", "Default zoom:")
    End Sub

    ''' <summary>Letter, Continuous and the *.dpr layouts in the resource path's Receipts folder (their file names, as PrintReceipt opens them).</summary>
    Private Shared Function ReceiptChoices(ByVal withBuiltIn As Boolean) As String()
        Dim list As New List(Of String)
        If withBuiltIn Then list.AddRange({"Letter", "Continuous"})
        Try
            For Each nv As NameValuePair In GetReceiptList()
                list.Add(nv.Value & "")
            Next
        Catch ex As Exception
            ' No resource path: only the built-in layouts.
        End Try
        Return list.ToArray
    End Function

End Class
