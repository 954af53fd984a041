Imports Xunit

' Tools ▸ Global Options: what is changed on its pages and saved with OK is there when it reopens,
' the default labels among them (label files in the resource folder's Labels folder).
Public Class OptionsTests

    <Fact>
    Public Sub OptionsChangedOnSeveralPagesAreKeptWhenTheWindowReopens()
        ' The folder that Connect returns also serves as the resource path, so the label files
        ' written below sit in the Labels folder the options window reads.
        Dim folder = TestDatabase.Connect()
        modMain.SetOption("resource_path", folder)
        IO.Directory.CreateDirectory(IO.Path.Combine(folder, "Labels"))
        ' Two label definitions are saved so that "Document" and "Return" exist as label files for
        ' the two default-label combo boxes set below.
        For Each name In {"Document", "Return"}
            Dim label As New LabelDefinition With {.DisplayName = name, .Width = 3, .Height = 1}
            label.Save(IO.Path.Combine(folder, "Labels", name & ".xml"))
        Next
        ' The options window is opened from the main window, which takes the new column labels.
        NewMain()
        ' The first window changes options on several pages and saves with OK, and the
        ' DialogResult check confirms the OK path ran.
        Using f As New frmOptions
            f.Show()
            f.txtResourcePath.Text = folder
            f.txtCountyName.Text = "Burleigh"
            f.chkAllowFutureDates.Checked = True
            f.chkReceiptSessionTimeout.Checked = True
            f.txtReceiptSessionTimeout.Text = "30"
            f.radPrompt.Checked = True
            f.txtAssessorTabLabel.Text = "Parcel"
            f.txtFNRDisclaimer.Text = "Not a survey."
            f.txtBxLegalFormat.Text = "[Lot] [Block]"
            f.cboDefaultDocLabel.Text = "Document"
            f.cboDefaultReturnLabel.Text = "Return"
            f.btnOK.PerformClick()
            Assert.Equal(DialogResult.OK, f.DialogResult)
        End Using
        ' A second, fresh window has to show each value, so the values come back from the stored
        ' options and not from the first form's controls.
        Using f As New frmOptions
            f.Show()
            Assert.Equal(folder, f.txtResourcePath.Text)
            Assert.Equal("Burleigh", f.txtCountyName.Text)
            Assert.True(f.chkAllowFutureDates.Checked)
            Assert.True(f.chkReceiptSessionTimeout.Checked)
            Assert.Equal("30", f.txtReceiptSessionTimeout.Text)
            Assert.True(f.radPrompt.Checked)
            Assert.Equal("Parcel", f.txtAssessorTabLabel.Text)
            Assert.Equal("Not a survey.", f.txtFNRDisclaimer.Text)
            Assert.Equal("[Lot] [Block]", f.txtBxLegalFormat.Text)
            Assert.Equal("Document", f.cboDefaultDocLabel.Text)
            Assert.Equal("Return", f.cboDefaultReturnLabel.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AStoredDepartmentThatNoLongerExistsLeavesTheOtherOptionsLoaded()
        TestDatabase.Connect()
        ' Department "99" is the stored value that no longer exists, while the titles department
        ' is stored as "1".
        modMain.SetOption(Tyler.BirthAndDeath.Options.Keys.Department, "99")
        modMain.SetOption(CSA.Titles.Options.Keys.RecordedTitleDepartment, "1")
        NewMain()
        Using f As New frmOptions
            f.Show()
            ' The unknown department leaves its combo empty, yet the titles combo still loads
            ' "Recording", so one stale value does not stop the rest from loading.
            Assert.Equal("", f.BirthDeathDepartmentComboBox.Text)
            Assert.Equal("Recording", f.TitlesTitleDepartmentCombo.Text)
        End Using
    End Sub

End Class
