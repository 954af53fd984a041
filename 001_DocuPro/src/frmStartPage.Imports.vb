Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports Atalasoft.Imaging
Imports Atalasoft.Imaging.Codec
Imports Atalasoft.Imaging.ImageProcessing
Imports Atalasoft.Imaging.ImageProcessing.Document
Imports Atalasoft.Imaging.Printing
Imports Atalasoft.Imaging.WinControls
Imports CSA.Titles
Imports DevExpress
Imports DevExpress.Data
Imports DevExpress.XtraEditors.Controls
Imports DocuProUtilities
Imports Microsoft.SqlServer.Management.Smo
Imports PureComponents.EntrySet
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid


Partial Public Class frmStartPage
    Inherits DocuproFormTemplate

End Class
