' Sets up the payment-order form according to the caller named in Principal.Tag, then checks the
' payment date and the value field while the user edits. The form either opens an existing order
' from SubdiarioPagos with its values, starts a new order from OPCarga or ComprasCarga, or acts as
' a value-selection screen for pre-selection, transfers, rejections or ledger credits. Marcador is
' the key shared by every mode: the checkbox columns of DGV90 and DGV88 write it as their checked
' value, so it ties the rows a user marks to this order or session. The last character of
' CbImppag's text is the account tipo that later checks read.
Imports System.ComponentModel
Imports Gestión.Declaraciones


Partial Friend Class OrdenPago
    Inherits System.Windows.Forms.Form

    Private Sub OrdenPago_Load(ByVal Sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim Rec As DAO.Recordset
        Dim Base As DAO.Database

        ' The wait cursor covers the database queries below.
        Cursor.Current = Cursors.WaitCursor

        ' Principal.Tag names the caller, and the caller decides which data fills the form and
        ' which controls stay editable.
        Select Case Principal.Tag
            Case "x SubdiarioPagos"
                With SubdiarioPagos
                    DGV90OP.TrueValue = Marcador
                    LbCuit.Text = .DGV.Item("DGVCuit", .DGV.CurrentRow.Index).Value
                    MaskFecha.Text = .DGV.Item("DGVFecha_pago", .DGV.CurrentRow.Index).Value
                    MaskValor.Text = .DGV.Item("DGVCheque", .DGV.CurrentRow.Index).Value.ToString
                    ' Each combo entry is the code, "- ", the name, a run of spaces, the ME value
                    ' and tipo, so Strings.Right(CbImppag.Text, 1) gives back tipo. The list keeps
                    ' accounts in use with tipo up to 6 or equal to 9.
                    LlenaCombo(StrConexion, "Select codigo+'- '+nombre+'                                                                                                    '+cstr(me)+tipo from FImppag where usa=1 and (val(tipo)<=6 or tipo='9') order by codigo", CbImppag, 0, False)
                    LlenaCombo(StrConexion, "Select codigo +'- '+nombre from FImppag where tipo='3' and Chdiferido=1 and usa=1 order by codigo", DGV89banco, 0, False)
                    Puntero = .DGV.Item("DGVNum_op", .DGV.CurrentRow.Index).Value
                    Text = "Orden de pago Nº " & Str(Puntero)
                    ' The order number is padded to four characters. For Puntero 12 this gives "OP
                    ' 12", and that value marks this order's rows.
                    Marcador = "OP" & Strings.Right("    " & Puntero, 4)
                    ' This loads the values already tied to this order. It matches rows whose
                    ' modulo, after its first two characters, equals Puntero and that fall on the
                    ' same payment day.
                    LlenaDGV(StrConexion, "Select baja, codigo +'- '+nombre as banco, valor, ingreso from " & MNube & "CValore, FImppag where " & MNube & "cvalore.banco=FImppag.codigo and right(modulo,len(modulo)-2)=" & Puntero & " and dia=#" & AFechaServer(.DGV.Item("DGVFecha_pago", .DGV.CurrentRow.Index).Value) & "#", DGV89, False)
                    LlenaDGV(StrConexion, "Select vto, valor, garante, ingreso from " & MNube & "CValore2 where right(modulo,len(modulo)-2)=" & Puntero & " and dia=#" & AFechaServer(.DGV.Item("DGVFecha_pago", .DGV.CurrentRow.Index).Value) & "#", DGV88, False)
                    Lbvalor.Text = .DGV.Item("DGVImporte", .DGV.CurrentRow.Index).FormattedValue
                    LbIVA.Text = .DGV.Item("DGVRetIva", .DGV.CurrentRow.Index).FormattedValue
                    Lbgcias.Text = .DGV.Item("DGVRetGcias", .DGV.CurrentRow.Index).FormattedValue
                    LbIB.Text = .DGV.Item("DGVRetib", .DGV.CurrentRow.Index).FormattedValue
                    LbSUSS.Text = .DGV.Item("DGVRetsijp", .DGV.CurrentRow.Index).FormattedValue
                    TxTotal.Text = .DGV.Item("DGVTotal", .DGV.CurrentRow.Index).FormattedValue
                    LbTotal89.Text = Lbvalor.Text
                    LbTotal88.Text = Lbvalor.Text

                    Base = ConectarBD(MiRuta)
                    ' This reads the account charged on the selected payment, with its quotes
                    ' doubled so the code can go into the SQL literal.
                    Rec = Base.OpenRecordset("Select * from FImppag where codigo='" + Replace(CStr(.DGV.Item("DGVImputac", .DGV.CurrentRow.Index).Value), "'", "''") + "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                    ' An account that is no longer in use is missing from the combo list. Adding
                    ' it back lets the existing order still show its account.
                    If Rec.Fields("usa").Value = 0 Then
                        CbImppag.Items.Add(Rec.Fields("codigo").Value + "- " + Rec.Fields("nombre").Value + "                                                                                                    " + CStr(Rec.Fields("ME").Value) + Rec.Fields("tipo").Value)
                    End If
                    ' Any failure while selecting the account or rounding the exchange rate to 5
                    ' decimals is ignored, and those fields stay as they were.
                    Try
                        CbImppag.Text = Rec.Fields("codigo").Value + "- " + Rec.Fields("nombre").Value + "                                                                                                    " + CStr(Rec.Fields("ME").Value) + Rec.Fields("tipo").Value
                        TxCambio.Text = Math.Round(.DGV.Item("DGVME", .DGV.CurrentRow.Index).Value, 5)
                    Catch
                    End Try

                    ' When the account is tipo 6, the account and the DGV90 grid are locked.
                    If Rec.Fields("tipo").Value = 6 Then
                        DGV90.Enabled = False
                        CbImppag.Enabled = False
                    End If
                    Rec.Close()
                    ' This lists the other accounts charged under the same order number and date.
                    Rec = Base.OpenRecordset("Select imputac from " & MNube & "Cpagos where num_op=" & Puntero & " and fecha_pago=#" & AFechaServer(MaskFecha.Text) & "# and imputac<>'" & Replace(CStr(.DGV.Item("DGVImputac", .DGV.CurrentRow.Index).Value), "'", "''") & "'")
                    If Not Rec.EOF Then
                        ' Moving to the end and back makes DAO count every row, so RecordCount is
                        ' correct before it is checked.
                        Rec.MoveLast()
                        Rec.MoveFirst()
                    End If
                    ' The accounts are gathered only when more than one other row exists. For two
                    ' rows with accounts A and B, the result is "A B ".
                    If Rec.RecordCount > 1 Then
                        Do Until Rec.EOF
                            ContinúaOPImputaciones = ContinúaOPImputaciones & Rec.Fields(0).Value & " "
                            Rec.MoveNext()
                        Loop
                    End If
                    Rec.Close()
                    If Lbvalor.Text = 0 Then CbImppag.Enabled = False
                    Rec = Base.OpenRecordset("Select numero from " & MNube & "Cpagos where num_op=" & Puntero & " and fecha_pago=#" & AFechaServer(MaskFecha.Text) & "#")
                    ' An order whose numero contains "Ajuste  " is treated as an adjustment: its
                    ' value shows 0 and the value fields are locked.
                    If InStr(Rec.Fields("numero").Value, "Ajuste  ") > 0 Then
                        Lbvalor.Text = Format(0, "Fixed")
                        CbImppag.Enabled = False
                        MaskValor.Enabled = False
                        Label12.Text = "TOTAL DEL AJUSTE:"
                    End If
                    Rec.Close()

                    Base.Close()

                    FrameObs.Visible = True
                    Text1.Text = .DGV.Item("DGVObsPago", .DGV.CurrentRow.Index).Value.ToString
                    CmRetGc.Enabled = False
                    CmRetIB.Enabled = False
                    CmRetIVA.Enabled = False
                    CmRetSUSS.Enabled = False
                    ' In the case described here, the fields that change the order are disabled,
                    ' and the existing order is only shown. The case is: the period is not closed
                    ' and ChTodos is unchecked, or ChTodos is set and the payment date is on or
                    ' before Limited.
                    If Cierre = False And .ChTodos.CheckState = CheckState.Unchecked Or .ChTodos.CheckState And CDate(.DGV.Item("DGVFecha_pago", .DGV.CurrentRow.Index).Value.ToString) <= Limited Then
                        Frame1.Enabled = False
                        MaskFecha.Enabled = False
                        CbImppag.Enabled = False
                        TxCambio.Enabled = False
                        DGV90.Enabled = False
                    End If
                End With

            Case "x OPCarga"
                BtContinúa.Visible = True
                LbCuit.Text = Strings.Right(OPCarga.LbProveedor.Text, 13)
                LlenaCombo(StrConexion, "Select codigo+'- '+nombre+'                                                                                                    '+cstr(me)+tipo from FImppag where usa=1 and (val(tipo)<=6 or tipo='9') order by codigo", CbImppag, 2, False)
                LlenaCombo(StrConexion, "Select codigo +'- '+nombre from FImppag where tipo='3' and Chdiferido=1 and usa=1 order by codigo", DGV89banco, 0, False)

                If OPCarga.Command1.Tag <> "" Then
                    CbImppag.Text = OPCarga.Command1.Tag
                End If
                Base = ConectarBD(MiRuta)

                ' The next order number comes from FEmpres.num_op and wraps from 9999 back to 1.
                ' For example, 41 gives 42.
                Rec = Base.OpenRecordset("Select top 1 num_op from " & MNube & "FEmpres", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                Puntero = IIf(Rec.Fields(0).Value = 9999, 1, Rec.Fields(0).Value + 1)
                Text = "Orden de pago " & Puntero & " en progreso ..."
                Rec.Close()
                ' New orders and the selection modes take Marcador from characters 3 to 8 of UID,
                ' and not from an order number.
                Marcador = Mid(UID, 3, 6)
                MaskFecha.Text = Today
                ' The amount comes from the invoice total or the advance. Any other payment type
                ' is handled as an adjustment: its value is 0, the retention buttons are off and
                ' MaskValor holds the order number.
                If OPCarga.lbTipoPago.Text = "Facturas" Then
                    TxTotal.Text = OPCarga.Lb1_1.Text
                    Lbvalor.Text = TxTotal.Text
                ElseIf OPCarga.lbTipoPago.Text = "Anticipo" Then
                    TxTotal.Text = OPCarga.TextAnticipo.Text
                    Lbvalor.Text = TxTotal.Text
                Else
                    TxTotal.Text = OPCarga.TextAnticipo.Text
                    Lbvalor.Text = Format(0, "Fixed")
                    BtContinúa.Enabled = False
                    CmRetGc.Enabled = False
                    CmRetIVA.Enabled = False
                    CmRetSUSS.Enabled = False
                    CmRetIB.Enabled = False
                    MaskValor.Enabled = False
                    MaskValor.Text = Puntero
                    Label12.Text = "TOTAL DEL AJUSTE:"
                End If
                ' With a zero value no account can be chosen. The first tipo 1 account is filled
                ' in so the combo still has an entry.
                If Lbvalor.Text = 0 Then
                    CbImppag.Enabled = False
                    Rec = Base.OpenRecordset("Select codigo+'- '+nombre+'                                                                                                    '+cstr(me)+tipo from FImppag where tipo='1'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                    CbImppag.Text = Rec.Fields(0).Value
                    Rec.Close()
                End If
                Base.Close()
                ' The condition 1=2 returns no rows. The grids get their columns empty and ready
                ' for new values.
                LlenaDGV(StrConexion, "Select baja, '' as banco, valor, ingreso from " & MNube & "CValore where 1=2", DGV89, False)
                LlenaDGV(StrConexion, "Select vto, valor, garante, ingreso from " & MNube & "CValore2 where 1=2", DGV88, False)
                FrameObs.Visible = True
                ' When an earlier order is being continued, the form keeps its date and
                ' observation, locks them, and resets the flag so the next opening starts fresh.
                ' Otherwise the list of accounts carried over is cleared.
                If ContinúaOP = True Then
                    MaskFecha.Enabled = False
                    FrameObs.Enabled = False
                    MaskFecha.Text = ContinúaOPFecha
                    Text1.Text = ContinúaOPObs
                    ContinúaOP = False
                Else
                    ContinúaOPImputaciones = ""
                End If

            Case "x PreSelValore"
                Text = "Pre-selección de valores para emitir Orden de pago"
                Marcador = Mid(UID, 3, 6)
                FormatoConsulta()
                If OPCarga.Command1.Tag <> "" Then
                    CbImppag.Text = OPCarga.Command1.Tag
                End If

            Case "x TransValore"
                With TareasTransferencia
                    Text = "Selección de valores para efectuar transferencias"
                    FormatoConsulta()
                    ' When Detalle in the source row ends in "6", the account comes from the
                    ' source grid. Otherwise it comes from the destination grid, and the DGV88
                    ' cursor moves to the OP checkbox column.
                    If Strings.Right(.DGVDe.Item("Detalle", .DGVDe.CurrentRow.Index).Value, 1) = "6" Then
                        .DGVDe.Focus()
                        CbImppag.Text = .DGVDe.Item("Cuenta", .DGVDe.CurrentRow.Index).Value + .DGVDe.Item("Detalle", .DGVDe.CurrentRow.Index).Value
                    Else
                        .DGVA.Focus()
                        CbImppag.Text = .DGVA.Item("ACuenta", .DGVA.CurrentRow.Index).Value + .DGVA.Item("ADetalle", .DGVA.CurrentRow.Index).Value
                        If Not IsNothing(DGV88.CurrentRow) Then DGV88.CurrentCell = DGV88.Item("DGV88OP", DGV88.CurrentRow.Index)
                    End If
                    CbImppag.Enabled = False
                End With

            Case "x RechValore"
                Text = "Selección de valores para procesar rechazos"
                FormatoConsulta()
                CbImppag.Enabled = True
                Lb_90.Visible = False
                CmTodo.Visible = False
                DGV90.Columns("DGV90OP").Visible = False
                DGV90.Columns("DGV90Op2").Visible = True
                ' The rejection layout widens the form by 10% and makes DGV90 18 pixels taller,
                ' because a different checkbox column is shown.
                Width *= 1.1
                With DGV90
                    .Height += 18
                End With
                If Type.GetType("Mono.Runtime") Is Nothing Then Registra.Tag = "Salir sin controlar" ' under Mono Esc closes the order before Cancela's click: its closing asks through Cancela, as the click does on .NET

            Case "x HaberAsiento"
                Text = "Acreditación de valores"
                FormatoConsulta()
                If TareasAsientos.CmValores.Tag <> "" Then
                    CbImppag.Text = TareasAsientos.CmValores.Tag
                End If

            Case Else
                LbCuit.Text = ComprasCarga.MaskCuit.Text
                LlenaCombo(StrConexion, "Select codigo+'- '+nombre+'                                                                                                    '+cstr(me)+tipo from FImppag where usa=1 and (val(tipo)<=6 or tipo='9') order by codigo", CbImppag, 2, False)
                LlenaCombo(StrConexion, "Select codigo +'- '+nombre from FImppag where tipo='3' and Chdiferido=1 and usa=1 order by codigo", DGV89banco, 0, False)
                Base = ConectarBD(MiRuta)
                Rec = Base.OpenRecordset("Select top 1 num_op from " & MNube & "FEmpres", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                Text = "Orden de pago " & IIf(Rec.Fields(0).Value = 9999, 1, Rec.Fields(0).Value + 1) & " en progreso ..."
                Rec.Close()
                Base.Close()
                Marcador = Mid(UID, 3, 6)
                MaskFecha.Text = ComprasCarga.MaskFecha.Text
                TxTotal.Text = ComprasCarga.TxTotal.Text
                Lbvalor.Text = ComprasCarga.TxTotal.Text
                If ComprasCarga.TxCambio.Text <> 1 Then
                    TxCambio.Text = ComprasCarga.TxCambio.Text
                End If
                LlenaDGV(StrConexion, "Select baja, '' as banco, valor, ingreso from " & MNube & "CValore where 1=2", DGV89, False)
                LlenaDGV(StrConexion, "Select vto, valor, garante, ingreso from " & MNube & "CValore2 where 1=2", DGV88, False)
                FrameObs.Visible = True
        End Select
        ' The checkbox columns are set after the Select, because most branches assign Marcador
        ' inside it.
        DGV90OP.TrueValue = Marcador
        DGV88Op.TrueValue = Marcador

        ToolTip1.SetToolTip(RichTextBox1, RichTextBox1.Text)
        ToolTip1.SetToolTip(Frame3, RichTextBox1.Text)
        ToolTip1.SetToolTip(RichTextBox2, RichTextBox2.Text)
        ToolTip1.SetToolTip(Frame2, RichTextBox2.Text)
        ' When Liberado is False, NoLiberado is applied to the continue button, Command6 and the
        ' observation text.
        If Liberado = False Then
            NoLiberado(BtContinúa, Me, ToolTip1, 0)
            NoLiberado(Command6, Me, ToolTip1, 0)
            NoLiberado(Text1, Me, ToolTip1, 0)
        End If

        ' Principal owns the form, so it stays tied to the main window.
        Owner = Principal
        AjustaFondo(Me, LetraGrande, True)
    End Sub

    Private Sub OrdenPago_LocationChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 1)
    End Sub

    Private Sub OrdenPago_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove, Frame1.MouseMove, FrameObs.MouseMove
        TooltipOnDisabled(sender, e, ToolTip1, Me)
    End Sub

    ''' <summary>
    ''' Running the account-change handler once the form is visible applies the account-based setup
    ''' to whatever account loading chose.
    ''' </summary>
    Private Sub OrdenPago_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Comboimppag_SelectedIndexChanged(Nothing, New EventArgs)
    End Sub

    Private Sub OrdenPago_FormClosed(ByVal Sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        SaleForm(Me, True)
    End Sub

    Private Sub MaskFecha_Enter(ByVal Sender As Object, ByVal e As EventArgs) Handles MaskFecha.Enter, MaskValor.Enter, TxCambio.Enter
        Resaltar(Sender)
    End Sub

    ''' <summary>
    ''' ControlFecha returns True for an invalid date, and that cancels the move out of the field.
    ''' </summary>
    Private Sub MaskFecha_Validating(ByVal Sender As Object, ByVal e As CancelEventArgs) Handles MaskFecha.Validating

        e.Cancel = ControlFecha(MaskFecha, ToolTip1, "")

        If e.Cancel = False Then
            ' A date inside the closed period is refused only when the order carries an amount and
            ' the user is not Super. Zero-amount orders pass.
            If CDate(MaskFecha.Text) <= Limited And (Lbvalor.Text <> 0 Or TxTotal.Text <> 0) And Super = False Then
                e.Cancel = True
                Resaltar(MaskFecha)
                MuestraTooltip("La fecha pertenece a un período cerrado.", Sender, 1)
            End If
            ' On or after Caducadi, the user must confirm the date. Answering No keeps the focus
            ' in the field.
            If CDate(MaskFecha.Text) >= Caducadi Then
                If MsgBox("¿Está seguro que desea ingresar esta fecha de pago?", vbInformation + vbYesNo) = vbNo Then
                    e.Cancel = True
                    Resaltar(MaskFecha)
                End If
            End If
            ' For a tipo 5 account, the payment date must be earlier than the due date of every
            ' value entered with an ingreso. An equal date is refused as well.
            If Strings.Right(CbImppag.Text, 1) = "5" Then
                For Each fila As DataGridViewRow In DGV89.Rows
                    If Nulo(DGV89.Item("DGV89ingreso", fila.Index).Value, 1) <> 0 Then
                        If CDate(MaskFecha.Text) >= DGV89.Item("DGV89Vto", fila.Index).Value Then
                            MuestraTooltip("La fecha de la Orden de Pago no puede ser posterior al vencimiento de alguno de los valores entregados.", Sender, 1)
                            e.Cancel = True
                            Resaltar(MaskFecha)
                            Exit For
                        End If
                    End If
                Next
            End If
            ' Only an accepted date on a new order recomputes retention kinds 1 to 3, because
            ' retentions depend on the payment date.
            If e.Cancel = False Then
                If Principal.Tag = "x OPCarga" Or Principal.Tag = "x ComprasCarga" Then
                    Retención(1, 0)
                    Retención(2, 0)
                    Retención(3, 0)
                End If
            End If
        End If
    End Sub

    Private Sub MaskValor_TextChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles MaskValor.TextChanged
        ' For tipo 3 accounts, an empty value field turns light coral to show that it needs an
        ' entry.
        If Val(Strings.Right(CbImppag.Text, 1)) = 3 Then
            MaskValor.BackColor = IIf(Trim(MaskValor.Text) = "", Color.LightCoral, SystemColors.Window)
        End If
    End Sub

End Class
