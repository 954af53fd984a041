''' <summary>The instrument type list window: the instruments with their code, book type and flags.</summary>
Public Class frmInstrumentList
    Inherits ReportCriteriaForm

    Private ReadOnly chkActive As CheckBox

    Public Sub New()
        Me.Text = "Instrument Type List"
        ' This list has no date range, so the base form's date group is hidden.
        gbDate.Visible = False
        chkActive = AddCheck("Active instruments only", True)
    End Sub

    Protected Overrides Function BuildReport() As DataDynamics.ActiveReports.ActiveReport
        PreviewTitle = "Instrument Type List Preview"
        ' The Yes/No text is produced in SQL. The LEFT JOIN keeps instruments that have no book
        ' type and gives them an empty BookType. The WHERE clause is added only when the box is
        ' checked, and its trailing space separates it from ORDER BY.
        Dim dt = ReportTable("SELECT Instruments.Name, Instruments.Code, BookTypes.TypeName AS BookType, Instruments.Party1, Instruments.Party2, " &
            "CASE WHEN Instruments.Active = <TRUE /> THEN 'Yes' ELSE 'No' END AS ActiveText, " &
            "CASE WHEN Instruments.Restricted = <TRUE /> THEN 'Yes' ELSE 'No' END AS RestrictedText FROM Instruments " &
            "LEFT JOIN BookTypes ON Instruments.BookTypeID = BookTypes.BookTypeID " &
            If(chkActive.Checked, "WHERE Instruments.Active = <TRUE /> ", "") & "ORDER BY Instruments.Name")
        Return New InstrumentListReport With {.DataSource = dt, .CriteriaString = If(chkActive.Checked, "Active instruments", "All instruments")}
    End Function

    ''' <summary>
    ''' Each column's left edge and width are in inches and fill the 7.5-inch width exactly: the
    ''' last column ends at 6.9 + 0.6.
    ''' </summary>
    Private Class InstrumentListReport
        Inherits SimpleListReport
        Public Sub New()
            MyBase.New("Instrument Type List", 7.5!)
            AddColumn("Instrument", "Name", 0, 2.3!)
            AddColumn("Code", "Code", 2.3!, 0.7!)
            AddColumn("Book Type", "BookType", 3.0!, 1.2!)
            AddColumn("Party 1", "Party1", 4.2!, 1.1!)
            AddColumn("Party 2", "Party2", 5.3!, 1.1!)
            AddColumn("Active", "ActiveText", 6.4!, 0.5!)
            AddColumn("Restr.", "RestrictedText", 6.9!, 0.6!)
            ' The total counts rows and sits under the Code column, at 2.3 inches with a width of
            ' 0.7.
            AddTotal("Instruments:", "", 2.3!, 0.7!, "", DataDynamics.ActiveReports.SummaryFunc.Count)
        End Sub
    End Class
End Class
