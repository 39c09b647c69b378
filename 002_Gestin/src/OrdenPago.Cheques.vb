' Handles the cheque and value grids of the payment order form. In DGV90 and DGV88, clicking the
' OP cell marks or unmarks a row. For accounting-entry and transfer tasks, a mark is refused when
' the task date is earlier than the row's date. Each toggle is written at once to the VValore or
' CValore2 table, and the grid total is then recomputed. DGV88 and DGV89 are editable: their
' validation checks due dates against MaskFecha, converts amounts and refreshes the total labels
' that UbicaTx keeps under each ingreso column. A row-header click plus Delete removes a DGV88
' row.
Partial Class OrdenPago
    Inherits Form

    ''' <summary>
    ''' Wired to both content click and content double click. Each call flips the OP cell: an empty
    ''' cell gets Marcador, a filled one goes back to DBNull.
    ''' </summary>
    Private Sub DGV90_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV90.CellContentClick, DGV90.CellContentDoubleClick
        ' RowIndex >= 0 keeps header clicks out of the toggle.
        If e.ColumnIndex = DGV90.Columns("DGV90OP").Index And e.RowIndex >= 0 Then
            ' DBNull.ToString returns an empty string, so an unmarked cell counts as empty whether
            ' it holds DBNull or "".
            If DGV90("DGV90OP", e.RowIndex).Value.ToString = "" Then 'Marcar
                ' The task that opened the form is read from Principal.Tag. Only the
                ' accounting-entry and transfer cases check dates; any other tag is a payment and
                ' marks without a check.
                If Principal.Tag = "x HaberAsiento" Then
                    ' The task date is the text of Maskdia joined to the text of Lblcontroli,
                    ' parsed by CDate. Together the two texts must form a complete date, or CDate
                    ' throws.
                    If CDate(TareasAsientos.Maskdia.Text & TareasAsientos.Lblcontroli.Text) < CDate(DGV90("DGV90Dia", e.RowIndex).Value) Then
                        ' On refusal the edit is cancelled and Exit Sub returns before the
                        ' database update, so nothing is written.
                        MuestraTooltip("No está permitido acreditar un valor en una fecha (" & TareasAsientos.Maskdia.Text & TareasAsientos.Lblcontroli.Text & ") anterior a la de su recepción (" + DGV90("DGV90Dia", e.RowIndex).Value + ").", sender, 1) : DGV90.CancelEdit() : Exit Sub
                    Else
                        DGV90("DGV90OP", e.RowIndex).Value = Marcador
                    End If
                ElseIf Principal.Tag = "x TransValore" Then
                    If CDate(TareasTransferencia.Maskdia.Text & TareasTransferencia.Lblcontroli.Text) < CDate(DGV90("DGV90Dia", e.RowIndex).Value) Then
                        MuestraTooltip("No está permitido acreditar un valor en una fecha (" & TareasTransferencia.Maskdia.Text & TareasTransferencia.Lblcontroli.Text & ") anterior a la de su recepción (" + DGV90("DGV90Dia", e.RowIndex).Value + ").", sender, 1) : DGV90.CancelEdit() : Exit Sub
                    Else
                        DGV90("DGV90OP", e.RowIndex).Value = Marcador
                    End If
                Else 'PAgo
                    DGV90("DGV90OP", e.RowIndex).Value = Marcador
                End If
            Else 'Desmarcar
                DGV90("DGV90OP", e.RowIndex).Value = DBNull.Value
            End If
            ' The wait cursor covers the round trip to the database for this single click.
            Cursor.Current = Cursors.WaitCursor
            ' A new connection is opened for each toggle. Finally closes it even when Execute
            ' throws.
            With ConectarBD(MiRuta)
                Try
                ' OP is written as SQL Null when the cell is empty; otherwise it is quoted with
                ' single quotes doubled. There is no key, so the row is matched on imputacion,
                ' modulo, valor, ingreso, dia and vto. imputacion is the first two characters of
                ' CbImppag.Text, so "01 Caja" gives '01'. Dates go through AFechaServer inside #
                ' delimiters. Here valor comes from the cell's formatted value.
                .Execute("Update " & MNube & "VValore set OP=" & IIf(DGV90("DGV90OP", e.RowIndex).Value.ToString = "", "Null", "'" & Replace(DGV90("DGV90OP", e.RowIndex).Value.ToString, "'", "''") & "'") & " where imputacion='" & Replace(Strings.Left(CbImppag.Text, 2), "'", "''") & "' and modulo='" & Replace(Convert.ToString(DGV90("DGV90Modulo", e.RowIndex).Value), "'", "''") & "' and valor=" & DGV90("DGV90Valor", e.RowIndex).FormattedValue & " and ingreso=" & Invierte(DGV90("DGV90ingreso", e.RowIndex).Value) & " and dia=#" & AFechaServer(DGV90("DGV90Dia", e.RowIndex).Value) & "# and vto=#" & AFechaServer(DGV90("dgv90vto", e.RowIndex).Value) & "#")
                Finally
                    .Close()
                End Try
            End With
            ' Totals are recomputed after the write so the label matches the marks just saved.
            TotalizaGrid90()
        End If
    End Sub

    ''' <summary>
    ''' Due dates in the past are painted red, with gold as the selected color. Every cell then gets
    ''' PintaDGV with True, whether or not a current cell exists.
    ''' </summary>
    Private Sub DGV90_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGV90.CellFormatting
        If DGV90.CurrentCell IsNot Nothing Then
            If e.ColumnIndex = DGV90.Columns("dgv90vto").Index Then
                Try
                    ' The comparison is late-bound. A DBNull or non-date value throws, and the
                    ' empty Catch leaves the default colors.
                    If e.Value < Today Then
                        e.CellStyle.ForeColor = Color.Red : e.CellStyle.SelectionForeColor = Color.Gold
                    End If
                Catch
                End Try
            End If
        End If
        PintaDGV(sender, e, True)
    End Sub

    Private Sub DGV90_Enter(sender As Object, e As EventArgs) Handles DGV90.Enter
        ' Moves the focus onto the OP column of the current row. When there is no current row, the
        ' exception is swallowed.
        Try : DGV90.CurrentCell = DGV90("DGV90OP", DGV90.CurrentRow.Index) : Catch : End Try
    End Sub

    Private Sub DGV90_Scroll(sender As Object, e As ScrollEventArgs) Handles DGV90.Scroll
        ' Only horizontal scrolling moves Lb_90, keeping it aligned under the ingreso column.
        If Me.CanFocus And e.ScrollOrientation = ScrollOrientation.HorizontalScroll Then UbicaTx(DGV90, "DGV90ingreso", Lb_90)
    End Sub

    ''' <summary>
    ''' Shared by all three grids. Having a handler at all stops the grid from showing its default
    ''' error dialog.
    ''' </summary>
    Private Sub DGV90_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGV89.DataError, DGV88.DataError, DGV90.DataError
        e.Cancel = False
    End Sub

    ''' <summary>
    ''' Mirrors the DGV90 toggle for CValore2 with the debit wording.
    ''' </summary>
    Private Sub DGV88_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV88.CellContentClick
        If e.ColumnIndex = DGV88.Columns("DGV88OP").Index And e.RowIndex >= 0 Then
            If DGV88("DGV88OP", e.RowIndex).Value.ToString = "" Then 'Marcar
                If Principal.Tag = "x HaberAsiento" Then
                    If CDate(TareasAsientos.Maskdia.Text & TareasAsientos.Lblcontroli.Text) < CDate(DGV88("DGV88Dia", e.RowIndex).Value) Then
                        ' Here a refused mark neither cancels the edit nor exits. Execution goes
                        ' on to the update with the cell still empty, so Null is written for that
                        ' row.
                        MuestraTooltip("No está permitido debitar un valor en una fecha (" + TareasAsientos.Maskdia.Text + TareasAsientos.Lblcontroli.Text + ") anterior a la de su entrega (" + DGV88("DGV88Dia", e.RowIndex).Value + ").", sender, 1)
                    Else
                        DGV88("DGV88OP", e.RowIndex).Value = Marcador
                    End If
                ElseIf Principal.Tag = "x TransValore" Then
                    If CDate(TareasTransferencia.Maskdia.Text & TareasTransferencia.Lblcontroli.Text) < CDate(DGV88("DGV88Dia", e.RowIndex).Value) Then
                        MuestraTooltip("No está permitido debitar un valor en una fecha (" + TareasTransferencia.Maskdia.Text + TareasTransferencia.Lblcontroli.Text + ") anterior a la de su entrega (" + DGV88("DGV88Dia", e.RowIndex).Value + ").", sender, 1)
                    Else
                        DGV88("DGV88OP", e.RowIndex).Value = Marcador
                    End If
                Else 'PAgo
                    DGV88("DGV88OP", e.RowIndex).Value = Marcador
                End If
            Else 'Desmarcar
                DGV88("DGV88OP", e.RowIndex).Value = DBNull.Value
            End If
            With ConectarBD(MiRuta)
                Try
                ' Unlike the DGV90 update, the row is matched without vto, and valor comes from
                ' the raw cell value.
                .Execute("Update " & MNube & "CValore2 set OP=" & IIf(DGV88("DGV88OP", e.RowIndex).Value.ToString = "", "Null", "'" & Replace(DGV88("DGV88OP", e.RowIndex).Value.ToString, "'", "''") & "'") & " where imputacion='" & Replace(Strings.Left(CbImppag.Text, 2), "'", "''") & "' and modulo='" & Replace(Convert.ToString(DGV88("DGV88Modulo", e.RowIndex).Value), "'", "''") & "' and valor=" & DGV88("DGV88Valor", e.RowIndex).Value & " and ingreso=" & Invierte(DGV88("DGV88ingreso", e.RowIndex).Value) & " and dia=#" & AFechaServer(DGV88("DGV88Dia", e.RowIndex).Value) & "#")
                Finally
                    .Close()
                End Try
            End With
            TotalizaGrid88()
        End If
    End Sub

    ''' <summary>
    ''' Only an edit of the ingreso column refreshes the total.
    ''' </summary>
    Private Sub DGV88_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles DGV88.CellValidated
        If sender.IsCurrentCellInEditMode Then
            If e.ColumnIndex = DGV88.Columns("DGV88ingreso").Index Then
                ' The sum is computed over "table1" of the bound DataSet rather than over the grid
                ' rows. Compute returns DBNull for an empty table, and Nulo turns that into 0 for
                ' the label.
                LbTotal88.Text = Nulo(DGV88.DataSource.Tables("table1").Compute("Sum(Ingreso)", ""), 0)
            End If
        End If
    End Sub

    Private Sub DGV88_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles DGV88.CellValidating
        If sender.IsCurrentCellInEditMode Then
            ' Checks run on rows that already have a Vto, or while the Vto itself is being
            ' edited, which otherwise skips the new-row placeholder.
            If NulltoNada(DGV88("DGV88Vto", e.RowIndex).Value) <> "" Or DGV88.CurrentCell.ColumnIndex = DGV88.Columns("DGV88Vto").Index Then
                ' The date rules apply only when the Vto column can be edited. The branch tests
                ' the current cell's column, not e.ColumnIndex.
                If DGV88.CurrentCell.ColumnIndex = DGV88.Columns("DGV88Vto").Index And Not DGV88.Columns("DGV88Vto").ReadOnly Then
                    If e.FormattedValue.ToString <> "" Then
                        ' ControlFecha's result becomes Cancel directly, so True keeps the user in
                        ' the cell.
                        e.Cancel = ControlFecha(DGV88, ToolTip1, e.FormattedValue)
                        If Not e.Cancel Then
                            ' Subtracting OA dates gives the gap in days. Comparing FromOADate of
                            ' that gap with FromOADate(365) amounts to gap > 365. With a payment
                            ' date of 10 Jan: a Vto of 10 Jan is refused; 20 Jan (gap 10) passes
                            ' silently; a Vto 400 days later asks for confirmation. A negative gap
                            ' falls under the second test.
                            If Date.FromOADate(CDate(e.FormattedValue).ToOADate - CDate(MaskFecha.Text).ToOADate) > Date.FromOADate(365) Or CDate(e.FormattedValue) <= CDate(MaskFecha.Text) Then
                                If CDate(e.FormattedValue) <= CDate(MaskFecha.Text) Then
                                    MuestraTooltip("Imposible ingresar un vencimiento anterior a la fecha de pago.", sender, 1) : e.Cancel = True
                                Else
                                    If MsgBox("¿Está seguro que desea ingresar este vencimiento?", vbQuestion + vbYesNo) = MsgBoxResult.No Then e.Cancel = True
                                End If
                            End If
                        End If
                    End If
                ElseIf DGV88.CurrentCell.ColumnIndex = DGV88.Columns("DGV88Valor").Index Then
                    ' The typed text is converted by Convierte and written back into the cell
                    ' before the grid commits it.
                    DGV88("DGV88Valor", e.RowIndex).Value = Convierte(e.FormattedValue, 0)
                ElseIf DGV88.CurrentCell.ColumnIndex = DGV88.Columns("DGV88ingreso").Index Then
                    DGV88("DGV88ingreso", e.RowIndex).Value = Convierte(e.FormattedValue, 0)
                End If
                ' The validated handler is called by hand so the total updates during validation.
                ' It only recomputes when the current column is ingreso.
                DGV88_CellValidated(sender, New DataGridViewCellEventArgs(DGV88.CurrentCell.ColumnIndex, DGV88.CurrentCell.RowIndex))
            End If
        End If
    End Sub

    Private Sub DGV88_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles DGV88.ColumnWidthChanged
        ' Keeps LbTotal88 under the ingreso column when column widths change.
        If Me.CanFocus Then UbicaTx(DGV88, "DGV88ingreso", LbTotal88)
    End Sub

    Private Sub DGV88_CurrentCellChanged(sender As Object, e As EventArgs) Handles DGV88.CurrentCellChanged
        If Me.CanFocus And Not IsNothing(DGV88.CurrentRow) Then
            ' SendKeys goes to the active window, so HOME moves within DGV88 only while it has the
            ' focus.
            If Trim(NulltoNada(DGV88("DGV88Vto", DGV88.CurrentRow.Index).Value)) = "" Then SendKeys.Send("{HOME}") 'con esto resuelvo el bug de los garantes vacios
        End If
    End Sub


    Private Sub DGV88_RowHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGV88.RowHeaderMouseClick
        ' Setting CurrentCell first lets CellEnter run before the mode switch. The next lines then
        ' override its reset to cell selection, leaving the row fully selected and read-only for
        ' the Delete key.
        DGV88.CurrentCell = DGV88(5, e.RowIndex)
        DGV88.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DGV88.CurrentCell.Selected = True 'selecciona la fila indicada
        DGV88.ReadOnly = True
    End Sub


    Private Sub DGV88_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DGV88.CellEnter
        ' Cell selection and editing come back only while Registra is visible.
        If Registra.Visible Then DGV88.SelectionMode = DataGridViewSelectionMode.CellSelect : DGV88.ReadOnly = False
        ' Fails quietly when the grid has no current cell.
        Try : DGV88.CurrentCell.Selected = True : Catch : End Try
    End Sub 'selecciona la celda actual

    ''' <summary>
    ''' The grid reuses one editing TextBox across cells. Removing the handler before adding it
    ''' keeps PrimeraMayúscula attached only once, and autocomplete is reset to None before the
    ''' garante column turns it back on.
    ''' </summary>
    Private Sub DGV88_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DGV88.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            RemoveHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf PrimeraMayúscula
            AddHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf PrimeraMayúscula
            With DirectCast(e.Control, TextBox)
                .AutoCompleteMode = AutoCompleteMode.None
            End With
        End If
        ' Only the garante column suggests entries, taken from AutoCompleteGarante.
        If DGV88.CurrentCell.ColumnIndex = DGV88.Columns("DGV88garante").Index AndAlso TypeOf e.Control Is TextBox Then
            With DirectCast(e.Control, TextBox)
                .AutoCompleteMode = AutoCompleteMode.SuggestAppend
                .AutoCompleteSource = AutoCompleteSource.CustomSource
                .AutoCompleteCustomSource = AutoCompleteGarante
            End With
        End If
    End Sub

    Private Sub DGV88_KeyDown(sender As Object, e As KeyEventArgs) Handles DGV88.KeyDown
        ' Deletion needs full-row mode, which only a row-header click sets. A plain Delete while
        ' editing cells is left to the grid.
        If e.KeyCode = Keys.Delete And DGV88.SelectionMode = DataGridViewSelectionMode.FullRowSelect Then
            ' The row index is saved before the current cell moves, and QuitaLinea receives it.
            e.Handled = True : i = DirectCast(sender, DataGridView).CurrentRow.Index
            Try
                ' The current cell is moved to column 1 of the same row before the row is removed.
                DGV88.CurrentCell = DGV88(1, DGV88.CurrentRow.Index)
                If DGV88.AllowUserToDeleteRows Then
                    QuitaLinea(DGV88, i)
                    ' After removal the total is recomputed from the DataTable, as in the
                    ' validated handler.
                    LbTotal88.Text = Nulo(DGV88.DataSource.Tables("table1").Compute("Sum(Ingreso)", ""), 0)
                Else
                    Beep()
                End If
            Catch ex As Exception
                ' Any failure from QuitaLinea is shown to the user instead of escaping the key
                ' handler.
                MsgBox(ex.Message, vbCritical)
            End Try
        End If
    End Sub

    Private Sub DGV88_HandleCreated(sender As Object, e As EventArgs) Handles DGV88.HandleCreated, DGV89.HandleCreated
        ' Shared by DGV88 and DGV89. The styling is applied once the grid's native handle exists.
        LineaNuevaMono(sender) : CabeceraMono(sender)
    End Sub

    Private Sub DGV88_RowValidating(sender As Object, e As DataGridViewCellCancelEventArgs) Handles DGV88.RowValidating
        If NulltoNada(DGV88("DGV88Vto", e.RowIndex).Value) <> "" Then 'para que no de error cuando el garante es ""
            ' The row is rejected when ingreso resolves to 0. The new-row default set in
            ' UserAddedRow triggers this until an amount is typed.
            If Nulo(DGV88("DGV88ingreso", e.RowIndex).Value, 1) = 0 Then e.Cancel = True
            ' ToString of DBNull gives "", so null garante and Vto cells also count as missing.
            If DGV88("DGV88garante", e.RowIndex).Value.ToString = "" Or DGV88("DGV88Vto", e.RowIndex).Value.ToString = "" Then e.Cancel = True
            ' While e.Cancel is True the row keeps the focus until its data is completed or the
            ' row is dropped with Escape.
            If e.Cancel Then MuestraTooltip("Faltan datos necesarios para registrar esta línea. Presione 'Escape' si desea eliminar la línea completa.", sender, 1)
        End If
    End Sub

    Private Sub DGV88_Scroll(sender As Object, e As ScrollEventArgs) Handles DGV88.Scroll
        If Me.CanFocus And e.ScrollOrientation = ScrollOrientation.HorizontalScroll Then UbicaTx(DGV88, "DGV88ingreso", LbTotal88)
    End Sub

    Private Sub DGV88_UserAddedRow(sender As Object, e As DataGridViewRowEventArgs) Handles DGV88.UserAddedRow
        ' Seeds the new row's ingreso with 0. The CanFocus check skips rows added while the form
        ' cannot take focus.
        If Me.CanFocus Then DGV88("DGV88ingreso", DGV88.CurrentRow.Index).Value = 0 'para que no ingrese un TB vacío
    End Sub

    Private Sub DGV89_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles DGV89.CellValidated
        If sender.IsCurrentCellInEditMode Then
            If e.ColumnIndex = DGV89.Columns("DGV89ingreso").Index Then
                ' DGV89 totals come from TotalizaColumnaGrid over the grid column. "Fixed" formats
                ' with two decimals, so 1234.5 shows as 1234.50.
                LbTotal89.Text = Format(TotalizaColumnaGrid(DGV89, DGV89.Columns("DGV89ingreso").Index), "Fixed")
            End If
        End If
    End Sub

    Private Sub DGV89_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles DGV89.CellValidating
        If sender.IsCurrentCellInEditMode Then
            ' Unlike DGV88, there is no Vto gate or ReadOnly test: every edit in edit mode goes
            ' through these branches.
            If DGV89.CurrentCell.ColumnIndex = DGV89.Columns("DGV89Vto").Index Then
                If e.FormattedValue.ToString <> "" Then
                    e.Cancel = ControlFecha(DGV89, ToolTip1, e.FormattedValue)
                    If Not e.Cancel Then
                        ' Same rule as DGV88: a Vto not after MaskFecha is refused, and a gap over
                        ' 365 days needs confirmation.
                        If Date.FromOADate(CDate(e.FormattedValue).ToOADate - CDate(MaskFecha.Text).ToOADate) > Date.FromOADate(365) Or CDate(e.FormattedValue) <= CDate(MaskFecha.Text) Then
                            If CDate(e.FormattedValue) <= CDate(MaskFecha.Text) Then
                                MuestraTooltip("Imposible ingresar un vencimiento anterior a la fecha de la orden de pago.", sender, 1) : e.Cancel = True
                            Else
                                If MsgBox("¿Está seguro que desea ingresar este vencimiento?", vbQuestion + vbYesNo) = MsgBoxResult.No Then e.Cancel = True
                            End If
                        End If
                    End If
                End If
            ElseIf DGV89.CurrentCell.ColumnIndex = DGV89.Columns("DGV89Valor").Index Then
                DGV89("DGV89Valor", e.RowIndex).Value = Convierte(e.FormattedValue, 0)
            ElseIf DGV89.CurrentCell.ColumnIndex = DGV89.Columns("DGV89ingreso").Index Then
                DGV89("DGV89ingreso", e.RowIndex).Value = Convierte(e.FormattedValue, 0)
            End If
            ' Forces the total refresh during validation, as DGV88 does.
            DGV89_CellValidated(sender, New DataGridViewCellEventArgs(DGV89.CurrentCell.ColumnIndex, DGV89.CurrentCell.RowIndex))
        End If
    End Sub


    Private Sub DGV89_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGV89.CellFormatting, DGV88.CellFormatting
        ' DGV88 and DGV89 share this handler and pass False to PintaDGV. They get no past-due
        ' coloring.
        PintaDGV(sender, e, False)
    End Sub

    Private Sub DGV89_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles DGV89.ColumnWidthChanged
        ' Keeps LbTotal89 under the ingreso column when column widths change.
        If Me.CanFocus Then UbicaTx(DGV89, "DGV89ingreso", LbTotal89)
    End Sub

    Private Sub DGV89_CurrentCellChanged(sender As Object, e As EventArgs) Handles DGV89.CurrentCellChanged
        If Not IsNothing(DGV89.CurrentRow) Then
            ' Unlike DGV88, this runs without the CanFocus check and without trimming the Vto
            ' text.
            If NulltoNada(DGV89("DGV89Vto", DGV89.CurrentRow.Index).Value) = "" Then SendKeys.Send("{HOME}") 'con esto resuelvo el bug de los garantes vacios
        End If
    End Sub

    Private Sub DGV89_RowHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGV89.RowHeaderMouseClick
        ' Same row-header selection as DGV88, but the current cell is column 0.
        DGV89.CurrentCell = DGV89(0, e.RowIndex)
        DGV89.SelectionMode = DataGridViewSelectionMode.FullRowSelect 'selecciona la fila actual
        DGV89.CurrentCell.Selected = True 'selecciona la fila indicada
        DGV89.ReadOnly = True
    End Sub
End Class
