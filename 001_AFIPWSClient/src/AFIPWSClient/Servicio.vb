' Calls AFIP's web services to read a taxpayer record or to obtain an invoice CAE, domestic or
' export. Each method first points RutaBD at DBAfipWS.mdb in the given folder, clears the
' synchronization context, forces TLS 1.2 and checks that the server answers. It then loads the
' access ticket for the service name, renews it only when expired, and passes its Sign and Token
' to the service call. The two CAE methods first ask for the last authorized number. From that
' number they either request a new CAE, report the earlier authorization, or return an error text,
' logging through Persistencia along the way.
Namespace AFIPWSClient
    Public Class Servicio

        ''' <summary>
        ''' Método disponible a partir de la versión 2.1.6
        ''' Con ObtenerConstancia podemos sustituir algunos datos personales de la nueva RG3469/13
        ''' Datos: razon social, monotributo, forma de pago, dirección electrónica
        ''' </summary>
        ''' <param name="rutaCertificado">carpeta y nombre del archivo certificado</param>
        ''' <param name="rutaClavePrivada">carpeta y nombre del archivo clave privada</param>
        ''' <param name="cuitrepresentada">CUIT a consultar. Desde el certificado debe estar delegado el servicio</param>
        ''' <param name="idpersona">CUIT a consultar (persona representada)</param>
        ''' <param name="MiRutaDB">Carpeta y nombre de la base de datos (DBAfipWS.mdb)</param>
        ''' <returns>Estructura wsaa.personaReturn</returns>
        Public Function ObtenerConstancia(ByVal rutaCertificado As String, ByVal rutaClavePrivada As String, ByVal cuitrepresentada As Long, ByVal idpersona As Long, ByVal MiRutaDB As String) As WsConstancia.personaReturn
            ' Sets the database path that every Persistencia call reads, so it has to come before
            ' any logging; for example, MiRutaDB C:\Datos gives C:\Datos\DBAfipWS.mdb. The value
            ' stays set after this method returns.
            RutaBD = MiRutaDB & "\DBAfipWS.mdb"
            Dim MiServicioConsultadoWeb As String = "ws_sr_constancia_inscripcion"
            Dim caResponse As New WsConstancia.personaReturn
            Dim Cpadron As New ConsultaPadrón
            ' SecurityProtocol applies to the whole process and must be set before the first web
            ' request. It also affects other connections made in the same process.
            ' Under Mono the service client may finish a call through the caller's synchronization context: on the UI thread, blocked in the call, it hangs.
            Dim Contexto As Threading.SynchronizationContext = Threading.SynchronizationContext.Current : Threading.SynchronizationContext.SetSynchronizationContext(Nothing)
            ' The Finally puts the caller's context back on every exit. That includes an exception
            ' from the ticket or web calls, which then reaches the caller.
            Try
            Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12
            ' When the server check fails, only a log row is written. The empty personaReturn
            ' created above is returned, with nothing in it to mark the failure.
            If Cpadron.ServerAFIPDisponible Then
                Dim MiTicketAccesoLocal As New TicketAcceso
                ' The ticket is first read locally for this service name. A new one is requested
                ' with the certificate and private key only when Expirado is set.
                MiTicketAccesoLocal.ObtenerTicketLocal(MiServicioConsultadoWeb)
                If MiTicketAccesoLocal.Expirado Then MiTicketAccesoLocal.ObtenerTicketAcceso(MiServicioConsultadoWeb, rutaCertificado, rutaClavePrivada)
                caResponse = Cpadron.SolicitarConstancia(MiTicketAccesoLocal.Sign, MiTicketAccesoLocal.Token, cuitrepresentada, idpersona)
            Else
                Persistencia.EscribirLog("Error en Servidor AFIP", "NO DISPONIBLE")
            End If
            Finally : Threading.SynchronizationContext.SetSynchronizationContext(Contexto) : End Try
            Return caResponse
        End Function

        ''' <summary>
        ''' Este método del Servicio sirve para solicitar el CAE previamente obteniendo el TICKET DE ACCESO
        ''' Si hay un error, probablemente hay que avanzar con el acreditamiento
        ''' </summary>
        ''' <returns>Retorna la estructura del CAE y tiene un código que informa sobre el éxito o no del proceso</returns>
        Public Function ObtenerCAE(ByVal rutaCertificado As String, ByVal rutaClavePrivada As String, _
                                   ByVal cuit As Long, ByVal cantReg As Integer, _
                                   ByVal ptoVta As Integer, ByVal cbteTipo As Integer, _
                                   ByVal concepto As Integer, ByVal docTipo As Integer, ByVal docNro As Long, _
                                   ByVal cbteDesde As Long, ByVal cbteHasta As Long, ByVal cbteFecha As String, _
                                   ByVal importeTotal As Double, ByVal importeTotConc As Double, ByVal importeNeto As Double, ByVal importeOpEx As Double, ByVal importeIVA As Double, ByVal importeTributos As Double, _
                                   ByVal fechaServDesde As String, ByVal fechaServHasta As String, ByVal fechaVtoPago As String, _
                                   ByVal monedaId As String, ByVal monedaCotiz As Double, _
                                   ByVal Ivas As Wsfev1.AlicIva(), _
                                   ByVal Tributos As Wsfev1.Tributo(), ByVal MiRutaDB As String, ByVal MisOpcionales As Wsfev1.Opcional(), ByVal MiCteAsoc As Wsfev1.CbteAsoc()) As SolicitarCAEResponse
            ' Same setup as ObtenerConstancia; wsfe is the service name used for the ticket lookup
            ' and renewal.
            RutaBD = MiRutaDB & "\DBAfipWS.mdb"
            Dim MiServicioConsultadoWeb As String = "wsfe"
            Dim UltimoCbteAutorizado As Integer
            Dim caResponse As New SolicitarCAEResponse
            Dim FEW As New FacturaElectronica
            ' Under Mono the service client may finish a call through the caller's synchronization context: on the UI thread, blocked in the call, it hangs.
            Dim Contexto As Threading.SynchronizationContext = Threading.SynchronizationContext.Current : Threading.SynchronizationContext.SetSynchronizationContext(Nothing)
            Try
            Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12
            If FEW.ServerAFIPDisponible Then
                Dim MiTicketAccesoLocal As New TicketAcceso
                MiTicketAccesoLocal.ObtenerTicketLocal(MiServicioConsultadoWeb)
                If MiTicketAccesoLocal.Expirado Then MiTicketAccesoLocal.ObtenerTicketAcceso(MiServicioConsultadoWeb, rutaCertificado, rutaClavePrivada)
                ' The last number authorized for this cuit, point of sale and voucher type decides
                ' the branch below, and -1 is handled as a failed query.
                UltimoCbteAutorizado = FEW.UltimoCbteAutorizado(MiTicketAccesoLocal.Sign, MiTicketAccesoLocal.Token, cuit, ptoVta, cbteTipo)
                ' Only the next number in sequence is sent; for example, last 41 and cbteDesde 42.
                ' The arguments are copied onto FEW because SolicitarCAE receives only sign, token
                ' and cuit.
                If UltimoCbteAutorizado = cbteDesde - 1 Then
                    FEW.cantReg = cantReg
                    FEW.ptoVta = ptoVta
                    FEW.cbteTipo = cbteTipo
                    FEW.concepto = concepto
                    FEW.docTipo = docTipo
                    FEW.docNro = docNro
                    FEW.cbteDesde = cbteDesde
                    FEW.cbteHasta = cbteHasta
                    FEW.cbteFecha = cbteFecha
                    FEW.importeTotal = importeTotal
                    FEW.importeTotConc = importeTotConc
                    FEW.importeNeto = importeNeto
                    FEW.importeOpEx = importeOpEx
                    FEW.importeIVA = importeIVA
                    FEW.importeTributos = importeTributos
                    FEW.fechaServDesde = fechaServDesde
                    FEW.fechaServHasta = fechaServHasta
                    FEW.fechaVtoPago = fechaVtoPago
                    FEW.monedaId = monedaId
                    FEW.monedaCotiz = monedaCotiz
                    FEW.Ivas = Ivas
                    FEW.Tributos = Tributos
                    FEW.CbteAsoc = MiCteAsoc
                    FEW.Otros = MisOpcionales
                    ' The object returned by SolicitarCAE replaces caResponse, so its codes and
                    ' messages come from that call alone.
                    caResponse = FEW.SolicitarCAE(MiTicketAccesoLocal.Sign, MiTicketAccesoLocal.Token, cuit)
                ElseIf UltimoCbteAutorizado >= cbteDesde Then
                    Dim retGet As Wsfev1.FECompConsultaResponse
                    ' CInt throws OverflowException when cbteDesde is beyond the Integer range.
                    retGet = FEW.FECAEAConsultar(MiTicketAccesoLocal.Sign, MiTicketAccesoLocal.Token, cuit, CInt(cbteDesde), ptoVta, cbteTipo)
                    caResponse.CAE = retGet.ResultGet.CodAutorizacion
                    caResponse.fechaVtoCAE = retGet.ResultGet.FchVto
                    If Not caResponse.CAE Is Nothing Then
                        ' Dates arrive as YYYYMMDD and are reordered with Right, Mid and Left into
                        ' DD/MM/YYYY. Numbers are zero-padded, so PtoVta 3 and CbteDesde 42 print
                        ' as 0003-00000042.
                        Dim msg As String = "Fecha: " & Microsoft.VisualBasic.Right(retGet.ResultGet.CbteFch, 2) & "/" & Mid(retGet.ResultGet.CbteFch, 5, 2) & "/" & Microsoft.VisualBasic.Left(retGet.ResultGet.CbteFch, 4) & vbCrLf & _
                        "Tº comprobante: " & Format(retGet.ResultGet.CbteTipo, "000") & vbCrLf & _
                        "Nº comprobante: " & Format(retGet.ResultGet.PtoVta, "0000") & "-" & Format(retGet.ResultGet.CbteDesde, "00000000") & vbCrLf & _
                        "Tº documento: " & retGet.ResultGet.DocTipo & vbCrLf & _
                        "Nº documento: " & retGet.ResultGet.DocNro & vbCrLf & _
                        "Imp. neto: " & Format(retGet.ResultGet.ImpNeto, "F2") & vbCrLf & _
                        "Imp. IVA: " & Format(retGet.ResultGet.ImpIVA, "F2")
                        ' Iva and Tributos may be Nothing, so their counts are appended only when
                        ' present.
                        If Not IsNothing(retGet.ResultGet.Iva) Then msg = msg & " (" & retGet.ResultGet.Iva.Length & " alicuota/s)"
                        msg = msg & vbCrLf & _
                        "Imp. exento: " & Format(retGet.ResultGet.ImpOpEx, "F2") & vbCrLf & _
                        "Imp. no gravado: " & Format(retGet.ResultGet.ImpTotConc, "F2") & vbCrLf & _
                        "Imp. tributos: " & Format(retGet.ResultGet.ImpTrib, "F2")
                        If Not IsNothing(retGet.ResultGet.Tributos) Then msg = msg & " (" & retGet.ResultGet.Tributos.Length & " tributo/s)"
                        msg = msg & vbCrLf & _
                        "Imp. Total: " & Format(retGet.ResultGet.ImpTotal, "F2") & vbCrLf & _
                        "Moneda: " & retGet.ResultGet.MonId & vbCrLf & _
                        "T.C.: " & Format(retGet.ResultGet.MonCotiz, "F4") & vbCrLf & _
                        "CAE: " & retGet.ResultGet.CodAutorizacion & vbCrLf & _
                        "Vto. CAE: " & Microsoft.VisualBasic.Right(retGet.ResultGet.FchVto, 2) & "/" & Mid(retGet.ResultGet.FchVto, 5, 2) & "/" & Microsoft.VisualBasic.Left(retGet.ResultGet.FchVto, 4)
                        ' Only the first associated voucher, index 0, is listed, even when more
                        ' are returned.
                        If Not IsNothing(retGet.ResultGet.CbtesAsoc) Then msg = msg & vbCrLf & "Comprobante asociado:" & vbCrLf & _
                        "  - Fecha: " & Microsoft.VisualBasic.Right(retGet.ResultGet.CbtesAsoc(0).CbteFch, 2) & "/" & Mid(retGet.ResultGet.CbtesAsoc(0).CbteFch, 5, 2) & "/" & Microsoft.VisualBasic.Left(retGet.ResultGet.CbtesAsoc(0).CbteFch, 4) & vbCrLf & _
                        "  - Tº: " & Format(retGet.ResultGet.CbtesAsoc(0).Tipo, "000") & vbCrLf & _
                        "  - Nº: " & Format(retGet.ResultGet.CbtesAsoc(0).PtoVta, "0000") & "-" & Format(retGet.ResultGet.CbtesAsoc(0).Nro, "00000000")
                        ' The mode is read from the last entry, so a single entry does not fail.
                        ' Only the last two characters of the CBU are shown.
                        If Not IsNothing(retGet.ResultGet.Opcionales) Then msg = msg & vbCrLf & "Datos opcionales:" & vbCrLf & _
                        "  - CBU: " & Microsoft.VisualBasic.Right(retGet.ResultGet.Opcionales(0).Valor, 2) & vbCrLf & _
                        "  - Modo: " & IIf(retGet.ResultGet.Opcionales.Last().Valor = "SCA", "Sistema de circulación abierta", IIf(retGet.ResultGet.Opcionales.Last().Valor = "ADC", "Agente de depósito colectivo", "-"))
                        ' The full summary goes to logsGetCAE and is also returned, so the caller
                        ' gets code 100 with the CAE and its expiry already filled.
                        Persistencia.EscribirLog("Autorizado previamente", msg) 'Grabamos el error
                        ' SetMessage replaces codes and msgs with one entry each but keeps the CAE
                        ' and fechaVtoCAE set just above.
                        caResponse.SetMessage(100, "Autorizado previamente." & vbCrLf & vbCrLf & msg)
                    Else
                        ' The lookup found no CAE for that number, so code 101 reports both
                        ' numbers and CAE stays Nothing.
                        caResponse.SetMessage(101, "Último autorizado=" & UltimoCbteAutorizado.ToString & ", solicitado=" & cbteDesde.ToString)
                    End If
                ElseIf UltimoCbteAutorizado = -1 Then
                    ' Because this test follows the two above, -1 reaches it only when cbteDesde
                    ' is above 0; with cbteDesde 0, -1 equals cbteDesde - 1 and the CAE is
                    ' requested. It shares code 102 with a number gap, so only the message tells
                    ' the two apart.
                    Persistencia.EscribirLog("Error al Invocar el Wsfexv1.FECompUltimoAutorizado", "Solicitado=" & cbteDesde.ToString) 'Grabamos el error
                    caResponse.SetMessage(102, "El servidor de AFIP no está disponible en este momento. Pruebe nuevamente luego.")
                Else
                    ' The remaining case is a gap, for example last 40 and cbteDesde 42. Nothing
                    ' is sent to the service, and code 102 reports both numbers.
                    Persistencia.EscribirLog("Error en Nº de Comprobante", "Último autorizado=" & UltimoCbteAutorizado.ToString & ", solicitado=" & cbteDesde.ToString) 'Grabamos el error
                    caResponse.SetMessage(102, "Último autorizado=" & UltimoCbteAutorizado.ToString & ", solicitado=" & cbteDesde.ToString)
                End If
            Else
                Persistencia.EscribirLog("Error en Servidor AFIP", "NO DISPONIBLE") 'Grabamos el error
                ' Code 103 is set when the server check fails, before any ticket is loaded.
                caResponse.SetMessage(103, "El servidor de AFIP no está disponible en este momento")
            End If
            Finally : Threading.SynchronizationContext.SetSynchronizationContext(Contexto) : End Try
            Return caResponse
        End Function


        ''' <summary>
        ''' Este método del Servicio sirve para solicitar el CAE previamente obteniendo el TICKET DE ACCESO
        ''' Si hay un error, probablemente hay que avanzar con el acreditamiento
        ''' </summary>
        ''' <returns>Retorna la estructura del CAE y tiene un código que informa sobre el éxito o no del proceso</returns>
        Public Function ObtenerCAEEx(ByVal rutaCertificado As String, ByVal rutaClavePrivada As String, _
                                     ByVal cuit As Long, ByVal ptoVta As Integer, ByVal cbteTipo As Integer, _
                                     ByVal cbteDesde As Long, ByVal cbteFecha As String, ByVal importeTotal As Double, _
                                     ByVal MiId As Long, ByVal MiCliente As String, ByVal MiDomicilio As String, ByVal MiTipoExpo As String, ByVal MiIdiomaExpo As String, ByVal MiDisponeDespacho As String, ByVal MiPaísDestino As String, ByVal MiCUITDestino As String, ByVal MiItemEx As Wsfexv1.Item(), ByVal MiPermisosEx As Wsfexv1.Permiso(), ByVal MiIncoterms As String, ByVal fechaVtoPago As String, ByVal monedaId As String, ByVal monedaCotiz As Double, ByVal MiRutaDB As String, ByVal MiCteAsoc As Wsfexv1.Cmp_asoc()) As SolicitarCAEExpResponse
            ' Same setup as ObtenerCAE, with wsfex as the service name and the export client doing
            ' the calls.
            RutaBD = MiRutaDB & "\DBAfipWS.mdb"
            Dim MiServicioConsultadoWeb As String = "wsfex"
            Dim UltimoCbteAutorizado As Integer
            Dim caResponse As New SolicitarCAEExpResponse
            Dim FEWExportacion As New FacturaElectronicaExpo
            'Foro: Facturas electrónicas - Errores de envío al webservice
            'Viernes, Julio 16, 2021 12:58
            ' Under Mono the service client may finish a call through the caller's synchronization context: on the UI thread, blocked in the call, it hangs.
            Dim Contexto As Threading.SynchronizationContext = Threading.SynchronizationContext.Current : Threading.SynchronizationContext.SetSynchronizationContext(Nothing)
            Try
            Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12
            If FEWExportacion.ServerAFIPDisponible Then
                Dim MiTicketAccesoLocal As New TicketAcceso
                MiTicketAccesoLocal.ObtenerTicketLocal(MiServicioConsultadoWeb)
                If MiTicketAccesoLocal.Expirado Then MiTicketAccesoLocal.ObtenerTicketAcceso(MiServicioConsultadoWeb, rutaCertificado, rutaClavePrivada)
                ' The same sequence test as the domestic method follows, this time on the export
                ' last-number query.
                UltimoCbteAutorizado = FEWExportacion.UltimoCbteExpoAutorizado(MiTicketAccesoLocal.Sign, MiTicketAccesoLocal.Token, cuit, ptoVta, cbteTipo)
                ' SolicitarCAEExpo receives only sign, token and cuit, so every invoice, client,
                ' item and permit value must be set on FEWExportacion before it is called.
                If UltimoCbteAutorizado = cbteDesde - 1 Then
                    FEWExportacion.ptoVta = ptoVta
                    FEWExportacion.cbteTipo = cbteTipo
                    FEWExportacion.cbteDesde = cbteDesde
                    FEWExportacion.cbteFecha = cbteFecha
                    FEWExportacion.importeTotal = importeTotal
                    FEWExportacion.fechaVtoPago = fechaVtoPago
                    FEWExportacion.monedaId = monedaId
                    FEWExportacion.monedaCotiz = monedaCotiz
                    FEWExportacion.CbteAsoc = MiCteAsoc

                    FEWExportacion.MiCliente = MiCliente
                    FEWExportacion.Id = MiId
                    FEWExportacion.MiDomicilio = MiDomicilio
                    FEWExportacion.MiTipoExpo = MiTipoExpo
                    FEWExportacion.MiIdiomaExpo = MiIdiomaExpo
                    FEWExportacion.MiDisponeDespacho = MiDisponeDespacho
                    FEWExportacion.MiPaísDestino = MiPaísDestino
                    FEWExportacion.MiCUITDestino = MiCUITDestino
                    FEWExportacion.MiItemEx = MiItemEx
                    FEWExportacion.MiPermisosEx = MiPermisosEx
                    FEWExportacion.MiIncoTerms = MiIncoterms

                    caResponse = FEWExportacion.SolicitarCAEExpo(MiTicketAccesoLocal.Sign, MiTicketAccesoLocal.Token, cuit)
                ElseIf UltimoCbteAutorizado >= cbteDesde Then
                    Dim retGet As Wsfexv1.FEXGetCMPResponse
                    retGet = FEWExportacion.FECAEExpAConsultar(MiTicketAccesoLocal.Sign, MiTicketAccesoLocal.Token, cuit, CInt(cbteDesde), ptoVta, cbteTipo)
                    ' Export results carry the CAE in Cae and its expiry in Fch_venc_Cae.
                    caResponse.CAE = retGet.FEXResultGet.Cae
                    caResponse.fechaVtoCAE = retGet.FEXResultGet.Fch_venc_Cae
                    If Not caResponse.CAE Is Nothing Then
                        ' The summary adds Id, client, address and destination to the domestic
                        ' fields and uses the same YYYYMMDD to DD/MM/YYYY and zero-padding rules.
                        Dim msg As String = "Id: " & retGet.FEXResultGet.Id & vbCrLf & _
                        "Fecha: " & Microsoft.VisualBasic.Right(retGet.FEXResultGet.Fecha_cbte, 2) & "/" & Mid(retGet.FEXResultGet.Fecha_cbte, 5, 2) & "/" & Microsoft.VisualBasic.Left(retGet.FEXResultGet.Fecha_cbte, 4) & vbCrLf & _
                        "Tº comprobante: " & Format(retGet.FEXResultGet.Cbte_tipo, "000") & vbCrLf & _
                        "Nº comprobante: " & Format(retGet.FEXResultGet.Punto_vta, "0000") & "-" & Format(retGet.FEXResultGet.Cbte_nro, "00000000") & vbCrLf
                        msg = msg & "Cliente: " & retGet.FEXResultGet.Cliente & vbCrLf & _
                        "Domicilio: " & retGet.FEXResultGet.Domicilio_cliente & vbCrLf & _
                        "Destino: " & retGet.FEXResultGet.Dst_cmp & " (" & retGet.FEXResultGet.Cuit_pais_cliente & ")" & vbCrLf & _
                        "Tipo exportación: " & retGet.FEXResultGet.Tipo_expo & vbCrLf & _
                        "Idioma: " & retGet.FEXResultGet.Idioma_cbte & vbCrLf & _
                        "Imp. Total: " & Format(retGet.FEXResultGet.Imp_total, "F2") & vbCrLf & _
                           "Moneda: " & retGet.FEXResultGet.Moneda_Id & vbCrLf & _
                        "T.C.: " & Format(retGet.FEXResultGet.Moneda_ctz, "F4") & vbCrLf & _
                        "CAE: " & retGet.FEXResultGet.Cae & vbCrLf & _
                        "Vto. CAE: " & Microsoft.VisualBasic.Right(retGet.FEXResultGet.Fch_venc_Cae, 2) & "/" & Mid(retGet.FEXResultGet.Fch_venc_Cae, 5, 2) & "/" & Microsoft.VisualBasic.Left(retGet.FEXResultGet.Fch_venc_Cae, 4)
                        ' Incoterms and permits are shown only when Tipo_expo is "1", and each
                        ' permit prints its Id_permiso and Dst_merc.
                        If retGet.FEXResultGet.Tipo_expo = "1" Then
                            msg = msg & vbCrLf & "Incoterms: " & retGet.FEXResultGet.Incoterms
                            If Not IsNothing(retGet.FEXResultGet.Permisos) Then
                                msg = msg & vbCrLf & "Permisos: "
                                For z As Integer = 0 To retGet.FEXResultGet.Permisos.Count - 1
                                    msg = msg & vbCrLf & "  - " & retGet.FEXResultGet.Permisos(z).Id_permiso & " " & retGet.FEXResultGet.Permisos(z).Dst_merc
                                Next
                            End If
                        End If
                        ' Only the first associated voucher, index 0, is shown.
                        If Not IsNothing(retGet.FEXResultGet.Cmps_asoc) Then msg = msg & vbCrLf & "Comprobante asociado:" & vbCrLf & _
                          "  - Tº: " & Format(retGet.FEXResultGet.Cmps_asoc(0).Cbte_tipo, "000") & vbCrLf & _
                        "  - Nº: " & Format(retGet.FEXResultGet.Cmps_asoc(0).Cbte_punto_vta, "0000") & "-" & Format(retGet.FEXResultGet.Cmps_asoc(0).Cbte_nro, "00000000")
                        msg = msg & vbCrLf & "Items: "
                        ' Each item prints as quantity, unit, description and item total,
                        ' separated by spaces.
                        For z As Integer = 0 To retGet.FEXResultGet.Items.Count - 1
                            msg = msg & vbCrLf & "  - " & retGet.FEXResultGet.Items(z).Pro_qty & " " & retGet.FEXResultGet.Items(z).Pro_umed & " " & retGet.FEXResultGet.Items(z).Pro_ds & " " & retGet.FEXResultGet.Items(z).Pro_total_item
                        Next
                        Persistencia.EscribirLog("Autorizado previamente", msg) 'Grabamos el error
                        ' The export response has a single msgs string and a single integer codes.
                        ' These paths set only msgs, so codes stays 0 and the outcome shows only
                        ' in the text.
                        caResponse.msgs = "Autorizado previamente." & vbCrLf & vbCrLf & msg
                    Else
                        caResponse.msgs = "Último autorizado=" & UltimoCbteAutorizado.ToString & ", solicitado=" & cbteDesde.ToString
                    End If
                ElseIf UltimoCbteAutorizado = -1 Then
                    ' Same -1 handling and branch order as the domestic method, but the outcome is
                    ' given as text only.
                    Persistencia.EscribirLog("Error al Invocar el Wsfexv1.FECompUltimoAutorizado", "Solicitado=" & cbteDesde.ToString) 'Grabamos el error
                    caResponse.msgs = "El servidor de AFIP no está disponible en este momento. Pruebe nuevamente luego."
                Else
                    Persistencia.EscribirLog("Error en Nº de Comprobante", "Último autorizado=" & UltimoCbteAutorizado.ToString & ", solicitado=" & cbteDesde.ToString) 'Grabamos el error
                    caResponse.msgs = "Último autorizado=" & UltimoCbteAutorizado.ToString & ", solicitado=" & cbteDesde.ToString
                End If
            Else
                Persistencia.EscribirLog("Error en Servidor AFIP", "NO DISPONIBLE") 'Grabamos el error
                ' With the server unreachable, only msgs is set, and CAE and fechaVtoCAE stay
                ' Nothing.
                caResponse.msgs = "El servidor de AFIP no está disponible en este momento"
            End If
            Finally : Threading.SynchronizationContext.SetSynchronizationContext(Contexto) : End Try
            Return caResponse
        End Function

    End Class
End Namespace
