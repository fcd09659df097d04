' Stand-in for the vendor's web hosts, which can't be reached from here. The programs reach it as
' their HTTP proxy (http_proxy=http://127.0.0.1:PORT), so the code's own URLs arrive unchanged. HTTPS
' comes as CONNECT; its TLS ends here, with the certificate in updates.example.pfx (updates.example.crt
' is its public part, for the trust store):
'   updates.example/webadmin/upgrade.php                  a plain page, the update notes
'   https://updates.example/webadmin/upgrade/NAME         the file NAME from the folder it is given
'   www.vendor.example/webreg.php, buy.php, about.php     plain pages
'   reg.vendor.example/SN.php, activation.example/SN.php  the licence server, which always refuses: "no"
' Usage: VendorServer PORT FOLDER
Public Module VendorServer
    ' Every URL asked for, as it was sent, in order.
    Public ReadOnly Requests As New List(Of String)
    ' The certificate that the stand-in shows for updates.example.
    Public ReadOnly Certificate As New Security.Cryptography.X509Certificates.X509Certificate2(IO.Path.Combine(IO.Path.GetDirectoryName(New Uri(GetType(VendorServer).Assembly.CodeBase).LocalPath), "updates.example.pfx"))

    Sub Main(ByVal args As String())
        Start(CInt(args(0)), args(1))
        Console.WriteLine("serving on 127.0.0.1:" & args(0))
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    ' Serves on 127.0.0.1:port (0: any free port) in the background and returns the port.
    Public Function Start(ByVal port As Integer, ByVal folder As String) As Integer
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, port)
        listener.Start()
        Dim server As New Threading.Thread(Sub() Serve(listener, folder)) With {.IsBackground = True}
        server.Start()
        Return CType(listener.LocalEndpoint, Net.IPEndPoint).Port
    End Function

    Private Sub Serve(ByVal listener As Net.Sockets.TcpListener, ByVal folder As String)
        Do
            Using client = listener.AcceptTcpClient()
                Dim stream As IO.Stream = client.GetStream()
                Dim reader As New IO.StreamReader(stream)
                Dim request = reader.ReadLine().Split(" "c)
                Dim target = request(1)
                Do While reader.ReadLine() <> ""
                Loop
                If request(0) = "CONNECT" Then
                    Dim established = Text.Encoding.ASCII.GetBytes("HTTP/1.0 200 Connection established" & vbCrLf & vbCrLf)
                    stream.Write(established, 0, established.Length)
                    Dim tls As New Net.Security.SslStream(stream)
                    Try
                        tls.AuthenticateAsServer(Certificate)
                    Catch ex As Exception
                        Console.WriteLine(target & ": " & ex.Message)
                        Continue Do
                    End Try
                    stream = tls
                    reader = New IO.StreamReader(stream)
                    target = "https://" & target.Split(":"c)(0) & reader.ReadLine().Split(" "c)(1)
                    Do While reader.ReadLine() <> ""
                    Loop
                End If
                SyncLock Requests
                    Requests.Add(target)
                End SyncLock
                Console.WriteLine(target)
                Dim url As New Uri(target)
                Dim file = IO.Path.Combine(folder, IO.Path.GetFileName(url.AbsolutePath))
                Dim status = "200 OK", body As Byte()
                If url.AbsolutePath = "/SN.php" AndAlso (url.Host = "reg.vendor.example" OrElse url.Host = "activation.example") Then
                    body = Text.Encoding.ASCII.GetBytes("no")
                ElseIf url.Scheme = "https" AndAlso url.Host = "updates.example" AndAlso url.AbsolutePath.StartsWith("/webadmin/upgrade/") AndAlso IO.File.Exists(file) Then
                    body = IO.File.ReadAllBytes(file)
                ElseIf {"updates.example/webadmin/upgrade.php", "www.vendor.example/webreg.php", "www.vendor.example/buy.php", "www.vendor.example/about.php"}.Contains(url.Host & url.AbsolutePath) Then
                    body = Text.Encoding.UTF8.GetBytes("<html><body>" & url.Host & url.AbsolutePath & "</body></html>")
                Else
                    status = "404 Not Found"
                    body = New Byte() {}
                End If
                Dim head = Text.Encoding.ASCII.GetBytes("HTTP/1.0 " & status & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                stream.Write(head, 0, head.Length)
                stream.Write(body, 0, body.Length)
                stream.Close()
            End Using
        Loop
    End Sub
End Module
