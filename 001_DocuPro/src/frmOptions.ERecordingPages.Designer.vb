Partial Class frmOptions
    Inherits DocuproFormTemplate

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Me.txtBxNotesHeader.Size = New System.Drawing.Size(124, 20)
        Me.txtBxNotesHeader.TabIndex = 17
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(11, 230)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(38, 13)
        Me.Label50.TabIndex = 16
        Me.Label50.Text = "Notes:"
        Me.txtBxLegalHeader.Location = New System.Drawing.Point(55, 201)
        Me.txtBxLegalHeader.Name = "txtBxLegalHeader"
        Me.txtBxLegalHeader.Size = New System.Drawing.Size(124, 20)
        Me.txtBxLegalHeader.TabIndex = 15
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(13, 204)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(36, 13)
        Me.Label49.TabIndex = 14
        Me.Label49.Text = "Legal:"
        Me.txtBxSecHeader.Location = New System.Drawing.Point(55, 175)
        Me.txtBxSecHeader.Name = "txtBxSecHeader"
        Me.txtBxSecHeader.Size = New System.Drawing.Size(124, 20)
        Me.txtBxSecHeader.TabIndex = 13
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(20, 178)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(29, 13)
        Me.Label48.TabIndex = 12
        Me.Label48.Text = "Sec:"
        Me.txtBxRgeHeader.Location = New System.Drawing.Point(55, 149)
        Me.txtBxRgeHeader.Name = "txtBxRgeHeader"
        Me.txtBxRgeHeader.Size = New System.Drawing.Size(124, 20)
        Me.txtBxRgeHeader.TabIndex = 11
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(19, 152)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(30, 13)
        Me.Label47.TabIndex = 10
        Me.Label47.Text = "Rge:"
        Me.txtBxTwpHeader.Location = New System.Drawing.Point(55, 123)
        Me.txtBxTwpHeader.Name = "txtBxTwpHeader"
        Me.txtBxTwpHeader.Size = New System.Drawing.Size(124, 20)
        Me.txtBxTwpHeader.TabIndex = 9
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(18, 126)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(31, 13)
        Me.Label46.TabIndex = 8
        Me.Label46.Text = "Twp:"
        Me.txtBxSubHeader.Location = New System.Drawing.Point(55, 97)
        Me.txtBxSubHeader.Name = "txtBxSubHeader"
        Me.txtBxSubHeader.Size = New System.Drawing.Size(124, 20)
        Me.txtBxSubHeader.TabIndex = 7
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(20, 100)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(29, 13)
        Me.Label45.TabIndex = 6
        Me.Label45.Text = "Sub:"
        Me.txtBxCityHeader.Location = New System.Drawing.Point(55, 71)
        Me.txtBxCityHeader.Name = "txtBxCityHeader"
        Me.txtBxCityHeader.Size = New System.Drawing.Size(124, 20)
        Me.txtBxCityHeader.TabIndex = 5
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(22, 74)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(27, 13)
        Me.Label44.TabIndex = 4
        Me.Label44.Text = "City:"
        Me.txtBxBlockHeader.Location = New System.Drawing.Point(55, 45)
        Me.txtBxBlockHeader.Name = "txtBxBlockHeader"
        Me.txtBxBlockHeader.Size = New System.Drawing.Size(124, 20)
        Me.txtBxBlockHeader.TabIndex = 3
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(12, 48)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(37, 13)
        Me.Label43.TabIndex = 2
        Me.Label43.Text = "Block:"
        Me.txtBxLotHeader.Location = New System.Drawing.Point(55, 19)
        Me.txtBxLotHeader.Name = "txtBxLotHeader"
        Me.txtBxLotHeader.Size = New System.Drawing.Size(124, 20)
        Me.txtBxLotHeader.TabIndex = 1
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(24, 22)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(25, 13)
        Me.Label42.TabIndex = 0
        Me.Label42.Text = "Lot:"
        Me.gbBxLegal.Controls.Add(Me.lblBxCustom3)
        Me.gbBxLegal.Controls.Add(Me.lblBxCustom2)
        Me.gbBxLegal.Controls.Add(Me.lblBxCustom1)
        Me.gbBxLegal.Controls.Add(Me.lblBxNotes)
        Me.gbBxLegal.Controls.Add(Me.lblBxLegal)
        Me.gbBxLegal.Controls.Add(Me.lblBxSec)
        Me.gbBxLegal.Controls.Add(Me.lblBxRge)
        Me.gbBxLegal.Controls.Add(Me.lblBxTwp)
        Me.gbBxLegal.Controls.Add(Me.lblBxSub)
        Me.gbBxLegal.Controls.Add(Me.lblBxCity)
        Me.gbBxLegal.Controls.Add(Me.lblBxBlock)
        Me.gbBxLegal.Controls.Add(Me.lblBxLot)
        Me.gbBxLegal.Controls.Add(Me.Label41)
        Me.gbBxLegal.Controls.Add(Me.txtBxLegalFormat)
        Me.gbBxLegal.Location = New System.Drawing.Point(14, 227)
        Me.gbBxLegal.Name = "gbBxLegal"
        Me.gbBxLegal.Size = New System.Drawing.Size(372, 161)
        Me.gbBxLegal.TabIndex = 25
        Me.gbBxLegal.TabStop = False
        Me.gbBxLegal.Text = "Legal Format"
        Me.lblBxCustom3.AutoSize = True
        Me.lblBxCustom3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBxCustom3.Location = New System.Drawing.Point(135, 76)
        Me.lblBxCustom3.Name = "lblBxCustom3"
        Me.lblBxCustom3.Size = New System.Drawing.Size(55, 15)
        Me.lblBxCustom3.TabIndex = 13
        Me.lblBxCustom3.Text = "[custom3]"
        Me.lblBxCustom3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblBxCustom2.AutoSize = True
        Me.lblBxCustom2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBxCustom2.Location = New System.Drawing.Point(74, 76)
        Me.lblBxCustom2.Name = "lblBxCustom2"
        Me.lblBxCustom2.Size = New System.Drawing.Size(55, 15)
        Me.lblBxCustom2.TabIndex = 12
        Me.lblBxCustom2.Text = "[custom2]"
        Me.lblBxCustom2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblBxCustom1.AutoSize = True
        Me.lblBxCustom1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBxCustom1.Location = New System.Drawing.Point(13, 76)
        Me.lblBxCustom1.Name = "lblBxCustom1"
        Me.lblBxCustom1.Size = New System.Drawing.Size(55, 15)
        Me.lblBxCustom1.TabIndex = 11
        Me.lblBxCustom1.Text = "[custom1]"
        Me.lblBxCustom1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblBxNotes.AutoSize = True
        Me.lblBxNotes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBxNotes.Location = New System.Drawing.Point(322, 54)
        Me.lblBxNotes.Name = "lblBxNotes"
        Me.lblBxNotes.Size = New System.Drawing.Size(41, 15)
        Me.lblBxNotes.TabIndex = 10
        Me.lblBxNotes.Text = "[notes]"
        Me.lblBxNotes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblBxLegal.AutoSize = True
        Me.lblBxLegal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBxLegal.Location = New System.Drawing.Point(279, 54)
        Me.lblBxLegal.Name = "lblBxLegal"
        Me.lblBxLegal.Size = New System.Drawing.Size(37, 15)
        Me.lblBxLegal.TabIndex = 9
        Me.lblBxLegal.Text = "[legal]"
        Me.lblBxLegal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblBxSec.AutoSize = True
        Me.lblBxSec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBxSec.Location = New System.Drawing.Point(241, 54)
        Me.lblBxSec.Name = "lblBxSec"
        Me.lblBxSec.Size = New System.Drawing.Size(32, 15)
        Me.lblBxSec.TabIndex = 8
        Me.lblBxSec.Text = "[sec]"
        Me.lblBxSec.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblBxRge.AutoSize = True
        Me.lblBxRge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBxRge.Location = New System.Drawing.Point(205, 54)
        Me.lblBxRge.Name = "lblBxRge"
        Me.lblBxRge.Size = New System.Drawing.Size(30, 15)
        Me.lblBxRge.TabIndex = 7
        Me.lblBxRge.Text = "[rge]"
        Me.lblBxRge.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblBxTwp.AutoSize = True
        Me.lblBxTwp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBxTwp.Location = New System.Drawing.Point(167, 54)
        Me.lblBxTwp.Name = "lblBxTwp"
        Me.lblBxTwp.Size = New System.Drawing.Size(32, 15)
        Me.lblBxTwp.TabIndex = 6
        Me.lblBxTwp.Text = "[twp]"
        Me.lblBxTwp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblBxSub.AutoSize = True
        Me.lblBxSub.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBxSub.Location = New System.Drawing.Point(129, 54)
        Me.lblBxSub.Name = "lblBxSub"
        Me.lblBxSub.Size = New System.Drawing.Size(32, 15)
        Me.lblBxSub.TabIndex = 5
        Me.lblBxSub.Text = "[sub]"
        Me.lblBxSub.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblBxCity.AutoSize = True
        Me.lblBxCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBxCity.Location = New System.Drawing.Point(92, 54)
        Me.lblBxCity.Name = "lblBxCity"
        Me.lblBxCity.Size = New System.Drawing.Size(31, 15)
        Me.lblBxCity.TabIndex = 4
        Me.lblBxCity.Text = "[city]"
        Me.lblBxCity.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblBxBlock.AutoSize = True
        Me.lblBxBlock.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBxBlock.Location = New System.Drawing.Point(45, 54)
        Me.lblBxBlock.Name = "lblBxBlock"
        Me.lblBxBlock.Size = New System.Drawing.Size(41, 15)
        Me.lblBxBlock.TabIndex = 3
        Me.lblBxBlock.Text = "[block]"
        Me.lblBxBlock.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblBxLot.AutoSize = True
        Me.lblBxLot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBxLot.Location = New System.Drawing.Point(13, 54)
        Me.lblBxLot.Name = "lblBxLot"
        Me.lblBxLot.Size = New System.Drawing.Size(26, 15)
        Me.lblBxLot.TabIndex = 2
        Me.lblBxLot.Text = "[lot]"
        Me.lblBxLot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label41.Location = New System.Drawing.Point(10, 102)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(353, 56)
        Me.Label41.TabIndex = 1
        Me.Label41.Text = resources.GetString("Label41.Text")
        Me.txtBxLegalFormat.Location = New System.Drawing.Point(13, 19)
        Me.txtBxLegalFormat.Name = "txtBxLegalFormat"
        Me.txtBxLegalFormat.Size = New System.Drawing.Size(350, 20)
        Me.txtBxLegalFormat.TabIndex = 0
        Me.tpReports.AutoScroll = True
        Me.tpReports.AutoScrollMargin = New System.Drawing.Size(0, 20)
        Me.tpReports.Controls.Add(Me.OptionHeader13)
        Me.tpReports.Controls.Add(Me.OptionHeader12)
        Me.tpReports.Controls.Add(Me.txtLienDisclaimer)
        Me.tpReports.Controls.Add(Me.txtLocDisclaimer)
        Me.tpReports.Controls.Add(Me.Label70)
        Me.tpReports.Controls.Add(Me.Label69)
        Me.tpReports.Controls.Add(Me.chkShowLienDisclaimer)
        Me.tpReports.Controls.Add(Me.chkSendLabelSize)
        Me.tpReports.Controls.Add(Me.txtStatementMemo)
        Me.tpReports.Controls.Add(Me.Label54)
        Me.tpReports.Controls.Add(Me.txtFNRDisclaimer)
        Me.tpReports.Controls.Add(Me.Label28)
        Me.tpReports.Controls.Add(Me.chkShowLocDisclaimer)
        Me.tpReports.Controls.Add(Me.cboDefaultReturnLabel)
        Me.tpReports.Controls.Add(Me.cboDefaultDocLabel)
        Me.tpReports.Controls.Add(Me.Label19)
        Me.tpReports.Controls.Add(Me.Label14)
        Me.tpReports.Name = "tpReports"
        Me.tpReports.Size = New System.Drawing.Size(675, 388)
        Me.tpReports.Tag = "GradientNavigationButton2"
        Me.tpReports.Text = "Labels and Reports"
        Me.OptionHeader13.Caption = "General options"
        Me.OptionHeader13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader13.Location = New System.Drawing.Point(9, 282)
        Me.OptionHeader13.Name = "OptionHeader13"
        Me.OptionHeader13.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader13.TabIndex = 91
        Me.OptionHeader12.Caption = "Disclaimers"
        Me.OptionHeader12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader12.Location = New System.Drawing.Point(9, 22)
        Me.OptionHeader12.Name = "OptionHeader12"
        Me.OptionHeader12.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader12.TabIndex = 90
        Me.txtLienDisclaimer.Location = New System.Drawing.Point(336, 170)
        Me.txtLienDisclaimer.Multiline = True
        Me.txtLienDisclaimer.Name = "txtLienDisclaimer"
        Me.txtLienDisclaimer.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLienDisclaimer.Size = New System.Drawing.Size(279, 77)
        Me.txtLienDisclaimer.TabIndex = 6
        Me.txtLocDisclaimer.Location = New System.Drawing.Point(336, 69)
        Me.txtLocDisclaimer.Multiline = True
        Me.txtLocDisclaimer.Name = "txtLocDisclaimer"
        Me.txtLocDisclaimer.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLocDisclaimer.Size = New System.Drawing.Size(279, 77)
        Me.txtLocDisclaimer.TabIndex = 5
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(333, 154)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(144, 13)
        Me.Label70.TabIndex = 76
        Me.Label70.Text = "Lien search report disclaimer:"
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(333, 53)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(122, 13)
        Me.Label69.TabIndex = 74
        Me.Label69.Text = "Locate report disclaimer:"
        Me.chkShowLienDisclaimer.AutoSize = True
        Me.chkShowLienDisclaimer.Location = New System.Drawing.Point(336, 357)
        Me.chkShowLienDisclaimer.Name = "chkShowLienDisclaimer"
        Me.chkShowLienDisclaimer.Size = New System.Drawing.Size(251, 17)
        Me.chkShowLienDisclaimer.TabIndex = 10
        Me.chkShowLienDisclaimer.Text = "Show disclaimer message on lien search reports"
        Me.chkShowLienDisclaimer.UseVisualStyleBackColor = True
        Me.chkShowLienDisclaimer.Visible = False
        Me.chkSendLabelSize.AutoSize = True
        Me.chkSendLabelSize.Location = New System.Drawing.Point(22, 357)
        Me.chkSendLabelSize.Name = "chkSendLabelSize"
        Me.chkSendLabelSize.Size = New System.Drawing.Size(141, 17)
        Me.chkSendLabelSize.TabIndex = 8
        Me.chkSendLabelSize.Text = "Send label size to printer"
        Me.chkSendLabelSize.UseVisualStyleBackColor = True
        Me.txtStatementMemo.Location = New System.Drawing.Point(22, 170)
        Me.txtStatementMemo.Multiline = True
        Me.txtStatementMemo.Name = "txtStatementMemo"
        Me.txtStatementMemo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtStatementMemo.Size = New System.Drawing.Size(283, 77)
        Me.txtStatementMemo.TabIndex = 4
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(19, 154)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(176, 13)
        Me.Label54.TabIndex = 72
        Me.Label54.Text = "Customer Statement/Invoice memo:"
        Me.txtFNRDisclaimer.Location = New System.Drawing.Point(22, 69)
        Me.txtFNRDisclaimer.Multiline = True
        Me.txtFNRDisclaimer.Name = "txtFNRDisclaimer"
        Me.txtFNRDisclaimer.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtFNRDisclaimer.Size = New System.Drawing.Size(279, 77)
        Me.txtFNRDisclaimer.TabIndex = 3
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(19, 53)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(168, 13)
        Me.Label28.TabIndex = 2
        Me.Label28.Text = "Fee && Reception report disclaimer:"
        Me.chkShowLocDisclaimer.AutoSize = True
        Me.chkShowLocDisclaimer.Location = New System.Drawing.Point(336, 380)
        Me.chkShowLocDisclaimer.Name = "chkShowLocDisclaimer"
        Me.chkShowLocDisclaimer.Size = New System.Drawing.Size(229, 17)
        Me.chkShowLocDisclaimer.TabIndex = 11
        Me.chkShowLocDisclaimer.Text = "Show disclaimer message on locate reports"
        Me.chkShowLocDisclaimer.UseVisualStyleBackColor = True
        Me.chkShowLocDisclaimer.Visible = False
        Me.cboDefaultReturnLabel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDefaultReturnLabel.FormattingEnabled = True
        Me.cboDefaultReturnLabel.Location = New System.Drawing.Point(336, 330)
        Me.cboDefaultReturnLabel.Name = "cboDefaultReturnLabel"
        Me.cboDefaultReturnLabel.Size = New System.Drawing.Size(263, 21)
        Me.cboDefaultReturnLabel.TabIndex = 9
        Me.cboDefaultDocLabel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDefaultDocLabel.FormattingEnabled = True
        Me.cboDefaultDocLabel.Location = New System.Drawing.Point(22, 330)
        Me.cboDefaultDocLabel.Name = "cboDefaultDocLabel"
        Me.cboDefaultDocLabel.Size = New System.Drawing.Size(263, 21)
        Me.cboDefaultDocLabel.TabIndex = 7
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(333, 314)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(99, 13)
        Me.Label19.TabIndex = 81
        Me.Label19.Text = "Default return label:"
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(19, 314)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(160, 13)
        Me.Label14.TabIndex = 79
        Me.Label14.Text = "Default label (document screen):"
        Me.tpMortgageReg.AutoScroll = True
        Me.tpMortgageReg.Controls.Add(Me.txtMortgageDisclaimer)
        Me.tpMortgageReg.Controls.Add(Me.Label99)
        Me.tpMortgageReg.Controls.Add(Me.OptionHeader14)
        Me.tpMortgageReg.Controls.Add(Me.chkExcludeOptionalMortgagesFromReport)
        Me.tpMortgageReg.Controls.Add(Me.lstInstruments)
        Me.tpMortgageReg.Controls.Add(Me.linkEditMortgageReg)
        Me.tpMortgageReg.Controls.Add(Me.btnEditMortgageReg)
        Me.tpMortgageReg.Controls.Add(Me.txtMortgageRegEmail)
        Me.tpMortgageReg.Controls.Add(Me.cboHeritageTrustFeeCode)
        Me.tpMortgageReg.Controls.Add(Me.cboMortgageRegFeeCode)
        Me.tpMortgageReg.Controls.Add(Me.Label80)
        Me.tpMortgageReg.Controls.Add(Me.Label79)
        Me.tpMortgageReg.Controls.Add(Me.cboMortgageFeeInput)
        Me.tpMortgageReg.Controls.Add(Me.cboMortgageRegInst)
        Me.tpMortgageReg.Controls.Add(Me.Label78)
        Me.tpMortgageReg.Controls.Add(Me.Label77)
        Me.tpMortgageReg.Controls.Add(Me.Label76)
        Me.tpMortgageReg.Name = "tpMortgageReg"
        Me.tpMortgageReg.Size = New System.Drawing.Size(675, 388)
        Me.tpMortgageReg.Tag = "GradientNavigationButton4"
        Me.tpMortgageReg.Text = "Mortgage Registration"
        Me.txtMortgageDisclaimer.Location = New System.Drawing.Point(340, 284)
        Me.txtMortgageDisclaimer.Multiline = True
        Me.txtMortgageDisclaimer.Name = "txtMortgageDisclaimer"
        Me.txtMortgageDisclaimer.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMortgageDisclaimer.Size = New System.Drawing.Size(285, 77)
        Me.txtMortgageDisclaimer.TabIndex = 14
        Me.Label99.AutoSize = True
        Me.Label99.Location = New System.Drawing.Point(339, 268)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(200, 13)
        Me.Label99.TabIndex = 13
        Me.Label99.Text = "Mortgage Registration Report Disclaimer:"
        Me.OptionHeader14.Caption = "Mortgage Registration options"
        Me.OptionHeader14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader14.Location = New System.Drawing.Point(9, 22)
        Me.OptionHeader14.Name = "OptionHeader14"
        Me.OptionHeader14.Size = New System.Drawing.Size(656, 24)
        Me.OptionHeader14.TabIndex = 79
        Me.chkExcludeOptionalMortgagesFromReport.AutoSize = True
        Me.chkExcludeOptionalMortgagesFromReport.Location = New System.Drawing.Point(340, 243)
        Me.chkExcludeOptionalMortgagesFromReport.Name = "chkExcludeOptionalMortgagesFromReport"
        Me.chkExcludeOptionalMortgagesFromReport.Size = New System.Drawing.Size(206, 17)
        Me.chkExcludeOptionalMortgagesFromReport.TabIndex = 12
        Me.chkExcludeOptionalMortgagesFromReport.Text = "Report only instruments requiring a fee"
        Me.chkExcludeOptionalMortgagesFromReport.UseVisualStyleBackColor = True
        Me.lstInstruments.FormattingEnabled = True
        Me.lstInstruments.Location = New System.Drawing.Point(25, 69)
        Me.lstInstruments.Name = "lstInstruments"
        Me.lstInstruments.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.lstInstruments.Size = New System.Drawing.Size(227, 225)
        Me.lstInstruments.TabIndex = 3
        Me.linkEditMortgageReg.AutoSize = True
        Me.linkEditMortgageReg.Location = New System.Drawing.Point(187, 53)
        Me.linkEditMortgageReg.Name = "linkEditMortgageReg"
        Me.linkEditMortgageReg.Size = New System.Drawing.Size(34, 13)
        Me.linkEditMortgageReg.TabIndex = 2
        Me.linkEditMortgageReg.TabStop = True
        Me.linkEditMortgageReg.Text = "Edit..."
        Me.btnEditMortgageReg.Location = New System.Drawing.Point(254, 69)
        Me.btnEditMortgageReg.Name = "btnEditMortgageReg"
        Me.btnEditMortgageReg.Size = New System.Drawing.Size(52, 23)
        Me.btnEditMortgageReg.TabIndex = 14
        Me.btnEditMortgageReg.Text = "Edit..."
        Me.btnEditMortgageReg.UseVisualStyleBackColor = True
        Me.btnEditMortgageReg.Visible = False
        Me.txtMortgageRegEmail.Location = New System.Drawing.Point(340, 204)
        Me.txtMortgageRegEmail.Name = "txtMortgageRegEmail"
        Me.txtMortgageRegEmail.Size = New System.Drawing.Size(285, 20)
        Me.txtMortgageRegEmail.TabIndex = 11
        Me.cboHeritageTrustFeeCode.FormattingEnabled = True
        Me.cboHeritageTrustFeeCode.Location = New System.Drawing.Point(340, 159)
        Me.cboHeritageTrustFeeCode.Name = "cboHeritageTrustFeeCode"
        Me.cboHeritageTrustFeeCode.Size = New System.Drawing.Size(285, 21)
        Me.cboHeritageTrustFeeCode.TabIndex = 9
        Me.cboMortgageRegFeeCode.FormattingEnabled = True
        Me.cboMortgageRegFeeCode.Location = New System.Drawing.Point(340, 114)
        Me.cboMortgageRegFeeCode.Name = "cboMortgageRegFeeCode"
        Me.cboMortgageRegFeeCode.Size = New System.Drawing.Size(285, 21)
        Me.cboMortgageRegFeeCode.TabIndex = 7
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(337, 143)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(122, 13)
        Me.Label80.TabIndex = 8
        Me.Label80.Text = "Heritage Trust fee code:"
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(337, 98)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(159, 13)
        Me.Label79.TabIndex = 6
        Me.Label79.Text = "Mortgage Registration fee code:"
        Me.cboMortgageFeeInput.FormattingEnabled = True
        Me.cboMortgageFeeInput.Location = New System.Drawing.Point(340, 69)
        Me.cboMortgageFeeInput.Name = "cboMortgageFeeInput"
        Me.cboMortgageFeeInput.Size = New System.Drawing.Size(285, 21)
        Me.cboMortgageFeeInput.TabIndex = 5
        Me.cboMortgageRegInst.FormattingEnabled = True
        Me.cboMortgageRegInst.Location = New System.Drawing.Point(258, 98)
        Me.cboMortgageRegInst.Name = "cboMortgageRegInst"
        Me.cboMortgageRegInst.Size = New System.Drawing.Size(29, 21)
        Me.cboMortgageRegInst.TabIndex = 2
        Me.cboMortgageRegInst.Visible = False
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(337, 53)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(137, 13)
        Me.Label78.TabIndex = 4
        Me.Label78.Text = "Mortgage amount fee input:"
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(22, 53)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(134, 13)
        Me.Label77.TabIndex = 1
        Me.Label77.Text = "Mortgages instrument type:"
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(337, 188)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(133, 13)
        Me.Label76.TabIndex = 10
        Me.Label76.Text = "Mortgage registration email"
        Me.tpeRecording.AutoScroll = True
        Me.tpeRecording.AutoScrollMargin = New System.Drawing.Size(0, 20)
        Me.tpeRecording.Controls.Add(Me.DefaultPackageTimeCheckBox)
        Me.tpeRecording.Controls.Add(Me.OptionHeader31)
        Me.tpeRecording.Controls.Add(Me.PublicTrusteeTaxDescriptionTextBox)
        Me.tpeRecording.Controls.Add(Me.Label104)
        Me.tpeRecording.Controls.Add(Me.PublicTrusteeTaxFormulaTextBox)
        Me.tpeRecording.Controls.Add(Me.Label105)
        Me.tpeRecording.Controls.Add(Me.eRecordingDepartmentTranslationGroupBox)
        Me.tpeRecording.Controls.Add(Me.Panel2)
        Me.tpeRecording.Controls.Add(Me.Panel1)
        Me.tpeRecording.Controls.Add(Me.cboDepartments)
        Me.tpeRecording.Controls.Add(Me.Label57)
        Me.tpeRecording.Controls.Add(Me.OptionHeader25)
        Me.tpeRecording.Controls.Add(Me.txtMortgageTaxDescription)
        Me.tpeRecording.Controls.Add(Me.Label62)
        Me.tpeRecording.Controls.Add(Me.txtMortgageTaxFormula)
        Me.tpeRecording.Controls.Add(Me.Label61)
        Me.tpeRecording.Controls.Add(Me.txtDeedTaxDescription)
        Me.tpeRecording.Controls.Add(Me.Label60)
        Me.tpeRecording.Controls.Add(Me.OptionHeader19)
        Me.tpeRecording.Controls.Add(Me.txtDeedTaxFormula)
        Me.tpeRecording.Controls.Add(Me.Label58)
        Me.tpeRecording.Controls.Add(Me.ERecordingSingleLookupValue1)
        Me.tpeRecording.Controls.Add(Me.ERecordingLookupEditorControl1)
        Me.tpeRecording.Controls.Add(Me.radErecConvertCase)
        Me.tpeRecording.Controls.Add(Me.radErecPreserveCase)
        Me.tpeRecording.Controls.Add(Me.GrantorGranteeNameFormatControl)
        Me.tpeRecording.Controls.Add(Me.OptionHeader16)
        Me.tpeRecording.Controls.Add(Me.OptionHeader15)
        Me.tpeRecording.Controls.Add(Me.cboCashDrawers)
        Me.tpeRecording.Controls.Add(Me.Label84)
        Me.tpeRecording.Name = "tpeRecording"
        Me.tpeRecording.Size = New System.Drawing.Size(675, 388)
        Me.tpeRecording.Text = "eRecording"
        Me.DefaultPackageTimeCheckBox.AutoSize = True
        Me.DefaultPackageTimeCheckBox.Location = New System.Drawing.Point(18, 885)
        Me.DefaultPackageTimeCheckBox.Name = "DefaultPackageTimeCheckBox"
        Me.DefaultPackageTimeCheckBox.Size = New System.Drawing.Size(234, 17)
        Me.DefaultPackageTimeCheckBox.TabIndex = 400
        Me.DefaultPackageTimeCheckBox.Text = "Use current time as default for package time"
        Me.DefaultPackageTimeCheckBox.UseVisualStyleBackColor = True
        Me.OptionHeader31.Caption = "General Options"
        Me.OptionHeader31.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader31.Location = New System.Drawing.Point(9, 846)
        Me.OptionHeader31.Name = "OptionHeader31"
        Me.OptionHeader31.Size = New System.Drawing.Size(640, 24)
        Me.OptionHeader31.TabIndex = 306
        Me.PublicTrusteeTaxDescriptionTextBox.Location = New System.Drawing.Point(226, 685)
        Me.PublicTrusteeTaxDescriptionTextBox.Name = "PublicTrusteeTaxDescriptionTextBox"
        Me.PublicTrusteeTaxDescriptionTextBox.Size = New System.Drawing.Size(202, 20)
        Me.PublicTrusteeTaxDescriptionTextBox.TabIndex = 305
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(223, 669)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(155, 13)
        Me.Label104.TabIndex = 303
        Me.Label104.Text = "Public Trustee Tax Description:"
        Me.PublicTrusteeTaxFormulaTextBox.Location = New System.Drawing.Point(18, 685)
        Me.PublicTrusteeTaxFormulaTextBox.Name = "PublicTrusteeTaxFormulaTextBox"
        Me.PublicTrusteeTaxFormulaTextBox.Size = New System.Drawing.Size(202, 20)
        Me.PublicTrusteeTaxFormulaTextBox.TabIndex = 304
        Me.Label105.AutoSize = True
        Me.Label105.Location = New System.Drawing.Point(15, 669)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(139, 13)
        Me.Label105.TabIndex = 302
        Me.Label105.Text = "Public Trustee Tax Formula:"
        Me.eRecordingDepartmentTranslationGroupBox.Controls.Add(Me.eRecordingAddDepartmentComboBox)
        Me.eRecordingDepartmentTranslationGroupBox.Controls.Add(Me.eRecordingDepartmentAddButton)
        Me.eRecordingDepartmentTranslationGroupBox.Controls.Add(Me.eRecordingDepartmentLookupListView)
        Me.eRecordingDepartmentTranslationGroupBox.Controls.Add(Me.eRecordingAddDepartmentValueTextBox)
        Me.eRecordingDepartmentTranslationGroupBox.Controls.Add(Me.eRecordingDepartmentRemoveButton)
        Me.eRecordingDepartmentTranslationGroupBox.Enabled = False
        Me.eRecordingDepartmentTranslationGroupBox.Location = New System.Drawing.Point(12, 141)
        Me.eRecordingDepartmentTranslationGroupBox.Name = "eRecordingDepartmentTranslationGroupBox"
        Me.eRecordingDepartmentTranslationGroupBox.Size = New System.Drawing.Size(306, 157)
        Me.eRecordingDepartmentTranslationGroupBox.TabIndex = 29
        Me.eRecordingDepartmentTranslationGroupBox.TabStop = False
        Me.eRecordingDepartmentTranslationGroupBox.Text = "Department Lookup"
        Me.eRecordingAddDepartmentComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.eRecordingAddDepartmentComboBox.FormattingEnabled = True
        Me.eRecordingAddDepartmentComboBox.Location = New System.Drawing.Point(70, 19)
        Me.eRecordingAddDepartmentComboBox.Name = "eRecordingAddDepartmentComboBox"
        Me.eRecordingAddDepartmentComboBox.Size = New System.Drawing.Size(172, 21)
        Me.eRecordingAddDepartmentComboBox.TabIndex = 26
        Me.eRecordingDepartmentAddButton.Location = New System.Drawing.Point(248, 18)
        Me.eRecordingDepartmentAddButton.Name = "eRecordingDepartmentAddButton"
        Me.eRecordingDepartmentAddButton.Size = New System.Drawing.Size(43, 23)
        Me.eRecordingDepartmentAddButton.TabIndex = 28
        Me.eRecordingDepartmentAddButton.Text = "Add"
        Me.eRecordingDepartmentAddButton.UseVisualStyleBackColor = True
        Me.eRecordingDepartmentLookupListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.columnId, Me.columnDepartment})
        Me.eRecordingDepartmentLookupListView.FullRowSelect = True
        Me.eRecordingDepartmentLookupListView.GridLines = True
        Me.eRecordingDepartmentLookupListView.HideSelection = False
        Me.eRecordingDepartmentLookupListView.Location = New System.Drawing.Point(12, 45)
        Me.eRecordingDepartmentLookupListView.MultiSelect = False
        Me.eRecordingDepartmentLookupListView.Name = "eRecordingDepartmentLookupListView"
        Me.eRecordingDepartmentLookupListView.Size = New System.Drawing.Size(279, 79)
        Me.eRecordingDepartmentLookupListView.TabIndex = 24
        Me.eRecordingDepartmentLookupListView.UseCompatibleStateImageBehavior = False
        Me.eRecordingDepartmentLookupListView.View = System.Windows.Forms.View.Details
        Me.columnId.Text = "Value"
        Me.columnId.Width = 58
        Me.columnDepartment.Text = "Department"
        Me.columnDepartment.Width = 193
        Me.eRecordingAddDepartmentValueTextBox.Location = New System.Drawing.Point(14, 19)
        Me.eRecordingAddDepartmentValueTextBox.Name = "eRecordingAddDepartmentValueTextBox"
        Me.eRecordingAddDepartmentValueTextBox.Size = New System.Drawing.Size(50, 20)
        Me.eRecordingAddDepartmentValueTextBox.TabIndex = 27
        Me.eRecordingDepartmentRemoveButton.Enabled = False
        Me.eRecordingDepartmentRemoveButton.Location = New System.Drawing.Point(216, 127)
        Me.eRecordingDepartmentRemoveButton.Name = "eRecordingDepartmentRemoveButton"
        Me.eRecordingDepartmentRemoveButton.Size = New System.Drawing.Size(75, 23)
        Me.eRecordingDepartmentRemoveButton.TabIndex = 25
        Me.eRecordingDepartmentRemoveButton.Text = "Remove"
        Me.eRecordingDepartmentRemoveButton.UseVisualStyleBackColor = True
        Me.Panel2.Controls.Add(Me.eRecordingDepartmentFromPackageRadioButton)
        Me.Panel2.Controls.Add(Me.eRecordingDefaultDepartmentRadioButton)
        Me.Panel2.Location = New System.Drawing.Point(24, 113)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(279, 22)
        Me.Panel2.TabIndex = 23
        Me.eRecordingDepartmentFromPackageRadioButton.AutoSize = True
        Me.eRecordingDepartmentFromPackageRadioButton.Location = New System.Drawing.Point(93, 3)
        Me.eRecordingDepartmentFromPackageRadioButton.Name = "eRecordingDepartmentFromPackageRadioButton"
        Me.eRecordingDepartmentFromPackageRadioButton.Size = New System.Drawing.Size(174, 17)
        Me.eRecordingDepartmentFromPackageRadioButton.TabIndex = 6
        Me.eRecordingDepartmentFromPackageRadioButton.Text = "Use Department From Package"
        Me.eRecordingDepartmentFromPackageRadioButton.UseVisualStyleBackColor = True
        Me.eRecordingDefaultDepartmentRadioButton.AutoSize = True
        Me.eRecordingDefaultDepartmentRadioButton.Checked = True
        Me.eRecordingDefaultDepartmentRadioButton.Location = New System.Drawing.Point(6, 3)
        Me.eRecordingDefaultDepartmentRadioButton.Name = "eRecordingDefaultDepartmentRadioButton"
        Me.eRecordingDefaultDepartmentRadioButton.Size = New System.Drawing.Size(81, 17)
        Me.eRecordingDefaultDepartmentRadioButton.TabIndex = 5
        Me.eRecordingDefaultDepartmentRadioButton.TabStop = True
        Me.eRecordingDefaultDepartmentRadioButton.Text = "Use Default"
        Me.eRecordingDefaultDepartmentRadioButton.UseVisualStyleBackColor = True
        Me.Panel1.Controls.Add(Me.AddPageOnBottomRadio)
        Me.Panel1.Controls.Add(Me.Label100)
        Me.Panel1.Controls.Add(Me.AddPageOnTopRadio)
        Me.Panel1.Location = New System.Drawing.Point(18, 758)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(290, 70)
        Me.Panel1.TabIndex = 306
        Me.AddPageOnBottomRadio.AutoSize = True
        Me.AddPageOnBottomRadio.Location = New System.Drawing.Point(25, 44)
        Me.AddPageOnBottomRadio.Name = "AddPageOnBottomRadio"
        Me.AddPageOnBottomRadio.Size = New System.Drawing.Size(164, 17)
        Me.AddPageOnBottomRadio.TabIndex = 2
        Me.AddPageOnBottomRadio.TabStop = True
        Me.AddPageOnBottomRadio.Text = "Add the page on bottom (last)"
        Me.AddPageOnBottomRadio.UseVisualStyleBackColor = True
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(3, 9)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(251, 13)
        Me.Label100.TabIndex = 77
        Me.Label100.Text = "When adding a blank page to package documents:"
        Me.AddPageOnTopRadio.AutoSize = True
        Me.AddPageOnTopRadio.Location = New System.Drawing.Point(25, 25)
        Me.AddPageOnTopRadio.Name = "AddPageOnTopRadio"
        Me.AddPageOnTopRadio.Size = New System.Drawing.Size(165, 17)
        Me.AddPageOnTopRadio.TabIndex = 1
        Me.AddPageOnTopRadio.TabStop = True
        Me.AddPageOnTopRadio.Text = "Add the page on the top (first)"
        Me.AddPageOnTopRadio.UseVisualStyleBackColor = True
        Me.cboDepartments.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDepartments.FormattingEnabled = True
        Me.cboDepartments.Location = New System.Drawing.Point(113, 86)
        Me.cboDepartments.Name = "cboDepartments"
        Me.cboDepartments.Size = New System.Drawing.Size(178, 21)
        Me.cboDepartments.TabIndex = 4
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(35, 89)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(68, 13)
        Me.Label57.TabIndex = 3
        Me.Label57.Text = "Department:"
        Me.OptionHeader25.Caption = "Blank Page Options"
        Me.OptionHeader25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader25.Location = New System.Drawing.Point(9, 728)
        Me.OptionHeader25.Name = "OptionHeader25"
        Me.OptionHeader25.Size = New System.Drawing.Size(640, 24)
        Me.OptionHeader25.TabIndex = 20
        Me.txtMortgageTaxDescription.Location = New System.Drawing.Point(226, 634)
        Me.txtMortgageTaxDescription.Name = "txtMortgageTaxDescription"
        Me.txtMortgageTaxDescription.Size = New System.Drawing.Size(202, 20)
        Me.txtMortgageTaxDescription.TabIndex = 204
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(223, 618)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(132, 13)
        Me.Label62.TabIndex = 18
        Me.Label62.Text = "Mortgage Tax Description:"
        Me.txtMortgageTaxFormula.Location = New System.Drawing.Point(18, 634)
        Me.txtMortgageTaxFormula.Name = "txtMortgageTaxFormula"
        Me.txtMortgageTaxFormula.Size = New System.Drawing.Size(202, 20)
        Me.txtMortgageTaxFormula.TabIndex = 203
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(15, 618)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(116, 13)
        Me.Label61.TabIndex = 16
        Me.Label61.Text = "Mortgage Tax Formula:"
        Me.txtDeedTaxDescription.Location = New System.Drawing.Point(226, 587)
        Me.txtDeedTaxDescription.Name = "txtDeedTaxDescription"
        Me.txtDeedTaxDescription.Size = New System.Drawing.Size(202, 20)
        Me.txtDeedTaxDescription.TabIndex = 202
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(223, 571)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(113, 13)
        Me.Label60.TabIndex = 14
        Me.Label60.Text = "Deed Tax Description:"
        Me.OptionHeader19.Caption = "Tax Options"
        Me.OptionHeader19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader19.Location = New System.Drawing.Point(9, 528)
        Me.OptionHeader19.Name = "OptionHeader19"
        Me.OptionHeader19.Size = New System.Drawing.Size(640, 24)
        Me.OptionHeader19.TabIndex = 11
        Me.txtDeedTaxFormula.Location = New System.Drawing.Point(18, 587)
        Me.txtDeedTaxFormula.Name = "txtDeedTaxFormula"
        Me.txtDeedTaxFormula.Size = New System.Drawing.Size(202, 20)
        Me.txtDeedTaxFormula.TabIndex = 201
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(15, 571)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(97, 13)
        Me.Label58.TabIndex = 12
        Me.Label58.Text = "Deed Tax Formula:"
        Me.ERecordingSingleLookupValue1.AddMode = False
        Me.ERecordingSingleLookupValue1.BackColor = System.Drawing.Color.Transparent
        Me.ERecordingSingleLookupValue1.ID = 0
        Me.ERecordingSingleLookupValue1.IsActive = False
        Me.ERecordingSingleLookupValue1.Location = New System.Drawing.Point(463, 348)
        Me.ERecordingSingleLookupValue1.Name = "ERecordingSingleLookupValue1"
        Me.ERecordingSingleLookupValue1.RejectionReasonName = Nothing
        Me.ERecordingSingleLookupValue1.Size = New System.Drawing.Size(186, 58)
        Me.ERecordingSingleLookupValue1.Sort = 0
        Me.ERecordingSingleLookupValue1.TabIndex = 102
        Me.ERecordingSingleLookupValue1.Visible = False
        Me.ERecordingLookupEditorControl1.BackColor = System.Drawing.Color.Transparent
        Me.ERecordingLookupEditorControl1.ID = 0
        Me.ERecordingLookupEditorControl1.Location = New System.Drawing.Point(9, 343)
        Me.ERecordingLookupEditorControl1.Name = "ERecordingLookupEditorControl1"
        Me.ERecordingLookupEditorControl1.Size = New System.Drawing.Size(448, 172)
        Me.ERecordingLookupEditorControl1.TabIndex = 101
        Me.radErecConvertCase.AutoSize = True
        Me.radErecConvertCase.Location = New System.Drawing.Point(363, 149)
        Me.radErecConvertCase.Name = "radErecConvertCase"
        Me.radErecConvertCase.Size = New System.Drawing.Size(185, 17)
        Me.radErecConvertCase.TabIndex = 7
        Me.radErecConvertCase.TabStop = True
        Me.radErecConvertCase.Text = "Convert party name to upper case"
        Me.radErecConvertCase.UseVisualStyleBackColor = True
        Me.radErecPreserveCase.AutoSize = True
        Me.radErecPreserveCase.Location = New System.Drawing.Point(363, 127)
        Me.radErecPreserveCase.Name = "radErecPreserveCase"
        Me.radErecPreserveCase.Size = New System.Drawing.Size(148, 17)
        Me.radErecPreserveCase.TabIndex = 6
        Me.radErecPreserveCase.TabStop = True
        Me.radErecPreserveCase.Text = "Preserve party name case"
        Me.radErecPreserveCase.UseVisualStyleBackColor = True
        Me.GrantorGranteeNameFormatControl.CurrentFormat = ""
        Me.GrantorGranteeNameFormatControl.Format = PartyFormatType.Document
        Me.GrantorGranteeNameFormatControl.Location = New System.Drawing.Point(335, 59)
        Me.GrantorGranteeNameFormatControl.Margin = New System.Windows.Forms.Padding(0)
        Me.GrantorGranteeNameFormatControl.Name = "GrantorGranteeNameFormatControl"
        Me.GrantorGranteeNameFormatControl.Size = New System.Drawing.Size(288, 65)
    End Sub

End Class
