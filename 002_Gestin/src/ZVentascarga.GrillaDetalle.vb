' Drives editing, navigation and selection in the DGV detail grid of the sales entry form, plus
' form-wide keyboard shortcuts. CurrentCellChanged, CellEnter and RowValidating together decide
' which columns can be edited and keep the cursor on a row until its quantity, code and
' completeness are filled in. Lines with a non-empty DGVRemito get Cantidad and Lista locked and
' cannot be deleted from the grid. A row-header click switches to full-row selection, which is
' what lets Delete remove a line; entering any cell switches back to cell selection. Combo editors
' share the Shared typed-prefix state of BuscaTasa.
Partial Class ZVentascarga
    Inherits System.Windows.Forms.Form

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Private AutoCompleteArticulo As AutoCompleteStringCollection
    Private AutoCompleteDetalle As AutoCompleteStringCollection
    Private DescuentoOp As Double, DescuentoCl As Double, UltCUIT As String = ""
    ''' <summary>
    ''' Because these are Shared, the typed prefix and the time of the last key are common to every
    ''' open instance of the form.
    ''' </summary>
    Friend Shared Tecleado As String = "", UltTecla As Date

    Private Sub DGV_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DGV.CurrentCellChanged
        If Not IsNothing(DGV.CurrentRow) Then
            If Not IsNothing(DGV("DGVCantidad", DGV.CurrentRow.Index).Value) Then

                ' A zero quantity unlocks the Cantidad column, and HOME moves the cursor to the
                ' row's first cell so the quantity is entered first.
                If Nulo(DGV("DGVCantidad", DGV.CurrentRow.Index).Value.ToString, 1) = 0 Then
                    DGV.Columns("DGVCantidad").ReadOnly = False
                    SendKeys.Send("{HOME}")
                Else 'Si ya se cargó una cantidad
                    ' An incomplete line sends the cursor back left whenever it reaches Detalle or
                    ' any column to its right.
                    If NulltoNada(DGV("DGVIncompleta", DGV.CurrentRow.Index).Value) = "Incompleta" And _
                        (DGV.CurrentCell.ColumnIndex >= DGV.Columns("DGVDetalle").Index) Then  'Y la línea está incompleta
                        SendKeys.Send("{LEFT}")    'Cursor a la izquierda para completar los datos
                    Else
                        ' ReadOnly applies to the whole column, so it is set again on every cell
                        ' change for the current row: locked for remito lines, unlocked otherwise.
                        Dim b As Boolean = False
                        If NulltoNada(DGV("DGVRemito", DGV.CurrentRow.Index).Value) <> "" Then b = True
                        DGV.Columns("DGVCantidad").ReadOnly = b
                        DGV.Columns("DGVLista").ReadOnly = b
                    End If

                End If

            Else
                SendKeys.Send("{HOME}")
            End If
        End If

    End Sub

    Private Sub DGV_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DGV.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            'Evento que cambia la letra inicial a mayúscula automáticamente
            RemoveHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf PrimeraMayúscula
            AddHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf PrimeraMayúscula
            With DirectCast(e.Control, TextBox)
                ' Autocomplete is cleared for every text cell because the shared editor would
                ' otherwise keep the Detalle settings in other columns.
                .AutoCompleteMode = AutoCompleteMode.None
            End With
        End If
        If DGV.CurrentCell.ColumnIndex = DGV.Columns("DGVDetalle").Index AndAlso TypeOf e.Control Is TextBox Then
            With DirectCast(e.Control, TextBox)
                .AutoCompleteMode = AutoCompleteMode.SuggestAppend
                .AutoCompleteSource = AutoCompleteSource.CustomSource
                .AutoCompleteCustomSource = AutoCompleteArticulo
            End With
        End If
        If TypeOf e.Control Is ComboBox Then
            ' The prefix restarts each time a combo editor opens.
            Tecleado = ""
            RemoveHandler DirectCast(e.Control, ComboBox).KeyPress, AddressOf BuscaTasa
            AddHandler DirectCast(e.Control, ComboBox).KeyPress, AddressOf BuscaTasa
        End If
    End Sub

    ' Keys typed in quick succession in the VAT % cell pick the first rate that begins with them all, as a Windows
    ' drop-down list does (Mono's list matches each key on its own, so "21" gave 10,50).
    Friend Shared Sub BuscaTasa(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        ' Example: typing "2" and then "1" within a second builds "21", and FindString picks the
        ' first item that begins with "21"; a longer pause starts over with the new key.
        If Now > UltTecla.AddSeconds(1) Then Tecleado = ""
        Tecleado &= e.KeyChar : UltTecla = Now
        Dim i As Integer = DirectCast(sender, ComboBox).FindString(Tecleado)
        ' Both statements depend on the match, so a key that matches nothing is left to the
        ' combo's default handling.
        If i >= 0 Then DirectCast(sender, ComboBox).SelectedIndex = i : e.Handled = True
    End Sub

    Private Sub DGV_RowHeaderMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles DGV.RowHeaderMouseClick
        ' The current cell is set before FullRowSelect, so the mode reset done by CellEnter runs
        ' first and doesn't undo the row selection.
        DGV.CurrentCell = DGV(0, e.RowIndex)
        DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DGV.CurrentCell.Selected = True
    End Sub

    Private Sub DGV_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DGV.CellEnter

        DGV.SelectionMode = DataGridViewSelectionMode.CellSelect

        ' Any exception from selecting the cell is ignored.
        Try
            DGV.CurrentCell.Selected = True
        Catch
        End Try
        If NulltoNada(DGV("DGVCodigo", DGV.CurrentRow.Index).Value) = "" Then
            DGV.Columns("DGVCantidad").ReadOnly = False
        End If

    End Sub

    Private Sub DGV_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles DGV.DataError
        ' Handling this event suppresses the grid's default data-error dialog.
        e.Cancel = False
    End Sub

    Private Sub DGV_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles DGV.KeyDown

        'BORRAR FILA
        If (e.KeyCode = Keys.Delete And DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect) Then 'Y está seleccionada la fila completa
            e.Handled = True
            ' The row index is taken before the current cell moves to column 0.
            i = DirectCast(sender, DataGridView).CurrentRow.Index
            Try
                DGV.CurrentCell = DGV(0, DGV.CurrentRow.Index)

                If DGV.AllowUserToDeleteRows Then
                    If NulltoNada(DGV("DGVRemito", DGV.CurrentRow.Index).Value) <> "" Then
                        MuestraTooltip("Imposible eliminar una línea vinculada a un REMITO. Intente eliminar el remito completo en el cuadro inferior.", sender, 1)
                    Else
                        QuitaLinea(DGV, i)
                        ' Totals are recalculated only after a line is actually removed.
                        CalculaTotalesGrid()
                    End If
                Else
                    Beep()
                End If
            Catch exc As Exception
                MsgBox(exc.Message, MsgBoxStyle.Critical)
            End Try

        ElseIf Not IsNothing(sender.CurrentRow) Then
            ' Typing 9 in the Lista cell writes the fixed code into DGVCodigo and then jumps to
            ' Detalle.
            If DGV.CurrentCell.ColumnIndex = DGV.Columns("DGVLista").Index And (e.KeyCode = Keys.NumPad9 Or e.KeyCode = Keys.D9) Then
                DGV.Item("DGVCodigo", DGV.CurrentRow.Index).Value = "9999999999"
                BeginInvoke(New MethodInvoker(Sub() DGV.CurrentCell = DGV("DGVDetalle", DGV.CurrentRow.Index))) ' after the key's 9, which the Lista cell drops
            End If
        End If

    End Sub

    Private Sub DGV_RowValidating(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles DGV.RowValidating
        ' A row that has a quantity cannot be left without a code or while it is marked
        ' incomplete; cancelling keeps the focus on that row.
        If NulltoNada(DGV("DGVCantidad", e.RowIndex).Value) <> "" Then
            If NulltoNada(DGV("DGVCodigo", e.RowIndex).Value) = "" Or NulltoNada(DGV("DGVIncompleta", e.RowIndex).Value) = "Incompleta" Then
                e.Cancel = True
                MuestraTooltip("Faltan datos necesarios para agregar esta línea. Presione 'Escape' si desea eliminar la línea completa.", sender, 1)
            End If
        End If

    End Sub

    Private Sub DGV_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DGV.SelectionChanged
        ' The sum of the selected cells is recalculated on every selection change.
        SumaCeldas(DirectCast(sender, DataGridView), ToolTip1)
    End Sub

    Private Sub ZVentascarga_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' The form title selects the first field: the CUIT for the mass-emission modes and the
        ' date otherwise.
        If Me.Text = "Modificación de comprobantes de emisión masiva" Or Me.Text = "Carga de comprobantes de emisión masiva" Then
            Me.MaskCuit.Focus()
        Else
            Me.MaskFecha.Focus()
        End If
    End Sub

    Private Sub ZVentascarga_KeyDown(Sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.PageUp Then SSTab1.SelectedIndex = 0
        If e.KeyCode = Keys.PageDown Then SSTab1.SelectedIndex = 1
        If e.KeyCode = Keys.F4 Then
            Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me.ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3150")
        ElseIf e.KeyCode = Keys.C And e.Control Then
            ' Copy, paste and delete go to the grid helpers, and the key counts as handled only
            ' when the helper reports True.
            If CopiaCeldasDGV(Me.ActiveControl) Then e.Handled = True
        ElseIf e.KeyValue = Asc("V") And e.Control Then
            If PegaExcelaDGV(Me.ActiveControl) Then e.Handled = True
        ElseIf e.KeyValue = Keys.Delete Then
            If BorraCeldasDGV(Me.ActiveControl) Then e.Handled = True
        End If
    End Sub

End Class
