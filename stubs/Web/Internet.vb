' Stand-in for the internet as the program reaches it: an HTTP proxy on 127.0.0.1:8631, named in
' http_proxy by the start command (Mono's WebRequest honours it). www.google.com, which
' CheckForInternetConnection and GetDateTime read, gets an empty page whose Date header is this
' machine's true clock. HTTPS tunnels (CONNECT) to the vendor's hosts end here: LicenceServer
' answers the licence hosts, DownloadServer the template hosts. Any other host gets 502; nothing
' leaves this machine.
Imports System.Net.Security

Module Internet
    Public Class Request
        Public Method As String, Target As String, Body As String
    End Class

    Sub Serve()
        Dim listener As New TcpListener(IPAddress.Loopback, 8631)
        listener.Start()
        Console.WriteLine("ready")
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Threading.ThreadPool.QueueUserWorkItem(Sub() Answer(client))
        Loop
    End Sub

    Private Sub Answer(ByVal client As TcpClient)
        Try
            Using client
                Dim stream As Stream = client.GetStream()
                Dim req As Request = ReadRequest(stream)
                Dim host As String, path As String
                If req.Method = "CONNECT" Then
                    host = req.Target.Split(":"c)(0)
                    If Not LicenceServer.Hosts.Concat(DownloadServer.Hosts).Contains(host) Then
                        Reply(stream, 502, {})
                        Return
                    End If
                    Send(stream, "HTTP/1.1 200 Connection established" & vbCrLf & vbCrLf)
                    Dim ssl As New SslStream(stream)
                    ssl.AuthenticateAsServer(Certificate)
                    stream = ssl
                    req = ReadRequest(stream)
                    path = req.Target
                Else
                    Dim uri As New Uri(req.Target)
                    host = uri.Host
                    path = uri.PathAndQuery
                End If
                Console.WriteLine(host & " " & req.Method & " " & path & " " & req.Body)
                If host = "www.google.com" Then
                    Reply(stream, 200, {}, "text/html")
                ElseIf LicenceServer.Hosts.Contains(host) Then
                    LicenceServer.Answer(stream, path)
                ElseIf DownloadServer.Hosts.Contains(host) Then
                    DownloadServer.AnswerHttp(stream, path)
                Else
                    Reply(stream, 502, {})
                End If
                stream.Close()
            End Using
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try
    End Sub

    Private Function ReadRequest(ByVal stream As Stream) As Request
        Dim head As New StringBuilder
        Do Until head.ToString().EndsWith(vbCrLf & vbCrLf)
            Dim b As Integer = stream.ReadByte()
            If b < 0 Then Exit Do
            head.Append(ChrW(b))
        Loop
        Dim lines As String() = head.ToString().Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
        Dim first As String() = lines(0).Split(" "c)
        Dim length As Integer = 0
        For Each line As String In lines
            If line.StartsWith("Content-Length:", StringComparison.OrdinalIgnoreCase) Then length = CInt(line.Substring(15))
            If line.Equals("Expect: 100-continue", StringComparison.OrdinalIgnoreCase) Then Send(stream, "HTTP/1.1 100 Continue" & vbCrLf & vbCrLf)
        Next
        Dim body(length - 1) As Byte, read As Integer = 0
        Do While read < length
            Dim n As Integer = stream.Read(body, read, length - read)
            If n = 0 Then Exit Do
            read += n
        Loop
        Return New Request With {.Method = first(0), .Target = first(1), .Body = Encoding.UTF8.GetString(body, 0, read)}
    End Function

    Public Sub Reply(ByVal stream As Stream, ByVal status As HttpStatusCode, ByVal body As Byte(), Optional ByVal type As String = "application/json")
        Send(stream, "HTTP/1.1 " & CInt(status) & " " & status.ToString() & vbCrLf & "Date: " & DateTime.UtcNow.ToString("r") & vbCrLf &
             "Content-Type: " & type & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
        stream.Write(body, 0, body.Length)
        stream.Flush()
    End Sub

    Private Sub Send(ByVal stream As Stream, ByVal text As String)
        Dim bytes As Byte() = Encoding.ASCII.GetBytes(text)
        stream.Write(bytes, 0, bytes.Length)
    End Sub
End Module
