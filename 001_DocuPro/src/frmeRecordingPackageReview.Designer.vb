<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmeRecordingPackageReview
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmeRecordingPackageReview))
        Me.ElementHost1 = New System.Windows.Forms.Integration.ElementHost()
        Me.ERecPackageReview1 = New DocuPro.eRecPackageReview()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager()
        Me.Bar3 = New DevExpress.XtraBars.Bar()
        Me.ERecordingMenu = New DevExpress.XtraBars.BarSubItem()
        Me.ResetPackageButton = New DevExpress.XtraBars.BarButtonItem()
        Me.ViewERecordingDetailsBarButton = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ElementHost1
        '
        Me.ElementHost1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ElementHost1.Location = New System.Drawing.Point(0, 23)
        Me.ElementHost1.Name = "ElementHost1"
        Me.ElementHost1.Size = New System.Drawing.Size(663, 487)
        Me.ElementHost1.TabIndex = 0
        Me.ElementHost1.TabStop = False
        Me.ElementHost1.Text = "ElementHost1"
        Me.ElementHost1.Child = Me.ERecPackageReview1
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar3})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.ERecordingMenu, Me.ResetPackageButton, Me.ViewERecordingDetailsBarButton})
        Me.BarManager1.MainMenu = Me.Bar3
        Me.BarManager1.MaxItemId = 13
        Me.BarManager1.ShowFullMenus = True
        '
        'Bar3
        '
        Me.Bar3.BarName = "Custom 2"
        Me.Bar3.DockCol = 0
        Me.Bar3.DockRow = 0
        Me.Bar3.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.ERecordingMenu)})
        Me.Bar3.OptionsBar.AllowRename = True
        Me.Bar3.OptionsBar.MultiLine = True
        Me.Bar3.OptionsBar.UseWholeRow = True
        Me.Bar3.Text = "Custom 2"
        '
        'ERecordingMenu
        '
        Me.ERecordingMenu.Caption = "&eRecording"
        Me.ERecordingMenu.Id = 5
        Me.ERecordingMenu.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.ResetPackageButton), New DevExpress.XtraBars.LinkPersistInfo(Me.ViewERecordingDetailsBarButton, True)})
        Me.ERecordingMenu.MergeOrder = 610
        Me.ERecordingMenu.Name = "ERecordingMenu"
        '
        'ResetPackageButton
        '
        Me.ResetPackageButton.Caption = "Reset Package"
        Me.ResetPackageButton.Glyph = My.Resources.Resources.refresh_16
        Me.ResetPackageButton.Id = 6
        Me.ResetPackageButton.Name = "ResetPackageButton"
        '
        'ViewERecordingDetailsBarButton
        '
        Me.ViewERecordingDetailsBarButton.Caption = "View Details"
        Me.ViewERecordingDetailsBarButton.Glyph = My.Resources.Resources.eventDetails
        Me.ViewERecordingDetailsBarButton.Id = 12
        Me.ViewERecordingDetailsBarButton.Name = "ViewERecordingDetailsBarButton"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(663, 23)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 510)
        Me.barDockControlBottom.Size = New System.Drawing.Size(663, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 23)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 487)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(663, 23)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 487)
        '
        'frmeRecordingPackageReview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(663, 510)
        Me.Controls.Add(Me.ElementHost1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmeRecordingPackageReview"
        Me.Text = "Package Review"
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ElementHost1 As System.Windows.Forms.Integration.ElementHost
    Friend ERecPackageReview1 As DocuPro.eRecPackageReview
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar3 As DevExpress.XtraBars.Bar
    Friend WithEvents ERecordingMenu As DevExpress.XtraBars.BarSubItem
    Friend WithEvents ResetPackageButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents ViewERecordingDetailsBarButton As DevExpress.XtraBars.BarButtonItem

End Class
