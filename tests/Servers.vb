Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' The console's FTP server, played by Debian's pyftpdlib on 127.0.0.1 (user and password xbox)
''' over a temporary folder that holds the drive folders C, E and F.
''' </summary>
Friend Class FtpServer
    Implements IDisposable

    ''' <summary>
    ''' A GUID without dashes gives each instance its own folder; Dispose deletes it.
    ''' </summary>
    Public ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "xbox-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' The port is chosen once per instance, so a Start after Stop listens on the same port.
    ''' </summary>
    Public ReadOnly Port As Integer = FreePort()
    Private m_Process As Process

    Public Sub New()
        ' The drive folders exist before Start, so the first listing is "C,E,F".
        For Each drive As String In {"C", "E", "F"}
            Directory.CreateDirectory(Path.Combine(Root, drive))
        Next
        Start()
    End Sub

    Public Sub Start()
        ' pyftpdlib options: -i binds the address, -p the port, -u and -P set the login, -w allows
        ' writing and -d serves Root. Standard error is redirected and then read asynchronously,
        ' which keeps that pipe drained.
        Dim info As New ProcessStartInfo("/usr/bin/python3", "-m pyftpdlib -i 127.0.0.1 -p " & Port & " -u xbox -P xbox -w -d " & Root) With {.UseShellExecute = False, .RedirectStandardError = True}
        m_Process = Process.Start(info)
        m_Process.BeginErrorReadLine()
        ' Start returns only once the port accepts connections.
        WaitForPort(Port)
    End Sub

    Public Sub [Stop]()
        m_Process.Kill()
        ' Waiting for the process to exit means Stop returns only once the server is gone.
        m_Process.WaitForExit()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Skips Stop when a test has already stopped the server.
        If Not m_Process.HasExited Then [Stop]()
        Directory.Delete(Root, True)
    End Sub

    Public Shared Function FreePort() As Integer
        ' Binding port 0 lets the system choose a free port, which is read back before the
        ' listener is released.
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        FreePort = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
    End Function

    Public Shared Sub WaitForPort(ByVal port As Integer)
        Dim deadline As Date = Now.AddSeconds(15)
        Do
            Try
                Using client As New TcpClient("127.0.0.1", port)
                End Using
                Return
            Catch ex As SocketException When Now < deadline
                Thread.Sleep(100)
            End Try
        Loop
    End Sub

End Class

''' <summary>
''' A small HTTP server on 127.0.0.1, made the web proxy while it runs, so that every request of
''' the program comes here: it answers with Body, or 404 while Body is Nothing.
''' </summary>
Friend Class VersionServer
    Implements IDisposable

    Public Body As String
    ''' <summary>
    ''' Holds the first line of the most recent request; for a proxied request it carries the full
    ''' URL.
    ''' </summary>
    Public Request As String
    Private ReadOnly m_Listener As New TcpListener(IPAddress.Loopback, 0)
    ''' <summary>
    ''' The proxy in place before this server started, restored in Dispose.
    ''' </summary>
    Private ReadOnly m_Proxy As IWebProxy = WebRequest.DefaultWebProxy

    Public Sub New()
        m_Listener.Start()
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & CType(m_Listener.LocalEndpoint, IPEndPoint).Port)
        ' A background thread, so it never keeps the test process alive.
        Dim thread As New Thread(AddressOf Serve) With {.IsBackground = True}
        thread.Start()
    End Sub

    Private Sub Serve()
        Try
            Do
                ' Serves one request per connection.
                Using client As TcpClient = m_Listener.AcceptTcpClient(), stream As NetworkStream = client.GetStream()
                    Dim reader As New StreamReader(stream)
                    Request = reader.ReadLine()
                    ' Skips the headers up to the blank line. In Visual Basic, Nothing compares
                    ' equal to "", so the end of the stream also stops the loop.
                    While reader.ReadLine() <> ""
                    End While
                    ' The body is encoded before the header is built, so Content-Length counts
                    ' bytes rather than characters.
                    Dim content As Byte() = Text.Encoding.UTF8.GetBytes(If(Body, "not found"))
                    Dim head As Byte() = Text.Encoding.ASCII.GetBytes("HTTP/1.1 " & If(Body Is Nothing, "404 Not Found", "200 OK") & vbCrLf &
                                                                    "Content-Type: text/xml" & vbCrLf & "Content-Length: " & content.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                    stream.Write(head, 0, head.Length)
                    stream.Write(content, 0, content.Length)
                End Using
            Loop
        Catch ex As SocketException
        Catch ex As ObjectDisposedException
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The proxy is restored before the listener stops.
        WebRequest.DefaultWebProxy = m_Proxy
        m_Listener.Stop()
    End Sub

End Class
