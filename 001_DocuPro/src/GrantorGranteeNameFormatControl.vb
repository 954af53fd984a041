' GrantorGranteeNameFormatControl: picks the order of the parts of a grantor/grantee name
' ([Last], [First], [Middle], [Suffix]) that the options window stores under
' Utilities.Keys.Formatting.eRecordingNameFormat. A common order is chosen from the list, or a
' token link is clicked to insert it at the cursor; CurrentFormat is the resulting text.

''' <summary>Whose names a name-format control describes.</summary>
Public Enum PartyFormatType
    ''' <summary>The parties of a recorded document.</summary>
    Document = 0
    ''' <summary>The parties as an eRecording package sends them.</summary>
    Package = 1
End Enum

Public Class GrantorGranteeNameFormatControl
    Inherits UserControl

    Private Shared ReadOnly Tokens() As String = {"[Last]", "[First]", "[Middle]", "[Suffix]"}

    Private ReadOnly lblCaption As New Label
    Private ReadOnly cboFormat As New ComboBox
    Private ReadOnly pnlTokens As New FlowLayoutPanel
    Private _format As PartyFormatType = PartyFormatType.Document

    Public Sub New()
        lblCaption.AutoSize = True
        lblCaption.Location = New Point(0, 3)

        cboFormat.DropDownStyle = ComboBoxStyle.DropDown
        cboFormat.Location = New Point(0, 20)
        cboFormat.Width = 280
        cboFormat.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
        cboFormat.Items.AddRange(New Object() {
            "[Last] [First] [Middle] [Suffix]",
            "[Last], [First] [Middle] [Suffix]",
            "[First] [Middle] [Last] [Suffix]"})

        pnlTokens.Location = New Point(0, 44)
        pnlTokens.Size = New Size(280, 20)
        pnlTokens.WrapContents = False
        pnlTokens.Margin = Padding.Empty
        For Each t As String In Tokens
            Dim link As New LinkLabel With {.Text = t, .AutoSize = True, .Margin = New Padding(0, 0, 8, 0)}
            AddHandler link.LinkClicked, AddressOf Token_LinkClicked
            pnlTokens.Controls.Add(link)
        Next

        Controls.Add(lblCaption)
        Controls.Add(cboFormat)
        Controls.Add(pnlTokens)
        Size = New Size(288, 65)
        ShowCaption()
    End Sub

    ''' <summary>The name format as typed or chosen, e.g. "[Last], [First] [Middle] [Suffix]".</summary>
    Public Property CurrentFormat As String
        Get
            Return cboFormat.Text.Trim
        End Get
        Set(ByVal value As String)
            cboFormat.Text = If(value, "")
        End Set
    End Property

    ''' <summary>Whose names the format is for; it only changes the caption.</summary>
    Public Property Format As PartyFormatType
        Get
            Return _format
        End Get
        Set(ByVal value As PartyFormatType)
            _format = value
            ShowCaption()
        End Set
    End Property

    Private Sub ShowCaption()
        lblCaption.Text = If(_format = PartyFormatType.Package, "Package party name format:", "Grantor/grantee name format:")
    End Sub

    ''' <summary>Inserts the clicked token at the cursor, one space on each side.</summary>
    Private Sub Token_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
        Dim token As String = DirectCast(sender, LinkLabel).Text
        Dim text As String = cboFormat.Text
        Dim pos As Integer = Math.Min(cboFormat.SelectionStart, text.Length)
        Dim before As String = text.Substring(0, pos).TrimEnd
        Dim after As String = text.Substring(pos).TrimStart
        Dim result As String = (before & " " & token & " " & after).Trim
        cboFormat.Text = result
        cboFormat.SelectionStart = Math.Min(result.Length, (before & " " & token).Trim.Length + 1)
        cboFormat.Focus()
    End Sub
End Class
