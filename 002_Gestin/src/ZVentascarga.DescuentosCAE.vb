Imports Dotnetrix.TabControl
Imports DAO
Imports System.ComponentModel

Partial Friend Class ZVentascarga
    Inherits Form

    ''' <summary>
    ''' Reprices the lines when the operator or client discount changes. The box is left unchecked,
    ''' so the discount lives inside each line's amounts. It first divides out the percentages
    ''' stored in DescuentoOp and DescuentoCl, then multiplies in the new ones from TxDescOp and
    ''' LbDescCl. Those stored fields are then updated so the next change starts from the current
    ''' state.
    ''' </summary>
    Private Sub TxDesc_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxDescOp.Validating
        ' With the summary-row mode checked, the work goes to ChDesc_CheckedChanged with TxDescOp
        ' as sender, so that handler skips un-discounting the lines and only rebuilds the discount
        ' rows.
        If ChDesc.Checked Then
            ChDesc_CheckedChanged(TxDescOp, Nothing)
        Else
            Sender.text = Convierte(TxDescOp.Text, 1)
            Dim Desc As String
            Dim DescInv As String
            ' With DescUnif = 1 the two percentages are added into one factor; otherwise they
            ' compound. With old 10 and 5 and new 20 and 5, a line of 115 is divided by 1.15 to
            ' 100, then multiplied by 1.25 to 125.
            If DescUnif = 1 Then
                Desc = "/(1+" & Invierte(DescuentoOp + DescuentoCl) & "/100)"
                DescInv = "*(1+" & Invierte(CDbl(TxDescOp.Text) + CDbl(LbDescCl.Text)) & "/100)"
            Else
                ' Compounded case: each percentage gets its own factor, so 10 and 5 undo as /1.10
                ' then /1.05.
                Desc = "/(1+" & Invierte(DescuentoOp) & "/100) / (1+" & Invierte(DescuentoCl) & "/100)"
                DescInv = "*(1+" & Invierte(TxDescOp.Text) & "/100) * (1+" & Invierte(LbDescCl.Text) & "/100)"
            End If
            ' The grid is copied into the UID table first, so the SQL updates work on what is
            ' currently on screen.
            LlenaTabla()
            Dim MiConex = ConectarBD(MiRuta)
            ' Removing the old discount must come before applying the new one; the two steps run
            ' as separate statements on the same connection.
            MiConex.Execute("Update " & UID & " set unitario=unitario" & Desc & ", importe=importe" & Desc & ", montoiva=montoiva" & Desc & ", montototal=montototal" & Desc)
            MiConex.Execute("Update " & UID & " set unitario=unitario" & DescInv & ", importe=importe" & DescInv & ", montoiva=montoiva" & DescInv & ", montototal=montototal" & DescInv)
            MiConex.Close()
            ' Reloading from UID replaces the grid rows with the repriced values before the totals
            ' are recomputed.
            LlenaDGV(StrConexion, "Select cantidad, codigo, detalle, unitario, format(" & UID & ".iva,'Fixed') as iva, remito, importe, montoiva, montototal, orden, depósito from " & UID & " order by orden, remito", DGV, True)
            CalculaTotalesGrid()
            ' These become the divisors the next call uses to undo this discount, so they must
            ' only be set after both updates have run.
            DescuentoOp = TxDescOp.Text
            DescuentoCl = LbDescCl.Text
        End If
        ' A negative percentage is shown in green and any other value in red.
        If TxDescOp.Text < 0 Then
            TxDescOp.ForeColor = Color.Green
        Else
            TxDescOp.ForeColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' Switches between two ways of showing the discount. Checked: one summary line per VAT rate,
    ''' with orden 255 and code 9999999999. Unchecked: the discount is folded into every line's
    ''' amounts.
    ''' </summary>
    Sub ChDesc_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChDesc.CheckedChanged
        ' Runs only while the form can take focus or when called from ZListas, so changes made
        ' during loading or while hidden do nothing.
        If Me.CanFocus() Or sender.name = "ZListas" Then
            Cursor.Current = Cursors.WaitCursor
            DGV.Focus()
            Dim Desc As String
            Dim DescInv As String
            Dim CartelDesc As String
            ' Desc applies the discount as a multiplier and DescInv removes it; CartelDesc is the
            ' percentage printed in the summary line's description.
            If DescUnif = 1 Then
                Desc = "* (1+" & Invierte(CDbl(TxDescOp.Text) + CDbl(LbDescCl.Text)) & "/100)"
                DescInv = "/(1+" & Invierte(CDbl(TxDescOp.Text) + CDbl(LbDescCl.Text)) & "/100)"
                CartelDesc = Format(CDbl(TxDescOp.Text) + CDbl(LbDescCl.Text), "Fixed") & " %"
            Else
                Desc = "* (1+" & Invierte(TxDescOp.Text) & "/100)   * (1+" & Invierte(LbDescCl.Text) & "/100)"
                DescInv = "/(1+" & Invierte(TxDescOp.Text) & "/100)   / (1+" & Invierte(LbDescCl.Text) & "/100)"
                ' Compounded label: 10 % and 5 % give (1.10 × 1.05 − 1) × 100 = 15.50 %.
                CartelDesc = Format((-1 + (1 + TxDescOp.Text / 100) * (1 + LbDescCl.Text / 100)) * 100, "Fixed") & " %"
            End If
            ' The grid is copied to UID first, and any existing summary rows are deleted next, so
            ' each run builds the summary from plain item lines only.
            LlenaTabla()
            Dim My4Conex = ConectarBD(MiRuta)
            My4Conex.Execute("Delete from " & UID & " where orden=255", RecordsetOptionEnum.dbSeeChanges)
            If ChDesc.Checked Then
                ' When triggered from the text box, the line amounts are left untouched and only
                ' the summary rows are rebuilt with the new percentages. When triggered by the
                ' checkbox, the discount that was folded into the lines is first divided back out.
                If sender.NAME = "TxDescOp" Then
                Else
                    My4Conex.Execute("Update " & UID & " set unitario=unitario" & DescInv & ", importe=importe" & DescInv & ", montoiva=montoiva" & DescInv & ", montototal=montototal" & DescInv & " where orden<>255")
                End If
                ' One summary row is inserted per distinct iva value, holding the extra amount the
                ' factor adds to that group's importe. Lines of 100 at 21 % with factor 1.10 give
                ' importe 10 and montoiva 2.10.
                My4Conex.Execute("Insert into " & UID & " Select 1 as Cantidad, '9999999999' as codigo, 'Descuento " & CartelDesc & "' as Detalle, sum(" & UID & ".importe" & Desc & " - " & UID & ".importe) as unitario, sum(" & UID & ".importe" & Desc & " - " & UID & ".importe) as importe, " & UID & ".iva as iva, sum(" & UID & ".importe" & Desc & " - " & UID & ".importe)*" & UID & ".iva/100 as montoiva, importe+montoiva as montototal, 255 as orden from " & UID & " group by " & UID & ".iva")
            Else
                ' Unchecked: the discount is multiplied into every row. The previous summary rows
                ' were already deleted above, so the discount is not counted twice.
                My4Conex.Execute("Update " & UID & " set unitario=unitario" & Desc & ", importe=importe" & Desc & ", montoiva=montoiva" & Desc & ", montototal=montototal" & Desc)
            End If
            My4Conex.Close()
            LlenaDGV(StrConexion, "Select cantidad, codigo, detalle, unitario, format(" & UID & ".iva,'Fixed') as iva, remito, importe, montoiva, montototal, orden, depósito from " & UID & " order by orden, remito", DGV, True)
        End If
    End Sub

    ''' <summary>
    ''' When the form closes, this refreshes whichever list window it was opened from. When editing
    ''' an existing voucher, it also moves that voucher's linked payment or quote references to the
    ''' new date, type and number.
    ''' </summary>
    Private Sub SalgoForm()
        If LbABM.Text = "Modifica" Then
            If Me.Tag = "Presup" Then
                ZIvaventas2.GetData()
            Else
                If Me.Text = "Modificación de comprobantes de emisión masiva" Then
                    ZVentasmasivas.GetData()
                Else
                    Dim Datab3 As Database
                    Datab3 = ConectarBD(MiRuta)
                    Dim MyDyn3 As Recordset
                    ' The old key (date, CUIT, type, number) comes from the selected row in
                    ' ZIvaventas. Each matching VCobros row is rewritten with the new header
                    ' values, and single quotes are doubled so they can be embedded in SQL.
                    MyDyn3 = Datab3.OpenRecordset("Select * from " & MNube & "VCobros where dia=#" & AFechaServer(ZIvaventas.DGV.Item("DGVDia", ZIvaventas.DGV.CurrentRow.Index).Value) & "# and cuit='" & Replace(NulltoNada(ZIvaventas.DGV.Item("DGVCuit", ZIvaventas.DGV.CurrentRow.Index).Value), "'", "''") & "' and tipo_compr='" & Replace(NulltoNada(ZIvaventas.DGV.Item("DGVTipoCompr", ZIvaventas.DGV.CurrentRow.Index).Value), "'", "''") & "' and numero='" & Replace(NulltoNada(ZIvaventas.DGV.Item("DGVNumero", ZIvaventas.DGV.CurrentRow.Index).Value), "'", "''") & "'", RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges)
                    If Not MyDyn3.EOF Then
                        MyDyn3.MoveFirst()
                        Do While Not MyDyn3.EOF
                            MyDyn3.Edit()
                            MyDyn3.Fields.Item("dia").Value = MaskFecha.Text
                            MyDyn3.Fields.Item("proveedor").Value = TextProveedor.Text
                            MyDyn3.Fields.Item("tipo_compr").Value = Strings.Left(CbTC.Text, 3)
                            MyDyn3.Fields.Item("numero").Value = Strings.Left(CbPV.Text, 4) & "-" & MaskNumero.Text
                            MyDyn3.Update()
                            MyDyn3.MoveNext()
                        Loop
                    Else
                        ' With no linked payments, a quote whose factura field holds the old "type
                        ' number" text is pointed at the new one instead.
                        MyDyn3.Close()
                        MyDyn3 = Datab3.OpenRecordset("Select factura from " & MNube & "VPresup where factura='" & Replace(NulltoNada(ZIvaventas.DGV.Item("DGVTipoCompr", ZIvaventas.DGV.CurrentRow.Index).Value) & " " & NulltoNada(ZIvaventas.DGV.Item("DGVNumero", ZIvaventas.DGV.CurrentRow.Index).Value), "'", "''") & "'", RecordsetTypeEnum.dbOpenSnapshot)
                        If Not MyDyn3.EOF Then
                            Datab3.Execute("Update " & MNube & "VPresup set factura='" & Replace(Strings.Left(CbTC.Text, 3) & " " & Strings.Left(CbPV.Text, 4) & "-" & MaskNumero.Text, "'", "''") & "' where factura='" & Replace(MyDyn3.Fields.Item(0).Value, "'", "''") & "'")
                        End If
                    End If
                    MyDyn3.Close()
                    Datab3.Close()
                    ZIvaventas.GetData()
                End If
            End If
        Else
            ' For a new voucher, only list windows whose handle already exists are refreshed, so a
            ' closed list is not created just to be reloaded.
            If Me.Tag = "Presup" Or CbPresup.Visible Then
                If ZIvaventas2.IsHandleCreated Then ZIvaventas2.GetData()
            Else
                If InStr(Me.Text, "emisión masiva") > 0 Then
                    ZVentasmasivas.GetData()
                Else
                    If ZIvaventas.IsHandleCreated Then ZIvaventas.GetData()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lines up the total labels under their grid columns, and aligns the return button with the
    ''' detail total.
    ''' </summary>
    Private Sub AjustaTx()
        UbicaTx(DGV, "DGVMontoTotal", LabelTotal)
        UbicaTx(DGV, "DGVMontoIva", LbTotalIva)
        UbicaTx(DGV, "DGVImporte", LbTotalDetalle)
        CmVuelve.Left = LbTotalDetalle.Left
    End Sub

    Private Sub ZVentasCarga_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Setting Fill makes the detail column take the free width, and setting NotSet straight
        ' away keeps that width while letting the user resize the column again.
        DGV.Columns("DGVDetalle").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGV.Columns("DGVDetalle").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
    End Sub

    Private Sub ZVentascarga_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        AjustaTx()
    End Sub

    ''' <summary>
    ''' Rebuilds the UID work table as a copy of the grid and is used before every SQL repricing.
    ''' Rows without a code are skipped, such as the empty new-row line.
    ''' </summary>
    Private Sub LlenaTabla()
        Dim My1Conex = ConectarBD(MiRuta)
        My1Conex.Execute("Delete from " & UID, RecordsetOptionEnum.dbSeeChanges)
        Dim MyDyn As Recordset
        MyDyn = My1Conex.OpenRecordset(UID, RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges)
        Dim row As DataGridViewRow
        For Each row In DGV.Rows
            If Not IsNothing(DGV.Item("DGVCodigo", row.Index).Value) Then
                If DGV.Item("DGVCodigo", row.Index).Value.ToString <> "" Then
                    MyDyn.AddNew()
                    MyDyn.Fields.Item("cantidad").Value = DGV.Item("DGVCantidad", row.Index).Value
                    MyDyn.Fields.Item("codigo").Value = DGV.Item("DGVCodigo", row.Index).Value
                    MyDyn.Fields.Item("detalle").Value = DGV.Item("DGVDetalle", row.Index).Value
                    MyDyn.Fields.Item("unitario").Value = DGV.Item("DGVUnitario", row.Index).Value
                    ' iva is written only when the cell has content, otherwise the field keeps the
                    ' table's default.
                    If NulltoNada(DGV.Item("DGVIva", row.Index).Value) <> "" Then MyDyn.Fields.Item("iva").Value = DGV.Item("DGVIva", row.Index).Value
                    MyDyn.Fields.Item("remito").Value = DGV.Item("DGVRemito", row.Index).Value
                    MyDyn.Fields.Item("importe").Value = DGV.Item("DGVImporte", row.Index).Value
                    MyDyn.Fields.Item("montoiva").Value = DGV.Item("DGVMontoIva", row.Index).Value
                    MyDyn.Fields.Item("montototal").Value = DGV.Item("DGVMontoTotal", row.Index).Value
                    MyDyn.Fields.Item("orden").Value = DGV.Item("DGVOrden", row.Index).Value
                    MyDyn.Fields.Item("depósito").Value = DGV.Item("DGVDepósito", row.Index).Value
                    MyDyn.Update()
                End If
            End If
        Next
        MyDyn.Close()
        My1Conex.Close()
    End Sub

    ''' <summary>
    ''' Saves the voucher and then requests its electronic authorization, after checking the
    ''' required data.
    ''' </summary>
    Private Sub RegistraE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegistraE.Click
        If TextProveedor.Text = "" Then
            MuestraTooltip("No se puede registrar. Faltan datos de la denominación del cliente.", sender, 1)
        Else
            ' And binds tighter than Or, so a zero total is rejected only when the type does not
            ' start with 080. With Check1 checked, the CUIT, tax, branch-seller and total checks
            ' are skipped.
            If (Check1.CheckState = CheckState.Unchecked And (MaskCuit.Text = "  -        - " Or CbTC.Text = "" Or CbPV.Text = "" Or MaskNumero.Text = "        " Or CbImp.Text = "" Or CbSuc.Text = "" Or CbVen.Text = "" Or TxTotal.Text = 0 And Strings.Left(CbTC.Text, 3) <> "080")) Or (Check1.CheckState = CheckState.Checked And (CbTC.Text = "" Or CbPV.Text = "" Or MaskNumero.Text = "        " Or CbSuc.Text = "")) Then
                MuestraTooltip("Faltan completar datos necesarios para registrar este comprobante.", sender, 1)
            Else
                ' A final-consumer sale (all-zero CUIT) above TopeCF is refused while CatIva is 1.
                If TxTotal.Text > TopeCF And MaskCuit.Text = "00-00000000-0" And CatIva = 1 Then
                    MuestraTooltip("Las ventas a 'Consumidor Final' por un importe superior a $ " & Format(TopeCF, "Fixed") & " deben ser registradas con el número de documento del cliente (ejemplo: '  -12345678- ').", sender, 1)
                Else
                    Dim Resultado As String = ""
                    Dim Numero As String = Strings.Left(CbPV.Text, 4) & "-" & MaskNumero.Text
                    Dim TipoCompr As String = Strings.Left(CbTC.Text, 3)
                    ' Saving through the Registra button must happen before ProcesarCAE, which
                    ' works on the stored voucher identified by number and type.
                    Registra.PerformClick()
                    Resultado = Resultado & ProcesarCAE(Numero, TipoCompr, "")
                    MsgBox(Resultado, MsgBoxStyle.Information, "Resultado de la solicitud de autorización...")
                    ' If the sales list is open, the CAE and its expiry just stored in VVentas are
                    ' copied into its selected row, so that row shows them without a full reload.
                    If ZIvaventas.IsHandleCreated Then
                        Dim MiConex = ConectarBD(MiRuta)
                        Dim OrsVentasAct As Recordset = MiConex.OpenRecordset("Select * from " & MNube & "VVentas where numero='" & Replace(Numero, "'", "''") & "' and tipo_compr='" & Replace(TipoCompr, "'", "''") & "'", RecordsetTypeEnum.dbOpenSnapshot)
                        ZIvaventas.DGV.Item("DGVCAE", ZIvaventas.DGV.CurrentRow.Index).Value = OrsVentasAct.Fields("cae").Value
                        ZIvaventas.DGV.Item("DGVVTOCAE", ZIvaventas.DGV.CurrentRow.Index).Value = OrsVentasAct.Fields("Vtocae").Value
                        OrsVentasAct.Close()
                        MiConex.Close()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the price list modally with an always-true filter so every row is shown and selection
    ''' is allowed. Returns True only if the current grid row has a detail afterwards.
    ''' </summary>
    Private Function MuestraListaPx() As Boolean
        ZListas.Tag = " and 1 =1 " 'debe abrir la grilla de SubListas con todas las filas (sin Where) para que la ve el usuario
        ZListas._Tlb_Selecciona.Enabled = True 'Habilita la posibilidad de seleccionar el Px de Costos
        ZListas.ShowDialog()
        If NulltoNada(DGV.Item("DGVDetalle", DGV.CurrentRow.Index).Value) <> "" Then
            ' Recomputes the line after the pick. With quantity 2, price 50 and iva 21 this gives
            ' importe 100, montoiva 21 and total 121. Each factor goes through Nulo with 1 as its
            ' second argument.
            DGV.Item("DGVImporte", DGV.CurrentRow.Index).Value = Nulo(DGV.Item("DGVCantidad", DGV.CurrentRow.Index).Value, 1) * Nulo(DGV.Item("DGVUnitario", DGV.CurrentRow.Index).Value, 1)
            DGV.Item("DGVMontoIva", DGV.CurrentRow.Index).Value = Nulo(DGV.Item("DGVImporte", DGV.CurrentRow.Index).Value, 1) * Nulo(DGV.Item("DGVIva", DGV.CurrentRow.Index).Value, 1) / 100
            DGV.Item("DGVMontoTotal", DGV.CurrentRow.Index).Value = DGV.Item("DGVImporte", DGV.CurrentRow.Index).Value + DGV.Item("DGVMontoIva", DGV.CurrentRow.Index).Value
            CalculaTotalesGrid()
            ' Moves to the next row for ordinary items, but not on an empty code or the discount
            ' code.
            If NulltoNada(DGV.Item("DGVCodigo", DGV.CurrentRow.Index).Value) <> "" And NulltoNada(DGV.Item("DGVCodigo", DGV.CurrentRow.Index).Value) <> "9999999999" Then SendKeys.Send("{down}")
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub CopiarTSM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopiarTSM.Click
        CopiaCeldasDGV(Me.ActiveControl)
    End Sub

    ''' <summary>
    ''' Cut is copy followed by clearing the same cells of the active control.
    ''' </summary>
    Private Sub CortarTSM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CortarTSM.Click
        CopiaCeldasDGV(Me.ActiveControl)
        BorraCeldasDGV(Me.ActiveControl)
    End Sub

    Private Sub PegarTSM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PegarTSM.Click
        PegaExcelaDGV(Me.ActiveControl)
    End Sub

    ''' <summary>
    ''' Fetches a page through ValorUSS(5), keeps 380 characters starting at the dollar row, and
    ''' strips cell tags and padding to leave a short quote for the tooltip.
    ''' </summary>
    Private Sub CmPxUSS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmPxUSS.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Cotiz As String = ValorUSS(5)
        ' If the dollar row is not found, InStr returns 0, Mid then throws, and the empty Catch
        ' lets the unparsed text be shown.
        Try
            Cotiz = Mid(Cotiz, InStr(Cotiz, "<td class=""tit"">Dolar U.S.A</td>"), 380)
            Cotiz = Replace(Cotiz, "                            ", "")
            Cotiz = Replace(Cotiz, "<td class=""tit"">", "")
            Cotiz = Replace(Replace(Cotiz, "<td>", ""), "<tr>", "")
            Cotiz = Replace(Cotiz, "</td>" & vbCrLf, " ")
            Cotiz = Replace(Cotiz, " </tr>" & vbCrLf, "")
            Cotiz = Replace(Cotiz, " U.S.A", "")
        Catch
        End Try
        MuestraTooltipUnico(Cotiz, CmPxUSS, ToolTip1, 0)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        CopiaPantalla(Me, ToolTip1, Nothing)
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ImprimePantalla(Me, True, True)
    End Sub

    ''' <summary>
    ''' Assumes the grid is the active control. Full-row selection is switched on so that the
    ''' simulated Delete key, handled by DGV_KeyDown, removes whole rows rather than clearing cells.
    ''' </summary>
    Private Sub EliminarFilaTSM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminarFilaTSM.Click
        Dim DGV As DataGridView = Me.ActiveControl
        DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DGV_KeyDown(DGV, New KeyEventArgs(Keys.Delete))
    End Sub

End Class
