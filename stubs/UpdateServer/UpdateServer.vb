' Stand-in for the update server that UpdateProgram reads (http://updates.example/planeamento/...):
' serves the files of a folder over HTTP on 127.0.0.1, to clients that reach it as their proxy
' (http_proxy=http://127.0.0.1:PORT), so the request line carries the full URL. The URL path maps
' onto the folder: /planeamento/version.txt.txt is FOLDER/planeamento/version.txt.txt; 404 when missing.
' Run: mono UpdateServer.exe PORT FOLDER (until killed), or host it with New UpdateServer().Start(port, folder).
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Public Class UpdateServer
    Private _listener As TcpListener
    Private _folder As String

    Public Sub Start(port As Integer, folder As String)
        _folder = folder
        _listener = New TcpListener(IPAddress.Loopback, port)
        _listener.Start()
        Dim acceptThread As New Thread(AddressOf AcceptLoop) With {.IsBackground = True}
        acceptThread.Start()
    End Sub

    Public Sub [Stop]()
        _listener.Stop()
    End Sub

    Private Sub AcceptLoop()
        Try
            While True
                Dim client As TcpClient = _listener.AcceptTcpClient()
                ThreadPool.QueueUserWorkItem(Sub() Answer(client))
            End While
        Catch ex As SocketException
            ' Stop closed the listener.
        Catch ex As ObjectDisposedException
        End Try
    End Sub

    ''' <summary>Answers one request ("GET http://host/path HTTP/1.1" or "GET /path HTTP/1.1") and closes.</summary>
    Private Sub Answer(client As TcpClient)
        Using client
            Dim stream As NetworkStream = client.GetStream()
            Dim reader As New StreamReader(stream, Encoding.ASCII)
            Dim target As String = reader.ReadLine().Split(" "c)(1)
            While reader.ReadLine() <> ""
            End While
            Dim path As String = New Uri(New Uri("http://localhost/"), target).AbsolutePath
            Dim file As String = IO.Path.Combine(_folder, Uri.UnescapeDataString(path).TrimStart("/"c))
            Dim found As Boolean = IO.File.Exists(file)
            Dim body As Byte() = If(found, IO.File.ReadAllBytes(file), Encoding.ASCII.GetBytes("Not found"))
            Dim status As String = If(found, "200 OK", "404 Not Found")
            Dim head As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Type: application/octet-stream" & vbCrLf &
                                                      "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
            stream.Write(head, 0, head.Length)
            stream.Write(body, 0, body.Length)
        End Using
    End Sub

    Public Shared Sub Main(args As String())
        Dim server As New UpdateServer()
        server.Start(Integer.Parse(args(0)), args(1))
        Console.WriteLine("Update server on http://127.0.0.1:" & args(0) & "/ serving " & args(1))
        Thread.Sleep(Timeout.Infinite)
    End Sub
End Class
