Partial Class frmDocument
    Inherits DocuproFormTemplate

    Friend WithEvents tbbEmail As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbLabels As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbScan As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuDirectIndexing As DevExpress.XtraBars.BarSubItem
    Friend WithEvents tbbDIIncrementDocNum As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbDIRememberRecDate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbShowAnnotations As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbThumbnails As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbSaveAndNext As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbNavFirst As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbNavPrev As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cboNavType As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents tbbNavNext As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbNavLast As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuReports As DevExpress.XtraBars.BarSubItem
    Friend WithEvents tbbPT55Report As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents popLabels As DevExpress.XtraBars.PopupMenu
    Friend WithEvents blLabels As DevExpress.XtraBars.BarListItem
    Friend WithEvents btnRelatedDelete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnRelatedNew As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnMap As System.Windows.Forms.Button
    Friend WithEvents btnRelatedEdit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblRelatedToCount As System.Windows.Forms.Label
    Friend WithEvents lblRelatedFromCount As System.Windows.Forms.Label
    Friend WithEvents ImageControl As DocuPro.DocImageControl
    Friend WithEvents tbbDetachViewer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnEditAssessor As System.Windows.Forms.Button
    Friend WithEvents btnSubdivisionInfo As System.Windows.Forms.Button
    Friend WithEvents LegalCityReadOnlyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LegalSubdivisionReadOnlyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NonValidatedPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents SubdivisionAliasPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents RecordDatePicker As DocuPro.CustomDatePicker
    Friend WithEvents ReturnedDatePicker As DocuPro.CustomDatePicker
    Friend WithEvents ValidatedDatePicker As DocuPro.CustomDatePicker
    Friend WithEvents LegalContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents LegalInsertBeforeMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents LegalInsertAfterMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents LegalEditMenuItem As System.Windows.Forms.MenuItem
End Class
