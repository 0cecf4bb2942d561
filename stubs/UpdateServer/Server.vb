''' <summary>
''' Stands in for the product's update web server (http://www.updates.example/pc/), from which
''' frmUpdateDB reads the program version file and the three printer driver mappings databases.
''' The program reaches it as an HTTP proxy (http_proxy=http://127.0.0.1:PORT), so a request line
''' carries an absolute URI; a plain path is taken too. It answers on 127.0.0.1 only and serves the
''' files of one folder by the request's path: 200 with the file's bytes, 404 when there is no such
''' file, 403 for a path that leaves the folder. One request per connection.
''' Command line: UpdateServer.exe [port [folder]], by default 8085 and the www folder beside the exe.
''' </summary>
Public Class Server

    Public Shared Sub Main(ByVal args() As String)
        Dim port As Integer = 8085
        Dim folder As String = System.IO.Path.Combine(System.AppDomain.CurrentDomain.BaseDirectory, "www")
        If args.Length > 0 Then port = CInt(args(0))
        If args.Length > 1 Then folder = args(1)
        Start(port, folder)
        System.Console.WriteLine("Serving " & System.IO.Path.GetFullPath(folder) & " on http://127.0.0.1:" & port & "/")
        System.Threading.Thread.Sleep(System.Threading.Timeout.Infinite)
    End Sub

    ''' <summary>
    ''' Listens on 127.0.0.1:port before it returns, then answers requests on a background thread
    ''' for the life of the process.
    ''' </summary>
    Public Shared Sub Start(ByVal port As Integer, ByVal folder As String)
        Dim listener As New System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, port)
        Dim root As String = System.IO.Path.GetFullPath(folder).TrimEnd(System.IO.Path.DirectorySeparatorChar)
        listener.Start()
        Dim acceptLoop As New System.Threading.Thread(
            Sub()
                Do
                    Answer(listener.AcceptTcpClient(), root)
                Loop
            End Sub)
        acceptLoop.IsBackground = True
        acceptLoop.Start()
    End Sub

    Private Shared Sub Answer(ByVal client As System.Net.Sockets.TcpClient, ByVal root As String)
        Try
            Dim stream As System.Net.Sockets.NetworkStream = client.GetStream()
            Dim reader As New System.IO.StreamReader(stream, System.Text.Encoding.ASCII)
            ' Request line: METHOD TARGET VERSION. The headers that follow are read and not used.
            Dim requestLine As String = reader.ReadLine()
            If requestLine Is Nothing Then Exit Sub
            Dim header As String = reader.ReadLine()
            Do While header IsNot Nothing AndAlso header.Length > 0
                header = reader.ReadLine()
            Loop

            Dim target As String = requestLine.Split(" "c)(1)
            Dim path As String
            If target.StartsWith("/") Then
                ' A plain path; the query, if any, is not part of the file name.
                path = target.Split("?"c)(0)
            Else
                ' An absolute URI, as sent to a proxy.
                path = New System.Uri(target).AbsolutePath
            End If
            path = System.Uri.UnescapeDataString(path)

            Dim file As String = System.IO.Path.GetFullPath(System.IO.Path.Combine(root, path.TrimStart("/"c).Replace("/"c, System.IO.Path.DirectorySeparatorChar)))
            Dim status As String
            Dim body() As Byte
            If Not (file & System.IO.Path.DirectorySeparatorChar).StartsWith(root & System.IO.Path.DirectorySeparatorChar) Then
                status = "403 Forbidden"
                body = System.Text.Encoding.ASCII.GetBytes("Forbidden" & vbCrLf)
            ElseIf System.IO.File.Exists(file) Then
                status = "200 OK"
                body = System.IO.File.ReadAllBytes(file)
            Else
                status = "404 Not Found"
                body = System.Text.Encoding.ASCII.GetBytes("Not Found" & vbCrLf)
            End If
            System.Console.WriteLine(requestLine & " -> " & status)

            Dim head() As Byte = System.Text.Encoding.ASCII.GetBytes(
                "HTTP/1.1 " & status & vbCrLf &
                "Content-Type: application/octet-stream" & vbCrLf &
                "Content-Length: " & body.Length & vbCrLf &
                "Connection: close" & vbCrLf & vbCrLf)
            stream.Write(head, 0, head.Length)
            stream.Write(body, 0, body.Length)
            stream.Flush()
        Catch ex As System.IO.IOException
            ' The client went away; the next connection is answered as usual.
        Finally
            client.Close()
        End Try
    End Sub

End Class
