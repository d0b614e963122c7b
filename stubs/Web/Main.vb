' Starts the stand-ins for the vendor's web services, on loopback only (README, Start):
'   Internet        127.0.0.1:8631, the proxy that the start command names in http_proxy;
'   DownloadServer  FTP on 127.0.0.1:2121, where the UpdateServer setting points the update.
' The vendor's HTTPS hosts are answered with a certificate made here by openssl and trusted for
' this HOME only (cert-sync --user), since the program checks certificates as usual.
' Usage: mono WebStandIns.exe [folder to serve; default www beside this program]
Imports System.Security.Cryptography.X509Certificates

Module Main
    Public Folder As String
    Public Certificate As X509Certificate2

    Sub Main(ByVal args As String())
        Dim here As String = AppDomain.CurrentDomain.BaseDirectory
        Folder = Path.GetFullPath(If(args.Length > 0, args(0), Path.Combine(here, "www")))
        Dim key As String = Path.Combine(here, "WebStandIns.key"), pem As String = Path.Combine(here, "WebStandIns.pem"), pfx As String = Path.Combine(here, "WebStandIns.pfx")
        If Not File.Exists(pfx) Then
            Run("openssl", "req -x509 -newkey rsa:2048 -nodes -days 3650 -subj ""/CN=Tortetix stand-in"" -addext ""subjectAltName=DNS:" &
                String.Join(",DNS:", LicenceServer.Hosts.Concat(DownloadServer.Hosts)) & """ -keyout """ & key & """ -out """ & pem & """")
            ' The older PKCS#12 ciphers, which Mono reads.
            Run("openssl", "pkcs12 -export -in """ & pem & """ -inkey """ & key & """ -out """ & pfx & """ -passout pass: -certpbe PBE-SHA1-3DES -keypbe PBE-SHA1-3DES -macalg sha1")
        End If
        Run("cert-sync", "--quiet --user """ & pem & """")
        Certificate = New X509Certificate2(pfx, "")
        Call New Threading.Thread(AddressOf DownloadServer.ServeFtp).Start()
        Internet.Serve()
    End Sub

    Private Sub Run(ByVal program As String, ByVal arguments As String)
        Dim info As New ProcessStartInfo(program, arguments) With {.UseShellExecute = False, .RedirectStandardError = True}
        Using p As Process = Process.Start(info)
            p.StandardError.ReadToEnd()
            p.WaitForExit()
        End Using
    End Sub
End Module
