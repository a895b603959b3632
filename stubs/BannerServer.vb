''' <summary>
''' Stand-in for the vendor's banner web server (img.vendor.example), which is not on this machine.
''' It serves the files of the www folder beside it over HTTP on 127.0.0.1, at the port given as
''' the first argument, and answers 404 for a path that the folder lacks. The program reaches it as
''' its HTTP proxy (http_proxy), so a request names the whole address: GET
''' http://img.vendor.example/pic/shama.jpg is answered with www/pic/shama.jpg, a blank placeholder.
''' </summary>
Module BannerServer
    Sub Main(args As String())
        Dim folder = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "www")
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Do
            Using client = listener.AcceptTcpClient(), stream = client.GetStream()
                Try
                    Dim reader As New StreamReader(stream)
                    ' The request line: GET <address or path> HTTP/1.1. The headers after it are not
                    ' needed. A connection that sends none, such as start.sh's check that the port is
                    ' open, gets no answer.
                    Dim request = reader.ReadLine()
                    If request Is Nothing Then Continue Do
                    Dim target = request.Split(" "c)(1)
                    Do Until String.IsNullOrEmpty(reader.ReadLine())
                    Loop
                    Dim file = Path.Combine(folder, Uri.UnescapeDataString(New Uri(New Uri("http://localhost/"), target).AbsolutePath).TrimStart("/"c))
                    Dim body = If(IO.File.Exists(file), IO.File.ReadAllBytes(file), New Byte() {})
                    Dim status = If(IO.File.Exists(file), "200 OK", "404 Not Found")
                    Dim head = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                    stream.Write(head, 0, head.Length)
                    stream.Write(body, 0, body.Length)
                Catch ex As IOException
                    ' A client that went away leaves the server serving the next one.
                End Try
            End Using
        Loop
    End Sub
End Module
