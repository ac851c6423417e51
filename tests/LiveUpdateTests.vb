Imports System.Net
Imports WelvaTra

Public Class LiveUpdateTests

    ''' <summary>
    ''' Answers each request on the listener with the file of that path, or 404, until it stops.
    ''' </summary>
    Private Shared Sub Serve(ByVal Listener As HttpListener, ByVal Files As Dictionary(Of String, String))
        ' GetContext throws once the listener is stopped or disposed, and the empty Catch lets the
        ' thread end quietly at that point.
        Try
            Do While Listener.IsListening
                Dim Context As HttpListenerContext = Listener.GetContext()
                ' Keys are absolute URL paths such as "/newer.txt".
                If Files.ContainsKey(Context.Request.Url.AbsolutePath) Then
                    Dim Body As Byte() = Text.Encoding.ASCII.GetBytes(Files(Context.Request.Url.AbsolutePath))
                    Context.Response.OutputStream.Write(Body, 0, Body.Length)
                Else
                    Context.Response.StatusCode = 404
                End If
                ' Closing the response sends it, whether it has a body or the 404 status.
                Context.Response.Close()
            Loop
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The file has a header line, then the version on line two, then a date line and the URLs of
    ''' the package and the notes. The version line is the one the test expects CheckForUpdates to
    ''' compare.
    ''' </summary>
    Private Shared Function UpdateFile(ByVal Version As String, ByVal Prefix As String) As String
        Return "BelmeTec - Live Update Utility v1.0" & vbCrLf & Version & vbCrLf & "2026-12-01" & vbCrLf & Prefix & "app.zip" & vbCrLf & Prefix & "notes.html" & vbCrLf
    End Function

    <Fact>
    Public Sub CheckForUpdatesComparesTheServedVersion()
        ' A TcpListener on port 0 finds a free port and is then stopped, because an HttpListener
        ' prefix needs an explicit port.
        Dim Probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        Probe.Start()
        Dim Prefix As String = "http://127.0.0.1:" & CType(Probe.LocalEndpoint, IPEndPoint).Port & "/"
        Probe.Stop()
        Using Listener As New HttpListener
            Listener.Prefixes.Add(Prefix)
            Listener.Start()
            Dim Files As New Dictionary(Of String, String)
            Files.Add("/newer.txt", UpdateFile("1.2.0.0", Prefix))
            Files.Add("/equal.txt", UpdateFile("1.0.0.0", Prefix))
            Dim Server As New Threading.Thread(Sub() Serve(Listener, Files))
            ' The thread is a background thread, so a server still blocked in GetContext does not
            ' keep the test process alive.
            Server.IsBackground = True
            Server.Start()

            Dim Updater As New LiveUpdate
            Updater.CurrentVersion = "1.0.0.0"
            Updater.UpdateFile = Prefix & "newer.txt"
            Assert.True(Updater.CheckForUpdates())
            Updater.UpdateFile = Prefix & "equal.txt"
            Assert.False(Updater.CheckForUpdates())
            Updater.UpdateFile = Prefix & "missing.txt"
            ' The missing file gets a 404, and this is expected to give False rather than an
            ' exception.
            Assert.False(Updater.CheckForUpdates())
        End Using
    End Sub

End Class
