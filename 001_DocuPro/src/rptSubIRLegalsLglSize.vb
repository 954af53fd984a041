''' <summary>
''' Lays out a legal-description sub-report: at report start, two options set the section, township
''' and range column order and whether one column is hidden to widen another. Each detail row then
''' shows or collapses Label9 depending on whether TextBox6 holds text.
''' </summary>
Public Class rptSubIRLegalsLglSize

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        ' A zero height lets an empty row take no space for Label9, not just a hidden gap.
        If Me.TextBox6.Text = "" Then
            Me.Label9.Visible = False
            Me.Label9.Height = 0.0!
        Else
            Me.Label9.Visible = True
            Me.Label9.Height = 0.156!
        End If

    End Sub

    Private Sub rptSubIRLegalsLglSize_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart
        ' Any value other than "yes", including an empty one, gives the Twp, Rge, Sec order.
        If GetOption("use_str") = "yes" Then
            Me.Label4.Text = "Sec"
            Me.Label5.Text = "Twp"
            Me.Label6.Text = "Rge"
            Me.TextBox2.DataField = "Sec"
            Me.TextBox3.DataField = "Twp"
            Me.TextBox4.DataField = "Rge"
        Else
            Me.Label4.Text = "Twp"
            Me.Label5.Text = "Rge"
            Me.Label6.Text = "Sec"
            Me.TextBox2.DataField = "Twp"
            Me.TextBox3.DataField = "Rge"
            Me.TextBox4.DataField = "Sec"
        End If


        If GetOption("lgl_subdiv_only") = "yes" Then
            Me.Label2.Visible = False
            Me.TextBox.Visible = False
            ' TextBox1's right edge moves from 2.938 + 2.625 = 5.563 to 1.5 + 3.75 = 5.25.
            Me.Label3.Left = 1.5
            Me.TextBox1.Left = 1.5
            Me.TextBox1.Width = 3.75
        Else
            Me.Label2.Visible = True
            Me.TextBox.Visible = True
            Me.Label3.Left = 2.938
            Me.TextBox1.Left = 2.938
            Me.TextBox1.Width = 2.625
        End If
    End Sub
End Class
