' The window that holds the document window's image viewer while it is detached: it remembers
' its place on screen, and tells the document window when the user closes it so that the viewer
' can be put back before the window goes.
Imports System.IO

Public Class frmDetachedImage
    Inherits System.Windows.Forms.Form

    ''' <summary>The user closed the window; the handler re-attaches the viewer.</summary>
    Public Event UserClosingForm()

    Private _quiet As Boolean
    Private ReadOnly _windowSaver As DetachedWindowSaver

    Public Sub New()
        Text = "Document Image"
        Name = "frmDetachedImage"
        ShowInTaskbar = False
        ShowIcon = False
        StartPosition = FormStartPosition.WindowsDefaultLocation
        Size = New Size(700, 850)
        KeyPreview = True
        _windowSaver = New DetachedWindowSaver(Me)
    End Sub

    ''' <summary>Keeps and restores this window's position, size and state.</summary>
    Public ReadOnly Property MyWindowSaver As DetachedWindowSaver
        Get
            Return _windowSaver
        End Get
    End Property

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        _windowSaver.LoadSettings()
    End Sub

    ''' <summary>Closes the window without raising UserClosingForm (the document window is closing).</summary>
    Public Sub CloseWithoutNotify()
        _quiet = True
        Close()
    End Sub

    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
        _windowSaver.SaveSettings()
        If Not _quiet AndAlso e.CloseReason = CloseReason.UserClosing Then
            ' The viewer must be taken out before this window is destroyed, so the close waits
            ' until the owner has had the event and then goes through quietly.
            e.Cancel = True
            _quiet = True
            BeginInvoke(New MethodInvoker(AddressOf NotifyAndClose))
            Return
        End If
        MyBase.OnFormClosing(e)
    End Sub

    Private Sub NotifyAndClose()
        RaiseEvent UserClosingForm()
        If Not IsDisposed Then Close()
    End Sub

    ''' <summary>Stores the window's bounds and state in a file in the user's application data folder.</summary>
    Public Class DetachedWindowSaver
        Private ReadOnly _form As Form

        Public Sub New(form As Form)
            _form = form
        End Sub

        Private ReadOnly Property FilePath As String
            Get
                Return Path.Combine(Application.LocalUserAppDataPath, _form.Name & ".window")
            End Get
        End Property

        ''' <summary>Puts the window back where it was last closed, if it still lies on a screen.</summary>
        Public Sub LoadSettings()
            Dim values() As Integer
            Try
                If Not File.Exists(FilePath) Then Return
                values = Array.ConvertAll(File.ReadAllText(FilePath).Split(","c), Function(s) CInt(s))
            Catch ex As Exception
                Return
            End Try
            If values.Length < 5 Then Return
            Dim bounds As New Rectangle(values(0), values(1), values(2), values(3))
            If Screen.AllScreens.Any(Function(s) s.WorkingArea.IntersectsWith(bounds)) Then
                _form.StartPosition = FormStartPosition.Manual
                _form.Bounds = bounds
            End If
            If values(4) = FormWindowState.Maximized Then _form.WindowState = FormWindowState.Maximized
        End Sub

        Public Sub SaveSettings()
            Try
                Dim bounds As Rectangle = If(_form.WindowState = FormWindowState.Normal, _form.Bounds, _form.RestoreBounds)
                File.WriteAllText(FilePath, String.Join(",", bounds.X, bounds.Y, bounds.Width, bounds.Height, CInt(_form.WindowState)))
            Catch ex As IOException
                ' Not being able to remember the place is no reason to keep the window open.
            End Try
        End Sub
    End Class

End Class
