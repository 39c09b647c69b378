Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.PowerPacks

Partial Friend Class ZVentascarga
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Item grid columns; ProcessCmdKey looks up further columns of DGV (DGVLista, DGVCantidad) by
    ''' name rather than through these fields.
    ''' </summary>
    Friend WithEvents DGVCodigo As DataGridViewTextBoxColumn
    Friend WithEvents DGVDetalle As DataGridViewTextBoxColumn
    Friend WithEvents DGVUnitario As DataGridViewTextBoxColumn
    Friend WithEvents DGVIva As DataGridViewComboBoxColumn
    Friend WithEvents DGVRemito As DataGridViewTextBoxColumn
    Friend WithEvents DGVDepósito As DataGridViewTextBoxColumn
    Friend WithEvents DGVImporte As DataGridViewTextBoxColumn
    Friend WithEvents DGVMontoIva As DataGridViewTextBoxColumn
    Friend WithEvents DGVMontoTotal As DataGridViewTextBoxColumn
    Friend WithEvents DGVOrden As DataGridViewTextBoxColumn
    Friend WithEvents DGVIncompleta As DataGridViewTextBoxColumn

    ''' <summary>
    ''' Returning True tells WinForms the key was handled and stops normal processing. Enter acts as
    ''' Tab in most places, an empty quantity ends grid entry, Escape closes the form, and the
    ''' decimal-separator keys are remapped. The separator check runs after the Enter/Tab/Escape
    ''' block, so it applies whichever control has focus.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        Dim ok As Boolean
        ok = False
        If keyData = Keys.Enter Then
            ' "  -        - " is the CUIT mask with nothing typed, so Enter on an empty CUIT opens
            ' the client picker instead of moving on.
            If Me.ActiveControl.Name = "MaskCuit" And MaskCuit.Text = "  -        - " Then
                ok = True
                ' Setting TopMost to True and then back to False brings Principal to the front
                ' without leaving it topmost.
                Principal.TopMost = True
                Principal.TopMost = False
                ' The Tag passes the picker a condition that is always true.
                ZClientes.Tag = " and 1=1 "
                ZClientes._Tlb_Selecciona.Enabled = True
                ZClientes.ShowDialog()
                ' Focus goes to the first field still missing after the picker closes. An
                ' unchanged mask means nothing was picked. The all-zero CUIT used for voided
                ' entries skips straight to the name box.
                If MaskCuit.Text = "  -        - " Then
                    MaskCuit.Focus()
                ElseIf Trim(MaskCuit.Text) = "00-00000000-0" Then
                    TextProveedor.Focus()
                ElseIf CbTC.Enabled And CbTC.Visible = True Then
                    CbTC.Focus()
                ElseIf CbPV.Enabled = True Then
                    CbPV.Focus()
                Else
                    MaskNumero.Focus()
                End If
            ElseIf TypeOf Me.ActiveControl Is Button Then
            Else
                'Enviar un TAB
                ok = True
                If TypeOf Me.ActiveControl Is DataGridView Then
                    If IsNothing(DGV.CurrentCell) = True Then
                        SendKeys.Send("{TAB}")
                    ElseIf DGV.CurrentCell.ColumnIndex = DGV.Columns("DGVLista").Index Then
                        SendKeys.Send(" ")
                    ElseIf DGV.CurrentCell.ColumnIndex = DGV.Columns("DGVCantidad").Index Then
                        ' An empty quantity on the current row ends item entry. Focus jumps out of
                        ' the grid to the currency combo, then List1 if it has items, else
                        ' CmVuelve. Without this, Tab would keep cycling through the blank row.
                        If NulltoNada(DGV.Item("DGVCantidad", DGV.CurrentRow.Index).Value) = "" Then
                            If CbMoneda.Enabled = True Then
                                CbMoneda.Focus()
                            Else
                                If List1.Items.Count > 0 Then
                                    List1.Focus()
                                Else
                                    CmVuelve.Focus()
                                End If
                            End If
                        Else
                            SendKeys.Send("{TAB}")
                        End If
                    Else
                        SendKeys.Send("{TAB}")
                    End If
                Else
                    SendKeys.Send("{TAB}")
                End If
            End If
        ElseIf keyData = Keys.Tab Then
            ' Tab in the grid repeats the empty-quantity exit. Otherwise ok stays False and the
            ' grid handles Tab itself.
            If TypeOf Me.ActiveControl Is DataGridView Then
                If DGV.CurrentCell.ColumnIndex = DGV.Columns("DGVCantidad").Index Then
                    If NulltoNada(DGV.Item("DGVCantidad", DGV.CurrentRow.Index).Value) = "" Then
                        ok = True
                        If CbMoneda.Enabled = True Then
                            CbMoneda.Focus()
                        Else
                            If List1.Items.Count > 0 Then
                                List1.Focus()
                            Else
                                CmVuelve.Focus()
                            End If
                        End If
                    End If
                End If
            End If
        ElseIf keyData = Keys.Escape And Me.ActiveControl.Name <> "DGV" Then
            ok = True
            Me.Close()
        End If

        ' Sep holds the decimal separator in use. With ".", the comma key is turned into ".";
        ' otherwise the keypad decimal key is turned into ",". Either way the user can type
        ' amounts with whichever key they reach.
        If Sep = "." Then
            If keyData = Keys.Oemcomma Then
                ok = True
                EnviaSeparador(Me, ".")
            End If
        Else
            If keyData = Keys.Decimal Then
                ok = True
                EnviaSeparador(Me, ",")
            End If
        End If
        Return ok
    End Function

    Private Sub Agrega_Click(ByVal Sender As Object, _
                  ByVal e As System.EventArgs) Handles Agrega.Click
        Cursor.Current = Cursors.WaitCursor
        ' Checks the "VentasVenta" permission for the point of sale, the first four characters of
        ' CbPV.Text. On refusal the handler ends before any validation or database work.
        If Not VerificoPermiso("VentasVenta", "A", "B", Me.ToolTip1, Sender, Microsoft.VisualBasic.Left(CbPV.Text, 4)) Then Exit Sub
        If TextProveedor.Text = "" Or MaskCuit.Text = "  -        - " Then
            MuestraTooltip("No se puede registrar. Faltan datos del CUIT y/o denominación del cliente.", Sender, 1)
            Exit Sub
        End If
        If CbTC.Text = "" Or CbPV.Text = "" Then
            MuestraTooltip("No se puede registrar. Faltan datos del tipo de comprobante y/o punto de venta.", Sender, 1)
            Exit Sub
        End If
        If CbImp.Text = "" Or CbSuc.Text = "" Or CbVen.Text = "" Then
            MuestraTooltip("No se puede registrar. Faltan datos de imputación y/o sucursal del comprobante.", Sender, 1)
            Exit Sub
        End If

        ' A zero total is rejected in all three text forms it can take: unformatted, or with
        ' either decimal separator.
        If TxTotal.Text = "0" Or TxTotal.Text = "0.00" Or TxTotal.Text = "0,00" Then
            MuestraTooltip("No se puede registrar. El total de comprobante es igual a cero.", Sender, 1)
            Exit Sub
        End If
        Dim MiBase As DAO.Database
        MiBase = ConectarBD(MiRuta)
        ' In "Modifica" mode the record is keyed by the CUIT and voucher type of the row selected
        ' in ZVentasmasivas plus LbCiclo. It is not keyed by the values now on screen, so the old
        ' row is found even when the CUIT was edited. Detail lines are deleted and rebuilt from
        ' the working table named by UID before the header row is updated.
        If LbABM.Text = "Modifica" Then
            MiBase.Execute("Delete from " & MNube & "VMasivaDet where cuit='" + ZVentasmasivas.DGV.Item("DGVCuit", ZVentasmasivas.DGV.CurrentRow.Index).Value + "' and tipo_compr='" + ZVentasmasivas.DGV.Item("DGVTipoCompr", ZVentasmasivas.DGV.CurrentRow.Index).Value + "' and ciclo=" & LbCiclo.Text, DAO.RecordsetOptionEnum.dbSeeChanges)
            ' For "RI" the unit price and amount are copied as entered. For any other LbTP the
            ' stored unit price includes IVA, and the amount comes from montototal. Example:
            ' unitario 100, iva 21 stores 100*(1+21/100) = 121. A null iva counts as 0 and leaves
            ' 100.
            Select Case (LbTP.Text)
                Case "RI"
                    MiBase.Execute("Insert into " & MNube & "VMasivaDet select '" & MaskCuit.Text & "' as cuit, '" & Microsoft.VisualBasic.Left(CbTC.Text, 3) & "' as tipo_compr, cantidad, detalle, unitario, importe, " & UID & ".codigo as codigo, orden, iva, depósito, " & LbCiclo.Text & " as ciclo from " & UID)
                Case Else
                    MiBase.Execute("Insert into " & MNube & "VMasivaDet select '" & MaskCuit.Text & "' as cuit, '" & Microsoft.VisualBasic.Left(CbTC.Text, 3) & "' as tipo_compr, cantidad, detalle, " & UID & ".unitario*(1+iif(isnull(iva),0,iva)/100) as unitario, montototal as importe, " & UID & ".codigo as codigo, orden, iva, depósito, " & LbCiclo.Text & " as ciclo from " & UID)
            End Select
            ' Amounts pass through Invierte before being placed in the SQL. The client name has
            ' single quotes doubled so it fits inside a quoted literal. An empty currency is
            ' stored as 0, otherwise its first character.
            MiBase.Execute("Update " & MNube & "VMasiva set cuit='" & MaskCuit.Text & "', proveedor='" & Replace(RTrim(TextProveedor.Text), "'", "''") & "', numero='" & Microsoft.VisualBasic.Left(CbPV.Text, 4) & "', sucursal='" & Microsoft.VisualBasic.Left(CbSuc.Text, 2) & "', imputacion='" & Microsoft.VisualBasic.Left(CbImp.Text, 2) & "', vende='" & Microsoft.VisualBasic.Left(CbVen.Text, 2) & "', neto=" & Invierte(TextNeto.Text) & ", iva_ri=" & Invierte(TextIva_RI.Text) & ", iva_perc=" & Invierte(TextIvaPerc.Text) & ", ib_perc=" & Invierte(TextIBPerc.Text) & ", GCIA_PERC=" & Invierte(TextGcPerc.Text) & ", OTROS_PERC=" & Invierte(TextOtrosPerc.Text) & ", bruto=" & Invierte(TxTotal.Text) & ", moneda=" & IIf(CbMoneda.Text = "", "0", Microsoft.VisualBasic.Left(CbMoneda.Text, 1)) & ", cuotas=" & MaskCuotas.Text & ", gracia=" & MaskGracia.Text & ", lapso=" & MaskLapso.Text & " where cuit='" + ZVentasmasivas.DGV.Item("DGVCuit", ZVentasmasivas.DGV.CurrentRow.Index).Value + "' and tipo_compr='" + ZVentasmasivas.DGV.Item("DGVTipoCompr", ZVentasmasivas.DGV.CurrentRow.Index).Value + "' and ciclo=" & LbCiclo.Text)
            MiBase.Close()
            ' SalgoForm runs after the database is closed and before the form closes, in both
            ' branches.
            SalgoForm()
            Me.Close()
        Else
            Dim Dr As DAO.Recordset
            ' A new entry gets the next cycle for this CUIT and voucher type. With no rows,
            ' max(ciclo) is null, Nulo turns it into 0, and the cycle becomes 1. With cycles 1 to
            ' 3 present, it becomes 4.
            Dr = MiBase.OpenRecordset("Select max(ciclo) from " & MNube & "VMasiva where cuit='" & MaskCuit.Text & "' and tipo_compr='" & Microsoft.VisualBasic.Left(CbTC.Text, 3) & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
            LbCiclo.Text = Nulo(Dr.Fields(0).Value, 0) + 1
            Dr.Close()
            ' Detail lines are written with the new cycle before the header row. The same RI
            ' versus non-RI price rule applies as in the modify branch.
            Select Case (LbTP.Text)
                Case "RI"
                    MiBase.Execute("Insert into " & MNube & "VMasivaDet select '" & MaskCuit.Text & "' as cuit, '" & Microsoft.VisualBasic.Left(CbTC.Text, 3) & "' as tipo_compr, cantidad, detalle, unitario, importe, " & UID & ".codigo as codigo, orden, iva, depósito, " & LbCiclo.Text & " as ciclo from " & UID)
                Case Else
                    MiBase.Execute("Insert into " & MNube & "VMasivaDet select '" & MaskCuit.Text & "' as cuit, '" & Microsoft.VisualBasic.Left(CbTC.Text, 3) & "' as tipo_compr, cantidad, detalle, " & UID & ".unitario*(1+iif(isnull(iva),0,iva)/100) as unitario, montototal as importe, " & UID & ".codigo as codigo, orden, iva, depósito, " & LbCiclo.Text & " as ciclo from " & UID)
            End Select
            ' Codes are cut from the combo texts, which start with the code followed by "- ":
            ' three characters for the voucher type, four for the point of sale, two for
            ' imputation, branch and seller.
            MiBase.Execute("Insert into " & MNube & "VMasiva (cuit, proveedor, tipo_compr, numero, imputacion, sucursal, vende, neto, iva_ri, iva_perc, ib_perc, GCIA_PERC, otros_perc, bruto, cuotas, gracia, lapso, moneda, ciclo) values ('" & MaskCuit.Text & "', '" & Replace(RTrim(TextProveedor.Text), "'", "''") & "', '" & Microsoft.VisualBasic.Left(CbTC.Text, 3) & "', '" & Microsoft.VisualBasic.Left(CbPV.Text, 4) & "' , '" & Microsoft.VisualBasic.Left(CbImp.Text, 2) & "', '" & Microsoft.VisualBasic.Left(CbSuc.Text, 2) & "', '" & Microsoft.VisualBasic.Left(CbVen.Text, 2) & "', " & Invierte(TextNeto.Text) & ", " & Invierte(TextIva_RI.Text) & ", " & Invierte(TextIvaPerc.Text) & ", " & Invierte(TextIBPerc.Text) & ", " & Invierte(TextGcPerc.Text) & ", " & Invierte(TextOtrosPerc.Text) & ", " & Invierte(TxTotal.Text) & ", " & MaskCuotas.Text & ", " & MaskGracia.Text & ", " & MaskLapso.Text & ", " & Microsoft.VisualBasic.Left(IIf(CbMoneda.Text = "", "0", CbMoneda.Text), 1) & ", " & LbCiclo.Text & ")")
            MiBase.Close()
            SalgoForm()
            Me.Close()
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Cancela_Click(ByVal Sender As Object, _
                  ByVal e As System.EventArgs) Handles Cancela.Click

        Me.Close()
    End Sub

    Private Sub CbPresup_SelectedIndexChanged(ByVal Sender As Object, _
                             ByVal e As System.EventArgs) Handles CbPresup.SelectedIndexChanged
        ' Status index 0 is refused while the form can take focus, and the combo is forced back to
        ' 1. That reassignment raises this event again, but with index 1, so it does not loop.
        If CbPresup.SelectedIndex = 0 And Me.CanFocus = True Then
            MuestraTooltipUnico("No es posible asignar este Status a un presupuesto ya facturado o remitido.", Sender, ToolTip1, 1)
            CbPresup.SelectedIndex = 1
        End If
    End Sub

    Private Sub Check1_CheckStateChanged(ByVal Sender As Object, _
                       ByVal e As System.EventArgs) Handles Check1.CheckStateChanged
        Dim Ok As Boolean
        ' Checking the box turns the entry into a voided voucher. It sets a zero CUIT, the "***
        ' ANULADO ***" name and zero amounts, reloads the voucher types and disables the data
        ' fields. Unchecking clears the client and leaves CbTC empty, disabled and coloured until
        ' a CUIT is chosen.
        If Check1.CheckState = CheckState.Checked Then
            Ok = False
            CbTC.Enabled = True
            MaskCuit.Text = "00-00000000-0"
            TextProveedor.Text = "*** ANULADO ***"
            TextNeto.Text = Format(0, "Fixed")
            TextIva_RI.Text = Format(0, "Fixed")
            TextIvaPerc.Text = Format(0, "Fixed")
            TextIBPerc.Text = Format(0, "Fixed")
            TextGcPerc.Text = Format(0, "Fixed")
            TextOtrosPerc.Text = Format(0, "Fixed")
            LbTP.Text = ""
            LbObs.Text = ""
            If Check1.Visible = True Then MaskCuit.Enabled = False
            CbTC.Items.Clear()
            ' CatIva 1 offers voucher types with condicion 0, 1 or 2; any other value offers only
            ' condicion 3. Only types that have a point of sale in VPVtas are listed.
            If CatIva = 1 Then
                LlenaCombo(StrConexion, "Select vtipoco.codigo+'- '+nombre from Vtipoco, VPVtas where vtipoco.codigo=VPVtas.tipocomp and tipo>=0 and condicion IN (0,1,2) group by vtipoco.codigo+'- '+nombre order by vtipoco.codigo+'- '+nombre", CbTC, 1, False)
            Else
                LlenaCombo(StrConexion, "Select vtipoco.codigo+'- '+nombre from Vtipoco, VPVtas where vtipoco.codigo=VPVtas.tipocomp and tipo>=0 and condicion=3 group by vtipoco.codigo+'- '+nombre order by vtipoco.codigo+'- '+nombre", CbTC, 1, False)
            End If
            CbImp.SelectedIndex = 0
            CbVen.SelectedIndex = 0

            TextNeto.BackColor = SystemColors.Window
            Framevtos.Visible = False
            LbMoneda.Visible = False
        Else
            Ok = True
            TextProveedor.Text = ""
            MaskCuit.Text = "  -        - "
            CbTC.Enabled = False
            CbTC.Items.Clear()
            CbTC.BackColor = Color.LightCoral

            TextNeto.BackColor = Color.LightCoral
        End If
        ' Ok is False for a voided voucher and True otherwise. It drives every enable/visible
        ' switch below, so a voided entry leaves only the fields needed to identify the voucher
        ' editable.
        OptionOP.Checked = Ok
        If SSTab1.TabCount > 1 Then SSTab1.TabPages(1).Enabled = Ok
        CmIr.Enabled = Ok
        MaskCuit.Enabled = Ok
        CbImp.Enabled = Ok
        CbVen.Enabled = Ok
        ComboIva.Enabled = Ok
        TextNeto.Enabled = Ok
        ' The IVA amount box is only editable when Factura is 0. Otherwise it stays disabled in
        ' both states.
        TextIva_RI.Enabled = IIf(Factura = 0, Ok, False)
        ' Perception boxes are only switched when their rate is non-zero. With a zero rate they
        ' keep their current enabled state.
        If PerIVA <> 0 Then TextIvaPerc.Enabled = Ok
        If PerIB <> 0 Then TextIBPerc.Enabled = Ok
        If PerGc <> 0 Then TextGcPerc.Enabled = Ok

        Frame1.Visible = Ok
        Command4.Enabled = Ok
        If Me.Visible = True Then MaskFecha.Focus()
    End Sub

    Private Sub CbTC_SelectedIndexChanged(ByVal Sender As Object, _
                       ByVal e As System.EventArgs) Handles CbTC.SelectedIndexChanged

        ' Totals are recomputed first and the net handler re-run, because the chosen voucher type
        ' can change how amounts are computed.
        TotalItems()
        CbTC.BackColor = SystemColors.Window
        TextNeto_TextChanged(TextNeto, New System.EventArgs())

        CbPV.Items.Clear()
        CbSuc.Items.Clear()
        ' Each point-of-sale item is its code, "- ", the description, a long run of spaces, then
        ' an expiry date, or a blank date mask when none, and the two-character imputation at the
        ' far right. This keeps the date and imputation at a fixed offset from the end of the
        ' text. The first query lists only points of sale marked usa=1.
        LlenaCombo(StrConexion, "Select distinct VPVtas.codigo+'- '+detalle+'                                                                                                    '+iif(isnull(vto),'  /  /    ',cstr(vto))+right('  '+imputacion,2) from VPVtas, FSucurs where (VPVtas.sucursal=FSucurs.codigo or VPVtas.sucursal='') and tipocomp='" & Microsoft.VisualBasic.Left(CbTC.Text, 3) & "' and VPVtas.usa=1 order by VPVtas.codigo+'- '+detalle+'                                                                                                    '+iif(isnull(vto),'  /  /    ',cstr(vto))+right('  '+imputacion,2)", CbPV, 2, False)
        If CbPV.Items.Count = 0 Then
            ' If no point of sale is marked for use, every point of sale for the type is tried. If
            ' there are still none, the number, expiry and branch are cleared and locked because
            ' no voucher can be numbered.
            LlenaCombo(StrConexion, "Select distinct VPVtas.codigo+'- '+detalle+'                                                                                                    '+iif(isnull(vto),'  /  /    ',cstr(vto))+right('  '+imputacion,2) from VPVtas, FSucurs where (VPVtas.sucursal=FSucurs.codigo or VPVtas.sucursal='') and tipocomp='" & Microsoft.VisualBasic.Left(CbTC.Text, 3) & "' order by VPVtas.codigo+'- '+detalle+'                                                                                                    '+iif(isnull(vto),'  /  /    ',cstr(vto))+right('  '+imputacion,2)", CbPV, 2, False)
            If CbPV.Items.Count = 0 Then
                LbVto.Text = ""
                MaskNumero.Text = "        "
                MaskNumero.Enabled = False
                CbSuc.Enabled = False
            End If
        End If
        ' The point-of-sale combo is usable only once a voucher type is chosen.
        CbPV.Enabled = IIf(CbTC.Text = "", False, True)
    End Sub

    Private Sub CbTC_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CbTC.Validating
        If CbTC.Items.Count = 0 And ActiveControl Is CbTC Then ' only on leaving it: Mono's close validates every control, .NET's close of a dialog none
            e.Cancel = True
        End If
    End Sub

End Class
