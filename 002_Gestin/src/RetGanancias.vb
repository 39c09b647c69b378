' Computes, posts and prints an income-tax (Ganancias) withholding for the supplier payment open
' in OrdenPago, working from either the purchase-entry form or the payment-order form depending on
' Principal.Tag. PreCálculo loads the supplier's earlier payments into the grid and totals the
' current payment. It then reads the applicable rate row from CGcias, and when needed the bracket
' scale from cgcias2, and derives the withholding through the Subtotal1, Subtotal2 and Subtotal3
' labels into TxRetencion. Changing the category combo or the registered checkbox writes the
' supplier's CCuit row and reruns PreCálculo. Closing without registering writes back the category
' and flag saved on the first calculation, while Registra caps the amount, posts it to OrdenPago
' and, at or above the minimum, prints a certificate.
Imports System.ComponentModel

Friend Class RetGanancias
    ''' <summary>
    ''' ViejaCategoria and ViejoInscripto are captured only on the first PreCálculo, before the form
    ''' can take focus, so FormClosed can restore the supplier's CCuit row if the user changed it
    ''' but did not register. NumOp holds the next order number, used to filter CPagos rows
    ''' belonging to the current order.
    ''' </summary>
    Dim ViejaCategoria As String, ViejoInscripto As String, NumOp As String
    ''' <summary>
    ''' Set only by Registra just before Close; FormClosed reads it to skip the restore and the
    ''' zeroing of the withholding.
    ''' </summary>
    Dim Retuvo As Boolean = False

    ''' <summary>
    ''' Enter on any control that is not a button is turned into a Tab, moving to the next field,
    ''' and True marks the key as handled. On a button, and for every other key, the function
    ''' returns False.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As System.Windows.Forms.Keys) As Boolean
        Dim Res As Boolean = False
        If keyData = Keys.Enter Then
            Dim Boton As Button = TryCast(ActiveControl, Button)
            If Boton Is Nothing Then
                Res = True
                SendKeys.Send("{TAB}")
            End If
        End If
        Return Res
    End Function

    Private Sub Cancela_Click(Sender As Object, e As EventArgs) Handles Cancela.Click
        Close()
    End Sub

    Private Sub CheckTipo_CheckStateChanged(Sender As Object, e As EventArgs) Handles CheckTipo.CheckStateChanged
        ' CanFocus is False while PreCálculo fills the controls before the form is shown, so only
        ' changes made on the visible form reach the database and trigger a recalculation.
        If CanFocus Then
            Dim bd As DAO.Database = ConectarBD(MiRuta)
            If CheckTipo.CheckState = CheckState.Checked Then
                ' The S/N flag is written to the supplier matched by OrdenPago's CUIT label; in
                ' the default regime PreCálculo rereads it through its CGcias–CCuit join.
                bd.Execute("update " & MNube & "CCuit set inscripto='S' where cuit='" & Literal(OrdenPago.LbCuit.Text) & "'")
            Else
                bd.Execute("update " & MNube & "CCuit set inscripto='N' where cuit='" & Literal(OrdenPago.LbCuit.Text) & "'")
            End If
            bd.Close()
            PreCálculo()
        End If
    End Sub

    Private Sub ComboGc_SelectedIndexChanged(Sender As Object, e As EventArgs) Handles ComboGc.SelectedIndexChanged
        If CanFocus Then
            Dim bd As DAO.Database = ConectarBD(MiRuta)
            ' The first character of the combo text is the category code, because PreCálculo
            ' builds each item as tipo + "- " + concepto.
            bd.Execute("Update " & MNube & "CCuit set tipo_prove='" & Literal(Microsoft.VisualBasic.Left(ComboGc.Text, 1)) & "' where cuit='" & Literal(OrdenPago.LbCuit.Text) & "'")
            bd.Close()
            PreCálculo()
        End If
    End Sub

    Private Sub ContextMenuStrip1_Opening(sender As Object, e As CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' The menu opens only when a grid has focus; otherwise opening is cancelled.
        Dim Grilla As DataGridView = TryCast(ActiveControl, DataGridView)
        If Grilla Is Nothing Then e.Cancel = True : Exit Sub
        ManejarContextMenu(ContextMenuStrip1, Grilla)
    End Sub

    Private Sub DGV_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGV.CellFormatting
        PintaDGV(sender, e, True)
    End Sub

    Private Sub DGV_SelectionChanged(sender As Object, e As EventArgs) Handles DGV.SelectionChanged
        SumaCeldas(sender, ToolTip1)
    End Sub

    ''' <summary>
    ''' F4 starts the calculator and F1 opens a fixed help topic. Ctrl+C copies the selected grid
    ''' cells and marks the key handled only when CopiaCeldasDGV reports success.
    ''' </summary>
    Private Sub RetGanancias_KeyDown(ByVal Sender As Object, ByVal e As KeyEventArgs) Handles MyClass.KeyDown
        If e.KeyCode = Keys.F4 Then
            Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3270")
        ElseIf e.KeyCode = Keys.C And e.Control Then
            If CopiaCeldasDGV(ActiveControl) Then e.Handled = True
        End If
    End Sub

    Private Sub RetGanancias_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub RetGanancias_FormClosed(Sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyClass.FormClosed
        ' Runs only when the form closes without Registra and the payment form is still visible.
        ' Val of a letter code such as "A" is 0, as is "0", so those saved categories are not
        ' written back; the registered flag is restored only together with the category.
        If Not Retuvo And OrdenPago.Visible Then
            If Val(ViejaCategoria) <> 0 Then
                Dim bd As DAO.Database = ConectarBD(MiRuta)
                bd.Execute("Update " & MNube & "CCuit set tipo_prove='" & Literal(ViejaCategoria) & "' where cuit='" & Literal(OrdenPago.LbCuit.Text) & "'")
                bd.Execute("Update " & MNube & "CCuit set inscripto='" & Literal(ViejoInscripto) & "' where cuit='" & Literal(OrdenPago.LbCuit.Text) & "'")
                bd.Close()
            End If
            ' The recalculation refreshes the labels for the restored data. The withholding posted
            ' on OrdenPago is then forced to zero, so nothing is withheld when the user leaves
            ' without registering.
            PreCálculo()
            OrdenPago.Lbgcias.Text = Format(0, "Fixed")
            ' Gold marks that a withholding at or above the minimum was computed but not applied.
            If CDbl(TxRetencion.Text) >= CDbl(Lbretminima.Text) And TxRetencion.Text <> 0 Then
                OrdenPago.CmRetGc.BackColor = Color.Gold
            Else
                OrdenPago.CmRetGc.BackColor = OrdenPago.Registra.BackColor
            End If
            ' Net payment is total minus Ganancias, IVA, SUSS and IB; for example 1000 − 0 − 50 −
            ' 20 − 30 gives 900.
            OrdenPago.Lbvalor.Text = Format(CDbl(OrdenPago.TxTotal.Text) - CDbl(OrdenPago.Lbgcias.Text) - CDbl(OrdenPago.LbIVA.Text) - CDbl(OrdenPago.LbSUSS.Text) - CDbl(OrdenPago.LbIB.Text), "Fixed")
        End If
        SaleForm(Me, False)
    End Sub

    Private Sub Registra_Click(Sender As Object, e As EventArgs) Handles Registra.Click
        ' Proceeds only when the company has at least one withholding regime flag set; otherwise
        ' the tooltip below explains why nothing happens.
        If RetGcias = 1 Or RG1575 = 1 Or RG1575 = 2 Or RG2616 = 1 Or RG2616 = 2 Then
            Cursor.Current = Cursors.WaitCursor
            ' The retention is capped at what remains of the payment after the other withholdings. For
            ' example, a total of 1000 with 1200 computed gives 1000. The gold button marks the
            ' unretained remainder.
            If TxRetencion.Text > OrdenPago.TxTotal.Text - OrdenPago.LbIVA.Text - OrdenPago.LbIB.Text - OrdenPago.LbSUSS.Text Then
                TxRetencion.Text = Format(OrdenPago.TxTotal.Text - OrdenPago.LbIVA.Text - OrdenPago.LbIB.Text - OrdenPago.LbSUSS.Text, "Fixed")
                MsgBox("La retención supera el monto del pago a efectuar. " & vbCr &
                        "El remanente no retenido deberá ser agregado 'MANUALMENTE' en los próximos pagos a efectuar.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                OrdenPago.CmRetGc.BackColor = Color.Gold
            Else
                OrdenPago.CmRetGc.BackColor = OrdenPago.Registra.BackColor
            End If
            ' The amount is posted when it is non-zero and reaches the minimum, or when it is
            ' negative. For example, with a minimum of 100, a value of 80 posts zero and a value
            ' of 150 posts 150.
            If (CDbl(TxRetencion.Text) >= CDbl(Lbretminima.Text) And CDbl(TxRetencion.Text) <> 0) Or TxRetencion.Text < 0 Then
                OrdenPago.Lbgcias.Text = TxRetencion.Text
                OrdenPago.Lbvalor.Text = Format(CDbl(OrdenPago.TxTotal.Text) - CDbl(OrdenPago.Lbgcias.Text) - CDbl(OrdenPago.LbIB.Text) - CDbl(OrdenPago.LbSUSS.Text) - CDbl(OrdenPago.LbIVA.Text), "Fixed")

                ' The certificate is printed only at or above the minimum, so a negative posted
                ' value below the minimum produces no print.
                If CDbl(TxRetencion.Text) >= CDbl(Lbretminima.Text) Then
                    Dim stSqlp As String, Sql As String = ""
                    Dim bd As DAO.Database = ConectarBD(MiRuta)
                    Dim rsr As DAO.Recordset = bd.OpenRecordset("Select * from " & MNube & "CCuit where cuit='" & Literal(OrdenPago.LbCuit.Text) & "'", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)

                    ' The certificate needs an address and city. The supplier edit dialog is
                    ' opened and Requery rereads the row; if either is still empty, the routine
                    ' exits with the form open and the OrdenPago labels already updated above.
                    If rsr.Fields("domicilio").Value.ToString = "" Or rsr.Fields("ciudad").Value.ToString = "" Then
                        Proveedoresaltas.Lbmotivo.Text = "modif x domicilio"
                        Proveedoresaltas.MaskCuit.Text = rsr.Fields("CUIT").Value
                        Proveedoresaltas.ShowDialog()
                        rsr.Requery()
                        If rsr.Fields("domicilio").Value.ToString = "" Or rsr.Fields("ciudad").Value.ToString = "" Then
                            rsr.Close() : bd.Close()
                            MsgBox("Falta completar el domicilio del proveedor en el sistema. Registre en 'Configuración', 'Datos de proveedores'.", MsgBoxStyle.Exclamation)
                            Exit Sub
                        End If
                    End If

                    ' The certificate number is the four characters at position 15 of OrdenPago's
                    ' caption, with "e" and "n" removed and then trimmed.
                    Dim Certificado As String = Trim(Replace(Replace(Mid(OrdenPago.Text, 15, 4), "e", ""), "n", ""))
                    ' stSqlp adds constant columns to every report row, so the certificate header
                    ' values travel inside the dataset. Text values have their single quotes
                    ' doubled, the combo text has them replaced with backticks, and the label
                    ' figures are embedded as they stand.
                    stSqlp = ", '" & Replace(rsr.Fields("proveedor").Value.ToString, "'", "''") & "' as PNombreCl"
                    stSqlp &= ", '" & Replace(rsr.Fields("domicilio").Value.ToString, "'", "''") & ", " & Replace(rsr.Fields("ciudad").Value + IIf(NulltoNada(rsr.Fields("telefonos").Value) = "", "", " - " + rsr.Fields("telefonos").Value), "'", "''") & "'" & "as PDomicilioCl"
                    stSqlp &= ", '" & Literal(rsr.Fields("Cuit").Value.ToString) & "' as PCuitCl"
                    stSqlp &= ", '" & Literal(Certificado) & "' as PCertificado"
                    stSqlp &= ", '" & Literal(OrdenPago.MaskFecha.Text) & "' as PFechaRet"
                    stSqlp &= ", '" & Replace(ComboGc.Text, "'", "`") & "' as PTipoRet"
                    stSqlp &= ", '" & LbPagoAnt.Text & "' as PPagosAnt"
                    stSqlp &= ", '" & LbPagoAct.Text & "' as PPagoAct"
                    stSqlp &= ", '" & LbMinimo.Text & "' as PMinimo"
                    stSqlp &= ", '" & LbSubtotal1.Text & "' as PSubT1"
                    stSqlp &= ", '" & Lbtasa.Text & "' as PTasaRet"
                    stSqlp &= ", '" & LbSubtotal2.Text & "' as PSubT2"
                    stSqlp &= ", '" & LbFijo.Text & "' as PMontoFijo"
                    stSqlp &= ", '" & LbSubtotal3.Text & "' as PSubT3"
                    stSqlp &= ", '" & LbRetAnt.Text & "' as PRetAnt"
                    stSqlp &= ", '" & Literal(TxRetencion.Text) & "' as PRetención"

                    ' From purchase entry, the report row is the single purchase matched by
                    ' supplier, date, the first three characters of the voucher type, the number
                    ' and the net amount.
                    If Principal.Tag = "x ComprasCarga" Then
                        Sql = "Select dia, cuit, tipo_compr, numero, bruto, neto as neto1" & stSqlp & " from " & MNube & "CCompras where cuit='" & Literal(OrdenPago.LbCuit.Text) & "' and dia=#" & AFechaServer(ComprasCarga.MaskFecha.Text) & "# and tipo_compr='" & Literal(Microsoft.VisualBasic.Left(ComprasCarga.CbTC.Text, 3)) & "' and numero='" & Literal(ComprasCarga.MaskNumero.Text) & "' and neto=" & Invierte(ComprasCarga.TxNeto.Text)
                    End If

                    ' From a payment order, the rows go into a per-user UID & "Ret" table. For
                    ' invoices, each OP row with a non-zero payment contributes its net scaled by
                    ' pago/bruto; for example, bruto 1210, neto 1000 and pago 605 give neto1 500.
                    ' An advance becomes one row through TOP 1 from CCompras, so it yields no row
                    ' when CCompras is empty.
                    If Principal.Tag = "x OPCarga" Then
                        If OPCarga.lbTipoPago.Text = "Facturas" Then
                            bd.Execute("Select dia, tipo_compr, numero, pago as bruto, neto/bruto*pago as neto1 " & stSqlp & " into " & UID & "Ret from " & UID & "OP where pago<>0")
                        Else
                            bd.Execute("Select top 1 '" & Literal(OrdenPago.MaskFecha.Text) & "' as dia, '' as tipo_compr, 'Anticipo " & Literal(Mid(OrdenPago.Text, 15, 4)) & "' as numero, " & Invierte(OrdenPago.TxTotal.Text) & " as bruto, " & Invierte(OrdenPago.TxTotal.Text) & " as neto1" & stSqlp & " into " & UID & "Ret from " & MNube & "CCompras")
                        End If
                        ' Payments already recorded in CPagos for this order date and number NumOp
                        ' are appended to the same table.
                        bd.Execute("Insert into " & UID & "Ret Select dia, tipo_compr, numero, pagos as bruto, neto as neto1 " & stSqlp &
                                    " from " & MNube & "CPagos where fecha_pago=#" & AFechaServer(OrdenPago.MaskFecha.Text) & "# and num_op=" & NumOp)
                        Sql = "Select dia, tipo_compr, numero, bruto, neto1 " & stSqlp & " from " & UID & "Ret"
                        ' Under RG2616 = 1 the report reads the OP rows directly, with pago as
                        ' bruto and bruto as neto1; the Ret table is still built and later
                        ' dropped.
                        If RG2616 = 1 Then
                            Sql = "Select dia, tipo_compr, numero, pago as bruto, bruto as neto1" & stSqlp & " from " & UID & "OP where pago<>0"
                        End If
                    End If

                    ' The DAO connection is closed before the OleDb adapter reads the rows for the
                    ' report.
                    rsr.Close() : bd.Close()
                    Dim Dataset As DataSet = New DataSet()
                    Dim Adaptador As OleDb.OleDbDataAdapter
                    Adaptador = New OleDb.OleDbDataAdapter(Sql, StrConexion)
                    Adaptador.Fill(Dataset, "Clientes")
                    ImprimeRep("Constancia de retención de Impuesto a las Ganancias " & Certificado & " (" & Usuario & ")", "ReportRetGanancias.rdlc", Dataset, True, True, Domicilio, Cuit, "", 0, GoPr,
                               Me, RG2616, "Ganancias", "", "", Usuario, "", True, "")
                    ' The temporary table is dropped on a fresh connection. Errors are ignored,
                    ' which covers the purchase-entry path where no Ret table was created.
                    bd = ConectarBD(MiRuta)
                    Try
                        bd.Execute("Drop table " & UID & "Ret")
                    Catch
                    End Try
                    bd.Close()
                End If
            Else
                OrdenPago.Lbgcias.Text = Format(0, "Fixed")
            End If
            ' Retuvo tells FormClosed to keep the supplier edits and the posted withholding.
            Retuvo = True
            Close()
        Else
            MuestraTooltip("Esta empresa no está configurada como agente de retención de Ganancias.", Sender, 1)
        End If
    End Sub

    Private Sub TxRetencion_Enter(Sender As Object, e As EventArgs) Handles TxRetencion.Enter
        Resaltar(TxRetencion)
    End Sub

    Private Sub TxRetencion_Validating(Sender As Object, e As CancelEventArgs) Handles TxRetencion.Validating
        ' On leaving the field, the typed amount is replaced with the form returned by
        ' Convierte(..., 1), which the later CDbl calls parse.
        Sender.Text = Convierte(TxRetencion.Text, 1)
    End Sub

    ''' <summary>
    ''' Recomputes every figure. On the first call, while the form cannot yet take focus, it also
    ''' sets the owner and background, fills the category combo and saves the old category and flag.
    ''' Later calls from the combo and checkbox handlers only recompute.
    ''' </summary>
    Public Sub PreCálculo()
        Cursor.Current = Cursors.WaitCursor
        If Not CanFocus Then
            Owner = Principal
            Dim f As Form = Me
            AjustaFondo(f, LetraGrande, True)
        End If
        Dim Pct As Double, Fijo As Double, desde As Double, bdr As DAO.Database = ConectarBD(MiRuta)
        Dim rs As DAO.Recordset = bdr.OpenRecordset("Select top 1 num_op from " & MNube & "FEmpres", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        ' The next order number is the stored one plus 1, wrapping from 9999 to 1; for example, 41
        ' gives 42.
        NumOp = IIf(rs.Fields(0).Value = 9999, 1, rs.Fields(0).Value + 1)
        rs.Close()

        ' From purchase entry, the current operation is the total under RG2616 = 2 and the net
        ' amount otherwise.
        If Principal.Tag = "x ComprasCarga" Then
            If RG2616 = 2 Then
                LbPagoAct.Text = Format(ComprasCarga.TxTotal.Text, "Fixed")
            Else
                LbPagoAct.Text = Format(ComprasCarga.TxNeto.Text, "Fixed")
            End If
        ElseIf Principal.Tag = "x OPCarga" Then
            ' For invoice payments, the sum runs over OP rows with a non-zero payment, and rows
            ' whose total is 0 count their whole payment. The default regime uses the proportional
            ' net and excludes type '099' rows and rows whose memo starts with "Por rechazo del
            ' valor ".
            If OPCarga.lbTipoPago.Text = "Facturas" Then
                If RG1575 = 1 Or RG1575 = 2 Then
                    rs = bdr.OpenRecordset("Select sum(iif(total=0,pago,neto)) as pagoneto from " & UID & "OP where pago<>0", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                Else
                    If RG2616 = 1 Then
                        rs = bdr.OpenRecordset("Select sum(bruto) as pagoneto from " & UID & "OP where pago<>0", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                    ElseIf RG2616 = 2 Then
                        rs = bdr.OpenRecordset("Select sum(bruto) as pagoneto from " & UID & "OP where pago<>0", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                    Else
                        rs = bdr.OpenRecordset("Select sum(iif(total=0,pago,neto/bruto*pago)) as pagoneto from " & UID & "OP where pago<>0 and (tipo_compr<>'099' or isnull(tipo_compr) or tipo_compr='') and (isnull(memo) or left(memo,22)<>'Por rechazo del valor ')", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                    End If
                End If
                ' Nulo turns the empty sum returned when no rows match into 0.
                LbPagoAct.Text = Nulo(rs.Fields("pagoneto").Value, 0)
                rs.Close()
                ' Nets already recorded in CPagos for this same order are added on top of the
                ' pending OP rows.
                rs = bdr.OpenRecordset("Select sum(neto) from " & MNube & "CPagos where fecha_pago=#" & AFechaServer(OrdenPago.MaskFecha.Text) & "# and num_op=" & NumOp, DAO.RecordsetTypeEnum.dbOpenSnapshot)
                LbPagoAct.Text = Format(CDbl(LbPagoAct.Text) + Nulo(rs.Fields(0).Value, 0), "Fixed")
                rs.Close()
            Else
                ' For an advance, the current operation is the advance amount plus any nets
                ' already recorded for this order.
                LbPagoAct.Text = Format(OPCarga.TextAnticipo.Text, "Fixed")
                rs = bdr.OpenRecordset("Select sum(neto) from " & MNube & "CPagos where fecha_pago=#" & AFechaServer(OrdenPago.MaskFecha.Text) & "# and num_op=" & NumOp, DAO.RecordsetTypeEnum.dbOpenSnapshot)
                LbPagoAct.Text = Format(CDbl(LbPagoAct.Text) + Nulo(rs.Fields(0).Value, 0), "Fixed")
                rs.Close()
            End If
        End If

        ' Each regime chooses its own grid source for earlier payments and its own CGcias rate
        ' row. The RG1575 queries take this supplier's payments in the order's month and year for
        ' the listed voucher types, skip numbers starting with "Ajuste  ", and count advances at
        ' their full payment instead of net.
        If RG1575 = 1 Then
            GetData("Select fecha_pago, num_op, gcias, dia, tipo_compr, numero, iif(left(numero,8)='Anticipo'," & MNube & "CPagos.pagos," & MNube & "CPagos.neto) as neto, pagos from " & MNube & "CPagos where cuit='" & Literal(OrdenPago.LbCuit.Text) & "' and tipo_compr IN ('051','052','053','054','057','058','059','118','119','120') and left(numero,8)<>'Ajuste  ' and month(fecha_pago)=" & Month(OrdenPago.MaskFecha.Text) & " and year(fecha_pago)=" & Year(OrdenPago.MaskFecha.Text) & " order by fecha_pago", DGV)
            rs = bdr.OpenRecordset("Select 'S' as inscripto, tipo as tipo_prove, concepto, minimos, tasas_i, tasas_ni, retmin_i, retmin_ni from CGcias where tipo='0' and hastaperiodo>=" & FechaaCadena6(OrdenPago.MaskFecha.Text) & " order by hastaperiodo", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        ElseIf RG1575 = 2 Then
            GetData("Select fecha_pago, num_op, gcias, dia, tipo_compr, numero, iif(left(numero,8)='Anticipo'," & MNube & "CPagos.pagos," & MNube & "CPagos.neto) as neto, pagos from " & MNube & "CPagos where cuit='" & Literal(OrdenPago.LbCuit.Text) & "' and tipo_compr IN ('075','076','077') and left(numero,8)<>'Ajuste  ' and month(fecha_pago)=" & Month(OrdenPago.MaskFecha.Text) & " and year(fecha_pago)=" & Year(OrdenPago.MaskFecha.Text) & " order by fecha_pago", DGV)
            rs = bdr.OpenRecordset("Select 'S' as inscripto, tipo as tipo_prove, concepto, minimos, tasas_i, tasas_ni, retmin_i, retmin_ni from CGcias where tipo='E' and hastaperiodo>=" & FechaaCadena6(OrdenPago.MaskFecha.Text) & " order by hastaperiodo", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        ElseIf RG2616 = 1 Then
            GetData("Select Null as fecha_pago, Null as num_op, Null as gcias, dia, tipo_compr, numero, neto, bruto as pagos from " & MNube & "CCompras where cuit='" & Literal(OrdenPago.LbCuit.Text) & "' and tipo_compr IN('011','012','013','015','041','111','114','117','211','212','213') and dia>=#" & AFechaServer(OrdenPago.MaskFecha.Text) & "#-365 order by dia", DGV)
            If ComboGc.Text = "" Then
                rs = bdr.OpenRecordset("Select tipo_prove from " & MNube & "CCuit where cuit='" & Literal(OrdenPago.LbCuit.Text) & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                If rs.Fields(0).Value = "5" Then
                    rs.Close()
                    rs = bdr.OpenRecordset("Select 'S' as inscripto, tipo as tipo_prove, concepto, minimos, tasas_i, tasas_ni, retmin_i, retmin_ni from CGcias where tipo='B' and hastaperiodo>=" & FechaaCadena6(OrdenPago.MaskFecha.Text) & " order by hastaperiodo", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                Else
                    rs.Close()
                    rs = bdr.OpenRecordset("Select 'S' as inscripto, tipo as tipo_prove, concepto, minimos, tasas_i, tasas_ni, retmin_i, retmin_ni from CGcias where tipo='A' and hastaperiodo>=" & FechaaCadena6(OrdenPago.MaskFecha.Text) & " order by hastaperiodo", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                End If
            Else
                rs = bdr.OpenRecordset("Select 'S' as inscripto, tipo as tipo_prove, concepto, minimos, tasas_i, tasas_ni, retmin_i, retmin_ni from CGcias where tipo='" & Literal(Microsoft.VisualBasic.Left(ComboGc.Text, 1)) & "' and hastaperiodo>=" & FechaaCadena6(OrdenPago.MaskFecha.Text) & " order by hastaperiodo", DAO.RecordsetTypeEnum.dbOpenSnapshot)
            End If
            Label1.Text = "Detalle de operaciones en los últimos 12 meses:"
            Label2.Text = "Operaciones en los últimos 12 meses:"
            Label7.Text = "Operación actual:"
            Label3.Text = "Límite de operaciones para el régimen:"
            Label6.Text = "Monto sujeto a retención:"
        ElseIf RG2616 = 2 Then
            ' The 1=2 condition loads the column layout with no rows, so previous payments and
            ' previous withholdings total zero.
            GetData("Select fecha_pago, num_op, gcias, dia, tipo_compr, numero, iif(left(numero,8)='Anticipo'," & MNube & "CPagos.pagos," & MNube & "CPagos.neto) as neto, pagos from " & MNube & "CPagos where 1=2", DGV)
            rs = bdr.OpenRecordset("Select 'S' as inscripto, tipo as tipo_prove, concepto, minimos, tasas_i, tasas_ni, retmin_i, retmin_ni from CGcias where tipo='C' and hastaperiodo>=" & FechaaCadena6(OrdenPago.MaskFecha.Text) & " order by hastaperiodo", DAO.RecordsetTypeEnum.dbOpenSnapshot)
            Label7.Text = "Operación actual:"
        Else
            ' When the order date is locked, the query also drops every row dated on the order
            ' date and every row carrying the order number, so the current order is not counted
            ' twice.
            If OrdenPago.MaskFecha.Enabled Then
                GetData("Select fecha_pago, num_op, gcias, dia, tipo_compr, numero, iif(left(numero,8)='Anticipo'," & MNube & "CPagos.pagos," & MNube & "CPagos.neto) as neto, pagos from " & MNube & "CPagos where cuit='" & Literal(OrdenPago.LbCuit.Text) & "' and (tipo_compr NOT IN ('051','052','053','054','057','058','059','118','119','120') or isnull(tipo_compr)) and left(numero,8)<>'Ajuste  ' and month(fecha_pago)=" & Month(OrdenPago.MaskFecha.Text) & " and year(fecha_pago)=" & Year(OrdenPago.MaskFecha.Text) & " order by fecha_pago", DGV)
            Else
                GetData("Select fecha_pago, num_op, gcias, dia, tipo_compr, numero, iif(left(numero,8)='Anticipo'," & MNube & "CPagos.pagos," & MNube & "CPagos.neto) as neto, pagos from " & MNube & "CPagos where cuit='" & Literal(OrdenPago.LbCuit.Text) & "' and (tipo_compr NOT IN ('051','052','053','054','057','058','059','118','119','120') or isnull(tipo_compr)) and left(numero,8)<>'Ajuste  ' and month(fecha_pago)=" & Month(OrdenPago.MaskFecha.Text) & " and year(fecha_pago)=" & Year(OrdenPago.MaskFecha.Text) & " and fecha_pago<>#" & AFechaServer(OrdenPago.MaskFecha.Text) & "# and num_op<>" & NumOp & " order by fecha_pago", DGV)
            End If
            ' The rate row is joined to the supplier's own category and registered flag. Because
            ' hastaperiodo is at or after the order's period and sorted ascending, the first row,
            ' which is the one read, is the earliest period still in force.
            rs = bdr.OpenRecordset("Select inscripto, tipo_prove, concepto, minimos, tasas_i, tasas_ni, retmin_i, retmin_ni from CGcias, " & MNube & "CCuit where tipo_prove=tipo and cuit='" & Literal(OrdenPago.LbCuit.Text) & "' and hastaperiodo>=" & FechaaCadena6(OrdenPago.MaskFecha.Text) & " order by hastaperiodo", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        End If

        ' The grid totals give previous payments, from the neto column, and withholdings already
        ' made, from the gcias column.
        LbPagoAnt.Text = Format(TotalizaColumnaGrid(DGV, DGV.Columns("DGVNeto").Index), "Fixed")
        LbRetAnt.Text = Format(TotalizaColumnaGrid(DGV, DGV.Columns("DGVGcias").Index), "Fixed")

        ' The combo and the saved values are set only on the first call. The registered checkbox
        ' is editable only in the default regime, since every other branch forces the registered
        ' flag to 'S'.
        If Not CanFocus Then
            If RG1575 = 1 Then
                LlenaCombo(StrConexion, "Select tipo+'- '+concepto from cgcias where tipo='0' group by tipo, concepto order by tipo", ComboGc, 0, False)
                CheckTipo.Enabled = False
            ElseIf RG1575 = 2 Then
                LlenaCombo(StrConexion, "Select tipo+'- '+concepto from cgcias where tipo='E' group by tipo, concepto order by tipo", ComboGc, 0, False)
                CheckTipo.Enabled = False
            ElseIf RG2616 = 1 Then
                LlenaCombo(StrConexion, "Select tipo+'- '+concepto from cgcias where tipo='A' or tipo='B' group by tipo, concepto order by tipo", ComboGc, 0, False)
                CheckTipo.Enabled = False
            ElseIf RG2616 = 2 Then
                LlenaCombo(StrConexion, "Select tipo+'- '+concepto from cgcias where tipo='C' group by tipo, concepto order by tipo", ComboGc, 0, False)
                CheckTipo.Enabled = False
            Else
                LlenaCombo(StrConexion, "Select tipo+'- '+concepto from cgcias where tipo<>'A' and tipo<>'B' and tipo<>'E' and tipo<>'0' and hastaperiodo>=" & FechaaCadena6(OrdenPago.MaskFecha.Text) & " group by tipo, concepto order by tipo", ComboGc, 0, False)
                CheckTipo.Enabled = True
            End If
            ' The combo text is rebuilt in the same tipo + "- " + concepto form used for its
            ' items.
            ComboGc.Text = rs.Fields("tipo_prove").Value + "- " + rs.Fields("concepto").Value
            ViejaCategoria = rs.Fields("tipo_prove").Value : ViejoInscripto = rs.Fields("inscripto").Value
        End If

        ' For registered suppliers the minimum withholding comes from retmin_i. A tasas_i of 0
        ' means the bracket scale applies: the cgcias2 row containing the amount above the minimum
        ' supplies the percentage, the fixed sum and the bracket floor. A non-positive amount
        ' falls back to the first bracket.
        If rs.Fields("inscripto").Value = "S" Then
            CheckTipo.CheckState = CheckState.Checked
            Lbretminima.Text = Format(rs.Fields("retmin_i").Value, "Fixed")
            If rs.Fields("tasas_i").Value = 0 Then
                Dim rsEscala As DAO.Recordset, PagoCalculo As Double
                PagoCalculo = CDbl(LbPagoAnt.Text) + CDbl(LbPagoAct.Text) - rs.Fields("minimos").Value
                If PagoCalculo > 0 Then
                    rsEscala = bdr.OpenRecordset("Select * from cgcias2 where desde <=" & Invierte(PagoCalculo) & " and hasta>=" & Invierte(PagoCalculo) & " and hastaperiodo>=" & FechaaCadena6(OrdenPago.MaskFecha.Text), DAO.RecordsetTypeEnum.dbOpenSnapshot)
                Else
                    rsEscala = bdr.OpenRecordset("Select * from cgcias2 where desde=0 and hastaperiodo>=" & FechaaCadena6(OrdenPago.MaskFecha.Text), DAO.RecordsetTypeEnum.dbOpenSnapshot)
                End If
                Pct = rsEscala.Fields("mas_tasa").Value : Fijo = rsEscala.Fields("pagara").Value : desde = rsEscala.Fields("desde").Value : rsEscala.Close()
            Else
                Pct = rs.Fields("tasas_i").Value : Fijo = 0 : desde = 0
            End If
            ' Rates are stored as percentages, so 2 is shown and used as 0.0200.
            Lbtasa.Text = Format(Pct / 100, "###0.0000")
            LbMinimo.Text = Format(rs.Fields("minimos").Value, "Fixed")
            LbFijo.Text = Format(Fijo, "Fixed")
            ' The extra frame appears only for category "4".
            If rs.Fields("tipo_prove").Value = "4" Then
                Frame1.Visible = True
            Else
                Frame1.Visible = False
            End If
        Else
            ' Non-registered suppliers get the flat tasas_ni rate with no exempt minimum, fixed
            ' sum or bracket floor.
            CheckTipo.CheckState = CheckState.Unchecked
            Lbretminima.Text = Format(rs.Fields("retmin_ni").Value, "Fixed")
            Lbtasa.Text = Format(rs.Fields("tasas_ni").Value / 100, "###0.0000")
            LbMinimo.Text = Format(0, "Fixed")
            LbFijo.Text = Format(0, "Fixed")
        End If

        ' Under RG2616 = 1 the current operation is subject in full only once the twelve-month
        ' total exceeds the limit; otherwise it is zero.
        If RG2616 = 1 Then
            If CDbl(LbPagoAnt.Text) > CDbl(LbMinimo.Text) Then
                LbSubtotal1.Text = Format(Convierte(LbPagoAct.Text, 0), "Fixed")
            Else
                LbSubtotal1.Text = Format(0, "Fixed")
            End If
        Else
            ' Otherwise, subtotal 1 is previous plus current minus the exempt minimum; for
            ' example, 50000 + 30000 − 20000 gives 60000.
            LbSubtotal1.Text = Format(CDbl(LbPagoAnt.Text) + CDbl(LbPagoAct.Text) - CDbl(LbMinimo.Text), "Fixed")
        End If
        ' Continuing the example with a flat rate of 0.02 and floor 0, subtotal 2 is 1200. With
        ' the scale instead, floor 40000, rate 0.10 and fixed 3000 give 2000, and then a subtotal
        ' 3 of 5000.
        LbSubtotal2.Text = Format((CDbl(LbSubtotal1.Text) - desde) * CDbl(Lbtasa.Text), "Fixed")
        LbSubtotal3.Text = Format(CDbl(LbSubtotal2.Text) + CDbl(LbFijo.Text), "Fixed")
        ' Earlier withholdings are subtracted and the result is clamped at zero. For example, 1200
        ' − 300 gives 900, while 1200 − 1500 gives 0.
        If CDbl(LbSubtotal3.Text) - CDbl(LbRetAnt.Text) > 0 Then
            TxRetencion.Text = Format(CDbl(LbSubtotal3.Text) - CDbl(LbRetAnt.Text), "Fixed")
        Else
            TxRetencion.Text = Format(0, "Fixed")
        End If
        rs.Close() : bdr.Close()
    End Sub

    ''' <summary>
    ''' Doubles single quotes so text can sit inside SQL string literals; for example, a'b becomes
    ''' a''b.
    ''' </summary>
    Private Shared Function Literal(ByVal Texto As String) As String
        Return Replace(Texto, "'", "''")
    End Function

    ''' <summary>
    ''' After the grid is filled, setting the DGVPagos column to Fill and then back to NotSet sizes
    ''' it once to the remaining width and then lets it keep that width. Every call in this class
    ''' passes DGV.
    ''' </summary>
    Private Sub GetData(ByVal sql As String, Grid As DataGridView)
        LlenaDGV(StrConexion, sql, Grid, False)
        DGV.Columns("DGVPagos").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGV.Columns("DGVPagos").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
    End Sub

    Private Sub CopiarTSM_Click(sender As Object, e As EventArgs) Handles CopiarTSM.Click
        CopiaCeldasDGV(ActiveControl)
    End Sub

    Private Sub CmAFIP_Click(sender As Object, e As EventArgs) Handles CmAFIP.Click
        ' With the web-service lookup turned off, the CUIT is copied without dashes to the
        ' clipboard and the public registry query page is opened in the system browser for
        ' pasting. Otherwise ProcesarConstancia queries the CUIT directly.
        If WSConsultaPadron = 0 Then
            Clipboard.Clear()
            Clipboard.SetText(Replace(OrdenPago.LbCuit.Text, "-", ""))
            Process.Start("xdg-open", "https://seti.afip.gob.ar/padron-puc-constancia-internet/ConsultaConstanciaAction.do")
        Else
            ProcesarConstancia(OrdenPago.LbCuit.Text, "RetGanancias", "01/01/1900")
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        CopiaPantalla(Me, ToolTip1, Nothing)
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        ImprimePantalla(Me, True, True)
    End Sub

    Private Sub CmATM_Click(sender As Object, e As EventArgs) Handles CmATM.Click
        ' Looks up the supplier's CUIT with ProcesarConstanciaATM and shows its summary text.
        Dim Resultado As DatosATM = ProcesarConstanciaATM(OrdenPago.LbCuit.Text, Nothing)
        MsgBox(Resultado.ResumenATM, MsgBoxStyle.Information)
    End Sub
End Class
