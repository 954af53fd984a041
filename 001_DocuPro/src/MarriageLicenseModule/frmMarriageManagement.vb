' frmMarriageManagement: the marriage license settings (numbering, days a license is valid,
' minimum age, default county, license layout and the FTP server licenses are exported to), kept
' in the Options table under the DocuPro.MarriageLicense.MarriageOptions keys. Written from the
' call in frmMain (btnManageLicensing_ItemClick: ShowDialog).
Imports MarriageLicenseModule.Domain
Imports MLData = MarriageLicenseModule.Data.MarriageDataFactory
Imports MLOptions = DocuPro.MarriageLicense.MarriageOptions

Public Class frmMarriageManagement : Inherits DocuPro.DocuproFormTemplate

    Private ReadOnly fields As New Dictionary(Of String, TextBox)
    Private ReadOnly btnOK As New Button With {.Text = "OK", .Name = "btnOK"}
    ''' <summary>
    ''' Cancel carries DialogResult.Cancel, so clicking it closes the dialog without saving. OK has
    ''' no DialogResult, so the dialog closes on OK only through the click handler, after a save
    ''' succeeds.
    ''' </summary>
    Private ReadOnly btnCancel As New Button With {.Text = "Cancel", .Name = "btnCancel", .DialogResult = DialogResult.Cancel}

    Public Sub New()
        MyBase.New()
        Text = "Marriage License Options"
        Size = New Size(520, 420)
        StartPosition = FormStartPosition.CenterParent
        FormBorderStyle = FormBorderStyle.FixedDialog
        MinimizeBox = False
        MaximizeBox = False
        ' With two columns, each AddSetting call fills one row with its label and its box.
        ' AutoScroll lets the ten rows scroll within the fixed 420-pixel window.
        Dim table As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .Padding = New Padding(8), .AutoScroll = True}
        AddSetting(table, "License number prefix", MLOptions.LicensePrefix)
        AddSetting(table, "Next license number", MLOptions.NextLicenseNumber)
        AddSetting(table, "Days a license is valid", MLOptions.ValidDays)
        AddSetting(table, "Minimum age without consent", MLOptions.MinimumAge)
        AddSetting(table, "Default ceremony county", MLOptions.DefaultCounty)
        AddSetting(table, "License layout file", MLOptions.LicenseLayout)
        AddSetting(table, "Export FTP server (host[:port])", MLOptions.FtpHost)
        AddSetting(table, "Export FTP user", MLOptions.FtpUser)
        ' AddSetting returns the box, so the password can be masked on screen here. The text is
        ' still stored as typed.
        AddSetting(table, "Export FTP password", MLOptions.FtpPassword).UseSystemPasswordChar = True
        AddSetting(table, "Export FTP folder", MLOptions.FtpFolder)
        Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 36}
        ' The panel flows right to left, so Cancel, added first, sits at the right edge with OK to
        ' its left.
        buttons.Controls.AddRange(New Control() {btnCancel, btnOK})
        ' The Fill table is added before the Bottom panel. The panel is therefore docked first,
        ' and the table fills only the space above the buttons.
        Controls.Add(table)
        Controls.Add(buttons)
        AcceptButton = btnOK
        CancelButton = btnCancel
        AddHandler btnOK.Click, Sub()
                                    ' On a failed check or save, the dialog stays open. The check
                                    ' moves focus to the bad field; a save error is reported
                                    ' through EventManager.
                                    If SaveSettings() Then
                                        DialogResult = DialogResult.OK
                                        Close()
                                    End If
                                End Sub
    End Sub

    Private Function AddSetting(ByVal table As TableLayoutPanel, ByVal label As String, ByVal key As String) As TextBox
        Dim box As New TextBox With {.Name = "txt_" & key, .Width = 240}
        table.Controls.Add(New Label With {.Text = label, .AutoSize = True, .Anchor = AnchorStyles.Left})
        table.Controls.Add(box)
        ' This is an indexer assignment, so a repeated key would replace the earlier box in the
        ' lookup, though both rows would stay on the form.
        fields(key) = box
        Return box
    End Function

    ''' <summary>
    ''' The whole loop runs in one Try. A read failure leaves the remaining boxes empty and is
    ''' reported, but the form still opens.
    ''' </summary>
    Private Sub frmMarriageManagement_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Try
            For Each kv In fields
                kv.Value.Text = MLData.GetSetting(kv.Key)
            Next
        Catch ex As Exception
            EventManager.RaiseApplicationError(Me, "The marriage license settings could not be read: " & ex.Message & ".", ex)
        End Try
    End Sub

    ''' <summary>The value shown for a setting (by its key).</summary>
    Public Property SettingText(ByVal key As String) As String
        Get
            ' A key that was never passed to AddSetting throws KeyNotFoundException, in the getter
            ' and the setter alike.
            Return fields(key).Text
        End Get
        Set(ByVal value As String)
            fields(key).Text = value
        End Set
    End Property

    ''' <summary>Checks the numbers and writes every setting. Returns False when one is wrong.</summary>
    Public Function SaveSettings() As Boolean
        ' Only these three settings must be numbers. Every other setting is stored as whatever
        ' text was typed.
        For Each key In {MLOptions.NextLicenseNumber, MLOptions.ValidDays, MLOptions.MinimumAge}
            Dim t = fields(key).Text.Trim
            Dim n As Integer
            ' An empty value passes and is saved empty. Values are trimmed, so " 12 " passes,
            ' while "-1", "3.5" and "1,000" are all refused.
            If t <> "" AndAlso (Not Integer.TryParse(t, n) OrElse n < 0) Then
                MessageBox.Show(Me, "Enter a whole number of 0 or more.", Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                fields(key).Focus()
                ' The method returns before anything is written, so one bad number saves none of
                ' the settings.
                Return False
            End If
        Next
        Try
            ' Settings are written one at a time. An exception partway leaves the earlier keys
            ' written and the later ones unchanged.
            For Each kv In fields
                MLData.SetSetting(kv.Key, kv.Value.Text.Trim)
            Next
        Catch ex As Exception
            EventManager.RaiseApplicationError(Me, "The marriage license settings could not be saved: " & ex.Message & ".", ex)
            Return False
        End Try
        Return True
    End Function

End Class
