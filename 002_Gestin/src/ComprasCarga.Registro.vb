' Saves a purchase voucher entered on this form and opens its detail dialogs. Saving checks the
' required fields and that the supplier, type and number are not already registered. For a
' modification, the old key comes from the row selected in Ivacompras, and the old rows are
' deleted only after that check passes. A new CCompras row, and a customs row for type 066, are
' then appended. Stock processing and an optional payment order follow before the form closes. The
' other buttons copy or print the screen.
Imports DAO.OleDb

Partial Friend Class ComprasCarga
    Inherits System.Windows.Forms.Form

    Private Sub CmDetalleNeto_Click(sender As Object, e As EventArgs) Handles CmDetalleNeto.Click
        Dim controler As Control

        controler = DirectCast(sender, Button).Parent
        ' Moving focus to the next control in the button's container makes the active control lose
        ' focus, so its validation runs before the net detail dialog opens modally with this form
        ' as owner.
        controler.SelectNextControl(ActiveControl, True, True, True, True)
        'Cambio 22/08/2011 para que no me habrá dos veces la misma ventana

        Comprascarga_Neto.Owner = Me
        Comprascarga_Neto.ShowDialog(Me)

    End Sub


    ''' <summary>
    ''' Saves the voucher: CCompras with its rate and IIBB detail, customs data for type 066 and the
    ''' stock lines; a modification first removes the rows of the voucher chosen in Ivacompras. A cash
    ''' purchase (OptionOP) then opens its payment order.
    ''' </summary>
    Private Sub Registra_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Registra.Click
        ' ValidateChildren is False when any child's Validating handler cancels, so the save stops
        ' before anything is read or written.
        If Not ValidateChildren() Then Exit Sub
        ' TC keeps the first three characters of the type combo, so an entry starting "066" gives
        ' "066". The three old-key strings stay empty for a new voucher.
        Dim TC As String = Microsoft.VisualBasic.Left(CbTC.Text, 3), CuitAnt As String = "", TcAnt As String = "", NroAnt As String = "", Rs As DAO.Recordset
        ' "  -        - " is the CUIT mask with no digits typed. A LightCoral background on the
        ' number also blocks the save.
        If MaskCuit.Text = "  -        - " Or Trim(TextProveedor.Text) = "" Or CbTC.Text = "" Or Trim(MaskNumero.Text) = "-" Or MaskNumero.BackColor = Color.LightCoral Or CbImp.Text = "" Or CbSuc.Text = "" Or ComboMoneda.Text = "" Or CDbl(TxTotal.Text) = 0 Then
            MuestraTooltip("Faltan completar datos obligatorios.", Sender, 1)
            Exit Sub
        End If
        If LbABM.Text = "Modifica" Then
            ' The old key is read from the current row of the Ivacompras grid, which must be open
            ' with a row selected, before any delete runs.
            CuitAnt = Ivacompras.DGV.Item("DGVCuit", Ivacompras.DGV.CurrentRow.Index).Value.ToString
            TcAnt = Ivacompras.DGV.Item("DGVTipocompr", Ivacompras.DGV.CurrentRow.Index).Value.ToString
            NroAnt = Ivacompras.DGV.Item("DGVNumero", Ivacompras.DGV.CurrentRow.Index).Value.ToString
        End If
        Cursor.Current = Cursors.WaitCursor
        Dim Bd As DAO.Database = ConectarBD(MiRuta)
        ' The same supplier, type and number can be registered only once.
        If CuitAnt & TcAnt & NroAnt <> MaskCuit.Text & TC & MaskNumero.Text Then
            ' When a modification keeps its own key, the concatenations match and this lookup is
            ' skipped, so the voucher does not count as a duplicate of itself. A new voucher is
            ' always checked.
            Rs = ConsultaParametros(Bd, "Select cuit from " & MNube & "CCompras where cuit=[p0] and tipo_compr=[p1] and numero=[p2]", MaskCuit.Text, TC, MaskNumero.Text).OpenRecordset(4)
            If Not Rs.EOF Then
                ' Bd was opened by this method, so it is closed here as well as the recordset
                ' before leaving.
                Rs.Close() : Bd.Close()
                MuestraTooltip("El comprobante ya se encuentra registrado.", Sender, 1)
                Exit Sub
            End If
            Rs.Close()
        End If
        If LbABM.Text = "Modifica" Then
            ' The deletes come after the duplicate check, so a rejected modification leaves the
            ' old voucher and its details untouched.
            EjecutaParametros(Bd, "Delete from " & MNube & "CCompras where cuit=[p0] and tipo_compr=[p1] and numero=[p2]", 512, CuitAnt, TcAnt, NroAnt)
            EjecutaParametros(Bd, "Delete from " & MNube & "CDetall where cuit=[p0] and tipo_compr=[p1] and numero=[p2]", 512, CuitAnt, TcAnt, NroAnt)
            EjecutaParametros(Bd, "Delete from " & MNube & "CPercIIBB where cuit=[p0] and tipo_compr=[p1] and numero=[p2]", 512, CuitAnt, TcAnt, NroAnt)
            ' Customs rows carry no type, so they are matched on CUIT and number only.
            EjecutaParametros(Bd, "Delete from " & MNube & "aduana where cuit=[p0] and numero=[p1]", 512, CuitAnt, NroAnt)
            ' Payments already made keep pointing at the voucher.
            If LbEdicion.Text = "SI" Then EjecutaParametros(Bd, "Update " & MNube & "CPagos set dia=[p0], tipo_compr=[p1], numero=[p2] where cuit=[p3] and tipo_compr=[p4] and numero=[p5]", 512, CDate(MaskFecha.Text), TC, MaskNumero.Text, CuitAnt, TcAnt, NroAnt)
        End If
        ' The "1=2" filter returns no rows, giving an empty updatable set that is used only to
        ' append the new record.
        Rs = Bd.OpenRecordset("Select * from " & MNube & "CCompras where 1=2", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
        Rs.AddNew()
        ' subdiario keeps the last six characters of the month combo.
        Rs.Fields("subdiario").Value = Microsoft.VisualBasic.Right(ComboMes.Text, 6)
        Rs.Fields("dia").Value = MaskFecha.Text
        Rs.Fields("cuit").Value = MaskCuit.Text
        Rs.Fields("proveedor").Value = TextProveedor.Text
        Rs.Fields("tipo_compr").Value = TC
        Rs.Fields("numero").Value = MaskNumero.Text
        Rs.Fields("neto").Value = CDbl(TxNeto.Text)
        Rs.Fields("iva_ri").Value = CDbl(TextNeto_1.Text)
        Rs.Fields("iva_perc").Value = CDbl(TextNeto_2.Text)
        Rs.Fields("ib_perc").Value = CDbl(TextNeto_3.Text)
        Rs.Fields("gcia_perc").Value = CDbl(TextNeto_4.Text)
        Rs.Fields("otros_perc").Value = CDbl(TextNeto_5.Text)
        Rs.Fields("bruto").Value = CDbl(TxTotal.Text)
        Rs.Fields("imputacion").Value = Microsoft.VisualBasic.Left(CbImp.Text, 2)
        Rs.Fields("sucursal").Value = Microsoft.VisualBasic.Left(CbSuc.Text, 2)
        ' Val turns a blank or non-numeric mask into 0 instead of throwing, unlike the CDbl calls
        ' on the amount boxes.
        Rs.Fields("cuotas").Value = Val(MaskCuotas.Text)
        Rs.Fields("gracia").Value = Val(MaskGracia.Text)
        Rs.Fields("lapso").Value = Val(MaskLapso.Text)
        Rs.Fields("moneda").Value = Val(ComboMoneda.Text)
        Rs.Fields("TC").Value = CDbl(TxCambio.Text)
        Rs.Fields("difiere").Value = Val(MaskDifiere.Text)
        Rs.Fields("litros").Value = CDbl(TxLitros.Text)
        ' CAI, its expiry and the memo are written only when filled or a valid date, and are
        ' otherwise left unset.
        If Trim(MaskCAI.Text) <> "" Then Rs.Fields("cai").Value = MaskCAI.Text
        If IsDate(MaskVtoCAI.Text) Then Rs.Fields("vto").Value = MaskVtoCAI.Text
        If Trim(Text1.Text) <> "" Then Rs.Fields("memo").Value = Text1.Text
        Rs.Update(1, False)
        Rs.Close()
        ' InStr is True when TC is found inside "'066'". For a three-character code taken from the
        ' combo, that is "066".
        If InStr("'066'", TC) > 0 Then
            Rs = Bd.OpenRecordset("Select * from " & MNube & "aduana where 1=2", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
            Rs.AddNew()
            Rs.Fields("cuit").Value = MaskCuit.Text
            Rs.Fields("numero").Value = MaskNumero.Text
            Rs.Fields("anio").Value = Maskañodesp.Text
            Rs.Fields("aduana").Value = Microsoft.VisualBasic.Left(CbAduana.Text, 3)
            Rs.Fields("destinacion").Value = Microsoft.VisualBasic.Left(CbDestinacion.Text, 4)
            Rs.Fields("despacho").Value = MaskDespacho.Text
            Rs.Fields("verificador").Value = MaskFinDespacho.Text
            If IsDate(MaskFechaDespacho.Text) Then Rs.Fields("fecha").Value = MaskFechaDespacho.Text
            Rs.Update(1, False)
            Rs.Close()
        End If
        ' The database is closed before the follow-up steps. ProcesaStock runs only when CatStock
        ' is 1.
        Bd.Close()
        ActualizaDb("")
        If CatStock = 1 Then ProcesaStock()
        ' The payment order opens only for a new voucher, and only when Frame1 is visible and
        ' OptionOP is checked. Principal.Tag is set before the modal dialog opens.
        If LbABM.Text <> "Modifica" And Frame1.Visible And OptionOP.Checked Then
            Principal.Tag = "x ComprasCarga"
            OrdenPago.ShowDialog()
        End If
        ' A new voucher leaves with the CUIT cleared, so closing asks nothing; a modification reloads
        ' Ivacompras on closing.
        If LbABM.Text <> "Modifica" Then
            MaskCuit.Text = "  -        - "
            ' When Ivacompras is already open, its data is reloaded so the new voucher appears
            ' there.
            If Application.OpenForms.OfType(Of Ivacompras)().Any() Then Ivacompras.GetData()
        End If
        ' Saved: Mono's Close validates every control, and these would save the CAI again under the now blank CUIT.
        RemoveHandler MaskCAI.Validating, AddressOf MaskCAI_Validating : RemoveHandler MaskVtoCAI.Validating, AddressOf MaskVtoCAI_Validating
        RemoveHandler MaskNumero.Validating, AddressOf MaskNumero_Validating
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Copies the form's screen, passing ToolTip1 and no further argument.
        CopiaPantalla(Me, ToolTip1, Nothing)

    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        ' Prints the form's screen.
        ImprimePantalla(Me, True, True)
    End Sub

    Private Sub CmDetalleIIBB_Click(sender As Object, e As EventArgs) Handles CmDetalleIIBB.Click
        Dim controler As Control

        controler = DirectCast(sender, Button).Parent
        ' This uses the same focus step as the net detail button, so the active control validates
        ' before the IIBB detail dialog opens modally with this form as owner.
        controler.SelectNextControl(ActiveControl, True, True, True, True)
        'Cambio 22/08/2011 para que no me habrá dos veces la misma ventana

        Comprascarga_IIBB.Owner = Me
        Comprascarga_IIBB.ShowDialog(Me)

    End Sub

End Class
