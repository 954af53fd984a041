<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTorrensCertificate
    Inherits DocuPro.DocuproFormTemplate

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTorrensCertificate))
        Me.barTorrens = New DevExpress.XtraBars.BarManager()
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.btnUnlock = New DevExpress.XtraBars.BarButtonItem()
        Me.btnProcess = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSave = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCancel = New DevExpress.XtraBars.BarButtonItem()
        Me.btnRecord = New DevExpress.XtraBars.BarButtonItem()
        Me.btnPrint = New DevExpress.XtraBars.BarButtonItem()
        Me.btnPreview = New DevExpress.XtraBars.BarButtonItem()
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.menuTorrens = New DevExpress.XtraBars.BarSubItem()
        Me.btnViewDetails = New DevExpress.XtraBars.BarButtonItem()
        Me.btnDeleteCertificate = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.BarSubItem1 = New DevExpress.XtraBars.BarSubItem()
        Me.btnPrintCert = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.barTorrens, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'barTorrens
        '
        Me.barTorrens.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1, Me.Bar2})
        Me.barTorrens.DockControls.Add(Me.barDockControlTop)
        Me.barTorrens.DockControls.Add(Me.barDockControlBottom)
        Me.barTorrens.DockControls.Add(Me.barDockControlLeft)
        Me.barTorrens.DockControls.Add(Me.barDockControlRight)
        Me.barTorrens.Form = Me
        Me.barTorrens.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnUnlock, Me.btnSave, Me.BarSubItem1, Me.btnProcess, Me.menuTorrens, Me.btnViewDetails, Me.btnPrintCert, Me.btnPrint, Me.btnPreview, Me.btnCancel, Me.btnRecord, Me.btnDeleteCertificate})
        Me.barTorrens.MainMenu = Me.Bar2
        Me.barTorrens.MaxItemId = 13
        '
        'Bar1
        '
        Me.Bar1.BarName = "Custom 1"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 1
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.FloatLocation = New System.Drawing.Point(85, 188)
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnUnlock, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnProcess, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnSave, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnCancel, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnRecord, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(Me.btnPrint), New DevExpress.XtraBars.LinkPersistInfo(Me.btnPreview)})
        Me.Bar1.Text = "Custom 1"
        '
        'btnUnlock
        '
        Me.btnUnlock.Caption = "Unlock"
        Me.btnUnlock.Glyph = My.Resources.Resources.unlock
        Me.btnUnlock.Id = 0
        Me.btnUnlock.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys))
        Me.btnUnlock.MergeOrder = 10
        Me.btnUnlock.MergeType = DevExpress.XtraBars.BarMenuMerge.Replace
        Me.btnUnlock.Name = "btnUnlock"
        '
        'btnProcess
        '
        Me.btnProcess.Caption = "Save && Process"
        Me.btnProcess.Glyph = My.Resources.Resources.Save1
        Me.btnProcess.Id = 4
        Me.btnProcess.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys))
        Me.btnProcess.MergeOrder = 20
        Me.btnProcess.MergeType = DevExpress.XtraBars.BarMenuMerge.Replace
        Me.btnProcess.Name = "btnProcess"
        '
        'btnSave
        '
        Me.btnSave.Caption = "Save"
        Me.btnSave.Glyph = My.Resources.Resources.save
        Me.btnSave.Id = 1
        Me.btnSave.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys))
        Me.btnSave.MergeOrder = 30
        Me.btnSave.MergeType = DevExpress.XtraBars.BarMenuMerge.Replace
        Me.btnSave.Name = "btnSave"
        '
        'btnCancel
        '
        Me.btnCancel.Caption = "Cancel"
        Me.btnCancel.Glyph = My.Resources.Resources.cancelDoc
        Me.btnCancel.Id = 10
        Me.btnCancel.MergeOrder = 40
        Me.btnCancel.Name = "btnCancel"
        '
        'btnRecord
        '
        Me.btnRecord.Caption = "Record"
        Me.btnRecord.Glyph = My.Resources.Resources.record_btn
        Me.btnRecord.Id = 11
        Me.btnRecord.MergeOrder = 50
        Me.btnRecord.Name = "btnRecord"
        '
        'btnPrint
        '
        Me.btnPrint.Caption = "Print"
        Me.btnPrint.Glyph = My.Resources.Resources.print
        Me.btnPrint.Hint = "Print Certificate"
        Me.btnPrint.Id = 8
        Me.btnPrint.MergeOrder = 60
        Me.btnPrint.Name = "btnPrint"
        '
        'btnPreview
        '
        Me.btnPreview.Caption = "Preview"
        Me.btnPreview.Glyph = My.Resources.Resources.preview
        Me.btnPreview.Id = 9
        Me.btnPreview.MergeOrder = 70
        Me.btnPreview.Name = "btnPreview"
        '
        'Bar2
        '
        Me.Bar2.BarName = "Custom 2"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.menuTorrens)})
        Me.Bar2.OptionsBar.MultiLine = True
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.Text = "Custom 2"
        '
        'menuTorrens
        '
        Me.menuTorrens.Caption = "Torrens Certificates"
        Me.menuTorrens.Id = 5
        Me.menuTorrens.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnViewDetails), New DevExpress.XtraBars.LinkPersistInfo(Me.btnDeleteCertificate)})
        Me.menuTorrens.MergeOrder = 850
        Me.menuTorrens.MergeType = DevExpress.XtraBars.BarMenuMerge.Merge
        Me.menuTorrens.Name = "menuTorrens"
        '
        'btnViewDetails
        '
        Me.btnViewDetails.Caption = "View Details"
        Me.btnViewDetails.Glyph = My.Resources.Resources.eventDetails
        Me.btnViewDetails.Id = 6
        Me.btnViewDetails.Name = "btnViewDetails"
        '
        'btnDeleteCertificate
        '
        Me.btnDeleteCertificate.Caption = "Delete Certificate..."
        Me.btnDeleteCertificate.Glyph = My.Resources.Resources.delete
        Me.btnDeleteCertificate.Id = 12
        Me.btnDeleteCertificate.Name = "btnDeleteCertificate"
        '
        'BarSubItem1
        '
        Me.BarSubItem1.Caption = "Process"
        Me.BarSubItem1.Id = 2
        Me.BarSubItem1.Name = "BarSubItem1"
        '
        'btnPrintCert
        '
        Me.btnPrintCert.Caption = "Print Certificate"
        Me.btnPrintCert.Id = 7
        Me.btnPrintCert.Name = "btnPrintCert"
        '
        'frmTorrensCertificate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1021, 628)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmTorrensCertificate"
        Me.Text = "frmTorrensCertificate"
        CType(Me.barTorrens, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents barTorrens As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents btnUnlock As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnSave As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarSubItem1 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents btnProcess As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents menuTorrens As DevExpress.XtraBars.BarSubItem
    Friend WithEvents btnViewDetails As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnPrintCert As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnCancel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnPrint As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnRecord As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnDeleteCertificate As DevExpress.XtraBars.BarButtonItem
End Class
