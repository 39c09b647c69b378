Namespace AFIPWSClient
    ''' <summary>
    ''' One export voucher for the export invoice service (WSFEXv1): Servicio fills the fields, then
    ''' asks for the last authorised number, the CAE or a stored voucher.
    ''' </summary>
    Friend Class FacturaElectronicaExpo

        ''' <summary>
        ''' Only cbteDesde is used as the voucher number, since the export request carries a single
        ''' Cbte_nro and no range. Id is sent as the request Id.
        ''' </summary>
        Public ptoVta, cbteTipo As Integer
        Public cbteDesde, Id As Long
        Public importeTotal, monedaCotiz As Double
        Public cbteFecha, fechaVtoPago, monedaId As String
        ''' <summary>
        ''' MiTipoExpo, MiPaísDestino, MiCUITDestino and MiIdiomaExpo pass through Val. Val reads
        ''' leading digits, skips spaces and stops at the first other character, so "20a" gives 20
        ''' and "2 03" gives 203. The other Mi fields go out as strings unchanged.
        ''' </summary>
        Public MiCliente, MiDomicilio, MiTipoExpo, MiIdiomaExpo, MiDisponeDespacho, MiPaísDestino, MiCUITDestino, MiIncoTerms As String
        Public CbteAsoc As Wsfexv1.Cmp_asoc()
        Public MiItemEx As Wsfexv1.Item()
        Public MiPermisosEx As Wsfexv1.Permiso()

        ''' <summary>
        ''' Used by FEXAuthorize and FEXGetCMP. FEXGetLast_CMP does not use it and places Sign,
        ''' Token and Cuit directly in its own request object.
        ''' </summary>
        Private Shared Function Autorizacion(ByVal sign As String, ByVal token As String, ByVal cuit As Long) As Wsfexv1.ClsFEXAuthRequest
            Return New Wsfexv1.ClsFEXAuthRequest With {.Sign = sign, .Token = token, .Cuit = cuit}
        End Function

        ''' <summary>
        ''' Same three-way "OK" test, against FEXDummy; any exception yields False.
        ''' </summary>
        Public ReadOnly Property ServerAFIPDisponible As Boolean
            Get
                Try
                    Dim r As Wsfexv1.DummyResponse = Util.Llamar(New Wsfexv1.ServiceSoapClient(), Function(c) c.FEXDummy())
                    Return r.AppServer = "OK" And r.DbServer = "OK" And r.AuthServer = "OK"
                Catch ex As Exception
                    Persistencia.EscribirLog("Error al Invocar el Wsfexv1.FEXDummy", ex.Message)
                    Return False
                End Try
            End Get
        End Property

        ''' <summary>
        ''' Returns -1 when the query fails or the service answers with an error.
        ''' </summary>
        Public Function UltimoCbteExpoAutorizado(ByVal sign As String, ByVal token As String, ByVal cuit As Long, ByVal ptoVta As Integer, ByVal cbteTipo As Integer) As Integer
            Try
                Dim r As Wsfexv1.FEXResponseLast_CMP = Util.Llamar(New Wsfexv1.ServiceSoapClient(), Function(c) c.FEXGetLast_CMP(New Wsfexv1.ClsFEX_LastCMP With {.Sign = sign, .Token = token, .Cuit = cuit, .Pto_venta = ptoVta, .Cbte_Tipo = cbteTipo}))
                ' Unlike the domestic service, an error object may arrive with ErrCode 0, which is
                ' not treated as failure. Only a non-zero code is logged and returns -1.
                If Not r.FEXErr Is Nothing AndAlso r.FEXErr.ErrCode <> 0 Then
                    Persistencia.EscribirLog("Error en Wsfexv1.FEXGetLast_CMP", r.FEXErr.ErrCode & " - " & r.FEXErr.ErrMsg)
                    Return -1
                End If
                ' If FEXResult_LastCMP is Nothing, reading Cbte_nro throws, and the Catch below
                ' turns that into -1 as well.
                Return r.FEXResult_LastCMP.Cbte_nro
            Catch ex As Exception
                Persistencia.EscribirLog("Error al Invocar el Wsfexv1.FEXGetLast_CMP", ex.Message)
                Return -1
            End Try
        End Function

        Public Function SolicitarCAEExpo(ByVal sign As String, ByVal token As String, ByVal cuit As Long) As SolicitarCAEExpResponse
            Dim comprobante As New Wsfexv1.ClsFEXRequest With {.Id = Id, .Fecha_cbte = cbteFecha, .Cbte_Tipo = cbteTipo, .Punto_vta = ptoVta, .Cbte_nro = cbteDesde,
                .Tipo_expo = Val(MiTipoExpo), .Permiso_existente = MiDisponeDespacho, .Permisos = MiPermisosEx, .Dst_cmp = Val(MiPaísDestino), .Cliente = MiCliente,
                .Cuit_pais_cliente = Val(MiCUITDestino), .Domicilio_cliente = MiDomicilio, .Moneda_Id = monedaId, .Moneda_ctz = monedaCotiz, .Imp_total = importeTotal,
                .Cmps_asoc = CbteAsoc, .Incoterms = MiIncoTerms, .Idioma_cbte = Val(MiIdiomaExpo), .Items = MiItemEx, .Fecha_pago = fechaVtoPago}
            Dim caResponse As New SolicitarCAEExpResponse
            ' cbteDesde is passed as both range bounds, since an export request authorises one
            ' voucher.
            Persistencia.RegistrarValoresSolicitudCAE(sign, token, cuit.ToString, ptoVta, cbteTipo, cbteDesde, cbteDesde, cbteFecha)
            Try
                ' Exceptions are logged and rethrown, skipping both response registrations. Errors
                ' go to RegistrarValoresRespuestaCAEExError, the export counterpart of the
                ' domestic call.
                caResponse.SetSolicitarCAEResponse(Util.Llamar(New Wsfexv1.ServiceSoapClient(), Function(c) c.FEXAuthorize(Autorizacion(sign, token, cuit), comprobante)))
            Catch ex As Exception
                Persistencia.EscribirLog("Error al Invocar el Wsfexv1.FEXAuthorize", ex.Message)
                Throw
            End Try
            Persistencia.RegistrarValoresRespuestaCAE(caResponse.CAE, caResponse.fechaVtoCAE)
            Persistencia.RegistrarValoresRespuestaCAEExError(caResponse.codes, caResponse.msgs)
            Return caResponse
        End Function

        ''' <summary>
        ''' Looks up an authorised export voucher (operation FEXGetCMP).
        ''' </summary>
        Public Function FECAEExpAConsultar(ByVal sign As String, ByVal token As String, ByVal cuit As Long, ByVal cbteNro As Integer, ByVal ptoVta As Integer, ByVal cbteTipo As Integer) As Wsfexv1.FEXGetCMPResponse
            Try
                Dim r As Wsfexv1.FEXGetCMPResponse = Util.Llamar(New Wsfexv1.ServiceSoapClient(), Function(c) c.FEXGetCMP(Autorizacion(sign, token, cuit), New Wsfexv1.ClsFEXGetCMP With {.Cbte_tipo = cbteTipo, .Punto_vta = ptoVta, .Cbte_nro = cbteNro}))
                ' A non-zero error code is only logged; the response is still returned to the
                ' caller.
                If Not r.FEXErr Is Nothing AndAlso r.FEXErr.ErrCode <> 0 Then Persistencia.EscribirLog("Error en Wsfexv1.FEXGetCMP", r.FEXErr.ErrCode & " - " & r.FEXErr.ErrMsg)
                ' Supplies an empty ClsFEXGetCMPR when none came back, so callers can read its
                ' members without testing for Nothing.
                If r.FEXResultGet Is Nothing Then r.FEXResultGet = New Wsfexv1.ClsFEXGetCMPR
                Return r
            Catch ex As Exception
                Persistencia.EscribirLog("Error al Invocar el Wsfexv1.FEXGetCMP", ex.Message)
                Throw
            End Try
        End Function

    End Class
End Namespace
