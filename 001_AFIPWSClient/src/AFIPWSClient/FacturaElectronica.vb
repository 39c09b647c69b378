Namespace AFIPWSClient
    ''' <summary>
    ''' One domestic voucher for the electronic invoice service (WSFEv1): Servicio fills the fields,
    ''' then asks for the last authorised number, the CAE or a stored voucher.
    ''' </summary>
    Friend Class FacturaElectronica

        ''' <summary>
        ''' Voucher state that SolicitarCAE copies into the request, so it must be filled before
        ''' that call. Unset numbers go out as 0, and unset strings and arrays as Nothing. cantReg,
        ''' ptoVta and cbteTipo feed the request header, and the rest feed the single detail entry.
        ''' </summary>
        Public cantReg, ptoVta, cbteTipo, concepto, docTipo As Integer
        Public docNro, cbteDesde, cbteHasta As Long
        Public cbteFecha, fechaServDesde, fechaServHasta, fechaVtoPago, monedaId As String
        Public importeTotal, importeTotConc, importeNeto, importeOpEx, importeIVA, importeTributos, monedaCotiz As Double
        Public Ivas As Wsfev1.AlicIva()
        Public Tributos As Wsfev1.Tributo()
        Public CbteAsoc As Wsfev1.CbteAsoc()
        Public Otros As Wsfev1.Opcional()

        ''' <summary>
        ''' Each operation gets a fresh credential object built from the caller's sign, token and
        ''' CUIT; nothing is cached between calls.
        ''' </summary>
        Private Shared Function Autorizacion(ByVal sign As String, ByVal token As String, ByVal cuit As Long) As Wsfev1.FEAuthRequest
            Return New Wsfev1.FEAuthRequest With {.Sign = sign, .Token = token, .Cuit = cuit}
        End Function

        ''' <summary>
        ''' Writes one log entry per error, as "code - message" under the given title. A Nothing
        ''' array writes nothing.
        ''' </summary>
        Private Shared Sub EscribirErrores(ByVal titulo As String, ByVal errores As Wsfev1.Err())
            If Not errores Is Nothing Then
                For Each e As Wsfev1.Err In errores
                    Persistencia.EscribirLog(titulo, e.Code & " - " & e.Msg)
                Next
            End If
        End Sub

        ''' <summary>
        ''' Same three-way "OK" test as the registration service probe, against FEDummy; any
        ''' exception yields False.
        ''' </summary>
        Public ReadOnly Property ServerAFIPDisponible As Boolean
            Get
                Try
                    Dim r As Wsfev1.DummyResponse = Util.Llamar(New Wsfev1.ServiceSoapClient(), Function(c) c.FEDummy())
                    Return r.AppServer = "OK" And r.DbServer = "OK" And r.AuthServer = "OK"
                Catch ex As Exception
                    Persistencia.EscribirLog("Error al Invocar el Wsfev1.FEDummy", ex.Message)
                    Return False
                End Try
            End Get
        End Property

        ''' <summary>
        ''' Returns -1 when the query fails or the service answers with errors.
        ''' </summary>
        Public Function UltimoCbteAutorizado(ByVal sign As String, ByVal token As String, ByVal cuit As Long, ByVal ptoVta As Integer, ByVal cbteTipo As Integer) As Integer
            ' Two failure paths both give -1: an Errors array in the answer, with each entry
            ' logged, or an exception. A caller cannot tell them apart from the result.
            Try
                Dim r As Wsfev1.FERecuperaLastCbteResponse = Util.Llamar(New Wsfev1.ServiceSoapClient(), Function(c) c.FECompUltimoAutorizado(Autorizacion(sign, token, cuit), ptoVta, cbteTipo))
                If Not r.Errors Is Nothing Then
                    EscribirErrores("Error en Wsfev1.FECompUltimoAutorizado", r.Errors)
                    Return -1
                End If
                ' Reached only when Errors is Nothing. Then the service's last authorised number
                ' for this point of sale and voucher type is returned as sent, for example 25.
                Return r.CbteNro
            Catch ex As Exception
                Persistencia.EscribirLog("Error al Invocar el Wsfev1.FECompUltimoAutorizado", ex.Message)
                Return -1
            End Try
        End Function

        Public Function SolicitarCAE(ByVal sign As String, ByVal token As String, ByVal cuit As Long) As SolicitarCAEResponse
            ' Request values come straight from the public fields. Currency, dates and amounts are
            ' passed through unchecked, and the Ivas, Tributos, CbteAsoc and Otros arrays go by
            ' reference.
            Dim detalle As New Wsfev1.FECAEDetRequest With {.Concepto = concepto, .DocTipo = docTipo, .DocNro = docNro, .CbteDesde = cbteDesde, .CbteHasta = cbteHasta,
                .CbteFch = cbteFecha, .ImpTotal = importeTotal, .ImpTotConc = importeTotConc, .ImpNeto = importeNeto, .ImpOpEx = importeOpEx, .ImpTrib = importeTributos,
                .ImpIVA = importeIVA, .FchServDesde = fechaServDesde, .FchServHasta = fechaServHasta, .FchVtoPago = fechaVtoPago, .MonId = monedaId, .MonCotiz = monedaCotiz,
                .CbtesAsoc = CbteAsoc, .Tributos = Tributos, .Iva = Ivas, .Opcionales = Otros}
            ' The header count is taken from cantReg as set, independent of the detail array,
            ' which always holds exactly one entry here.
            Dim solicitud As New Wsfev1.FECAERequest With {.FeCabReq = New Wsfev1.FECAECabRequest With {.CantReg = cantReg, .PtoVta = ptoVta, .CbteTipo = cbteTipo}, .FeDetReq = {detalle}}
            Dim caResponse As New SolicitarCAEResponse
            ' Request values are recorded before the call, so they are stored even when the call
            ' throws. The response values below are recorded only after a successful call.
            Persistencia.RegistrarValoresSolicitudCAE(sign, token, cuit.ToString, ptoVta, cbteTipo, cbteDesde, cbteHasta, cbteFecha)
            Try
                caResponse.SetSolicitarCAEResponse(Util.Llamar(New Wsfev1.ServiceSoapClient(), Function(c) c.FECAESolicitar(Autorizacion(sign, token, cuit), solicitud)))
            Catch ex As Exception
                Persistencia.EscribirLog("Error al Invocar el Wsfev1.FECAESolicitar", ex.Message)
                ' The exception is rethrown after logging, so neither response registration that
                ' follows runs.
                Throw
            End Try
            Persistencia.RegistrarValoresRespuestaCAE(caResponse.CAE, caResponse.fechaVtoCAE)
            Persistencia.RegistrarValoresRespuestaCAEError(caResponse.codes, caResponse.msgs)
            Return caResponse
        End Function

        ''' <summary>
        ''' Looks up an authorised voucher (operation FECompConsultar).
        ''' </summary>
        Public Function FECAEAConsultar(ByVal sign As String, ByVal token As String, ByVal cuit As Long, ByVal cbteNro As Integer, ByVal ptoVta As Integer, ByVal cbteTipo As Integer) As Wsfev1.FECompConsultaResponse
            Try
                Dim r As Wsfev1.FECompConsultaResponse = Util.Llamar(New Wsfev1.ServiceSoapClient(), Function(c) c.FECompConsultar(Autorizacion(sign, token, cuit), New Wsfev1.FECompConsultaReq With {.CbteTipo = cbteTipo, .CbteNro = cbteNro, .PtoVta = ptoVta}))
                ' Errors are only logged, not turned into an exception; the response is returned
                ' either way.
                EscribirErrores("Error en Wsfev1.FECompConsultar", r.Errors)
                ' A missing ResultGet is replaced with an empty FECompConsResponse, so callers can
                ' read its members without testing for Nothing.
                If r.ResultGet Is Nothing Then r.ResultGet = New Wsfev1.FECompConsResponse
                Return r
            Catch ex As Exception
                Persistencia.EscribirLog("Error al Invocar el Wsfev1.FECompConsultar", ex.Message)
                Throw
            End Try
        End Function

    End Class
End Namespace
