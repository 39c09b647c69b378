' Handles the events of the entry grid and of the window that shows one numbered record: loading
' the record, editing its lines, checking them and closing. An edit goes through CellValidating,
' which converts the typed text, checks dates and then calls CellValidated directly; CellValidated
' keeps debit and credit exclusive, normalises the endorsable mark and recomputes the totals.
' Under Mono, CellEndEdit repeats the account and endorsable steps once the typed value has
' reached its cell. RowValidating refuses to leave a line that lacks the fields its type requires.
' The grid's selection mode and ReadOnly flag are shared state: a row header click sets full-row
' selection, which the Delete key then needs.
Partial Friend Class TareasAsientos
    Inherits System.Windows.Forms.Form

#Region "Eventos de la DGV"
    Private Sub DGV_CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DGV.CellValidated

        ' Runs only while a cell is still being edited, which holds both for the grid's own event
        ' and for the direct call from DGV_CellValidating.
        If sender.IsCurrentCellInEditMode Then

            ' Lines with no account yet are left alone, and so are read-only cells and cells
            ' edited while the Cancela button is hidden.
            If NulltoNada(DGV("DGVCuenta", e.RowIndex).Value) <> "" Then
                If Not DGV.CurrentCell.ReadOnly And Cancela.Visible Then

                    If e.ColumnIndex = DGV.Columns("DGVCuenta").Index Then

                        If DGV("DGVCuenta", e.RowIndex).Value.ToString <> "" Then
                            If DGV.CurrentCell.IsInEditMode Then

                                VerificaTipo(e.RowIndex)

                            End If
                        End If

                    ElseIf e.ColumnIndex = DGV.Columns("DGVDebe").Index Then

                        ' Debit and credit are exclusive: a non-zero debit empties the credit, and
                        ' a zero debit is turned into an empty cell. For example, typing 150 as
                        ' the debit clears the credit, and typing 0 leaves the debit blank.
                        If Nulo(DGV("DGVDebe", e.RowIndex).Value, 1) <> 0 Then
                            DGV("DGVHaber", e.RowIndex).Value = DBNull.Value
                        Else
                            DGV("DGVDebe", e.RowIndex).Value = DBNull.Value
                        End If

                    ElseIf e.ColumnIndex = DGV.Columns("DGVHaber").Index Then

                        ' Mirrors the debit rule: a non-zero credit empties the debit, and a zero
                        ' credit becomes an empty cell.
                        If Nulo(DGV("DGVHaber", e.RowIndex).Value, 1) <> 0 Then
                            DGV("DGVDebe", e.RowIndex).Value = DBNull.Value
                        Else
                            DGV("DGVHaber", e.RowIndex).Value = DBNull.Value
                        End If

                    ElseIf DGV.CurrentCell.ColumnIndex = DGV.Columns("DGVEndosante").Index Then

                        ' The holder defaults to the endorser when it is still empty. A holder
                        ' typed earlier is kept. The endorser is read as typed: Mono puts it in its cell after CellValidated.
                        If DGV("DGVTitular", e.RowIndex).Value.ToString = "" Then
                            DGV("DGVTitular", e.RowIndex).Value = DGV("DGVEndosante", e.RowIndex).EditedFormattedValue
                        End If

                    ElseIf DGV.CurrentCell.ColumnIndex = DGV.Columns("DGVEndosable").Index Then

                        ' Any text containing an "n" in either case becomes "No"; everything else,
                        ' an empty cell included, becomes "Si". For example, "no" gives "No" and
                        ' "s" gives "Si".
                        If InStr(DGV("DGVEndosable", e.RowIndex).Value, "n", CompareMethod.Text) = 0 Then
                            DGV("DGVEndosable", e.RowIndex).Value = "Si"
                        Else
                            DGV("DGVEndosable", e.RowIndex).Value = "No"
                        End If

                    End If

                    ' Totals are recomputed after every edit that got this far, including edits to
                    ' columns that match no branch above.
                    TotalizaColumnas()

                End If
            End If
        End If

    End Sub
    Private Sub DGV_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles DGV.CellValidating
        ' Read-only cells and lines without an account skip both the conversion and the direct
        ' call to DGV_CellValidated.
        If Not DGV.CurrentCell.ReadOnly Then

            If NulltoNada(DGV("DGVCuenta", e.RowIndex).Value) <> "" Then

                If DGV.CurrentCell.ColumnIndex = DGV.Columns("DGVDetalle").Index Then
                    ' Keeps the detail text as typed, before the edit is committed.
                    Detalle = e.FormattedValue

                ElseIf (DGV.CurrentCell.ColumnIndex = DGV.Columns("DGVDebe").Index) Or (DGV.CurrentCell.ColumnIndex = DGV.Columns("DGVHaber").Index) Or (DGV.CurrentCell.ColumnIndex = DGV.Columns("DGVTC").Index) Then
                    ' The typed amount or rate is converted and written into the cell during
                    ' validation, so the direct call below already totals the new figure. A zero
                    ' result is stored as an empty cell.
                    DGV(DGV.CurrentCell.ColumnIndex, e.RowIndex).Value = Convierte(e.FormattedValue, 0)
                    If Nulo(DGV(DGV.CurrentCell.ColumnIndex, e.RowIndex).Value, 1) = 0 Then
                        DGV(DGV.CurrentCell.ColumnIndex, e.RowIndex).Value = DBNull.Value
                    End If

                ElseIf DGV.CurrentCell.ColumnIndex = DGV.Columns("DGVVto").Index Then
                    ' ControlFecha decides whether the date is accepted. For every line type
                    ' except "Debe", a due date earlier than FechaPago is refused as well.
                    e.Cancel = ControlFecha(DGV, ToolTip1, e.FormattedValue)
                    If DGV("DGVTipo", e.RowIndex).Value <> "Debe" Then
                        If e.Cancel = False Then
                            If e.FormattedValue < CDate(FechaPago) Then
                                MuestraTooltip("La fecha de vencimiento debe ser posterior a la fecha de emisión.", sender, 1)
                                e.Cancel = True
                            End If
                        End If
                    End If
                End If
                ' Runs the after-edit logic now, on the current cell, so the debit and credit
                ' exclusion and the totals apply before the edit ends.
                DGV_CellValidated(sender, New DataGridViewCellEventArgs(DGV.CurrentCell.ColumnIndex, DGV.CurrentCell.RowIndex))
            End If
        End If
    End Sub

    Private Sub DGV_ColumnWidthChanged(ByVal sender As Object, ByVal e As DataGridViewColumnEventArgs) Handles DGV.ColumnWidthChanged
        ' CanFocus is false while the form is hidden or disabled, so AjustaTx does not run in that
        ' state.
        If CanFocus Then
            AjustaTx()
        End If
    End Sub
    Private Sub DGV_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DGV.CurrentCellChanged
        If Not IsNothing(sender.CurrentRow) Then
            ' A line with no account sends the caret back to its first column. On a "Normal" line,
            ' reaching the due date column moves the caret to the start of the next line, because
            ' SendKeys goes to the control that has focus.
            If Trim(NulltoNada(DGV("DGVCuenta", DGV.CurrentRow.Index).Value)) = "" Then
                SendKeys.Send("{HOME}")
            Else
                If NulltoNada(DGV("DGVTipo", DGV.CurrentRow.Index).Value) = "Normal" Then
                    If DGV.CurrentCell.ColumnIndex = DGV.Columns("DGVVto").Index Then
                        SendKeys.Send("{HOME}")
                        SendKeys.Send("{DOWN}")
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub DGV_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles DGV.DataError
        e.Cancel = False
    End Sub
    Private Sub DGV_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles DGV.EditingControlShowing

        If TypeOf e.Control Is TextBox Then

            ' The editing TextBox is reused from cell to cell, so the handler is removed before it
            ' is added; this keeps exactly one PrimeraMayúscula handler attached.
            RemoveHandler CType(e.Control, TextBox).KeyPress, AddressOf PrimeraMayúscula
            AddHandler CType(e.Control, TextBox).KeyPress, AddressOf PrimeraMayúscula

            With DirectCast(e.Control, TextBox)
                ' Autocomplete is reset first, so a column with no list does not inherit the list
                ' of the column edited before it.
                .AutoCompleteMode = AutoCompleteMode.None
            End With

        End If

        ' The detail, endorser, place and guarantor columns each get their own suggestion list.
        If DGV.CurrentCell.ColumnIndex = DGV.Columns("DGVDetalle").Index AndAlso TypeOf e.Control Is TextBox Then
            With DirectCast(e.Control, TextBox)
                .AutoCompleteMode = AutoCompleteMode.SuggestAppend
                .AutoCompleteSource = AutoCompleteSource.CustomSource
                .AutoCompleteCustomSource = AutoCompleteDetalle
            End With
        ElseIf DGV.CurrentCell.ColumnIndex = DGV.Columns("DGVEndosante").Index AndAlso TypeOf e.Control Is TextBox Then
            With DirectCast(e.Control, TextBox)
                .AutoCompleteMode = AutoCompleteMode.SuggestAppend
                .AutoCompleteSource = AutoCompleteSource.CustomSource
                .AutoCompleteCustomSource = AutoCompleteEndosante
            End With
        ElseIf DGV.CurrentCell.ColumnIndex = DGV.Columns("DGVPlaza").Index AndAlso TypeOf e.Control Is TextBox Then
            With DirectCast(e.Control, TextBox)
                .AutoCompleteMode = AutoCompleteMode.SuggestAppend
                .AutoCompleteSource = AutoCompleteSource.CustomSource
                .AutoCompleteCustomSource = AutoCompletePlaza
            End With

        ElseIf DGV.CurrentCell.ColumnIndex = DGV.Columns("DGVGarante").Index AndAlso TypeOf e.Control Is TextBox Then
            With DirectCast(e.Control, TextBox)
                .AutoCompleteMode = AutoCompleteMode.SuggestAppend
                .AutoCompleteSource = AutoCompleteSource.CustomSource
                .AutoCompleteCustomSource = AutoCompleteGarante
            End With
        End If
    End Sub
    Private Sub DGV_RowEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DGV.RowEnter
        ' Does nothing while the grid's first cell is empty. While Cancela is visible, a line with
        ' no type unlocks the grid and any other line is prepared through PreparaGrid.
        If Not IsNothing(sender(0, 0).Value) Then
            If Cancela.Visible Then
                If IsNothing(DGV("DGVTipo", e.RowIndex).Value) Then
                    DGV.ReadOnly = False
                Else
                    PreparaGrid(e.RowIndex)
                End If
            End If
            ' The balancing button is off on the last (new) line, and also whenever the difference
            ' label reads zero.
            If e.RowIndex = DGV.Rows.Count - 1 Then
                CmCuadrar.Enabled = False
            Else
                If Nulo(LbDif.Text, 1) = 0 Then
                    CmCuadrar.Enabled = False
                Else
                    CmCuadrar.Enabled = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Under Mono: CellValidated comes before the typed value is in its cell, and the typed value then overwrites what it
    ''' set there, so the account's type is read, and the endorsable mark set, here.
    ''' </summary>
    Private Sub DGV_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellEndEdit
        ' Type.GetType("Mono.Runtime") finds a type only under Mono, so on .NET this handler
        ' returns at once.
        If Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        If e.ColumnIndex = DGV.Columns("DGVCuenta").Index AndAlso NulltoNada(DGV("DGVCuenta", e.RowIndex).Value) <> "" Then VerificaTipo(e.RowIndex)
        If e.ColumnIndex = DGV.Columns("DGVEndosable").Index Then DGV(e.ColumnIndex, e.RowIndex).Value = If(InStr(DGV(e.ColumnIndex, e.RowIndex).Value, "n", CompareMethod.Text) = 0, "Si", "No")
    End Sub
    Private Sub DGV_HandleCreated(sender As Object, e As EventArgs) Handles DGV.HandleCreated
        LineaNuevaMono(DGV) : CabeceraMono(DGV)
    End Sub
    Private Sub DGV_RowHeaderMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles DGV.RowHeaderMouseClick
        ' Selecting a whole row and locking the grid is the state that lets the Delete key in
        ' DGV_KeyDown remove the line.
        DGV.CurrentCell = DGV.Item(1, e.RowIndex)
        DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DGV.CurrentCell.Selected = True
        DGV.ReadOnly = True
    End Sub
    Private Sub DGV_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles DGV.Scroll
        If e.ScrollOrientation = ScrollOrientation.HorizontalScroll Then
            AjustaTx()
        End If
    End Sub
    Private Sub DGV_Sorted(ByVal sender As Object, ByVal e As EventArgs) Handles DGV.Sorted

        ' SortOrder is None = 0, Ascending = 1 and Descending = 2, so Direccion is 0 for an
        ' ascending sort and 1 for a descending one.
        StB.Items(1).Text = "Orden: " & DGV.SortedColumn.HeaderText & IIf(DGV.SortOrder = SortOrder.Ascending, "", " (descendente)")
        Columna = DGV.SortedColumn.Index
        Direccion = DGV.SortOrder - 1
    End Sub
#End Region


    Private Sub DGV_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DGV.CellEnter

        ' While the day box is enabled, entering a cell returns the grid to cell selection, which
        ' undoes a row header click, and prepares that line.
        If Maskdia.Enabled Then

            DGV.SelectionMode = DataGridViewSelectionMode.CellSelect
            ' The exception from selecting the current cell is caught and ignored.
            Try
                DGV.CurrentCell.Selected = True
            Catch
            End Try

            PreparaGrid(e.RowIndex)

        End If

        ' Runs on every cell entry, as on column resizes and horizontal scrolls.
        AjustaTx()

    End Sub
    Private Sub DGV_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles DGV.KeyDown

        ' Delete removes the line only after a row header click has set full-row selection. The
        ' current cell is moved to column 1 of the line before it is removed, and the totals are
        ' recomputed afterwards. If the grid does not allow deletion, it beeps instead.
        If e.KeyCode = Keys.Delete And DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect Then
            e.Handled = True
            i = DirectCast(sender, DataGridView).CurrentRow.Index
            Try
                DGV.CurrentCell = DGV.Item(1, DGV.CurrentRow.Index)

                If DGV.AllowUserToDeleteRows Then
                    QuitaLinea(DGV, i)
                    TotalizaColumnas()
                Else
                    Beep()
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End Try
        ElseIf e.KeyValue = Keys.Tab Then
            ' Tab in an empty first cell opens the edit and drops the list down instead of moving
            ' on. The cast expects the editing control of column 0 to be a ComboBox.
            If DGV.CurrentCell.ColumnIndex = 0 AndAlso NulltoNada(DGV.CurrentCell.Value) = "" Then
                DGV.BeginEdit(True)
                DirectCast(DGV.EditingControl, ComboBox).DroppedDown = True

                e.Handled = True

            End If
        End If

    End Sub

    Private Sub DGV_RowValidating(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles DGV.RowValidating
        ' Applies only while the day box is enabled and the line has an account. Every such line
        ' needs a non-zero debit or credit and a value. A "Debe" line also needs an endorser and a
        ' due date, "Haber89" a bank and a due date, and "Haber88" a guarantor and a due date.
        If Maskdia.Enabled Then
            If NulltoNada(DGV("DGVCuenta", e.RowIndex).Value) <> "" Then

                If (Nulo(DGV("DGVDebe", e.RowIndex).Value, 1) = 0 And Nulo(DGV("DGVHaber", e.RowIndex).Value, 1) = 0) Then
                    e.Cancel = True
                End If

                If DGV("DGVValor", e.RowIndex).Value.ToString = "" Then e.Cancel = True

                If DGV("DGVTipo", e.RowIndex).Value.ToString = "Debe" Then
                    If DGV("DGVEndosante", e.RowIndex).Value.ToString = "" Or DGV("DGVVto", e.RowIndex).Value.ToString = "" Then
                        e.Cancel = True
                    End If
                ElseIf DGV("DGVTipo", e.RowIndex).Value.ToString = "Haber89" Then
                    If DGV("DGVBanco", e.RowIndex).Value.ToString = "" Or DGV("DGVVto", e.RowIndex).Value.ToString = "" Then
                        e.Cancel = True
                    End If
                ElseIf DGV("DGVTipo", e.RowIndex).Value.ToString = "Haber88" Then
                    If DGV("DGVGarante", e.RowIndex).Value.ToString = "" Or DGV("DGVVto", e.RowIndex).Value.ToString = "" Then
                        e.Cancel = True
                    End If
                End If
                ' Cancelling keeps the caret on the incomplete line, and the tooltip tells the
                ' user that Escape discards it.
                If e.Cancel Then MuestraTooltip("Faltan datos necesarios para registrar esta línea. Presione 'Escape' si desea eliminar la línea completa.", sender, 1)
            End If
        End If

    End Sub

    Private Sub DGV_SelectionChanged(sender As Object, e As EventArgs) Handles DGV.SelectionChanged
        SumaCeldas(DirectCast(sender, DataGridView), ToolTip1)
    End Sub

    Private Sub TareasAsientos_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        SaleForm(Me, True)
    End Sub
    Private Sub TareasAsientos_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Copy, paste and delete are passed to the helpers for the active control. A key is marked
        ' handled only when its helper returns True, otherwise it goes on to the control.
        If e.KeyCode = Keys.F4 Then
            System.Diagnostics.Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3420")
        ElseIf e.KeyCode = Keys.C And e.Control Then
            If CopiaCeldasDGV(ActiveControl) Then
                e.Handled = True
            End If
        ElseIf e.KeyValue = Keys.V And e.Control Then
            If PegaExcelaDGV(ActiveControl) Then
                e.Handled = True
            End If
        ElseIf e.KeyValue = Keys.Delete Then
            If BorraCeldasDGV(ActiveControl) Then
                e.Handled = True
            End If
        ElseIf e.KeyCode = Keys.F And e.Control Then
            ' Ctrl+F works only while the search button is enabled. Ctrl+G has no such check.
            If _Tlb_Busqueda.Enabled Then
                _Tlb_Busqueda0.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.G And e.Control Then
            _Tlb_Busqueda1.PerformClick()
        End If
    End Sub

    Private Sub TareasAsientos_Load(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Icon = IconoDe(Principal.TSBAsientos.Image)

        ' When the program is not released, these controls are handed to NoLiberado one by one.
        If Not Liberado Then
            NoLiberado(ChTodos, Me, ToolTip1, 0)
            NoLiberado(ChTodosAct, Me, ToolTip1, 0)
            NoLiberado(CommandPrimero, Me, ToolTip1, 0)
            NoLiberado(CommandUltimo, Me, ToolTip1, 0)

            NoLiberado(_Tlb_Info, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion1, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion2, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion3, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion4, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion5, Me, ToolTip1, 0)
        End If

        Owner = Principal

        AjustaFondo(Me, LetraGrande, True)

        ' Both lists show "code- name" from FImppag. The bank list keeps only rows whose tipo is
        ' '3'.
        LlenaCombo(StrConexion, "Select codigo +'- '+nombre from FImppag order by codigo", DGVCuenta, 0, False)

        LlenaCombo(StrConexion, "Select codigo +'- '+nombre from FImppag where tipo='3' order by codigo", DGVBanco, 0, False)

        ' A main window tag starting with "Rg" opens the record named by its last seven
        ' characters, with add, modify, delete and record navigation turned off and the window cut
        ' to the grid's height. Any other tag opens the last record through CommandUltimo_Click.
        If Strings.Left(Principal.Tag, 2) = "Rg" Then
            Lblcontroli.Text = "/ " & Strings.Right(Principal.Tag, 7)
            Frame1.Visible = False
            _Tlb_A.Enabled = False
            _Tlb_M.Enabled = False
            _Tlb_B.Enabled = False
            MaskRg.Enabled = False
            LbAsiento.Visible = False
            Procesa()
            HabilitaControles()

            Me.Height = DGV.Top + DGV.Height
            ChTodos.Visible = False
            ChTodosAct.Visible = False
        Else
            Lblcontroli.Text = "/ " & Controlt
            CommandUltimo_Click(CommandUltimo, New EventArgs())
        End If

        ' The account column's width is read only after the record has been loaded.
        AnchoCol = DGV.Columns("DGVCuenta").Width

    End Sub
    Public Overrides Function ValidateChildren() As Boolean
        ' Mono's Close checks every box of the window: the disabled day box's rest text refused the close.
        Return ValidaActivo(Me)
    End Function
    Private Sub TareasAsientos_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' While Cancela is visible, closing is refused and the pending edit is cancelled instead,
        ' so the user has to close a second time.
        If Cancela.Visible Then
            e.Cancel = True
            Cancela.PerformClick()
        Else
            Cursor.Current = Cursors.WaitCursor
            Dim B As DAO.Database
            ' On Error Resume Next lets the window close even if the connection, the drop or the
            ' update fails. The steps drop the per-user Asientos table and clear op on the VValore
            ' rows whose baja is empty.
            On Error Resume Next
            B = ConectarBD(MiRuta)
            B.Execute("Drop table " & UID & "Asientos")
            B.Execute("Update " & MNube & "VValore set op=Null where isnull(baja) and not isnull(op)")
            B.Close()

        End If
    End Sub

    Private Sub TareasAsientos_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 1)
    End Sub
    Private Sub TareasAsientos_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        TooltipOnDisabled(sender, e, Me.ToolTip1, Me)
    End Sub

    Private Sub Maskdia_Enter(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Maskdia.Enter
        Resaltar(Maskdia)
    End Sub

    Private Sub Maskdia_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Maskdia.Validating
        ' The date is the day typed plus "/" plus the first seven characters of the month box. If
        ' it is rejected, focus stays in the day box.
        e.Cancel = ControlFecha(Maskdia, ToolTip1, Maskdia.Text & "/" & Strings.Left(ComboMes.Text, 7))

        If Not e.Cancel Then
            ' FechaPago is the lower limit that due dates are checked against in
            ' DGV_CellValidating.
            FechaPago = CDate(Maskdia.Text & "/" & Strings.Left(ComboMes.Text, 7))
            FechaTrabajo = FechaPago
            LbDiaSemana.Text = StrConv(WeekdayName(Weekday(CDate(FechaPago), FirstDayOfWeek.System)), VbStrConv.ProperCase)

        Else
            Maskdia.Focus()
        End If


    End Sub

    Private Sub MaskRg_Enter(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MaskRg.Enter
        Resaltar(MaskRg)
    End Sub

    Private Sub MaskRg_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MaskRg.Validating
        Dim B As DAO.Database, C As DAO.Recordset
        ' An empty box restores the previous number and nothing is loaded.
        If MaskRg.Text = "" Then
            MaskRg.Text = OldNroRg
        Else

            Cursor.Current = Cursors.WaitCursor

            ' The number is padded with leading spaces to four characters, so "12" gives "Rg  12".
            A = "Rg" & Strings.Right("    " & MaskRg.Text, 4)
            Procesa()
            HabilitaControles()

            ' An empty box after loading means the record is not in the current data. The code
            ' then looks for its date in FIngegr by modulo, then in VValore by modulo, and last in
            ' VValore by op using baja. If one of these finds it, its month and year are shown;
            ' otherwise a "not found" message is shown. After that, the previous record is loaded
            ' again.
            If MaskRg.Text = "" Then
                MaskRg.Text = Strings.Right(A, 4)
                B = ConectarBD(MiRuta)
                ' Single quotes are doubled so that the text stays inside its SQL literal.
                C = B.OpenRecordset("Select dia from " & MNube & "FIngegr where modulo='" & Replace(A, "'", "''") & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                If C.EOF Then
                    C.Close()
                    C = B.OpenRecordset("Select dia from " & MNube & "VValore where modulo='" & Replace(A, "'", "''") & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                End If
                If C.EOF Then
                    C.Close()
                    C = B.OpenRecordset("Select baja from " & MNube & "VValore where op='" & Replace(A, "'", "''") & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                End If
                If Not C.EOF Then
                    MuestraTooltip("El registro solicitado se encuenta en el período " & Format(C.Fields(0).Value, "MM/yyyy") & ".", Sender, 0)
                    C.Close() : B.Close()
                Else
                    C.Close() : B.Close()
                    MuestraTooltip("No se encontró el registro solicitado.", Sender, 1)
                End If
                MaskRg.Text = OldNroRg
                A = OldNroRg

                Procesa()
                HabilitaControles()

            End If

        End If

        ' OldNroRg is cleared after every validation, and focus then moves to the grid.
        OldNroRg = ""

        DGV.Focus()

    End Sub

End Class
