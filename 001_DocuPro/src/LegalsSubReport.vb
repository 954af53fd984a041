Imports DataDynamics.ActiveReports

''' <summary>
''' The legal descriptions of a document (rows of Legals with CityName and SubdivisionName): lot,
''' block, city, subdivision, section-township-range, abstract, survey and the legal text, with
''' the three custom fields on a second line when the show_customN option is "yes" and the row
''' has a value. Base of rptSubFNRLegals, rptSubFNRLegalsLglSize and rptSubLegals.
''' </summary>
Public MustInherit Class LegalsSubReport
    Inherits SimpleListReport

    Private ReadOnly lblCust(2) As Label
    Private ReadOnly txtCust(2) As TextBox

    Protected Sub New(ByVal width As Single)
        MyBase.New("", width, True)
        Dim k = width / 7.0!
        AddColumn("Lot", "Lot", 0, 0.5! * k)
        AddColumn("Block", "Block", 0.5! * k, 0.5! * k)
        AddColumn("City", "CityName", 1.0! * k, 1.0! * k)
        AddColumn("Subdivision", "SubdivisionName", 2.0! * k, 1.5! * k)
        AddColumn("Sec", "Sec", 3.5! * k, 0.35! * k)
        AddColumn("Twp", "Twp", 3.85! * k, 0.35! * k)
        AddColumn("Rge", "Rge", 4.2! * k, 0.35! * k)
        AddColumn("Legal", "Legal", 4.55! * k, 2.45! * k)
        DetailSection.Height = 0.4!
        For i = 0 To 2
            lblCust(i) = AddLabel(DetailSection, "Custom" & (i + 1), (i * 2.3!) * k, 0.2!, 0.8! * k, HeadingStyle)
            txtCust(i) = AddField(DetailSection, "Custom" & (i + 1), (i * 2.3! + 0.8!) * k, 0.2!, 1.45! * k)
        Next
        AddHandler DetailSection.Format, AddressOf Detail_Format
    End Sub

    Private Sub Detail_Format(ByVal sender As Object, ByVal e As EventArgs)
        Dim any As Boolean = False
        For i = 0 To 2
            Dim show = GetOption("show_custom" & (i + 1)) = "yes" AndAlso (Fields("Custom" & (i + 1)).Value & "") <> ""
            lblCust(i).Visible = show
            txtCust(i).Visible = show
            any = any Or show
        Next
        DetailSection.Height = If(any, 0.4!, 0.2!)
    End Sub

    Public Sub SetCustom1Label(ByVal Label As String)
        lblCust(0).Text = Label
    End Sub
    Public Sub SetCustom2Label(ByVal Label As String)
        lblCust(1).Text = Label
    End Sub
    Public Sub SetCustom3Label(ByVal Label As String)
        lblCust(2).Text = Label
    End Sub
End Class

''' <summary>Legals of a document in the fee and reception report (letter size).</summary>
Public Class rptSubFNRLegals
    Inherits LegalsSubReport
    Public Sub New()
        MyBase.New(7.0!)
    End Sub
End Class

''' <summary>Legals of a document in the legal-size fee and reception report.</summary>
Public Class rptSubFNRLegalsLglSize
    Inherits LegalsSubReport
    Public Sub New()
        MyBase.New(9.5!)
    End Sub
End Class

''' <summary>Legals on the document sheet (DataSet with DataMember "Legals").</summary>
Public Class rptSubLegals
    Inherits LegalsSubReport
    Public Sub New()
        MyBase.New(7.0!)
    End Sub
End Class
