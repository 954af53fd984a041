Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents tbbPT55 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuCustomerReports As DevExpress.XtraBars.BarSubItem
    Friend WithEvents RepositoryItemComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents RepositoryItemSpinEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Friend WithEvents tbbImport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbWorkflow As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbPartyLookup As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbScheduleBx As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbManageCustomers As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuAdministrativeReports As DevExpress.XtraBars.BarSubItem
    Friend WithEvents tbbTurnAround As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbWorkflowStats As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbAuditLog As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbPayOrders As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbViewWorkflow As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbManagePaymentTypes As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbTimeCheck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbUserWorkflowStats As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbSalesReport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbPartyLookupReport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbGroups As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarLinkContainerItem1 As DevExpress.XtraBars.BarLinkContainerItem
    Friend WithEvents BarSubItem3 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarToolbarsListItem1 As DevExpress.XtraBars.BarToolbarsListItem
    Friend WithEvents mnuMarriage As DevExpress.XtraBars.BarSubItem
    Friend WithEvents tbbMarriageSubMenu As DevExpress.XtraBars.BarSubItem
    Friend WithEvents btnRaces As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnEndReasons As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnProofType As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnMarriageOptions As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbReceiptReports As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbHelp As DevExpress.XtraBars.Bar
    Friend WithEvents tbbHelp As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbGovernmentLotDisplay As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnStates As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbEmailSettings As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbMarriageDesigner As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbMortgageRegistration As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbCertificateDesigner As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbRestoreDocs As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarAndDockingController As DevExpress.XtraBars.BarAndDockingController

End Class
