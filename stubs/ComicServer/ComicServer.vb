' Stand-in for the comics server that DGR downloads its strips from, which can't be had here.
' Usage: ComicServer.exe FOLDER PORT. Serves on 127.0.0.1:PORT the strip files of FOLDER, laid out
' as YYYY/gaYYMMDD.gif, whether a request names its path alone or, through a proxy, the whole URL.
' Prints one line a request: the request line, its status, and its Referer and User-Agent.
Module ComicServer
    Sub Main(ByVal args As String())
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(1)))
        listener.Start()
        Console.WriteLine("Serving " & args(0) & " on 127.0.0.1:" & args(1))
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Dim stream As NetworkStream = client.GetStream()
                Dim reader As New StreamReader(stream)
                Dim requestLine As String = reader.ReadLine()
                Dim referer As String = "", userAgent As String = ""
                Dim header As String = reader.ReadLine()
                Do While Not String.IsNullOrEmpty(header)
                    If header.StartsWith("Referer:", StringComparison.OrdinalIgnoreCase) Then referer = header
                    If header.StartsWith("User-Agent:", StringComparison.OrdinalIgnoreCase) Then userAgent = header
                    header = reader.ReadLine()
                Loop
                If requestLine Is Nothing Then Continue Do
                ' The year folder and the file name are the last two parts of the path.
                Dim parts As String() = requestLine.Split(" "c)(1).Split(New Char() {"/"c}, StringSplitOptions.RemoveEmptyEntries)
                Dim strip As String = ""
                If parts.Length >= 2 Then strip = Path.Combine(args(0), parts(parts.Length - 2), parts(parts.Length - 1))
                Dim body As Byte() = New Byte() {}
                Dim status As String = "404 Not Found"
                If File.Exists(strip) Then
                    body = File.ReadAllBytes(strip)
                    status = "200 OK"
                End If
                Dim head As Byte() = Text.Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Type: image/gif" & vbCrLf &
                    "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                stream.Write(head, 0, head.Length)
                stream.Write(body, 0, body.Length)
                Console.WriteLine(requestLine & " | " & status & " | " & referer & " | " & userAgent)
            End Using
        Loop
    End Sub
End Module
