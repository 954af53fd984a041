' Stand-in for TD.Eyefinder's desktop alerts (TD.Eyefinder.Alerts): ShowToast in modMain shows an
' Alert's Header and Text in a small window at the bottom right of the screen, which closes by
' itself after a few seconds or, when AllowClose, by its close box. Written from the calls in DocuPro.

Namespace TD.Eyefinder.Alerts

    ''' <summary>The message of a desktop alert.</summary>
    Public Class Alert
        Public Property Header As String = ""
        Public Property Text As String = ""
        ''' <summary>Whether the alert window has a close box.</summary>
        Public Property AllowClose As Boolean
    End Class

    ''' <summary>Shows alerts near the screen corner of its OwnerForm (or of the primary screen).</summary>
    Public Class DesktopAlert
        Inherits Component

        ''' <summary>How long an alert stays up.</summary>
        Private Const ShowMilliseconds As Integer = 4000

        Private Shared ReadOnly OpenWindows As New List(Of Form)

        Public Property OwnerForm As Form

        Public Sub ShowAlert(alert As Alert)
            If alert Is Nothing Then Throw New ArgumentNullException(NameOf(alert))
            Dim window As New AlertWindow(alert)
            Dim screenArea As Rectangle
            If OwnerForm IsNot Nothing AndAlso Not OwnerForm.IsDisposed Then
                screenArea = Screen.FromControl(OwnerForm).WorkingArea
            Else
                screenArea = Screen.PrimaryScreen.WorkingArea
            End If
            ' Alerts still open stack upwards.
            Dim bottom As Integer = screenArea.Bottom - 8
            For Each other As Form In OpenWindows
                bottom = Math.Min(bottom, other.Top - 4)
            Next
            window.Location = New Point(screenArea.Right - window.Width - 8, bottom - window.Height)
            OpenWindows.Add(window)
            AddHandler window.FormClosed, Sub(sender, e)
                                               OpenWindows.Remove(window)
                                               window.Dispose()
                                           End Sub
            Dim timer As New Timer With {.Interval = ShowMilliseconds}
            AddHandler timer.Tick, Sub(sender, e)
                                       timer.Stop()
                                       timer.Dispose()
                                       If Not window.IsDisposed Then window.Close()
                                   End Sub
            window.Show()
            timer.Start()
        End Sub

        ''' <summary>The small borderless window of one alert.</summary>
        Private Class AlertWindow
            Inherits Form

            Public Sub New(alert As Alert)
                FormBorderStyle = FormBorderStyle.None
                ShowInTaskbar = False
                StartPosition = FormStartPosition.Manual
                TopMost = True
                BackColor = Color.FromArgb(227, 239, 255)
                Size = New Size(300, 96)

                Dim header As New Label With {
                    .Text = alert.Header, .Font = New Font(Font, FontStyle.Bold), .AutoEllipsis = True,
                    .Location = New Point(10, 8), .Size = New Size(Width - 40, 18), .UseMnemonic = False}
                Dim message As New Label With {
                    .Text = alert.Text, .AutoEllipsis = True,
                    .Location = New Point(10, 30), .Size = New Size(Width - 20, Height - 38), .UseMnemonic = False}
                Controls.Add(header)
                Controls.Add(message)
                If alert.AllowClose Then
                    Dim closeBox As New Label With {
                        .Text = "×", .TextAlign = ContentAlignment.MiddleCenter, .Cursor = Cursors.Hand,
                        .Location = New Point(Width - 26, 4), .Size = New Size(20, 20)}
                    AddHandler closeBox.Click, Sub(sender, e) Close()
                    Controls.Add(closeBox)
                End If
            End Sub

            Protected Overrides ReadOnly Property ShowWithoutActivation As Boolean
                Get
                    Return True
                End Get
            End Property

            Protected Overrides Sub OnPaint(e As PaintEventArgs)
                MyBase.OnPaint(e)
                Using pen As New Pen(Color.FromArgb(101, 147, 207))
                    e.Graphics.DrawRectangle(pen, 0, 0, Width - 1, Height - 1)
                End Using
            End Sub
        End Class

    End Class

End Namespace
