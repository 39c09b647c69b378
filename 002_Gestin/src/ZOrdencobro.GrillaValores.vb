' Event handlers for the DGV90 grid of received values and for form-level keys and closing. Only
' rows with a non-empty Vto are checked or counted. CellValidating converts amounts and then calls
' CellValidated directly, which recomputes Lbtotal90 from the ingreso column and normalises the
' endosable flag. Width changes and horizontal scrolling keep Lbtotal90 placed under the ingreso
' column. A row header click sets FullRowSelect, which lets Delete remove that row; entering any
' cell returns the grid to CellSelect.
Partial Friend Class ZOrdencobro
    Inherits System.Windows.Forms.Form

    Private Sub DGV90_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV90.CellValidated
        ' The sender is late-bound, so this works on whatever grid raised the event, and nothing
        ' runs unless a cell is being edited.
        If sender.IsCurrentCellInEditMode Then
            If NulltoNada(DGV90("dgv90vto", e.RowIndex).Value) <> "" Then
                If e.ColumnIndex = DGV90.Columns("DGV90ingreso").Index Then
                    ' The total is rebuilt from the whole ingreso column and shown with the
                    ' "Fixed" format, not adjusted by the edited amount.
                    Lbtotal90.Text = Format(TotalizaColumnaGrid(DGV90, DGV90.Columns("DGV90ingreso").Index), "Fixed")
                ElseIf DGV90.CurrentCell.ColumnIndex = DGV90.Columns("DGV90endosable").Index Then
                    ' The test ignores case, so any text containing an n becomes "No" and anything
                    ' else becomes "Si". For example, "no" gives "No", while "s" or an empty value
                    ' gives "Si".
                    If InStr(DGV90("DGV90endosable", e.RowIndex).Value.ToString, "n", CompareMethod.Text) = 0 Then
                        DGV90("DGV90endosable", e.RowIndex).Value = "Si"
                    Else
                        DGV90("DGV90endosable", e.RowIndex).Value = "No"
                    End If
                End If
            End If
        End If
    End Sub   'DGV90_CellValidated

    Private Sub DGV90_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGV90.CellValidating
        If sender.IsCurrentCellInEditMode Then
            ' Checks run on rows that already have a Vto, or while the Vto itself is being edited,
            ' whose stored value is still empty in a new row.
            If NulltoNada(DGV90("dgv90vto", e.RowIndex).Value) <> "" Or DGV90.CurrentCell.ColumnIndex = DGV90.Columns("dgv90vto").Index Then
                If DGV90.CurrentCell.ColumnIndex = DGV90.Columns("dgv90vto").Index Then
                    If NulltoNada(e.FormattedValue) <> "" Then
                        ' Only non-empty text is checked, so a blank Vto passes. ControlFecha's
                        ' result becomes e.Cancel, so True keeps the user in the cell.
                        e.Cancel = ControlFecha(DGV90, ToolTip1, e.FormattedValue)
                    End If
                ElseIf DGV90.CurrentCell.ColumnIndex = DGV90.Columns("DGV90valor").Index Then
                    ' The converted value is written back before the edit commits, so the cell
                    ' holds the output of Convierte rather than the raw typed text.
                    DGV90("DGV90valor", e.RowIndex).Value = Convierte(e.FormattedValue, 0)
                ElseIf DGV90.CurrentCell.ColumnIndex = DGV90.Columns("DGV90ingreso").Index Then
                    DGV90("DGV90ingreso", e.RowIndex).Value = Convierte(e.FormattedValue, 0)
                End If
                ' CellValidated is called here so the total already reflects the amount converted
                ' above.
                DGV90_CellValidated(sender, New DataGridViewCellEventArgs(DGV90.CurrentCell.ColumnIndex, DGV90.CurrentCell.RowIndex))
            End If
        End If
    End Sub   'DGV90_CellValidating

    Private Sub DGV90_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DGV90.CellFormatting
        PintaDGV(sender, e, False)
    End Sub   'DGV90_CellFormatting

    Private Sub DGV90_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DGV90.ColumnWidthChanged
        ' Handlers that reposition the label are skipped while the form cannot take focus.
        If Me.CanFocus Then UbicaTx(DGV90, "DGV90ingreso", Lbtotal90)
    End Sub   'DGV90_ColumnWidthChanged

    Private Sub DGV90_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DGV90.Scroll
        If e.ScrollOrientation = ScrollOrientation.HorizontalScroll And Me.CanFocus Then UbicaTx(DGV90, "DGV90ingreso", Lbtotal90) ' Mono scrolls while InitializeComponent adds the columns
    End Sub   'DGV90_Scroll

    Private Sub DGV90_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV90.CurrentCellChanged
        Dim Columna As Integer
        If Me.CanFocus And IsNothing(DGV90.CurrentRow) = False Then
            Columna = DGV90.CurrentRow.Index
            ' Columna holds the current row index. When that row has no Vto yet, Home is sent so
            ' entry starts at the row's first cell.
            If Trim(Convert.ToString(DGV90("dgv90vto", Columna).Value)) = "" Then SendKeys.Send("{HOME}")
        End If
    End Sub   'DGV90_CurrentCellChanged

    Private Sub DGV90_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DGV90.EditingControlShowing
        If TypeOf (e.Control) Is TextBox Then
            ' The grid reuses its editing TextBox, so the handler is removed before it is added
            ' again; this keeps it attached only once.
            RemoveHandler CType(e.Control, TextBox).KeyPress, AddressOf PrimeraMayúscula
            AddHandler CType(e.Control, TextBox).KeyPress, AddressOf PrimeraMayúscula
            With CType(e.Control, TextBox)
                ' Autocomplete is reset on every edit so that suggestions set up for detalle or
                ' plaza do not carry over to other columns that share the same control.
                .AutoCompleteMode = AutoCompleteMode.None
            End With
        End If
        If DGV90.CurrentCell.ColumnIndex = DGV90.Columns("DGV90detalle").Index Then  '2
            If TypeOf (e.Control) Is TextBox Then
                With CType(e.Control, TextBox)
                    .AutoCompleteMode = AutoCompleteMode.SuggestAppend
                    .AutoCompleteSource = AutoCompleteSource.CustomSource
                    .AutoCompleteCustomSource = AutoCompleteDetalle
                End With
            End If
        ElseIf DGV90.CurrentCell.ColumnIndex = DGV90.Columns("DGV90plaza").Index Then  '1
            If TypeOf (e.Control) Is TextBox Then
                With CType(e.Control, TextBox)
                    .AutoCompleteMode = AutoCompleteMode.SuggestAppend
                    .AutoCompleteSource = AutoCompleteSource.CustomSource
                    .AutoCompleteCustomSource = AutoCompletePlaza
                End With
            End If
        End If
    End Sub   'DGV90_EditingControlShowing

    Private Sub DGV90_RowHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV90.RowHeaderMouseClick
        ' Column 4 is a fixed index. Full-row selection here is what DGV90_KeyDown requires before
        ' it deletes a row.
        DGV90.CurrentCell = DGV90(4, e.RowIndex)
        DGV90.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DGV90.CurrentCell.Selected = True
    End Sub   'DGV90_RowHeaderMouseClick

    Private Sub DGV90_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DGV90.CellEnter
        ' Any exception raised while selecting the current cell is swallowed.
        DGV90.SelectionMode = DataGridViewSelectionMode.CellSelect
        Try
            DGV90.CurrentCell.Selected = True
        Catch
        End Try
    End Sub   'DGV90_CellEnter

    Private Sub DGV90_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGV90.DataError
        ' Handling DataError stops the grid from showing its default error dialog.
        e.Cancel = False
    End Sub   'DGV90_DataError

    Private Sub DGV90_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGV90.KeyDown
        If e.KeyCode = Keys.Delete And DGV90.SelectionMode = DataGridViewSelectionMode.FullRowSelect Then
            ' The row index is stored in i before the current cell moves, and QuitaLinea later
            ' receives that stored index.
            e.Handled = True : i = DirectCast(sender, DataGridView).CurrentRow.Index
            Try
                DGV90.CurrentCell = DGV90("dgv90vto", DGV90.CurrentRow.Index)
                If DGV90.AllowUserToDeleteRows Then
                    QuitaLinea(DGV90, i)
                    ' After a row is removed, the total is recomputed from the remaining rows.
                    Lbtotal90.Text = Format(TotalizaColumnaGrid(DGV90, DGV90.Columns("DGV90ingreso").Index), "Fixed")
                Else
                    Beep()
                End If
            Catch exc As System.Exception
                ' Any failure while moving or removing the row is shown in a message box, and the
                ' grid is left as it is.
                MsgBox(exc.Message, MsgBoxStyle.Critical)
            End Try
        End If
    End Sub   'DGV90_KeyDown

    Private Sub DGV90_UserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles DGV90.UserAddedRow
        If Me.CanFocus Then
            ' These are the defaults for a new row. Titular and endosante take the client label
            ' cut to 23 and 25 characters, and Imputacion takes the first two characters of
            ' CbImppag, so "12 Varios" gives "12".
            DGV90("DGV90endosable", DGV90.CurrentRow.Index).Value = "Si"
            DGV90("DGV90titular", DGV90.CurrentRow.Index).Value = Strings.Left(LbCliente.Text, 23)
            DGV90("DGV90endosante", DGV90.CurrentRow.Index).Value = Strings.Left(LbCliente.Text, 25)
            DGV90("DGV90ingreso", DGV90.CurrentRow.Index).Value = 0
            DGV90("DGV90Imputacion", DGV90.CurrentRow.Index).Value = Strings.Left(CbImppag.Text, 2)
        End If
    End Sub   'DGV90_UserAddedRow

    Private Sub DGV90_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles DGV90.HandleCreated
        ' Both Mono helpers run once the grid's handle exists.
        LineaNuevaMono(DGV90) : CabeceraMono(DGV90)
    End Sub   'DGV90_HandleCreated

    Private Sub DGV90_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DGV90.RowValidating
        If Me.CanFocus Then
            If NulltoNada(DGV90("dgv90vto", e.RowIndex).Value) <> "" Then
                ' An ingreso equal to 0 keeps the user on the row but shows no tooltip.
                If Nulo(DGV90("DGV90ingreso", e.RowIndex).Value, 1) = 0 Then e.Cancel = True
                If DGV90("DGV90valor", e.RowIndex).Value.ToString = "" Or DGV90("DGV90detalle", e.RowIndex).Value.ToString = "" Or
                    DGV90("DGV90plaza", e.RowIndex).Value.ToString = "" Or DGV90("DGV90titular", e.RowIndex).Value.ToString = "" Or
                    DGV90("DGV90endosante", e.RowIndex).Value.ToString = "" Then
                    ' Any one empty required field keeps focus on the row, and the tooltip
                    ' explains that Escape discards it.
                    e.Cancel = True : MuestraTooltip("Faltan datos necesarios para registrar esta línea. Presione 'Escape' si desea eliminar la línea completa.", sender, 1)
                End If
            End If
        End If
    End Sub   'DGV90_RowValidating

    Private Sub DGV_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV90.SelectionChanged
        SumaCeldas(sender, ToolTip1)
    End Sub   'DGV_SelectionChanged

    Private Sub ZOrdencobro_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Unless Registra's Tag asks to exit without checks, closing first runs the Cancela
        ' button. That button can veto the close by setting its Tag to "NoSale".
        If Registra.Tag <> "Salir sin controlar" Then Cancela.PerformClick()
        ' Both statements belong to the If, so the Tag is cleared only after a veto; the next
        ' close attempt is then judged afresh.
        If Cancela.Tag = "NoSale" Then e.Cancel = True : Cancela.Tag = ""
    End Sub   'ZOrdencobro_FormClosing

    Private Sub ZOrdencobro_KeyDown(Sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F4 Then
            System.Diagnostics.Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.C And e.Control Then
            ' The copy, paste and delete helpers act on the active control. The key is marked
            ' handled only when the helper returns True.
            If CopiaCeldasDGV(ActiveControl) Then e.Handled = True
        ElseIf e.KeyValue = Keys.V And e.Control Then
            If PegaExcelaDGV(ActiveControl) Then e.Handled = True
        ElseIf e.KeyValue = Keys.Delete Then
            If BorraCeldasDGV(ActiveControl) Then e.Handled = True
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 opens topic 3180 of HelpG.chm, with the parent form as owner.
            Help.ShowHelp(Me.ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3180")
        End If
    End Sub   'ZOrdencobro_KeyDown
End Class
