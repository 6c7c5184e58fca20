' Stand-in for the download server www.download.example, which cannot be had here.
' Usage: DownloadServer.exe PORT FOLDER
' Listens on 127.0.0.1:PORT only. The installer reaches it as an HTTP proxy (http_proxy), so a
' request line carries the whole URL: a GET for /SSTUDIO/SS00/DICHIARA24/<name> is answered with
' the bytes of FOLDER/<name>, with Content-Length; any other name gets 404.
Public Module DownloadServer
    Const Published As String = "/SSTUDIO/SS00/DICHIARA24/"

    Public Sub Main(ByVal args As String())
        Dim folder As String = args(1)
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Do
            Using client As TcpClient = listener.AcceptTcpClient(), stream As NetworkStream = client.GetStream()
                Dim reader As New StreamReader(stream, Encoding.ASCII)
                Dim target As String = reader.ReadLine().Split(" "c)(1)
                Do While reader.ReadLine() <> ""
                Loop
                Dim path As String = New Uri(New Uri("http://localhost"), target).AbsolutePath
                Dim name As String = Mid(path, Published.Length + 1)
                Dim file As String = IO.Path.Combine(folder, name)
                Dim body As Byte() = New Byte() {}
                Dim status As String = "404 Not Found"
                If path.StartsWith(Published) AndAlso Not name.Contains("/") AndAlso IO.File.Exists(file) Then
                    body = IO.File.ReadAllBytes(file)
                    status = "200 OK"
                End If
                Dim head As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                stream.Write(head, 0, head.Length)
                stream.Write(body, 0, body.Length)
            End Using
        Loop
    End Sub
End Module
