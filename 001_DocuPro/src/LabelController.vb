' Which labels print for a document. The label layouts live as XML files in the "Labels" folder
' under the resource path; the registered ones are the rows of LabelDefinitions (DefinitionID,
' DisplayName, FileName). The label settings are the rows of LabelContracts: a definition to print
' on a printer (LabelPrinterType) for an instrument and a department (empty: any), when its
' Condition holds. A condition is an expression over the fee input codes, evaluated like a fee
' formula ("[erec] = True", "[dept] = ""Torrens""", "[pages] > 3"; empty: always). An instrument
' that no active contract names keeps the older settings: its DocLabel and DocLabel2 (a label file,
' "<no label>" for none) and the options' default document label ("default_doc_label") and
' default return label ("default_return_label", for documents marked PrintReturnLabel).

Public Class LabelController

    Private Const NoLabel As String = "<no label>"

    ''' <summary>The file name of a label path (with or without its extension).</summary>
    Public Shared Function GetFileNameFromPath(ByVal path As String, ByVal withExtension As Boolean) As String
        If String.IsNullOrEmpty(path) Then Return ""
        Dim name As String = path.Substring(Math.Max(path.LastIndexOf("\"c), path.LastIndexOf("/"c)) + 1)
        If Not withExtension AndAlso name.Contains(".") Then name = name.Substring(0, name.LastIndexOf("."c))
        Return name
    End Function

    ''' <summary>The full path of the default document label, or "" when none is set or its file is gone.</summary>
    Public Shared Function GetDocumentLabelPath() As String
        Return ExistingLabelPath(GetOption("default_doc_label"))
    End Function

    ''' <summary>The full path of the default return label, or "" when none is set or its file is gone.</summary>
    Public Shared Function GetReturnLabelPath() As String
        Return ExistingLabelPath(GetOption("default_return_label"))
    End Function

    Private Shared Function ExistingLabelPath(ByVal fileName As String) As String
        Dim path As String = GetLabelFilePath(fileName)
        If path <> "" AndAlso IO.File.Exists(path) Then Return path
        Return ""
    End Function

    ''' <summary>A stored label file name as a full path: a bare name is in the Labels folder, a path stays as it is.</summary>
    Public Shared Function GetLabelFilePath(ByVal fileName As String) As String
        fileName = (fileName & "").Trim
        If fileName = "" Then Return ""
        If fileName.Contains("\") OrElse fileName.Contains("/") Then Return fileName
        Return IO.Path.Combine(GetOption(DocuProResourcePath), "Labels", fileName)
    End Function

    ''' <summary>The department's name, or "" for an unknown id.</summary>
    Public Shared Function GetDepartmentNameByDeptId(ByVal deptID As Integer) As String
        Dim dt = AdminDb.Table("SELECT DeptName FROM Departments WHERE DeptID = ?", deptID)
        If dt.Rows.Count = 0 Then Return ""
        Return dt.Rows(0)("DeptName") & ""
    End Function

    ''' <summary>
    ''' The registered label definitions, by display name. DefinitionIsDefault marks the one whose
    ''' file is the options' default document label.
    ''' </summary>
    Public Shared Function GetUserDefinedLabelDefinitions() As List(Of LabelContract)
        Dim defaultName As String = GetFileNameFromPath(GetOption("default_doc_label"), True)
        Dim list As New List(Of LabelContract)
        For Each r As DataRow In AdminDb.Table("SELECT DefinitionID, DisplayName, FileName FROM LabelDefinitions ORDER BY DisplayName").Rows
            Dim c = NewContract(r)
            c.DefinitionIsDefault = defaultName <> "" AndAlso String.Equals(GetFileNameFromPath(c.FileName, True), defaultName, StringComparison.OrdinalIgnoreCase)
            list.Add(c)
        Next
        Return list
    End Function

    ''' <summary>
    ''' The labels of a saved document (receipt, title and print-labels window): the contracts of
    ''' its primary instrument and department, each IsPrintable when its condition holds for the
    ''' fee inputs of the document's receipt item. A return-printer label needs the document's
    ''' PrintReturnLabel as well.
    ''' </summary>
    Public Shared Function GetForCurrentReceipt(ByVal docID As Integer) As List(Of LabelContract)
        Dim doc = AdminDb.Table("SELECT Documents.DepartmentID, Documents.PrintReturnLabel, Documents.eRecorded, DocInstruments.InstrumentID FROM Documents LEFT JOIN DocInstruments ON DocInstruments.DocID = Documents.DocID AND DocInstruments.IsPrimary = 1 WHERE Documents.DocID = ?", docID)
        If doc.Rows.Count = 0 Then Return New List(Of LabelContract)
        Dim instrumentID As Integer = Val(doc.Rows(0)("InstrumentID") & "")
        Dim deptID As Integer = Val(doc.Rows(0)("DepartmentID") & "")
        Dim returnLabel As Boolean = IsTrue(doc.Rows(0)("PrintReturnLabel"))

        ' Every fee input has a value (its empty value unless the receipt gave one), so a condition
        ' naming an input this receipt lacks still evaluates.
        Dim inputs As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Dim types As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each r As DataRow In AdminDb.Table("SELECT Code, Type FROM FeeInputs").Rows
            Dim code As String = r("Code") & ""
            If code <> "" Then types(code) = r("Type") & "" : inputs(code) = FormatInput(r("Type") & "", "")
        Next
        For Each r As DataRow In AdminDb.Table("SELECT FeeInputs.Code, ReceiptInputs.Value FROM ReceiptInputs INNER JOIN ReceiptItems ON ReceiptInputs.ReceiptItemID = ReceiptItems.ReceiptItemID INNER JOIN FeeInputs ON ReceiptInputs.FeeInputID = FeeInputs.FeeInputID WHERE ReceiptItems.DocID = ?", docID).Rows
            Dim code As String = r("Code") & ""
            If code <> "" Then inputs(code) = FormatInput(types(code), r("Value") & "")
        Next
        If Not inputs.ContainsKey("[erec]") Then inputs("[erec]") = If(IsTrue(doc.Rows(0)("eRecorded")), "True", "False")
        If Not inputs.ContainsKey("[user]") Then inputs("[user]") = Quote(If(CurrentUser Is Nothing, "", CurrentUser.UserName))
        If Not inputs.ContainsKey("[dept]") Then inputs("[dept]") = Quote(GetDepartmentNameByDeptId(deptID))

        Dim list = GetContracts(instrumentID, deptID, inputs)
        If list Is Nothing Then list = GetInstrumentDefaults(instrumentID, returnLabel)
        For Each c In list
            If c.PrinterType = LabelPrinterType.Return AndAlso Not returnLabel Then c.IsPrintable = False
        Next
        Return list
    End Function

    ''' <summary>
    ''' The labels of an instrument before its document exists (eRecording review): inputs are the
    ''' fee input values by code ("[erec]", "[user]", "[dept]" with the department's name quoted,
    ''' ...). Return-printer labels are never printable here.
    ''' </summary>
    Public Shared Function GetForCurrentInstrument(ByVal instrumentID As Integer, ByVal inputs As Dictionary(Of String, String)) As List(Of LabelContract)
        Dim values As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        If inputs IsNot Nothing Then
            For Each kv In inputs
                values(kv.Key) = kv.Value
            Next
        End If
        Dim deptID As Integer = 0
        If values.ContainsKey("[dept]") Then
            Dim dt = AdminDb.Table("SELECT DeptID FROM Departments WHERE DeptName = ?", values("[dept]").Trim(""""c, "'"c))
            If dt.Rows.Count > 0 Then deptID = Val(dt.Rows(0)("DeptID") & "")
        End If
        Dim list = If(GetContracts(instrumentID, deptID, values), GetInstrumentDefaults(instrumentID, False))
        For Each c In list
            If c.PrinterType = LabelPrinterType.Return Then c.IsPrintable = False
        Next
        Return list
    End Function

    ''' <summary>
    ''' The one label the print-labels window prints for a document: its first printable label,
    ''' the primary printer's first; Nothing when it has none.
    ''' </summary>
    Public Shared Function GetPrintableLabelForDocument(ByVal docId As Integer) As LabelContract
        Return GetForCurrentReceipt(docId).Where(Function(c) c.IsPrintable AndAlso IO.File.Exists(c.AbsoluteFilePath)) _
            .OrderBy(Function(c) If(c.PrinterType = LabelPrinterType.Primary, 0, 1)).FirstOrDefault
    End Function

    ''' <summary>
    ''' The active contracts that apply to the instrument and department, with IsPrintable set by
    ''' their conditions; Nothing when no contract names the instrument or any instrument.
    ''' </summary>
    Private Shared Function GetContracts(ByVal instrumentID As Integer, ByVal deptID As Integer, ByVal inputs As Dictionary(Of String, String)) As List(Of LabelContract)
        Dim dt = AdminDb.Table("SELECT LabelContracts.ContractID, LabelContracts.DefinitionID, LabelContracts.InstrumentID, LabelContracts.DeptID, LabelContracts.PrinterType, LabelContracts.[Condition], LabelDefinitions.DisplayName, LabelDefinitions.FileName " &
                       "FROM LabelContracts INNER JOIN LabelDefinitions ON LabelContracts.DefinitionID = LabelDefinitions.DefinitionID " &
                       "WHERE LabelContracts.Active = 1 AND ISNULL(LabelContracts.InstrumentID, 0) IN (0, ?) ORDER BY LabelContracts.PrinterType, LabelContracts.ContractID", instrumentID)
        If dt.Rows.Count = 0 Then Return Nothing
        Dim list As New List(Of LabelContract)
        For Each r As DataRow In dt.Rows
            Dim c = NewContract(r)
            If c.DeptID <> 0 AndAlso c.DeptID <> deptID Then Continue For
            c.IsPrintable = ConditionHolds(c.Condition, inputs)
            list.Add(c)
        Next
        Return list
    End Function

    ''' <summary>The older per-instrument settings: DocLabel (else the default document label), DocLabel2, and the default return label.</summary>
    Private Shared Function GetInstrumentDefaults(ByVal instrumentID As Integer, ByVal returnLabel As Boolean) As List(Of LabelContract)
        Dim list As New List(Of LabelContract)
        Dim dt = AdminDb.Table("SELECT DocLabel, DocLabel2 FROM Instruments WHERE InstrumentID = ?", instrumentID)
        Dim first As String = If(dt.Rows.Count > 0, dt.Rows(0)("DocLabel") & "", "").Trim
        Dim second As String = If(dt.Rows.Count > 0, dt.Rows(0)("DocLabel2") & "", "").Trim
        If first = "" Then first = GetOption("default_doc_label") & ""
        If first <> "" AndAlso first <> NoLabel Then list.Add(NewContract(first, LabelPrinterType.Primary))
        If second <> "" AndAlso second <> NoLabel Then list.Add(NewContract(second, LabelPrinterType.Secondary))
        Dim ret As String = GetOption("default_return_label") & ""
        If returnLabel AndAlso ret <> "" Then list.Add(NewContract(ret, LabelPrinterType.Return))
        Return list
    End Function

    Private Shared Function NewContract(ByVal fileName As String, ByVal printer As LabelPrinterType) As LabelContract
        Return New LabelContract With {.FileName = fileName, .AbsoluteFilePath = GetLabelFilePath(fileName), .PrinterType = printer,
                                       .DisplayName = GetFileNameFromPath(fileName, False)}
    End Function

    Private Shared Function NewContract(ByVal r As DataRow) As LabelContract
        Dim c As New LabelContract
        c.DefinitionID = Val(r("DefinitionID") & "")
        c.DisplayName = r("DisplayName") & ""
        c.FileName = r("FileName") & ""
        c.AbsoluteFilePath = GetLabelFilePath(c.FileName)
        If r.Table.Columns.Contains("ContractID") Then
            c.ContractID = Val(r("ContractID") & "")
            c.InstrumentID = Val(r("InstrumentID") & "")
            c.DeptID = Val(r("DeptID") & "")
            c.PrinterType = CType(CInt(Val(r("PrinterType") & "")), LabelPrinterType)
            c.Condition = r("Condition") & ""
        End If
        Return c
    End Function

    ''' <summary>
    ''' True for an empty condition, or when the condition with each input code replaced by its
    ''' value (longer codes first) evaluates to True or a non-zero number. A condition that does
    ''' not evaluate is False.
    ''' </summary>
    Public Shared Function ConditionHolds(ByVal condition As String, ByVal inputs As Dictionary(Of String, String)) As Boolean
        If String.IsNullOrWhiteSpace(condition) Then Return True
        Dim expr As String = condition
        If inputs IsNot Nothing Then
            For Each code In inputs.Keys.Where(Function(k) k <> "").OrderByDescending(Function(k) k.Length)
                expr = Replace(expr, code, inputs(code) & "", Compare:=CompareMethod.Text)
            Next
        End If
        Try
            Dim result = New ExpEval.mcCalc().evaluate(expr)
            If TypeOf result Is Boolean Then Return CBool(result)
            Return Val(result & "") <> 0
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>A receipt input as a condition reads it: booleans True/False, numbers plain (0 when blank), text quoted.</summary>
    Private Shared Function FormatInput(ByVal type As String, ByVal value As String) As String
        Select Case (type & "").ToLower
            Case "b"
                Return If(ReceiptItemBinding.IsTrue(value), "True", "False")
            Case "i", "n", "c", ""
                Return Val(value & "").ToString(Globalization.CultureInfo.InvariantCulture)
            Case Else
                Return Quote(value)
        End Select
    End Function

    Private Shared Function Quote(ByVal s As String) As String
        Return """" & (s & "").Replace("""", "") & """"
    End Function

    Private Shared Function IsTrue(ByVal value As Object) As Boolean
        If value Is Nothing OrElse IsDBNull(value) Then Return False
        Return ReceiptItemBinding.IsTrue(value.ToString)
    End Function
End Class

''' <summary>Which printer a label contract's label goes to.</summary>
Public Enum LabelPrinterType As Integer
    Primary = 0
    Secondary = 1
    [Return] = 2
End Enum

''' <summary>
''' A label to print for a document: its definition (LabelDefinitions row: id, display name, file),
''' the contract it comes from (LabelContracts row: instrument and department, 0 for any, printer,
''' condition) and whether it prints for this document.
''' </summary>
Public Class LabelContract
    Public Property ContractID As Integer
    Public Property DefinitionID As Integer
    Public Property DisplayName As String = ""
    ''' <summary>The label file as stored: a name in the Labels folder, or a full path.</summary>
    Public Property FileName As String = ""
    Public Property AbsoluteFilePath As String = ""
    Public Property DefinitionIsDefault As Boolean
    Public Property InstrumentID As Integer
    Public Property DeptID As Integer
    Public Property PrinterType As LabelPrinterType
    Public Property Condition As String = ""
    Public Property IsPrintable As Boolean = True
End Class
