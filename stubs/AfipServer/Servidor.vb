' Stand-in for the tax office's (AFIP) web services, for tries and tests on this machine: one
' HttpListener on 127.0.0.1 answers SOAP 1.1 for the authentication service (WSAA, /wsaa), the
' electronic invoice services (WSFEv1, /wsfev1, and WSFEXv1, /wsfexv1) and the taxpayer lookup
' (PersonaServiceA5, /padron); a UDP listener on 127.0.0.1 stands in for the time server (port 8123, as the
' program's PuertoHoraAFIP, so that no root is needed).
' Usage: mono AfipServer.exe [port (8780)] [taxpayer file (padron.txt)] [time server's port (8123)]
Imports System.Net
Imports System.Net.Sockets
Imports System.Xml

Module Servidor

    Friend ReadOnly Bloqueo As New Object

    Sub Main(ByVal args As String())
        Dim puerto As String = If(args.Length > 0, args(0), "8780")
        Padron.Cargar(If(args.Length > 1, args(1), "padron.txt"))
        Dim hora As New Threading.Thread(AddressOf ServidorHora) With {.IsBackground = True}
        hora.Start(If(args.Length > 2, args(2), "8123"))
        Dim oyente As New HttpListener
        oyente.Prefixes.Add("http://127.0.0.1:" & puerto & "/")
        oyente.Start()
        Console.WriteLine("Escuchando en http://127.0.0.1:" & puerto & "/ (wsaa, wsfev1, wsfexv1, padron)")
        Do
            Dim contexto As HttpListenerContext = oyente.GetContext()
            Threading.ThreadPool.QueueUserWorkItem(Sub() Atender(contexto))
        Loop
    End Sub

    ''' <summary>
    ''' Answers each 48-byte request with the current UTC time in the transmit timestamp.
    ''' </summary>
    Private Sub ServidorHora(ByVal puerto As Object)
        Try
            Dim udp As New UdpClient(New IPEndPoint(IPAddress.Loopback, CInt(puerto)))
            Do
                Dim remoto As New IPEndPoint(IPAddress.Any, 0)
                Dim pedido As Byte() = udp.Receive(remoto)
                Dim respuesta(47) As Byte
                respuesta(0) = &H1C
                Dim ms As Decimal = CDec((DateTime.UtcNow - New DateTime(1900, 1, 1)).TotalMilliseconds)
                Dim segundos As ULong = CULng(Decimal.Floor(ms / 1000))
                Dim fraccion As ULong = CULng(Decimal.Floor((ms Mod 1000) * &H100000000D / 1000))
                For i As Integer = 0 To 3
                    respuesta(40 + i) = CByte((segundos >> (24 - 8 * i)) And &HFF)
                    respuesta(44 + i) = CByte((fraccion >> (24 - 8 * i)) And &HFF)
                Next
                udp.Send(respuesta, 48, remoto)
            Loop
        Catch ex As Exception
            Console.WriteLine("Servidor de hora no disponible: " & ex.Message)
        End Try
    End Sub

    Private Sub Atender(ByVal contexto As HttpListenerContext)
        Dim respuesta As String
        Dim estado As Integer = 200
        Try
            Dim pedido As New XmlDocument
            pedido.Load(contexto.Request.InputStream)
            Dim cuerpo As XmlElement = Nothing
            For Each n As XmlNode In pedido.DocumentElement.ChildNodes
                If n.LocalName = "Body" Then cuerpo = CType(n, XmlElement)
            Next
            Dim operacion As XmlElement = cuerpo.ChildNodes.OfType(Of XmlElement)().First()
            Console.WriteLine(contexto.Request.Url.AbsolutePath & " " & operacion.LocalName)
            SyncLock Bloqueo
                Select Case contexto.Request.Url.AbsolutePath.Trim("/"c).ToLower()
                    Case "wsaa" : respuesta = Wsaa.Atender(operacion)
                    Case "wsfev1" : respuesta = Wsfe.AtenderFEv1(operacion)
                    Case "wsfexv1" : respuesta = Wsfe.AtenderFEXv1(operacion)
                    Case "padron" : respuesta = Padron.Atender(operacion)
                    Case Else : Throw New FallaSoap("soap:Client", "Servicio desconocido: " & contexto.Request.Url.AbsolutePath)
                End Select
            End SyncLock
        Catch ex As FallaSoap
            estado = 500
            respuesta = "<soap:Fault xmlns:ns1=""http://xml.apache.org/axis/""><faultcode>" & ex.Codigo & "</faultcode><faultstring>" & System.Security.SecurityElement.Escape(ex.Message) & "</faultstring></soap:Fault>"
        Catch ex As Exception
            estado = 500
            respuesta = "<soap:Fault><faultcode>soap:Server</faultcode><faultstring>" & System.Security.SecurityElement.Escape(ex.Message) & "</faultstring></soap:Fault>"
        End Try
        Dim bytes As Byte() = Text.Encoding.UTF8.GetBytes("<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body>" & respuesta & "</soap:Body></soap:Envelope>")
        contexto.Response.StatusCode = estado
        contexto.Response.ContentType = "text/xml; charset=utf-8"
        contexto.Response.ContentLength64 = bytes.Length
        contexto.Response.OutputStream.Write(bytes, 0, bytes.Length)
        contexto.Response.Close()
    End Sub

    ''' <summary>
    ''' Text of the child element with that local name, or Nothing when it is missing or empty.
    ''' </summary>
    Friend Function Hijo(ByVal padre As XmlNode, ByVal nombre As String) As String
        If padre Is Nothing Then Return Nothing
        Dim n As XmlNode = padre.ChildNodes.OfType(Of XmlElement)().FirstOrDefault(Function(e) e.LocalName = nombre)
        If n Is Nothing OrElse n.InnerText.Trim() = "" Then Return Nothing
        Return n.InnerText.Trim()
    End Function

    Friend Function Nodo(ByVal padre As XmlNode, ByVal nombre As String) As XmlElement
        If padre Is Nothing Then Return Nothing
        Return padre.ChildNodes.OfType(Of XmlElement)().FirstOrDefault(Function(e) e.LocalName = nombre)
    End Function

    Friend Function Elemento(ByVal nombre As String, ByVal valor As Object) As String
        Return "<" & nombre & ">" & System.Security.SecurityElement.Escape(Convert.ToString(valor, Globalization.CultureInfo.InvariantCulture)) & "</" & nombre & ">"
    End Function

    ''' <summary>
    ''' Argentine date and time (UTC-3), as the services use it.
    ''' </summary>
    Friend Function Ahora() As DateTime
        Return DateTime.UtcNow.AddHours(-3)
    End Function

End Module

Friend Class FallaSoap
    Inherits Exception
    Public Codigo As String
    Public Sub New(ByVal codigo As String, ByVal mensaje As String)
        MyBase.New(mensaje)
        Me.Codigo = codigo
    End Sub
End Class
