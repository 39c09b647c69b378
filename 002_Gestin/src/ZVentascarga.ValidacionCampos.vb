' Runs the closing, list-click and field-validation events of the sales voucher entry form.
' Closing asks before abandoning a voucher in progress, deletes detail rows that have no voucher
' type and drops the working table named by UID. Validating the CUIT loads the customer. It
' rebuilds the voucher-type combo when the customer type changes and reloads the customer's
' pending delivery notes into List1 when the CUIT differs from UltCUIT. Clicking List1 rebuilds
' the delivery-note rows of the UID table, then refreshes the grid and totals. The date,
' installment, grace and lapse validators keep the due date and lapse consistent.
Imports DAO
Partial Friend Class ZVentascarga
    Inherits System.Windows.Forms.Form

    Private Sub ZVentascarga_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The question is asked only when not modifying, the CUIT mask is filled, Registra is
        ' visible or the second tab is selected, and CbPresup is hidden. Answering No cancels the
        ' close before any database work runs.
        If LbABM.Text <> "Modifica" And MaskCuit.Text <> "  -        - " And (Registra.Visible Or SSTab1.SelectedIndex = 1) And CbPresup.Visible = False Then
            If MsgBox("¿Desea abandonar la registración de este comprobante?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                e.Cancel = True
                Exit Sub
            End If
        End If
        ' Mono raises FormClosed at the end of a hidden dialog (Registra_Click) only when it has a result.
        If Modal And Type.GetType("Mono.Runtime") IsNot Nothing Then DialogResult = DialogResult.Cancel
        Cursor.Current = Cursors.WaitCursor
        Dim Bd As Database = ConectarBD(MiRuta)
        ' Removes VDetall rows whose tipo_compr is null, which are detail lines not attached to
        ' any voucher.
        Bd.Execute("Delete from " & MNube & "VDetall where isnull(tipo_compr)", RecordsetOptionEnum.dbSeeChanges)
        'Al cerrar el form me aseguro que la tabla temp0 no se ha creado sin que se llene. Error que suele ocurrir.
        On Error Resume Next
        Bd.Execute("Drop table " & UID)
        Bd.Close()
    End Sub

    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a quoted SQL literal. Convert.ToString
    ''' turns Nothing or DBNull into an empty string.
    ''' </summary>
    Private Shared Function Comillas(Valor As Object) As String
        Return Convert.ToString(Valor).Replace("'", "''")
    End Function

    Private Sub ZVentascarga_FormClosed(Sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        SaleForm(Me, True)
    End Sub

    Private Sub ZVentascarga_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 1)
    End Sub

    Private Sub ZVentascarga_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove, _SSTab1_TabPage0.MouseMove, _SSTab1_TabPage1.MouseMove
        TooltipOnDisabled(sender, e, ToolTip1, Me)
    End Sub

    Private Sub LbDesc_Change() Handles LbDescCl.TextChanged
        ' The label text is compared numerically. Negative values show green and zero or positive
        ' values show red.
        If LbDescCl.Text < 0 Then
            LbDescCl.ForeColor = Color.Green
        Else
            LbDescCl.ForeColor = Color.Red
        End If
    End Sub

    Private Sub List1_Click(sender As Object, e As EventArgs) Handles List1.Click
        ' The filter starts as an always-false term so each selected delivery note can be appended
        ' with OR. With nothing selected, the inserts below add no rows.
        Dim Where As String = "1=2"
        Cursor.Current = Cursors.WaitCursor
        ' Takes the item under the mouse, i.e. the one just clicked, rather than the list's
        ' current index.
        Dim Idx As Integer = List1.IndexFromPoint(List1.PointToClient(MousePosition))
        If Idx <> ListBox.NoMatches Then
            ' Item text is built at the end of MaskCuit_Validating as date, " N° ", number.
            ' Characters 7-10 and 4-5 give year then month as one yyyymm number, compared with the
            ' last six characters of ComboMes. The check applies only when the click selected the
            ' item, so a later note cannot be added but can still be removed.
            If Val(Mid(CStr(List1.Items(Idx)), 7, 4) & Mid(CStr(List1.Items(Idx)), 4, 2)) > Val(Strings.Right(ComboMes.Text, 6)) And List1.GetSelected(Idx) Then
                List1.SetSelected(Idx, False)
                DGV.Focus()
                MuestraTooltipUnico("Imposible imputar un remito de un período posterior al comprobante de la venta.", sender, ToolTip1, 1)
                Exit Sub
            End If
        End If
        LlenaTabla()
        For i = 0 To List1.Items.Count - 1
            ' The delivery-note number starts at character 15 of the item text, after the
            ' ten-character date and the four-character separator.
            If List1.GetSelected(i) Then Where = Where & " or numero='" & Comillas(Mid(CStr(List1.Items(i)), 15, 13)) & "'"
        Next
        Dim bd As Database = ConectarBD(MiRuta)
        Dim r As Recordset
        ' Drops only rows that came from delivery notes, so reinserting them cannot duplicate
        ' lines. Rows with a null remito are kept.
        bd.Execute("Delete from " & UID & " where not isnull(remito)", RecordsetOptionEnum.dbSeeChanges)
        ' Matches stock rows to VCodigo on grupo+codigo and takes the rate from VCodigo. The
        ' computed columns chain: price 100 and quantity 2 give importe 200, then iva 21 gives
        ' montoiva 42 and montototal 242.
        bd.Execute("Insert into " & UID & " Select " & MNube & "sstock.numero as remito, cantidad," & MNube & "sstock.codigo as codigo," & MNube & "sstock.detalle as detalle, precio as unitario, " & MNube & "VCodigo.iva as iva, precio*cantidad as importe, importe*iva/100 as montoiva, importe+montoiva as montototal, 0 as orden, depósito from " & MNube & "SStock, " & MNube & "VCodigo where " & MNube & "sstock.codigo=" & MNube & "VCodigo.grupo+" & MNube & "VCodigo.codigo and cuit='" & Comillas(MaskCuit.Text) & "' and tipo=2 and (" & Where & ")")
        ' Rows with code '9999999999' have no VCodigo match, so they use the stock row's importe
        ' as unit price and the global TasaIVA as rate.
        bd.Execute("Insert into " & UID & " Select " & MNube & "sstock.numero as remito, cantidad, '9999999999' as codigo, detalle as detalle," & MNube & "sstock.importe as unitario, " & Invierte(TasaIVA) & " as iva," & MNube & "sstock.importe*cantidad as importe, importe*" & Invierte(TasaIVA) & "/100 as montoiva, importe+montoiva as montototal, 0 as orden, depósito from " & MNube & "SStock where codigo='9999999999' and cuit='" & Comillas(MaskCuit.Text) & "' and tipo=2 and (" & Where & ")")
        If LbABM.Text = "Modifica" Then 'siempre devuelve los valores al original
            ' The working table holds the note number in column remito, so the filter is rewritten
            ' from numero.
            r = bd.OpenRecordset("Select * from " & UID & " where " & Replace(Where, "numero", "remito"), RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges)
            Do Until r.EOF
                ' Matches a saved detail line of the voucher selected in ZIvaventas' grid by type,
                ' number, code and quantity. Unmatched rows keep the stock prices.
                Dim s As Recordset = bd.OpenRecordset("Select * from " & MNube & "VDetall where tipo_compr='" & Comillas(ZIvaventas.DGV("DGVTipoCompr", ZIvaventas.DGV.CurrentRow.Index).Value) & "' and numero='" & Comillas(ZIvaventas.DGV("DGVNumero", ZIvaventas.DGV.CurrentRow.Index).Value) & "' and codigo='" & Comillas(r.Fields("codigo").Value) & "' and cantidad=" & Invierte(r.Fields("cantidad").Value), RecordsetTypeEnum.dbOpenSnapshot)
                If Not s.EOF Then
                    r.Edit()
                    r.Fields("unitario").Value = s.Fields("unitario").Value
                    r.Fields("importe").Value = s.Fields("importe").Value
                    r.Fields("iva").Value = s.Fields("iva").Value
                    ' Tax and total are recomputed from the saved importe and iva rather than
                    ' copied.
                    r.Fields("montoiva").Value = s.Fields("importe").Value * s.Fields("iva").Value / 100
                    r.Fields("montototal").Value = s.Fields("importe").Value * s.Fields("iva").Value / 100 + s.Fields("importe").Value
                    r.Update()
                End If
                r.MoveNext()
                s.Close()
            Loop
            r.Close()
        End If
        bd.Close()
        ' Grid rows come out by orden, then remito. Every inserted note row has orden 0.
        LlenaDGV(StrConexion, "Select cantidad, codigo, detalle, unitario, format(" & UID & ".iva,'Fixed') as iva, remito, importe, montoiva, montototal, orden, depósito from " & UID & " order by orden, remito", DGV, True)
        DGV.Focus()
        ' Positions the grid using the number of the list's current item, cut at the same offset
        ' as above.
        If List1.Text <> "" Then Ubicarse(6, 0, True, DGV, Mid(List1.Text, 15, 13), 0, "", 0, "", 0, "")
        CalculaTotalesGrid()
    End Sub

    Private Sub MaskCuit_TextChanged(Sender As Object, e As EventArgs) Handles MaskCuit.TextChanged
        ' An empty mask (only separators) marks the field in coral.
        MaskCuit.BackColor = IIf(MaskCuit.Text = "  -        - ", Color.LightCoral, SystemColors.Window)
    End Sub

    Private Sub MaskCuit_Enter(Sender As Object, e As EventArgs) Handles MaskCuit.Enter
        Resaltar(MaskCuit)
    End Sub

    Sub MaskCuit_Validating(Sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MaskCuit.Validating
        ' Keeps the previous customer type so the voucher-type combos are rebuilt only when it
        ' changes.
        Dim ClAux As String = LbTP.Text
        If MaskCuit.Text = "  -        - " Then
            TextProveedor.Enabled = False
            TextProveedor.Text = ""
            CbTC.Enabled = False
        Else
            CbTC.Enabled = True
            ' The all-zero CUIT is a final consumer: type CF, no surcharge, notes, IB perception
            ' button or discount frame.
            If MaskCuit.Text = "00-00000000-0" Then
                If TextProveedor.Text = "" Then TextProveedor.Text = "-- CONSUMIDOR FINAL --"
                OptionOP.Checked = True
                LbTP.Text = "CF"
                LbDescCl.Text = Format(0, "Fixed")
                LbObs.Text = ""
                BtPercIB.Visible = False
                FrameDesc.Visible = False
                ' With Check1 unchecked the name is typed by hand, and the second tab opens only
                ' when Factura is positive.
                If Check1.CheckState = 0 Then
                    TextProveedor.Enabled = True
                    If Visible Then TextProveedor.Focus()
                    If Factura > 0 Then SSTab1.TabPages(1).Enabled = True
                    CmIr.Enabled = True
                End If
            Else
                Dim CCC As Database
                Dim MCC As Recordset
                TextProveedor.Enabled = False
                FrameDesc.Visible = True
                If PerIB = 1 Then BtPercIB.Visible = True
                CCC = ConectarBD(MiRuta)
                ' Joins the customer with its price list, so a customer whose lista has no VLista
                ' row counts as not found.
                MCC = CCC.OpenRecordset("Select proveedor, tipo_prove, lista, nombre, formula, Vto_CI, recargo, vende, cmemo, codigo, PercIB from " & MNube & "VCuit, " & MNube & "VLista where " & MNube & "vcuit.lista=" & MNube & "vlista.codigo and cuit='" & Comillas(MaskCuit.Text) & "'", RecordsetTypeEnum.dbOpenSnapshot)
                If MCC.EOF Then
                    ' Both are closed before the registration dialog opens.
                    MCC.Close()
                    CCC.Close()
                    ' An unknown but well-formed CUIT opens ZClientesaltas, which is expected to
                    ' fill TextProveedor. An empty name afterwards keeps focus here.
                    If Validacuit(MaskCuit, ToolTip1, True) Then
                        TextProveedor.Text = ""
                        ZClientesaltas.Lbmotivo.Text = "alta x comprobante"
                        ZClientesaltas.ShowDialog()
                        If TextProveedor.Text = "" Then      'Ya se canceló,eligió CF o funciona el teléfono como búsqueda.
                            e.Cancel = True
                            CbTC.Enabled = False
                        Else
                            If SSTab1.TabCount > 1 Then
                                SSTab1.TabPages(1).Enabled = True
                                CmIr.Enabled = True
                            End If
                        End If
                    Else
                        ' A malformed CUIT cancels validation and reselects the field's text.
                        e.Cancel = True
                        MaskCuit_Enter(MaskCuit, New System.EventArgs)
                        MaskCuit.BackColor = Color.LightCoral
                        CbTC.Enabled = False
                    End If
                Else
                    If WSConsultaPadron = 1 And Me.CanFocus Then ProcesarConstancia(MaskCuit.Text, "ZVentascarga", MCC.Fields("Vto_CI").Value.ToString)
                    TextProveedor.Text = MCC.Fields("proveedor").Value
                    ' The salesperson combo is filled only when vende is neither null nor empty.
                    If Not IsDBNull(MCC.Fields("vende").Value) Then
                        If MCC.Fields("VENDE").Value <> "" Then
                            Dim o As Recordset
                            o = CCC.OpenRecordset("Select codigo+'- '+nombre from VVende where codigo='" & Comillas(MCC.Fields("vende").Value) & "'", RecordsetTypeEnum.dbOpenSnapshot)
                            CbVen.Text = o.Fields(0).Value
                            o.Close()
                        End If
                    End If
                    LbTP.Text = MCC.Fields("tipo_prove").Value
                    ' Frame1.Tag makes the cash/account default apply once. Later CUIT changes
                    ' keep the user's choice: OptionCC when VtaCdo is 0, otherwise OptionOP.
                    If Frame1.Tag <> "Ya eligió" Then
                        If VtaCdo = 0 Then OptionCC.Checked = True Else OptionOP.Checked = True
                        Frame1.Tag = "Ya eligió"
                    End If
                    LbObs.Text = MCC.Fields("cmemo").Value.ToString
                    ' The formatted surcharge is also kept in DescuentoCl.
                    LbDescCl.Text = Format(MCC.Fields("recargo").Value, "Fixed") : DescuentoCl = LbDescCl.Text
                    ' With PerIB at 0 the customer's perception rate is replaced by 0.
                    LbPercIB.Text = IIf(PerIB = 0, 0, MCC.Fields("PercIB").Value)
                    ' Shows code, name and formula, then a long run of spaces and a second copy of
                    ' formula.
                    CbLista.Text = CStr(MCC.Fields("codigo").Value) & "- " + MCC.Fields("nombre").Value + " (" + MCC.Fields("formula").Value + ")" + "                                                                                                    " + MCC.Fields("formula").Value
                    ' Command6.Tag holds Vto_CI, or the empty date mask when it is null.
                    Command6.Tag = IIf(IsDBNull(MCC.Fields("Vto_CI").Value), "  /  /    ", MCC.Fields("Vto_CI").Value)
                    MCC.Close()
                    CCC.Close()
                    If Factura > 0 And SSTab1.TabPages.Count > 1 Then SSTab1.TabPages(1).Enabled = True
                    CmIr.Enabled = True
                    If Visible Then
                        If Me.Tag = "Presup" Then
                            MaskNumero.Enabled = True
                            MaskNumero.Focus()
                        End If
                    End If
                End If
            End If
        End If
        ' When the customer type changed outside a budget, point of sale, branch and number are
        ' cleared and disabled until a voucher type is chosen again.
        If LbTP.Text <> ClAux And Me.Tag <> "Presup" Then
            CbTC.Items.Clear()
            CbPV.Items.Clear()
            CbPV.Enabled = False
            CbPV.BackColor = Color.LightCoral
            CbSuc.Items.Clear()
            CbSuc.Enabled = False
            CbSuc.BackColor = Color.LightCoral
            MaskNumero.Text = "        "
            MaskNumero.Enabled = False

            ' With CatIva 1, condition 1 goes to RI customers and, when Controli exceeds 202106,
            ' also to RS, while the rest get 2. Condition 0 always passes. Otherwise only
            ' condition 3 is offered.
            If CatIva = 1 Then
                If Controli > 202106 Then
                    LlenaCombo(StrConexion, "Select distinct vtipoco.codigo+'- '+vtipoco.nombre from Vtipoco, VPVtas, FSucurs where VPVtas.usa=1 and (FSucurs.codigo=VPVtas.sucursal or VPVtas.sucursal='') and vtipoco.codigo=VPVtas.tipocomp and (condicion=" & IIf(LbTP.Text = "RI" Or LbTP.Text = "RS", 1, 2) & " or condicion=0) group by vtipoco.codigo+'- '+vtipoco.nombre order by vtipoco.codigo+'- '+vtipoco.nombre", CbTC, 1, False)
                Else
                    LlenaCombo(StrConexion, "Select distinct vtipoco.codigo+'- '+vtipoco.nombre from Vtipoco, VPVtas, FSucurs where VPVtas.usa=1 and (FSucurs.codigo=VPVtas.sucursal or VPVtas.sucursal='') and vtipoco.codigo=VPVtas.tipocomp and (condicion=" & IIf(LbTP.Text = "RI", 1, 2) & " or condicion=0) group by vtipoco.codigo+'- '+vtipoco.nombre order by vtipoco.codigo+'- '+vtipoco.nombre", CbTC, 1, False)
                End If
            Else
                LlenaCombo(StrConexion, "Select vtipoco.codigo+'- '+vtipoco.nombre from Vtipoco, VPVtas, FSucurs where VPVtas.usa=1 and (FSucurs.codigo=VPVtas.sucursal or VPVtas.sucursal='') and vtipoco.codigo=VPVtas.tipocomp and (condicion=3) group by vtipoco.codigo+'- '+vtipoco.nombre order by vtipoco.codigo+'- '+vtipoco.nombre", CbTC, 1, False)
            End If
            CbTC.Focus()
        End If
        ' Reloads delivery notes only when the CUIT changed. Selections are cleared first, then
        ' tipo 2 stock rows without nrofact are grouped so each note appears once, in the text
        ' layout List1_Click slices.
        If MaskCuit.Text <> UltCUIT Then
            For i = 0 To List1.Items.Count - 1
                List1.SelectedIndex = i
                List1.SetSelected(i, False)
            Next
            List1.Items.Clear()
            LlenaCombo(StrConexion, "Select cstr(fecha)+' N° '+numero from " & MNube & "SStock where tipo=2 and cuit='" & Comillas(MaskCuit.Text) & "' and isnull(nrofact) group by cstr(fecha)+' N° '+numero", List1, 0, False)
            ' Reruns the tab handler so the list's contents take effect.
            SSTab1_SelectedIndexChanged(SSTab1, New System.EventArgs)
            UltCUIT = MaskCuit.Text
        End If
    End Sub

    Private Sub MaskCuotas_Enter(Sender As Object, e As EventArgs) Handles TextIBPerc.Enter, TextIvaPerc.Enter, TextIva_RI.Enter, TextNeto.Enter, TextProveedor.Enter, MaskNumero.Enter, TxCAE.Enter, TxVtoCAE.Enter, TextBarras.Enter, TxDescOp.Enter, TxCambio.Enter, TextGcPerc.Enter, MaskLapso.Enter, MaskGracia.Enter, MaskCuotas.Enter, MaskVto.Enter, TextOtrosPerc.Enter
        Resaltar(Sender)
    End Sub
    Public Sub MaskCuotas_Validating(Sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MaskCuotas.Validating
        ' Zero installments forces zero grace days.
        If Val(MaskCuotas.Text) = 0 Then MaskGracia.Text = "0  "
        ' Several installments have no single due date, so the due date is blanked and a 30-day
        ' lapse between installments is suggested.
        If Val(MaskCuotas.Text) <> 1 And Val(MaskCuotas.Text) <> 0 Then
            MaskVto.Text = "  /  /    "
            MaskVto.Enabled = False
            Label13.Enabled = False
            MaskLapso.Enabled = True
            Label16.Enabled = True
            MaskLapso.Text = "30 "
        Else
            MaskVto.Enabled = True
            Label13.Enabled = True
            ' One or zero installments: due date is the voucher date plus grace days, counted in
            ' OLE date days. A grace of 10 gives ten days after MaskFecha.
            MaskVto.Text = DateTime.FromOADate(CDate(MaskFecha.Text).ToOADate + MaskGracia.Text)
            MaskLapso.Enabled = False
            Label16.Enabled = False
            MaskLapso.Text = "0  "
        End If
    End Sub

    Private Sub MaskGracia_Validating(Sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MaskGracia.Validating
        If Val(MaskGracia.Text) = 0 Then MaskGracia.Text = "0  "
        ' Zero installments becomes one, so the due date below is recomputed.
        If MaskCuotas.Text = 0 Then MaskCuotas.Text = "1  "
        If CDbl(MaskCuotas.Text) = 1 Then MaskVto.Text = DateTime.FromOADate(CDate(MaskFecha.Text).ToOADate + MaskGracia.Text)
    End Sub

    Private Sub MaskFecha_Enter(Sender As Object, e As System.EventArgs) Handles MaskFecha.Enter
        ' Selects the day alone when the date's month equals Controlm, otherwise day and month. An
        ' unparsable date leaves only the caret at the start.
        MaskFecha.SelectionStart = 0
        Try
            If Month(CDate(MaskFecha.Text)) = Controlm Then
                MaskFecha.SelectionLength = 2
            Else
                MaskFecha.SelectionLength = 5
            End If
        Catch
        End Try
    End Sub

    Private Sub MaskFecha_Validating(Sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MaskFecha.Validating
        ' ControlFecha's result is used as the cancel flag, so it returns True for an unacceptable
        ' date.
        e.Cancel = ControlFecha(MaskFecha, ToolTip1, "")
        If Not e.Cancel Then
            If Me.Tag = "Presup" Then 'Valida contra el ejercicio activo.
                ' Budgets must fall between Controldi and Controld inclusive.
                If CDate(MaskFecha.Text) < Controldi Or CDate(MaskFecha.Text) > Controld Then       ' Chequeo que esté en el período activo.
                    MuestraTooltipUnico("La fecha ingresada no corresponde al período activo seleccionado.", Sender, ToolTip1, 1)
                    e.Cancel = True
                    MaskFecha_Enter(MaskFecha, New System.EventArgs)
                End If
            Else 'Si es una factura valida contra el mes activo.
                ' Adding one month to the first day built from ComboMes' first seven characters,
                ' minus one day, gives the month's last day. Only later dates are rejected.
                If CDate(MaskFecha.Text) > DateTime.FromOADate(DateAdd(DateInterval.Month, 1, CDate("1/" & Strings.Left(ComboMes.Text, 7))).ToOADate - 1) Then
                    MuestraTooltipUnico("La fecha no puede ser posterior a la del período activo seleccionado.", Sender, ToolTip1, 1)
                    e.Cancel = True
                    MaskFecha_Enter(MaskFecha, New System.EventArgs)
                Else
                    ' A single installment with no lapse gets its due date recomputed from the new
                    ' date.
                    If MaskCuotas.Text = "1  " And MaskLapso.Text = "0  " Then MaskCuotas_Validating(MaskCuotas, New System.ComponentModel.CancelEventArgs(False))
                    TotalItems()
                End If
                ' Runs after either outcome of the month check, once ControlFecha has accepted the
                ' date.
                ComboMes_SelectedIndexChanged(ComboMes, New System.EventArgs)
            End If
        End If
    End Sub

    Private Sub MaskLapso_Validating(Sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MaskLapso.Validating
        ' Normalizes an empty or zero lapse to the mask's zero text.
        If Val(MaskLapso.Text) = 0 Then MaskLapso.Text = "0  "
    End Sub
End Class
