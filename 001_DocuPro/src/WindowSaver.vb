Imports System.IO

''' <summary>
''' Remembers a window's position, size and state between runs, in a file per window in the
''' user's application data folder.
''' </summary>
Public Class WindowSaver
    ''' <summary>
    ''' Position, size and state are each restored only when their flag is set, and Attach reads the
    ''' flags, so they must be set before Attach is called.
    ''' </summary>
    Public Property TrackPosition As Boolean
    Public Property TrackSize As Boolean
    Public Property TrackState As Boolean
    Private _form As Form

    Private ReadOnly Property FilePath As String
        Get
            ' The file is named after the form's Name, so it is valid only once Attach has set
            ' _form, and forms that share a Name share a file.
            Return Path.Combine(Application.LocalUserAppDataPath, _form.Name & ".window")
        End Get
    End Property

    Public Sub Attach(ByVal form As Form)
        _form = form
        AddHandler form.FormClosing, AddressOf Save
        If Not File.Exists(FilePath) Then Return
        ' The file holds five integers in the order Save writes them: X, Y, Width, Height,
        ' WindowState.
        Dim values() As Integer = Array.ConvertAll(File.ReadAllText(FilePath).Split(","c), Function(s) CInt(s))
        If TrackPosition Then form.Location = New Point(values(0), values(1))
        If TrackSize Then form.Size = New Size(values(2), values(3))
        ' A saved Minimized state is not restored, so the window never reopens minimized.
        If TrackState AndAlso values(4) <> FormWindowState.Minimized Then form.WindowState = CType(values(4), FormWindowState)
    End Sub

    Private Sub Save(ByVal sender As Object, ByVal e As FormClosingEventArgs)
        ' When the form is maximized or minimized, Bounds is its current rectangle, so
        ' RestoreBounds is saved instead; a maximized window therefore stores its normal rectangle
        ' plus state 2, and reopens maximized with that normal size to return to.
        Dim bounds As Rectangle = If(_form.WindowState = FormWindowState.Normal, _form.Bounds, _form.RestoreBounds)
        File.WriteAllText(FilePath, String.Join(",", bounds.X, bounds.Y, bounds.Width, bounds.Height, CInt(_form.WindowState)))
    End Sub
End Class
