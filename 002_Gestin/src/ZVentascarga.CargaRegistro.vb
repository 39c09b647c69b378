Partial Friend Class ZVentascarga
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validates the due date against the voucher date and, once it is accepted, turns the payment
    ''' plan into one instalment. The grace days of that instalment are the day count between the
    ''' two dates. Setting e.Cancel keeps focus in the mask until both checks pass.
    ''' </summary>
    Private Sub MaskVto_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MaskVto.Validating
        ' An empty mask skips validation, so the due date can stay blank.
        If MaskVto.Text = "  /  /" Then Exit Sub
        ' The return value of ControlFecha is used directly as the cancel flag, so a true result
        ' blocks leaving the field and skips everything below.
        e.Cancel = ControlFecha(MaskVto, ToolTip1, "")
        If Not e.Cancel Then
            ' Whole dates are compared, so a due date equal to MaskFecha passes, while one a day
            ' earlier is refused and the mask is highlighted.
            If CDate(MaskVto.Text) < CDate(MaskFecha.Text) Then
                MuestraTooltipUnico("La fecha no puede ser anterior a la del comprobante.", Sender, ToolTip1, 1)
                e.Cancel = True : Resaltar(MaskVto) : Exit Sub
            End If
            ' Any accepted due date resets the plan to a single instalment, replacing what was
            ' typed or loaded by CargaDesde.
            MaskCuotas.Text = "1  "
            ' A zero difference means the due date equals the invoice date, so there are no grace
            ' days.
            If Date.FromOADate(CDate(MaskVto.Text).ToOADate - CDate(MaskFecha.Text).ToOADate) = Date.FromOADate(0) Then
                MaskGracia.Text = "0  "
            Else
                ' Example: a voucher dated 01/03 and due 31/03 gives 30 grace days. Unlike the
                ' other branch, this value is assigned without padding.
                MaskGracia.Text = DateDiff(DateInterval.Day, CDate(MaskFecha.Text), CDate(MaskVto.Text))
            End If
            ' A single instalment has no interval, so that field is locked at zero.
            MaskLapso.Enabled = False : Label16.Enabled = False
            MaskLapso.Text = "0  "
        End If
    End Sub

    ''' <summary>
    ''' Choosing a current-account sale shows the due-date panel, and OptionOP hides it again. The
    ''' handler also fires on unchecking, but only the checking call acts.
    ''' </summary>
    Private Sub OptionCC_CheckedChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles OptionCC.CheckedChanged
        If Sender.Checked Then
            ' Forms tagged "Presup" never show the due-date panel.
            If Me.Tag <> "Presup" Then Framevtos.Visible = True
        End If
    End Sub

    Private Sub OptionOP_CheckedChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles OptionOP.CheckedChanged
        If Sender.Checked Then
            ' In cash mode the panel stays visible while Agrega is visible.
            If Not Agrega.Visible Then Framevtos.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Prepares the form for its mode: quote (EsPresup), mass-emission template (caption), invoicing
    ''' of a quote, or copy/edit of the row selected in the calling list (LbABM "Copia"/"Modifica").
    ''' </summary>
    Private Sub ZVentascarga_Load(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Cursor.Current = Cursors.WaitCursor
        Icon = IconoDe(Principal.TSBVentasCarga.Image)
        Me.Owner = Principal
        AjustaFondo(Me, LetraGrande, True)
        ' EsPresup is a one-shot flag set by the caller just before opening the form.
        If EsPresup = 1 Then Me.Tag = "Presup" : EsPresup = 0
        ' This connection stays open through the mode branches below, which use it for CargaDesde
        ' and for the next quote number. It is closed at the end of the method.
        Dim Db As DAO.Database = ConectarBD(MiRuta)
        ' The per-user detail table has the columns the grid binds to; 1=2 leaves it empty.
        Try
            ' The drop fails when the table does not exist yet, and the empty Catch ignores that
            ' failure. The statement below therefore always builds a fresh table.
            Db.Execute("Drop table " & UID)
        Catch
        End Try
        ' The aliases give remito, montoiva and montototal the types of their source columns.
        ' CargaDesde, CbDepósito and Registra later read and write this per-user table.
        Db.Execute("Select cantidad, codigo, detalle, unitario, iva, numero as remito, importe, importe as montoiva, importe as montototal, orden, depósito into " & UID & " from " & MNube & "VDetall where 1=2")

        'Llena el Mes, como en la carga de compras
        If (Not Cierre Or Not ReCierre) And LbABM.Text <> "Copia" Then
            ComboMes.Items.Add(Controlt & "          " & Controli)
            ComboMes.Enabled = False
        Else
            If Super Then ComboMes.Items.Add(Controlt & "          " & Controli)
            ' Periods are yyyymm numbers. The loop walks from the period after CierreIVA up to
            ' Caduca-1.
            For i = CierreIVA + 1 To Caduca - 1
                ' Month 13 rolls into January of the next year: 202413 plus 88 gives 202501, which
                ' is then added, and the loop's own step continues from there.
                If Strings.Right(i, 2) > 12 Then i += 88
                ' This second bound check is needed because the jump can overshoot Caduca-1.
                If i > Caduca - 1 Then Exit For
                ' Each item is "mm/yyyy", ten spaces, then the period, so 202501 becomes "01/2025
                ' 202501". Registra stores the last six characters as subdiario.
                ComboMes.Items.Add(Strings.Right(i, 2) & "/" & Strings.Left(i, 4) & "          " & i)
            Next
        End If
        ' The current period is selected by default, written in the same format as the list items.
        ComboMes.Text = Controlt & "          " & Controli

        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from VCuenta where usa=1 order by codigo", CbImp, 0, False)
        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from VVende where usa=1 order by codigo", CbVen, 0, False)
        ' The 100 padding spaces push the rate to the end of each item, so the last 20 characters
        ' hold only the rate. TxCambio is filled from those characters below and in
        ' ComboMoneda_SelectedIndexChanged.
        LlenaCombo(StrConexion, "Select cstr(codigo)+'- '+nombre+'                                                                                                    '+cstr(valor) from VMonedas where usa=1 order by codigo", CbMoneda, 1, False)
        TxCambio.Text = Trim(Strings.Right(CbMoneda.Text, 20))
        ' A currency without a rate leaves the text empty, so the exchange rate falls back to 1.
        If TxCambio.Text = "" Then TxCambio.Text = "1"
        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from FSucurs where usa=1 and depósito=1 order by codigo", CbDepósito, 0, False)
        ' The rate is the last ten characters of each item, e.g. "IVA 21%      21.00%".
        LlenaCombo(StrConexion, "Select left(nombre+'                              ',30)+right('          '+format(tasa,'Fixed'),9)+'%' from VTasiva where usa=1 order by tasa", ComboIva, 1, False)
        For Each Tasa As String In ComboIva.Items
            ' TasaIVA is formatted as "Fixed" plus "%" and searched inside each item. If several
            ' items match, the last one stays selected.
            If InStr(Tasa, Format(TasaIVA, "Fixed") & "%") > 0 Then ComboIva.Text = Tasa
        Next
        LlenaCombo(StrConexion, "Select format(tasa,'Fixed') from VTasiva", DGVIva, 0, False)
        ' The suggestions are up to 100 customer names used with the generic CUIT '00-00000000-0',
        ' most frequent first.
        LlenaAutocomplete(AutoCompleteDetalle, "Select TOP 100 proveedor from " & MNube & "VVentas where cuit='00-00000000-0' and not isnull(proveedor) group by proveedor order by count(*) desc")
        TextProveedor.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        TextProveedor.AutoCompleteSource = AutoCompleteSource.CustomSource
        TextProveedor.AutoCompleteCustomSource = AutoCompleteDetalle
        ' This fills AutoCompleteArticulo with each distinct non-null product name.
        LlenaAutocomplete(AutoCompleteArticulo, "Select nombre from " & MNube & "VCodigo where not isnull(nombre) group by nombre")

        ' After Controld, the default date moves to the first day of the Controlt period;
        ' otherwise it is today.
        If Today > Controld Then MaskFecha.Text = "01/" & Controlt Else MaskFecha.Text = Today
        ' The masks are three characters wide, so numbers are padded with spaces.
        MaskCuotas.Text = "1  " : MaskGracia.Text = "0  " : MaskLapso.Text = "0  "
        ' Every amount starts at 0.00, so the CDbl calls in Registra never receive empty text.
        For Each T As TextBox In {TextNeto, TextIva_RI, TextIvaPerc, TextIBPerc, TextGcPerc, TextOtrosPerc, TxTotal, TxDescOp, LbTotalDetalle, LbTotalIva, LabelTotal}
            T.Text = Format(0, "Fixed")
        Next
        LbDescCl.Text = Format(0, "Fixed") : LbPercIB.Text = "0"
        ' The voucher fields, the detail tab and CmIr start locked. CargaDesde unlocks the tab and
        ' CmIr when it loads a row.
        CbTC.Enabled = False : CbPV.Enabled = False : CbSuc.Enabled = False : MaskNumero.Enabled = False
        CmIr.Enabled = False : TextProveedor.Enabled = False : SSTab1.TabPages(1).Enabled = False
        ' VAT can be typed by hand only when Factura is 0.
        TxCAE.Enabled = False : TxVtoCAE.Enabled = False : TextIva_RI.Enabled = (Factura = 0)
        If Lector = 1 Then TextBarras.TabStop = True

        If Me.Tag = "Presup" Then
            ' A quote has no voucher type or point of sale: its number is the next one of VPresup.
            If LbABM.Text = "" Then Text = "Alta de presupuesto"
            For Each C As Control In {CbTC, CbPV, Label4, Label5, Check1, Frame1, TxCAE, TxVtoCAE, Label6}
                C.Visible = False
            Next
            ' Quotes list every active branch, not the list filtered by point of sale that
            ' CbPV_SelectedIndexChanged builds.
            LlenaCombo(StrConexion, "Select codigo+'- '+nombre from FSucurs where usa=1 order by codigo", CbSuc, 2, False)
            Dim Rs As DAO.Recordset = Db.OpenRecordset("Select max(val(numero)) from " & MNube & "VPresup", DAO.RecordsetTypeEnum.dbOpenSnapshot)
            ' The concatenation binds after the addition, so a maximum of 41 gives "00000042". An
            ' empty VPresup yields null, which Nulo reads as 0, giving "00000001".
            MaskNumero.Text = Strings.Right("00000000" & Nulo(Rs.Fields(0).Value, 0) + 1, 8)
            Rs.Close()
            MaskNumero.Enabled = True
            ' A copy or edit of a quote loads the row selected in ZIvaventas2.
            If LbABM.Text <> "" Then CargaDesde(Db, ZIvaventas2.DGV, "VPresupDet")
        ElseIf InStr(Text, "emisión masiva") > 0 Then
            ' Mass-emission templates are loaded from the row selected in ZVentasmasivas.
            If LbABM.Text <> "" Then CargaDesde(Db, ZVentasmasivas.DGV, "VMasivaDet")
        ElseIf Text = "Facturación de presupuesto" Then
            ' The quote becomes a new invoice; its status is asked for in CbPresup.
            CargaDesde(Db, ZIvaventas2.DGV, "VPresupDet")
            ' Clearing LbABM makes Registra insert a new voucher instead of editing one. The
            ' visible CbPresup then tells Registra to update the invoiced quote.
            LbABM.Text = ""
            CbPresup.Visible = True : Label31.Visible = True : CbPresup.SelectedIndex = 1
        ElseIf LbABM.Text <> "" Then
            ' A plain copy or edit loads the invoice selected in ZIvaventas.
            CargaDesde(Db, ZIvaventas.DGV, "VDetall")
            ' Hiding the payment frame during an edit keeps Registra from opening the receipt.
            If LbABM.Text = "Modifica" Then Frame1.Visible = False
        End If
        Db.Close()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Fills the form from the current row of a list (ZIvaventas, ZIvaventas2 or ZVentasmasivas) and
    ''' copies its detail lines into the per-user table. Lines of non-RI customers are stored with
    ''' VAT, so they are brought back to net here.
    ''' </summary>
    Private Sub CargaDesde(Db As DAO.Database, Lista As DataGridView, Detalle As String)
        ' All values come from the list's current row, and V turns nulls into empty text.
        Dim Fila As Integer = Lista.CurrentRow.Index
        Dim V = Function(Col As String) NulltoNada(Lista(Col, Fila).Value)
        ' Only lists with a DGVDia column set the date; otherwise the default date stays.
        If Lista.Columns.Contains("DGVDia") Then MaskFecha.Text = V("DGVDia")
        MaskCuit.Text = V("DGVCuit")
        ' Runs the customer validation directly, as if the user had left the field, before the
        ' combos below are chosen.
        MaskCuit_Validating(MaskCuit, New System.ComponentModel.CancelEventArgs(False))
        TextProveedor.Text = V("DGVProveedor")
        If Detalle <> "VPresupDet" Then
            ' Elige matches the code followed by "-", so "01" selects "01- ..." but not "011-
            ' ...".
            Elige(CbTC, V("DGVTipoCompr") & "-")
            ' Stored numbers look like "pppp-nnnnnnnn". The first four characters choose the point
            ' of sale, and only an edit of a VDetall voucher keeps the last eight digits.
            Elige(CbPV, Strings.Left(V("DGVNumero"), 4) & "-")
            If LbABM.Text = "Modifica" And Detalle = "VDetall" Then MaskNumero.Text = Strings.Right(V("DGVNumero"), 8)
        ElseIf Me.Tag = "Presup" And LbABM.Text = "Modifica" Then
            ' Quote numbers have no point-of-sale prefix, so they are taken whole.
            MaskNumero.Text = V("DGVNumero")
        End If
        Elige(CbImp, V("DGVImputacion") & "-") : Elige(CbSuc, V("DGVSucursal") & "-") : Elige(CbVen, V("DGVVende") & "-")
        Elige(CbMoneda, V("DGVMoneda") & "-")
        ' The DGVC1 rate replaces the currency's default only when the column exists and the value
        ' is not empty.
        If Lista.Columns.Contains("DGVC1") Then If V("DGVC1") <> "" Then TxCambio.Text = V("DGVC1")
        ' Nulo with 0 turns a missing amount into 0.00.
        TextNeto.Text = Format(Nulo(Lista("DGVNeto", Fila).Value, 0), "Fixed") : TextIva_RI.Text = Format(Nulo(Lista("DGVIvaRI", Fila).Value, 0), "Fixed")
        TextIvaPerc.Text = Format(Nulo(Lista("DGVIvaPerc", Fila).Value, 0), "Fixed") : TextIBPerc.Text = Format(Nulo(Lista("DGVIBPerc", Fila).Value, 0), "Fixed")
        TextGcPerc.Text = Format(Nulo(Lista("DGVGcPerc", Fila).Value, 0), "Fixed") : TextOtrosPerc.Text = Format(Nulo(Lista("DGVOtrosPerc", Fila).Value, 0), "Fixed")
        TxTotal.Text = Format(Nulo(Lista("DGVBruto", Fila).Value, 0), "Fixed")
        If Lista.Columns.Contains("DGVCuotas") AndAlso V("DGVCuotas") <> "" Then
            ' Values are padded to the masks' three-character width, so "3" becomes "3  ".
            MaskCuotas.Text = Strings.Left(V("DGVCuotas") & "   ", 3) : MaskGracia.Text = Strings.Left(V("DGVGracia") & "   ", 3) : MaskLapso.Text = Strings.Left(V("DGVLapso") & "   ", 3)
        End If
        If Lista.Columns.Contains("DGVDescCl") Then
            TxDescOp.Text = Format(Nulo(Lista("DGVDescOp", Fila).Value, 0), "Fixed") : LbDescCl.Text = Format(Nulo(Lista("DGVDescCl", Fila).Value, 0), "Fixed")
            DescuentoOp = TxDescOp.Text : DescuentoCl = LbDescCl.Text
        End If
        If Lista.Columns.Contains("DGVCiclo") Then LbCiclo.Text = V("DGVCiclo")
        ' In a single-line If, both assignments depend on the condition. CAE data is carried over
        ' only for an edit, never for a copy.
        If LbABM.Text = "Modifica" And Lista.Columns.Contains("DGVCAE") Then TxCAE.Text = V("DGVCAE") : TxVtoCAE.Text = V("DGVVTOCAE")
        If Lista.Columns.Contains("DGVSubdiario") And Detalle = "VDetall" Then
            Dim Per As String = V("DGVSubdiario")
            ' A copy always goes to the current period. An edit keeps its stored period, adding it
            ' to the list and locking the combo when it is missing.
            If LbABM.Text = "Copia" Then
                ComboMes.Text = Controlt & "          " & Controli
            ElseIf Per <> "" Then
                Dim Item As String = Strings.Right(Per, 2) & "/" & Strings.Left(Per, 4) & "          " & Per
                If Not ComboMes.Items.Contains(Item) Then ComboMes.Items.Add(Item) : ComboMes.Enabled = False
                ComboMes.Text = Item
            End If
        End If
        ' Neto is a SQL divisor: 1 for RI customers, otherwise 1 plus the rate over 100. A non-RI
        ' line stored as 121 at 21% comes back as 100 net, 21 VAT and 121 total.
        Dim Neto As String = IIf(LbTP.Text = "RI", "1", "(1+iif(isnull(iva),0,iva)/100)")
        ' The key depends on the source table: templates use CUIT, type and cycle; quotes use the
        ' number; invoices use type and number.
        Dim Clave As String = IIf(Detalle = "VMasivaDet", "cuit=[pCuit] and tipo_compr=[pTipo] and ciclo=val([pCiclo])", IIf(Detalle = "VPresupDet", "numero=[pNumero]", "tipo_compr=[pTipo] and numero=[pNumero]"))
        ' All four parameters are always passed in declaration order because Consulta binds them
        ' by position. The WHERE clause ignores the ones it does not use, and quote lines get a
        ' null warehouse.
        Consulta(Db, "PARAMETERS pCuit Text ( 255 ), pTipo Text ( 255 ), pNumero Text ( 255 ), pCiclo Text ( 255 ); Insert into " & UID &
                 " (cantidad, codigo, detalle, unitario, iva, importe, montoiva, montototal, orden, depósito) Select cantidad, codigo, detalle, unitario/" & Neto & ", iva, importe/" & Neto &
                 ", importe/" & Neto & "*iif(isnull(iva),0,iva)/100, importe/" & Neto & "*(1+iif(isnull(iva),0,iva)/100), orden, " & IIf(Detalle = "VPresupDet", "null", "depósito") &
                 " from " & MNube & Detalle & " where " & Clave, V("DGVCuit"), V("DGVTipoCompr"), V("DGVNumero"), If(Lista.Columns.Contains("DGVCiclo"), V("DGVCiclo"), "")).Execute()
        ' Reloads the grid from the per-user table ordered by orden and then remito, the same
        ' query used after a warehouse change.
        LlenaDGV(StrConexion, "Select cantidad, codigo, detalle, unitario, format(" & UID & ".iva,'Fixed') as iva, remito, importe, montoiva, montototal, orden, depósito from " & UID & " order by orden, remito", DGV, True)
        CalculaTotalesGrid()
        SSTab1.TabPages(1).Enabled = True : CmIr.Enabled = True
    End Sub

    'Selecciona el primer elemento del combo que empieza con el texto dado.
    Private Sub Elige(Cb As ComboBox, Inicio As String)
        For Each Item As Object In Cb.Items
            If Replace(CStr(Item), " ", "").StartsWith(Replace(Inicio, " ", "")) Then Cb.SelectedItem = Item : Exit Sub
        Next
    End Sub

    'Consulta temporal con los valores pasados como parámetros, en el orden en que se declaran.
    Private Function Consulta(Db As DAO.Database, Sql As String, ParamArray Valores() As Object) As DAO.QueryDef
        ' An empty name creates a temporary QueryDef that is not saved in the database.
        Dim Qd As DAO.QueryDef = Db.CreateQueryDef("", Sql)
        For k As Integer = 0 To Valores.Length - 1
            ' The k-th value goes to the k-th declared parameter as text, matching the Text
            ' declarations. Callers must pass no more values than PARAMETERS declares.
            Qd.Parameters(k).Value = Convert.ToString(Valores(k))
        Next
        Return Qd
    End Function

    ''' <summary>
    ''' Saves the voucher (VVentas and VDetall) or the quote (VPresup and VPresupDet), links the
    ''' selected delivery notes and the invoiced quote, and for a cash sale opens the receipt.
    ''' </summary>
    Private Sub Registra_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Registra.Click
        Cursor.Current = Cursors.WaitCursor
        Dim EsPre As Boolean = (Me.Tag = "Presup")
        ' Permission is checked as modify or add according to LbABM, for the point of sale in the
        ' first four characters of CbPV.
        If Not VerificoPermiso("VentasVenta", IIf(LbABM.Text = "Modifica", "M", "A"), "B", ToolTip1, Sender, Strings.Left(CbPV.Text, 4)) Then Exit Sub
        If TextProveedor.Text = "" Or MaskCuit.Text = "  -        - " Then
            MuestraTooltip("No se puede registrar. Faltan datos del CUIT y/o denominación del cliente.", Sender, 1)
            Exit Sub
        End If
        ' Quotes need only a number; vouchers also need a type and a point of sale.
        If Trim(MaskNumero.Text) = "" Or (Not EsPre And (CbTC.Text = "" Or CbPV.Text = "")) Then
            MuestraTooltip("No se puede registrar. Faltan datos del tipo de comprobante y/o punto de venta.", Sender, 1)
            Exit Sub
        End If
        ' With Check1 checked, this check and the zero-total check are skipped.
        If Check1.CheckState = CheckState.Unchecked And (CbImp.Text = "" Or CbSuc.Text = "" Or CbVen.Text = "") Then
            MuestraTooltip("No se puede registrar. Faltan datos de imputación y/o sucursal del comprobante.", Sender, 1)
            Exit Sub
        End If
        ' Type 080 vouchers may total zero.
        If Check1.CheckState = CheckState.Unchecked And CDbl(TxTotal.Text) = 0 And Strings.Left(CbTC.Text, 3) <> "080" Then
            MuestraTooltip("No se puede registrar. El total de comprobante es igual a cero.", Sender, 1)
            Exit Sub
        End If
        Dim Lista As DataGridView = IIf(EsPre, ZIvaventas2.DGV, ZIvaventas.DGV)
        Dim Tipo As String = IIf(EsPre, "", Strings.Left(CbTC.Text, 3))
        ' Point of sale 0002 and number 00000042 are stored as "0002-00000042". Quotes use the
        ' bare number.
        Dim Numero As String = IIf(EsPre, Trim(MaskNumero.Text), Strings.Left(CbPV.Text, 4) & "-" & MaskNumero.Text)
        Dim OrigTipo As String = "", OrigNumero As String = ""
        ' The original key finds the edited record even when the user changed its type or number.
        If LbABM.Text = "Modifica" Then OrigTipo = NulltoNada(Lista("DGVTipoCompr", Lista.CurrentRow.Index).Value) : OrigNumero = NulltoNada(Lista("DGVNumero", Lista.CurrentRow.Index).Value)
        Dim Cab As String = MNube & IIf(EsPre, "VPresup", "VVentas"), Det As String = MNube & IIf(EsPre, "VPresupDet", "VDetall")
        ' Quotes are keyed by number only, so the type filter is dropped, yet pTipo stays declared
        ' and is still passed.
        Dim Clave As String = "PARAMETERS pTipo Text ( 255 ), pNumero Text ( 255 ); Select * from " & Cab & " where " & IIf(EsPre, "", "tipo_compr=[pTipo] and ") & "numero=[pNumero]"
        Dim Db As DAO.Database = ConectarBD(MiRuta)
        Dim Rs As DAO.Recordset = Consulta(Db, Clave, Tipo, Numero).OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)
        ' The same type and number cannot be registered twice.
        If Not Rs.EOF And Not (LbABM.Text = "Modifica" And OrigTipo = IIf(EsPre, OrigTipo, Tipo) And OrigNumero = Numero) Then
            Rs.Close() : Db.Close()
            MuestraTooltip("Este comprobante ya se encuentra registrado.", Sender, 1)
            Exit Sub
        End If
        Rs.Close()
        If LbABM.Text = "Modifica" Then
            ' For an edit, the original header is reopened for update and its old lines are
            ' deleted. The new lines are inserted below from the per-user table.
            Rs = Consulta(Db, Clave, OrigTipo, OrigNumero).OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
            Rs.Edit()
            ' Replace turns the header select into a delete on the detail table with the same key.
            Consulta(Db, Replace(Clave, "Select * from " & Cab, "Delete from " & Det), OrigTipo, OrigNumero).Execute(DAO.RecordsetOptionEnum.dbSeeChanges)
        Else
            ' The 1=2 filter opens an empty updatable recordset for AddNew.
            Rs = Db.OpenRecordset("Select * from " & Cab & " where 1=2", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
            Rs.AddNew()
            If EsPre Then Rs("status").Value = 0
        End If
        Rs("dia").Value = MaskFecha.Text
        Rs("numero").Value = Numero
        Rs("cuit").Value = MaskCuit.Text
        Rs("proveedor").Value = RTrim(TextProveedor.Text)
        ' Only the two-character codes at the start of the combos are stored.
        Rs("imputacion").Value = Strings.Left(CbImp.Text, 2)
        Rs("sucursal").Value = Strings.Left(CbSuc.Text, 2)
        Rs("vende").Value = Strings.Left(CbVen.Text, 2)
        Rs("neto").Value = CDbl(TextNeto.Text)
        Rs("iva_ri").Value = CDbl(TextIva_RI.Text)
        Rs("iva_perc").Value = CDbl(TextIvaPerc.Text)
        Rs("ib_perc").Value = CDbl(TextIBPerc.Text)
        Rs("gcia_perc").Value = CDbl(TextGcPerc.Text)
        Rs("otros_perc").Value = CDbl(TextOtrosPerc.Text)
        Rs("bruto").Value = CDbl(TxTotal.Text)
        ' The currency code is the first character of CbMoneda.
        Rs("moneda").Value = Val(Strings.Left(CbMoneda.Text, 1))
        If EsPre Then
            Rs("DescCl").Value = CDbl(LbDescCl.Text)
            Rs("DescOp").Value = CDbl(TxDescOp.Text)
        Else
            ' The last six characters of ComboMes are the yyyymm period.
            Rs("subdiario").Value = Val(Strings.Right(ComboMes.Text, 6))
            Rs("tipo_compr").Value = Tipo
            Rs("cuotas").Value = Val(MaskCuotas.Text)
            Rs("gracia").Value = Val(MaskGracia.Text)
            Rs("lapso").Value = Val(MaskLapso.Text)
        End If
        Rs.Update()
        Rs.Close()
        ' Lines of RI customers are stored net; the others with VAT included, as in the mass
        ' emission templates.
        Consulta(Db, "PARAMETERS pTipo Text ( 255 ), pNumero Text ( 255 ); Insert into " & Det & " (" & IIf(EsPre, "", "tipo_compr, depósito, ") & "numero, orden, cantidad, codigo, detalle, unitario, importe, iva) Select " &
                 IIf(EsPre, "", "[pTipo], depósito, ") & "[pNumero], orden, cantidad, codigo, detalle, " &
                 IIf(LbTP.Text = "RI", "unitario, importe", "unitario*(1+iif(isnull(iva),0,iva)/100), montototal") & ", iva from " & UID & " order by orden", Tipo, Numero).Execute(DAO.RecordsetOptionEnum.dbSeeChanges)
        ' CbPresup is visible only when invoicing a quote. The quote gets the chosen status, and
        ' "type number" of the new invoice is stored in factura.
        If CbPresup.Visible Then
            Consulta(Db, "PARAMETERS pFactura Text ( 255 ), pNumero Text ( 255 ), pStatus Text ( 255 ); Update " & MNube & "VPresup set status=val([pStatus]), factura=[pFactura] where numero=[pNumero]",
                     Tipo & " " & Numero, ZIvaventas2.DGV("DGVNumero", ZIvaventas2.DGV.CurrentRow.Index).Value, CbPresup.SelectedIndex).Execute()
        End If
        Db.Close()
        ' Stock is processed only for vouchers, and only after the connection is closed.
        If Not EsPre Then ProcesaStock()
        ' A cash sale is collected at once: the receipt form reads this voucher's data.
        If Not EsPre And Frame1.Visible And OptionOP.Checked And Check1.CheckState = CheckState.Unchecked And LbABM.Text <> "Modifica" And CDbl(TxTotal.Text) <> 0 Then
            ' The caller is marked in Principal.Tag before the modal receipt form opens.
            Principal.Tag = "x ZVentascarga"
            ZOrdencobro.ShowDialog()
        End If
        SalgoForm()
        ' A registered voucher needs no confirmation to close. Mono would raise a dialog's closing events (disposing it) at once,
        ' and the next message box (RegistraE_Click) would take the quit message that posts: hidden, it ends as on Windows.
        MaskCuit.Text = "  -        - "
        If Modal And Type.GetType("Mono.Runtime") IsNot Nothing Then Me.Hide() Else Me.Close()
    End Sub

End Class
