''' <summary>
''' Stand-in for the update server that 2bout asks for its version file: a plain file server on
''' 127.0.0.1 that answers each GET with the file of that name from the folder it is given, 404
''' when there is none. The program reaches it through http_proxy, so a request may name the
''' whole address (GET http://updates.example/2013/updat2bout.ini).
''' </summary>
Public Class UpdateServer
    Private ReadOnly listener As TcpListener
    Private ReadOnly folder As String

    Public Sub New(port As Integer, folder As String)
        listener = New TcpListener(IPAddress.Loopback, port)
        Me.folder = folder
    End Sub

    ''' <summary>UpdateServer.exe port folder: serves until the process is ended.</summary>
    Public Shared Sub Main(args As String())
        Call New UpdateServer(CInt(args(0)), args(1)).Start()
        Thread.Sleep(Timeout.Infinite)
    End Sub

    Public Sub Start()
        listener.Server.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
        listener.Start()
        Call New Thread(AddressOf Serve) With {.IsBackground = True}.Start()
    End Sub

    Public Sub [Stop]()
        listener.Stop()
    End Sub

    Private Sub Serve()
        Do
            Dim client As TcpClient
            Try
                client = listener.AcceptTcpClient()
            Catch ex As Exception
                Return ' stopped
            End Try
            Using connection As TcpClient = client, stream As NetworkStream = client.GetStream(), reader As New StreamReader(stream, Encoding.ASCII)
                Dim request = If(reader.ReadLine(), "").Split(" "c)
                Do Until String.IsNullOrEmpty(reader.ReadLine())
                Loop
                Dim status = "404 Not Found"
                Dim body As Byte() = {}
                If request.Length > 1 AndAlso request(0) = "GET" Then
                    Dim file = Path.Combine(folder, Path.GetFileName(New Uri(New Uri("http://localhost"), request(1)).AbsolutePath))
                    If IO.File.Exists(file) Then
                        status = "200 OK"
                        body = IO.File.ReadAllBytes(file)
                    End If
                End If
                Dim head = Encoding.ASCII.GetBytes("HTTP/1.0 " & status & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                stream.Write(head, 0, head.Length)
                stream.Write(body, 0, body.Length)
            End Using
        Loop
    End Sub
End Class
