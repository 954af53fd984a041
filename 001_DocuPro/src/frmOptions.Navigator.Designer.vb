Partial Class frmOptions
    Inherits DocuproFormTemplate

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Me.Label65.Location = New System.Drawing.Point(22, 59)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(103, 13)
        Me.Label65.TabIndex = 1
        Me.Label65.Text = "Title document type:"
        Me.OptionHeader20.Caption = "Titles Options"
        Me.OptionHeader20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader20.Location = New System.Drawing.Point(9, 22)
        Me.OptionHeader20.Name = "OptionHeader20"
        Me.OptionHeader20.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader20.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(5, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Office Options"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.Navy
        Me.Label59.Location = New System.Drawing.Point(5, 5)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(88, 13)
        Me.Label59.TabIndex = 15
        Me.Label59.Text = "Office Options"
        '
        'Navigator
        '
        Me.Navigator.AllowAnimations = False
        Me.Navigator.Cursor = System.Windows.Forms.Cursors.Default
        Me.Navigator.Items.Add(Me.navPopular)
        Me.Navigator.Items.Add(Me.navReceipting)
        Me.Navigator.Items.Add(Me.navIndexing)
        Me.Navigator.Items.Add(Me.navHolidays)
        Me.Navigator.Items.Add(Me.navPT55)
        Me.Navigator.Items.Add(Me.navDeedClasses)
        Me.Navigator.Items.Add(Me.navLabelsAndReports)
        Me.Navigator.Items.Add(Me.navMortgageRegistration)
        Me.Navigator.Items.Add(Me.naveRecording)
        Me.Navigator.Items.Add(Me.navAutoIndex)
        Me.Navigator.Items.Add(Me.navTitles)
        Me.Navigator.ItemSize = CType(26, PureComponents.ActionSet.Navigators.NavigatorItemSize)
        Me.Navigator.Location = New System.Drawing.Point(2, 12)
        Me.Navigator.Maximalized = True
        Me.Navigator.Name = "Navigator"
        Me.Navigator.NavigatorMinimalizable = False
        Me.Navigator.ShowImages = False
        Me.Navigator.ShowPlusMinus = False
        Me.Navigator.Size = New System.Drawing.Size(136, 416)
        Me.Navigator.TabIndex = 19
        Me.Navigator.Text = "Navigator"
        '
        'navPopular
        '
        Me.navPopular.Expanded = False
        Me.navPopular.Flag = CType(resources.GetObject("navPopular.Flag"), PureComponents.ActionSet.Common.NavigatorsFlag)
        Me.navPopular.Image = Nothing
        Me.navPopular.ScreenTip = CType(resources.GetObject("navPopular.ScreenTip"), PureComponents.ActionSet.Controls.ActionScreenTip)
        Me.navPopular.ShowPlusMinus = False
        Me.navPopular.Text = "Popular"
        '
        'navReceipting
        '
        Me.navReceipting.Expanded = False
        Me.navReceipting.Flag = CType(resources.GetObject("navReceipting.Flag"), PureComponents.ActionSet.Common.NavigatorsFlag)
        Me.navReceipting.Image = Nothing
        Me.navReceipting.ScreenTip = CType(resources.GetObject("navReceipting.ScreenTip"), PureComponents.ActionSet.Controls.ActionScreenTip)
        Me.navReceipting.ShowPlusMinus = False
        Me.navReceipting.Text = "Receipting"
        '
        'navIndexing
        '
        Me.navIndexing.Expanded = False
        Me.navIndexing.Flag = CType(resources.GetObject("navIndexing.Flag"), PureComponents.ActionSet.Common.NavigatorsFlag)
        Me.navIndexing.Image = Nothing
        Me.navIndexing.ScreenTip = CType(resources.GetObject("navIndexing.ScreenTip"), PureComponents.ActionSet.Controls.ActionScreenTip)
        Me.navIndexing.ShowPlusMinus = False
        Me.navIndexing.Text = "Indexing"
        '
        'navHolidays
        '
        Me.navHolidays.Expanded = False
        Me.navHolidays.Flag = CType(resources.GetObject("navHolidays.Flag"), PureComponents.ActionSet.Common.NavigatorsFlag)
        Me.navHolidays.Image = Nothing
        Me.navHolidays.ScreenTip = CType(resources.GetObject("navHolidays.ScreenTip"), PureComponents.ActionSet.Controls.ActionScreenTip)
        Me.navHolidays.ShowPlusMinus = False
        Me.navHolidays.Text = "Holidays"
        '
        'navPT55
        '
        Me.navPT55.Expanded = False
        Me.navPT55.Flag = CType(resources.GetObject("navPT55.Flag"), PureComponents.ActionSet.Common.NavigatorsFlag)
        Me.navPT55.Image = Nothing
        Me.navPT55.ScreenTip = CType(resources.GetObject("navPT55.ScreenTip"), PureComponents.ActionSet.Controls.ActionScreenTip)
        Me.navPT55.ShowPlusMinus = False
        Me.navPT55.Text = "PT-55"
        '
        'navDeedClasses
        '
        Me.navDeedClasses.Expanded = False
        Me.navDeedClasses.Flag = CType(resources.GetObject("navDeedClasses.Flag"), PureComponents.ActionSet.Common.NavigatorsFlag)
        Me.navDeedClasses.Image = Nothing
        Me.navDeedClasses.ScreenTip = CType(resources.GetObject("navDeedClasses.ScreenTip"), PureComponents.ActionSet.Controls.ActionScreenTip)
        Me.navDeedClasses.ShowPlusMinus = False
        Me.navDeedClasses.Text = "Deed Classes"
        '
        'navLabelsAndReports
        '
        Me.navLabelsAndReports.Expanded = False
        Me.navLabelsAndReports.Flag = CType(resources.GetObject("navLabelsAndReports.Flag"), PureComponents.ActionSet.Common.NavigatorsFlag)
        Me.navLabelsAndReports.Image = Nothing
        Me.navLabelsAndReports.ScreenTip = CType(resources.GetObject("navLabelsAndReports.ScreenTip"), PureComponents.ActionSet.Controls.ActionScreenTip)
        Me.navLabelsAndReports.ShowPlusMinus = False
        Me.navLabelsAndReports.Text = "Labels && Reports"
        '
        'navMortgageRegistration
        '
        Me.navMortgageRegistration.Expanded = False
        Me.navMortgageRegistration.Flag = CType(resources.GetObject("navMortgageRegistration.Flag"), PureComponents.ActionSet.Common.NavigatorsFlag)
        Me.navMortgageRegistration.Image = Nothing
        Me.navMortgageRegistration.ScreenTip = CType(resources.GetObject("navMortgageRegistration.ScreenTip"), PureComponents.ActionSet.Controls.ActionScreenTip)
        Me.navMortgageRegistration.ShowPlusMinus = False
        Me.navMortgageRegistration.Text = "Mortgage Registration"
        '
        'naveRecording
        '
        Me.naveRecording.Expanded = False
        Me.naveRecording.Flag = CType(resources.GetObject("naveRecording.Flag"), PureComponents.ActionSet.Common.NavigatorsFlag)
        Me.naveRecording.Image = Nothing
        Me.naveRecording.ScreenTip = CType(resources.GetObject("naveRecording.ScreenTip"), PureComponents.ActionSet.Controls.ActionScreenTip)
        Me.naveRecording.ShowPlusMinus = False
        Me.naveRecording.Text = "eRecording"
        '
        'navAutoIndex
        '
        Me.navAutoIndex.Expanded = False
        Me.navAutoIndex.Flag = CType(resources.GetObject("navAutoIndex.Flag"), PureComponents.ActionSet.Common.NavigatorsFlag)
        Me.navAutoIndex.Image = Nothing
        Me.navAutoIndex.ScreenTip = CType(resources.GetObject("navAutoIndex.ScreenTip"), PureComponents.ActionSet.Controls.ActionScreenTip)
        Me.navAutoIndex.ShowPlusMinus = False
        Me.navAutoIndex.Text = "Auto-Indexing"
        '
        'navTitles
        '
        Me.navTitles.Expanded = False
        Me.navTitles.Flag = CType(resources.GetObject("navTitles.Flag"), PureComponents.ActionSet.Common.NavigatorsFlag)
        Me.navTitles.Image = CType(resources.GetObject("navTitles.Image"), System.Drawing.Image)
        Me.navTitles.ScreenTip = CType(resources.GetObject("navTitles.ScreenTip"), PureComponents.ActionSet.Controls.ActionScreenTip)
        Me.navTitles.ShowPlusMinus = False
        Me.navTitles.Text = "Titles"
        '
        'eRecordingDepartmentLookupRadioButton
        '
        Me.eRecordingDepartmentLookupRadioButton.AutoSize = True
        Me.eRecordingDepartmentLookupRadioButton.Location = New System.Drawing.Point(93, 3)
        Me.eRecordingDepartmentLookupRadioButton.Name = "eRecordingDepartmentLookupRadioButton"
        Me.eRecordingDepartmentLookupRadioButton.Size = New System.Drawing.Size(174, 17)
        Me.eRecordingDepartmentLookupRadioButton.TabIndex = 6
        Me.eRecordingDepartmentLookupRadioButton.Text = "Use Department From Package"
        Me.eRecordingDepartmentLookupRadioButton.UseVisualStyleBackColor = True
        '
        'frmOptions
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(828, 489)
        Me.Controls.Add(Me.Navigator)
        Me.Controls.Add(Me.tabOptions)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Global Options"
        CType(Me.tabOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabOptions.ResumeLayout(False)
        Me.tpGeneral.ResumeLayout(False)
        Me.tpGeneral.PerformLayout()
        CType(Me.iDocDatesGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.txtResourcePath.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.spinMaxDocs.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpReceipting.ResumeLayout(False)
        Me.tpReceipting.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.tpRecording.ResumeLayout(False)
        Me.tpRecording.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        CType(Me.BookLabelTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PageLabelTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VolCertDisplayTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BirthDeathGroupBox.ResumeLayout(False)
        Me.BirthDeathGroupBox.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.txtCustom3Label.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCustom2Label.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCustom1Label.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.txtAssessorNumberMaskTest.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAssessorNumberMask.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpHolidays.ResumeLayout(False)
        Me.tpPT55.ResumeLayout(False)
        Me.tpPT55.PerformLayout()
        Me.gbHeadings.ResumeLayout(False)
        Me.gbHeadings.PerformLayout()
        Me.gbLegal.ResumeLayout(False)
        Me.gbLegal.PerformLayout()
        Me.tpDeedClasses.ResumeLayout(False)
        Me.tpDeedClasses.PerformLayout()
        Me.gbBxHeadings.ResumeLayout(False)
        Me.gbBxHeadings.PerformLayout()
        Me.gbBxLegal.ResumeLayout(False)
        Me.gbBxLegal.PerformLayout()
        Me.tpReports.ResumeLayout(False)
        Me.tpReports.PerformLayout()
        Me.tpMortgageReg.ResumeLayout(False)
        Me.tpMortgageReg.PerformLayout()
        Me.tpeRecording.ResumeLayout(False)
        Me.tpeRecording.PerformLayout()
        Me.eRecordingDepartmentTranslationGroupBox.ResumeLayout(False)
        Me.eRecordingDepartmentTranslationGroupBox.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.tpAutoIndexing.ResumeLayout(False)
        Me.tpAutoIndexing.PerformLayout()
        Me.tpTitles.ResumeLayout(False)
        Me.tpTitles.PerformLayout()
        Me.TitlesFtpOptionGroupBox.ResumeLayout(False)
        Me.TitlesFtpOptionGroupBox.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.Navigator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
