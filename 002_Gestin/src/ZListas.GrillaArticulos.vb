' Edits the article grid DGVA and drives its companion grids DGVL, DGVG and DGVA2 on the lists
' form, writing article changes directly to the VCodigo table through DAO. An article is
' identified by the group selected in DGVG plus an eight-digit zero-padded code. VDetall,
' VMasivaDet and SStock store those two joined in a single codigo field, so renaming a code
' rewrites those tables and deleting an article checks VDetall and SStock first. A new grid row is
' inserted into VCodigo with default values as soon as it starts, and its ID is kept in the row.
' Several handlers branch on the Mono runtime, where grid events arrive in a different order, so
' the insert and the code padding run from CellBeginEdit and CellEndEdit there instead.
Imports DAO

Partial Friend Class ZListas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles every single quote so the value can be placed inside a quoted SQL literal in the
    ''' queries built below.
    ''' </summary>
    Private Function SqlTexto(Valor As Object) As String
        Return Replace(Convert.ToString(Valor), "'", "''")
    End Function

    Private Sub DGVA_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles DGVA.CellValidating
        ' Rows with no code yet are skipped entirely, including edits to their cost, margin or
        ' price cells.
        If NulltoNada(DGVA("DGVACodigo", e.RowIndex).Value) = "" Then Exit Sub
        If DGVA.CurrentCell.ColumnIndex = DGVA.Columns("DGVACodigo").Index Then
            If DGVA("DGVACodigo", DGVA.CurrentRow.Index).Value.ToString <> "" Then
                ' The typed text is normalised the way codes are stored: Val, at most 8
                ' characters, left-padded with zeros to 8. For example, "123" becomes "
                ' 123", then "0000000000123", and the right 8 characters give "00000123". Nothing
                ' runs when the normalised code equals the current one.
                If Strings.Right(Replace("          " & Strings.Left(Val(e.FormattedValue), 8), " ", "0"), 8) <> DGVA("DGVACodigo", DGVA.CurrentRow.Index).Value Then
                    Dim CN As Database = ConectarBD(MiRuta)
                    ' Checks whether the typed code, in the zero-padded form it is stored in, already
                    ' exists in the group selected in DGVG. Codes are unique only within a group.
                    Dim [REM] As Recordset = CN.OpenRecordset("Select codigo from " & MNube & "VCodigo where grupo='" & SqlTexto(DGVG("DGVGCodigo", DGVG.CurrentRow.Index).Value) & "' and codigo='" & Strings.Right(Replace("          " & Strings.Left(Val(e.FormattedValue), 8), " ", "0"), 8) & "'", RecordsetTypeEnum.dbOpenSnapshot)
                    ' EOF means no other article in this group uses the new code, so the change is
                    ' accepted.
                    If [REM].EOF Then
                        [REM].Close()
                        If DGVA("DGVACodigo", DGVA.CurrentRow.Index).Value.ToString <> "" Then
                            'Si cambiamos un código existente actualizo las tablas dependientes suponiendo que de este modo lo conservo 
                            If DGVA("DGVACodigo", DGVA.CurrentRow.Index).Value.ToString <> Strings.Right(Replace("          " & Strings.Left(Val(e.FormattedValue), 8), " ", "0"), 8) Then
                                ' The dependent tables hold group+code in one field, so both the
                                ' old and the new keys are built by concatenating the DGVG group
                                ' code with the article code.
                                CN.Execute("Update " & MNube & "VDetall set codigo='" & SqlTexto(DGVG("DGVGCodigo", DGVG.CurrentRow.Index).Value) & Strings.Right(Replace("          " & Strings.Left(Val(e.FormattedValue), 8), " ", "0"), 8) & "' where codigo='" & SqlTexto(DGVG("DGVGCodigo", DGVG.CurrentRow.Index).Value) & SqlTexto(DGVA("DGVACodigo", DGVA.CurrentRow.Index).Value) & "'")
                                CN.Execute("Update " & MNube & "VMasivaDet set codigo='" & SqlTexto(DGVG("DGVGCodigo", DGVG.CurrentRow.Index).Value) & Strings.Right(Replace("          " & Strings.Left(Val(e.FormattedValue), 8), " ", "0"), 8) & "' where codigo='" & SqlTexto(DGVG("DGVGCodigo", DGVG.CurrentRow.Index).Value) & SqlTexto(DGVA("DGVACodigo", DGVA.CurrentRow.Index).Value) & "'")
                                CN.Execute("Update " & MNube & "SStock set codigo='" & SqlTexto(DGVG("DGVGCodigo", DGVG.CurrentRow.Index).Value) & Strings.Right(Replace("          " & Strings.Left(Val(e.FormattedValue), 8), " ", "0"), 8) & "' where codigo='" & SqlTexto(DGVG("DGVGCodigo", DGVG.CurrentRow.Index).Value) & SqlTexto(DGVA("DGVACodigo", DGVA.CurrentRow.Index).Value) & "'")
                            End If
                        End If
                        CN.Close()
                    Else
                        [REM].Close()
                        CN.Close()
                        ' The code is already taken: the edit is cancelled and the cell's old
                        ' value restored, and whether validation is also held is left to
                        ' Utilizado.
                        e.Cancel = Utilizado()
                        DGVA.CancelEdit()
                    End If
                End If
            End If
        ElseIf DGVA.CurrentCell.ColumnIndex = DGVA.Columns("DGVACosto").Index Or DGVA.CurrentCell.ColumnIndex = DGVA.Columns("DGVAMargen").Index Then
            ' Price is rebuilt from cost and margin as cost × (1 + margin/100). For example, cost
            ' 100 with margin 25 gives 125. An empty margin is first set to 0 so the product is
            ' still computable.
            DGVA(e.ColumnIndex, e.RowIndex).Value = Convierte(e.FormattedValue, 0)
            If DGVA("DGVAMargen", e.RowIndex).Value.ToString = "" Then DGVA("DGVAMargen", e.RowIndex).Value = 0
            DGVA("DGVAPrecio", e.RowIndex).Value = DGVA("DGVACosto", e.RowIndex).Value * (1 + DGVA("DGVAMargen", e.RowIndex).Value / 100)
        ElseIf DGVA.CurrentCell.ColumnIndex = DGVA.Columns("DGVAPrecio").Index Then
            ' Typing a price directly makes it the cost and zeroes the margin, so the formula
            ' above still gives the same price on the next cost or margin edit.
            DGVA("DGVAPrecio", e.RowIndex).Value = Convierte(e.FormattedValue, 0)
            DGVA("DGVACosto", e.RowIndex).Value = DGVA("DGVAPrecio", e.RowIndex).Value
            DGVA("DGVAMargen", e.RowIndex).Value = 0
        ElseIf DGVA.CurrentCell.ColumnIndex = DGVA.Columns("DGVACostoAd").Index Then
            DGVA(e.ColumnIndex, e.RowIndex).Value = Convierte(e.FormattedValue, 0)
        ElseIf DGVA.CurrentCell.ColumnIndex = DGVA.Columns("DGVACostoPorc").Index Then
            ' Percentages are stored as fractions: "15%" has its sign removed and is divided by
            ' 100, giving 0.15.
            DGVA(e.ColumnIndex, e.RowIndex).Value = Convierte(Replace(e.FormattedValue, "%", ""), 0) / 100
        End If
        ' The validated handler is invoked explicitly for the current cell once the derived cells
        ' are filled.
        DGVA_CellValidated(sender, New DataGridViewCellEventArgs(DGVA.CurrentCell.ColumnIndex, DGVA.CurrentCell.RowIndex))
    End Sub

    ''' <summary>
    ''' The three other grids share formatting; only the boolean passed to PintaDGV differs from the
    ''' DGVA handler below.
    ''' </summary>
    Private Sub DGV_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGVL.CellFormatting, DGVG.CellFormatting, DGVA2.CellFormatting
        PintaDGV(sender, e, True)
    End Sub

    Private Sub DGVA_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGVA.CellFormatting
        PintaDGV(sender, e, False)
    End Sub

    ''' <summary>
    ''' Each grid highlights using its own search value: MiBusca2 here, MiBusca1 for DGVG and
    ''' MiBusca for DGVL.
    ''' </summary>
    Private Sub DGVA_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DGVA.CellPainting
        ResaltaDGV(e, MiBusca2)
    End Sub

    Private Sub DGVG_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DGVG.CellPainting
        ResaltaDGV(e, MiBusca1)
    End Sub

    Private Sub DGVL_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DGVL.CellPainting
        ResaltaDGV(e, MiBusca)
    End Sub

    Private Sub DGVA_CurrentCellChanged(sender As Object, e As EventArgs) Handles DGVA.CurrentCellChanged
        If Not IsNothing(DGVA.CurrentRow) And CanFocus Then
            ' On a row without a code, Home moves to the first cell of the row, so entry of a new
            ' article starts there.
            If Trim(NulltoNada(DGVA("DGVACodigo", DGVA.CurrentRow.Index).Value)) = "" Then SendKeys.Send("{HOME}")
        End If
    End Sub

    Private Sub DGVA_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DGVA.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            ' Editing controls are reused between cells, so the handler is removed before it is
            ' added to keep exactly one subscription.
            RemoveHandler CType(e.Control, TextBox).KeyPress, AddressOf PrimeraMayúscula
            AddHandler CType(e.Control, TextBox).KeyPress, AddressOf PrimeraMayúscula
        End If
        ' The VAT % cell takes the rate that begins with the digits typed, as the sale lines' cell does.
        If TypeOf e.Control Is ComboBox Then
            ' The typed-prefix buffer is cleared so each new edit of the rate cell starts its
            ' search afresh.
            ZVentascarga.Tecleado = ""
            RemoveHandler CType(e.Control, ComboBox).KeyPress, AddressOf ZVentascarga.BuscaTasa
            AddHandler CType(e.Control, ComboBox).KeyPress, AddressOf ZVentascarga.BuscaTasa
        End If
    End Sub

    Private Sub DGVA_RowHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGVA.RowHeaderMouseClick
        DGVA.CurrentCell = DGVA(0, e.RowIndex)
        ' Clicking a row header switches to whole-row selection, which is the state the Delete
        ' handler requires; CellEnter switches back to cell selection.
        DGVA.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DGVA.CurrentCell.Selected = True
    End Sub

    Private Sub DGVA_Sorted(sender As Object, e As EventArgs) Handles DGVA.Sorted
        StB.Items(1).Text = "Orden: " & DGVA.SortedColumn.HeaderText & IIf(DGVA.SortOrder = SortOrder.Ascending, "", " (descendente)")
        ColumnaA = DGVA.SortedColumn.Index
        ' SortOrder is None=0, Ascending=1, Descending=2, so DireccionA becomes 0 for ascending
        ' and 1 for descending.
        DireccionA = DGVA.SortOrder - 1
    End Sub

    Private Sub DGVA_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DGVA.CellEnter
        DGVA.SelectionMode = DataGridViewSelectionMode.CellSelect
        Try
            DGVA.CurrentCell.Selected = True
        Catch
        End Try

    End Sub

    Private Sub DGVA_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVA.DataError
        ' Handling the event keeps the grid from showing its default data-error dialog.
        e.Cancel = False
    End Sub

    Private Sub DGVA_KeyDown(sender As Object, e As KeyEventArgs) Handles DGVA.KeyDown
        If e.KeyCode = Keys.Delete And DGVA.SelectionMode = DataGridViewSelectionMode.FullRowSelect Then
            ' The key is marked handled so the grid does not remove the row itself; removal
            ' happens only after the checks below.
            e.Handled = True
            i = CType(sender, DataGridView).CurrentRow.Index
            Dim CN As Database = ConectarBD(MiRuta)
            'No puedo eliminar un artículo si está utilizado en SStock(Ajuste de Stock) y/o VDetall (facturación)
            Dim REG As Recordset = CN.OpenRecordset("Select * from " & MNube & "VDetall where codigo='" & SqlTexto(DGVG("DGVGCodigo", DGVG.CurrentRow.Index).Value) & SqlTexto(DGVA("DGVACodigo", DGVA.CurrentRow.Index).Value) & "'", RecordsetTypeEnum.dbOpenSnapshot)
            Dim Reg1 As Recordset = CN.OpenRecordset("Select * from " & MNube & "SStock where codigo='" & SqlTexto(DGVG("DGVGCodigo", DGVG.CurrentRow.Index).Value) & SqlTexto(DGVA("DGVACodigo", DGVA.CurrentRow.Index).Value) & "'", RecordsetTypeEnum.dbOpenSnapshot)
            ' Deletion proceeds only when the group+code appears in neither table.
            If REG.EOF And Reg1.EOF Then
                REG.Close()
                Reg1.Close()
                Try
                    DGVA.CurrentCell = DGVA("DGVACodigo", DGVA.CurrentRow.Index)
                    ' With row deletion disabled on the grid, nothing is deleted and only a beep
                    ' sounds.
                    If DGVA.AllowUserToDeleteRows Then
                        CN.Execute("Delete from " & MNube & "VCodigo where grupo='" & SqlTexto(DGVG("DGVGCodigo", DGVG.CurrentRow.Index).Value) & "' and codigo='" & SqlTexto(DGVA("DGVACodigo", DGVA.CurrentRow.Index).Value) & "'", RecordsetOptionEnum.dbSeeChanges)
                        QuitaLinea(DGVA, i)
                        ' The count excludes the empty new-row line when adding is allowed.
                        StB.Items(2).Text = "Total: " & DGVA.RowCount - IIf(DGVA.AllowUserToAddRows, 1, 0) & " registros"
                    Else
                        Beep()
                    End If
                    CN.Close()
                Catch ex As Exception
                    CN.Close()
                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                End Try
            Else
                REG.Close()
                Reg1.Close()
                CN.Close()
                MuestraTooltip("No puede eliminar un artículo que está utilizado en la facturación y/o stock.", sender, 1)
            End If
        End If
    End Sub

    Private Sub DGVA_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DGVA.CellEndEdit
        ' Mono raises CellValidated before the typed value is in its cell: once it is, the code is padded and the row stored here.
        If Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        ' For example, a typed "45" is stored as "00000045", the same padding CellValidating
        ' applies.
        If e.ColumnIndex = DGVA.Columns("DGVACodigo").Index AndAlso NulltoNada(DGVA("DGVACodigo", e.RowIndex).Value) <> "" Then DGVA("DGVACodigo", e.RowIndex).Value = Strings.Right(Replace("          " & Strings.Left(Val(DGVA("DGVACodigo", e.RowIndex).Value.ToString), 8), " ", "0"), 8)
        ActualizaMDB()
    End Sub

    Private Sub DGVA_HandleCreated(sender As Object, e As EventArgs) Handles DGVA.HandleCreated
        LineaNuevaMono(DGVA) : CabeceraMono(DGVA)
    End Sub

    Private Sub DGVA_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles DGVA.CellBeginEdit
        ' Mono raises UserAddedRow on entering the new-row line, before anything is typed: there the line is begun (and its
        ' article stored) when a cell of it is first edited, as .NET raises it.
        If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso NulltoNada(DGVA("DGVAID", e.RowIndex).Value) = "" Then DGVA_UserAddedRow(DGVA, Nothing)
    End Sub

    Private Sub DGVA_UserAddedRow(sender As Object, e As DataGridViewRowEventArgs) Handles DGVA.UserAddedRow
        ' The real UserAddedRow event runs the insert only outside Mono; under Mono, the insert
        ' runs only on the call from CellBeginEdit.
        If CanFocus AndAlso (e Is Nothing OrElse Type.GetType("Mono.Runtime") Is Nothing) Then
            ' Defaults for a new article: the current VAT rate with two decimals, the selected
            ' group, IIBB 4, zero costs, margin and price, and usa=1, the value the in-use filter
            ' selects.
            DGVA("DGVAIVA", DGVA.CurrentRow.Index).Value = Format(TasaIVA, "Fixed")
            DGVA("DGVAGrupo", DGVA.CurrentRow.Index).Value = DGVG("DGVGCodigo", DGVG.CurrentRow.Index).Value
            DGVA("DGVAIIBB", DGVA.CurrentRow.Index).Value = 4
            DGVA("DGVACostoAd", DGVA.CurrentRow.Index).Value = 0
            DGVA("DGVACostoPorc", DGVA.CurrentRow.Index).Value = 0
            DGVA("DGVAUsa", DGVA.CurrentRow.Index).Value = 1
            DGVA("DGVACosto", DGVA.CurrentRow.Index).Value = 0
            DGVA("DGVAMargen", DGVA.CurrentRow.Index).Value = 0
            DGVA("DGVAPrecio", DGVA.CurrentRow.Index).Value = 0
            Dim CN As Database = ConectarBD(MiRuta)
            Dim REG As Recordset = CN.OpenRecordset("Select * from " & MNube & "VCodigo", RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges)
            REG.AddNew()
            ' Empty rate cells are written as database nulls rather than empty strings.
            REG!iva = IIf(DGVA("DGVAIVA", DGVA.CurrentRow.Index).Value.ToString = "", DBNull.Value, DGVA("DGVAIVA", DGVA.CurrentRow.Index).Value)
            REG!grupo = DGVA("DGVAGrupo", DGVA.CurrentRow.Index).Value
            REG!iibb = IIf(DGVA("DGVAIIBB", DGVA.CurrentRow.Index).Value.ToString = "", DBNull.Value, DGVA("DGVAIIBB", DGVA.CurrentRow.Index).Value)
            REG!costoad = DGVA("DGVACostoAd", DGVA.CurrentRow.Index).Value
            REG!costoporc = DGVA("DGVACostoPorc", DGVA.CurrentRow.Index).Value
            REG!usa = DGVA("DGVAUsa", DGVA.CurrentRow.Index).Value
            REG!costo = DGVA("DGVACosto", DGVA.CurrentRow.Index).Value
            REG!margen = DGVA("DGVAMargen", DGVA.CurrentRow.Index).Value
            REG!precio = DGVA("DGVAPrecio", DGVA.CurrentRow.Index).Value
            ' The row's DGVAID takes the new record's ID, read after AddNew and before Update;
            ' CellBeginEdit later treats the non-empty ID as proof the row exists.
            DGVA("DGVAID", DGVA.CurrentRow.Index).Value = REG!ID
            REG.Update()
            REG.Close()
            CN.Close()
            StB.Items(2).Text = "Total: " & DGVA.RowCount - IIf(DGVA.AllowUserToAddRows, 1, 0) & " registros"
        End If
    End Sub

    Private Sub DGVA_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DGVA.RowEnter
        ' An empty first cell ends the handler before any row work.
        If IsNothing(sender(0, 0).Value) Then Exit Sub
        ' Mono's grid entering the new-row line cancels the edit of its data's current line, the one left (.NET's keeps it, as it
        ' keeps any line left): the line showed its old values again, which its next edit saved over the new ones.
        Dim Datos As CurrencyManager = BindingContext(DGVA.DataSource, DGVA.DataMember)
        ' Only under Mono, on entering the new-row line while the data's current line is an
        ' existing row, that row's pending edit is committed.
        If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso e.RowIndex = DGVA.NewRowIndex AndAlso Datos.Position >= 0 AndAlso Not CType(Datos.Current, DataRowView).IsNew Then CType(Datos.Current, DataRowView).EndEdit()
        If Not IsNothing(DGVA.CurrentRow) Then
            If DGVA2.Visible Then LlenaDGVA2(e.RowIndex)
            ' A non-empty Tag enables the select button only on rows that have a code.
            If Tag <> "" Then
                _Tlb_Selecciona.Enabled = IIf(NulltoNada(DGVA("DGVACodigo", e.RowIndex).Value) = "", False, True)
            End If
        End If
    End Sub

    Private Sub DGVA2_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGVA2.CellFormatting
        ' Rows 3 and 4 of DGVA2 are coloured by sign: positive values red, zero or negative green.
        ' Values that cannot be compared with 0 raise an exception that is swallowed, leaving the
        ' default colours.
        If e.RowIndex = 3 Or e.RowIndex = 4 Then
            Try
                If e.Value > 0 Then
                    e.CellStyle.ForeColor = Color.Red
                    e.CellStyle.SelectionForeColor = Color.Gold
                Else
                    e.CellStyle.ForeColor = Color.Green
                    e.CellStyle.SelectionForeColor = Color.GreenYellow
                End If
            Catch
            End Try
        End If
    End Sub

    Private Sub DGV_SelectionChanged(sender As Object, e As EventArgs) Handles DGVL.SelectionChanged, DGVG.SelectionChanged, DGVA.SelectionChanged, DGVA2.SelectionChanged
        ' All four grids report the total of the selected cells through ToolTip1.
        SumaCeldas(sender, ToolTip1)
    End Sub

    Private Sub ChEnUso_CheckedChanged(sender As Object, e As EventArgs) Handles ChEnUso.CheckedChanged
        Filtros = ""
        ' Filtros is the extra condition the data loaders use; when checked, it limits them to
        ' articles with usa=1.
        If ChEnUso.Checked Then Filtros = " and usa=1 "
        If CanFocus Then
            ' Tabs 0 and 1 reload through GetData with their index, and every other tab reloads
            ' the articles.
            If SSTab1.SelectedIndex = 0 Or SSTab1.SelectedIndex = 1 Then
                GetData(SSTab1.SelectedIndex)
            Else
                GetDataArts(True)
            End If
            ZListas_Resize(SSTab1, New EventArgs)
            HabilitaControles()
        End If
    End Sub

    Private Sub ZListas_KeyDown(Sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F4 Then
            Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3370")
        ElseIf e.KeyCode = Keys.C And e.Control Then
            ' Copy, paste and delete are marked handled only when the grid helper reports it
            ' acted, so otherwise the key keeps its normal behaviour.
            If CopiaCeldasDGV(ActiveControl) Then e.Handled = True
        ElseIf e.KeyValue = Keys.V And e.Control Then
            If PegaExcelaDGV(ActiveControl) Then e.Handled = True
        ElseIf e.KeyValue = Keys.Delete Then
            If BorraCeldasDGV(ActiveControl) Then e.Handled = True
        ElseIf e.KeyCode = Keys.F And e.Control Then
            If _Tlb_Busqueda.Enabled Then _Tlb_Busqueda0.PerformClick()
        ElseIf e.KeyCode = Keys.G And e.Control Then
            _Tlb_Busqueda1.PerformClick()
        End If
    End Sub

    Private Sub ZListas_KeyPress(Sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If ActiveControl.Name = "DGVL" Then
            ' A digit key, '0' to '9', lying between '/' and ':', searches the code column; any
            ' other character searches the name column. For example, typing "7" in DGVG positions
            ' by group code.
            Posicionamiento(IIf(e.KeyChar > "/"c And e.KeyChar < ":"c, DGVL.Columns("DGVLCodigo").Index, DGVL.Columns("DGVLNombre").Index), DGVL, AscW(e.KeyChar))
        End If
        If ActiveControl.Name = "DGVG" Then
            Posicionamiento(IIf(e.KeyChar > "/"c And e.KeyChar < ":"c, DGVG.Columns("DGVGCodigo").Index, DGVG.Columns("DGVGNombre").Index), DGVG, AscW(e.KeyChar))
        End If
        ' In DGVA, the search runs only when the grid edits on F2, so typing does not go into a
        ' cell.
        If ActiveControl.Name = "DGVA" And DGVA.EditMode = DataGridViewEditMode.EditOnF2 Then
            Posicionamiento(IIf(e.KeyChar > "/"c And e.KeyChar < ":"c, DGVA.Columns("DGVACodigo").Index, DGVA.Columns("DGVANombre").Index), DGVA, AscW(e.KeyChar))
        End If
    End Sub

    Private Sub ZListas_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' On the articles tab, any pending cell edit is validated, committed and saved through
        ' ActualizaMDB before the form closes.
        If SSTab1.SelectedIndex = 2 Then
            Cursor.Current = Cursors.WaitCursor
            Validate()
            If Not IsNothing(DGVA.CurrentCell) Then
                DGVA.CommitEdit(DataGridViewDataErrorContexts.CurrentCellChange)
                ActualizaMDB()
            End If
        End If
    End Sub

    Private Sub ZListas_FormClosed(Sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        SaleForm(Me, True)
    End Sub

End Class
