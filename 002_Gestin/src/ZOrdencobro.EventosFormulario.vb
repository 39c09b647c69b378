' Loads and validates the order form, which works in one of three modes chosen by Principal.Tag:
' viewing an existing order from the selected row of ZSubdiarioCobros, starting a new order from
' ZOCCarga, or otherwise starting one from ZVentascarga. The Load handler sets Puntero, the order
' number used in every later query and in the title. It reads lookups through a DAO database
' opened with ConectarBD and fills combos and grids through LlenaCombo and LlenaDGV on
' StrConexion. The other handlers style and release the form, recompute the change on value entry,
' check the payment date and flag a missing value number.
Imports DAO
Imports System.ComponentModel
Imports DAO.OleDb

Partial Friend Class ZOrdencobro
    Inherits System.Windows.Forms.Form

    Private Sub ZOrdencobro_Load(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        If Not Liberado Then
            NoLiberado(BtContinúa, Me, ToolTip1)
            NoLiberado(Text1, Me, ToolTip1)
        End If
        Me.Owner = Principal
        AjustaFondo(Me, LetraGrande, True)
        ' Me.Height minus the client height is the border and title size, so adding Frame90.Top
        ' makes the client area end exactly at Frame90's top. For example, a 500 high window with
        ' a 470 client area keeps its 30 of frame.
        Me.Height = Frame90.Top + Me.Height - Me.ClientRectangle.Height 'Es para que ajuste al alto del grid
        ' Only collectors with usa=1 are listed, as "codigo- nombre".
        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from VCobra where usa=1 order by codigo", CbCobrador, 0)
        Dim Base As Database
        Dim Reg As DAO.Recordset
        Base = ConectarBD(MiRuta)
        If Principal.Tag = "x ZSubdiarioCobros" Then
            LbValor.Enabled = False
            CbImppagEf.Visible = False
            MaskFecha.Text = ZSubdiarioCobros.DGV.Item("DGVFecha_pago", ZSubdiarioCobros.DGV.CurrentRow.Index).Value
            Puntero = ZSubdiarioCobros.DGV.Item("DGVNum_op", ZSubdiarioCobros.DGV.CurrentRow.Index).Value
            ' Each item pads "codigo- nombre" with a long run of spaces, then appends ME and tipo.
            ' The last character is therefore the tipo, which MaskValor_TextChanged reads.
            LlenaCombo(StrConexion, "Select codigo+'- '+nombre+'                                                                                                    '+cstr(me)+tipo from FImppag where usa=1 and val(tipo)<=6 and tipo<>'5' order by codigo", CbImppag, 0)
            AjustaFondo(Comprascarga_IIBB, LetraGrande, False)
            ' One row per DGR record whose detalle contains 'Convenio Mult.', named from character
            ' 16 on. A blank codigo is shown as 913 and is matched to VRetIIBB jurisdiction 913,
            ' so its stored amount for this order and date still appears.
            LlenaDGV(StrConexion, "Select mid(detalle, 16) as nombre, iif(codigo='   ','913',codigo) as tasa, (select " & MNube & "VRetIIBB.importe from " & MNube & "VRetIIBB where (dgr.codigo=" & MNube & "VRetIIBB.jurisdiccion or (dgr.codigo='   ' and " & MNube & "VRetIIBB.jurisdiccion='913')) and OP=" & Puntero & " and fecha=#" & AFechaServer(MaskFecha.Text) & "#) as importe from DGR where instr(detalle,'Convenio Mult.')>0 order by codigo", Comprascarga_IIBB.DGV)
            LbValor.Text = ZSubdiarioCobros.DGV.Item("DGVImporte", ZSubdiarioCobros.DGV.CurrentRow.Index).FormattedValue
            LbCliente.Text = ZSubdiarioCobros.DGV.Item("DGVProvee", ZSubdiarioCobros.DGV.CurrentRow.Index).FormattedValue
            LbCuit.Text = ZSubdiarioCobros.DGV.Item("DGVCuit", ZSubdiarioCobros.DGV.CurrentRow.Index).FormattedValue
            TxRetIva_0.Text = ZSubdiarioCobros.DGV.Item("DGVRetiva", ZSubdiarioCobros.DGV.CurrentRow.Index).FormattedValue
            TxRetIva_1.Text = ZSubdiarioCobros.DGV.Item("DGVRetGcias", ZSubdiarioCobros.DGV.CurrentRow.Index).FormattedValue
            TxRetIva_2.Text = ZSubdiarioCobros.DGV.Item("DGVRetIb", ZSubdiarioCobros.DGV.CurrentRow.Index).FormattedValue
            TxRetIva_3.Text = ZSubdiarioCobros.DGV.Item("DGVRetSIJP", ZSubdiarioCobros.DGV.CurrentRow.Index).FormattedValue
            TxTotal.Text = ZSubdiarioCobros.DGV.Item("DGVTotal", ZSubdiarioCobros.DGV.CurrentRow.Index).FormattedValue
            ' Left-pads to 8 characters and keeps the last 8; "1234" becomes "    1234".
            MaskValor.Text = Strings.Right("        " & ZSubdiarioCobros.DGV.Item("DGVCheque", ZSubdiarioCobros.DGV.CurrentRow.Index).Value.ToString, 8)
            MaskRecibo.Text = Strings.Right("        " & ZSubdiarioCobros.DGV.Item("DGVRecibo", ZSubdiarioCobros.DGV.CurrentRow.Index).Value.ToString, 8)
            ' Single quotes are doubled so the code can sit inside the SQL literal.
            Reg = Base.OpenRecordset("Select * from FImppag where codigo='" & Replace(Convert.ToString(ZSubdiarioCobros.DGV.Item("DGVImputac", ZSubdiarioCobros.DGV.CurrentRow.Index).Value), "'", "''") & "'", RecordsetTypeEnum.dbOpenSnapshot)
            ' An inactive imputation was not loaded by the usa=1 query, so it is added here so the
            ' text assignment below can show it.
            If Reg.Fields("usa").Value = 0 Then CbImppag.Items.Add(Reg.Fields("codigo").Value + "- " + Reg.Fields("nombre").Value + "                                                                                                    " + CStr(Reg.Fields("ME").Value) + Reg.Fields("tipo").Value)
            If Reg.Fields("tipo").Value = "6" Then CbImppag.Enabled = False : DGV90.Columns("DGV90ingreso").ReadOnly = True : DGV90.AllowUserToAddRows = False : DGV90.RowHeadersVisible = False 'Es definitivo -no se pueden ingresar valores
            ' Errors while selecting the combo text and rounding the exchange rate (to 5 decimals)
            ' are ignored until On Error GoTo 0.
            On Error Resume Next
            CbImppag.Text = Reg.Fields("codigo").Value + "- " + Reg.Fields("nombre").Value + "                                                                                                    " + CStr(Reg.Fields("ME").Value) + Reg.Fields("tipo").Value
            Reg.Close()
            TxCambio.Text = Math.Round(ZSubdiarioCobros.DGV.Item("DGVME", ZSubdiarioCobros.DGV.CurrentRow.Index).Value, 5)
            On Error GoTo 0
            Reg = Base.OpenRecordset("Select * from VCobra where codigo='" & Replace(Convert.ToString(ZSubdiarioCobros.DGV.Item("DGVCobra", ZSubdiarioCobros.DGV.CurrentRow.Index).Value), "'", "''") & "'", RecordsetTypeEnum.dbOpenSnapshot)
            ' Same as for the imputation: an inactive collector is added so it can still be shown.
            If Reg.Fields("usa").Value = 0 Then CbCobrador.Items.Add(Reg.Fields("codigo").Value + "- " + Reg.Fields("nombre").Value)
            CbCobrador.Text = Reg.Fields("codigo").Value + "- " + Reg.Fields("nombre").Value
            Reg.Close()
            ' Finds the other imputations recorded for this order number and date.
            Reg = Base.OpenRecordset("Select imputac from " & MNube & "VCobros where num_op=" & Puntero & " and fecha_pago=#" & AFechaServer(MaskFecha.Text) & "# and imputac<>'" & Replace(Convert.ToString(ZSubdiarioCobros.DGV.Item("DGVImputac", ZSubdiarioCobros.DGV.CurrentRow.Index).Value), "'", "''") & "'")
            ' A DAO recordset's RecordCount is only complete after visiting the last row, so this
            ' must run before the count test below.
            If Not Reg.EOF Then Reg.MoveLast() : Reg.MoveFirst()
            ' Only when there is more than one other imputation are they joined, space separated,
            ' into ContinúaOCImputaciones.
            If Reg.RecordCount > 1 Then
                Do Until Reg.EOF
                    ContinúaOCImputaciones = ContinúaOCImputaciones & Reg.Fields(0).Value & " "
                    Reg.MoveNext()
                Loop
            End If
            Reg.Close()
            If TxTotal.Text = 0 Then CbImppag.Enabled = False
            ' An order whose numero contains "Ajuste  " is an adjustment: value shown as zero,
            ' most inputs disabled and the total relabelled.
            Reg = Base.OpenRecordset("Select numero from " & MNube & "VCobros where num_op=" & Puntero & " and fecha_pago=#" & AFechaServer(MaskFecha.Text) & "#")
            If InStr(Reg.Fields("numero").Value, "Ajuste  ") > 0 Then
                LbValor.Text = Format(0, "Fixed") : TxRetIva_0.Enabled = False : TxRetIva_1.Enabled = False : CmDetalleIIBB.Enabled = False : TxRetIva_3.Enabled = False : CbImppag.Enabled = False : CbCobrador.Enabled = False : MaskValor.Enabled = False : MaskRecibo.Enabled = False
                Label12.Text = "TOTAL DEL AJUSTE:"
            End If
            Reg.Close()
            Text1.Visible = True
            Text1.Text = ZSubdiarioCobros.DGV.Item("DGVObsPago", ZSubdiarioCobros.DGV.CurrentRow.Index).Value.ToString
            ' And binds tighter than Or, so the fields are locked either for the first pair of
            ' conditions or for the second. The date is compared as text against Limited.
            If Not Cierre And ZSubdiarioCobros.ChTodos.CheckState = CheckState.Unchecked Or ZSubdiarioCobros.ChTodos.CheckState And ZSubdiarioCobros.DGV.Item("DGVFecha_pago", ZSubdiarioCobros.DGV.CurrentRow.Index).Value.ToString <= Limited Then 'Solo SUPER puede ver datos de mes cerrado
                Frame1.Enabled = False : MaskFecha.Enabled = False : MaskRecibo.Enabled = False : CbImppag.Enabled = False : CbCobrador.Enabled = False : TxCambio.Enabled = False : DGV90.Enabled = False
            End If
            ' The module key is "OC" plus Puntero right-aligned in 4 characters; Puntero 27 gives
            ' "OC  27".
            LlenaDGV(StrConexion, "Select vto, valor, detalle, plaza, endosante, titular, endosable, ingreso, imputacion from " & MNube & "VValore where modulo='OC" & Strings.Right("    " & Str(Puntero), 4) & "' and dia=#" & AFechaServer(MaskFecha.Text) & "# order by vto", DGV90)
        Else ' ahora si, Desde Cargar O.C. Desde Cargar Venta si llego a hacerlo
            LlenaCombo(StrConexion, "Select codigo+'- '+nombre+'                                                                                                    '+cstr(me)+tipo from FImppag where usa=1 and val(tipo)<=6 and tipo<>'5' order by codigo", CbImppag, 2)
            ' In SQL, AND binds tighter than OR, so tipo '1' rows are listed whatever their usa
            ' value.
            LlenaCombo(StrConexion, "Select codigo+'- '+nombre from FImppag where usa=1 and tipo='0' or tipo='1' order by codigo", CbImppagEf, 0)
            AjustaFondo(Comprascarga_IIBB, LetraGrande, False)
            ' Same IIBB rows as for an existing order, but every amount starts at zero.
            LlenaDGV(StrConexion, "Select mid(detalle, 16) as nombre, iif(codigo='   ','913',codigo) as tasa, cdbl(0) as importe from DGR where instr(detalle,'Convenio Mult.')>0 order by codigo", Comprascarga_IIBB.DGV)
            ' The next number follows FEmpres.num_oc and wraps after 9999: 41 gives 42, 9999 gives
            ' 1.
            Reg = Base.OpenRecordset("Select top 1 num_oc from " & MNube & "FEmpres", RecordsetTypeEnum.dbOpenSnapshot) : Puntero = IIf(Reg.Fields("num_oc").Value = 9999, 1, Reg.Fields("num_oc").Value + 1) : Reg.Close()
            If Principal.Tag = "x ZOCCarga" Then 'Cargando una orden de cobro. Si continua venta se hace con ZVentas
                BtContinúa.Visible = True
                MaskFecha.Text = Today
                If ZOCCarga.lbTipoPago.Text = "Facturas" Then
                    TxTotal.Text = ZOCCarga.Lb1_1.Text
                    LbValor.Text = TxTotal.Text
                ElseIf ZOCCarga.lbTipoPago.Text = "Anticipo" Then
                    TxTotal.Text = ZOCCarga.TextAnticipo.Text
                    LbValor.Text = TxTotal.Text
                Else 'es por RETIVA
                    TxTotal.Text = ZOCCarga.TextAnticipo.Text
                    LbValor.Text = Format(0, "Fixed") : BtContinúa.Enabled = False : LbValor.Enabled = False : TxRetIva_0.Enabled = False : TxRetIva_1.Enabled = False : CmDetalleIIBB.Enabled = False : TxRetIva_3.Enabled = False : MaskValor.Enabled = False : MaskRecibo.Enabled = False
                    MaskValor.Text = Puntero
                    Label12.Text = "TOTAL DEL AJUSTE:"
                End If
                ' LbProveedor holds the name in its first 60 characters and the CUIT in its last
                ' 13.
                LbCliente.Text = Trim(Strings.Left(ZOCCarga.LbProveedor.Text, 60))
                LbCuit.Text = Strings.Right(ZOCCarga.LbProveedor.Text, 13)
                ' With no values, the imputation is fixed to the first FImppag row of tipo '1', if
                ' any exists.
                If LbValor.Text = 0 Then 'Es sin valores
                    Reg = Base.OpenRecordset("Select codigo+'- '+nombre+'                                                                                                    '+cstr(me)+tipo from FImppag where tipo='1'", RecordsetTypeEnum.dbOpenSnapshot)
                    If Not Reg.EOF Then CbImppag.Enabled = False : CbImppag.Text = Reg.Fields(0).Value
                    Reg.Close()
                End If
                ' Continuing an order restores date, remarks, receipt and collector from the
                ' ContinúaOC globals. The flag is cleared so a later load starts fresh, and the
                ' where 1=2 query gives the grid its columns with no rows.
                If ContinúaOC Then
                    MaskFecha.Enabled = False : Text1.Enabled = False : MaskFecha.Text = ContinúaOCFecha : Text1.Text = ContinúaOCObs : MaskRecibo.Enabled = False : MaskRecibo.Text = ContinúaOCRecibo : CbCobrador.Text = ContinúaOCCobrador : Frame1.Enabled = False
                    ContinúaOC = False
                    LlenaDGV(StrConexion, "Select vto, valor, detalle, plaza, endosante, titular, endosable, ingreso, imputacion from " & MNube & "VValore where 1=2", DGV90)
                Else
                    LlenaDGV(StrConexion, "Select vto, valor, detalle, plaza, endosante, titular, endosable, ingreso, imputacion from " & MNube & "VValore where modulo='OC" & Strings.Right("    " & Str(Puntero), 4) & "' and dia=#" & AFechaServer(MaskFecha.Text) & "# order by vto", DGV90)
                    ' A new, non-continued order starts with no carried imputations.
                    ContinúaOCImputaciones = ""
                End If
            Else
                MaskFecha.Text = ZVentascarga.MaskFecha.Text
                TxTotal.Text = ZVentascarga.TxTotal.Text
                LbValor.Text = ZVentascarga.TxTotal.Text
                LbCliente.Text = ZVentascarga.TextProveedor.Text
                LbCuit.Text = ZVentascarga.MaskCuit.Text
                ' The exchange rate is copied only when the sale's rate is not 1.
                If ZVentascarga.TxCambio.Text <> 1 Then TxCambio.Text = ZVentascarga.TxCambio.Text
                LlenaDGV(StrConexion, "Select vto, valor, detalle, plaza, endosante, titular, endosable, ingreso, imputacion from " & MNube & "VValore where modulo='OC" & Strings.Right("    " & Str(Puntero), 4) & "' and dia=#" & AFechaServer(MaskFecha.Text) & "# order by vto", DGV90)
            End If
            Text1.Visible = True
        End If
        ' All recordsets were closed above, so the database can be released here.
        Base.Close()
        ' The grid total is the sum of the ingreso column of whatever rows were loaded.
        Lbtotal90.Text = Format(TotalizaColumnaGrid(DGV90, DGV90.Columns("DGV90ingreso").Index), "Fixed")
        Me.Text = "Orden de cobro Nº " & Str(Puntero) & " en progreso..."
    End Sub

    ''' <summary>
    ''' Comprascarga_IIBB was styled and filled during Load, so it is disposed together with this
    ''' form.
    ''' </summary>
    Private Sub ZOrdencobro_FormClosed(ByVal Sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        SaleForm(Me, True)
        Comprascarga_IIBB.Dispose()
    End Sub

    Private Sub ZOrdencobro_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 1)
    End Sub

    ''' <summary>
    ''' The form and both frames forward mouse moves so tooltips can appear over disabled controls.
    ''' </summary>
    Private Sub ZOrdencobro_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove, Frame90.MouseMove, Frame1.MouseMove
        TooltipOnDisabled(sender, e, ToolTip1, Me)
    End Sub

    Private Sub LbValor_Enter(ByVal Sender As Object, ByVal e As System.EventArgs) Handles LbValor.Enter, TxRetIva_0.Enter, TxRetIva_3.Enter, TxRetIva_2.Enter, TxRetIva_1.Enter, MaskValor.Enter, MaskFecha.Enter, MaskRecibo.Enter
        Resaltar(Sender)
    End Sub

    ''' <summary>
    ''' Convierte normalises the typed amount before it is used in the arithmetic.
    ''' </summary>
    Private Sub LbValor_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles LbValor.Validating
        LbValor.Text = Convierte(LbValor.Text, 1)
        ' Change equals the value minus the net due, which is the total less the four retentions.
        ' With value 1000, total 950 and retentions 50, 0, 0, 0, the net is 900 and the change is
        ' 100.
        If CbImppag.Enabled Then LbVuelto.Text = Format(LbValor.Text - (TxTotal.Text - TxRetIva_0.Text - TxRetIva_1.Text - TxRetIva_2.Text - TxRetIva_3.Text), "Fixed")
    End Sub

    ''' <summary>
    ''' ControlFecha runs first; the period and future-date checks only run when it accepts the
    ''' date.
    ''' </summary>
    Private Sub MaskFecha_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MaskFecha.Validating
        Dim Opción As MsgBoxResult
        e.Cancel = ControlFecha(MaskFecha, ToolTip1, "")
        If Not e.Cancel Then
            ' Non-Super users cannot use a closed-period date unless both the value and the total
            ' are zero.
            If MaskFecha.Text <= Limited And (LbValor.Text <> 0 Or TxTotal.Text <> 0) And Not Super Then 'Solo SUPER puede ver datos de mes cerrado
                MuestraTooltip("La fecha pertenece a un período cerrado.", Sender, 1) : e.Cancel = True : Resaltar(MaskFecha)
            End If
            ' A date on or after Caducadi needs confirmation; this prompt still appears even when
            ' the closed-period check has already cancelled.
            If Not MaskFecha.Text < Caducadi Then
                Opción = MsgBox("¿Está seguro que desea ingresar esta fecha de cobro?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information)
                If Opción = MsgBoxResult.No Then e.Cancel = True : Resaltar(MaskFecha)
            End If
        End If
    End Sub

    Private Sub MaskValor_TextChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MaskValor.TextChanged
        ' Tipo 3 imputations need a value number, so a blank one is painted LightCoral.
        If Val(Strings.Right(CbImppag.Text, 1)) = 3 Then MaskValor.BackColor = IIf(Trim(MaskValor.Text) = "", Color.LightCoral, SystemColors.Window)
    End Sub

End Class
