' Stand-in for the municipal NFS-e web services used by the project's runs and tests.
' It is the HTTP proxy that http_proxy points at: CONNECT tunnels get TLS terminated here with a certificate
' for the requested host (signed by the stand-in's own CA), plain "POST http://host/path" is answered directly.
' Usage: StandIn <InteropNFSe.dll> <port> <state dir>
Imports System.Collections.Concurrent
Imports System.IO
Imports System.Net
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.Threading
Imports System.Xml

Module Program
    Private ca As X509Certificate2
    Private ReadOnly hostCerts As New ConcurrentDictionary(Of String, X509Certificate2)

    Function Main(args As String()) As Integer
        If args.Length < 3 Then
            Console.Error.WriteLine("usage: StandIn <InteropNFSe.dll> <port> <state dir>")
            Return 2
        End If
        Soap.Load(args(0))
        Console.Error.WriteLine($"StandIn: {Soap.Operations.Count} SOAP operations from {args(0)}")
        LoadCa(args(2))
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(1)))
        listener.Start()
        Console.WriteLine($"StandIn listening on 127.0.0.1:{args(1)}")
        Console.Out.Flush()
        Do
            Dim client = listener.AcceptTcpClient()
            client.NoDelay = True
            Dim th As New Thread(Sub() Serve(client)) With {.IsBackground = True}
            th.Start()
        Loop
    End Function

    ' The CA is kept in the state dir (ca.pfx) so that a trust set up once (cert-sync --user ca.crt) stays valid.
    Private Sub LoadCa(dir As String)
        Directory.CreateDirectory(dir)
        Dim pfx = Path.Combine(dir, "ca.pfx")
        If File.Exists(pfx) Then
            ca = X509CertificateLoader.LoadPkcs12FromFile(pfx, Nothing, X509KeyStorageFlags.Exportable)
        Else
            Using rsa = System.Security.Cryptography.RSA.Create(2048)
                Dim req As New CertificateRequest("CN=NFS-e StandIn CA", rsa, HashAlgorithmName.SHA256, RSASignaturePadding.Pkcs1)
                req.CertificateExtensions.Add(New X509BasicConstraintsExtension(True, False, 0, True))
                req.CertificateExtensions.Add(New X509KeyUsageExtension(X509KeyUsageFlags.KeyCertSign Or X509KeyUsageFlags.CrlSign, True))
                req.CertificateExtensions.Add(New X509SubjectKeyIdentifierExtension(req.PublicKey, False))
                ca = req.CreateSelfSigned(DateTimeOffset.UtcNow.AddDays(-1), DateTimeOffset.UtcNow.AddYears(10))
                File.WriteAllBytes(pfx, ca.Export(X509ContentType.Pfx))
            End Using
        End If
        File.WriteAllText(Path.Combine(dir, "ca.crt"), ca.ExportCertificatePem() & vbLf)
    End Sub

    Private Function HostCert(host As String) As X509Certificate2
        Return hostCerts.GetOrAdd(host, Function(h)
            Using rsa = System.Security.Cryptography.RSA.Create(2048)
                Dim req As New CertificateRequest("CN=" & h, rsa, HashAlgorithmName.SHA256, RSASignaturePadding.Pkcs1)
                Dim san As New SubjectAlternativeNameBuilder()
                san.AddDnsName(h)
                req.CertificateExtensions.Add(san.Build())
                req.CertificateExtensions.Add(New X509EnhancedKeyUsageExtension(New OidCollection From {New Oid("1.3.6.1.5.5.7.3.1")}, False))
                req.CertificateExtensions.Add(New X509BasicConstraintsExtension(False, False, 0, False))
                req.CertificateExtensions.Add(New X509KeyUsageExtension(X509KeyUsageFlags.DigitalSignature Or X509KeyUsageFlags.KeyEncipherment, True))
                req.CertificateExtensions.Add(X509AuthorityKeyIdentifierExtension.CreateFromCertificate(ca, True, False))
                Dim serial = RandomNumberGenerator.GetBytes(12)
                serial(0) = serial(0) And CByte(&H7F)
                Dim notAfter = New DateTimeOffset(ca.NotAfter.ToUniversalTime()).AddDays(-1)
                If notAfter > DateTimeOffset.UtcNow.AddYears(1) Then notAfter = DateTimeOffset.UtcNow.AddYears(1)
                Using c = req.Create(ca, DateTimeOffset.UtcNow.AddDays(-1), notAfter, serial), withKey = c.CopyWithPrivateKey(rsa)
                    Return X509CertificateLoader.LoadPkcs12(withKey.Export(X509ContentType.Pfx), Nothing)
                End Using
            End Using
        End Function)
    End Function

    ' One connection: requests on it in turn (keep-alive); a CONNECT turns it into a TLS tunnel first.
    Private Sub Serve(client As TcpClient)
        Using client
            Try
                Dim s As Stream = client.GetStream()
                Dim r As New HttpReader(s)
                Dim serial = "", tunnelHost As String = Nothing
                Do
                    Dim req = r.ReadHead()
                    If req Is Nothing Then Exit Do
                    If req.Method = "CONNECT" Then
                        ' A real proxy would open a connection to the CONNECT target. Here the
                        ' tunnel ends in this process, the port is dropped, and TLS is served with
                        ' a certificate made for the host name alone.
                        Send(s, "HTTP/1.1 200 Connection established" & vbCrLf & vbCrLf, Nothing)
                        tunnelHost = req.Target.Split(":"c)(0)
                        Dim ssl As New SslStream(s, False)
                        ' A client certificate is requested, and whatever the client offers is
                        ' accepted. When one is sent, only its serial number is kept, and it is
                        ' later written into each SOAP answer.
                        ssl.AuthenticateAsServer(New SslServerAuthenticationOptions With {
                            .ServerCertificate = HostCert(tunnelHost),
                            .ClientCertificateRequired = True,
                            .RemoteCertificateValidationCallback = Function(a, b, c, d) True})
                        If ssl.RemoteCertificate IsNot Nothing Then serial = ssl.RemoteCertificate.GetSerialNumberString()
                        s = ssl
                        r = New HttpReader(s)
                        Continue Do
                    End If
                    If req.Header("Expect").ToLowerInvariant() = "100-continue" Then Send(s, "HTTP/1.1 100 Continue" & vbCrLf & vbCrLf, Nothing)
                    Dim body = r.ReadBody(req)
                    Dim status = 200, contentType = "text/xml; charset=utf-8"
                    Dim answer As String = Handle(req, body, If(tunnelHost, req.Header("Host").Split(":"c)(0)), serial, status, contentType)
                    Console.Error.WriteLine($"StandIn: {req.Method} {req.Target} -> {status}")
                    Dim bytes = Encoding.UTF8.GetBytes(answer)
                    Send(s, $"HTTP/1.1 {status} {If(status = 200, "OK", "Internal Server Error")}{vbCrLf}Content-Type: {contentType}{vbCrLf}" &
                            $"Content-Length: {bytes.Length}{vbCrLf}Connection: keep-alive{vbCrLf}{vbCrLf}", If(req.Method = "HEAD", Nothing, bytes))
                    If req.Header("Connection").ToLowerInvariant() = "close" Then Exit Do
                Loop
            Catch ex As Exception
                Console.Error.WriteLine("StandIn: connection ended: " & ex.Message)
            End Try
        End Using
    End Sub

    Private Sub Send(s As Stream, head As String, body As Byte())
        Dim h = Encoding.ASCII.GetBytes(head)
        s.Write(h, 0, h.Length)
        If body IsNot Nothing Then s.Write(body, 0, body.Length)
        s.Flush()
    End Sub

    Private Function Handle(req As HttpRequestHead, body As Byte(), host As String, serial As String, ByRef status As Integer, ByRef contentType As String) As String
        Dim path = req.Target
        If path.StartsWith("http://", StringComparison.OrdinalIgnoreCase) OrElse path.StartsWith("https://", StringComparison.OrdinalIgnoreCase) Then path = New Uri(path).AbsolutePath
        path = path.Split("?"c)(0)
        ' Any method but POST, including a WSDL request (its query string was cut off above), gets
        ' only a plain-text line naming the method and path.
        If req.Method <> "POST" Then
            contentType = "text/plain; charset=utf-8"
            Return "StandIn: " & req.Method & " " & path & vbLf
        End If
        Dim ct = req.Header("Content-Type")
        Dim envelope As XDocument = Nothing
        If ct.Contains("xml") Then
            Try
                envelope = XDocument.Load(New MemoryStream(body))
            Catch ex As XmlException
            End Try
        End If
        If envelope IsNot Nothing AndAlso envelope.Root.Name.LocalName = "Envelope" Then
            Dim action = req.Header("SOAPAction")
            Dim m = System.Text.RegularExpressions.Regex.Match(ct, "action=""?([^"";]*)")
            If m.Success Then action = m.Groups(1).Value
            SyncLock Soap.Operations ' one answer at a time: the metadata is shared by all connections
                Return Soap.Answer(envelope, action.Trim(""""c), host, serial, status, contentType)
            End SyncLock
        End If
        ' Any other POST: the posted text itself (multipart parts, form fields, or the raw body).
        Dim text = Encoding.UTF8.GetString(body)
        Dim payload As New StringBuilder()
        Dim bm = System.Text.RegularExpressions.Regex.Match(ct, "boundary=""?([^"";]+)")
        If bm.Success Then
            ' Each multipart part keeps only what follows its first blank line. Part headers such
            ' as Content-Disposition are therefore dropped, and all parts are joined with no
            ' separator.
            For Each part In text.Split("--" & bm.Groups(1).Value)
                Dim i = part.IndexOf(vbCrLf & vbCrLf)
                If i >= 0 Then payload.Append(part.Substring(i + 4).TrimEnd(ControlChars.Cr, ControlChars.Lf))
            Next
        ElseIf ct.Contains("x-www-form-urlencoded") Then
            For Each pair In text.Split("&"c)
                ' Field names are discarded; only the decoded values are concatenated, in posted
                ' order.
                payload.Append(WebUtility.UrlDecode(pair.Substring(pair.IndexOf("="c) + 1)))
            Next
        Else
            payload.Append(text)
        End If
        Return $"<RespostaStandIn operacao=""{System.Security.SecurityElement.Escape(path)}"">{payload}</RespostaStandIn>"
    End Function
End Module

Class HttpRequestHead
    Public Method As String, Target As String
    Public ReadOnly Headers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Public Function Header(name As String) As String
        Dim v As String = Nothing
        Return If(Headers.TryGetValue(name, v), v, "")
    End Function
End Class

' Reads request heads and bodies (Content-Length or chunked) from a stream, buffered.
Class HttpReader
    Private ReadOnly s As Stream
    Private ReadOnly buf(16383) As Byte
    Private pos, count As Integer

    Public Sub New(s As Stream)
        Me.s = s
    End Sub

    Private Function NextByte() As Integer
        If pos = count Then
            count = s.Read(buf, 0, buf.Length)
            pos = 0
            If count <= 0 Then count = 0 : Return -1
        End If
        pos += 1
        Return buf(pos - 1)
    End Function

    Private Function ReadLine() As String
        Dim sb As New StringBuilder()
        Do
            Dim b = NextByte()
            If b < 0 Then Return If(sb.Length = 0, Nothing, sb.ToString())
            If b = 10 Then Return sb.ToString().TrimEnd(ControlChars.Cr)
            sb.Append(ChrW(b))
        Loop
    End Function

    Private Function ReadBytes(n As Integer) As Byte()
        Dim result(n - 1) As Byte
        For i = 0 To n - 1
            Dim b = NextByte()
            If b < 0 Then Throw New EndOfStreamException()
            result(i) = CByte(b)
        Next
        Return result
    End Function

    Public Function ReadHead() As HttpRequestHead
        Dim line = ReadLine()
        While line = ""
            If line Is Nothing Then Return Nothing
            line = ReadLine()
        End While
        Dim parts = line.Split(" "c)
        Dim req As New HttpRequestHead With {.Method = parts(0).ToUpperInvariant(), .Target = If(parts.Length > 1, parts(1), "/")}
        Do
            line = ReadLine()
            If String.IsNullOrEmpty(line) Then Exit Do
            Dim i = line.IndexOf(":"c)
            If i > 0 Then req.Headers(line.Substring(0, i).Trim()) = line.Substring(i + 1).Trim()
        Loop
        Return req
    End Function

    Public Function ReadBody(req As HttpRequestHead) As Byte()
        If req.Header("Transfer-Encoding").ToLowerInvariant().Contains("chunked") Then
            Dim ms As New MemoryStream()
            Do
                Dim size = Convert.ToInt32(ReadLine().Split(";"c)(0).Trim(), 16)
                If size = 0 Then Exit Do
                ms.Write(ReadBytes(size), 0, size)
                ReadLine()
            Loop
            While ReadLine() <> "" : End While
            Return ms.ToArray()
        End If
        Dim length = req.Header("Content-Length")
        Return ReadBytes(If(length = "", 0, CInt(length)))
    End Function
End Class
