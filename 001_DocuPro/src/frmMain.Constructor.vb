' Main form that holds a media player, a background worker and a WindowSaver, builds its controls
' when constructed, and releases its designer components when disposed.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private WithEvents _alertPlayer As New System.Windows.Media.MediaPlayer()
    Private WithEvents _quickSearcher As New System.ComponentModel.BackgroundWorker()
    Private _windowManager As New WindowSaver()

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on explicit disposal, not during finalization.
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region "Component Declarations"

#End Region

End Class
