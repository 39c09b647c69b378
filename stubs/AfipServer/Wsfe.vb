' Stand-in for the tax office's electronic invoice services: WSFEv1 (FEDummy,
' FECompUltimoAutorizado, FECAESolicitar, FECompConsultar) and WSFEXv1 (FEXDummy, FEXGetLast_CMP,
' FEXAuthorize, FEXGetCMP). Each authorised voucher gets the next number of its CUIT, point of sale
' and type, a CAE and its due date, and is kept (in memory) for the lookups.
Imports System.Xml

Module Wsfe

    Private Const FEV1 As String = "http://ar.gov.afip.dif.FEV1/"
    Private Const FEXV1 As String = "http://ar.gov.afip.dif.fexv1/"

    Private Class Comprobante
        Public Detalle As XmlElement
        Public CAE, Vence, Proceso As String
    End Class

    ''' <summary>
    ''' Authorised vouchers by "service|cuit|point of sale|type", in number order.
    ''' </summary>
    Private ReadOnly Autorizados As New Dictionary(Of String, SortedList(Of Long, Comprobante))
    Private ReadOnly Almacen As New XmlDocument
    Private UltimoCAE As Long = 0

    Private Function Serie(ByVal clave As String) As SortedList(Of Long, Comprobante)
        If Not Autorizados.ContainsKey(clave) Then Autorizados(clave) = New SortedList(Of Long, Comprobante)
        Return Autorizados(clave)
    End Function

    ''' <summary>
    ''' Since the series live only in this process, a restart makes Ultimo give 0 for every key, so
    ''' the next number accepted is 1 again, unlike the real service, which keeps the vouchers it
    ''' has authorised.
    ''' </summary>
    Private Function Ultimo(ByVal clave As String) As Long
        Dim s As SortedList(Of Long, Comprobante) = Serie(clave)
        Return If(s.Count = 0, 0, s.Keys(s.Count - 1))
    End Function

    Private Function Autorizar(ByVal clave As String, ByVal numero As Long, ByVal detalle As XmlElement, ByVal fecha As String) As Comprobante
        UltimoCAE = Math.Max(UltimoCAE + 1, 70000000000000 + CLng(Ahora().ToString("yyMMddHHmmss")))
        Dim f As DateTime
        If Not DateTime.TryParseExact(fecha, "yyyyMMdd", Nothing, Globalization.DateTimeStyles.None, f) Then f = Ahora().Date
        Dim c As New Comprobante With {.Detalle = CType(Almacen.ImportNode(detalle, True), XmlElement), .CAE = UltimoCAE.ToString(), .Vence = f.AddDays(10).ToString("yyyyMMdd"), .Proceso = Ahora().ToString("yyyyMMddHHmmss")}
        Serie(clave).Add(numero, c)
        Return c
    End Function

    Private Function Faltantes(ByVal padre As XmlElement, ByVal campos As String) As String
        Dim faltan As String() = campos.Split(","c).Where(Function(c) Hijo(padre, c) Is Nothing).ToArray()
        Return If(faltan.Length = 0, Nothing, "Campo(s) obligatorio(s) sin informar: " & String.Join(", ", faltan))
    End Function

    Private Function ErroresFEv1(ByVal codigo As Integer, ByVal mensaje As String) As String
        Return "<Errors><Err>" & Elemento("Code", codigo) & Elemento("Msg", mensaje) & "</Err></Errors>"
    End Function

    Function AtenderFEv1(ByVal op As XmlElement) As String
        Dim auth As XmlElement = Nodo(op, "Auth")
        Dim cuit As String = Hijo(auth, "Cuit")
        Dim resultado As String = ""
        Dim errAuth As String = If(op.LocalName = "FEDummy", Nothing, Wsaa.Validar(Hijo(auth, "Token"), Hijo(auth, "Sign"), cuit, "wsfe"))
        Select Case op.LocalName
            Case "FEDummy"
                ' The three statuses are fixed at OK here, while the real FEDummy reports the
                ' actual state of its servers.
                resultado = Elemento("AppServer", "OK") & Elemento("DbServer", "OK") & Elemento("AuthServer", "OK")
            Case "FECompUltimoAutorizado"
                Dim pto As String = Hijo(op, "PtoVta"), tipo As String = Hijo(op, "CbteTipo")
                resultado = Elemento("PtoVta", Val(pto)) & Elemento("CbteTipo", Val(tipo))
                If errAuth IsNot Nothing Then
                    resultado &= Elemento("CbteNro", 0) & ErroresFEv1(600, "ValidacionDeToken: " & errAuth)
                Else
                    resultado &= Elemento("CbteNro", Ultimo("fe|" & cuit & "|" & Val(pto) & "|" & Val(tipo)))
                End If
            Case "FECAESolicitar"
                Dim cab As XmlElement = Nodo(Nodo(op, "FeCAEReq"), "FeCabReq")
                ' Only the first FECAEDetRequest is read and authorised, and CbteHasta must equal
                ' CbteDesde, whereas the real FECAESolicitar can authorise several detail entries,
                ' up to CantReg, in one call.
                Dim det As XmlElement = Nodo(Nodo(Nodo(op, "FeCAEReq"), "FeDetReq"), "FECAEDetRequest")
                Dim clave As String = "fe|" & cuit & "|" & Val(Hijo(cab, "PtoVta")) & "|" & Val(Hijo(cab, "CbteTipo"))
                Dim codigo As Integer = 0, mensaje As String = errAuth
                Dim fecha As DateTime, dias As Integer = If(Val(Hijo(det, "Concepto")) = 1, 5, 10)
                If mensaje IsNot Nothing Then
                    codigo = 600 : mensaje = "ValidacionDeToken: " & mensaje
                Else
                    mensaje = If(Faltantes(cab, "CantReg,PtoVta,CbteTipo"), Faltantes(det, "Concepto,DocTipo,DocNro,CbteDesde,CbteHasta,CbteFch,ImpTotal,ImpTotConc,ImpNeto,ImpOpEx,ImpTrib,ImpIVA,MonId,MonCotiz"))
                    If mensaje IsNot Nothing Then
                        codigo = 10000
                    ElseIf Val(Hijo(det, "CbteDesde")) <> Ultimo(clave) + 1 OrElse Val(Hijo(det, "CbteHasta")) <> Val(Hijo(det, "CbteDesde")) Then
                        codigo = 10016 : mensaje = "El numero o fecha del comprobante no se corresponde con el proximo a autorizar. Consultar metodo FECompUltimoAutorizado."
                    ElseIf Not DateTime.TryParseExact(Hijo(det, "CbteFch"), "yyyyMMdd", Nothing, Globalization.DateTimeStyles.None, fecha) OrElse Math.Abs((fecha - Ahora().Date).TotalDays) > dias Then
                        ' Goods (concepto 1) may be dated up to 5 days around the day of sending, services up to 10.
                        codigo = 10016 : mensaje = "La fecha del comprobante (CbteFch) no puede diferir en mas de " & dias & " dias de la fecha de envio."
                    End If
                End If
                Dim aprobado As Comprobante = If(codigo = 0, Autorizar(clave, CLng(Val(Hijo(det, "CbteDesde"))), det, Hijo(det, "CbteFch")), Nothing)
                Dim r As String = If(codigo = 0, "A", "R")
                resultado = "<FeCabResp>" & Elemento("Cuit", Val(cuit)) & Elemento("PtoVta", Val(Hijo(cab, "PtoVta"))) & Elemento("CbteTipo", Val(Hijo(cab, "CbteTipo"))) &
                    Elemento("FchProceso", Ahora().ToString("yyyyMMddHHmmss")) & Elemento("CantReg", Val(Hijo(cab, "CantReg"))) & Elemento("Resultado", r) & Elemento("Reproceso", "N") & "</FeCabResp>"
                If det IsNot Nothing Then
                    resultado &= "<FeDetResp><FECAEDetResponse>" & Elemento("Concepto", Val(Hijo(det, "Concepto"))) & Elemento("DocTipo", Val(Hijo(det, "DocTipo"))) &
                        Elemento("DocNro", Val(Hijo(det, "DocNro"))) & Elemento("CbteDesde", Val(Hijo(det, "CbteDesde"))) & Elemento("CbteHasta", Val(Hijo(det, "CbteHasta"))) &
                        Elemento("CbteFch", Hijo(det, "CbteFch")) & Elemento("Resultado", r)
                    If aprobado IsNot Nothing Then resultado &= Elemento("CAE", aprobado.CAE) & Elemento("CAEFchVto", aprobado.Vence)
                    resultado &= "</FECAEDetResponse></FeDetResp>"
                End If
                If codigo <> 0 Then resultado &= ErroresFEv1(codigo, mensaje)
            Case "FECompConsultar"
                Dim req As XmlElement = Nodo(op, "FeCompConsReq")
                Dim c As Comprobante = Nothing
                If errAuth IsNot Nothing Then
                    resultado = ErroresFEv1(600, "ValidacionDeToken: " & errAuth)
                ElseIf Not Serie("fe|" & cuit & "|" & Val(Hijo(req, "PtoVta")) & "|" & Val(Hijo(req, "CbteTipo"))).TryGetValue(CLng(Val(Hijo(req, "CbteNro"))), c) Then
                    resultado = ErroresFEv1(602, "No existen datos en nuestros registros para los parametros ingresados.")
                Else
                    resultado = "<ResultGet>" & c.Detalle.InnerXml & Elemento("Resultado", "A") & Elemento("CodAutorizacion", c.CAE) & Elemento("EmisionTipo", "CAE") &
                        Elemento("FchVto", c.Vence) & Elemento("FchProceso", c.Proceso) & Elemento("PtoVta", Val(Hijo(req, "PtoVta"))) & Elemento("CbteTipo", Val(Hijo(req, "CbteTipo"))) & "</ResultGet>"
                End If
            ' Any other operation, including the FEParamGet queries that the real WSFEv1 offers
            ' for its reference tables, gets a SOAP client fault here instead of an answer.
            Case Else
                Throw New FallaSoap("soap:Client", "Operación no disponible en el servicio de prueba: " & op.LocalName)
        End Select
        Return "<" & op.LocalName & "Response xmlns=""" & FEV1 & """><" & op.LocalName & "Result>" & resultado & "</" & op.LocalName & "Result></" & op.LocalName & "Response>"
    End Function

    Private Function ErrFEX(ByVal codigo As Integer, ByVal mensaje As String) As String
        Return "<FEXErr>" & Elemento("ErrCode", codigo) & Elemento("ErrMsg", mensaje) & "</FEXErr>"
    End Function

    Function AtenderFEXv1(ByVal op As XmlElement) As String
        Dim auth As XmlElement = Nodo(op, "Auth")
        Dim cuit As String = Hijo(auth, "Cuit")
        Dim resultado As String
        Dim errAuth As String = If(op.LocalName = "FEXDummy", Nothing, Wsaa.Validar(Hijo(auth, "Token"), Hijo(auth, "Sign"), cuit, "wsfex"))
        Dim cmp As XmlElement = Nodo(op, "Cmp")
        Select Case op.LocalName
            Case "FEXDummy"
                resultado = Elemento("AppServer", "OK") & Elemento("DbServer", "OK") & Elemento("AuthServer", "OK")
            Case "FEXGetLast_CMP"
                If errAuth IsNot Nothing Then
                    resultado = ErrFEX(1000, errAuth)
                Else
                    Dim clave As String = "fex|" & cuit & "|" & Val(Hijo(auth, "Pto_venta")) & "|" & Val(Hijo(auth, "Cbte_Tipo"))
                    Dim n As Long = Ultimo(clave)
                    resultado = "<FEXResult_LastCMP>" & Elemento("Cbte_nro", n) & Elemento("Cbte_fecha", If(n = 0, "", Hijo(Serie(clave)(n).Detalle, "Fecha_cbte"))) & "</FEXResult_LastCMP>" & ErrFEX(0, "OK")
                End If
            Case "FEXAuthorize"
                Dim clave As String = "fex|" & cuit & "|" & Val(Hijo(cmp, "Punto_vta")) & "|" & Val(Hijo(cmp, "Cbte_Tipo"))
                Dim codigo As Integer = 0, mensaje As String = errAuth
                If mensaje IsNot Nothing Then
                    codigo = 1000
                Else
                    mensaje = Faltantes(cmp, "Id,Fecha_cbte,Cbte_Tipo,Punto_vta,Cbte_nro,Tipo_expo,Dst_cmp,Cliente,Moneda_Id,Moneda_ctz,Imp_total,Idioma_cbte")
                    If mensaje IsNot Nothing Then
                        codigo = 1016
                    ElseIf Nodo(Nodo(cmp, "Items"), "Item") Is Nothing Then
                        codigo = 1016 : mensaje = "Debe informar al menos un item"
                    ElseIf Val(Hijo(cmp, "Cbte_nro")) <> Ultimo(clave) + 1 Then
                        codigo = 1017 : mensaje = "El numero de comprobante informado debe ser el siguiente al ultimo autorizado (" & Ultimo(clave) + 1 & ")"
                    End If
                End If
                Dim c As Comprobante = If(codigo = 0, Autorizar(clave, CLng(Val(Hijo(cmp, "Cbte_nro"))), cmp, Hijo(cmp, "Fecha_cbte")), Nothing)
                resultado = "<FEXResultAuth>" & Elemento("Id", Val(Hijo(cmp, "Id"))) & Elemento("Cuit", Val(cuit)) & Elemento("Cbte_tipo", Val(Hijo(cmp, "Cbte_Tipo"))) &
                    Elemento("Punto_vta", Val(Hijo(cmp, "Punto_vta"))) & Elemento("Cbte_nro", Val(Hijo(cmp, "Cbte_nro")))
                If c IsNot Nothing Then resultado &= Elemento("Cae", c.CAE) & Elemento("Fch_venc_Cae", c.Vence)
                resultado &= Elemento("Fch_cbte", Hijo(cmp, "Fecha_cbte")) & Elemento("Resultado", If(c Is Nothing, "R", "A")) & Elemento("Reproceso", "N") & "</FEXResultAuth>" &
                    If(codigo = 0, ErrFEX(0, "OK"), ErrFEX(codigo, mensaje))
            Case "FEXGetCMP"
                Dim c As Comprobante = Nothing
                If errAuth IsNot Nothing Then
                    resultado = ErrFEX(1000, errAuth)
                ElseIf Not Serie("fex|" & cuit & "|" & Val(Hijo(cmp, "Punto_vta")) & "|" & Val(Hijo(cmp, "Cbte_tipo"))).TryGetValue(CLng(Val(Hijo(cmp, "Cbte_nro"))), c) Then
                    resultado = ErrFEX(1020, "No existe el comprobante solicitado")
                Else
                    ' The stored request is returned in the order of the answer: its fields up to Items, the CAE
                    ' fields, then its remaining ones.
                    Dim cola As String() = {"Opcionales", "Fecha_pago", "Actividades"}
                    Dim campos As List(Of XmlElement) = c.Detalle.ChildNodes.OfType(Of XmlElement)().ToList()
                    resultado = "<FEXResultGet>" & String.Concat(campos.Where(Function(e) Not cola.Contains(e.LocalName)).Select(Function(e) If(e.LocalName = "Cbte_Tipo", Elemento("Cbte_tipo", e.InnerText), e.OuterXml))) &
                        Elemento("Fecha_cbte_cae", c.Proceso.Substring(0, 8)) & Elemento("Fch_venc_Cae", c.Vence) & Elemento("Cae", c.CAE) & Elemento("Resultado", "A") &
                        String.Concat(campos.Where(Function(e) cola.Contains(e.LocalName)).Select(Function(e) e.OuterXml)) & "</FEXResultGet>" & ErrFEX(0, "OK")
                End If
            ' Likewise any other WSFEXv1 operation, such as its FEXGetPARAM queries, gets a client
            ' fault here instead of an answer.
            Case Else
                Throw New FallaSoap("soap:Client", "Operación no disponible en el servicio de prueba: " & op.LocalName)
        End Select
        Return "<" & op.LocalName & "Response xmlns=""" & FEXV1 & """><" & op.LocalName & "Result>" & resultado & "</" & op.LocalName & "Result></" & op.LocalName & "Response>"
    End Function

End Module
