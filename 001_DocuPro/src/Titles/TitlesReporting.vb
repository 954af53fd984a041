' The titles module (CSA.Titles), the data of the designed title reports: the title with its liens
' for the title report, and the title as one flat row (its first four liens as Lien1..Lien4
' fields) for the application. Also the IReportable contract of report data objects. Written from
' the calls in TitleForm, frmMain and ReportDesigner.
Imports CSA.Titles.Domain

Namespace Global.CSA.Titles.Reporting

    ''' <summary>Report data that may carry named child reports (Nothing when it has none).</summary>
    Public Interface IReportable
        ReadOnly Property ChildReports As Dictionary(Of String, IReportable)
    End Interface

End Namespace

Namespace Global.CSA.Titles.Data

    Public Class TitlesReportRepository

        ''' <summary>How many liens the flat row of the application carries.</summary>
        Public Const FlatLienCount As Integer = 4

        ''' <summary>The title with its liens read, for the title report.</summary>
        Public Function GetTitle(id As Integer) As Title
            Dim t = New TitleRepository().GetByID(id)
            If t IsNot Nothing Then t.TitleLiens.Load()
            Return t
        End Function

        ''' <summary>The title as one row for the application: every title field, then Lien1Holder, Lien1Amount, ... Lien4Notes.</summary>
        Public Function GetFlatTitle(id As Integer) As IList
            Return Flatten(GetTitle(id))
        End Function

        ''' <summary>Sample data for designing the title report: the latest title, or an empty one.</summary>
        Public Function GetDesignerDataSource() As IList
            Return New List(Of Title) From {If(Latest(), New Title)}
        End Function

        ''' <summary>Sample data for designing the application: the latest title as a flat row.</summary>
        Public Function GetApplicationDesignerDataSource() As IList
            Return Flatten(Latest())
        End Function

        Private Function Latest() As Title
            Dim t = TitlesDb.Query(Of Title)(TitlesDb.TitleSelect & "ORDER BY t.ID DESC").FirstOrDefault()
            If t IsNot Nothing Then
                t.ObjectState = DomainObjectStates.Modified
                t.TitleLiens.IsLoaded = False
                t.TitleLiens.Load()
            End If
            Return t
        End Function

        Private Shared ReadOnly LienFields As String() = {"LienHolder", "Amount", "NumberOfTitles", "Pages", "Line1", "Line2", "Line3", "Line4", "Released", "ReleaseDateTime", "Notes"}

        ''' <summary>A view of one row (none when the title is Nothing).</summary>
        Private Shared Function Flatten(title As Title) As IList
            Dim table As New DataTable("Title")
            Dim titleProps = GetType(Title).GetProperties().
                Where(Function(p) p.GetIndexParameters().Length = 0 AndAlso IsScalar(p.PropertyType)).ToList()
            For Each p In titleProps
                table.Columns.Add(p.Name, ColumnType(p.PropertyType))
            Next
            table.Columns.Add("TitleTypeName", GetType(String))
            Dim lienProps = LienFields.Select(Function(n) GetType(TitleLien).GetProperty(n)).ToList()
            For i As Integer = 1 To FlatLienCount
                For Each p In lienProps
                    table.Columns.Add("Lien" & i & If(p.Name = "LienHolder", "Holder", p.Name), ColumnType(p.PropertyType))
                Next
            Next
            If title IsNot Nothing Then
                Dim row = table.NewRow()
                For Each p In titleProps
                    Dim v = p.GetValue(title, Nothing)
                    If v IsNot Nothing AndAlso v.GetType().IsEnum Then v = v.ToString()
                    row(p.Name) = If(v, DBNull.Value)
                Next
                row("TitleTypeName") = If(title.TitleType = TitleTypes.Watercraft, "Watercraft", "Motor Vehicle")
                Dim liens = title.TitleLiens.ToList()
                For i As Integer = 1 To Math.Min(FlatLienCount, liens.Count)
                    For Each p In lienProps
                        row("Lien" & i & If(p.Name = "LienHolder", "Holder", p.Name)) = If(p.GetValue(liens(i - 1), Nothing), DBNull.Value)
                    Next
                Next
                table.Rows.Add(row)
            End If
            Return table.DefaultView
        End Function

        Private Shared Function ColumnType(t As Type) As Type
            Dim inner = If(Nullable.GetUnderlyingType(t), t)
            Return If(inner.IsEnum, GetType(String), inner)
        End Function

        Private Shared Function IsScalar(t As Type) As Boolean
            Dim inner = If(Nullable.GetUnderlyingType(t), t)
            Return inner.IsPrimitive OrElse inner Is GetType(String) OrElse inner Is GetType(Decimal) OrElse inner Is GetType(Date) OrElse inner.IsEnum
        End Function

    End Class

End Namespace
