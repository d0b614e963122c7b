' Stand-in for the vendor's download servers. It serves the files of one folder (Main.Folder) two
' ways: FTP on 127.0.0.1:2121, where the UpdateServer setting points the update
' (download/app_web1.zip), and HTTPS for the template hosts (download/import exl_*.xlsx), reached
' through Internet. Any login is accepted; a file that is not there is refused (FTP 550, HTTP 404).
Module DownloadServer
    Public ReadOnly Hosts As String() = {"downloads.example", "mirror.example", "templates.example"}

    ' The folder's file for a request path, or Nothing when there is none.
    Private Function LocalFile(ByVal path As String) As String
        Dim file As String = IO.Path.GetFullPath(IO.Path.Combine(Folder, Uri.UnescapeDataString(path).TrimStart("/"c)))
        Return If(file.StartsWith(Folder) AndAlso IO.File.Exists(file), file, Nothing)
    End Function

    Sub AnswerHttp(ByVal stream As Stream, ByVal path As String)
        Dim file As String = LocalFile(path)
        If file Is Nothing Then
            Reply(stream, HttpStatusCode.NotFound, {})
        Else
            Reply(stream, HttpStatusCode.OK, IO.File.ReadAllBytes(file), "application/octet-stream")
        End If
    End Sub

    Sub ServeFtp()
        Dim listener As New TcpListener(IPAddress.Loopback, 2121)
        listener.Start()
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Threading.ThreadPool.QueueUserWorkItem(Sub() FtpSession(client))
        Loop
    End Sub

    Private Sub FtpSession(ByVal client As TcpClient)
        Try
            Using client
                Dim stream As NetworkStream = client.GetStream()
                Dim reader As New StreamReader(stream, Encoding.ASCII)
                Dim say = Sub(text As String)
                              Dim bytes As Byte() = Encoding.ASCII.GetBytes(text & vbCrLf)
                              stream.Write(bytes, 0, bytes.Length)
                          End Sub
                Dim dir As String = "/", passive As TcpListener = Nothing
                say("220 Tortetix download stand-in")
                Do
                    Dim line As String = reader.ReadLine()
                    If line Is Nothing Then Exit Do
                    Console.WriteLine("ftp " & line)
                    Dim cmd As String = line.Split(" "c)(0).ToUpperInvariant()
                    Dim arg As String = If(line.Contains(" "), line.Substring(line.IndexOf(" "c) + 1), "")
                    Dim target As String = If(arg.StartsWith("/"), arg, dir.TrimEnd("/"c) & "/" & arg)
                    Select Case cmd
                        Case "USER" : say("331 Any password")
                        Case "PASS" : say("230 Logged in")
                        Case "PWD" : say("257 """ & dir & """")
                        Case "CWD" : dir = target : say("250 OK")
                        Case "TYPE", "OPTS", "MODE", "STRU", "NOOP" : say("200 OK")
                        Case "PASV"
                            passive = New TcpListener(IPAddress.Loopback, 0)
                            passive.Start()
                            Dim port As Integer = CType(passive.LocalEndpoint, IPEndPoint).Port
                            say("227 Entering Passive Mode (127,0,0,1," & port \ 256 & "," & port Mod 256 & ")")
                        Case "SIZE"
                            Dim file As String = LocalFile(target)
                            say(If(file Is Nothing, "550 Not found", "213 " & New FileInfo(file).Length))
                        Case "RETR"
                            Dim file As String = LocalFile(target)
                            If file Is Nothing OrElse passive Is Nothing Then
                                say("550 Not found")
                            Else
                                say("150 Sending")
                                Using data As TcpClient = passive.AcceptTcpClient()
                                    Dim bytes As Byte() = IO.File.ReadAllBytes(file)
                                    data.GetStream().Write(bytes, 0, bytes.Length)
                                End Using
                                say("226 Sent")
                            End If
                            If passive IsNot Nothing Then passive.Stop()
                        Case "QUIT"
                            say("221 Bye")
                            Exit Do
                        Case Else : say("502 Not here")
                    End Select
                Loop
            End Using
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try
    End Sub
End Module
