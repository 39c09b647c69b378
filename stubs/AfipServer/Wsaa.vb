' Stand-in for the tax office's authentication service (WSAA, operation loginCms): checks the
' CMS/PKCS#7 signature of the login ticket request and its content, then issues a ticket (token and
' sign) for the service named, which the other stand-in services accept until it expires.
Imports System.Security.Cryptography.Pkcs
Imports System.Xml

Module Wsaa

    Private ReadOnly Servicios As String() = {"wsfe", "wsfex", "ws_sr_constancia_inscripcion"}

    ''' <summary>
    ''' Tickets are not kept: the token carries service, CUIT and expiry, and the sign is its HMAC
    ''' under this key, so a ticket stays valid across restarts of the stand-in.
    ''' </summary>
    Private ReadOnly Clave As Byte() = Text.Encoding.UTF8.GetBytes("AfipServer stand-in")

    Private Function Firmar(ByVal token As String) As String
        Using h As New Security.Cryptography.HMACSHA256(Clave)
            Return Convert.ToBase64String(h.ComputeHash(Text.Encoding.UTF8.GetBytes(token)))
        End Using
    End Function

    Private Function FallaLogin(ByVal codigo As String, ByVal mensaje As String) As FallaSoap
        Return New FallaSoap("ns1:" & codigo, mensaje)
    End Function

    Function Atender(ByVal operacion As XmlElement) As String
        If operacion.LocalName <> "loginCms" Then Throw New FallaSoap("soap:Client", "Operación desconocida: " & operacion.LocalName)
        Dim cms As New SignedCms
        Try
            cms.Decode(Convert.FromBase64String(Hijo(operacion, "in0")))
            cms.CheckSignature(True)
        Catch ex As Exception
            Throw FallaLogin("cms.bad", "Firma inválida o algoritmo no soportado: " & ex.Message)
        End Try
        Dim tra As New XmlDocument
        Try
            tra.LoadXml(Text.Encoding.UTF8.GetString(cms.ContentInfo.Content))
        Catch ex As Exception
            Throw FallaLogin("xml.bad", "No se pudo interpretar el XML del TRA: " & ex.Message)
        End Try
        Dim cabecera As XmlElement = Nodo(tra.DocumentElement, "header")
        Dim servicio As String = Hijo(tra.DocumentElement, "service")
        Dim generado, vence As DateTime
        If tra.DocumentElement.LocalName <> "loginTicketRequest" OrElse Hijo(cabecera, "uniqueId") Is Nothing OrElse
           Not DateTime.TryParse(Hijo(cabecera, "generationTime"), generado) OrElse Not DateTime.TryParse(Hijo(cabecera, "expirationTime"), vence) Then
            Throw FallaLogin("xml.bad", "El TRA no tiene uniqueId, generationTime o expirationTime válidos")
        End If
        If Not Servicios.Contains(servicio) Then Throw FallaLogin("coe.notAuthorized", "Computador no autorizado a acceder al servicio " & servicio)
        If vence <= generado Then Throw FallaLogin("xml.generationTime.invalid", "expirationTime anterior a generationTime")
        Dim firmante As String = cms.SignerInfos(0).Certificate.Subject
        Dim cuit As Long = 0
        Dim i As Integer = firmante.IndexOf("CUIT ")
        If i >= 0 Then Long.TryParse(New String(firmante.Substring(i + 5).TakeWhile(AddressOf Char.IsDigit).ToArray()), cuit)
        Dim desde As DateTime = Ahora()
        Dim token As String = Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(servicio & "|" & cuit & "|" & desde.AddHours(12).ToString("yyyyMMddHHmmss") & "|" & Guid.NewGuid().ToString("N")))
        Dim ticketXml As String = "<?xml version=""1.0"" encoding=""UTF-8"" standalone=""yes""?><loginTicketResponse version=""1.0""><header>" &
            Elemento("source", "CN=wsaa, O=AFIP, C=AR") & Elemento("destination", firmante) & Elemento("uniqueId", CUInt(Environment.TickCount And &H7FFFFFFF)) &
            Elemento("generationTime", desde.ToString("yyyy-MM-ddTHH:mm:ss.fff") & "-03:00") & Elemento("expirationTime", desde.AddHours(12).ToString("yyyy-MM-ddTHH:mm:ss.fff") & "-03:00") &
            "</header><credentials>" & Elemento("token", token) & Elemento("sign", Firmar(token)) & "</credentials></loginTicketResponse>"
        Return "<loginCmsResponse xmlns=""http://wsaa.view.sua.dvadac.desein.afip.gov"">" & Elemento("loginCmsReturn", ticketXml) & "</loginCmsResponse>"
    End Function

    ''' <summary>
    ''' Message of the error when token and sign are not a live ticket of that service (and CUIT,
    ''' when the certificate named one), or Nothing when they are.
    ''' </summary>
    Function Validar(ByVal token As String, ByVal sign As String, ByVal cuit As String, ByVal servicio As String) As String
        If token Is Nothing OrElse sign <> Firmar(token) Then Return "No se corresponden token con firma"
        Dim t As String() = Text.Encoding.UTF8.GetString(Convert.FromBase64String(token)).Split("|"c)
        If t(0) <> servicio Then Return "El token no corresponde al servicio " & servicio
        If DateTime.ParseExact(t(2), "yyyyMMddHHmmss", Nothing) < Ahora() Then Return "Token expirado"
        If t(1) <> "0" AndAlso cuit <> t(1) Then Return "El CUIT " & cuit & " no está autorizado por el certificado"
        Return Nothing
    End Function

End Module
