Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents tbbModel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbOdometer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbManageTRS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbCanceledTitles As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbPrintingStats As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents CheckOutAdminBarButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DealerReportBarButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbReportDocument As DevExpress.XtraBars.BarButtonItem

End Class
