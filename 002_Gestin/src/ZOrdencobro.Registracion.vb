Imports Gestión.Declaraciones

Partial Class ZOrdencobro
    Inherits Form

    Private Sub Registra_Click(Sender As Object, e As EventArgs) Handles Registra.Click

        ' ValidateChildren raises Validating on the child controls, including
        ' TextRetIva_Validating, so LbValor and LbVuelto hold the recomputed net and change before
        ' any branch below reads them.
        If Not Me.ValidateChildren() Then Exit Sub

        Dim Cuit As String = ""
        ' The permission check for "VentasCobro" gets the two-character method code, and
        ' registering stops if it returns False.
        If Not VerificoPermiso("VentasCobro", "A", "B", ToolTip1, Sender, Strings.Left(CbImppag.Text, 2)) Then Exit Sub
        ' ControlesPrevios returns True to block, so any failed check leaves the database
        ' untouched because no connection has been opened yet.
        If ControlesPrevios(Sender) Then Exit Sub

        Cursor.Current = Cursors.WaitCursor
        Dim db As DAO.Database = ConectarBD(MiRuta)
        ' Before any rows are added, every VValore row that has an OP but no baja gets its baja
        ' set to the receipt date.
        db.Execute("Update " & MNube & "VValore set baja='" & MaskFecha.Text & "' where isnull(baja) and not isnull(OP)")
        Dim OCo As DAO.Recordset = db.OpenRecordset("Select * from " & MNube & "VCobros", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
        ' Principal.Tag names the form that opened this one, and each case reads its header data
        ' from that form. ZVentascarga gives one document, ZOCCarga gives a list of invoices or a
        ' single anticipo or adjustment, and ZSubdiarioCobros gives an existing receipt whose rows
        ' are edited in place.
        Select Case Principal.Tag
            Case "x ZVentascarga"
                Cuit = ZVentascarga.MaskCuit.Text
                OCo.AddNew()
                OCo("dia").Value = ZVentascarga.MaskFecha.Text
                OCo("cuit").Value = Cuit
                ' Left cuts the name to the column's defined Size, so a long name cannot overflow
                ' the field.
                OCo("proveedor").Value = Strings.Left(RTrim(ZVentascarga.TextProveedor.Text), OCo("proveedor").Size)
                OCo("tipo_compr").Value = Strings.Left(ZVentascarga.CbTC.Text, 3)
                ' Example: a point of sale "0003 ..." and number "00001234" give "0003-00001234".
                OCo("numero").Value = Strings.Left(ZVentascarga.CbPV.Text, 4) & "-" & ZVentascarga.MaskNumero.Text
                ' The cash-change case applies when there is change and the chosen method is not
                ' the cash method. This row then records the full amount received, and the row
                ' written below takes the change back out. Example: 1000 received against a net of
                ' 950 gives pagos 1000 here and -50 on the cash row.
                If LbVuelto.Text <> 0 And Strings.Left(CbImppagEf.Text, 2) <> Strings.Left(CbImppag.Text, 2) Then OCo("pagos").Value = LbValor.Text Else OCo("pagos").Value = TxTotal.Text
                OCo("fecha_pago").Value = MaskFecha.Text
                OCo("num_op").Value = Puntero
                OCo("iva").Value = TxRetIva_0.Text
                OCo("gcias").Value = TxRetIva_1.Text
                OCo("ibrutos").Value = TxRetIva_2.Text
                OCo("sijp").Value = TxRetIva_3.Text
                OCo("imputac").Value = Strings.Left(CbImppag.Text, 2)
                OCo("cobra").Value = Strings.Left(CbCobrador.Text, 2)
                ' A blank value or receipt number is stored as Null rather than 0, and otherwise
                ' Val gives the numeric part.
                OCo("cheque").Value = IIf(Trim(MaskValor.Text) = "", System.DBNull.Value, Val(MaskValor.Text))
                OCo("recibo").Value = IIf(Trim(MaskRecibo.Text) = "", System.DBNull.Value, Val(MaskRecibo.Text))
                If TxCambio.Visible Then OCo("ME").Value = TxCambio.Text
                If Trim(Text1.Text) <> "" Then OCo("ObsPago").Value = Text1.Text
                OCo.Update(1, False)
                If LbVuelto.Text <> 0 And Strings.Left(CbImppagEf.Text, 2) <> Strings.Left(CbImppag.Text, 2) Then
                    ' The change row copies the document identity but carries no withholdings, and
                    ' it is imputed to the cash method code from CbImppagEf.
                    OCo.AddNew()
                    OCo("dia").Value = ZVentascarga.MaskFecha.Text
                    OCo("cuit").Value = Cuit
                    OCo("proveedor").Value = Strings.Left(RTrim(ZVentascarga.TextProveedor.Text), OCo("proveedor").Size)
                    OCo("tipo_compr").Value = Strings.Left(ZVentascarga.CbTC.Text, 3)
                    OCo("numero").Value = Strings.Left(ZVentascarga.CbPV.Text, 4) & "-" & ZVentascarga.MaskNumero.Text
                    OCo("pagos").Value = -LbVuelto.Text
                    OCo("fecha_pago").Value = MaskFecha.Text
                    OCo("num_op").Value = Puntero
                    OCo("iva").Value = 0
                    OCo("gcias").Value = 0
                    OCo("ibrutos").Value = 0
                    OCo("sijp").Value = 0
                    OCo("imputac").Value = Strings.Left(CbImppagEf.Text, 2)
                    OCo("cobra").Value = Strings.Left(CbCobrador.Text, 2)
                    OCo("recibo").Value = IIf(Trim(MaskRecibo.Text) = "", System.DBNull.Value, Val(MaskRecibo.Text))
                    OCo.Update(1, False)
                End If
                OCo.Close()
                ' Puntero becomes the company's last used num_oc.
                db.Execute("Update " & MNube & "FEmpres set num_oc=" & Puntero)
            Case "x ZOCCarga"
                If ZOCCarga.lbTipoPago.Text = "Facturas" Then
                    ' The CUIT is taken as the last 13 characters of the provider label.
                    Cuit = Strings.Right(ZOCCarga.LbProveedor.Text, 13)
                    ' Each pending order with a nonzero pago becomes one VCobros row under the
                    ' same num_op.
                    Dim Ordenes As DAO.Recordset = db.OpenRecordset("Select * from " & UID & "OC where pago<>0", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
                    Do Until Ordenes.EOF
                        OCo.AddNew()
                        OCo("dia").Value = Ordenes("dia").Value
                        OCo("cuit").Value = Cuit
                        OCo("proveedor").Value = Ordenes("proveedor").Value
                        OCo("tipo_compr").Value = Ordenes("tipo_compr").Value
                        OCo("numero").Value = Ordenes("numero").Value
                        ' Only the record at position 0 takes the withholdings and, with cash
                        ' change, the extra change amount. Every later invoice row gets its plain
                        ' pago and zero withholdings.
                        If Ordenes.AbsolutePosition = 0 Then
                            If LbVuelto.Text <> 0 And Strings.Left(CbImppagEf.Text, 2) <> Strings.Left(CbImppag.Text, 2) Then OCo("pagos").Value = Ordenes("pago").Value + CDbl(LbVuelto.Text) Else OCo("pagos").Value = Ordenes("pago").Value
                            OCo("iva").Value = TxRetIva_0.Text
                            OCo("gcias").Value = TxRetIva_1.Text
                            OCo("ibrutos").Value = TxRetIva_2.Text
                            OCo("sijp").Value = TxRetIva_3.Text
                            ' The observation goes only on the first row, and only when ContinúaOP
                            ' is False.
                            If Trim(Text1.Text) <> "" And Not ContinúaOP Then OCo("ObsPago").Value = Text1.Text
                        Else
                            OCo("pagos").Value = Ordenes("pago").Value
                            OCo("iva").Value = 0
                            OCo("gcias").Value = 0
                            OCo("ibrutos").Value = 0
                            OCo("sijp").Value = 0
                        End If
                        OCo("fecha_pago").Value = MaskFecha.Text
                        OCo("num_op").Value = Puntero
                        OCo("imputac").Value = Strings.Left(CbImppag.Text, 2)
                        OCo("cobra").Value = Strings.Left(CbCobrador.Text, 2)
                        OCo("cheque").Value = IIf(Trim(MaskValor.Text) = "", System.DBNull.Value, Val(MaskValor.Text))
                        OCo("recibo").Value = IIf(Trim(MaskRecibo.Text) = "", System.DBNull.Value, Val(MaskRecibo.Text))
                        If TxCambio.Visible Then OCo("ME").Value = TxCambio.Text
                        OCo.Update(1, False)
                        Ordenes.MoveNext()
                    Loop
                    If LbVuelto.Text <> 0 And Strings.Left(CbImppagEf.Text, 2) <> Strings.Left(CbImppag.Text, 2) Then
                        ' The loop left Ordenes at EOF, so it is rewound to reuse the first
                        ' order's dia, proveedor and numero on the change row.
                        Ordenes.MoveFirst()
                        OCo.AddNew()
                        OCo("dia").Value = Ordenes("dia").Value
                        OCo("cuit").Value = Cuit
                        OCo("proveedor").Value = Ordenes("proveedor").Value
                        OCo("tipo_compr").Value = Ordenes("tipo_compr").Value
                        OCo("numero").Value = Ordenes("numero").Value
                        OCo("pagos").Value = -LbVuelto.Text
                        OCo("fecha_pago").Value = MaskFecha.Text
                        OCo("num_op").Value = Puntero
                        OCo("iva").Value = 0
                        OCo("gcias").Value = 0
                        OCo("ibrutos").Value = 0
                        OCo("sijp").Value = 0
                        OCo("imputac").Value = Strings.Left(CbImppagEf.Text, 2)
                        OCo("cobra").Value = Strings.Left(CbCobrador.Text, 2)
                        OCo("recibo").Value = IIf(Trim(MaskRecibo.Text) = "", System.DBNull.Value, Val(MaskRecibo.Text))
                        OCo.Update(1, False)
                    End If
                    Ordenes.Close()
                Else
                    ' With no invoice list, a single row is written whose numero is built from the
                    ' payment type and Puntero rather than from a document.
                    Cuit = Strings.Right(ZOCCarga.LbProveedor.Text, 13)
                    OCo.AddNew()
                    OCo("dia").Value = MaskFecha.Text
                    OCo("cuit").Value = Cuit
                    OCo("proveedor").Value = RTrim(Strings.Left(ZOCCarga.LbProveedor.Text, 60))
                    ' Str adds a leading space and only the last four characters are kept.
                    ' Example: lbTipoPago "Anticipo" and Puntero 25 give "Anticipo   25".
                    OCo("numero").Value = ZOCCarga.lbTipoPago.Text & " " & Strings.Right("    " & Str(Puntero), 4)
                    If LbVuelto.Text <> 0 And Strings.Left(CbImppagEf.Text, 2) <> Strings.Left(CbImppag.Text, 2) Then OCo("pagos").Value = LbValor.Text Else OCo("pagos").Value = ZOCCarga.TextAnticipo.Text
                    OCo("fecha_pago").Value = MaskFecha.Text
                    OCo("num_op").Value = Puntero
                    OCo("iva").Value = TxRetIva_0.Text
                    OCo("gcias").Value = TxRetIva_1.Text
                    OCo("ibrutos").Value = TxRetIva_2.Text
                    OCo("sijp").Value = TxRetIva_3.Text
                    OCo("imputac").Value = Strings.Left(CbImppag.Text, 2)
                    OCo("cobra").Value = Strings.Left(CbCobrador.Text, 2)
                    OCo("cheque").Value = IIf(Trim(MaskValor.Text) = "", System.DBNull.Value, Val(MaskValor.Text))
                    OCo("recibo").Value = IIf(Trim(MaskRecibo.Text) = "", System.DBNull.Value, Val(MaskRecibo.Text))
                    If TxCambio.Visible Then OCo("ME").Value = TxCambio.Text
                    If Trim(Text1.Text) <> "" Then OCo("ObsPago").Value = Text1.Text
                    OCo.Update(1, False)
                    If LbVuelto.Text <> 0 And Strings.Left(CbImppagEf.Text, 2) <> Strings.Left(CbImppag.Text, 2) Then
                        OCo.AddNew()
                        OCo("dia").Value = MaskFecha.Text
                        OCo("cuit").Value = Cuit
                        OCo("proveedor").Value = RTrim(Strings.Left(ZOCCarga.LbProveedor.Text, 60))
                        OCo("numero").Value = ZOCCarga.lbTipoPago.Text & " " & Strings.Right("    " & Str(Puntero), 4)
                        OCo("pagos").Value = -LbVuelto.Text
                        OCo("fecha_pago").Value = MaskFecha.Text
                        OCo("num_op").Value = Puntero
                        OCo("iva").Value = 0
                        OCo("gcias").Value = 0
                        OCo("ibrutos").Value = 0
                        OCo("sijp").Value = 0
                        OCo("imputac").Value = Strings.Left(CbImppagEf.Text, 2)
                        OCo("cobra").Value = Strings.Left(CbCobrador.Text, 2)
                        OCo("recibo").Value = IIf(Trim(MaskRecibo.Text) = "", System.DBNull.Value, Val(MaskRecibo.Text))
                        OCo.Update(1, False)
                    End If
                    ' The type text "Ajuste  " has two trailing spaces; the same literal is
                    ' matched again in the ZSubdiarioCobros case.
                    If ZOCCarga.lbTipoPago.Text = "Ajuste  " Then
                        OCo.Close()
                        OCo = db.OpenRecordset("Select top 1 num_op from " & MNube & "FEmpres", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                        ' The next payment number wraps from 9999 back to 1, so 41 gives 42 and
                        ' 9999 gives 1.
                        Dim NumOPR As Integer = IIf(OCo("num_op").Value = 9999, 1, OCo("num_op").Value + 1)
                        OCo.Close()
                        ' An adjustment also writes a mirror row in CPagos under the new payment
                        ' number.
                        OCo = db.OpenRecordset("Select * from " & MNube & "CPagos", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
                        OCo.AddNew()
                        OCo("dia").Value = MaskFecha.Text
                        OCo("cuit").Value = LbCuit.Text
                        OCo("proveedor").Value = RTrim(Strings.Left(ZOCCarga.LbProveedor.Text, 60))
                        OCo("numero").Value = ZOCCarga.lbTipoPago.Text & " " & Strings.Right("    " & Str(Puntero), 4)
                        OCo("pagos").Value = ZOCCarga.TextAnticipo.Text
                        OCo("fecha_pago").Value = MaskFecha.Text
                        OCo("num_op").Value = NumOPR
                        OCo("iva").Value = 0
                        OCo("gcias").Value = 0
                        OCo("ibrutos").Value = 0
                        OCo("sijp").Value = 0
                        OCo("imputac").Value = Strings.Left(CbImppag.Text, 2)
                        ' Its cheque field stores Puntero. The ZSubdiarioCobros case later finds
                        ' this row again by cheque and the "Ajuste  " text.
                        OCo("cheque").Value = Puntero
                        If Trim(Text1.Text) <> "" Then OCo("ObsPago").Value = Text1.Text
                        OCo.Update(1, False)
                        ' The counter is saved only after the CPagos row is written.
                        db.Execute("Update " & MNube & "FEmpres set num_op=" & NumOPR)
                    End If
                End If
                ' In a continued receipt the counter is left alone, because the first part already
                ' took this number.
                If Not ContinúaOC Then db.Execute("Update " & MNube & "FEmpres set num_oc=" & Puntero)
                OCo.Close()
            Case "x ZSubdiarioCobros"
                ' The current grid row's imputation code is looked up in FImppag to get its type.
                OCo = db.OpenRecordset("Select tipo from FImppag where codigo='" & ZSubdiarioCobros.DGV.Item("DGVImputac", ZSubdiarioCobros.DGV.CurrentRow.Index).Value & "'")
                Select Case OCo(0).Value
                    Case 6
                        ' For type 6 the stored values of this receipt are deleted, matched by the
                        ' padded "OC" module and the original payment date. Actualiza90 can then
                        ' write the grid's values again without doubling them.
                        db.Execute("Delete from " & MNube & "VValore where modulo='OC" & Strings.Right("    " & Str(Puntero), 4) & "' and dia=#" & AFechaServer(ZSubdiarioCobros.DGV.Item("DGVFecha_pago", ZSubdiarioCobros.DGV.CurrentRow.Index).Value) & "#", DAO.RecordsetOptionEnum.dbSeeChanges)
                End Select
                ' The IIBB detail is written anew below whatever the means of payment
                db.Execute("Delete from " & MNube & "VRetIIBB where op=" & Puntero & " and fecha=#" & AFechaServer(ZSubdiarioCobros.DGV.Item("DGVFecha_pago", ZSubdiarioCobros.DGV.CurrentRow.Index).Value) & "#", DAO.RecordsetOptionEnum.dbSeeChanges)
                ' The rows of one receipt part are matched on the grid's date text, formatted as
                ' dd/MM/yyyy, together with num_op and imputac.
                OCo = db.OpenRecordset("Select * from " & MNube & "VCobros where format(fecha_pago,'dd/MM/yyyy')='" & ZSubdiarioCobros.DGV.Item("DGVFecha_pago", ZSubdiarioCobros.DGV.CurrentRow.Index).Value & "' and num_op=" & ZSubdiarioCobros.DGV.Item("DGVNum_op", ZSubdiarioCobros.DGV.CurrentRow.Index).Value & " and imputac='" & ZSubdiarioCobros.DGV.Item("DGVImputac", ZSubdiarioCobros.DGV.CurrentRow.Index).Value & "'", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
                ' The CUIT is read from the first matched row before the loop and later fills the
                ' printed receipt.
                Cuit = OCo("Cuit").Value
                Do Until OCo.EOF
                    OCo.Edit()
                    ' Only anticipo and adjustment rows take the new date as dia, while invoice
                    ' rows keep their document date.
                    If Strings.Left(OCo("numero").Value, 8) = "Anticipo" Or Strings.Left(OCo("numero").Value, 8) = "Ajuste  " Then OCo("dia").Value = MaskFecha.Text
                    ' The withholdings go on the receipt's first row only, as Registra writes them
                    OCo("iva").Value = IIf(OCo.AbsolutePosition = 0, TxRetIva_0.Text, 0)
                    OCo("gcias").Value = IIf(OCo.AbsolutePosition = 0, TxRetIva_1.Text, 0)
                    OCo("ibrutos").Value = IIf(OCo.AbsolutePosition = 0, TxRetIva_2.Text, 0)
                    OCo("sijp").Value = IIf(OCo.AbsolutePosition = 0, TxRetIva_3.Text, 0)
                    If Trim(Text1.Text) <> "" Then OCo("ObsPago").Value = Text1.Text
                    OCo("imputac").Value = Strings.Left(CbImppag.Text, 2)
                    OCo("cobra").Value = Strings.Left(CbCobrador.Text, 2)
                    OCo("cheque").Value = IIf(Trim(MaskValor.Text) = "", System.DBNull.Value, Val(MaskValor.Text))
                    OCo("recibo").Value = IIf(Trim(MaskRecibo.Text) = "", System.DBNull.Value, Val(MaskRecibo.Text))
                    ' Unlike the insert branches, an edit clears ME when no exchange rate is
                    ' shown.
                    If TxCambio.Visible Then OCo("ME").Value = TxCambio.Text Else OCo("ME").Value = System.DBNull.Value
                    OCo.Update(1, False)
                    OCo.MoveNext()
                Loop
                OCo.Close()
                ' This runs after the loop because the loop's query still filters on the old date.
                ' It moves the date for every imputation of that num_op, not just the one edited.
                db.Execute("Update " & MNube & "VCobros set fecha_pago=#" & AFechaServer(MaskFecha.Text) & "# where fecha_pago=#" & AFechaServer(ZSubdiarioCobros.DGV.Item("DGVFecha_pago", ZSubdiarioCobros.DGV.CurrentRow.Index).Value) & "# and num_op=" & ZSubdiarioCobros.DGV.Item("DGVNum_op", ZSubdiarioCobros.DGV.CurrentRow.Index).Value)
                ' Here the module text is padded without Str. Example: "25" gives "    25", whose
                ' last four characters are "  25", the same as Str(25) gives in Actualiza90.
                db.Execute("Update " & MNube & "VValore set dia=#" & AFechaServer(MaskFecha.Text) & "# where dia=#" & AFechaServer(ZSubdiarioCobros.DGV.Item("DGVFecha_pago", ZSubdiarioCobros.DGV.CurrentRow.Index).Value) & "# and modulo='OC" & Strings.Right("    " & ZSubdiarioCobros.DGV.Item("DGVNum_op", ZSubdiarioCobros.DGV.CurrentRow.Index).Value, 4) & "'")
                ' The CPagos row made for an adjustment is moved to the new date only when the
                ' total label shows an adjustment.
                If Label12.Text = "TOTAL DEL AJUSTE:" Then db.Execute("Update " & MNube & "CPagos set dia=#" & AFechaServer(MaskFecha.Text) & "#, fecha_pago=#" & AFechaServer(MaskFecha.Text) & "# where fecha_pago=#" & AFechaServer(ZSubdiarioCobros.DGV.Item("DGVFecha_pago", ZSubdiarioCobros.DGV.CurrentRow.Index).Value) & "# and cheque=" & ZSubdiarioCobros.DGV.Item("DGVCheque", ZSubdiarioCobros.DGV.CurrentRow.Index).Value.ToString & " and instr(numero,'Ajuste  ')>0")
                ' The subdiario grid is reloaded so it shows the edited rows.
                ZSubdiarioCobros.GetData()
        End Select
        ' Every case reaches this point. The IIBB grid rows are stored under Puntero and the
        ' receipt date, and rows whose Nulo-adjusted importe is zero are skipped.
        OCo = db.OpenRecordset("Select * from " & MNube & "VRetIIBB", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
        For Each Fila As DataGridViewRow In Comprascarga_IIBB.DGV.Rows
            If Nulo(Comprascarga_IIBB.DGV.Item("DGVImporte", Fila.Index).Value, 1) <> 0 Then
                OCo.AddNew()
                OCo("op").Value = Puntero
                OCo("fecha").Value = MaskFecha.Text
                ' The jurisdiccion column is filled from the grid's DGVTasa cell.
                OCo("jurisdiccion").Value = Comprascarga_IIBB.DGV.Item("DGVTasa", Fila.Index).Value
                OCo("importe").Value = Comprascarga_IIBB.DGV.Item("DGVImporte", Fila.Index).Value
                OCo.Update(1, False)
            End If
        Next
        OCo.Close()
        ' This connection is closed first because Actualiza90 opens its own connection and its own
        ' VValore recordset.
        db.Close()
        ' The value grid is saved only when the method code ends in "6".
        If Strings.Right(CbImppag.Text, 1) = "6" Then Actualiza90()
        ' A receipt is printed only for a full registration: no continued part is pending, and the
        ' method combo is still editable. The number of copies comes from Recibos.
        If Recibos >= 1 And Not ContinúaOC And CbImppag.Enabled Then
            ZImprimeFact.TxCopias.Text = Recibos
            ZImprimeFact.LbDatos_0.Text = MaskFecha.Text
            ZImprimeFact.LbDatos_1.Text = "Recibo"
            ZImprimeFact.LbDatos_2.Text = Puntero
            ZImprimeFact.LbDatos_3.Text = Cuit
            ZImprimeFact.TxLeyenda.Text = ""
            ' E-mail and PDF output follow Liberado.
            ZImprimeFact.CmEMail.Enabled = Liberado
            ZImprimeFact.CmPDF.Enabled = Liberado
            ZImprimeFact.ShowDialog()
            ZImprimeFact.Dispose() ' as ZIvaventas does: a closed dialog left owned by Principal breaks MueveForms
        End If
        ' PunteFondos keeps the two-character method code after the form closes.
        PunteFondos = Strings.Left(CbImppag.Text, 2)
        ' The tag is set before Me.Close, so the closing path already sees this value.
        Registra.Tag = "Salir sin controlar"
        Me.Close()
        ' After closing, the ZOCCarga combos that BtContinúa locked are enabled again. For
        ' invoices, the list is reloaded when MNube is not empty and provider selection runs
        ' again; for an anticipo or adjustment, the amount is reset to 0.00.
        If Principal.Tag = "x ZOCCarga" Then
            ZOCCarga.CbProv.Enabled = True
            ZOCCarga.CbAnt.Enabled = True
            ZOCCarga.CbAj.Enabled = True
            If ZOCCarga.lbTipoPago.Text = "Facturas" Then
                If MNube <> "" Then ZOCCarga.CargaDatos()
                ZOCCarga.CbProv_SelectedIndexChanged(Nothing, New System.EventArgs())
            Else
                ZOCCarga.TextAnticipo.Text = Format(0, "Fixed")
            End If
        End If
    End Sub

End Class
