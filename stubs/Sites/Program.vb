' Stand-in for the sites the program downloads from (Google Finance getprices, Yahoo ichart,
' NSE India, MCX): a local HTTP proxy that answers every request itself, through the handlers
' marked with <Site(...)>. For tests only; not part of the product.
' Usage: Sites <workdir>   writes <workdir>/ca.pem, then <workdir>/port once it listens.
Imports System.Collections.Concurrent
Imports System.IO
Imports System.Net
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Security.Authentication
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.Threading.Tasks

Module Program
    Private ReadOnly Handlers As New List(Of (Site As SiteAttribute, Method As MethodInfo))
    Private ReadOnly Leaves As New ConcurrentDictionary(Of String, X509Certificate2)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly LeafKey As RSA = RSA.Create(2048)
    Private Ca As X509Certificate2

    Function Main(args As String()) As Integer
        If args.Length <> 1 Then
            Console.Error.WriteLine("usage: Sites <workdir>")
            Return 2
        End If
        Dim work = args(0)
        Directory.CreateDirectory(work)

        For Each t In Assembly.GetExecutingAssembly().GetTypes()
            For Each m In t.GetMethods(BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static)
                For Each s In m.GetCustomAttributes(Of SiteAttribute)()
                    Handlers.Add((s, m))
                Next
            Next
        Next

        Ca = MakeCa()
        IO.File.WriteAllText(Path.Combine(work, "ca.pem"), Ca.ExportCertificatePem() & vbLf)

        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port = CType(listener.LocalEndpoint, IPEndPoint).Port
        IO.File.WriteAllText(Path.Combine(work, "port.tmp"), port.ToString())
        IO.File.Move(Path.Combine(work, "port.tmp"), Path.Combine(work, "port"), True)

        ' Runs until killed (SIGTERM ends a .NET process).
        Do
            Dim client = listener.AcceptTcpClient()
            Task.Factory.StartNew(Sub() Serve(client), TaskCreationOptions.LongRunning)
        Loop
    End Function

    Private Sub Serve(client As TcpClient)
        Dim idle = True   ' between requests, where a client may drop the connection
        Try
            Using client
                client.NoDelay = True
                Dim s As Stream = client.GetStream()
                Dim tunnelHost As String = Nothing
                Do
                    idle = True
                    Dim line = ReadLine(s)
                    If line Is Nothing Then Return
                    idle = False
                    If line = "" Then Continue Do
                    Dim parts = line.Split(" "c)
                    ' A request line without a method, a target and a version closes the
                    ' connection with no reply here, whereas HTTP servers answer 400 Bad Request.
                    If parts.Length < 3 Then Return
                    Dim req As New SiteRequest With {.Method = parts(0).ToUpperInvariant()}
                    Do
                        Dim h = ReadLine(s)
                        If h Is Nothing Then Return
                        If h = "" Then Exit Do
                        Dim colon = h.IndexOf(":"c)
                        ' A header sent twice in one request keeps only its last value here,
                        ' whereas HTTP treats repeated fields as one comma-joined list.
                        If colon > 0 Then req.Headers(h.Substring(0, colon).Trim()) = h.Substring(colon + 1).Trim()
                    Loop

                    ' A real HTTP proxy answers CONNECT by relaying the tunnel's bytes to the
                    ' named host. This one instead ends the TLS itself, with a certificate for
                    ' that host signed by its own CA, and answers the requests inside the tunnel
                    ' from its handlers.
                    If req.Method = "CONNECT" Then
                        Write(s, "HTTP/1.1 200 Connection established" & vbCrLf & vbCrLf)
                        tunnelHost = StripPort(parts(1))
                        Dim ssl As New SslStream(s, False)
                        ssl.AuthenticateAsServer(Leaf(tunnelHost), False, SslProtocols.None, False)
                        s = ssl
                        Continue Do
                    End If

                    ' Target: absolute (through a proxy) or origin-form (in a tunnel, or with a Host header).
                    Dim target = parts(1)
                    Dim lower = target.ToLowerInvariant()
                    If lower.StartsWith("http://") OrElse lower.StartsWith("https://") Then
                        Dim rest = target.Substring(target.IndexOf("//") + 2)
                        Dim slash = rest.IndexOf("/"c)
                        req.Host = StripPort(If(slash < 0, rest, rest.Substring(0, slash)))
                        target = If(slash < 0, "/", rest.Substring(slash))
                    Else
                        Dim hostHeader As String = ""
                        req.Headers.TryGetValue("Host", hostHeader)
                        req.Host = If(tunnelHost, StripPort(If(hostHeader, "")))
                    End If
                    Dim q = target.IndexOf("?"c)
                    req.Path = If(q < 0, target, target.Substring(0, q))
                    req.Query = SiteRequest.ParseQuery(If(q < 0, "", target.Substring(q + 1)))

                    Dim expect As String = Nothing
                    If req.Headers.TryGetValue("Expect", expect) AndAlso expect.Equals("100-continue", StringComparison.OrdinalIgnoreCase) Then
                        Write(s, "HTTP/1.1 100 Continue" & vbCrLf & vbCrLf)
                    End If
                    req.Body = Encoding.UTF8.GetString(ReadBody(s, req.Headers))

                    Dim conn = Header(req, "Connection") & "," & Header(req, "Proxy-Connection")
                    Dim close = conn.Contains("close", StringComparison.OrdinalIgnoreCase) OrElse
                        (parts(2) = "HTTP/1.0" AndAlso Not conn.Contains("keep-alive", StringComparison.OrdinalIgnoreCase))

                    Dim reply = Answer(req)
                    ' As a web server does, compresses the reply for a request that accepts gzip.
                    If Header(req, "Accept-Encoding").Contains("gzip", StringComparison.OrdinalIgnoreCase) Then
                        ' Any Accept-Encoding that names gzip is enough here, even gzip;q=0, which
                        ' under HTTP refuses gzip; a real server would then send the body
                        ' uncompressed.
                        Using packed As New MemoryStream()
                            Using gz As New Compression.GZipStream(packed, Compression.CompressionLevel.Optimal, True)
                                gz.Write(reply.Body, 0, reply.Body.Length)
                            End Using
                            reply.Body = packed.ToArray()
                        End Using
                        reply.Headers.Add(New KeyValuePair(Of String, String)("Content-Encoding", "gzip"))
                    End If
                    Dim head As New StringBuilder()
                    head.Append($"HTTP/1.1 {reply.Status} {Reason(reply.Status)}{vbCrLf}")
                    head.Append($"Content-Type: {reply.ContentType}{vbCrLf}")
                    head.Append($"Content-Length: {reply.Body.Length}{vbCrLf}")
                    For Each kv In reply.Headers
                        head.Append($"{kv.Key}: {kv.Value}{vbCrLf}")
                    Next
                    head.Append($"Connection: {If(close, "close", "keep-alive")}{vbCrLf}{vbCrLf}")
                    Write(s, head.ToString())
                    If req.Method <> "HEAD" Then s.Write(reply.Body, 0, reply.Body.Length)
                    s.Flush()
                    If close Then Return
                Loop
            End Using
        Catch ex As Exception
            If Not idle Then Console.Error.WriteLine("Sites: connection: " & ex.Message)
        End Try
    End Sub

    ' Routes to the handler with the longest matching path prefix for the host; 404 if none.
    Private Function Answer(req As SiteRequest) As SiteReply
        Dim best As MethodInfo = Nothing
        Dim bestLength = -1
        For Each h In Handlers
            If h.Site.Host.Equals(req.Host, StringComparison.OrdinalIgnoreCase) AndAlso
               req.Path.StartsWith(h.Site.PathPrefix, StringComparison.OrdinalIgnoreCase) AndAlso
               h.Site.PathPrefix.Length > bestLength Then
                best = h.Method
                bestLength = h.Site.PathPrefix.Length
            End If
        Next
        ' A host or path that no handler covers gets a 404 here, where a real proxy would pass the
        ' request on to that host.
        If best Is Nothing Then Return SiteReply.NotFound()
        Try
            Dim reply = CType(best.Invoke(Nothing, {req}), SiteReply)
            If reply Is Nothing Then Throw New InvalidOperationException(best.Name & " returned Nothing")
            Return reply
        Catch ex As Exception
            Dim inner = If(TypeOf ex Is TargetInvocationException AndAlso ex.InnerException IsNot Nothing, ex.InnerException, ex)
            Console.Error.WriteLine($"Sites: {req.Method} {req.Host}{req.Path}: {inner}")
            Dim r = SiteReply.Text(inner.GetType().Name & ": " & inner.Message)
            r.Status = 500
            Return r
        End Try
    End Function

    Private Function Header(req As SiteRequest, name As String) As String
        Dim v As String = Nothing
        Return If(req.Headers.TryGetValue(name, v), v, "")
    End Function

    Private Function StripPort(host As String) As String
        Dim colon = host.IndexOf(":"c)
        Return If(colon < 0, host, host.Substring(0, colon))
    End Function

    Private Function Reason(status As Integer) As String
        Select Case status
            Case 200 : Return "OK"
            Case 302 : Return "Found"
            Case 403 : Return "Forbidden"
            Case 404 : Return "Not Found"
            Case 500 : Return "Internal Server Error"
            Case Else : Return "Status " & status
        End Select
    End Function

    Private Sub Write(s As Stream, text As String)
        Dim b = Encoding.ASCII.GetBytes(text)
        s.Write(b, 0, b.Length)
        s.Flush()
    End Sub

    ' Reads one line (CRLF or LF) byte by byte, so nothing past it is consumed; Nothing at end of stream.
    Private Function ReadLine(s As Stream) As String
        Dim bytes As New List(Of Byte)
        Do
            Dim b = s.ReadByte()
            If b < 0 Then Return If(bytes.Count = 0, Nothing, Encoding.Latin1.GetString(bytes.ToArray()))
            If b = 10 Then Exit Do
            bytes.Add(CByte(b))
        Loop
        If bytes.Count > 0 AndAlso bytes(bytes.Count - 1) = 13 Then bytes.RemoveAt(bytes.Count - 1)
        Return Encoding.Latin1.GetString(bytes.ToArray())
    End Function

    ' Body by Content-Length, or chunked.
    Private Function ReadBody(s As Stream, headers As Dictionary(Of String, String)) As Byte()
        Dim te As String = Nothing
        If headers.TryGetValue("Transfer-Encoding", te) AndAlso te.Contains("chunked", StringComparison.OrdinalIgnoreCase) Then
            Dim all As New MemoryStream()
            Do
                Dim size = Convert.ToInt32(ReadLine(s).Split(";"c)(0).Trim(), 16)
                If size = 0 Then Exit Do
                all.Write(ReadExactly(s, size))
                ReadLine(s)
            Loop
            While ReadLine(s) <> "" : End While   ' trailers
            Return all.ToArray()
        End If
        Dim len As String = Nothing
        If headers.TryGetValue("Content-Length", len) Then Return ReadExactly(s, Integer.Parse(len))
        Return {}
    End Function

    Private Function ReadExactly(s As Stream, count As Integer) As Byte()
        Dim b(count - 1) As Byte
        s.ReadExactly(b, 0, count)
        Return b
    End Function

    Private Function MakeCa() As X509Certificate2
        Using key = RSA.Create(2048)
            Dim req As New CertificateRequest("CN=Stand-in Sites Test CA", key, HashAlgorithmName.SHA256, RSASignaturePadding.Pkcs1)
            req.CertificateExtensions.Add(New X509BasicConstraintsExtension(True, False, 0, True))
            req.CertificateExtensions.Add(New X509KeyUsageExtension(X509KeyUsageFlags.KeyCertSign Or X509KeyUsageFlags.CrlSign, True))
            req.CertificateExtensions.Add(New X509SubjectKeyIdentifierExtension(req.PublicKey, False))
            Using cert = req.CreateSelfSigned(DateTimeOffset.UtcNow.AddDays(-2), DateTimeOffset.UtcNow.AddYears(10))
                Return X509CertificateLoader.LoadPkcs12(cert.Export(X509ContentType.Pkcs12), Nothing)
            End Using
        End Using
    End Function

    ' A certificate for the host, signed by the CA; made once per host.
    Private Function Leaf(host As String) As X509Certificate2
        Return Leaves.GetOrAdd(host,
            Function(h)
                Dim req As New CertificateRequest("CN=" & h, LeafKey, HashAlgorithmName.SHA256, RSASignaturePadding.Pkcs1)
                Dim san As New SubjectAlternativeNameBuilder()
                san.AddDnsName(h)
                req.CertificateExtensions.Add(san.Build())
                req.CertificateExtensions.Add(New X509BasicConstraintsExtension(False, False, 0, False))
                req.CertificateExtensions.Add(New X509KeyUsageExtension(X509KeyUsageFlags.DigitalSignature Or X509KeyUsageFlags.KeyEncipherment, True))
                req.CertificateExtensions.Add(New X509EnhancedKeyUsageExtension(New OidCollection From {New Oid("1.3.6.1.5.5.7.3.1")}, False))
                req.CertificateExtensions.Add(X509AuthorityKeyIdentifierExtension.CreateFromCertificate(Ca, True, False))
                Dim serial = RandomNumberGenerator.GetBytes(16)
                serial(0) = CByte(serial(0) And &H7F)
                Using cert = req.Create(Ca, DateTimeOffset.UtcNow.AddDays(-1), DateTimeOffset.UtcNow.AddYears(1), serial)
                    Using withKey = cert.CopyWithPrivateKey(LeafKey)
                        Return X509CertificateLoader.LoadPkcs12(withKey.Export(X509ContentType.Pkcs12), Nothing)
                    End Using
                End Using
            End Function)
    End Function
End Module
