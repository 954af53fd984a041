' Shows the government lots of one township/range/section (GovernmentLots of its TRS row): the
' section grid with each lot drawn in it, and the lots with their legal descriptions.
Imports System.Data.OleDb

Public Class frmGovernmentLotLookup
    Inherits Form

    ''' <summary>The township, range and section searched for (numbers, compared by value).</summary>
    Public Class TrsCriteria
        Public Property township As Integer
        Public Property range As Integer
        Public Property section As Integer
    End Class

    ''' <summary>The grid and list of one TRS's lots.</summary>
    Public Class GovernmentLotView
        Inherits UserControl

        ''' <summary>
        ''' The grid is disabled and in lot display mode, so it only draws the lots handed to it
        ''' through DisabledLots and takes no clicks; sixty-fourths sections match the provider's
        ''' resolution used in ShowTemplate.
        ''' </summary>
        Friend ReadOnly Grid As New ctlLegalGrid With {.LotDisplayMode = True, .UseSixtyFourthsSections = True, .Enabled = False}
        Friend ReadOnly Lots As New ListView With {.View = View.Details, .FullRowSelect = True}

        Public Sub New()
            Grid.Dock = DockStyle.Left
            Grid.Width = 240
            Lots.Dock = DockStyle.Fill
            Lots.Columns.Add("Lot", 80) : Lots.Columns.Add("Legal", 200)
            ' Lots is added before Grid so that docking lays out the left-docked grid first and
            ' the filling list takes only the width that remains.
            Controls.Add(Lots) : Controls.Add(Grid)
        End Sub

        ''' <summary>Loads the lots of the TRS row whose township, range and section have these values.</summary>
        Public Sub ShowTemplate(ByVal township As String, ByVal range As String, ByVal section As String)
            ' Turns each lot's pattern into its legal description text at the same sixty-fourths
            ' resolution the grid draws with.
            Dim provider As New LegalUtil.PatternProvider(LegalUtil.ResolutionModes.SixtyFourths)
            ' Both collections are emptied first, so calling ShowTemplate again replaces the
            ' previous TRS's lots instead of adding to them.
            Grid.DisabledLots.Clear()
            Lots.Items.Clear()
            Using con As New OleDbConnection(DBConStr)
                con.Open()
                ' Every lot of every TRS row is read, ordered by lot; the choice of TRS is made in
                ' the loop below by numeric value, not in SQL.
                Using cmd As New OleDbCommand("SELECT TRS.Township, TRS.Range, TRS.Section, GovernmentLots.Lot, GovernmentLots.LegalCompare FROM GovernmentLots INNER JOIN TRS ON TRS.TRSID = GovernmentLots.TRSID ORDER BY GovernmentLots.Lot", con)
                    Using dr As OleDbDataReader = cmd.ExecuteReader
                        While dr.Read
                            ' Each side goes through StripChars and then Val, so text and number
                            ' forms compare equal: a stored township "07" and a searched 7 both
                            ' give 7; empty or null values give 0.
                            If Val(StripChars(dr("Township") & "")) <> Val(StripChars(township & "")) OrElse Val(StripChars(dr("Range") & "")) <> Val(StripChars(range & "")) _
                                OrElse Val(StripChars(dr("Section") & "")) <> Val(StripChars(section & "")) Then Continue While
                            Dim p As New LegalUtil.Pattern
                            ' LegalCompare is read as a number through Val and stored as the
                            ' pattern's value; an empty field gives 0.
                            p.SetValue(CLng(Val(dr("LegalCompare") & "")))
                            p.DisplayName = dr("Lot") & ""
                            Grid.DisabledLots.Add(p)
                            Lots.Items.Add(New ListViewItem(New String() {p.DisplayName, provider.GetMatchingPatternString(p)}))
                        End While
                    End Using
                End Using
            End Using
            ' Redrawn once, after all lots have been added.
            Grid.UpdateGrid()
        End Sub
    End Class

    Public Property SearchTrs As TrsCriteria
    Friend WithEvents lblCaption As New Label
    Friend ReadOnly GovLotLookup As New GovernmentLotView

    Public Sub New()
        Text = "Government Lots"
        StartPosition = FormStartPosition.CenterParent
        ShowInTaskbar = False
        ClientSize = New Size(540, 290)
        lblCaption.Dock = DockStyle.Top
        lblCaption.Height = 22
        GovLotLookup.Dock = DockStyle.Fill
        Controls.Add(GovLotLookup)
        Controls.Add(lblCaption)
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        ' SearchTrs must be set before the form is shown; otherwise the caption and lot list stay
        ' empty.
        If SearchTrs IsNot Nothing Then
            lblCaption.Text = "Township: " & SearchTrs.township & ", Range: " & SearchTrs.range & ", Section: " & SearchTrs.section
            ' The Integer criteria are converted to strings here and back to numbers by
            ' ShowTemplate's comparison.
            GovLotLookup.ShowTemplate(SearchTrs.township, SearchTrs.range, SearchTrs.section)
        End If
    End Sub
End Class
