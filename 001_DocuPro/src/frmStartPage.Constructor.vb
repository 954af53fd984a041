' Sets up the start page form: the constructor gives every field its starting value and then calls
' InitializeComponent to build the designer controls. Dispose releases the designer's component
' container before the base form cleans up. Torrens and marriage license search criteria start as
' new objects, while receipt, title and birth/death criteria start as Nothing.
#Region " Imports "

Imports Tyler.BirthAndDeath
Imports Infragistics.Win
Imports Atalasoft.Imaging
Imports AutoTorrensModule
Imports Microsoft.Win32
Imports System.Data.SqlClient
Imports DocuPro.DocuPro.Classes
Imports Atalasoft.Imaging.ImageOutput
Imports Atalasoft.Imaging.WinControls
Imports System.Windows.Forms
Imports CSA.Titles.Data.Criteria
Imports ActiveReports
Imports System.Diagnostics
Imports Infragistics.Win.UltraWinGrid
Imports Ascend.Windows.Forms
Imports Infragistics.Win.UltraWinToolbars
Imports MarriageLicenseModule
Imports MarriageLicenseModule.Model.BLL
Imports DocuPro.Helper
Imports DocuPro.Helper.Controls
Imports DocuPro.DocuPro.Admin
Imports DocuPro.UserInfo
Imports Infragistics.Win.UltraWinEditors
Imports System.Windows.Forms.Timer
Imports DevExpress.Utils
Imports DevExpress.XtraEditors


#End Region

Partial Public Class frmStartPage
    Inherits DocuproFormTemplate

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        ' All fields are assigned before InitializeComponent, so any code it runs already sees
        ' these values, such as FormLoading being True.
        bTIEnable = False
        ' The background worker is only created here and is not started.
        eRecordingThread = New System.ComponentModel.BackgroundWorker()
        _originalCapsOn = Nothing
        _custom1Label = Nothing
        _custom2Label = Nothing
        _custom3Label = Nothing
        _showCustom1 = Nothing
        _showCustom2 = Nothing
        _showCustom3 = Nothing
        _canCancelTitles = Nothing
        _canReactivateTitles = Nothing
        ReceiptCriteria = Nothing
        TorrensCriteria = New AutoTorrensModule.Model.Data.TorrensSearchCriteria()
        MarriageLicenseCriteria = New MarriageLicenseModule.Model.Data.MarriageSearchCriteria()
        TitleCriteria = Nothing
        BirthDeathCriteria = Nothing
        _overrideCloseForm = False
        dtMessages = New System.Data.DataTable()
        colSearchDocs = New Collection()
        sw = New System.Diagnostics.Stopwatch()
        bUseSTR = False
        FormLoading = True
        _workflowLoaded = False
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Owned components are released only when disposing is True, meaning Dispose was called
        ' from code rather than by the finalizer.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base cleanup runs whether or not disposing is True.
        MyBase.Dispose(disposing)
    End Sub

#End Region

End Class
