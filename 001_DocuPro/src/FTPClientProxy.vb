' FTPClientProxy.FTPConnection: a session with the FTP server the titles options name (used by the
' options window's "Test Connection"). Open logs in by listing the server's root, SetCurrentDirectory
' checks that a folder exists by listing it (later requests go there), Close ends the session.
' The server may be given as "host", "host:port" or "ftp://host[:port]".

Imports System.Net

Namespace Global.FTPClientProxy

    Public Class FTPConnection
        Implements IDisposable

        Private _root As String
        Private _credentials As NetworkCredential
        Private _currentDirectory As String = "/"

        ''' <summary>Seconds a request may take before it fails.</summary>
        Public Property TimeoutSeconds As Integer = 20

        Public ReadOnly Property IsOpen As Boolean
            Get
                Return _root IsNot Nothing
            End Get
        End Property

        Public ReadOnly Property CurrentDirectory As String
            Get
                Return _currentDirectory
            End Get
        End Property

        ''' <summary>Logs in to the server; throws (WebException) when it can't be reached or refuses the login.</summary>
        Public Sub Open(ByVal server As String, ByVal userName As String, ByVal password As String)
            If String.IsNullOrWhiteSpace(server) Then Throw New ArgumentException("No FTP server is given.")
            Dim root As String = server.Trim
            If Not root.StartsWith("ftp://", StringComparison.OrdinalIgnoreCase) Then root = "ftp://" & root
            root = root.TrimEnd("/"c)
            ' An empty user name logs in anonymously, as FTP servers expect.
            Dim creds As New NetworkCredential(If(String.IsNullOrEmpty(userName), "anonymous", userName), If(password, ""))
            List(root & "/", creds)
            _root = root
            _credentials = creds
            _currentDirectory = "/"
        End Sub

        ''' <summary>Moves to a folder ("/exports/titles/" or relative to the current one); throws when it does not exist.</summary>
        Public Sub SetCurrentDirectory(ByVal directory As String)
            If Not IsOpen Then Throw New InvalidOperationException("The FTP connection is not open.")
            Dim path As String = If(directory, "").Replace("\", "/").Trim
            If Not path.StartsWith("/") Then path = _currentDirectory.TrimEnd("/"c) & "/" & path
            If Not path.EndsWith("/") Then path &= "/"
            List(_root & path, _credentials)
            _currentDirectory = path
        End Sub

        ''' <summary>The names in the current folder.</summary>
        Public Function GetFileList() As List(Of String)
            If Not IsOpen Then Throw New InvalidOperationException("The FTP connection is not open.")
            Return List(_root & _currentDirectory, _credentials)
        End Function

        Public Sub Close()
            _root = Nothing
            _credentials = Nothing
            _currentDirectory = "/"
        End Sub

        Private Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        Private Function List(ByVal uri As String, ByVal creds As NetworkCredential) As List(Of String)
            Dim request = CType(WebRequest.Create(uri), FtpWebRequest)
            request.Method = WebRequestMethods.Ftp.ListDirectory
            request.Credentials = creds
            request.Timeout = TimeoutSeconds * 1000
            request.KeepAlive = False
            Dim names As New List(Of String)
            Using response = CType(request.GetResponse(), FtpWebResponse)
                Using reader As New IO.StreamReader(response.GetResponseStream())
                    Do
                        Dim line As String = reader.ReadLine()
                        If line Is Nothing Then Exit Do
                        If line.Trim <> "" Then names.Add(line.Trim)
                    Loop
                End Using
            End Using
            Return names
        End Function
    End Class

End Namespace
