Namespace ReportDesigner
    ''' <summary>
    ''' A sub-report of a stored layout (a row of ReportSubDefinitions): its name, which the
    ''' parent's SubReport controls give as ReportName, and its layout, run as Report.
    ''' </summary>
    Public Class ReportSubDefinition

        Private _id As Integer
        Public Property Name As String = ""
        Public Property ReportDefinitionID As Integer
        Public Property LayoutData As String = ""
        Private _report As DataDynamics.ActiveReports.ActiveReport

        ''' <summary>The sub-report built from LayoutData (built once, on first use).</summary>
        Public Property Report As DataDynamics.ActiveReports.ActiveReport
            Get
                If _report Is Nothing Then
                    _report = New DataDynamics.ActiveReports.ActiveReport
                    If Not String.IsNullOrEmpty(LayoutData) Then
                        Using xr = Xml.XmlReader.Create(New IO.StringReader(LayoutData))
                            _report.LoadLayout(xr)
                        End Using
                    End If
                End If
                Return _report
            End Get
            Set(ByVal value As DataDynamics.ActiveReports.ActiveReport)
                _report = value
            End Set
        End Property

        ''' <summary>Loads the stored sub-report; False when there is none with that ID.</summary>
        Public Function Open(ByVal id As Integer) As Boolean
            Dim db As New ServerDataDC
            Dim rsd = (From s In db.ReportSubDefinitions Where s.ReportSubDefinitionID = id).FirstOrDefault
            If rsd Is Nothing Then Return False
            _id = rsd.ReportSubDefinitionID
            Name = rsd.Name & ""
            ReportDefinitionID = rsd.ReportDefinitionID
            LayoutData = rsd.LayoutData & ""
            _report = Nothing
            Return True
        End Function

        ''' <summary>Stores the sub-report (its current Report's layout) under ReportDefinitionID.</summary>
        Public Function Save() As Boolean
            If _report IsNot Nothing Then
                Dim sb As New System.Text.StringBuilder
                Using xw = Xml.XmlWriter.Create(sb)
                    _report.SaveLayout(xw)
                End Using
                LayoutData = sb.ToString
            End If
            Dim db As New ServerDataDC
            ' The parent's save deletes an overwritten layout's sub-reports first, so an ID that is
            ' gone is inserted again.
            Dim rsd = If(_id = 0, Nothing, (From s In db.ReportSubDefinitions Where s.ReportSubDefinitionID = _id).FirstOrDefault)
            If rsd Is Nothing Then
                rsd = New DocuPro.ReportSubDefinition
                db.ReportSubDefinitions.InsertOnSubmit(rsd)
            End If
            rsd.Name = Name
            rsd.ReportDefinitionID = ReportDefinitionID
            rsd.LayoutData = LayoutData
            db.SubmitChanges()
            _id = rsd.ReportSubDefinitionID
            Return True
        End Function

    End Class
End Namespace
