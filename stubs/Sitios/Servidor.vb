' Stand-in for the web sites that the program drives through Chrome (Selenium): the tax office's login with the fiscal
' key (auth.afip.gob.ar) with its "Comprobantes en línea" and "Mis Comprobantes" services, and the home-banking logins
' (Supervielle, Multipay, Zebra). One HTTPS listener on 127.0.0.1 with a certificate made at start; Chromium reaches it
' through --host-resolver-rules and accepts the certificate with --ignore-certificate-errors (chromium.d-sitios), so the
' program's addresses stay as they are. Pages and files are built from the data file (see sitios.txt), read afresh for each request.
' A plain-HTTP listener takes the requests of a program whose http_proxy points at it (the bank's page of rates, www.bna.com.ar).
' Usage: mono Sitios.exe <data file> [port (8443)] [proxy port (a free one)]. Each accepted login and each file served is written to stdout.
Imports System.IO
Imports System.Net
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Text
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates

Module Servidor
    Private RutaDatos As String
    Private Certificado As X509Certificate2

    Friend Class Respuesta
        Public Estado As String = "200 OK", Tipo As String = "text/html; charset=utf-8", Cabeceras As String = "", Cuerpo As Byte()
    End Class

    Sub Main(ByVal args As String())
        RutaDatos = args(0)
        Dim Rsa As New RSACryptoServiceProvider(2048)
        Dim Cb As New Mono.Security.X509.X509CertificateBuilder(3) With {.SerialNumber = {1, 2, 3}, .IssuerName = "CN=Sitios", .SubjectName = "CN=Sitios",
            .NotBefore = Date.UtcNow.AddDays(-1), .NotAfter = Date.UtcNow.AddYears(1), .SubjectPublicKey = Rsa, .Hash = "SHA256"}
        Dim P12 As New Mono.Security.X509.PKCS12 With {.Password = "sitios"}
        P12.AddCertificate(New Mono.Security.X509.X509Certificate(Cb.Sign(Rsa)))
        P12.AddPkcs8ShroudedKeyBag(Rsa)
        Certificado = New X509Certificate2(P12.GetBytes(), "sitios")
        Dim Oyente As New TcpListener(IPAddress.Loopback, If(args.Length > 1, CInt(args(1)), 8443))
        Oyente.Start()
        Dim Proxy As New TcpListener(IPAddress.Loopback, If(args.Length > 2, CInt(args(2)), 0))
        Proxy.Start()
        Console.WriteLine("Proxy en http://127.0.0.1:" & CType(Proxy.LocalEndpoint, IPEndPoint).Port & "/")
        Console.WriteLine("Escuchando en https://127.0.0.1:" & CType(Oyente.LocalEndpoint, IPEndPoint).Port & "/")
        Call New Threading.Thread(Sub() Escuchar(Proxy, False)).Start()
        Escuchar(Oyente, True)
    End Sub

    Private Sub Escuchar(Oyente As TcpListener, Seguro As Boolean)
        Do
            Dim Cliente = Oyente.AcceptTcpClient()
            Threading.ThreadPool.QueueUserWorkItem(Sub() Atender(Cliente, Seguro))
        Loop
    End Sub

    ''' <summary>One request a connection: reads it, answers it and closes.</summary>
    Private Sub Atender(Cliente As TcpClient, Seguro As Boolean)
        Try
            Using Ssl As Stream = If(Seguro, New SslStream(Cliente.GetStream(), False), CType(Cliente.GetStream(), Stream))
                If Seguro Then CType(Ssl, SslStream).AuthenticateAsServer(Certificado, False, System.Security.Authentication.SslProtocols.Tls12, False)
                Dim Lector As New StreamReader(Ssl, Encoding.UTF8)
                Dim Linea = Lector.ReadLine()
                If String.IsNullOrEmpty(Linea) Then Return
                Dim Cab As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                Do
                    Dim H = Lector.ReadLine()
                    If String.IsNullOrEmpty(H) Then Exit Do
                    Cab(H.Substring(0, H.IndexOf(":"c)).Trim) = H.Substring(H.IndexOf(":"c) + 1).Trim
                Loop
                Dim Cuerpo As String = ""
                If Cab.ContainsKey("Content-Length") Then
                    Dim B(CInt(Cab("Content-Length")) - 1) As Char, n As Integer
                    Do While n < B.Length
                        Dim k = Lector.Read(B, n, B.Length - n)
                        If k = 0 Then Exit Do
                        n += k
                    Loop
                    Cuerpo = New String(B, 0, n)
                End If
                Dim Url = Linea.Split(" "c)(1)
                If Url.StartsWith("http://") Then Url = New Uri(Url).PathAndQuery ' a proxy's request
                Dim Ruta = Url.Split("?"c)(0)
                Dim P As New Dictionary(Of String, String)
                For Each Par In ((If(Url.Contains("?"), Url.Substring(Url.IndexOf("?"c) + 1), "")) & "&" & Cuerpo).Split("&"c)
                    Dim kv = Par.Split({"="c}, 2)
                    If kv(0) <> "" Then P(Decodifica(kv(0))) = If(kv.Length > 1, Decodifica(kv(1)), "")
                Next
                Dim Host = If(Cab.ContainsKey("Host"), Cab("Host").Split(":"c)(0), "")
                Dim R = Paginas.Responder(Host, Ruta, P, If(Cab.ContainsKey("Cookie"), Cab("Cookie"), ""))
                Dim Encabezado = Encoding.ASCII.GetBytes("HTTP/1.1 " & R.Estado & vbCrLf & "Content-Type: " & R.Tipo & vbCrLf & R.Cabeceras &
                                                         "Content-Length: " & R.Cuerpo.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                Ssl.Write(Encabezado, 0, Encabezado.Length)
                Ssl.Write(R.Cuerpo, 0, R.Cuerpo.Length)
                Ssl.Flush()
            End Using
        Catch ex As Exception
            Console.Error.WriteLine("Sitios: " & ex.Message)
        End Try
        Cliente.Close()
    End Sub

    ''' <summary>Lines of the data file, split at ';', read afresh for each request.</summary>
    Friend Function Datos() As List(Of String())
        Return File.ReadAllLines(RutaDatos, Encoding.UTF8).Where(Function(L) L.Trim <> "" AndAlso Not L.StartsWith("#")).Select(Function(L) L.Split(";"c)).ToList
    End Function

    Private Function Decodifica(s As String) As String
        Return Uri.UnescapeDataString(s.Replace("+", " "))
    End Function

    Friend Function Html(Titulo As String, Cuerpo As String) As Respuesta
        Return New Respuesta With {.Cuerpo = Encoding.UTF8.GetBytes("<!DOCTYPE html><html><head><meta charset=""utf-8""><title>" & Titulo & "</title></head><body>" & Cuerpo & "</body></html>")}
    End Function

    Friend Function Redirige(Destino As String, Optional Cookie As String = "") As Respuesta
        Return New Respuesta With {.Estado = "303 See Other", .Cuerpo = {}, .Cabeceras = "Location: " & Destino & vbCrLf & If(Cookie = "", "", "Set-Cookie: " & Cookie & "; Path=/" & vbCrLf)}
    End Function

    Friend Function Archivo(Nombre As String, Contenido As Byte()) As Respuesta
        Console.WriteLine("ARCHIVO " & Nombre)
        Return New Respuesta With {.Tipo = "application/zip", .Cuerpo = Contenido, .Cabeceras = "Content-Disposition: attachment; filename=""" & Nombre & """" & vbCrLf}
    End Function
End Module
