Imports Atalasoft.Imaging.WinControls
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.IO
Imports System.Transactions
Imports System.Windows
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DocuPro.ImportModule.MainModule
Imports DocuProControlLibrary
Imports DocuProIntegration
Imports System.ServiceModel
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils.Drawing

Partial Public Class frmOptions
    Inherits DocuproFormTemplate

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()

        Me.txtCountyName.TabIndex = 40
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(20, 460)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(67, 13)
        Me.Label20.TabIndex = 47
        Me.Label20.Text = "Office name:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(20, 413)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(63, 13)
        Me.Label18.TabIndex = 45
        Me.Label18.Text = "Clerk name:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(20, 366)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(66, 13)
        Me.Label17.TabIndex = 43
        Me.Label17.Text = "County seat:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(20, 272)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(72, 13)
        Me.Label16.TabIndex = 39
        Me.Label16.Text = "County name:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkShowDeptInTitle)
        Me.GroupBox2.Controls.Add(Me.chkAutoLogin)
        Me.GroupBox2.Controls.Add(Me.chkShowUserInTitle)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.txtResourcePath)
        Me.GroupBox2.Location = New System.Drawing.Point(322, 59)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(300, 152)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Setup"
        '
        'chkShowDeptInTitle
        '
        Me.chkShowDeptInTitle.AutoSize = True
        Me.chkShowDeptInTitle.Location = New System.Drawing.Point(18, 115)
        Me.chkShowDeptInTitle.Name = "chkShowDeptInTitle"
        Me.chkShowDeptInTitle.Size = New System.Drawing.Size(164, 17)
        Me.chkShowDeptInTitle.TabIndex = 4
        Me.chkShowDeptInTitle.Text = "Show Department in Title Bar"
        Me.chkShowDeptInTitle.UseVisualStyleBackColor = True
        '
        'chkAutoLogin
        '
        Me.chkAutoLogin.AutoSize = True
        Me.chkAutoLogin.Location = New System.Drawing.Point(18, 69)
        Me.chkAutoLogin.Name = "chkAutoLogin"
        Me.chkAutoLogin.Size = New System.Drawing.Size(96, 17)
        Me.chkAutoLogin.TabIndex = 2
        Me.chkAutoLogin.Text = "Use AutoLogin"
        Me.chkAutoLogin.UseVisualStyleBackColor = True
        '
        'chkShowUserInTitle
        '
        Me.chkShowUserInTitle.AutoSize = True
        Me.chkShowUserInTitle.Location = New System.Drawing.Point(18, 92)
        Me.chkShowUserInTitle.Name = "chkShowUserInTitle"
        Me.chkShowUserInTitle.Size = New System.Drawing.Size(162, 17)
        Me.chkShowUserInTitle.TabIndex = 3
        Me.chkShowUserInTitle.Text = "Show User Name in Title Bar"
        Me.chkShowUserInTitle.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(15, 21)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 16)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Resource Path:"
        '
        'txtResourcePath
        '
        Me.txtResourcePath.Location = New System.Drawing.Point(18, 40)
        Me.txtResourcePath.Name = "txtResourcePath"
        Me.txtResourcePath.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtResourcePath.Properties.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.txtResourcePath.Size = New System.Drawing.Size(263, 20)
        Me.txtResourcePath.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.spinMaxDocs)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Location = New System.Drawing.Point(23, 59)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(290, 61)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Locate Options"
        '
        'spinMaxDocs
        '
        Me.spinMaxDocs.EditValue = New Decimal(New Integer() {50, 0, 0, 0})
        Me.spinMaxDocs.Location = New System.Drawing.Point(190, 21)
        Me.spinMaxDocs.Name = "spinMaxDocs"
        Me.spinMaxDocs.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.spinMaxDocs.Properties.MaxValue = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.spinMaxDocs.Properties.MinValue = New Decimal(New Integer() {50, 0, 0, 0})
        Me.spinMaxDocs.Properties.UseCtrlIncrement = False
        Me.spinMaxDocs.Size = New System.Drawing.Size(82, 20)
        Me.spinMaxDocs.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(15, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(159, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Max return records for searches:"
        '
        'tpReceipting
        '
        Me.tpReceipting.AutoScroll = True
        Me.tpReceipting.AutoScrollMargin = New System.Drawing.Size(0, 20)
        Me.tpReceipting.Controls.Add(Me.cboDateTimeDefaults)
        Me.tpReceipting.Controls.Add(Me.Label110)
        Me.tpReceipting.Controls.Add(Me.ReceiptApplyNextTrackingNumberCheckBox)
        Me.tpReceipting.Controls.Add(Me.chkTrackSuspendedReceipts)
        Me.tpReceipting.Controls.Add(Me.txtNextAvailableTrackingNumber)
        Me.tpReceipting.Controls.Add(Me.Label102)
        Me.tpReceipting.Controls.Add(Me.ReceiptApplyNextPoaNumberCheckBox)
        Me.tpReceipting.Controls.Add(Me.ReceiptApplyNextReceiptNumberCheckBox)
        Me.tpReceipting.Controls.Add(Me.OptionHeader8)
        Me.tpReceipting.Controls.Add(Me.txtRecTimeOffset)
        Me.tpReceipting.Controls.Add(Me.Label2)
        Me.tpReceipting.Controls.Add(Me.cboPayOrderInstrument)
        Me.tpReceipting.Controls.Add(Me.Label81)
        Me.tpReceipting.Controls.Add(Me.txtNextAvailPOANumber)
        Me.tpReceipting.Controls.Add(Me.chkPOASequence)
        Me.tpReceipting.Controls.Add(Me.Label53)
        Me.tpReceipting.Controls.Add(Me.GroupBox9)
        Me.tpReceipting.Controls.Add(Me.GroupBox8)
        Me.tpReceipting.Controls.Add(Me.Label51)
        Me.tpReceipting.Controls.Add(Me.txtNextAvailReceiptNumber)
        Me.tpReceipting.Controls.Add(Me.Label4)
        Me.tpReceipting.Controls.Add(Me.txtReceiptSessionTimeout)
        Me.tpReceipting.Controls.Add(Me.Label1)
        Me.tpReceipting.Controls.Add(Me.chkReceiptSessionTimeout)
        Me.tpReceipting.Name = "tpReceipting"
        Me.tpReceipting.Size = New System.Drawing.Size(675, 388)
        Me.tpReceipting.Tag = "GradientNavigationButton3"
        Me.tpReceipting.Text = "Receipting"
        '
        'cboDateTimeDefaults
        '
        Me.cboDateTimeDefaults.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDateTimeDefaults.FormattingEnabled = True
        Me.cboDateTimeDefaults.Location = New System.Drawing.Point(310, 362)
        Me.cboDateTimeDefaults.Name = "cboDateTimeDefaults"
        Me.cboDateTimeDefaults.Size = New System.Drawing.Size(267, 21)
        Me.cboDateTimeDefaults.TabIndex = 475
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Location = New System.Drawing.Point(307, 345)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(137, 13)
        Me.Label110.TabIndex = 476
        Me.Label110.Text = "Default Date/Time Options:"
        '
        'ReceiptApplyNextTrackingNumberCheckBox
        '
        Me.ReceiptApplyNextTrackingNumberCheckBox.AutoSize = True
        Me.ReceiptApplyNextTrackingNumberCheckBox.Location = New System.Drawing.Point(196, 345)
        Me.ReceiptApplyNextTrackingNumberCheckBox.Name = "ReceiptApplyNextTrackingNumberCheckBox"
        Me.ReceiptApplyNextTrackingNumberCheckBox.Size = New System.Drawing.Size(92, 17)
        Me.ReceiptApplyNextTrackingNumberCheckBox.TabIndex = 473
        Me.ReceiptApplyNextTrackingNumberCheckBox.Text = "Apply Number"
        Me.ReceiptApplyNextTrackingNumberCheckBox.UseVisualStyleBackColor = True
        '
        'chkTrackSuspendedReceipts
        '
        Me.chkTrackSuspendedReceipts.AutoSize = True
        Me.chkTrackSuspendedReceipts.Location = New System.Drawing.Point(21, 275)
        Me.chkTrackSuspendedReceipts.Name = "chkTrackSuspendedReceipts"
        Me.chkTrackSuspendedReceipts.Size = New System.Drawing.Size(234, 17)
        Me.chkTrackSuspendedReceipts.TabIndex = 25
        Me.chkTrackSuspendedReceipts.Text = "Use tracking number for suspended receipts"
        Me.chkTrackSuspendedReceipts.UseVisualStyleBackColor = True
        '
        'txtNextAvailableTrackingNumber
        '
        Me.txtNextAvailableTrackingNumber.Location = New System.Drawing.Point(22, 316)
        Me.txtNextAvailableTrackingNumber.Name = "txtNextAvailableTrackingNumber"
        Me.txtNextAvailableTrackingNumber.Size = New System.Drawing.Size(266, 20)
        Me.txtNextAvailableTrackingNumber.TabIndex = 27
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(19, 300)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(156, 13)
        Me.Label102.TabIndex = 26
        Me.Label102.Text = "Next available tracking number:"
        '
        'ReceiptApplyNextPoaNumberCheckBox
        '
        Me.ReceiptApplyNextPoaNumberCheckBox.AutoSize = True
        Me.ReceiptApplyNextPoaNumberCheckBox.Location = New System.Drawing.Point(196, 250)
        Me.ReceiptApplyNextPoaNumberCheckBox.Name = "ReceiptApplyNextPoaNumberCheckBox"
        Me.ReceiptApplyNextPoaNumberCheckBox.Size = New System.Drawing.Size(92, 17)
        Me.ReceiptApplyNextPoaNumberCheckBox.TabIndex = 469
        Me.ReceiptApplyNextPoaNumberCheckBox.Text = "Apply Number"
        Me.ReceiptApplyNextPoaNumberCheckBox.UseVisualStyleBackColor = True
        '
        'ReceiptApplyNextReceiptNumberCheckBox
        '
        Me.ReceiptApplyNextReceiptNumberCheckBox.AutoSize = True
        Me.ReceiptApplyNextReceiptNumberCheckBox.Location = New System.Drawing.Point(196, 156)
        Me.ReceiptApplyNextReceiptNumberCheckBox.Name = "ReceiptApplyNextReceiptNumberCheckBox"
        Me.ReceiptApplyNextReceiptNumberCheckBox.Size = New System.Drawing.Size(92, 17)
        Me.ReceiptApplyNextReceiptNumberCheckBox.TabIndex = 468
        Me.ReceiptApplyNextReceiptNumberCheckBox.Text = "Apply Number"
        Me.ReceiptApplyNextReceiptNumberCheckBox.UseVisualStyleBackColor = True
        '
        'OptionHeader8
        '
        Me.OptionHeader8.Caption = "Receipting options"
        Me.OptionHeader8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader8.Location = New System.Drawing.Point(9, 22)
        Me.OptionHeader8.Name = "OptionHeader8"
        Me.OptionHeader8.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader8.TabIndex = 79
        '
        'txtRecTimeOffset
        '
        Me.txtRecTimeOffset.Location = New System.Drawing.Point(595, 272)
        Me.txtRecTimeOffset.Name = "txtRecTimeOffset"
        Me.txtRecTimeOffset.Size = New System.Drawing.Size(28, 20)
        Me.txtRecTimeOffset.TabIndex = 33
        Me.txtRecTimeOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(307, 275)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(274, 13)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "Offset record time on receipt items by this many seconds:"
        '
        'cboPayOrderInstrument
        '
        Me.cboPayOrderInstrument.FormattingEnabled = True
        Me.cboPayOrderInstrument.Location = New System.Drawing.Point(310, 316)
        Me.cboPayOrderInstrument.Name = "cboPayOrderInstrument"
        Me.cboPayOrderInstrument.Size = New System.Drawing.Size(267, 21)
        Me.cboPayOrderInstrument.TabIndex = 35
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(307, 300)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(131, 13)
        Me.Label81.TabIndex = 34
        Me.Label81.Text = "Pay Order instrument type:"
        '
        'txtNextAvailPOANumber
        '
        Me.txtNextAvailPOANumber.Location = New System.Drawing.Point(21, 223)
        Me.txtNextAvailPOANumber.Name = "txtNextAvailPOANumber"
        Me.txtNextAvailPOANumber.Size = New System.Drawing.Size(267, 20)
        Me.txtNextAvailPOANumber.TabIndex = 24
        '
        'chkPOASequence
        '
        Me.chkPOASequence.AutoSize = True
        Me.chkPOASequence.Location = New System.Drawing.Point(21, 183)
        Me.chkPOASequence.Name = "chkPOASequence"
        Me.chkPOASequence.Size = New System.Drawing.Size(228, 17)
        Me.chkPOASequence.TabIndex = 22
        Me.chkPOASequence.Text = "Use a different sequence for POA numbers"
        Me.chkPOASequence.UseVisualStyleBackColor = True
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(18, 207)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(140, 13)
        Me.Label53.TabIndex = 23
        Me.Label53.Text = "Next available POA number:"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.txtIndexedPages)
        Me.GroupBox9.Controls.Add(Me.Label52)
        Me.GroupBox9.Controls.Add(Me.cboInstrumentType)
        Me.GroupBox9.Controls.Add(Me.radChange)
        Me.GroupBox9.Controls.Add(Me.radDelete)
        Me.GroupBox9.Location = New System.Drawing.Point(310, 74)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(315, 115)
        Me.GroupBox9.TabIndex = 30
        Me.GroupBox9.TabStop = False
        '
        'txtIndexedPages
        '
        Me.txtIndexedPages.Location = New System.Drawing.Point(203, 90)
        Me.txtIndexedPages.Name = "txtIndexedPages"
        Me.txtIndexedPages.Size = New System.Drawing.Size(36, 20)
        Me.txtIndexedPages.TabIndex = 4
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(44, 93)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(157, 13)
        Me.Label52.TabIndex = 3
        Me.Label52.Text = "Set number of indexed pages to"
        '
        'cboInstrumentType
        '
        Me.cboInstrumentType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInstrumentType.FormattingEnabled = True
        Me.cboInstrumentType.Location = New System.Drawing.Point(45, 62)
        Me.cboInstrumentType.Name = "cboInstrumentType"
        Me.cboInstrumentType.Size = New System.Drawing.Size(194, 21)
        Me.cboInstrumentType.TabIndex = 2
        '
        'radChange
        '
        Me.radChange.AutoSize = True
        Me.radChange.Location = New System.Drawing.Point(18, 40)
        Me.radChange.Name = "radChange"
        Me.radChange.Size = New System.Drawing.Size(233, 17)
        Me.radChange.TabIndex = 1
        Me.radChange.TabStop = True
        Me.radChange.Text = "Remove indexing and change instrument to:"
        Me.radChange.UseVisualStyleBackColor = True
        '
        'radDelete
        '
        Me.radDelete.AutoSize = True
        Me.radDelete.Location = New System.Drawing.Point(18, 17)
        Me.radDelete.Name = "radDelete"
        Me.radDelete.Size = New System.Drawing.Size(183, 17)
        Me.radDelete.TabIndex = 0
        Me.radDelete.TabStop = True
        Me.radDelete.Text = "Delete the associated documents"
        Me.radDelete.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.radAlways)
        Me.GroupBox8.Controls.Add(Me.radPrompt)
        Me.GroupBox8.Location = New System.Drawing.Point(310, 193)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(315, 66)
        Me.GroupBox8.TabIndex = 31
        Me.GroupBox8.TabStop = False
        '
        'radAlways
        '
        Me.radAlways.AutoSize = True
        Me.radAlways.Location = New System.Drawing.Point(18, 39)
        Me.radAlways.Name = "radAlways"
        Me.radAlways.Size = New System.Drawing.Size(179, 17)
        Me.radAlways.TabIndex = 1
        Me.radAlways.TabStop = True
        Me.radAlways.Text = "Always perform the above action"
        Me.radAlways.UseVisualStyleBackColor = True
        '
        'radPrompt
        '
        Me.radPrompt.AutoSize = True
        Me.radPrompt.Location = New System.Drawing.Point(18, 16)
        Me.radPrompt.Name = "radPrompt"
        Me.radPrompt.Size = New System.Drawing.Size(267, 17)
        Me.radPrompt.TabIndex = 0
        Me.radPrompt.TabStop = True
        Me.radPrompt.Text = "Prompt the user before performing the above action"
        Me.radPrompt.UseVisualStyleBackColor = True
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(307, 60)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(188, 13)
        Me.Label51.TabIndex = 29
        Me.Label51.Text = "When an item is voided from a receipt:"
        '
        'txtNextAvailReceiptNumber
        '
        Me.txtNextAvailReceiptNumber.Location = New System.Drawing.Point(21, 129)
        Me.txtNextAvailReceiptNumber.Name = "txtNextAvailReceiptNumber"
        Me.txtNextAvailReceiptNumber.Size = New System.Drawing.Size(267, 20)
        Me.txtNextAvailReceiptNumber.TabIndex = 21
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(18, 113)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(150, 13)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Next available receipt number:"
        '
        'txtReceiptSessionTimeout
        '
        Me.txtReceiptSessionTimeout.Location = New System.Drawing.Point(171, 82)
        Me.txtReceiptSessionTimeout.Name = "txtReceiptSessionTimeout"
        Me.txtReceiptSessionTimeout.Size = New System.Drawing.Size(117, 20)
        Me.txtReceiptSessionTimeout.TabIndex = 19
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(42, 85)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(123, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Login good for (minutes):"
        '
        'chkReceiptSessionTimeout
        '
        Me.chkReceiptSessionTimeout.AutoSize = True
        Me.chkReceiptSessionTimeout.Location = New System.Drawing.Point(22, 59)
        Me.chkReceiptSessionTimeout.Name = "chkReceiptSessionTimeout"
        Me.chkReceiptSessionTimeout.Size = New System.Drawing.Size(209, 17)
        Me.chkReceiptSessionTimeout.TabIndex = 17
        Me.chkReceiptSessionTimeout.Text = "Enable session timeout on receipt login"
        Me.chkReceiptSessionTimeout.UseVisualStyleBackColor = True
        '
        'tpRecording
        '
        Me.tpRecording.AutoScroll = True
        Me.tpRecording.AutoScrollMargin = New System.Drawing.Size(0, 20)
        Me.tpRecording.Controls.Add(Me.LegalPageRecallCheckBox)
        Me.tpRecording.Controls.Add(Me.GroupBox14)
        Me.tpRecording.Controls.Add(Me.BirthDeathGroupBox)
        Me.tpRecording.Controls.Add(Me.GroupBox13)
        Me.tpRecording.Controls.Add(Me.OptionHeader4)
        Me.tpRecording.Controls.Add(Me.OptionHeader3)
        Me.tpRecording.Controls.Add(Me.OptionHeader2)
        Me.tpRecording.Controls.Add(Me.GroupBox4)
        Me.tpRecording.Controls.Add(Me.OptionHeader1)
        Me.tpRecording.Controls.Add(Me.GroupBox12)
        Me.tpRecording.Controls.Add(Me.GroupBox11)
        Me.tpRecording.Controls.Add(Me.GroupBox10)
        Me.tpRecording.Controls.Add(Me.GroupBox5)
        Me.tpRecording.Controls.Add(Me.GroupControl1)
        Me.tpRecording.Controls.Add(Me.GroupControl2)
        Me.tpRecording.Controls.Add(Me.chkAutoEnterPartiesFromCodes)
        Me.tpRecording.Controls.Add(Me.GroupBox7)
        Me.tpRecording.Controls.Add(Me.GroupBox6)
        Me.tpRecording.Controls.Add(Me.GroupBox3)
        Me.tpRecording.Name = "tpRecording"
        Me.tpRecording.Size = New System.Drawing.Size(675, 388)
        Me.tpRecording.Tag = "GradientNavigationButton5"
        Me.tpRecording.Text = "Indexing"
        '
        'LegalPageRecallCheckBox
        '
        Me.LegalPageRecallCheckBox.AutoSize = True
        Me.LegalPageRecallCheckBox.Location = New System.Drawing.Point(35, 848)
        Me.LegalPageRecallCheckBox.Name = "LegalPageRecallCheckBox"
        Me.LegalPageRecallCheckBox.Size = New System.Drawing.Size(329, 17)
        Me.LegalPageRecallCheckBox.TabIndex = 46
        Me.LegalPageRecallCheckBox.Text = "Automatically return to saved page when selecting legal records."
        Me.LegalPageRecallCheckBox.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Label117)
        Me.GroupBox14.Controls.Add(Me.Label118)
        Me.GroupBox14.Controls.Add(Me.BookLabelTextEdit)
        Me.GroupBox14.Controls.Add(Me.PageLabelTextEdit)
        Me.GroupBox14.Controls.Add(Me.IndexVolCertCheckBox)
        Me.GroupBox14.Controls.Add(Me.IndexVolCertLabel)
        Me.GroupBox14.Controls.Add(Me.VolCertDisplayTextEdit)
        Me.GroupBox14.Location = New System.Drawing.Point(19, 1090)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(296, 163)
        Me.GroupBox14.TabIndex = 51
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Custom Labels"
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Location = New System.Drawing.Point(76, 40)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(35, 13)
        Me.Label117.TabIndex = 91
        Me.Label117.Text = "Book:"
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Location = New System.Drawing.Point(76, 68)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(35, 13)
        Me.Label118.TabIndex = 90
        Me.Label118.Text = "Page:"
        '
        'BookLabelTextEdit
        '
        Me.BookLabelTextEdit.Location = New System.Drawing.Point(127, 37)
        Me.BookLabelTextEdit.Name = "BookLabelTextEdit"
        Me.BookLabelTextEdit.Properties.MaxLength = 12
        Me.BookLabelTextEdit.Size = New System.Drawing.Size(156, 20)
        Me.BookLabelTextEdit.TabIndex = 1
        '
        'PageLabelTextEdit
        '
        Me.PageLabelTextEdit.Location = New System.Drawing.Point(127, 65)
        Me.PageLabelTextEdit.Name = "PageLabelTextEdit"
        Me.PageLabelTextEdit.Properties.MaxLength = 12
        Me.PageLabelTextEdit.Size = New System.Drawing.Size(156, 20)
        Me.PageLabelTextEdit.TabIndex = 2
        '
        'IndexVolCertCheckBox
        '
        Me.IndexVolCertCheckBox.AutoSize = True
        Me.IndexVolCertCheckBox.Location = New System.Drawing.Point(11, 105)
        Me.IndexVolCertCheckBox.Name = "IndexVolCertCheckBox"
        Me.IndexVolCertCheckBox.Size = New System.Drawing.Size(260, 17)
        Me.IndexVolCertCheckBox.TabIndex = 3
        Me.IndexVolCertCheckBox.Text = "Include identifier (Volume, Cert, etc...) for Indexing"
        Me.IndexVolCertCheckBox.UseVisualStyleBackColor = True
        '
        'IndexVolCertLabel
        '
        Me.IndexVolCertLabel.AutoSize = True
        Me.IndexVolCertLabel.Enabled = False
        Me.IndexVolCertLabel.Location = New System.Drawing.Point(26, 131)
        Me.IndexVolCertLabel.Name = "IndexVolCertLabel"
        Me.IndexVolCertLabel.Size = New System.Drawing.Size(85, 13)
        Me.IndexVolCertLabel.TabIndex = 85
        Me.IndexVolCertLabel.Text = "Identifier display:"
        '
        'VolCertDisplayTextEdit
        '
        Me.VolCertDisplayTextEdit.Enabled = False
        Me.VolCertDisplayTextEdit.Location = New System.Drawing.Point(127, 128)
        Me.VolCertDisplayTextEdit.Name = "VolCertDisplayTextEdit"
        Me.VolCertDisplayTextEdit.Properties.MaxLength = 12
        Me.VolCertDisplayTextEdit.Size = New System.Drawing.Size(156, 20)
        Me.VolCertDisplayTextEdit.TabIndex = 4
        '
        'BirthDeathGroupBox
        '
        Me.BirthDeathGroupBox.Controls.Add(Me.BirthDeathDepartmentComboBox)
        Me.BirthDeathGroupBox.Controls.Add(Me.Label116)
        Me.BirthDeathGroupBox.Controls.Add(Me.DeathInstrumentComboBox)
        Me.BirthDeathGroupBox.Controls.Add(Me.BirthInstrumentComboBox)
        Me.BirthDeathGroupBox.Controls.Add(Me.Label115)
        Me.BirthDeathGroupBox.Controls.Add(Me.Label114)
        Me.BirthDeathGroupBox.Location = New System.Drawing.Point(333, 1090)
        Me.BirthDeathGroupBox.Name = "BirthDeathGroupBox"
        Me.BirthDeathGroupBox.Size = New System.Drawing.Size(284, 163)
        Me.BirthDeathGroupBox.TabIndex = 53
        Me.BirthDeathGroupBox.TabStop = False
        Me.BirthDeathGroupBox.Text = "Birth && Death"
        '
        'BirthDeathDepartmentComboBox
        '
        Me.BirthDeathDepartmentComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.BirthDeathDepartmentComboBox.FormattingEnabled = True
        Me.BirthDeathDepartmentComboBox.Location = New System.Drawing.Point(34, 37)
        Me.BirthDeathDepartmentComboBox.Name = "BirthDeathDepartmentComboBox"
        Me.BirthDeathDepartmentComboBox.Size = New System.Drawing.Size(205, 21)
        Me.BirthDeathDepartmentComboBox.TabIndex = 0
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Location = New System.Drawing.Point(26, 21)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(65, 13)
        Me.Label116.TabIndex = 89
        Me.Label116.Text = "Department:"
        '
        'DeathInstrumentComboBox
        '
        Me.DeathInstrumentComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DeathInstrumentComboBox.FormattingEnabled = True
        Me.DeathInstrumentComboBox.Location = New System.Drawing.Point(34, 125)
        Me.DeathInstrumentComboBox.Name = "DeathInstrumentComboBox"
        Me.DeathInstrumentComboBox.Size = New System.Drawing.Size(205, 21)
        Me.DeathInstrumentComboBox.TabIndex = 2
        '
        'BirthInstrumentComboBox
        '
        Me.BirthInstrumentComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.BirthInstrumentComboBox.FormattingEnabled = True
        Me.BirthInstrumentComboBox.Location = New System.Drawing.Point(34, 81)
        Me.BirthInstrumentComboBox.Name = "BirthInstrumentComboBox"
        Me.BirthInstrumentComboBox.Size = New System.Drawing.Size(205, 21)
        Me.BirthInstrumentComboBox.TabIndex = 1
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Location = New System.Drawing.Point(26, 109)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(91, 13)
        Me.Label115.TabIndex = 87
        Me.Label115.Text = "Death Instrument:"
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Location = New System.Drawing.Point(26, 65)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(83, 13)
        Me.Label114.TabIndex = 86
        Me.Label114.Text = "Birth Instrument:"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.txtRgeDigits)
        Me.GroupBox13.Controls.Add(Me.Label55)
        Me.GroupBox13.Controls.Add(Me.txtTwpDigits)
        Me.GroupBox13.Controls.Add(Me.Label15)
        Me.GroupBox13.Location = New System.Drawing.Point(19, 766)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(296, 74)
        Me.GroupBox13.TabIndex = 45
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Rural Legal Formatting"
        '
        'txtRgeDigits
        '
        Me.txtRgeDigits.Location = New System.Drawing.Point(204, 46)
        Me.txtRgeDigits.Name = "txtRgeDigits"
        Me.txtRgeDigits.Size = New System.Drawing.Size(29, 20)
        Me.txtRgeDigits.TabIndex = 3
        Me.txtRgeDigits.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(20, 45)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(161, 13)
        Me.Label55.TabIndex = 2
        Me.Label55.Text = "Maximum number of range digits:"
        '
        'txtTwpDigits
        '
        Me.txtTwpDigits.Location = New System.Drawing.Point(204, 21)
        Me.txtTwpDigits.Name = "txtTwpDigits"
        Me.txtTwpDigits.Size = New System.Drawing.Size(29, 20)
        Me.txtTwpDigits.TabIndex = 1
        Me.txtTwpDigits.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(20, 22)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(176, 13)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Maximum number of township digits:"
        '
        'OptionHeader4
        '
        Me.OptionHeader4.Caption = "Setup options"
        Me.OptionHeader4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader4.Location = New System.Drawing.Point(9, 879)
        Me.OptionHeader4.Name = "OptionHeader4"
        Me.OptionHeader4.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader4.TabIndex = 83
        '
        'OptionHeader3
        '
        Me.OptionHeader3.Caption = "Legal options"
        Me.OptionHeader3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader3.Location = New System.Drawing.Point(9, 538)
        Me.OptionHeader3.Name = "OptionHeader3"
        Me.OptionHeader3.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader3.TabIndex = 82
        '
        'OptionHeader2
        '
        Me.OptionHeader2.Caption = "Direct indexing options"
        Me.OptionHeader2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader2.Location = New System.Drawing.Point(9, 395)
        Me.OptionHeader2.Name = "OptionHeader2"
        Me.OptionHeader2.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader2.TabIndex = 81
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkVerifyLotsAndBlocks)
        Me.GroupBox4.Controls.Add(Me.radSubOnly)
        Me.GroupBox4.Controls.Add(Me.radCitySub)
        Me.GroupBox4.Location = New System.Drawing.Point(333, 741)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(284, 99)
        Me.GroupBox4.TabIndex = 48
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Subdivision Options"
        '
        'chkVerifyLotsAndBlocks
        '
        Me.chkVerifyLotsAndBlocks.AutoSize = True
        Me.chkVerifyLotsAndBlocks.Location = New System.Drawing.Point(18, 69)
        Me.chkVerifyLotsAndBlocks.Name = "chkVerifyLotsAndBlocks"
        Me.chkVerifyLotsAndBlocks.Size = New System.Drawing.Size(212, 17)
        Me.chkVerifyLotsAndBlocks.TabIndex = 2
        Me.chkVerifyLotsAndBlocks.Text = "Verify that Block/Lot combinations exist"
        Me.chkVerifyLotsAndBlocks.UseVisualStyleBackColor = True
        '
        'radSubOnly
        '
        Me.radSubOnly.AutoSize = True
        Me.radSubOnly.Location = New System.Drawing.Point(18, 46)
        Me.radSubOnly.Name = "radSubOnly"
        Me.radSubOnly.Size = New System.Drawing.Size(101, 17)
        Me.radSubOnly.TabIndex = 1
        Me.radSubOnly.TabStop = True
        Me.radSubOnly.Text = "Subdivision only"
        Me.radSubOnly.UseVisualStyleBackColor = True
        '
        'radCitySub
        '
        Me.radCitySub.AutoSize = True
        Me.radCitySub.Location = New System.Drawing.Point(18, 23)
        Me.radCitySub.Name = "radCitySub"
        Me.radCitySub.Size = New System.Drawing.Size(101, 17)
        Me.radCitySub.TabIndex = 0
        Me.radCitySub.TabStop = True
        Me.radCitySub.Text = "City/Subdivision"
        Me.radCitySub.UseVisualStyleBackColor = True
        '
        'OptionHeader1
        '
        Me.OptionHeader1.Caption = "Indexing options"
        Me.OptionHeader1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader1.Location = New System.Drawing.Point(9, 22)
        Me.OptionHeader1.Name = "OptionHeader1"
        Me.OptionHeader1.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader1.TabIndex = 80
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.chkShowCollateral)
        Me.GroupBox12.Controls.Add(Me.chkShowAssessor)
        Me.GroupBox12.Controls.Add(Me.chkShowExtended)
        Me.GroupBox12.Controls.Add(Me.chkShowLegals)
        Me.GroupBox12.Controls.Add(Me.chkShowRelating)
        Me.GroupBox12.Controls.Add(Me.chkShowFees)
        Me.GroupBox12.Controls.Add(Me.chkShowMain)
        Me.GroupBox12.Location = New System.Drawing.Point(333, 916)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(284, 168)
        Me.GroupBox12.TabIndex = 52
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Show Indexing Tabs"
        '
        'chkShowCollateral
        '
        Me.chkShowCollateral.AutoSize = True
        Me.chkShowCollateral.Location = New System.Drawing.Point(29, 139)
        Me.chkShowCollateral.Name = "chkShowCollateral"
        Me.chkShowCollateral.Size = New System.Drawing.Size(69, 17)
        Me.chkShowCollateral.TabIndex = 53
        Me.chkShowCollateral.Text = "Collateral"
        Me.chkShowCollateral.UseVisualStyleBackColor = True
        '
        'chkShowAssessor
        '
        Me.chkShowAssessor.AutoSize = True
        Me.chkShowAssessor.Location = New System.Drawing.Point(29, 119)
        Me.chkShowAssessor.Name = "chkShowAssessor"
        Me.chkShowAssessor.Size = New System.Drawing.Size(68, 17)
        Me.chkShowAssessor.TabIndex = 52
        Me.chkShowAssessor.Text = "Assessor"
        Me.chkShowAssessor.UseVisualStyleBackColor = True
        '
        'chkShowExtended
        '
        Me.chkShowExtended.AutoSize = True
        Me.chkShowExtended.Location = New System.Drawing.Point(29, 99)
        Me.chkShowExtended.Name = "chkShowExtended"
        Me.chkShowExtended.Size = New System.Drawing.Size(101, 17)
        Me.chkShowExtended.TabIndex = 51
        Me.chkShowExtended.Text = "Extended Fields"
        Me.chkShowExtended.UseVisualStyleBackColor = True
        '
        'chkShowLegals
        '
        Me.chkShowLegals.AutoSize = True
        Me.chkShowLegals.Location = New System.Drawing.Point(29, 79)
        Me.chkShowLegals.Name = "chkShowLegals"
        Me.chkShowLegals.Size = New System.Drawing.Size(57, 17)
        Me.chkShowLegals.TabIndex = 50
        Me.chkShowLegals.Text = "Legals"
        Me.chkShowLegals.UseVisualStyleBackColor = True
        '
        'chkShowRelating
        '
        Me.chkShowRelating.AutoSize = True
        Me.chkShowRelating.Location = New System.Drawing.Point(29, 59)
        Me.chkShowRelating.Name = "chkShowRelating"
        Me.chkShowRelating.Size = New System.Drawing.Size(65, 17)
        Me.chkShowRelating.TabIndex = 49
        Me.chkShowRelating.Text = "Relating"
        Me.chkShowRelating.UseVisualStyleBackColor = True
        '
        'chkShowFees
        '
        Me.chkShowFees.AutoSize = True
        Me.chkShowFees.Location = New System.Drawing.Point(29, 39)
        Me.chkShowFees.Name = "chkShowFees"
        Me.chkShowFees.Size = New System.Drawing.Size(49, 17)
        Me.chkShowFees.TabIndex = 48
        Me.chkShowFees.Text = "Fees"
        Me.chkShowFees.UseVisualStyleBackColor = True
        '
        'chkShowMain
        '
        Me.chkShowMain.AutoSize = True
        Me.chkShowMain.Location = New System.Drawing.Point(29, 19)
        Me.chkShowMain.Name = "chkShowMain"
        Me.chkShowMain.Size = New System.Drawing.Size(49, 17)
        Me.chkShowMain.TabIndex = 47
        Me.chkShowMain.Text = "Main"
        Me.chkShowMain.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.chkWorkflow)
        Me.GroupBox11.Controls.Add(Me.chkExtFieldSet)
        Me.GroupBox11.Controls.Add(Me.chkBookType)
        Me.GroupBox11.Controls.Add(Me.chkInstCode)
        Me.GroupBox11.Controls.Add(Me.chkFeeStructure)
        Me.GroupBox11.Location = New System.Drawing.Point(19, 916)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(296, 168)
        Me.GroupBox11.TabIndex = 50
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Required Instrument Fields"
        '
        'chkWorkflow
        '
        Me.chkWorkflow.AutoSize = True
        Me.chkWorkflow.Location = New System.Drawing.Point(34, 99)
        Me.chkWorkflow.Name = "chkWorkflow"
        Me.chkWorkflow.Size = New System.Drawing.Size(113, 17)
        Me.chkWorkflow.TabIndex = 4
        Me.chkWorkflow.Text = "Workflow Schema"
        Me.chkWorkflow.UseVisualStyleBackColor = True
        '
        'chkExtFieldSet
        '
        Me.chkExtFieldSet.AutoSize = True
        Me.chkExtFieldSet.Location = New System.Drawing.Point(34, 79)
        Me.chkExtFieldSet.Name = "chkExtFieldSet"
        Me.chkExtFieldSet.Size = New System.Drawing.Size(115, 17)
        Me.chkExtFieldSet.TabIndex = 3
        Me.chkExtFieldSet.Text = "Extended Field Set"
        Me.chkExtFieldSet.UseVisualStyleBackColor = True
        '
        'chkBookType
        '
        Me.chkBookType.AutoSize = True
        Me.chkBookType.Location = New System.Drawing.Point(34, 59)
        Me.chkBookType.Name = "chkBookType"
        Me.chkBookType.Size = New System.Drawing.Size(78, 17)
        Me.chkBookType.TabIndex = 2
        Me.chkBookType.Text = "Book Type"
        Me.chkBookType.UseVisualStyleBackColor = True
        '
        'chkInstCode
        '
        Me.chkInstCode.AutoSize = True
        Me.chkInstCode.Location = New System.Drawing.Point(34, 39)
        Me.chkInstCode.Name = "chkInstCode"
        Me.chkInstCode.Size = New System.Drawing.Size(103, 17)
        Me.chkInstCode.TabIndex = 1
        Me.chkInstCode.Text = "Instrument Code"
        Me.chkInstCode.UseVisualStyleBackColor = True
        '
        'chkFeeStructure
        '
        Me.chkFeeStructure.AutoSize = True
        Me.chkFeeStructure.Location = New System.Drawing.Point(34, 19)
        Me.chkFeeStructure.Name = "chkFeeStructure"
        Me.chkFeeStructure.Size = New System.Drawing.Size(90, 17)
        Me.chkFeeStructure.TabIndex = 0
        Me.chkFeeStructure.Text = "Fee Structure"
        Me.chkFeeStructure.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.radDINoDefault)
        Me.GroupBox10.Controls.Add(Me.txtDefaultRecTime)
        Me.GroupBox10.Controls.Add(Me.radDIDefaultRecTime)
        Me.GroupBox10.Controls.Add(Me.radDIRecTimeNow)
        Me.GroupBox10.Location = New System.Drawing.Point(366, 428)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(251, 85)
        Me.GroupBox10.TabIndex = 43
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Record Time"
        '
        'radDINoDefault
        '
        Me.radDINoDefault.AutoSize = True
        Me.radDINoDefault.Location = New System.Drawing.Point(15, 60)
        Me.radDINoDefault.Name = "radDINoDefault"
        Me.radDINoDefault.Size = New System.Drawing.Size(129, 17)
        Me.radDINoDefault.TabIndex = 4
        Me.radDINoDefault.TabStop = True
        Me.radDINoDefault.Text = "No default record time"
        Me.radDINoDefault.UseVisualStyleBackColor = True
        '
        'txtDefaultRecTime
        '
        Me.txtDefaultRecTime.Location = New System.Drawing.Point(142, 40)
        Me.txtDefaultRecTime.Name = "txtDefaultRecTime"
        Me.txtDefaultRecTime.Size = New System.Drawing.Size(75, 20)
        Me.txtDefaultRecTime.TabIndex = 2
        '
        'radDIDefaultRecTime
        '
        Me.radDIDefaultRecTime.AutoSize = True
        Me.radDIDefaultRecTime.Location = New System.Drawing.Point(15, 40)
        Me.radDIDefaultRecTime.Name = "radDIDefaultRecTime"
        Me.radDIDefaultRecTime.Size = New System.Drawing.Size(122, 17)
        Me.radDIDefaultRecTime.TabIndex = 3
        Me.radDIDefaultRecTime.TabStop = True
        Me.radDIDefaultRecTime.Text = "Default to this value:"
        Me.radDIDefaultRecTime.UseVisualStyleBackColor = True
        '
        'radDIRecTimeNow
        '
        Me.radDIRecTimeNow.AutoSize = True
        Me.radDIRecTimeNow.Location = New System.Drawing.Point(15, 19)
        Me.radDIRecTimeNow.Name = "radDIRecTimeNow"
        Me.radDIRecTimeNow.Size = New System.Drawing.Size(173, 17)
        Me.radDIRecTimeNow.TabIndex = 0
        Me.radDIRecTimeNow.TabStop = True
        Me.radDIRecTimeNow.Text = "Default to the current date/time"
        Me.radDIRecTimeNow.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chkDIPrintLabels)
        Me.GroupBox5.Controls.Add(Me.chkDIDefaultRecTime)
        Me.GroupBox5.Controls.Add(Me.chkWorkflowBypass)
        Me.GroupBox5.Location = New System.Drawing.Point(19, 428)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(341, 85)
        Me.GroupBox5.TabIndex = 42
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Options"
        '
        'chkDIPrintLabels
        '
        Me.chkDIPrintLabels.AutoSize = True
        Me.chkDIPrintLabels.Location = New System.Drawing.Point(16, 40)
        Me.chkDIPrintLabels.Name = "chkDIPrintLabels"
        Me.chkDIPrintLabels.Size = New System.Drawing.Size(203, 17)
        Me.chkDIPrintLabels.TabIndex = 3
        Me.chkDIPrintLabels.Text = "Print label after saving new document"
        Me.chkDIPrintLabels.UseVisualStyleBackColor = True
        '
        'chkDIDefaultRecTime
        '
        Me.chkDIDefaultRecTime.Location = New System.Drawing.Point(16, 60)
        Me.chkDIDefaultRecTime.Name = "chkDIDefaultRecTime"
        Me.chkDIDefaultRecTime.Size = New System.Drawing.Size(207, 19)
        Me.chkDIDefaultRecTime.TabIndex = 1
        Me.chkDIDefaultRecTime.Text = "Default Record Time to this value:"
        Me.chkDIDefaultRecTime.UseVisualStyleBackColor = True
        Me.chkDIDefaultRecTime.Visible = False
        '
        'chkWorkflowBypass
        '
        Me.chkWorkflowBypass.AutoSize = True
        Me.chkWorkflowBypass.Location = New System.Drawing.Point(16, 18)
        Me.chkWorkflowBypass.Name = "chkWorkflowBypass"
        Me.chkWorkflowBypass.Size = New System.Drawing.Size(316, 17)
        Me.chkWorkflowBypass.TabIndex = 0
        Me.chkWorkflowBypass.Text = "Leave Direct Indexed documents out of the workflow process"
        Me.chkWorkflowBypass.UseVisualStyleBackColor = True
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.chkDisplayLegal3)
        Me.GroupControl1.Controls.Add(Me.chkDisplayLegal2)
        Me.GroupControl1.Controls.Add(Me.chkDisplayLegal1)
        Me.GroupControl1.Controls.Add(Me.txtCustom3Label)
        Me.GroupControl1.Controls.Add(Me.txtCustom2Label)
        Me.GroupControl1.Controls.Add(Me.txtCustom1Label)
        Me.GroupControl1.Location = New System.Drawing.Point(333, 573)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(284, 162)
        Me.GroupControl1.TabIndex = 47
        Me.GroupControl1.Text = "Custom Legal Fields"
        '
        'chkDisplayLegal3
        '
        Me.chkDisplayLegal3.AutoSize = True
        Me.chkDisplayLegal3.Location = New System.Drawing.Point(16, 109)
        Me.chkDisplayLegal3.Name = "chkDisplayLegal3"
        Me.chkDisplayLegal3.Size = New System.Drawing.Size(94, 17)
        Me.chkDisplayLegal3.TabIndex = 4
        Me.chkDisplayLegal3.Text = "Display field 3:"
        Me.chkDisplayLegal3.UseVisualStyleBackColor = True
        '
        'chkDisplayLegal2
        '
        Me.chkDisplayLegal2.AutoSize = True
        Me.chkDisplayLegal2.Location = New System.Drawing.Point(16, 66)
        Me.chkDisplayLegal2.Name = "chkDisplayLegal2"
        Me.chkDisplayLegal2.Size = New System.Drawing.Size(94, 17)
        Me.chkDisplayLegal2.TabIndex = 2
        Me.chkDisplayLegal2.Text = "Display field 2:"
        Me.chkDisplayLegal2.UseVisualStyleBackColor = True
        '
        'chkDisplayLegal1
        '
        Me.chkDisplayLegal1.AutoSize = True
        Me.chkDisplayLegal1.Location = New System.Drawing.Point(16, 20)
        Me.chkDisplayLegal1.Name = "chkDisplayLegal1"
        Me.chkDisplayLegal1.Size = New System.Drawing.Size(94, 17)
        Me.chkDisplayLegal1.TabIndex = 0
        Me.chkDisplayLegal1.Text = "Display field 1:"
        Me.chkDisplayLegal1.UseVisualStyleBackColor = True
        '
        'txtCustom3Label
        '
        Me.txtCustom3Label.Location = New System.Drawing.Point(16, 130)
    End Sub

#End Region

End Class
