' Prepares the purchase-voucher form when it opens, for a new load, a Modifica or a Copia as held
' in LbABM. It fills the lookup combos and defaults. For Modifica or Copia it reads every field of
' the row selected in Ivacompras.DGV, plus related stock, customs, payment and detail rows,
' through a DAO connection from ConectarBD. The period flags Cierre, ReCierre, CierreIVA and
' Limite decide which months are offered and which controls stay locked. The stock table named
' after UID is created empty here and, for Modifica or Copia, filled with the voucher's stock
' lines.
Imports DAO


Partial Class ComprasCarga
    Inherits System.Windows.Forms.Form

    Private Sub ComprasCarga_Load(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Rm1 holds each one-row lookup in turn and is closed before it is reused; Rm2 is used
        ' only for the payment lookup.
        Dim Rm1 As Recordset, Rm2 As Recordset
        Dim Ri As Database

        Cursor.Current = Cursors.WaitCursor

        ' Permisos de Uso/Impresión
        Icon = IconoDe(Principal.TSBComprasCarga.Image)
        If Not Liberado Then NoLiberado(Command1, Me, ToolTip1, 0)

        ' Making Principal the owner keeps this form in front of the main window and minimizes it
        ' along with it.
        Me.Owner = Principal

        AjustaFondo(Me, LetraGrande, True)

        'Proveedores
        LlenaAutocomplete(AutoCompleteDetalle, "Select TOP 100 proveedor from " & MNube & "CCompras where cuit='00-00000000-0' group by proveedor order by count(*) desc")
        ' Suggestions are the 100 supplier names used most often with the generic CUIT
        ' 00-00000000-0, ordered by how many purchases carry each name.
        TextProveedor.AutoCompleteCustomSource = AutoCompleteDetalle

        'Llena el Mes
        If (Not Cierre Or Not ReCierre) And LbABM.Text <> "Copia" Then
            ' When Cierre or ReCierre is off and the voucher is not a copy, only the current
            ' period Controlt/Controli is offered and the month combo is locked.
            ComboMes.Items.Add(Controlt & "          " & Controli)
            ComboMes.Enabled = False
        Else
            ' With Super set the current period is also offered; the loop then adds the months
            ' after CierreIVA and before Caduca.
            If Super Then ComboMes.Items.Add(Controlt & "          " & Controli)
            For i = CierreIVA + 1 To Caduca - 1
                ' Periods are yyyymm numbers, so passing month 12 adds 88 to reach January of the
                ' next year: 202313 + 88 = 202401. The loop's own step then continues from there.
                If Strings.Right(i, 2) > 12 Then i += 88
                ' The jump can land at or past Caduca, so the loop stops here rather than adding a
                ' month beyond the range.
                If i > Caduca - 1 Then Exit For
                ' Each item shows mm/yyyy, ten spaces and the raw yyyymm, so 202401 becomes
                ' "01/2024" followed by 202401. The items are selected later by building this same
                ' text.
                ComboMes.Items.Add(Strings.Right(i, 2) & "/" & Strings.Left(i, 4) & "          " & i)
            Next
        End If
        ComboMes.Text = Controlt & "          " & Controli

        'Lista de Imputaciones
        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from CCuenta where usa=1 order by codigo", CbImp, 0, False)

        'Lista de Sucursales
        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from FSucurs where usa=1 order by codigo", CbSuc, 2, False)

        ' Lista de Monedas
        LlenaCombo(StrConexion, "Select cstr(codigo)+'- '+nombre+'                                                                                                    '+cstr(valor) from VMonedas where usa=1 order by codigo", ComboMoneda, 1, False)
        ' Each currency item ends in its rate after 100 padding spaces. Taking the last 20
        ' characters and trimming them leaves only the rate of the currency the combo shows.
        TxCambio.Text = Trim(Strings.Right(ComboMoneda.Text, 20))

        'Activa Proveedores
        TextProveedor.Enabled = False

        ' Llena Fecha
        If Today > Controld Then MaskFecha.Text = "01/" & Controlt Else MaskFecha.Text = Today

        ' Conecta Base
        If CatStock = 1 Then
            CmStock.Visible = True
            Ri = ConectarBD(MiRuta)
            ' SELECT INTO with WHERE 1=2 copies the column layout but no rows, which gives this
            ' user an empty stock table named after UID.
            Ri.Execute("Select date() as FECHA, cdbl(0) as CANTIDAD, '' as CODIGO, NOMBRE as Detalle, cdbl(0) as IMPORTE, cdbl(0) as TOTAL, '' as NUMERO, '' as depósito into " & UID & "St from " & MNube & "VCodigo where 1=2")
            Ri.Close()
        End If

        ' Activa Textbox Barras
        If Lector = 1 Then TextBarras.TabStop = True

        ' Defaults
        MaskCuotas.Text = "1  "
        MaskGracia.Text = "0  "
        MaskLapso.Text = "0  "
        MaskDifiere.Text = "0  "
        ' Litres default to zero written with the separator Sep, for example 0,00 when Sep is a
        ' comma.
        TxLitros.Text = "0" & Sep & "00"
        If DetalleCompras = 1 Then
            CmDetalleIIBB.Enabled = True
            ' In detail mode TextNeto_3, which holds the DGVIBPerc value, is not typed in
            ' directly, and CmDetalleIIBB is enabled instead.
            TextNeto_3.Enabled = False
        End If


        ' Situaciones especiales
        If LbABM.Text = "Modifica" Or LbABM.Text = "Copia" Then
            ' For an existing voucher the type list holds only the types whose tipo is 0 or below.
            LlenaCombo(StrConexion, "Select codigo+'- '+nombre as C1 from vtipoco where tipo<=0 order by codigo", CbTC, 0, False)
            Ri = ConectarBD(MiRuta)
            'Cuando modifica trae el stock
            If CatStock = 1 Then
                ' Copies the voucher's stock lines into the UID table. Each line is joined to
                ' VCodigo by grupo plus codigo, and its depósito is labelled "code- name". Key
                ' values have their apostrophes doubled to fit the quoted literals.
                Ri.Execute("Insert into [" & UID & "St] Select detalle, cantidad, fecha, " & MNube & "sstock.codigo as codigo, importe, cantidad*importe as total, numero, " & MNube & "sstock.depósito+'- '+FSucurs.nombre as depósito from " & MNube & "SStock, " & MNube & "VCodigo, FSucurs where " & MNube & "sstock.depósito=FSucurs.codigo and " & MNube & "SStock.codigo=" & MNube & "VCodigo.grupo+" & MNube & "VCodigo.codigo and cuit='" & Replace(Ivacompras.DGV.Item("DGVCuit", Ivacompras.DGV.CurrentRow.Index).Value.ToString, "'", "''") & "' and tipo_compr='" & Replace(Ivacompras.DGV.Item("DGVTipocompr", Ivacompras.DGV.CurrentRow.Index).Value.ToString, "'", "''") & "' and nrofact='" & Replace(Ivacompras.DGV.Item("DGVNumero", Ivacompras.DGV.CurrentRow.Index).Value.ToString, "'", "''") & "'")
                ' Lines with codigo 9999999999 have no VCodigo row, so this second insert brings
                ' them in joined only to FSucurs.
                Ri.Execute("Insert into [" & UID & "St] Select detalle, cantidad, fecha, " & MNube & "sstock.codigo as codigo, importe, cantidad*importe as total, numero, " & MNube & "sstock.depósito+'- '+FSucurs.nombre as depósito from " & MNube & "SStock, FSucurs where " & MNube & "sstock.depósito=FSucurs.codigo and " & MNube & "sstock.codigo='9999999999' and cuit='" & Replace(Ivacompras.DGV.Item("DGVCuit", Ivacompras.DGV.CurrentRow.Index).Value.ToString, "'", "''") & "' and tipo_compr='" & Replace(Ivacompras.DGV.Item("DGVTipocompr", Ivacompras.DGV.CurrentRow.Index).Value.ToString, "'", "''") & "' and nrofact='" & Replace(Ivacompras.DGV.Item("DGVNumero", Ivacompras.DGV.CurrentRow.Index).Value.ToString, "'", "''") & "'")
            End If
            If LbABM.Text = "Modifica" Then
                Text = "Modificación de comprobante de compra o gasto"
                Frame1.Visible = False
            End If
            MaskFecha.Text = Ivacompras.DGV.Item("DGVDia", Ivacompras.DGV.CurrentRow.Index).Value.ToString
            MaskCuit.Text = Ivacompras.DGV.Item("DGVCuit", Ivacompras.DGV.CurrentRow.Index).Value
            ' The generic CUIT carries a typed supplier name, so the name box is opened and the
            ' type combo is locked.
            If MaskCuit.Text = "00-00000000-0" Then
                CbTC.Enabled = False
                TextProveedor.Enabled = True
            End If
            Rm1 = Ri.OpenRecordset("Select * from vtipoco where codigo='" & Replace(Ivacompras.DGV.Item("DGVTipocompr", Ivacompras.DGV.CurrentRow.Index).Value.ToString, "'", "''") & "'", RecordsetTypeEnum.dbOpenSnapshot)
            ' Rebuilds the "code- name" text that LlenaCombo placed in CbTC, so the saved type
            ' gets selected.
            CbTC.Text = Ivacompras.DGV.Item("DGVTipocompr", Ivacompras.DGV.CurrentRow.Index).Value.ToString + "- " + Rm1!nombre
            Rm1.Close()
            Rm1 = Ri.OpenRecordset("Select * from CCuenta where codigo='" & Replace(Ivacompras.DGV.Item("DGVImputacion", Ivacompras.DGV.CurrentRow.Index).Value.ToString, "'", "''") & "'", RecordsetTypeEnum.dbOpenSnapshot)
            ' An account with usa=0 was left out of the list loaded above. It is added first so
            ' the saved imputation can still be shown and selected.
            If Rm1!usa = 0 Then CbImp.Items.Add(Ivacompras.DGV.Item("DGVImputacion", Ivacompras.DGV.CurrentRow.Index).Value.ToString + "- " + Rm1!nombre)
            CbImp.Text = Ivacompras.DGV.Item("DGVImputacion", Ivacompras.DGV.CurrentRow.Index).Value.ToString + "- " + Rm1!nombre
            Rm1.Close()
            Rm1 = Ri.OpenRecordset("Select * from FSucurs where codigo='" & Replace(Ivacompras.DGV.Item("DGVSucursal", Ivacompras.DGV.CurrentRow.Index).Value.ToString, "'", "''") & "'", RecordsetTypeEnum.dbOpenSnapshot)
            ' The same applies to a sucursal with usa=0: it is added to the list before being
            ' selected.
            If Rm1!usa = 0 Then CbSuc.Items.Add(Ivacompras.DGV.Item("DGVSucursal", Ivacompras.DGV.CurrentRow.Index).Value.ToString + "- " + Rm1!nombre)
            CbSuc.Text = Ivacompras.DGV.Item("DGVSucursal", Ivacompras.DGV.CurrentRow.Index).Value.ToString + "- " + Rm1!nombre
            Rm1.Close()
            ' A copy is registered in the active period, as a new voucher is. If selecting the period
            ' fails, the catch adds the voucher's own period, selects it and locks the month.
            Try
                If LbABM.Text = "Copia" Then ComboMes.Text = Controlt & "          " & Controli _
                    Else ComboMes.Text = Strings.Right(Ivacompras.DGV.Item("DGVSubdiario", Ivacompras.DGV.CurrentRow.Index).Value.ToString, 2) & "/" & Strings.Left(Ivacompras.DGV.Item("DGVSubdiario", Ivacompras.DGV.CurrentRow.Index).Value.ToString, 4) & "          " & Ivacompras.DGV.Item("DGVSubdiario", Ivacompras.DGV.CurrentRow.Index).Value.ToString
            Catch
                ComboMes.Items.Add(Strings.Right(Ivacompras.DGV.Item("DGVSubdiario", Ivacompras.DGV.CurrentRow.Index).Value.ToString, 2) & "/" & Strings.Left(Ivacompras.DGV.Item("DGVSubdiario", Ivacompras.DGV.CurrentRow.Index).Value.ToString, 4) & "          " & Ivacompras.DGV.Item("DGVSubdiario", Ivacompras.DGV.CurrentRow.Index).Value.ToString)
                ComboMes.Text = Strings.Right(Ivacompras.DGV.Item("DGVSubdiario", Ivacompras.DGV.CurrentRow.Index).Value.ToString, 2) & "/" & Strings.Left(Ivacompras.DGV.Item("DGVSubdiario", Ivacompras.DGV.CurrentRow.Index).Value.ToString, 4) & "          " & Ivacompras.DGV.Item("DGVSubdiario", Ivacompras.DGV.CurrentRow.Index).Value.ToString
                ComboMes.Enabled = False
            End Try
            ' Called directly so that whatever depends on the month reacts to the period set
            ' above, as it would after a user selection.
            ComboMes_SelectedIndexChanged(Nothing, New System.EventArgs())
            TextProveedor.Text = Ivacompras.DGV.Item("DGVProveedor", Ivacompras.DGV.CurrentRow.Index).Value.ToString
            ' A copy keeps an empty number. A modification pads the saved number to the 13
            ' characters of the mask.
            If LbABM.Text <> "Copia" Then MaskNumero.Text = Strings.Left(Ivacompras.DGV.Item("DGVNumero", Ivacompras.DGV.CurrentRow.Index).Value.ToString & "             ", 13)
            Rm1 = Ri.OpenRecordset("Select * from VMonedas where codigo=" & Ivacompras.DGV.Item("DGVMoneda", Ivacompras.DGV.CurrentRow.Index).Value.ToString, RecordsetTypeEnum.dbOpenSnapshot)
            ' Rebuilt with the same 100 padding spaces used by the currency list, so the text
            ' matches an item.
            ComboMoneda.Text = CStr(Rm1!codigo) & "- " & Rm1!nombre & "                                                                                                    " & CStr(Rm1!valor)
            Rm1.Close()
            ' Uses the saved exchange rate, or 1 when none was stored.
            TxCambio.Text = IIf(Ivacompras.DGV.Item("DGVC1", Ivacompras.DGV.CurrentRow.Index).Value.ToString = "", 1, Ivacompras.DGV.Item("DGVC1", Ivacompras.DGV.CurrentRow.Index).Value.ToString)
            ' The net in the voucher's currency is the stored local net divided by the rate: 1000
            ' / 4 gives 250.00. TxNeto keeps the local amount.
            TextNeto_0.Text = Format(Ivacompras.DGV.Item("DGVNeto", Ivacompras.DGV.CurrentRow.Index).Value.ToString / TxCambio.Text, "Fixed")
            TxNeto.Text = Ivacompras.DGV.Item("DGVNeto", Ivacompras.DGV.CurrentRow.Index).FormattedValue
            CmStock.Tag = Ivacompras.DGV.Item("DGVNeto", Ivacompras.DGV.CurrentRow.Index).FormattedValue 'Ojo con Usd!
            TextNeto_1.Text = Ivacompras.DGV.Item("DGVIvaRI", Ivacompras.DGV.CurrentRow.Index).FormattedValue
            TextNeto_2.Text = Ivacompras.DGV.Item("DGVIvaPerc", Ivacompras.DGV.CurrentRow.Index).FormattedValue
            TextNeto_3.Text = Ivacompras.DGV.Item("DGVIBPerc", Ivacompras.DGV.CurrentRow.Index).FormattedValue
            TextNeto_4.Text = Ivacompras.DGV.Item("DGVGciaPerc", Ivacompras.DGV.CurrentRow.Index).FormattedValue
            TextNeto_5.Text = Ivacompras.DGV.Item("DGVOtrosPerc", Ivacompras.DGV.CurrentRow.Index).FormattedValue
            TxTotal.Text = Ivacompras.DGV.Item("DGVBruto", Ivacompras.DGV.CurrentRow.Index).FormattedValue
            ' The CAI is right-aligned in 14 characters. An empty VTO becomes the blank date mask.
            MaskCAI.Text = Strings.Right("              " & Ivacompras.DGV.Item("DGVCAI", Ivacompras.DGV.CurrentRow.Index).Value.ToString, 14)
            MaskVtoCAI.Text = IIf(Ivacompras.DGV.Item("DGVVTO", Ivacompras.DGV.CurrentRow.Index).Value.ToString = "", "  /  /    ", Ivacompras.DGV.Item("DGVVTO", Ivacompras.DGV.CurrentRow.Index).Value.ToString)
            ' These values are left-aligned and cut to three characters to fit their masks, like
            ' the defaults set earlier.
            MaskCuotas.Text = Strings.Left(Ivacompras.DGV.Item("DGVCuotas", Ivacompras.DGV.CurrentRow.Index).Value.ToString & "   ", 3)
            MaskGracia.Text = Strings.Left(Ivacompras.DGV.Item("DGVGracia", Ivacompras.DGV.CurrentRow.Index).Value.ToString & "   ", 3)
            MaskLapso.Text = Strings.Left(Ivacompras.DGV.Item("DGVLapso", Ivacompras.DGV.CurrentRow.Index).Value.ToString & "   ", 3)
            MaskDifiere.Text = Strings.Left(Ivacompras.DGV.Item("DGVDifiere", Ivacompras.DGV.CurrentRow.Index).Value.ToString & "   ", 3)
            TxLitros.Text = Ivacompras.DGV.Item("DGVLitros", Ivacompras.DGV.CurrentRow.Index).FormattedValue

            'Aduana:
            If InStr("'066'", Ivacompras.DGV.Item("DGVTipocompr", Ivacompras.DGV.CurrentRow.Index).Value.ToString) > 0 Then
                ' Customs data is read when the type code is found inside the text '066'. It is
                ' looked up by CUIT and voucher number.
                Rm1 = Ri.OpenRecordset("Select * from " & MNube & "aduana where cuit='" & Replace(Ivacompras.DGV.Item("DGVCuit", Ivacompras.DGV.CurrentRow.Index).Value.ToString, "'", "''") & "' and numero='" & Replace(Ivacompras.DGV.Item("DGVNumero", Ivacompras.DGV.CurrentRow.Index).Value.ToString, "'", "''") & "'", RecordsetTypeEnum.dbOpenSnapshot)
                If Not Rm1.EOF Then
                    ' The year, despacho and verificador are right-aligned to 2, 6 and 1
                    ' characters to fit their masks.
                    Maskañodesp.Text = Strings.Right("  " + Rm1!anio, 2)
                    CbAduana.Text = Rm1!aduana
                    CbDestinacion.Text = Rm1!destinacion
                    MaskDespacho.Text = Strings.Right("      " + Rm1!despacho, 6)
                    MaskFinDespacho.Text = Strings.Right(" " + Rm1!verificador, 1)
                    MaskFechaDespacho.Text = Rm1!fecha
                    ' Calls the Validating handler with Cancel False, as if the user had just left
                    ' the date field.
                    MaskFechaDespacho_Validating(MaskFechaDespacho, New System.ComponentModel.CancelEventArgs(False))
                End If
                Rm1.Close()
            End If

            Me.Visible = True
            ' Any MaskCuotas value other than 1 disables the single due date MaskVto and enables
            ' MaskLapso.
            If MaskCuotas.Text <> 1 Then
                MaskVto.Enabled = False
                MaskLapso.Enabled = True
            End If
            Framevtos.Visible = True

            Text1.Text = Ivacompras.DGV.Item("DGVMemo", Ivacompras.DGV.CurrentRow.Index).Value.ToString

            'Si modifica y es de cierre o de otro periodo nada puede hacerse
            If LbABM.Text <> "Copia" Then
                ' First rule, which locks everything: no Cierre while ChTodos is unchecked, or
                ' ChTodos checked and the voucher's period at or before Limite. This also locks
                ' imputation, branch, MaskDifiere and litres.
                If (Not Cierre And Ivacompras.ChTodos.CheckState = CheckState.Unchecked) Or (Ivacompras.ChTodos.CheckState And Ivacompras.DGV.Item("DGVSubdiario", Ivacompras.DGV.CurrentRow.Index).Value.ToString <= Limite) Then
                    MaskCuit.Enabled = False
                    TextProveedor.Enabled = False
                    MaskFecha.Enabled = False
                    MaskNumero.Enabled = False
                    CbTC.Enabled = False
                    CbImp.Enabled = False
                    CbSuc.Enabled = False
                    ComboMoneda.Enabled = False
                    TxCambio.Enabled = False
                    TextNeto_0.Enabled = False
                    TextNeto_1.Enabled = False
                    TextNeto_2.Enabled = False
                    TextNeto_3.Enabled = False
                    TextNeto_4.Enabled = False
                    TextNeto_5.Enabled = False
                    CmDetalleNeto.Enabled = False
                    CmDetalleIIBB.Enabled = False
                    ActivarAduana(False)
                    PoneCAI(False)
                    MaskDifiere.Enabled = False
                    TxLitros.Enabled = False
                ElseIf (Strings.Left(CbTC.Text, 3) <> "099") And ((Not ReCierre And Ivacompras.ChTodos.CheckState = CheckState.Unchecked) Or (Ivacompras.ChTodos.CheckState And Ivacompras.DGV.Item("DGVSubdiario", Ivacompras.DGV.CurrentRow.Index).Value.ToString <= CierreIVA)) Then
                    MaskCuit.Enabled = False
                    TextProveedor.Enabled = False
                    MaskFecha.Enabled = False
                    MaskNumero.Enabled = False
                    CbTC.Enabled = False
                    ComboMoneda.Enabled = False
                    TxCambio.Enabled = False
                    TextNeto_0.Enabled = False
                    TextNeto_1.Enabled = False
                    TextNeto_2.Enabled = False
                    TextNeto_3.Enabled = False
                    TextNeto_4.Enabled = False
                    TextNeto_5.Enabled = False
                    CmDetalleNeto.Enabled = False
                    CmDetalleIIBB.Enabled = False
                    ActivarAduana(False)
                    PoneCAI(False)
                    TxLitros.Enabled = False
                Else
                    'Edición de Pagos
                    Rm2 = Ri.OpenRecordset("Select * from " & MNube & "CPagos where dia=#" & AFechaServer(Ivacompras.DGV.Item("DGVDia", Ivacompras.DGV.CurrentRow.Index).Value) & "# and cuit='" & Replace(Ivacompras.DGV.Item("DGVCuit", Ivacompras.DGV.CurrentRow.Index).Value.ToString, "'", "''") & "' and proveedor='" & Replace(Ivacompras.DGV.Item("DGVProveedor", Ivacompras.DGV.CurrentRow.Index).Value.ToString, "'", "''") & "' and tipo_compr='" & Replace(Ivacompras.DGV.Item("DGVTipocompr", Ivacompras.DGV.CurrentRow.Index).Value.ToString, "'", "''") & "' and numero='" & Replace(Ivacompras.DGV.Item("DGVNumero", Ivacompras.DGV.CurrentRow.Index).Value.ToString, "'", "''") & "'", RecordsetTypeEnum.dbOpenSnapshot)
                    If Not Rm2.EOF Then
                        LbEdicion.Text = "SI"
                        MaskCuit.Enabled = False
                    End If
                    Rm2.Close()
                End If
            End If

            If DetalleCompras = 1 Then
                AjustaFondo(Comprascarga_Neto, LetraGrande, False)
                ' Lists every VAT rate with the amount already saved in CDetall for this voucher.
                ' Rates match by value, or when both are null through the -1 substitute. Unlike a
                ' new load, inactive rates are listed too, so their saved amounts appear.
                LlenaDGV(StrConexion, "Select nombre, tasa, (select " & MNube & "CDetall.importe from " & MNube & "CDetall where (VTasiva.tasa=" & MNube & "CDetall.alicuota or iif(isnull(alicuota),-1,alicuota)=iif(isnull(tasa),-1,tasa)) and cuit='" & Replace(Ivacompras.DGV.Item("DGVCuit", Ivacompras.DGV.CurrentRow.Index).Value.ToString, "'", "''") & "' and tipo_compr='" & Replace(Ivacompras.DGV.Item("DGVTipocompr", Ivacompras.DGV.CurrentRow.Index).Value.ToString, "'", "''") & "' and numero='" & Replace(Ivacompras.DGV.Item("DGVNumero", Ivacompras.DGV.CurrentRow.Index).Value.ToString, "'", "''") & "') as importe from VTasiva order by tasa", Comprascarga_Neto.DGV, False)
                ' Runs the grid's CellValidated handler once on the current cell, as if that cell
                ' had just been validated after loading.
                Comprascarga_Neto.DGV_CellValidated(Comprascarga_Neto.DGV, New DataGridViewCellEventArgs(Comprascarga_Neto.DGV.CurrentCell.ColumnIndex, Comprascarga_Neto.DGV.CurrentRow.Index))

                AjustaFondo(Comprascarga_IIBB, LetraGrande, False)
                ' Lists the Convenio Mult. jurisdictions from DGR, naming each from character 16
                ' of detalle. A blank code is shown as 913 and matches perceptions saved under
                ' 913.
                LlenaDGV(StrConexion, "Select mid(detalle, 16) as nombre, iif(codigo='   ','913',codigo) as tasa, (select " & MNube & "CPercIIBB.importe from " & MNube & "CPercIIBB where (dgr.codigo=" & MNube & "CPercIIBB.jurisdiccion or (dgr.codigo='   ' and " & MNube & "CPercIIBB.jurisdiccion='913')) and cuit='" & Replace(Ivacompras.DGV.Item("DGVCuit", Ivacompras.DGV.CurrentRow.Index).Value.ToString, "'", "''") & "' and tipo_compr='" & Replace(Ivacompras.DGV.Item("DGVTipocompr", Ivacompras.DGV.CurrentRow.Index).Value.ToString, "'", "''") & "' and numero='" & Replace(Ivacompras.DGV.Item("DGVNumero", Ivacompras.DGV.CurrentRow.Index).Value.ToString, "'", "''") & "') as importe from DGR where instr(detalle,'Convenio Mult.')>0 order by codigo", Comprascarga_IIBB.DGV, False)
                Comprascarga_IIBB.DGV_CellValidated(Comprascarga_IIBB.DGV, New DataGridViewCellEventArgs(Comprascarga_IIBB.DGV.CurrentCell.ColumnIndex, Comprascarga_IIBB.DGV.CurrentRow.Index))
            End If
            ' The connection is closed only after every lookup for Modifica or Copia is done.
            Ri.Close()
        Else
            If DetalleCompras = 1 Then
                AjustaFondo(Comprascarga_Neto, LetraGrande, False)
                ' A new voucher lists only active rates and the same jurisdictions, each with a
                ' zero amount.
                LlenaDGV(StrConexion, "Select nombre, tasa, cdbl(0) as importe from VTasiva where usa=1 order by tasa", Comprascarga_Neto.DGV, False)
                AjustaFondo(Comprascarga_IIBB, LetraGrande, False)
                LlenaDGV(StrConexion, "Select mid(detalle, 16) as nombre, iif(codigo='   ','913',codigo) as tasa, cdbl(0) as importe from DGR where instr(detalle,'Convenio Mult.')>0 order by codigo", Comprascarga_IIBB.DGV, False)
            End If
        End If
        ' Once loaded, a copy is treated as a new load, Carga.
        If LbABM.Text = "Copia" Then LbABM.Text = "Carga"
    End Sub

End Class
