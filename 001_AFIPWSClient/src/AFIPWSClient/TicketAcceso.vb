Imports System.Net.Sockets
Imports System.Security.Cryptography
Imports System.Xml
Imports System.Text
Imports System.Security.Cryptography.X509Certificates
Imports System.ServiceModel
Imports AFIPWSClient.Wsaa

Namespace AFIPWSClient

#Region "Clase TicketAcceso"

    ''' <summary>
    ''' One access ticket for one service. It builds the login request, signs it, sends it to the
    ''' authentication service, parses the reply and saves it locally.
    ''' </summary>
    Friend Class TicketAcceso

        ''' <summary>
        ''' Starts at 0 each time the process starts, so request ids repeat across runs.
        ''' </summary>
        Private Shared _globalUniqueID As Long = 0   ' OJO! NO ES THREAD-SAFE
        Public UniqueId As UInteger
        Public GenerationTime As DateTime
        Public ExpirationTime As DateTime
        Public Service As String
        Public Sign As String
        Public Token As String
        Public XmlLoginTicketRequest As XmlDocument = Nothing
        Public XmlLoginTicketResponse As XmlDocument = Nothing

        ''' <summary>
        ''' Each call makes a network round trip to the time server. A failure there propagates to
        ''' the caller.
        ''' </summary>
        Public Function Expirado() As Boolean
            Dim d = Util.ObtenerHoraServidor()
            ' GenerarTRA applies the same three-hour shift, so change both together. Example: a
            ' server time of 15:00 is compared as 12:00.
            d = d.AddHours(-3)
            If ExpirationTime < d Then
                Return True
            End If
            Return False
        End Function

        ''' <summary>
        ''' Loads the last saved ticket for the service. A missing row or an unparsable date is only
        ''' logged, and the fields keep whatever they held before.
        ''' </summary>
        Public Sub ObtenerTicketLocal(ByVal MiServicio As String)
            Dim dt = Persistencia.ObtenerTicketAcceso(MiServicio)
            Try
                ' Columns 1 to 5 are generation time, expiration time, sign, token and service.
                ' Column 0 is not read.
                GenerationTime = DateTime.Parse(dt.Rows(0).Field(Of String)(1))
                ExpirationTime = DateTime.Parse(dt.Rows(0).Field(Of String)(2))
                Sign = dt.Rows(0).Field(Of String)(3)
                Token = dt.Rows(0).Field(Of String)(4)
                Service = dt.Rows(0).Field(Of String)(5)
            Catch e As Exception
                Persistencia.EscribirLog("Error TicketAcceso.obtenerTicketLocal()", "Ticket de acceso no pedido anteriormente o resulta necesario pedirlo por estar vencido")
            End Try
        End Sub

        Private Sub GuardarTicketLocal()
            ' Times are written with the current culture's ToString and read back with
            ' DateTime.Parse, so both sides must run under the same culture.
            Persistencia.RegistrarValoresTicketAcceso(UniqueId, GenerationTime.ToString(), ExpirationTime.ToString(), Service, Token, Sign)
        End Sub

        ''' <summary>
        ''' The order matters: signing uses the request GenerarTRA builds, and saving uses the
        ''' fields ParsearTicketAcceso sets. An exception in any step ends the chain before anything
        ''' is saved.
        ''' </summary>
        Public Sub ObtenerTicketAcceso(ByVal argServicio As String, ByVal argRutaCertX509Firmante As String, ByVal argRutaClavePrivada As String)
            GenerarTRA(argServicio)  ' Etapa 1: Generar el Login Ticket Request
            Dim cmsFirmadoPkcs7 As [String] = FirmarTRA(argRutaCertX509Firmante, argRutaClavePrivada)  ' Etapa 2: Firmar el TRA usando el certificado y la clave privada
            ' This is the one-argument private overload that calls the authentication service.
            Dim loginTicketResponse As [String] = ObtenerTicketAcceso(cmsFirmadoPkcs7)  ' Etapa 3: Invocar al WSAA para obtener el Login Ticket Response
            ParsearTicketAcceso(loginTicketResponse)   ' Etapa 4: Analizar el Login Ticket Response recibido del WSAA
            GuardarTicketLocal()
        End Sub

        Private Sub GenerarTRA(ByVal argServicio As String)

            Dim xmlNodoUniqueId As XmlNode
            Dim xmlNodoGenerationTime As XmlNode
            Dim xmlNodoExpirationTime As XmlNode
            Dim xmlNodoService As XmlNode

            Dim TRA_Template As [String] = "<loginTicketRequest><header><uniqueId></uniqueId><generationTime></generationTime><expirationTime></expirationTime></header><service></service></loginTicketRequest>"
            Try
                XmlLoginTicketRequest = New XmlDocument()
                XmlLoginTicketRequest.LoadXml(TRA_Template)

                xmlNodoUniqueId = XmlLoginTicketRequest.SelectSingleNode("//uniqueId")
                xmlNodoGenerationTime = XmlLoginTicketRequest.SelectSingleNode("//generationTime")
                xmlNodoExpirationTime = XmlLoginTicketRequest.SelectSingleNode("//expirationTime")
                xmlNodoService = XmlLoginTicketRequest.SelectSingleNode("//service")

                Dim d = Util.ObtenerHoraServidor()
                d = d.AddHours(-3)
                ' Format "s" writes yyyy-MM-ddTHH:mm:ss with no offset. Expiration is 24 hours
                ' later, so 12:00 gives 12:00 the next day.
                xmlNodoGenerationTime.InnerText = d.ToString("s")
                xmlNodoExpirationTime.InnerText = (d.AddHours(+24)).ToString("s")

                xmlNodoUniqueId.InnerText = Convert.ToString(_globalUniqueID)
                xmlNodoService.InnerText = argServicio
                Service = argServicio

                ' Incremented only after the id is written, so a failure before this line reuses
                ' the same id on the next call.
                _globalUniqueID += 1
                Persistencia.RegistrarTicketRequerimientoAcceso(XmlLoginTicketRequest.OuterXml)
            Catch excepcionAlCrearTRA As Exception
                Persistencia.EscribirLog("Error al generar el TRA", excepcionAlCrearTRA.Message)
                Throw New Exception("***Error al generar el TRA : " & excepcionAlCrearTRA.Message)
            End Try
        End Sub

        Private Function FirmarTRA(ByVal rutaCertificadoFirmante As String, ByVal rutaClavePrivada As String) As String
            Dim cmsFirmadoPkcs7 As [String]

            Try
                ' Leer certificado (clave pública) para Firmar
                Dim certFirmante As X509Certificate2 = CertificadosX509Lib.ObtieneCertificadoDesdeArchivo(rutaCertificadoFirmante)
                Dim pemPrivateKey As String = Util.LeerArchivoPEM(rutaClavePrivada)
                ' A file without the matching END RSA PRIVATE KEY line yields Nothing, and
                ' decoding then throws.
                Dim privateKeyBites = Util.ObtenerBytesDesdePEM(pemPrivateKey, "RSA PRIVATE KEY")
                Dim rsaPrivateKey As RSACryptoServiceProvider = Util.DecodeRSAPrivateKey(privateKeyBites)
                certFirmante = certFirmante.CopyWithPrivateKey(rsaPrivateKey)

                ' Firmar mensaje
                Dim bytesFirmadosPkcs7 As Byte() = CertificadosX509Lib.FirmaBytesMensaje(Encoding.UTF8.GetBytes(Me.XmlLoginTicketRequest.OuterXml), certFirmante)
                ' The signed content is the UTF-8 bytes of OuterXml, and it is sent
                ' base64-encoded.
                cmsFirmadoPkcs7 = Convert.ToBase64String(bytesFirmadosPkcs7)
            Catch excepcionAlFirmarMensaje As Exception
                ' Matches only messages containing that exact text. Both branches log and rethrow,
                ' and this one adds a hint to the message.
                If InStr(excepcionAlFirmarMensaje.Message, "Acceso denegado") <> 0 Then
                    Persistencia.EscribirLog("Error al firmar el TRA", excepcionAlFirmarMensaje.Message & " Podría ser que el antivirus esté bloqueando esta operación.")
                    Throw New Exception("***Error al Firmar el TRA : " & excepcionAlFirmarMensaje.Message & " Podría ser que el antivirus esté bloqueando esta operación.")
                End If
                Persistencia.EscribirLog("Error al firmar el TRA", excepcionAlFirmarMensaje.Message)
                Throw New Exception("***Error al Firmar el TRA : " & excepcionAlFirmarMensaje.Message)
            End Try
            Return cmsFirmadoPkcs7
        End Function

        Private Function ObtenerTicketAcceso(ByVal cmsFirmadoBase64 As String) As String
            Dim loginTicketResponse As [String]

            Try
                ' Invocar al WSAA para obtener el Login Ticket Response
                Dim servicioWsaa As New LoginCMSClient
                loginTicketResponse = Util.Llamar(servicioWsaa, Function(c) c.loginCms(cmsFirmadoBase64))
                ' The raw response is recorded before parsing, so it is kept even if parsing
                ' fails.
                Persistencia.RegistrarTicketAcceso(loginTicketResponse)

            Catch excepcionAlInvocarWsaa As Exception
                Persistencia.EscribirLog("Error al Invocar LoginCMSClient.loginCms", excepcionAlInvocarWsaa.Message)
                Throw New Exception("***Error al Invocar el WSAA : " & excepcionAlInvocarWsaa.Message)

            End Try
            Return loginTicketResponse
        End Function

        Private Sub ParsearTicketAcceso(ByVal loginTicketResponse As String)
            Try
                XmlLoginTicketResponse = New XmlDocument()
                XmlLoginTicketResponse.LoadXml(loginTicketResponse)

                ' A missing element makes SelectSingleNode return Nothing, and the InnerText call
                ' then throws; that is reported as a parse error.
                UniqueId = UInt32.Parse(XmlLoginTicketResponse.SelectSingleNode("//uniqueId").InnerText)
                GenerationTime = DateTime.Parse(XmlLoginTicketResponse.SelectSingleNode("//generationTime").InnerText)
                ExpirationTime = DateTime.Parse(XmlLoginTicketResponse.SelectSingleNode("//expirationTime").InnerText)
                Sign = XmlLoginTicketResponse.SelectSingleNode("//sign").InnerText
                Token = XmlLoginTicketResponse.SelectSingleNode("//token").InnerText

            Catch excepcionAlParsearTicketResponse As Exception
                Persistencia.EscribirLog("Error al parsearTicketAcceso", excepcionAlParsearTicketResponse.Message)
                Throw New Exception("***Error al Parsear el TA : " & excepcionAlParsearTicketResponse.Message)
            End Try
        End Sub

    End Class

#End Region

End Namespace
