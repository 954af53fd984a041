' Stand-in for DataDynamics ActiveReports: the Viewer control that shows a Document's pages, with
' a toolbar to page, zoom and print, written from the calls in DocuPro (frmPreview.arView,
' EmailCustomerStatementsForm).
Imports System.Drawing
Imports System.Windows.Forms

Namespace DataDynamics.ActiveReports.Toolbar
    Public Enum ColorTheme
        [Default] = 0
        Office2007 = 2
    End Enum
End Namespace

Namespace DataDynamics.ActiveReports.Viewer

    Public Enum ViewType
        Normal = 0
    End Enum

    ''' <summary>How the pages are shown: the current page (0-based) and the zoom (-1 fits the width).</summary>
    Public Class ReportViewerSettings
        Private ReadOnly _owner As Viewer
        Private _page As Integer
        Private _zoom As Single = 1
        Friend Sub New(ByVal owner As Viewer)
            _owner = owner
        End Sub
        Public Property BackColor As Color = SystemColors.ControlDark
        ''' <summary>
        ''' MultiplePageCols, MultiplePageRows, RulerVisible and ViewType are stored but never read,
        ''' and ShowPage always draws one page with no ruler, unlike the ActiveReports viewer, which
        ''' can lay pages out in a grid and show a ruler.
        ''' </summary>
        Public Property MultiplePageCols As Integer = 1
        Public Property MultiplePageRows As Integer = 1
        Public Property RulerVisible As Boolean
        Public Property ViewType As ViewType = ViewType.Normal
        Public Property CurrentPage As Integer
            Get
                Return _page
            End Get
            Set(ByVal value As Integer)
                _page = value
                _owner.ShowPage()
            End Set
        End Property
        Public Property Zoom As Single
            Get
                Return _zoom
            End Get
            Set(ByVal value As Single)
                _zoom = value
                _owner.ShowPage()
            End Set
        End Property
    End Class

    Public Class TableOfContentsSettings
        Public Property Text As String = "Contents"
        Public Property Width As Integer = 200
    End Class

    Public Class Viewer
        Inherits UserControl

        Private _document As Document.Document
        Private ReadOnly _bar As New ToolStrip With {.Dock = DockStyle.Top, .GripStyle = ToolStripGripStyle.Hidden}
        Private ReadOnly _panel As New Panel With {.Dock = DockStyle.Fill, .AutoScroll = True}
        Private ReadOnly _canvas As New PictureBox With {.SizeMode = PictureBoxSizeMode.AutoSize}
        Private ReadOnly _pageLabel As New ToolStripLabel
        Public ReadOnly Property ReportViewer As ReportViewerSettings
        ''' <summary>
        ''' These settings, ColorTheme and TabTitleLength are kept but never used: this stub has no
        ''' table-of-contents pane for bookmarks and no tabs.
        ''' </summary>
        Public ReadOnly Property TableOfContents As New TableOfContentsSettings
        Public Property ColorTheme As Global.DataDynamics.ActiveReports.Toolbar.ColorTheme
        Public Property TabTitleLength As Integer = 35

        Public Sub New()
            ReportViewer = New ReportViewerSettings(Me)
            _panel.Controls.Add(_canvas)
            _bar.Items.Add("Print", Nothing, Sub() If _document IsNot Nothing Then _document.Print(True, True))
            _bar.Items.Add(New ToolStripSeparator)
            _bar.Items.Add("<", Nothing, Sub() ShowPageAt(ReportViewer.CurrentPage - 1))
            _bar.Items.Add(_pageLabel)
            _bar.Items.Add(">", Nothing, Sub() ShowPageAt(ReportViewer.CurrentPage + 1))
            _bar.Items.Add(New ToolStripSeparator)
            _bar.Items.Add("Zoom -", Nothing, Sub() ReportViewer.Zoom = Math.Max(0.25F, ZoomFactor() - 0.25F))
            _bar.Items.Add("Zoom +", Nothing, Sub() ReportViewer.Zoom = ZoomFactor() + 0.25F)
            _bar.Items.Add("Fit width", Nothing, Sub() ReportViewer.Zoom = -1)
            Controls.Add(_panel)
            Controls.Add(_bar)
            AddHandler _panel.Resize, Sub() If ReportViewer.Zoom < 0 Then ShowPage()
        End Sub

        ''' <summary>The toolbar above the pages.</summary>
        Public ReadOnly Property Toolbar As ToolStrip
            Get
                Return _bar
            End Get
        End Property

        Public Property Document As Document.Document
            Get
                Return _document
            End Get
            Set(ByVal value As Document.Document)
                _document = value
                ReportViewer.CurrentPage = 0
            End Set
        End Property

        Private Sub ShowPageAt(ByVal page As Integer)
            If _document Is Nothing OrElse page < 0 OrElse page >= _document.Pages.Count Then Return
            ReportViewer.CurrentPage = page
        End Sub

        Private Function ZoomFactor() As Single
            If ReportViewer.Zoom > 0 OrElse _document Is Nothing OrElse _document.Pages.Count = 0 Then Return Math.Max(0.1F, ReportViewer.Zoom)
            Dim pg = _document.Pages(Math.Min(ReportViewer.CurrentPage, _document.Pages.Count - 1))
            Return Math.Max(0.1F, (_panel.ClientSize.Width - 24) / (pg.Width * 96.0F))
        End Function

        ''' <summary>Draws the current page into the scrolling area.</summary>
        Friend Sub ShowPage()
            If ReportViewer Is Nothing Then Return
            _panel.BackColor = ReportViewer.BackColor
            Dim old = _canvas.Image
            _canvas.Image = Nothing
            If old IsNot Nothing Then old.Dispose()
            If _document Is Nothing OrElse _document.Pages.Count = 0 Then
                _pageLabel.Text = "0 / 0"
                Return
            End If
            Dim index = Math.Max(0, Math.Min(ReportViewer.CurrentPage, _document.Pages.Count - 1))
            _pageLabel.Text = (index + 1) & " / " & _document.Pages.Count
            _canvas.Image = _document.Pages(index).ToBitmap(96.0F * ZoomFactor())
            _canvas.Location = New Point(8, 8)
        End Sub
    End Class

End Namespace
