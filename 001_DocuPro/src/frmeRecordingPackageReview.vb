' Shows one ePackage in a hosted review control and lets the user review it. On Load, a
' BackgroundWorker builds a PackageBinding from the package off the UI thread. When the worker
' completes, the form wires up the binding, the focus handlers, the title, the saved zoom and the
' reset button; if building failed, it reports the error and closes instead. On closing, the form
' unhooks the focus handlers, disposes the binding it reads back from the DataContext and forces a
' garbage collection. After it has closed, the package is passed to Repository.Checkouts.CheckIn.
' A form with no package closes as soon as it loads.
Imports ERecordingModule
Imports DocuProControlLibrary
Imports ERecordingModule.eRecording.UI
Imports DocuPro.Automation.Receipts
Imports System.ComponentModel

Public Class frmeRecordingPackageReview

    ''' <summary>
    ''' DoWork stores its result in _packageBinding rather than e.Result, so RunWorkerCompleted
    ''' reads that field.
    ''' </summary>
    Private WithEvents _loader As New BackgroundWorker

    ''' <summary>
    ''' The id of the ePackage being viewed
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property EPackageId() As String
        Get
            ' Throws if no package has been set.
            Return _package.ePackageId
        End Get
    End Property

    ''' <summary>
    ''' The store of the currently loaded package
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Package() As ERecordingModule.IRequestPackage
        Get
            Return _package
        End Get
        Set(ByVal value As ERecordingModule.IRequestPackage)
            _package = value
        End Set
    End Property

    ''' <summary>
    ''' Setting this through Package after Load has run does not rebuild the binding, because only
    ''' Load starts the loader.
    ''' </summary>
    Private _package As ERecordingModule.IRequestPackage
    Private _receipt As New Receipt
    ''' <summary>
    ''' Written on the worker thread and read on the UI thread in RunWorkerCompleted, which is
    ''' raised only after DoWork has finished.
    ''' </summary>
    Private _packageBinding As eRecording.UI.PackageBinding

    ''' <summary>
    ''' Constructs a new frmeRecordingPackageReview for the given package
    ''' </summary>
    ''' <remarks>If no package is set, then it can be set at a later time</remarks>
    Public Sub New(ByVal package As ERecordingModule.IRequestPackage)

        ' Required by the designer.
        If Not Me.DesignMode Then
            InitializeComponent()
            Me._package = package
            ' Subscribed here, before Load, so the review control can close the form at any point.
            AddHandler ERecPackageReview1.FormCloseRequest, AddressOf CloseRequest
        End If
    End Sub

    ''' <summary>
    ''' When the presentation wishes to close, this will be called from the package review's
    ''' event.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CloseRequest()
        ' The request can arrive on a non-UI thread, so this re-enters the method on the UI thread
        ' through Invoke and then returns.
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf CloseRequest))
            Exit Sub
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Performs the action for the given tool code.
    ''' </summary>
    ''' <param name="code">The code to act upon</param>
    ''' <remarks></remarks>
    Public Sub ToolCode(ByVal code As String)
        ' Matching is case-insensitive, so "SaveDefaultZoom" matches; unknown codes are ignored.
        Select Case code.ToLower
            Case "savedefaultzoom"
                Dim defaultZoom As String = Me.ERecPackageReview1.ImageView.ViewList.Text
                ' An empty zoom text is not stored, so the previously saved value is kept.
                If Not String.IsNullOrEmpty(defaultZoom) Then
                    SetOptionByWorkstation("erec_image_zoom", defaultZoom)
                End If
        End Select

    End Sub

    Private Sub frmeRecordingPackageReview_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.ERecPackageReview1.Focus()
        ClearSelection()
    End Sub

    Private Sub frmeRecordingPackageReview_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        If Me.ElementHost1 IsNot Nothing Then
            Me.Controls.Remove(ElementHost1)
            If Me.ElementHost1.HasChildren Then
                Me.ElementHost1.Child = Nothing
            End If
            MyBase.Dispose(Me.Disposing)
            Me.ElementHost1.Dispose()
            Me.ElementHost1.Parent = Nothing
            Me.ElementHost1 = Nothing
        End If
    End Sub

    Private Sub frmeRecordingPackageReview_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Runs after FormClosing, so the binding has already been disposed when the package is
        ' checked in.
        Repository.Checkouts.CheckIn(Me._package)
    End Sub

    Private Sub frmeRecordingPackageReview_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' These handlers are added only when loading succeeds; removing a handler that was never
        ' added has no effect.
        RemoveHandler Me.ERecPackageReview1.DocDetails.GotFocus, AddressOf ClearSelection
        RemoveHandler Me.ERecPackageReview1.DocList.GotFocus, AddressOf ClearSelection
        ' DataContext stays Nothing if loading never completed, and DirectCast of Nothing yields
        ' Nothing, hence the check.
        Dim package = DirectCast(ERecPackageReview1.DataContext, eRecording.UI.PackageBinding)
        If package IsNot Nothing Then
            package.Dispose()
        End If
        ' The second Collect reclaims objects whose finalizers ran during
        ' WaitForPendingFinalizers.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        GC.Collect()
    End Sub

    Private Sub frmeRecordingPackageReview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me._package IsNot Nothing Then
            ' The form is shown while the binding is built.
            _loader.RunWorkerAsync()
        Else
            Me.Close()
        End If
    End Sub

    Private Sub _loader_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles _loader.DoWork
        'This bit of code has to be executed in a non-UI thread.
        Me._packageBinding = New eRecording.UI.PackageBinding(Me._package)
    End Sub

    Private Sub _loader_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles _loader.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            ' The form may already be closed by the time loading finishes; if not, closing it here
            ' still raises FormClosed, so CheckIn runs.
            If Not Me.IsDisposed Then
                MessageBox.Show(Me, e.Error.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
            End If
            Exit Sub
        End If
        ' The review control, the process button and the warning panel bind to the PackageBinding,
        ' while PackageInfo binds to the raw package.
        Me.ERecPackageReview1.DataContext = Me._packageBinding
        Me.ERecPackageReview1.PackageInfo.DataContext = Me._package
        Me.ERecPackageReview1.PackageInfo.ProcessButton.DataContext = Me._packageBinding
        Me.ERecPackageReview1.PackageInfo.SetWarningPanelDataContext(Me._packageBinding)

        AddHandler Me.ERecPackageReview1.DocDetails.GotFocus, AddressOf ClearSelection
        AddHandler Me.ERecPackageReview1.DocList.GotFocus, AddressOf ClearSelection

        ' For example, PackageNumber 1234 gives the title "ePackage [1234]".
        Me.Text = "ePackage [" & Me._package.PackageNumber & "]"
        ' Uses the same workstation key that ToolCode "savedefaultzoom" writes; "Page Width" is
        ' used when nothing is stored.
        Dim defaultZoom As String = GetOptionByWorkstation("erec_image_zoom")
        If String.IsNullOrEmpty(defaultZoom) Then
            defaultZoom = "Page Width"
        End If
        Me.ERecPackageReview1.ImageView.ViewList.Text = defaultZoom
        ' CanReset is read only once, when loading completes.
        Me.ResetPackageButton.Enabled = Me._packageBinding.CanReset
    End Sub

    Private Sub ResetPackageButton_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ResetPackageButton.ItemClick
        Me.ERecPackageReview1.RequestResetPackage()
    End Sub

    Private Sub ViewERecordingDetailsBarButton_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ViewERecordingDetailsBarButton.ItemClick
        Dim frmPackageInfo As New frmDocInfo(EventLogItemType.ERecording, Me._package.ePackageId, Me._package.PackageNumber)
        frmPackageInfo.StartPosition = FormStartPosition.CenterScreen
        ' Non-modal and owned by this form.
        frmPackageInfo.Show(Me)
    End Sub

    Private Sub ClearSelection()
        ' Called on activation and whenever DocDetails or DocList gains focus, so that no
        ' annotation stays selected.
        For Each annot As Atalasoft.Annotate.Wpf.WpfAnnotationUI In Me.ERecPackageReview1.ImageView.AnnotationViewer.Annotations.SelectedAnnotations
            annot.Selected = False
        Next
    End Sub

End Class
