Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports System.Transactions
Imports System.Deployment.Application
Imports System.ServiceModel


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class
