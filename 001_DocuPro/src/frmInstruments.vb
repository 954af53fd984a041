''' <summary>
''' Manage ▸ Instrument Types (also opened from the options' mortgage registration links): the
''' Instruments table. The receipt lists the active instruments linked to its department through
''' DeptInstruments, the document the active document types linked the same way; so a new
''' instrument is active, a document type and linked to the user's current department, and
''' "Departments..." edits its links (and each link's fee structure). Instruments are deactivated,
''' never deleted, because documents and receipts keep their IDs.
''' </summary>
Public Class frmInstruments

    Public Sub New()
        InitializeComponent()

        TableName = "Instruments"
        KeyColumn = "InstrumentID"
        OrderBy = "[Name]"
        ActiveColumn = "Active"

        AddField("Name", "Name").Required = True
        AddField("Code", "Code")
        AddCheck("Active", "Active", True, True)
        AddCheck("IsDocumentType", "Document type", True, True)
        AddLookup("BookTypeID", "Book type", "SELECT BookTypeID, TypeName FROM BookTypes ORDER BY TypeName")
        AddLookup("FileNumberGroupID", "File number group", "SELECT ID, Name FROM FileNumberGroups ORDER BY Name").ShowInList = False
        AddLookup("FieldGroupID", "Extended field set", "SELECT FieldGroupID, GroupName FROM CustomFieldGroups ORDER BY GroupName").ShowInList = False
        AddLookup("WorkflowSchemaID", "Workflow", "SELECT SchemaID, SchemaName FROM WorkflowSchemas ORDER BY SchemaName").ShowInList = False
        AddField("Party1", "First party caption").ShowInList = False
        AddField("Party2", "Second party caption").ShowInList = False
        AddField("DocLabel", "Document label").ShowInList = False
        AddField("DocLabel2", "Second document label").ShowInList = False
        AddCheck("MortgageRegistration", "Mortgage registration", False, True)
        AddCheck("Restricted", "Restricted")
        AddCheck("CanRelease", "Can release")
        AddCheck("eRecord", "eRecording")
        AddCheck("PT55", "PT-55")
        AddCheck("ShowMainTab", "Show main tab", True)
        AddCheck("ShowRelatingTab", "Show relating tab", True)
        AddCheck("ShowLegalsTab", "Show legals tab", True)
        AddCheck("ShowFeeTab", "Show fees tab", True)
        AddCheck("ShowExtendedTab", "Show extended tab", True)
        AddCheck("ShowCollateralTab", "Show collateral tab")
        AddCheck("ShowAssessorTab", "Show assessor tab")

        AddButton("De&partments...", AddressOf btnDepartments_Click)
    End Sub

    Protected Overrides Sub OnRowAdded(id As Object)
        If CurrentUser IsNot Nothing AndAlso CurrentUser.CurrentDeptID > 0 Then
            AdminDb.Execute("INSERT INTO DeptInstruments (DeptID, InstrumentID) VALUES (?, ?)", CurrentUser.CurrentDeptID, id)
        End If
    End Sub

    ''' <summary>The departments whose receipts and documents offer the selected instrument.</summary>
    Public Function DepartmentsList(instrumentID As Object) As SetupListForm
        Dim f As New SetupListForm
        f.Text = "Departments using " & SelectedName()
        f.TableName = "DeptInstruments"
        f.KeyColumn = "ID"
        f.ParentColumn = "InstrumentID"
        f.ParentID = instrumentID
        f.AddLookup("DeptID", "Department", "SELECT DeptID, DeptName FROM Departments ORDER BY DeptName").Required = True
        f.AddLookup("FeeStructureID", "Fee structure", "SELECT FeeStructureID, Name FROM FeeStructures ORDER BY Name")
        Return f
    End Function

    Private Function SelectedName() As String
        Return If(SelectedRow Is Nothing, "", SelectedRow("Name") & "")
    End Function

    Private Sub btnDepartments_Click(sender As Object, e As EventArgs)
        If SelectedID IsNot Nothing Then ShowChild(DepartmentsList(SelectedID))
    End Sub

End Class
