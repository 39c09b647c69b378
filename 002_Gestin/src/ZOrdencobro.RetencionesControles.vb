' Handles the retention boxes, the values grid DGV90 and the checks run before a collection order
' is registered or continued with another payment method. The last character of CbImppag selects
' the mode: "1" computes change against LbValor, "3" requires MaskValor, and "6" requires the grid
' total to match. Actualiza90 writes each grid row with a nonzero ingreso to VValore, tagged with
' Puntero. BtContinúa runs ControlesPrevios, clicks Registra, and then stores date, receipt,
' collector and the used imputation code in the ContinúaOC globals so later passes reuse them and
' cannot repeat a payment method.
Imports System.ComponentModel
Imports DAO

Partial Friend Class ZOrdencobro
    Inherits System.Windows.Forms.Form

#Region "OrdenescobroEvento"
    ''' <summary>
    ''' Actualiza90 writes its value into each saved row's modulo field.
    ''' </summary>
    Dim Puntero% 'Para tener control sobre el indice de la grilla

    Sub TextRetIva_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxRetIva_0.Validating, TxRetIva_3.Validating, TxRetIva_2.Validating, TxRetIva_1.Validating
        ' Runs for all four retention boxes and only recomputes while CbImppag is enabled; the
        ' text boxes must hold numeric text for the implicit conversions below.
        Sender.Text = Convierte(Sender.text, 1)
        If CbImppag.Enabled = True Then
            If Strings.Right(CbImppag.Text, 1) = "1" Then
                ' Change is value received minus the net amount; e.g. total 1000 with retentions
                ' 50, 0, 0, 0 gives a net of 950, and a value of 1000 shows 50.00 of change.
                LbVuelto.Text = Format(LbValor.Text - (TxTotal.Text - TxRetIva_0.Text _
                                - TxRetIva_1.Text - TxRetIva_2.Text - TxRetIva_3.Text), "Fixed")
            Else
                ' For other modes the received value is simply the net amount, 950.00 in the same
                ' example.
                LbValor.Text = Format(TxTotal.Text - TxRetIva_0.Text _
                                - TxRetIva_1.Text - TxRetIva_2.Text - TxRetIva_3.Text, "Fixed")
            End If
        End If
    End Sub

    Private Sub GetData()
        ' Suggestions are the 100 most frequent details and plazas already stored for the first
        ' two characters of the imputation, with quotes doubled so the text stays inside the SQL
        ' literal.
        LlenaAutocomplete(AutoCompleteDetalle, "Select TOP 100 detalle from " & MNube & "VValore where imputacion='" & Replace(Strings.Left(CbImppag.Text, 2), "'", "''") & "' and not isnull(detalle) group by detalle order by count(*) desc")
        LlenaAutocomplete(AutoCompletePlaza, "Select TOP 100 plaza from " & MNube & "VValore where imputacion='" & Replace(Strings.Left(CbImppag.Text, 2), "'", "''") & "' and not isnull(plaza) group by plaza order by count(*) desc")

        ' Setting Fill and then NotSet leaves the detail column at the width Fill computed,
        ' instead of resizing it continuously.
        DGV90.Columns("DGV90detalle").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGV90.Columns("DGV90detalle").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet

        UbicaTx(DGV90, "DGV90ingreso", Lbtotal90)
    End Sub

    Private Sub Actualiza90()
        Dim MiBase As Database
        Dim MiTabla90 As Recordset
        MiBase = ConectarBD(MiRuta)
        MiTabla90 = MiBase.OpenRecordset("Select * from " & MNube & "VValore", RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges)
        Try
        For Each r As DataGridViewRow In DGV90.Rows
            ' Only rows with a nonzero ingreso are stored; empty or zero rows are skipped.
            If Nulo(DGV90("DGV90ingreso", r.Index).Value, 1) <> 0 Then
                MiTabla90.AddNew()
                MiTabla90.Fields("dia").Value = MaskFecha.Text
                ' Str adds a leading space for non-negative numbers, so Puntero 5 gives "OC   5";
                ' values over four characters keep only their last four.
                MiTabla90.Fields("modulo").Value = "OC" & Strings.Right("    " & Str(Puntero), 4)
                MiTabla90.Fields("vto").Value = DGV90("dgv90vto", r.Index).Value
                MiTabla90.Fields("valor").Value = DGV90("DGV90valor", r.Index).Value
                MiTabla90.Fields("detalle").Value = DGV90("DGV90detalle", r.Index).Value
                MiTabla90.Fields("plaza").Value = DGV90("DGV90plaza", r.Index).Value
                MiTabla90.Fields("endosante").Value = DGV90("DGV90endosante", r.Index).Value
                MiTabla90.Fields("titular").Value = DGV90("DGV90titular", r.Index).Value
                MiTabla90.Fields("endosable").Value = DGV90("DGV90endosable", r.Index).Value
                MiTabla90.Fields("ingreso").Value = DGV90("DGV90ingreso", r.Index).Value
                MiTabla90.Fields("imputacion").Value = DGV90("DGV90Imputacion", r.Index).Value
                MiTabla90.Update()
            End If
        Next
        Finally
        ' Finally closes both the recordset and the database even when an Update throws, while the
        ' exception still reaches the caller.
        MiTabla90.Close()
        MiBase.Close()
        End Try
    End Sub

#End Region

    Private Sub BtContinúa_Click(sender As Object, e As EventArgs) Handles BtContinúa.Click
        ' Validating first makes the retention handlers refresh LbValor and LbVuelto before
        ' ControlesPrevios reads them.
        If Not Me.ValidateChildren() Then Exit Sub
        If ControlesPrevios(sender) Then Exit Sub
        If MaskFecha.Enabled Then
            Mivar = MsgBox("Esta opción le permite agregar otros medios de cobranza a la Orden de Cobro (recibo) actual." &
                            Chr(13) & "Los datos de 'Fecha de cobro', 'Nº de recibo' y 'Retenciones' sólo podrán ser ingresados en esta Orden de Cobro." &
                            Chr(13) & Chr(13) & "¿Desea realmente continuar?", MsgBoxStyle.Information + vbYesNo)
            If Mivar = vbNo Then Exit Sub
        End If
        ' These globals carry date, receipt and collector into the next pass of the same order.
        ContinúaOC = True
        ContinúaOCFecha = MaskFecha.Text
        ContinúaOCRecibo = MaskRecibo.Text
        ContinúaOCCobrador = CbCobrador.Text
        Registra.PerformClick()
        ZOCCarga.CbProv.Enabled = False
        ZOCCarga.CbAnt.Enabled = False
        ZOCCarga.CbAj.Enabled = False
        ' Appended after registration so this click's own duplicate check did not see it; the code
        ' and trailing space form the token ControlesPrevios searches with InStr.
        ContinúaOCImputaciones = ContinúaOCImputaciones & Strings.Left(CbImppag.Text, 2) & " "
    End Sub
    Private Sub CmDetalleIIBB_Click(sender As Object, e As EventArgs) Handles CmDetalleIIBB.Click
        If Not Me.ValidateChildren() Then Exit Sub
        Dim mipadre As Control
        mipadre = DirectCast(sender, Button).Parent 'identifica quien es el padre
        ' Moving focus away from the current control lets its validation run before the dialog
        ' opens.
        mipadre.SelectNextControl(Me.ActiveControl, True, True, True, True)
        Comprascarga_IIBB.Tag = "x Cobranzas"
        Comprascarga_IIBB.Owner = Me
        Dim Antes As String = TxRetIva_2.Text
        Comprascarga_IIBB.ShowDialog(Me)
        ' Mono disables this form while the dialog is shown (.NET only its window), so the dialog's new total skipped the net received
        If TxRetIva_2.Text <> Antes Then TextRetIva_Validating(TxRetIva_2, New CancelEventArgs())
    End Sub

    ''' <summary>
    ''' Returns True to block the action; each failing check shows its message and stops at the
    ''' first failure.
    ''' </summary>
    Private Function ControlesPrevios(MiObjeto As Object) As Boolean
        ControlesPrevios = False
        ' Future dates are refused only when NoRegFuturo is 1.
        If CDate(MaskFecha.Text) > Today.Date And NoRegFuturo = 1 Then
            MuestraTooltip("No está permitido ingresar una fecha posterior a la actual.", MiObjeto, 1)
            MaskFecha.Focus()
            ControlesPrevios = True
            Exit Function
        End If
        If CambioCierre() Then
            ControlesPrevios = True
            Exit Function
        End If
        If TxCambio.Visible And TxCambio.Text = 0 Then
            MuestraTooltip("Faltan completar datos del tipo de cambio de la cobranza.", MiObjeto, 1)
            TxCambio.Focus()
            ControlesPrevios = True
            Exit Function
        End If
        ' And binds tighter than Or, so a blank MaskValor only blocks when the code ends in "3",
        ' while an empty imputation or collector always blocks.
        If CbImppag.Text = "" Or CbCobrador.Text = "" Or Trim(MaskValor.Text) = "" And Val(Strings.Right(CbImppag.Text, 1)) = 3 Then
            MuestraTooltip("Faltan completar datos necesarios para emitir la Orden de Cobro.", MiObjeto, 1)
            CbImppag.Focus()
            ControlesPrevios = True
            Exit Function
        End If
        ' A nonzero InStr position converts to True, meaning this payment method was already used
        ' in the order.
        If InStr(ContinúaOCImputaciones, Strings.Left(CbImppag.Text, 2) & " ") Then
            MsgBox("El medio de cobranza seleccionado ya ha sido utilizado en esta Orden de Cobro.", MsgBoxStyle.Exclamation)
            ControlesPrevios = True
            Exit Function
        End If
        ' Change is only confirmed when the cash imputation differs from the selected one.
        If LbVuelto.Text <> 0 And Strings.Left(CbImppagEf.Text, 2) <> Strings.Left(CbImppag.Text, 2) Then
            Mivar = MsgBox("Los importes recibidos superan el monto de los comprobantes cobrados. El sistema registrará un vuelto en efectivo." _
               & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "¿Desea realmente continuar?", vbQuestion + vbYesNo)
            ' Only Yes (6) lets the order proceed; any other answer blocks.
            If Mivar <> 6 Then
                ControlesPrevios = True
                Exit Function
            End If
            ' After a confirmed change the function returns False right away, so the mode "6"
            ' check below is not reached.
            Exit Function
        End If
        ' The comparison is on the displayed texts, so the label and the grid total must be
        ' formatted alike.
        If Strings.Right(CbImppag.Text, 1) = "6" And LbValor.Text <> Lbtotal90.Text Then
            MuestraTooltip("El importe de los valores no coincide con el de los comprobantes cobrados." &
                           Chr(13) & Chr(10) &
                           "Modifique el 'Importe neto recibido' para que el sistema de vuelto en efectivo por la diferencia.", MiObjeto, 1)
            DGV90.Focus()
            ControlesPrevios = True
            Exit Function
        End If
    End Function

    Private Sub CopiarTSM_Click(sender As Object, e As EventArgs) Handles CopiarTSM.Click
        CopiaCeldasDGV(Me.ActiveControl)
    End Sub
    Private Sub CortarTSM_Click(sender As Object, e As EventArgs) Handles CortarTSM.Click
        ' Cut is a copy followed by clearing the same cells.
        CopiaCeldasDGV(Me.ActiveControl)
        BorraCeldasDGV(Me.ActiveControl)
    End Sub
    Private Sub PegarTSM_Click(sender As Object, e As EventArgs) Handles PegarTSM.Click
        PegaExcelaDGV(Me.ActiveControl)
    End Sub
    Private Sub EliminarFilaTSM_Click(sender As Object, e As EventArgs) Handles EliminarFilaTSM.Click
        ' Casts the focused control, so the menu item expects a grid to be active.
        Dim Dat As DataGridView = Me.ActiveControl
        ' Full-row selection makes the reused Delete handling remove whole rows instead of cell
        ' contents.
        Dat.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DGV90_KeyDown(Dat, New KeyEventArgs(Keys.Delete))
    End Sub

End Class
