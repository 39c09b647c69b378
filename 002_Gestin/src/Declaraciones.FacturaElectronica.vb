' Requests a CAE from the electronic invoicing web service for one sales voucher and stores the
' returned CAE and its expiry date in the voucher's row. ProcesarCAE first checks its
' prerequisites and the point of sale. It then reads the voucher header and detail rows through
' DAO to work out the currency, the exchange rate, the untaxed, zero-rate and taxed net totals,
' one entry per VAT rate, and the perception tributes. When YaTieneCae is empty it may open
' ZDatosAdicionalesFE, which hands back associated-voucher, transfer-mode and export data through
' shared FE* variables that are reset first. Types in TCE go to ObtenerCAEEx and all others go to
' ObtenerCAE, and the reply's messages are appended to the returned text.
Partial Module Declaraciones
    ''' <summary>
    ''' The result always begins with "TipoComp NroComp" and collects every message after that. An
    ''' empty result means the additional-data dialog was closed without entering data. A non-empty
    ''' YaTieneCae skips the dialog, so no associated voucher or optional data is sent. NroComp
    ''' carries the point of sale in its first four characters and the voucher number in its last
    ''' eight.
    ''' </summary>
    Public Function ProcesarCAE(ByVal NroComp As String, ByVal TipoComp As String, Optional ByVal YaTieneCae As String = "") As String
        Dim M As AFIPWSClient.AFIPWSClient.SolicitarCAEResponse
        Dim MEx As AFIPWSClient.AFIPWSClient.SolicitarCAEExpResponse
        Dim Paso As Integer
        Dim Situación As Double
        Dim TasaIva0 As Double
        Dim TotalNeto As Double
        Dim TCambio As Double
        Dim Moneda As String
        Dim AFIPWS As New AFIPWSClient.AFIPWSClient.Servicio
        Dim B As Integer
        Dim Valor As Integer
        ' Paso is the stored "FE-Servicios" setting plus one, so the default of 1 gives 2. It is
        ' passed to ObtenerCAE, it picks the default export type index as Paso - 1, and when it
        ' equals 1 (a stored 0) the service dates and due date are cleared. Example: a stored 1
        ' gives Paso 2 and export type index 1.
        Paso = CShort(GetSetting("EC Gestión" & NroEmpresa, "Settings", "FE-Servicios", 1)) + 1
        Cursor.Current = Cursors.WaitCursor
        ProcesarCAE = TipoComp & " " & NroComp
        ' Each check returns early with a message before any database connection is opened, so
        ' these branches have nothing to close.
        If Factura = 0 Then
            ProcesarCAE = ProcesarCAE & " No está habilitada la impresión de facturas en el menú 'Datos del Cliente'."
            Exit Function
        ElseIf Dir(MiRutaS & "\ECPrivada.key") = "" Then
            ProcesarCAE = ProcesarCAE & " Falta el archivo 'ECPrivada.key' en " & MiRutaS & "."
            Exit Function
        ElseIf Dir(MiRutaS & "\ECProducción.crt") = "" Then
            ProcesarCAE = ProcesarCAE & " Falta el archivo 'ECProducción.crt' en " & MiRutaS & "."
            Exit Function
        ElseIf Dir(MiRutaS & "\DBAfipWS.mdb") = "" Then
            ProcesarCAE = ProcesarCAE & " Falta el archivo 'DBAfipWS.mdb' en " & MiRutaS & "."
            Exit Function
        ElseIf Dir(AppDomain.CurrentDomain.BaseDirectory & "Gestión.exe.config") = "" Then
            ProcesarCAE = ProcesarCAE & " Falta el archivo 'Gestión.exe.config' en " & AppDomain.CurrentDomain.BaseDirectory & "."
            Exit Function
        ElseIf InStr(TCFCF, TipoComp) > 0 And CBU = "" Then
            ProcesarCAE = ProcesarCAE & " Debe registrar un CBU en los 'Datos de la empresa' para poder autorizar Facturas de Crédito MiPyme."
            Exit Function
        End If
        ' Single quotes are doubled so these values can sit inside the SQL string literals built
        ' below.
        Dim SqlTipo As String = Replace(TipoComp, "'", "''")
        Dim SqlNro As String = Replace(NroComp, "'", "''")
        Dim Cn As DAO.Database = ConectarBD(MiRuta)
        ' Only the first four characters of NroComp are matched against VPVtas. The point of sale
        ' is accepted only if its detalle contains "RECE".
        Dim R As DAO.Recordset = Cn.OpenRecordset("Select * from VPVtas where codigo='" & Replace(Left(NroComp, 4), "'", "''") & "' and instr(detalle,'RECE')>0", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        If R.EOF Then
            R.Close()
            Cn.Close()
            ProcesarCAE = ProcesarCAE & " El punto de venta no está habilitado para factura electrónica RECE-Web Services. Ingrese 'RECE' en las observaciones del punto de venta que se encuentre habilitado como tal."
            Exit Function
        End If
        R.Close()
        ' R stays open as a dynaset until the end because the CAE is written back through R.Edit
        ' and R.Update. Every exit from here on closes R and Cn.
        R = Cn.OpenRecordset("Select * from " & MNube & "VVentas where tipo_compr='" & SqlTipo & "' and numero='" & SqlNro & "'", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
        ' TC is the header neto, plus iva_ri when condicion is not 1, divided by the sum of the
        ' detail amounts. Example: neto 1000, iva_ri 210, condicion 2 and a detail sum of 12.1
        ' give TC 100.
        Dim RR As DAO.Recordset = Cn.OpenRecordset("Select condicion, iif(condicion=1,neto,neto+iva_ri)/sum(importe) as TC, " & MNube & "VVentas.tipo_compr, " & MNube & "VVentas.numero, VMonedas.nombre as MiMoneda from " & MNube & "VVentas, " & MNube & "VDetall, VTipoco, VMonedas where " & MNube & "VVentas.numero=" & MNube & "VDetall.numero and " & MNube & "VVentas.tipo_compr=" & MNube & "VDetall.tipo_compr and " & MNube & "VVentas.tipo_compr=VTipoco.codigo and " & MNube & "VVentas.moneda=VMonedas.codigo and " & MNube & "VVentas.tipo_compr='" & SqlTipo & "' and " & MNube & "VVentas.numero='" & SqlNro & "' group by condicion, neto, iva_ri, " & MNube & "VVentas.tipo_compr, " & MNube & "VVentas.numero, VMonedas.nombre", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        ' The currency is chosen by substrings of its name: the dollar variants give "DOL", the
        ' euro variants give "060", and anything else gives "PES" with TCambio 1. Header amounts
        ' are later divided by TCambio to express them in the voucher's currency.
        If InStr(RR.Fields("Mimoneda").Value, "U$S") > 0 Or InStr(RR.Fields("Mimoneda").Value, "Dolar") > 0 Or InStr(RR.Fields("Mimoneda").Value, "Dólar") > 0 Or InStr(RR.Fields("Mimoneda").Value, "DOL") > 0 Then
            Moneda = "DOL"
            TCambio = RR.Fields("tc").Value.ToString
        ElseIf InStr(RR.Fields("Mimoneda").Value, "€") > 0 Or InStr(RR.Fields("Mimoneda").Value, "Euro") > 0 Or InStr(RR.Fields("Mimoneda").Value, "060") > 0 Then
            Moneda = "060"
            TCambio = RR.Fields("tc").Value.ToString
        Else
            Moneda = "PES"
            TCambio = 1
        End If
        RR.Close()
        ' Situación is the absolute sum of detail lines whose iva is null.
        RR = Cn.OpenRecordset("Select sum(" & MNube & "VDetall.importe) as importe from " & MNube & "VDetall where tipo_compr='" & SqlTipo & "' and numero='" & SqlNro & "' and isnull(iva)", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        Situación = Math.Abs(CDbl(Nulo(RR.Fields(0).Value, 0)))
        RR.Close()
        ' TasaIva0 is the absolute sum of detail lines whose iva is exactly 0.
        RR = Cn.OpenRecordset("Select sum(" & MNube & "VDetall.importe) as importe from " & MNube & "VDetall where tipo_compr='" & SqlTipo & "' and numero='" & SqlNro & "' and iva=0", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        TasaIva0 = Math.Abs(CDbl(Nulo(RR.Fields(0).Value, 0)))
        RR.Close()
        ' TotalNeto is the net of the taxed lines. When condicion is 1 the amount is already net;
        ' otherwise it is divided by (1+iva/100), so 121 at 21% gives 100.
        RR = Cn.OpenRecordset("Select sum(iif(condicion=1," & MNube & "VDetall.importe," & MNube & "VDetall.importe/(1+iva/100))) as importe from " & MNube & "VDetall, VTipoco where tipo_compr=vtipoco.codigo and tipo_compr='" & SqlTipo & "' and numero='" & SqlNro & "' and iva<>0 and not isnull(iva)", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        TotalNeto = Math.Abs(CDbl(Nulo(RR.Fields(0).Value, 0)))
        RR.Close()
        ' For types in TCC the zero-rate amount is folded into TotalNeto and TasaIva0 is cleared,
        ' so the same amount is not reported in two totals.
        If InStr(TCC, TipoComp) > 0 Then
            TotalNeto = TotalNeto + TasaIva0
            TasaIva0 = 0
        End If
        ' OP is a sign factor: -1 for the listed type codes and 1 for all others. It is multiplied
        ' into each per-rate sum in the next query.
        Dim OP As String = "iif(" & MNube & "VDetall.tipo_compr IN ('003','008','013','021','053','077','095','110','112','113','114','119','197','203','208'),-1,1)"
        ' This returns one row per rounded rate. MIIVA is gross minus net and NETO is net. Lines
        ' with a null or zero rate, and zero amounts, are excluded. A line is counted only if its
        ' rate matches a vtasiva tasa, with null on both sides treated as -1.
        RR = Cn.OpenRecordset("Select round(iva,1) as TASA, sum(iif(condicion=1," & MNube & "VDetall.importe*(1+iva/100)," & MNube & "VDetall.importe)*" & OP & ")-sum(iif(condicion=1," & MNube & "VDetall.importe," & MNube & "VDetall.importe/(1+iva/100))*" & OP & ") as MIIVA, sum(iif(condicion=1,importe,importe/(1+iva/100))*" & OP & ") as NETO from " & MNube & "VDetall, vtipoco, vtasiva where tipo_compr=vtipoco.codigo and tipo_compr='" & SqlTipo & "' and numero='" & SqlNro & "' and iif(isnull(tasa),-1,tasa)=iif(isnull(iva),-1,iva) and not isnull(iva) and iva<>0 and importe<>0 group by vtasiva.nombre, round(iva,1)", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        ' Moving to the last row and back is needed because the DAO RecordCount only reflects the
        ' rows visited so far.
        If Not RR.EOF Then RR.MoveLast() : RR.MoveFirst()
        ' The array always has at least one slot and is replaced by Nothing when the query
        ' returned no rows.
        Dim tIVA(IIf(RR.RecordCount = 0, 0, RR.RecordCount - 1)) As AFIPWSClient.Wsfev1.AlicIva
        If RR.RecordCount > 0 Then
            For B = 0 To RR.RecordCount - 1
                tIVA(B) = New AFIPWSClient.Wsfev1.AlicIva
                ' Only these six rounded rates are given an Id.
                Select Case RR.Fields(0).Value
                    Case 27 : tIVA(B).Id = 6
                    Case 5 : tIVA(B).Id = 8
                    Case 2.5 : tIVA(B).Id = 9
                    Case 21 : tIVA(B).Id = 5
                    Case 10.5 : tIVA(B).Id = 4
                    Case 0 : tIVA(B).Id = 3
                End Select
                ' Field 2 is NETO and field 1 is MIIVA. Both are made positive and rounded to two
                ' decimals.
                tIVA(B).BaseImp = Math.Round(Math.Abs(RR.Fields(2).Value), 2)
                tIVA(B).Importe = Math.Round(Math.Abs(RR.Fields(1).Value), 2)
                RR.MoveNext()
            Next
        Else
            ' With no taxed rows, Nothing is sent instead of an empty rate entry.
            tIVA = Nothing
        End If
        RR.Close()
        If Not tIVA Is Nothing Then
            ' IIVA adds up the per-rate VAT. Valor starts at 0 and ends on the index of the
            ' largest entry, which absorbs any rounding difference.
            Dim IIVA As Double = 0
            For B = 0 To tIVA.Length - 1
                IIVA = IIVA + tIVA(B).Importe
                If tIVA(B).Importe > tIVA(Valor).Importe Then Valor = B
            Next
            ' The header iva_ri, converted to the voucher currency, is compared with the per-rate
            ' total after both are rounded to two decimals.
            If Math.Round(Math.Abs(R.Fields("iva_ri").Value / TCambio), 2) <> Math.Round(IIVA, 2) Then
                ' The tolerance is 0.035% of TotalNeto. Example: TotalNeto 10000 allows 3.5, so a
                ' header VAT of 2100.02 against a total of 2100.00 passes.
                If Math.Abs(Math.Round(Math.Abs(R.Fields("iva_ri").Value / TCambio), 2) - Math.Round(IIVA, 2)) < (TotalNeto * 0.00035) Then
                    ' The largest entry becomes its own amount plus the header VAT minus IIVA. In
                    ' the example above it gains 0.02, so the per-rate total then matches the
                    ' header exactly.
                    tIVA(Valor).Importe = Math.Round((tIVA(Valor).Importe + Math.Abs(R.Fields("iva_ri").Value / TCambio)) - IIVA, 2)
                Else
                    ' A difference over the tolerance aborts the request and closes R and Cn.
                    ProcesarCAE = ProcesarCAE & " Error en cálculo de IVA. Verifique el cálculo del IVA en cada línea del comprobante."
                    R.Close()
                    Cn.Close()
                    Exit Function
                End If
            End If
        End If
        ' B counts the non-zero perceptions, from 0 to 4, only to size the tributes array.
        B = IIf(R.Fields("iva_perc").Value <> 0, 1, 0) + IIf(R.Fields("ib_perc").Value <> 0, 1, 0) + IIf(R.Fields("gcia_perc").Value <> 0, 1, 0) + IIf(R.Fields("otros_perc").Value <> 0, 1, 0)
        Dim tTributos((IIf(B = 0, 0, B - 1))) As AFIPWSClient.Wsfev1.Tributo
        If B > 0 Then
            ' B is reused as the fill index. The order is iva, ib, gcia, then otros, and each
            ' filled branch advances B, so the entries stay packed with no gaps.
            B = 0
            If R.Fields("iva_perc").Value <> 0 Then
                tTributos(B) = New AFIPWSClient.Wsfev1.Tributo
                tTributos(B).Id = 1
                tTributos(B).Desc = "Impuesto nacional"
                ' This tribute uses only TotalNeto as its base, while the other three use
                ' TotalNeto + Situación + TasaIva0. Alic is the amount divided by the base times
                ' 100, so 30 on a base of 1000 gives 3.
                tTributos(B).BaseImp = TotalNeto
                tTributos(B).Alic = Math.Round(Math.Abs(R.Fields("iva_perc").Value / TCambio) / TotalNeto * 100, 2)
                tTributos(B).Importe = Math.Round(Math.Abs(R.Fields("iva_perc").Value / TCambio), 2)
                B = B + 1
            End If
            If R.Fields("ib_perc").Value <> 0 Then
                tTributos(B) = New AFIPWSClient.Wsfev1.Tributo
                tTributos(B).Id = 2
                tTributos(B).Desc = "Impuesto provincial"
                tTributos(B).BaseImp = TotalNeto + Situación + TasaIva0
                tTributos(B).Alic = Math.Round(Math.Abs(R.Fields("ib_perc").Value / TCambio) / (TotalNeto + Situación + TasaIva0) * 100, 2)
                tTributos(B).Importe = Math.Round(Math.Abs(R.Fields("ib_perc").Value / TCambio), 2)
                B = B + 1
            End If
            If R.Fields("gcia_perc").Value <> 0 Then
                tTributos(B) = New AFIPWSClient.Wsfev1.Tributo
                tTributos(B).Id = 1
                tTributos(B).Desc = "Impuesto nacional"
                tTributos(B).BaseImp = TotalNeto + Situación + TasaIva0
                tTributos(B).Alic = Math.Round(Math.Abs(R.Fields("gcia_perc").Value / TCambio) / (TotalNeto + Situación + TasaIva0) * 100, 2)
                tTributos(B).Importe = Math.Round(Math.Abs(R.Fields("gcia_perc").Value / TCambio), 2)
                B = B + 1
            End If
            If R.Fields("otros_perc").Value <> 0 Then
                tTributos(B) = New AFIPWSClient.Wsfev1.Tributo
                tTributos(B).Id = 1
                tTributos(B).Desc = "Impuesto nacional"
                tTributos(B).BaseImp = TotalNeto + Situación + TasaIva0
                tTributos(B).Alic = Math.Round(Math.Abs(R.Fields("otros_perc").Value / TCambio) / (TotalNeto + Situación + TasaIva0) * 100, 2)
                tTributos(B).Importe = Math.Round(Math.Abs(R.Fields("otros_perc").Value / TCambio), 2)
                B = B + 1
            End If
        Else
            tTributos = Nothing
        End If
        ' These arrays are built with one or two empty slots and are set to Nothing whenever they
        ' have nothing to send.
        Dim tCompAsc(0) As AFIPWSClient.Wsfev1.CbteAsoc
        Dim tOpcionales(1) As AFIPWSClient.Wsfev1.Opcional
        Dim tCompAsocEx(0) As AFIPWSClient.Wsfexv1.Cmp_asoc
        Dim tAdicionalesEx As AFIPWSClient.Wsfexv1.Permiso()
        ' The shared FE* values are cleared so that data from an earlier voucher's dialog does not
        ' carry over. The dialog sets them again.
        If YaTieneCae = "" Then 'only the first time
            FECCbteAsocFecha = Nothing
            FECCbteAsocTipo = Nothing
            FECCbteAsocPtoVta = Nothing
            FECCbteAsocNro = Nothing
            FEModoTransf = Nothing
            FETipoExpo = Nothing
            FEIncoterms = Nothing
            FEAnulaFCE = Nothing
            ' This is a substring membership test on a concatenated list of codes. Only these
            ' types open the dialog; all others send no associated or optional data.
            If InStr("'002','007','012','020','052','076','115','116','117','120','196','202','207''003','008','013','021','053','077','095','110','112','113','114','119','197','203','208''201','206','211''019','020','021'", TipoComp) > 0 Then
                ' For these codes the associated-voucher frame is enabled. Its combo is filled
                ' with the same customer's vouchers from the last three years, excluding the
                ' current type.
                If InStr("'002','007','012','020','052','076','115','116','117','120','196','202','207''003','008','013','021','053','077','095','110','112','113','114','119','197','203','208'", TipoComp) > 0 Then
                    ' The cancellation checkbox is enabled only for types in TCFCNC.
                    If InStr(TCFCNC, TipoComp) > 0 Then ZDatosAdicionalesFE.ChAnulado.Enabled = True
                    ZDatosAdicionalesFE.FrameNDNC.Enabled = True
                    ZDatosAdicionalesFE.CbCompAsoc.BackColor = Color.LightCoral
                    LlenaCombo(StrConexion, "Select cstr(dia)+' - '+" & MNube & "vventas.tipo_compr+' '+" & MNube & "vventas.numero+' - '+detalle from " & MNube & "VVentas LEFT JOIN " & MNube & "VDetall ON " & MNube & "VVentas.tipo_compr=" & MNube & "VDetall.tipo_compr and " & MNube & "VVentas.numero=" & MNube & "VDetall.numero where cuit='" & R.Fields("cuit").Value & "' and dia>#" & AFechaServer(DateAdd(DateInterval.Year, -3, Today)) & "# and detalle<>'' and " & MNube & "vventas.tipo_compr<>'" & SqlTipo & "' order by dia desc, " & MNube & "vventas.tipo_compr, " & MNube & "vventas.numero desc, " & MNube & "vdetall.id", ZDatosAdicionalesFE.CbCompAsoc, 2, False)
                End If
                ' The FramePyme frame and its transfer-mode default are set up only for types in
                ' TCFCF.
                If InStr(TCFCF, TipoComp) > 0 Then
                    ZDatosAdicionalesFE.FramePyme.Enabled = True
                    ZDatosAdicionalesFE.CbModoTransf.SelectedIndex = 0
                End If
                ' For export types the default export type index comes from Paso - 1.
                If InStr(TCE, TipoComp) > 0 Then
                    ZDatosAdicionalesFE.FrameExpo.Enabled = True
                    ZDatosAdicionalesFE.CbTipoExpo.SelectedIndex = Paso - 1
                    ZDatosAdicionalesFE.CbIdiomaExpo.SelectedIndex = 0
                    ' For these codes the item grid, the incoterms control and the unit-of-measure
                    ' control are disabled.
                    If InStr("'002','007','012','020','052','076','115','116','117','120','196','202','207''003','008','013','021','053','077','095','110','112','113','114','119','197','203','208'", TipoComp) > 0 Then
                        ZDatosAdicionalesFE.DGV.Enabled = False
                        ZDatosAdicionalesFE.Label10.Enabled = False
                        ZDatosAdicionalesFE.CbIncoterms.Enabled = False
                        ZDatosAdicionalesFE.Label6.Enabled = False
                        ZDatosAdicionalesFE.CbMedida.Enabled = False
                        ZDatosAdicionalesFE.Label9.Enabled = False
                    End If
                    ZDatosAdicionalesFE.CbPaísDestino.BackColor = Color.LightCoral
                    ZDatosAdicionalesFE.CbCUITDestino.BackColor = Color.LightCoral
                End If
                ZDatosAdicionalesFE.LbTipoCompr.Text = TipoComp
                ZDatosAdicionalesFE.LbNumero.Text = NroComp
                ' The dialog is modal, and its results come back only through the shared FE*
                ' variables.
                ZDatosAdicionalesFE.ShowDialog()
                ' If none of the three main values was set, this counts as a cancel: the function
                ' returns an empty string.
                If IsNothing(FECCbteAsocFecha) And IsNothing(FEModoTransf) And IsNothing(FETipoExpo) Then
                    ProcesarCAE = ""
                    R.Close()
                    Cn.Close()
                    Exit Function
                ElseIf Not IsNothing(FECCbteAsocFecha) Then
                    ' The associated voucher carries the issuing company's Cuit with its dashes
                    ' removed, not the customer's.
                    tCompAsc(0) = New AFIPWSClient.Wsfev1.CbteAsoc
                    tCompAsc(0).CbteFch = FECCbteAsocFecha
                    tCompAsc(0).Tipo = FECCbteAsocTipo
                    tCompAsc(0).PtoVta = FECCbteAsocPtoVta
                    tCompAsc(0).Nro = FECCbteAsocNro
                    tCompAsc(0).Cuit = Replace(Cuit, "-", "")
                Else
                    tCompAsc = Nothing
                End If
                ' A transfer mode produces two entries: 2101 carrying the CBU and 27 carrying
                ' "ADC" or "SCA". Failing that, a set FEAnulaFCE shrinks the array to a single
                ' entry 22.
                If Not IsNothing(FEModoTransf) Then
                    tOpcionales(0) = New AFIPWSClient.Wsfev1.Opcional
                    tOpcionales(0).Id = 2101
                    tOpcionales(0).Valor = CBU
                    tOpcionales(1) = New AFIPWSClient.Wsfev1.Opcional
                    tOpcionales(1).Id = 27
                    tOpcionales(1).Valor = IIf(FEModoTransf = "Agente de depósito colectivo", "ADC", "SCA")
                ElseIf Not IsNothing(FEAnulaFCE) Then
                    ReDim Preserve tOpcionales(0)
                    tOpcionales(0) = New AFIPWSClient.Wsfev1.Opcional
                    tOpcionales(0).Id = 22
                    tOpcionales(0).Valor = FEAnulaFCE
                Else
                    tOpcionales = Nothing
                End If
                If Not IsNothing(FECCbteAsocFecha) Then
                    tCompAsocEx(0) = New AFIPWSClient.Wsfexv1.Cmp_asoc
                    tCompAsocEx(0).Cbte_tipo = FECCbteAsocTipo
                    tCompAsocEx(0).Cbte_punto_vta = FECCbteAsocPtoVta
                    tCompAsocEx(0).Cbte_nro = FECCbteAsocNro
                Else
                    tCompAsocEx = Nothing
                End If
                ' FEPermisos from the dialog is passed through unchanged.
                If Not IsNothing(FEPermisos) Then
                    tAdicionalesEx = FEPermisos
                Else
                    tAdicionalesEx = Nothing
                End If
            Else
                ' Types outside the list send no associated voucher, optional entries or permits.
                tCompAsc = Nothing
                tOpcionales = Nothing
                tCompAsocEx = Nothing
                tAdicionalesEx = Nothing
            End If
        Else
            'second time (with CAE and incomplete Act. and Serv. dates)
            tCompAsc = Nothing
            tOpcionales = Nothing
            tCompAsocEx = Nothing
            tAdicionalesEx = Nothing
        End If
        Dim RutaCert As String = MiRutaS & "\ECProducción.crt"
        Dim RutaKey As String = MiRutaS & "\ECPrivada.key"
        ' The issuer CUIT loses its dashes and is converted implicitly to Long.
        Dim tCuit As Long = Replace(Cuit, "-", "")
        Dim FPuntoVta As Integer = Left(NroComp, 4)
        ' The receiver document type is "099" for the all-zero cuit when bruto is below TopeCF. It
        ' is "096" when the cuit starts with two spaces or "00", and "080" otherwise. The string
        ' is converted implicitly, so "099" becomes 99.
        Dim FCbteTipo As Integer = IIf((R.Fields("cuit").Value = "00-00000000-0") And (R.Fields("bruto").Value < TopeCF), "099", IIf(Left(R.Fields("cuit").Value, 2) = "  " Or Left(R.Fields("cuit").Value, 2) = "00", "096", "080"))
        ' A cuit starting with two spaces yields characters 4 to 11 as the document number; any
        ' other cuit just loses its dashes.
        Dim FCuit As Long = IIf(Left(R.Fields("cuit").Value, 2) = "  ", Mid(R.Fields("cuit").Value, 4, 8), Replace(R.Fields("CUIT").Value, "-", ""))
        ' The "from" and "to" numbers are both the last eight characters of NroComp, so the
        ' request covers exactly one voucher.
        Dim FCompDeNro As Long = Right(NroComp, 8)
        Dim FCompHastaNro As Long = Right(NroComp, 8)
        ' The day field is rearranged from dd/mm/yyyy order into yyyymmdd. The service dates
        ' default to this same value.
        Dim FFecha As String = Right(R.Fields("dia").Value, 4) & Mid(R.Fields("dia").Value, 4, 2) & Left(R.Fields("dia").Value, 2)
        Dim FSerDesde As String
        Dim FSerHasta As String
        Dim FVto As String
        FSerDesde = FFecha
        FSerHasta = FFecha
        ' The due date is dia plus gracia days, added through OLE Automation date arithmetic. It
        ' is then rearranged the same way as FFecha.
        FVto = DateTime.FromOADate(CDate(R.Fields("dia").Value).ToOADate() + R.Fields("gracia").Value)
        FVto = Right(FVto, 4) & Mid(FVto, 4, 2) & Left(FVto, 2)
        ' The header amounts are converted to the voucher currency by dividing by TCambio, then
        ' made positive and rounded to two decimals. FAcumtrib adds up the four perceptions the
        ' same way.
        Dim FImpNeto As Double = Math.Round(Math.Abs(R.Fields("bruto").Value / TCambio), 2)
        Dim FImpIva As Double = Math.Round(Math.Abs(R.Fields("iva_ri").Value / TCambio), 2)
        Dim FAcumtrib As Double = Math.Round(Math.Abs((R.Fields("iva_perc").Value + R.Fields("ib_perc").Value + R.Fields("gcia_perc").Value + R.Fields("otros_perc").Value) / TCambio), 2)

        If InStr(TCE, TipoComp) > 0 Then
            'this is the export among all the function
            Dim N As Long = R.Fields("Id").Value
            Dim P As String = Left(R.Fields("Proveedor").Value, 200)
            ' Detail lines with a null importe are skipped, and the rest keep their orden
            ' sequence.
            RR = Cn.OpenRecordset("Select * from " & MNube & "VDetall where tipo_compr='" & R.Fields("tipo_compr").Value & "' and numero='" & R.Fields("numero").Value & "' and not isnull(importe) order by orden")
            If Not RR.EOF Then RR.MoveLast() : RR.MoveFirst()
            Dim Ítem(RR.RecordCount - 1) As AFIPWSClient.Wsfexv1.Item, B1 As Integer = 0
            ' Each detail line becomes one export item with the shared unit FEUnidadMedida. The
            ' quantity is forced to 0 when that unit is " 0".
            Do While Not RR.EOF
                Ítem(B1) = New AFIPWSClient.Wsfexv1.Item
                Ítem(B1).Pro_ds = RR.Fields("Detalle").Value
                Ítem(B1).Pro_umed = FEUnidadMedida
                Ítem(B1).Pro_total_item = RR.Fields("Importe").Value
                Ítem(B1).Pro_qty = IIf(FEUnidadMedida = " 0", 0, RR.Fields("cantidad").Value)
                RR.MoveNext()
                B1 = B1 + 1
            Loop
            RR.Close()
            ' The customer's address row is required for export vouchers.
            RR = Cn.OpenRecordset("Select domicilio, ciudad from " & MNube & "VCuit where cuit='" & R.Fields("CUIT").Value & "'", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
            If RR.EOF Then
                ProcesarCAE = ProcesarCAE & " Faltan datos de este cliente en el sistema. Registre en 'Configuración', 'Datos de clientes'."
                RR.Close()
                R.Close()
                Cn.Close()
                Exit Function
            ElseIf RR.Fields("domicilio").Value.ToString = "" Or RR.Fields("ciudad").Value.ToString = "" Then
                ' The customer form opens in address-edit mode. Requery reloads the row afterwards
                ' so the check below sees the edited values.
                ZClientesaltas.Lbmotivo.Text = "modif x domicilio"
                ZClientesaltas.MaskCuit.Text = R.Fields("CUIT").Value
                ZClientesaltas.ShowDialog()
                RR.Requery()
                If RR.Fields("domicilio").Value.ToString = "" Or RR.Fields("ciudad").Value.ToString = "" Then
                    ProcesarCAE = ProcesarCAE & " Falta completar el domicilio del cliente en el sistema. Registre en 'Configuración', 'Datos de clientes'."
                    RR.Close()
                    R.Close()
                    Cn.Close()
                    Exit Function
                End If
            End If
            ' D joins domicilio and ciudad with a comma and a space.
            Dim D As String = RR.Fields("domicilio").Value & ", " & RR.Fields("ciudad").Value
            RR.Close()
            ' The due date is dropped for the listed codes and when the export type is "01".
            If InStr("'002','007','012','020','052','076','115','116','117','120','196','202','207''003','008','013','021','053','077','095','110','112','113','114','119','197','203','208'", TipoComp) > 0 Or FETipoExpo = "01" Then FVto = Nothing
            Try
                ' The exchange rate is sent as a positive value rounded to six decimals.
                MEx = AFIPWS.ObtenerCAEEx(RutaCert, RutaKey, tCuit, FPuntoVta, CInt(TipoComp), FCompDeNro, FFecha, FImpNeto, N, P, D, FETipoExpo, FEIdiomaExpo, FEDisponeDespacho, FEPaísDestino, FECUITDestino, Ítem, tAdicionalesEx, FEIncoterms, FVto, Moneda, Math.Round(Math.Abs(TCambio), 6), MiRutaS, tCompAsocEx)
            Catch ex As Exception
                ' A failed call appends the exception text, closes R and Cn, and returns.
                ProcesarCAE = ProcesarCAE & " " & Err.Description : R.Close() : Cn.Close() : Exit Function
            End Try
            If Not MEx Is Nothing Then
                ' fechaVtoCAE arrives as yyyymmdd and is stored as dd/mm/yyyy.
                If NulltoNada(MEx.CAE) <> "" Then
                    R.Edit()
                    R.Fields("cae").Value = MEx.CAE
                    R.Fields("vtocae").Value = Right(MEx.fechaVtoCAE, 2) & "/" + Mid(MEx.fechaVtoCAE, 5, 2) + "/" + Left(MEx.fechaVtoCAE, 4)
                    ' The first argument 1 requests a regular DAO update, and False means the
                    ' update is not forced.
                    R.Update(1, False)
                    ProcesarCAE = ProcesarCAE & " CAE--> " & MEx.CAE & vbCrLf
                End If
                If Not MEx.observaciones Is Nothing Then
                    For B = 0 To MEx.observaciones.Length - 1
                        ProcesarCAE = ProcesarCAE & vbCrLf & MEx.observaciones(B)
                    Next
                End If
                ' msgs is appended only when it is not "OK".
                If MEx.msgs <> "OK" Then ProcesarCAE = ProcesarCAE & vbCrLf & MEx.msgs
            Else
                ' A Nothing reply carries no detail, so the message points to the log database.
                ProcesarCAE = ProcesarCAE & " Error. Verifique log en 'DBAfipWS.mdb'. "
            End If
        Else
            'in this point begins everything but the export
            If Paso = 1 Then FSerDesde = Nothing : FSerHasta = Nothing : FVto = Nothing
            ' The due date is also dropped for the codes listed here.
            If InStr("'203','208','213''202','207','212'", TipoComp) > 0 Then FVto = Nothing
            Try
                ' Situación, TotalNeto and TasaIva0 are sent as three separate totals, alongside
                ' the per-rate VAT and tributes arrays built above.
                M = AFIPWS.ObtenerCAE(RutaCert, RutaKey, tCuit, 1, FPuntoVta, CInt(TipoComp), Paso, FCbteTipo, FCuit, FCompDeNro, FCompHastaNro, FFecha, FImpNeto, Situación, TotalNeto, TasaIva0, FImpIva, FAcumtrib, FSerDesde, FSerHasta, FVto, Moneda, Math.Round(Math.Abs(TCambio), 6), tIVA, tTributos, MiRutaS, tOpcionales, tCompAsc)
            Catch ex As Exception
                ' Here the result is replaced rather than appended to, and the text is passed to
                ' DepuroRespuestasSCR before returning.
                ProcesarCAE = "No se pudo acceder al Web Service de Factura Electrónica." & vbCrLf & vbCrLf & Err.Description : DepuroRespuestasSCR(ProcesarCAE) : R.Close() : Cn.Close() : Exit Function
            End Try
            If Not M Is Nothing Then
                If NulltoNada(M.CAE) <> "" Then
                    R.Edit()
                    R.Fields("cae").Value = M.CAE
                    R.Fields("vtocae").Value = Right(M.fechaVtoCAE, 2) & "/" + Mid(M.fechaVtoCAE, 5, 2) + "/" + Left(M.fechaVtoCAE, 4)
                    R.Update(1, False)
                    ProcesarCAE = ProcesarCAE & " CAE--> " & M.CAE & vbCrLf
                End If
                ' For each entry in codes, the msgs entry at the same index is appended.
                If Not M.codes Is Nothing Then
                    For B = 0 To M.codes.Length - 1
                        ProcesarCAE = ProcesarCAE & vbCrLf & M.msgs(B)
                    Next
                End If
                If Not M.observaciones Is Nothing Then
                    For B = 0 To M.observaciones.Length - 1
                        ProcesarCAE = ProcesarCAE & vbCrLf & M.observaciones(B)
                    Next
                End If
            Else
                ProcesarCAE = ProcesarCAE & " Error. Verifique log en 'DBAfipWS.mdb'. "
            End If
        End If
        ' On the normal path R and Cn are closed here, after the CAE has been written back.
        R.Close()
        Cn.Close()
    End Function
End Module
