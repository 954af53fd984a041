''' <summary>
''' Sets this legal-description subreport's column layout from options at report start, then shows
''' or collapses Label9 for each detail row.
''' </summary>
Public Class rptSubIRLegals

    Private Sub rptSubIRLegals_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        ' Labels and data fields are swapped together so each heading stays over its own field:
        ' the order is Sec, Twp, Rge when use_str is "yes", else Twp, Rge, Sec.
        If GetOption("use_str") = "yes" Then
            Label4.Text = "Sec"
            Label5.Text = "Twp"
            Label6.Text = "Rge"
            TextBox2.DataField = "Sec"
            TextBox3.DataField = "Twp"
            TextBox4.DataField = "Rge"
        Else
            Label4.Text = "Twp"
            Label5.Text = "Rge"
            Label6.Text = "Sec"
            TextBox2.DataField = "Twp"
            TextBox3.DataField = "Rge"
            TextBox4.DataField = "Sec"
        End If
        ' Hiding Label2 and TextBox frees their space, so TextBox1 moves left to 1.5 and widens
        ' from 2.625 to 3.75.
        If GetOption("lgl_subdiv_only") = "yes" Then
            Label2.Visible = False
            TextBox.Visible = False
            Label3.Left = 1.5
            TextBox1.Left = 1.5
            TextBox1.Width = 3.75
        Else
            Label2.Visible = True
            TextBox.Visible = True
            Label3.Left = 2.938
            TextBox1.Left = 2.938
            TextBox1.Width = 2.625
        End If
    End Sub

    Private Sub GroupHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupHeader1.Format

    End Sub

    Private Sub GroupFooter1_Format(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupFooter1.Format

    End Sub

    Private Sub Detail_Format(sender As Object, e As EventArgs) Handles Detail.Format
        ' Height is set to zero as well as hidden, so Label9 takes no height when TextBox6 is
        ' empty.
        If TextBox6.Text = "" Then
            Label9.Visible = False
            Label9.Height = 0
        Else
            Label9.Visible = True
            Label9.Height = 0.156
        End If
    End Sub
End Class
