' Holds one stored report layout: its name, type, layout XML and child subreport definitions, kept
' beside a live ActiveReport object. Open finds a matching database row through ServerDataDC and
' rebuilds the ActiveReport from the layout XML with ToReport. Save does the reverse: it
' serializes the current ActiveReport with FromReport, inserts or updates the row, and then saves
' each subreport under the resulting ID. Preview, Print and Run first call InjectBindingScript, so
' the report's script can attach subreports by name while the detail section formats, and then run
' the report against DataSource. Save reads from _Report and Open writes through _LayoutData, so
' the two must be kept in step.
Namespace ReportDesigner
Public Class ReportDefinition

    ''' <summary>
    ''' Database key of the stored row. Zero means it has never been saved, and Save then looks for
    ''' a row by name and type instead.
    ''' </summary>
    Private _DefinitionID As Integer
    ''' <summary>
    ''' True only for an instance built by the constructor; it becomes False after a successful
    ''' Open.
    ''' </summary>
    Private _IsNew As Boolean
    Private _Name As String = String.Empty
    Private _Description As String
    Private _ReportType As ReportTypeEnum
    ''' <summary>
    ''' The live report object. Save serializes it, and Preview, Print and Run run this same
    ''' instance, so the script and data source they set stay on it.
    ''' </summary>
    Private _Report As DataDynamics.ActiveReports.ActiveReport
    ''' <summary>
    ''' XML text written by ActiveReport.SaveLayout; ToReport parses it back into a report.
    ''' </summary>
    Private _LayoutData As String
    Private _DataSource As IList
    ''' <summary>
    ''' Subreport names must be unique, because InjectBindingScript uses them as dictionary keys.
    ''' </summary>
    Private _SubReports As New List(Of ReportSubDefinition)

    Public ReadOnly Property IsNew() As Boolean
        Get
            Return _IsNew
        End Get
    End Property

    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property

    Public Property Description() As String
        Get
            Return _Description
        End Get
        Set(ByVal value As String)
            _Description = value
        End Set
    End Property

    Public Property ReportType() As ReportTypeEnum
        Get
            Return _ReportType
        End Get
        Set(ByVal value As ReportTypeEnum)
            _ReportType = value
        End Set
    End Property

    Public Property Report() As DataDynamics.ActiveReports.ActiveReport
        Get
            Return _Report
        End Get
        Set(ByVal value As DataDynamics.ActiveReports.ActiveReport)
            _Report = value
        End Set
    End Property

    Public Property LayoutData() As String
        Get
            Return _LayoutData
        End Get
        Set(ByVal value As String)
            _LayoutData = value
        End Set
    End Property

    Public Property DataSource() As IList
        Get
            Return _DataSource
        End Get
        Set(ByVal value As IList)
            _DataSource = value
        End Set
    End Property

    Public Property SubReports() As List(Of ReportSubDefinition)
        Get
            Return _SubReports
        End Get
        Set(ByVal value As List(Of ReportSubDefinition))
            _SubReports = value
        End Set
    End Property

    ''' <summary>
    ''' Builds a blank report with page header, detail and page footer sections and captures its
    ''' layout at once, so a fresh definition already has layout XML. The injected script depends on
    ''' the section being named "Detail".
    ''' </summary>
    Public Sub New()
        _Report = New DataDynamics.ActiveReports.ActiveReport
        _Report.Sections.Add(DataDynamics.ActiveReports.SectionType.PageHeader, "PageHeader")
        _Report.Sections.Add(DataDynamics.ActiveReports.SectionType.Detail, "Detail")
        _Report.Sections.Add(DataDynamics.ActiveReports.SectionType.PageFooter, "PageFooter")
        FromReport(_Report)
        _IsNew = True
    End Sub

    ''' <summary>
    ''' Copies the row's fields, then reopens each child subreport by its own ID, one query per
    ''' child. _Report is rebuilt last because ToReport reads the _LayoutData set just above.
    ''' </summary>
    Private Sub LoadDefinition(ByVal def As DocuPro.ReportDefinition)
        With def
            _Name = .Name
            _Description = .Description
            _ReportType = .ReportType
            _DefinitionID = .ReportDefinitionID
            _LayoutData = .LayoutData
        End With

        ' The list is cleared before refilling so that opening again on the same instance does not
        ' duplicate the children.
        _SubReports.Clear()
        For Each sub1 As DocuPro.ReportSubDefinition In def.ReportSubDefinitions
            Dim rsd As New ReportSubDefinition
            rsd.Open(sub1.ReportSubDefinitionID)
            SubReports.Add(rsd)
        Next

        _Report = ToReport()

        _IsNew = False
    End Sub

    ''' <summary>
    ''' Loads the first row with exactly this name and type. If there is no match it returns False
    ''' and leaves this object unchanged.
    ''' </summary>
    Public Function Open(ByVal name As String, ByVal type As ReportTypeEnum) As Boolean
        Dim client As New ServerDataDC
        Dim rd As DocuPro.ReportDefinition = _
         (From d In client.ReportDefinitions _
          Where (d.Name = name) _
                And (d.ReportType = type) _
          ).FirstOrDefault

        If rd IsNot Nothing Then
            LoadDefinition(rd)
        End If
        Return rd IsNot Nothing

    End Function

    ''' <summary>
    ''' Keyed on ID, but the type must also match, so a correct ID with the wrong type returns
    ''' False.
    ''' </summary>
    Public Function Open(ByVal id As Integer, ByVal type As ReportTypeEnum) As Boolean
        Dim client As New ServerDataDC
        Dim rd As DocuPro.ReportDefinition = _
         (From d In client.ReportDefinitions _
          Where (d.ReportDefinitionID = id) _
              And (d.ReportType = type) _
          ).FirstOrDefault

        If rd IsNot Nothing Then
            LoadDefinition(rd)
        End If
        Return rd IsNot Nothing
    End Function

    ''' <summary>
    ''' Serializes _Report first so that designer edits reach LayoutData. A known ID updates that
    ''' row. An unknown ID that matches an existing name and type asks the user and, on OK,
    ''' overwrites that row. Otherwise a new row is inserted. False is returned only when the user
    ''' cancels.
    ''' </summary>
    Public Function Save() As Boolean

        Dim client As New ServerDataDC

        FromReport(_Report)

        Dim rd As DocuPro.ReportDefinition
        If _DefinitionID <> 0 Then
            Dim existing As DocuPro.ReportDefinition = _
             (From d In client.ReportDefinitions _
              Where (d.ReportDefinitionID = _DefinitionID) _
              ).First

            If existing IsNot Nothing Then
                ' There's an existing record of this layout, replace its data with the new information
                rd = existing
            End If
        Else

            Dim en As List(Of DocuPro.ReportDefinition) = _
             (From d In client.ReportDefinitions _
              Where (d.Name = _Name) _
                  And (d.ReportType = _ReportType) _
              ).ToList

            If en.Any Then
                Dim result As DialogResult = MessageBox.Show("A report with the title """ & _Name & """ already exists." & Environment.NewLine & "Would you like to overwrite it?", "Report Exists", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)

                If result = Windows.Forms.DialogResult.Cancel Then
                    Return False
                End If
                rd = en.First()

                ' The old child rows are deleted in the same SubmitChanges as the parent update.
                ' The in-memory subreports are written back afterwards.
                Dim _sub As List(Of DocuPro.ReportSubDefinition) = _
                    (From rsd In client.ReportSubDefinitions _
                     Where rsd.ReportDefinitionID = rd.ReportDefinitionID).ToList
                For Each del As DocuPro.ReportSubDefinition In _sub
                    client.ReportSubDefinitions.DeleteOnSubmit(del)
                Next
            Else
                rd = New DocuPro.ReportDefinition
                client.ReportDefinitions.InsertOnSubmit(rd)
            End If
        End If

        rd.Name = _Name
        rd.Description = _Description
        rd.ReportType = _ReportType
        rd.LayoutData = _LayoutData

        client.SubmitChanges()

        ' For a newly inserted row the generated key is available only after SubmitChanges, so the
        ' children are saved after it.
        _DefinitionID = rd.ReportDefinitionID

        ' Each subreport takes the parent's key and is saved through its own Save call, outside
        ' the parent's submit.
        For Each rsd As ReportSubDefinition In _SubReports
            rsd.ReportDefinitionID = _DefinitionID
            rsd.Save()
        Next

        Return True

    End Function

    ''' <summary>
    ''' Throws instead of returning False for a blank or whitespace name, a type of zero, or another
    ''' row with a different ID but the same name and type. When _DefinitionID is zero, every row
    ''' with the same name and type counts as a clash.
    ''' </summary>
    Private Function ValidLayout() As Boolean

        Dim client As New ServerDataDC

        If _Name.Trim = "" Then
            Throw New Exception("Can't save a report without a name")
        End If

        If _ReportType = 0 Then
            Throw New Exception("Report type not specified")
        End If

        Dim rd As DocuPro.ReportDefinition = _
         (From d In client.ReportDefinitions _
          Where (d.ReportDefinitionID <> _DefinitionID) _
              And (d.Name = _Name) _
              And (d.ReportType = _ReportType) _
          ).FirstOrDefault

        If rd IsNot Nothing Then
            Throw New Exception("A report with that name already exists")
        End If

        Return True
    End Function

    ''' <summary>
    ''' Runs _Report itself against DataSource and shows the resulting document in an MDI child of
    ''' MainForm. The form is returned already shown. ResetScripts is called only after Run, because
    ''' the binding script must be present while the detail section formats.
    ''' </summary>
    Public Function Preview() As frmPreview
        Dim r As New DataDynamics.ActiveReports.ActiveReport
        InjectBindingScript()

        r = _Report
        r.DataSource = _DataSource
        r.Run()

        Dim frm As New frmPreview
        frm.arView.Document = r.Document
        frm.MdiParent = MainForm
        frm.Show()

        r.ResetScripts()

        Return frm
    End Function

    ''' <summary>
    ''' Follows the same run sequence as Preview, then prints the document with both print flags set
    ''' to True.
    ''' </summary>
    Public Function Print() As Boolean
        Dim r As New DataDynamics.ActiveReports.ActiveReport
        InjectBindingScript()

        r = _Report
        r.DataSource = _DataSource
        r.Run()

        r.Document.Print(True, True)

        r.ResetScripts()
    End Function

    Public Function Print(ByVal copies As Integer) As Boolean
        Dim r As New DataDynamics.ActiveReports.ActiveReport
        InjectBindingScript()

        r = _Report
        r.DataSource = _DataSource
        ' The copy count is set on the document's printer settings before the report runs.
        r.Document.Printer.PrinterSettings.Copies = copies
        r.Run()

        r.Document.Print(True, True)

        r.ResetScripts()
    End Function

    ''' <summary>
    ''' Applies the named printer and copy count, then prints with the first flag False, unlike the
    ''' other two overloads.
    ''' </summary>
    Public Function Print(ByVal printer As String, ByVal copies As Integer)
        Dim r As New DataDynamics.ActiveReports.ActiveReport
        InjectBindingScript()

        r = _Report
        r.Document.Printer.PrinterName = printer
        r.Document.Printer.PrinterSettings.Copies = copies
        r.DataSource = _DataSource
        r.Run()

        r.Document.Print(False, True)

        r.ResetScripts()
    End Function

    ''' <summary>
    ''' Returns the live _Report after running it. Scripts are not reset here, so the binding script
    ''' stays attached for the caller.
    ''' </summary>
    Public Function Run() As DataDynamics.ActiveReports.ActiveReport
        InjectBindingScript()

        Dim r As DataDynamics.ActiveReports.ActiveReport = _Report
        r.DataSource = _DataSource

        r.Run()

        Return r
    End Function

    ''' <summary>
    ''' Parses _LayoutData into a new ActiveReport without touching _Report; callers assign the
    ''' result themselves. A Nothing layout makes the StringReader constructor throw.
    ''' </summary>
    Public Function ToReport() As DataDynamics.ActiveReports.ActiveReport
        Dim r As New DataDynamics.ActiveReports.ActiveReport
        Dim sr As New System.IO.StringReader(_LayoutData)
        Using xr As Xml.XmlReader = Xml.XmlReader.Create(sr)
            r.LoadLayout(xr)
        End Using
        sr.Dispose()
        Return r
    End Function

    ''' <summary>
    ''' Converts an ActiveReport to its XML layout definition and stores it as the layout data
    ''' </summary>
    ''' <param name="report">active report report object to convert to xml</param>
    Public Sub FromReport(ByVal report As DataDynamics.ActiveReports.ActiveReport)
        Dim sb As New System.Text.StringBuilder
        Using xw As Xml.XmlWriter = Xml.XmlWriter.Create(sb)
            report.SaveLayout(xw)
        End Using
        ' The Using block closes the writer before sb is read, so all the XML has been flushed
        ' into the builder.
        _LayoutData = sb.ToString
    End Sub

    ''' <summary>
    ''' Creates the subreport script to bind any subreports in this report
    ''' </summary>
    Private Sub InjectBindingScript()
        _Report.ScriptLanguage = "VB.NET"

        ' Keys are subreport names. A duplicate name makes Dictionary.Add throw before the report
        ' runs.
        Dim subReportList As New Dictionary(Of String, Object)
        For Each sr As ReportSubDefinition In _SubReports
            subReportList.Add(sr.Name, sr.Report)
        Next

        ' Exposes the dictionary to the script as ReportList, which the generated ReportStart
        ' handler copies into the script-level reports variable.
        _Report.AddNamedItem("ReportList", subReportList)

        Dim sb As New System.Text.StringBuilder
        sb.AppendLine("Dim reports As New Dictionary(Of String, Object)")
        sb.AppendLine()

        sb.AppendLine("Sub ActiveReport_ReportStart")
        sb.AppendLine(vbTab)

        sb.AppendLine(vbTab & "reports = ReportList")

        sb.AppendLine(vbTab)
        sb.AppendLine("End Sub")
        sb.AppendLine("")

        sb.AppendLine("Sub Detail_Format")
        sb.AppendLine()

        sb.AppendLine(vbTab & "Dim ctl as Object")
        sb.AppendLine()

        ' On each Detail format, every SubReport control gets the stored report whose name equals
        ' the control's ReportName, with DataMember taken from the control's DataField. A
        ' control's ReportName must therefore match a subreport Name.
        sb.AppendLine(vbTab & "For Each ctl In rpt.Sections(""Detail"").Controls")
        sb.AppendLine(vbTab & vbTab & "If GetType(DataDynamics.ActiveReports.SubReport).IsAssignableFrom(ctl.GetType) Then")
        sb.AppendLine(vbTab & vbTab & vbTab & "Dim subRpt as DataDynamics.ActiveReports.SubReport")
        sb.AppendLine(vbTab & vbTab & vbTab & "Dim report as DataDynamics.ActiveReports.ActiveReport")
        sb.AppendLine()
        sb.AppendLine(vbTab & vbTab & vbTab & "subRpt = CType(ctl, DataDynamics.ActiveReports.SubReport)")
        sb.AppendLine()
        sb.AppendLine(vbTab & vbTab & vbTab & "report = CType(reports(subRpt.ReportName), DataDynamics.ActiveReports.ActiveReport)")
        sb.AppendLine(vbTab & vbTab & vbTab & "report.DataMember = subRpt.DataField")
        sb.AppendLine()
        sb.AppendLine(vbTab & vbTab & vbTab & "subRpt.Report = report")
        sb.AppendLine(vbTab & vbTab & "End If")
        sb.AppendLine(vbTab & "Next")

        sb.AppendLine()
        sb.AppendLine("End Sub")

        ' Overwrites any script already on _Report, so repeated calls do not stack handlers.
        _Report.Script = sb.ToString
    End Sub

End Class
End Namespace
