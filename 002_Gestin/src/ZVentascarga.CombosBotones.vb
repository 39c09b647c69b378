' Event handlers for a sales-voucher entry form, covering its selection combos, its buttons and
' its line-item grid. Picking a point of sale fills the branch list, proposes the next voucher
' number from VVentas and may preset the account. Editing a grid row recalculates that row's
' amount, VAT and total, then calls CalculaTotalesGrid. Leaving the detail tab scans the item
' descriptions for the exception lists in FEmpres to choose an account and a branch. The handlers
' share the UID working table, the MNube table prefix and the Orden row counter, so new rows keep
' their insertion order when the grid is reloaded.
Imports System.ComponentModel

Partial Friend Class ZVentascarga
    Inherits System.Windows.Forms.Form
#Region "Manejo de la Botonera y el Menú Contextual"
#Region "Mostrar los CC haciendo Enter en el CB Tipo de Compr"
    ''' <summary>
    ''' Runs only when the voucher-type list is empty and a CUIT has been typed, since "  -        -
    ''' " is the blank mask. After the setup dialog closes, the labels are cleared and the CUIT
    ''' validation is re-run with a non-cancelled argument, as if the field had just been left.
    ''' </summary>
    Private Sub CbTC_Enter(ByVal Sender As Object, ByVal e As System.EventArgs) Handles CbTC.Enter
        If CbTC.Items.Count = 0 And MaskCuit.Text <> "  -        - " Then
            If MsgBox("Debe definir un 'Punto de venta' válido antes de continuar." & ChrW(13) & "Presione 'Aceptar' para definirlos ahora o 'Cancelar' para hacerlo luego.",
                      vbOKCancel + vbCritical) = vbOK Then
                ZPValtas.ShowDialog()
                ZPV.Close()
                LbTP.Text = ""
                LbObs.Text = ""
                MaskCuit_Validating(MaskCuit, New CancelEventArgs(False))
            End If
        End If
    End Sub
#End Region
    ''' <summary>
    ''' One handler for three combos: any new selection puts the background back to the normal
    ''' window colour, removing whatever highlight colour was set on it.
    ''' </summary>
    Private Sub CbImp_SelectedIndexChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles CbImp.SelectedIndexChanged, CbSuc.SelectedIndexChanged, CbVen.SelectedIndexChanged
        Sender.BackColor = SystemColors.Window
    End Sub
    ''' <summary>
    ''' Works only when the form can take focus or the change comes from ZListas. Only rows of the
    ''' UID table with no remito get the new two-character deposit code, so lines already tied to a
    ''' remito keep theirs. The grid is then reloaded from that table in orden, remito order.
    ''' </summary>
    Private Sub CbDepósito_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbDepósito.SelectedIndexChanged
        If Me.CanFocus Or sender.name = "ZListas" Then
            Cursor.Current = Cursors.WaitCursor
            DGV.Focus()
            LlenaTabla()
            Dim BD As DAO.Database = ConectarBD(MiRuta)
            BD.Execute("Update " & UID & " set depósito='" & Replace(Microsoft.VisualBasic.Left(CbDepósito.Text, 2), "'", "''") & "' where remito='' or isnull(remito)")
            BD.Close()
            LlenaDGV(StrConexion, "Select cantidad, codigo, detalle, unitario, format(" & UID & ".iva,'Fixed') as iva, remito, importe, montoiva, montototal, orden, depósito " &
                     "from " & UID & " order by orden, remito", DGV, True)
        End If
    End Sub
    Private Sub CbPV_SelectedIndexChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles CbPV.SelectedIndexChanged
        Dim BD As DAO.Database

        ' The combo text holds a due date in the 10 characters that end two before the end. For a
        ' 40-character item, Mid(text, 29, 10) reads characters 29 to 38. A blank date mask hides
        ' the label, and a past date is shown in dark red with a "Vencido el" prefix.
        If Microsoft.VisualBasic.Mid(CbPV.Text, Microsoft.VisualBasic.Len(CbPV.Text) - 11, 10) = "  /  /    " Then
            LbVto.Visible = False
        Else
            LbVto.Visible = True
            LbVto.Text = Microsoft.VisualBasic.Mid(CbPV.Text, Microsoft.VisualBasic.Len(CbPV.Text) - 11, 10)
            If CDate(LbVto.Text) < Today Then
                LbVto.Text = "Vencido el " & LbVto.Text
                LbVto.ForeColor = Color.DarkRed
            Else
                LbVto.ForeColor = SystemColors.ControlText
            End If
        End If
        ' The RegistraE button appears only for "RECE" points of sale, and only outside budgets,
        ' edit mode and bulk issue. InStr returns a position, and any non-zero position combined
        ' with the other True terms makes the condition true.
        If InStr(CbPV.Text, "RECE") And Me.Tag <> "Presup" And LbABM.Text <> "Modifica" And InStr(Text, "emisión masiva") = 0 Then
            RegistraE.Visible = True
        Else
            RegistraE.Visible = False
        End If
        CbSuc.Items.Clear()
        CbSuc.Enabled = True
        ' Branch list: the branch set on the point of sale, or every branch in use when that field
        ' is empty. It is filtered by the first 4 characters of the point of sale and the first 3
        ' of the voucher type.
        LlenaCombo(StrConexion, "Select FSucurs.codigo+'- '+nombre from FSucurs, VPVtas " &
        "where (sucursal=FSucurs.codigo or sucursal='') and VPVtas.codigo='" & Replace(Microsoft.VisualBasic.Left(CbPV.Text, 4), "'", "''") &
        "' and tipocomp='" & Replace(Microsoft.VisualBasic.Left(CbTC.Text, 3), "'", "''") & "' and FSucurs.usa=1" & " order by FSucurs.codigo", CbSuc, 2, False)
        ' Next number = highest numeric value of the last 8 characters of numero for this point of
        ' sale and type, plus 1, right-aligned and zero-padded. A maximum of 123 becomes "
        ' 124" and then "00000124". With no rows, Nulo yields 0 and the result is "00000001".
        If MaskNumero.Visible Or CbPresup.Enabled Then
            BD = ConectarBD(MiRuta)
            Dim Reg As DAO.Recordset = BD.OpenRecordset("Select max(val(right(numero,8))) from " & MNube & "VVentas where left(numero,4)='" & Replace(Microsoft.VisualBasic.Left(CbPV.Text, 4), "'", "''") &
                                                                  "' and tipo_compr='" & Replace(Microsoft.VisualBasic.Left(CbTC.Text, 3), "'", "''") & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
            MaskNumero.Text = Microsoft.VisualBasic.Replace(Microsoft.VisualBasic.Right("        " & Nulo(Reg.Fields(0).Value, 0) + 1, 8), Space(1), "0")

            MaskNumero.Enabled = True
            Reg.Close()
            BD.Close()
        End If
        CbPV.BackColor = SystemColors.Window

        ' The last two characters of the point-of-sale text are an account code. When they are not
        ' blank, the matching VCuenta row presets CbImp as "codigo- nombre".
        If Microsoft.VisualBasic.Right(CbPV.Text, 2) <> "  " Then
            BD = ConectarBD(MiRuta)
            Dim Reg As DAO.Recordset = BD.OpenRecordset("Select codigo+'- '+nombre from VCuenta where codigo='" & Replace(Microsoft.VisualBasic.Right(CbPV.Text, 2), "'", "''") & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
            If Not Reg.EOF Then CbImp.Text = Reg.Fields(0).Value
            Reg.Close()
            BD.Close()
        End If
    End Sub
    Private Sub ComboIva_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ComboIva.Validating
        ' Text under 15 characters is rebuilt from its last 10 characters with any "%" removed,
        ' passed through Convierte and given a trailing "%". The totals are recalculated either
        ' way.
        If Microsoft.VisualBasic.Len(ComboIva.Text) < 15 Then
            ComboIva.Text = Convierte(Replace(Microsoft.VisualBasic.Right(ComboIva.Text, 10), "%", ""), 1) & "%"
        End If
        TotalItems()
    End Sub
    Sub ComboMes_SelectedIndexChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles ComboMes.SelectedIndexChanged
        If MaskFecha.Text <> "  /  /" Then
            ' The month comes from the first 7 characters as "MM/YYYY". Its last day is the first
            ' of the next month minus one OLE-date day. A voucher date after that day turns the
            ' combo light coral, a date before day 1 turns it gold, and any other date restores
            ' the normal colour.
            If CDate(MaskFecha.Text) > DateTime.FromOADate(DateAdd(DateInterval.Month, 1, CDate("1/" & Microsoft.VisualBasic.Left(ComboMes.Text, 7))).ToOADate - 1) Then
                ComboMes.BackColor = Color.LightCoral
            Else
                If CDate(MaskFecha.Text) < CDate("01/" & Microsoft.VisualBasic.Left(ComboMes.Text, 7)) Then ComboMes.BackColor = Color.Gold Else ComboMes.BackColor = SystemColors.Window
            End If
        End If
    End Sub
    Private Sub ComboMes_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ComboMes.Validating
        Dim Tope As Integer

        ' Each selected List1 item is read as yyyymm from characters 7-10 (year) and 4-5 (month)
        ' of a leading dd/mm/yyyy date. It is compared numerically with the last six characters of
        ' the month combo, so those must also be in year-then-month order. Any later selected item
        ' cancels validation and shows the tooltip once the loop ends.
        Tope = List1.Items.Count - 1
        i = 0
        Do While i <= Tope
            If List1.GetSelected(i) Then
                If Val(Microsoft.VisualBasic.Mid(List1.GetItemText(List1.Items(i)), 7, 4) & Microsoft.VisualBasic.Mid(List1.GetItemText(List1.Items(i)), 4, 2)) > Val(Microsoft.VisualBasic.Right(ComboMes.Text, 6)) And List1.GetSelected(i) Then e.Cancel = True
            End If
            i = i + 1
        Loop
        If e.Cancel Then
            MuestraTooltipUnico("Imposible registrar en esta fecha. Existen remitos posteriores imputados a este comprobante.", Sender, ToolTip1, 1)
        End If
    End Sub
    Private Sub ComboMoneda_SelectedIndexChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles CbMoneda.SelectedIndexChanged
        ' The exchange rate is copied from the last 20 characters of the currency item only while
        ' the form is visible. Currencies whose code starts with "0" lock the rate box.
        If Visible Then TxCambio.Text = Microsoft.VisualBasic.Trim(Microsoft.VisualBasic.Right(CbMoneda.Text, 20))
        If Microsoft.VisualBasic.Left(CbMoneda.Text, 1) = "0" Then TxCambio.Enabled = False Else TxCambio.Enabled = True
    End Sub
#End Region
    Private Sub CmIr_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles CmIr.Click
        SSTab1.SelectedIndex = 1
    End Sub
    ''' <summary>
    ''' Zero or empty installments stop here with a tooltip. Otherwise the installment count, grace,
    ''' period and total are copied into the financial dialog, which is then shown modally.
    ''' </summary>
    Private Sub Command2_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Command2.Click
        If Val(MaskCuotas.Text) = 0 Then
            MuestraTooltipUnico("Debe ingresar la cantidad de cuotas.", Sender, ToolTip1, 1)
            Exit Sub
        End If
        With TareasFinancieras
            .Option1.Checked = True
            .MaskCuotas.Text = MaskCuotas.Text
            .MaskGracia.Text = MaskGracia.Text
            .MaskLapso.Text = MaskLapso.Text
            .Text11_0.Text = TxTotal.Text
            ' Zero or empty installments are refused above. A total of 1000 over 3
            ' installments shows 333.33 here, while Text13 keeps the unrounded value.
            .Text8.Text = Format(CDbl(TxTotal.Text) / CDbl(MaskCuotas.Text), "Fixed")
            .Label25.Text = "Ventas"
            .Text14.Text = TxTotal.Text
            .Text13.Text = CDbl(TxTotal.Text) / CDbl(MaskCuotas.Text)
            .Text12.Text = MaskCuotas.Text
            .ShowDialog()
        End With
    End Sub
    Private Sub CmVuelve_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles CmVuelve.Click
        ' Negative detail or VAT totals block the return to the header tab.
        If CDbl(LbTotalDetalle.Text) < 0 Or CDbl(LbTotalIva.Text) < 0 Then
            MuestraTooltipUnico("No se pueden registrar movimientos con totales negativos.", Sender, ToolTip1, 1)
            Exit Sub
        End If


        Dim BD As DAO.Database

        Dim Cadena As String = ""
        Dim Cta As String = ""
        Dim Suc As String = ""
        ' The trimmed descriptions of all non-empty rows are joined with no separator into one
        ' string, which is searched against the ";"-separated lists.
        For fila As Integer = 0 To DGV.Rows.Count - 1
            If Not IsDBNull(DGV("DGVDetalle", fila).Value) And NulltoNada(DGV("DGVDetalle", fila).Value) <> "" Then
                Cadena += DGV("DGVDetalle", fila).Value.ToString.TrimEnd
            End If
        Next
        BD = ConectarBD(MiRuta)
        ' Only the first FEmpres record is read. The three account lists are tried in order and
        ' the first match wins, and the branch lists work the same way independently.
        Dim Reg As DAO.Recordset = BD.OpenRecordset("Select * from " & MNube & "FEmpres")
        If MultipleStringsSearch(Cadena, Reg.Fields("ExcDet1").Value.ToString, ";") Then
            Cta = Reg.Fields("ExcCta1").Value
        ElseIf MultipleStringsSearch(Cadena, Reg.Fields("ExcDet2").Value.ToString, ";") Then
            Cta = Reg.Fields("ExcCta2").Value
        ElseIf MultipleStringsSearch(Cadena, Reg.Fields("ExcDet3").Value.ToString, ";") Then
            Cta = Reg.Fields("ExcCta3").Value
        End If

        If MultipleStringsSearch(Cadena, Reg.Fields("ExcDetSuc1").Value.ToString, ";") Then
            Suc = Reg.Fields("ExcSuc1").Value
        ElseIf MultipleStringsSearch(Cadena, Reg.Fields("ExcDetSuc2").Value.ToString, ";") Then
            Suc = Reg.Fields("ExcSuc2").Value
        ElseIf MultipleStringsSearch(Cadena, Reg.Fields("ExcDetSuc3").Value.ToString, ";") Then
            Suc = Reg.Fields("ExcSuc3").Value
        End If
        Reg.Close()
        ' An account or branch is applied only if a list matched and its code exists. Otherwise
        ' CbImp and CbSuc keep their current values.
        If Cta <> "" Then
            Reg = BD.OpenRecordset("Select * from VCuenta where codigo='" & Replace(Cta, "'", "''") & "'")
            If Not Reg.EOF Then CbImp.Text = Reg.Fields("codigo").Value & "- " & Reg.Fields("nombre").Value
            Reg.Close()
        End If

        If Suc <> "" Then
            Reg = BD.OpenRecordset("Select * from FSucurs where codigo='" & Replace(Suc, "'", "''") & "'")
            If Not Reg.EOF Then CbSuc.Text = Reg.Fields("codigo").Value & "- " & Reg.Fields("nombre").Value
            Reg.Close()
        End If
        BD.Close()
        ' Page 0 is enabled again before switching to it, so that focus can land on CbImp.
        SSTab1.TabPages(0).Enabled = True
        SSTab1.Refresh()
        SSTab1.SelectedIndex = 0
        CbImp.Focus()
    End Sub
    ''' <summary>
    ''' Converts a VAT-inclusive amount typed in TextNeto into a net amount. For example, 1210 at
    ''' "21.00%" gives 1210 / 1.21 = 1000.00. The button is then disabled so the division cannot be
    ''' applied twice.
    ''' </summary>
    Private Sub Command4_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Command4.Click
        Dim BD As DAO.Database
        Dim Reg As DAO.Recordset

        ' For voucher type "080", the vouchers already loaded for the same day and point of sale
        ' are summed first. An entry below that sum is refused. Otherwise the sum is reported and
        ' subtracted, so only the remainder is converted.
        If Microsoft.VisualBasic.Left(CbTC.Text, 3) = "080" Then
            BD = ConectarBD(MiRuta)
            Reg = BD.OpenRecordset("Select sum(bruto), count(dia) from " & MNube & "VVentas where dia=#" & AFechaServer(MaskFecha.Text) & "# and left(numero,4)='" & Replace(Microsoft.VisualBasic.Left(CbPV.Text, 4), "'", "''") & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
            If CDbl(Convierte(TextNeto.Text, 0)) < Nulo(Reg.Fields(0).Value, 0) Then
                Reg.Close()
                BD.Close()
                MuestraTooltipUnico("El importe ingresado es inferior a los montos ya cargados en el día seleccionado.", Sender, ToolTip1, 1)
                Exit Sub
            ElseIf Nulo(Reg.Fields(0).Value, 0) > 0 Then
                MuestraTooltipUnico("El sistema ha encontrado " & Reg.Fields(1).Value & " comprobantes cargados el " & MaskFecha.Text & ", por un total de $ " & Format(Reg.Fields(0).Value, "Fixed") & ".", Sender, ToolTip1, 0)
                TextNeto.Text = TextNeto.Text - Nulo(Reg.Fields(0).Value, 0)
            End If
            Reg.Close()
            BD.Close()
        End If
        TextNeto.Text = Format(CDbl(TextNeto.Text) / (1 + (CDbl(Replace(Microsoft.VisualBasic.Right(ComboIva.Text, 10), "%", "")) / 100)), "Fixed")
        TotalItems()
        Command4.Enabled = False
    End Sub
    ''' <summary>
    ''' Shared by two buttons. It opens the client dialog on the current CUIT, then re-runs the CUIT
    ''' validation and the totals so that any client changes show on the voucher.
    ''' </summary>
    Private Sub Command6_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Command6.Click, BtPercIB.Click
        ZClientesaltas.Lbmotivo.Text = "modif x comprobante"
        ZClientesaltas.MaskCuit.Text = MaskCuit.Text
        ZClientesaltas.ShowDialog()
        MaskCuit_Validating(MaskCuit, New CancelEventArgs(False))
        TotalItems()
    End Sub
#Region "Menu Contextual"
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' The menu opens only when the focused control is a grid, and the local DGV here hides the
        ' form's own grid. Any other focus cancels the opening.
        Dim DGV As DataGridView = TryCast(ActiveControl, DataGridView)
        If DGV Is Nothing Then e.Cancel = True : Exit Sub
        ManejarContextMenu(ContextMenuStrip1, DGV)
    End Sub


#End Region
#Region "Manejo del Grid"
    Private Sub DGV_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellClick
        ' The price list opens from the DGVLista column only while that column is editable.
        If e.ColumnIndex = DGV.Columns("DGVLista").Index And Not DGV.Columns("DGVLista").ReadOnly Then
            MuestraListaPx()
        End If
    End Sub
    Private Sub DGV_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellValidated
        Static Validando As Boolean ' Mono raises CellValidating/CellValidated again inside this EndEdit
        ' Runs only for a cell still in edit mode with a non-empty code. After EndEdit the cell
        ' leaves edit mode, so a later CellValidated event for the same edit does nothing here.
        If sender.IsCurrentCellInEditMode And Not Validando Then
            If NulltoNada(DGV("DGVCodigo", e.RowIndex).EditedFormattedValue) <> "" Then
                ' The flag is raised only for the duration of EndEdit, so a nested call returns at
                ' once.
                Validando = True : DGV.EndEdit(True) : Validando = False
                If DGV.CurrentCell.ColumnIndex = DGV.Columns("DGVCodigo").Index Then
                    DGV("DGVIncompleta", e.RowIndex).Value = Nothing
                    Dim BD As DAO.Database = ConectarBD(MiRuta)
                    Dim Reg As DAO.Recordset = BD.OpenRecordset("Select * from " & MNube & "VCodigo where grupo+codigo='" & Replace(CStr(DGV("DGVCodigo", e.RowIndex).Value), "'", "''") & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                    ' Code "9999999999" skips both the lookup result and the list, and goes
                    ' straight to the amount calculation.
                    If DGV("DGVCodigo", e.RowIndex).Value = "9999999999" Then
                        Reg.Close()
                        BD.Close()
                    ElseIf Reg.EOF Then
                        Reg.Close()
                        BD.Close()
                        If Not MuestraListaPx() Then
                            DGV("DGVIncompleta", e.RowIndex).Value = "Incompleta"
                            DGV.CurrentCell = DGV(DGV.Columns("DGVCodigo").Index, e.RowIndex)
                            Exit Sub
                        End If
                    Else
                        Reg.Close()
                        BD.Close()
                        If Not ZListas.Visible Then
                            MuestraListaPx()
                        End If
                    End If
                End If
                ' Row amounts: importe = cantidad × unitario, montoiva = importe × iva / 100, and
                ' total = importe + montoiva. Nulo treats a null as 1. For example, 2 × 50 at 21
                ' gives 100, 21 and 121.
                DGV("DGVImporte", DGV.CurrentRow.Index).Value = Nulo(DGV("DGVCantidad", DGV.CurrentRow.Index).Value, 1) * Nulo(DGV("DGVUnitario", DGV.CurrentRow.Index).Value, 1)
                DGV("DGVMontoIva", DGV.CurrentRow.Index).Value = (Nulo(DGV("DGVImporte", DGV.CurrentRow.Index).Value, 1) * Nulo(DGV("DGVIva", DGV.CurrentRow.Index).Value, 1)) / 100
                DGV("DGVMontoTotal", DGV.CurrentRow.Index).Value = DGV("DGVImporte", DGV.CurrentRow.Index).Value + DGV("DGVMontoIva", DGV.CurrentRow.Index).Value
                CalculaTotalesGrid()
                EscrituraTardiaMono(DGV, e)
            End If
        End If
    End Sub

    Private Sub DGV_Leave(sender As Object, e As EventArgs) Handles DGV.Leave
        Try  'para evitar el error cuando la cell está en readonly
            DGV.CurrentCell = Nothing
        Catch
        End Try
    End Sub
    Private Sub DGV_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles DGV.ColumnWidthChanged
        ' The text boxes are realigned after a column resize only once the form can take focus.
        If Me.CanFocus Then AjustaTx()
    End Sub
    Private Sub DGV_Scroll(sender As Object, e As ScrollEventArgs) Handles DGV.Scroll
        If e.ScrollOrientation = ScrollOrientation.HorizontalScroll Then AjustaTx()
    End Sub
    Private Sub DGV_RowsAdded(sender As Object, e As EventArgs) Handles DGV.RowsAdded, DGV.CellBeginEdit ' a bound grid raises no RowsAdded under Mono
        If Me.CanFocus Then
            If Not IsNothing(DGV.CurrentRow) Then
                ' A null unit price marks a row that has not been initialised yet. Rows that
                ' already have one are left alone, so CellBeginEdit on an existing row changes
                ' nothing.
                If IsDBNull(DGV("DGVUnitario", DGV.CurrentRow.Index).Value) Then
                    DGV("DGVUnitario", DGV.CurrentRow.Index).Value = 0
                    ' The first three characters of the voucher type are searched for in the
                    ' quoted list. For example, "020" is found at position 8, so types 019, 020
                    ' and 021 get 0.00 VAT and every other type gets TasaIVA.
                    If InStr("'019','020','021'", Microsoft.VisualBasic.Left(CbTC.Text, 3)) > 0 Then
                        DGV("DGVIva", DGV.CurrentRow.Index).Value = Format(0, "Fixed")
                    Else
                        DGV("DGVIva", DGV.CurrentRow.Index).Value = Format(TasaIVA, "Fixed")
                    End If
                    DGV("DGVImporte", DGV.CurrentRow.Index).Value = 0
                    DGV("DGVMontoIva", DGV.CurrentRow.Index).Value = 0
                    DGV("DGVMontoTotal", DGV.CurrentRow.Index).Value = 0
                    ' Orden is a form-wide counter bumped once per new row. It keeps insertion
                    ' order for the "order by orden" reload done when the deposit changes.
                    Orden += 1
                    DGV("DGVOrden", DGV.CurrentRow.Index).Value = Orden
                    DGV("DGVDepósito", DGV.CurrentRow.Index).Value = Microsoft.VisualBasic.Left(CbDepósito.Text, 2)
                End If
            End If
        End If
    End Sub
    Private Sub DGV_HandleCreated(sender As Object, e As EventArgs) Handles DGV.HandleCreated
        LineaNuevaMono(DGV) : CabeceraMono(DGV)
    End Sub
    Private Sub DGV_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGV.CellFormatting
        PintaDGV(sender, e, False)
    End Sub
    Private Sub DGV_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles DGV.CellValidating
        ' The typed quantity or unit price is converted with Convierte and stored in the cell
        ' before editing ends. CellValidated is then called directly, so the row recalculates at
        ' once rather than waiting for the normal event.
        If sender.IsCurrentCellInEditMode Then
            If DGV.CurrentCell.ColumnIndex = DGV.Columns("DGVCantidad").Index Then
                DGV("DGVCantidad", e.RowIndex).Value = Convierte(e.FormattedValue, 0)
            ElseIf DGV.CurrentCell.ColumnIndex = DGV.Columns("DGVUnitario").Index Then
                DGV("DGVUnitario", e.RowIndex).Value = Convierte(e.FormattedValue, 0)
            End If
            DGV_CellValidated(sender, New DataGridViewCellEventArgs(DGV.CurrentCell.ColumnIndex, DGV.CurrentCell.RowIndex))
        End If
    End Sub
#End Region

End Class
