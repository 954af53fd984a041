Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports Infragistics.Win.UltraWinGrid
Imports System.ServiceModel
Imports System.Data.SqlClient

Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.UI
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils.Menu
Imports Infragistics.Win.UltraWinToolbars
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports System.Drawing.Imaging
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraEditors.Repository


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Fields"


#End Region


End Class
