Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' The console's FTP server, played by Debian's pyftpdlib on 127.0.0.1 (user and password xbox)
''' over a temporary folder that holds the drive folders C, E and F.
''' </summary>
Friend Class FtpServer
    Implements IDisposable

    Public ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "xbox-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Port As Integer = FreePort()
    Private m_Process As Process

    Public Sub New()
        For Each drive As String In {"C", "E", "F"}
            Directory.CreateDirectory(Path.Combine(Root, drive))
        Next
        Start()
    End Sub

    Public Sub Start()
        Dim info As New ProcessStartInfo("/usr/bin/python3", "-m pyftpdlib -i 127.0.0.1 -p " & Port & " -u xbox -P xbox -w -d " & Root) With {.UseShellExecute = False, .RedirectStandardError = True}
        m_Process = Process.Start(info)
        m_Process.BeginErrorReadLine()
        WaitForPort(Port)
    End Sub

    Public Sub [Stop]()
        m_Process.Kill()
        m_Process.WaitForExit()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not m_Process.HasExited Then [Stop]()
        Directory.Delete(Root, True)
    End Sub

    Public Shared Function FreePort() As Integer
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
