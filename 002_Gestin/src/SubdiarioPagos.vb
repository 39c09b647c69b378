' Lists payment orders from CPagos, grouped per order, date and imputation, with period filtering
' by month, year or all records, and supports adding, modifying, deleting and printing them. On
' load the imputation combo is filled and GetData is called. GetData rebuilds a per-user temporary
' table with a make-table query, composes MiSql for the grid and MiSql2 for reports, and starts a
' BackgroundWorker that fills a DataSet. Its completion handler binds the grid, reapplies the
' saved sort, restores the scroll position, recomputes the totals and re-enables the toolbar.
' State is shared through fields: Filtros and MiFiltroN hold the filters, Columna and Direccion
' the sort, y1 to x2 the grid position, and Cancelled lets a newer reload or closing the form
' abort a running fill.
Option Strict Off
Option Explicit On
Imports DAO

Friend Class SubdiarioPagos

    Private ReadOnly Mdb As DAO.DBEngine = New DAO.DBEngine

    ''' <summary>
    ''' MiFiltroN.Resultado is appended to the final where clause of MiSql and MiSql2. MiBusca keeps
    ''' the last search text, which ResaltaDGV uses to highlight cells. Filtros holds the imputation
    ''' condition from CbImp and is spliced into the make-table query and both obspago subqueries,
    ''' so it must begin with " and" or be empty.
    ''' </summary>
    Private MiFiltroN As New DatosFiltrado, MiBusca As String, Filtros As String
    ''' <summary>
    ''' MiSql feeds the background grid fill; MiSql2 adds the CValore join and is used only by the
    ''' reports.
    ''' </summary>
    Private MiSql As String, MiSql2 As String
    ''' <summary>
    ''' Kept across reloads so each new binding re-sorts the same way. Direccion is stored as
    ''' SortOrder minus one: Ascending (1) gives 0 and Descending (2) gives 1, which matches
    ''' ListSortDirection as used by DGV.Sort in the completion handler.
    ''' </summary>
    Private Columna As Integer = 0, Direccion As Byte = 0
    ''' <summary>
    ''' y1/x1 are the column/row of the first displayed cell and y2/x2 the column/row of the current
    ''' cell, captured before each reload and restored after binding.
    ''' </summary>
    Private y1 As Integer, x1 As Integer, y2 As Integer, x2 As Integer
    ''' <summary>
    ''' Raised when a reload supersedes a running fill or the form closes; Data_rowchanged reads it
    ''' on the worker thread to abort the fill, and BGWData_DoWork clears it when it swallows the
    ''' resulting error.
    ''' </summary>
    Private Cancelled As Boolean
    ''' <summary>
    ''' A new worker is created for every reload; the previous one is only waited on, never reused.
    ''' </summary>
    Private BGWData As System.ComponentModel.BackgroundWorker

    ''' <summary>
    ''' Base processing runs first. A WM_PARENTNOTIFY carrying WM_LBUTTONDOWN means a child control
    ''' was clicked, so ClickLikeWeb gets the cursor position in this form's client coordinates.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)
        If m.Msg = WM_PARENTNOTIFY Then
            If m.WParam.ToInt32() = WM_LBUTTONDOWN Then ClickLikeWeb(Me, Me.PointToClient(Cursor.Position))
        End If
    End Sub

    ''' <summary>
    ''' CanFocus is false while the form is not yet shown or is disabled, so combo changes made
    ''' during loading do not start queries. Index 0 is the "Todas" entry added in Load and leaves
    ''' Filtros empty. Any other item keeps its first two characters as the code: an item "03- X"
    ''' yields " and imputac='03'". Quotes are doubled before being placed in the SQL literal.
    ''' </summary>
    Private Sub CbImp_SelectedIndexChanged(Sender As Object, e As System.EventArgs) Handles CbImp.SelectedIndexChanged
        If CanFocus Then
            Filtros = ""
            If CbImp.SelectedIndex > 0 Then Filtros &= " and imputac='" & Replace(Strings.Left(CbImp.Text, 2), "'", "''") & "'"
            'Acá activamos el cartelito de filtrado
            Sender.tooltiptext = Sender.text
            GetData()
        End If
    End Sub

    ''' <summary>
    ''' ChTodos (all periods) and ChAño (whole year) are kept mutually exclusive. Checking one while
    ''' the other is checked unchecks the other and exits; that uncheck raises this handler again,
    ''' and that second call does the reload. Example: checking ChAño while ChTodos is on sets
    ''' ChTodos off, and the ChTodos event then finds only one box checked and calls GetData once.
    ''' </summary>
    Private Sub ChTodos_CheckedChanged(Sender As Object, e As System.EventArgs) Handles ChTodos.CheckedChanged, ChAño.CheckedChanged
        If CanFocus Then
            If Sender.name = "ChTodos" Then
                If ChTodos.Checked And ChAño.Checked Then ChAño.Checked = False : Exit Sub
            ElseIf Sender.name = "ChAño" Then
                If ChAño.Checked And ChTodos.Checked Then If ChTodos.Checked Then ChTodos.Checked = False : Exit Sub
            End If
            ' Reloads the grid for the new period and returns focus to it.
            GetData() : DGV.Focus()
        End If
    End Sub

    Private Sub Command1_Click(Sender As Object, e As EventArgs) Handles Command1.Click
        Me.Close()
    End Sub

    Private Sub ContextMenuStrip1_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        Dim MiCtrl As DataGridView = TryCast(Me.ActiveControl, DataGridView)
        If MiCtrl Is Nothing Then e.Cancel = True : Exit Sub
        ManejarContextMenu(ContextMenuStrip1, MiCtrl)
    End Sub

    Private Sub DGV_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles DGV.CellFormatting
        PintaDGV(sender, e, True)
    End Sub

    Private Sub DGV_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs) Handles DGV.CellPainting
        ResaltaDGV(e, MiBusca)
    End Sub

    'Acá controlamos el movimiento del scroll y el ajuste de los textBox accordingly
    Private Sub DGV_ColumnWidthChanged(ByVal sender As Object, ByVal e As DataGridViewColumnEventArgs) Handles DGV.ColumnWidthChanged
        ' The column-count check keeps the labels from being moved while columns are still being
        ' created during binding.
        If DGV.Columns.Count >= 12 And CanFocus Then AjustaTx()
    End Sub

    Private Sub DGV_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles DGV.Scroll
        ' Horizontal scrolling shifts the columns, so the total labels are moved to stay under
        ' them.
        If e.ScrollOrientation = ScrollOrientation.HorizontalScroll Then AjustaTx()
    End Sub

    ''' <summary>
    ''' Sender is indexed late-bound; an empty first cell means no data is bound yet. Only in
    ''' all-periods mode can rows from closed periods be entered, so rows dated on or before Limited
    ''' disable modify and delete. Otherwise the buttons keep the state set by HabilitaControles.
    ''' </summary>
    Private Sub DGV_RowEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DGV.RowEnter
        If Not IsNothing(sender(0, 0).Value) Then
            If ChTodos.CheckState = CheckState.Checked Then 'Permitimos modificar cualquier movimiento
                If CDate(DGV.Item("DGVFecha_pago", e.RowIndex).Value) <= Limited Then
                    _Tlb_M.Enabled = False
                    _Tlb_B.Enabled = False
                Else
                    _Tlb_M.Enabled = True
                    _Tlb_B.Enabled = True
                End If
            End If
        End If
    End Sub

    Private Sub DGV_Sorted(ByVal sender As Object, ByVal e As EventArgs) Handles DGV.Sorted
        ' The status bar shows the sort, and the column index and direction are saved so GetData's
        ' rebind can reapply them.
        StB.Items(1).Text = "Orden: " & DGV.SortedColumn.HeaderText & IIf(DGV.SortOrder = SortOrder.Ascending, "", " (descendente)")
        Columna = DGV.SortedColumn.Index
        Direccion = CByte(DGV.SortOrder) - 1
    End Sub

    Private Sub DGV_SelectionChanged(sender As Object, e As EventArgs) Handles DGV.SelectionChanged
        SumaCeldas(sender, ToolTip1)
    End Sub


    ''' <summary>
    ''' F4 opens the calculator, F1 opens the help topic, Ctrl+C copies cells and marks the key
    ''' handled only when the copy succeeded, Ctrl+F starts a new search only when searching is
    ''' enabled, and Ctrl+G repeats the last search.
    ''' </summary>
    Private Sub SubdiarioPagos_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F4 Then
            Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me.ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3400")
        ElseIf e.KeyCode = Keys.C And e.Control Then
            If CopiaCeldasDGV(Me.ActiveControl) Then e.Handled = True
        ElseIf e.KeyCode = Keys.F And e.Control Then
            If _Tlb_Busqueda.Enabled Then _Tlb_Busqueda0.PerformClick()
        ElseIf e.KeyCode = Keys.G And e.Control Then
            _Tlb_Busqueda1.PerformClick()
        End If
    End Sub


    Private Sub SubdiarioPagos_KeyPress(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If Me.ActiveControl.Name = "DGV" Then
            ' Characters between '/' and ':' are the digits 0 to 9. Typing '7' positions on the
            ' order-number column, while typing 'M' positions on the supplier column.
            Dim MiColumna As Integer = IIf(e.KeyChar > "/"c And e.KeyChar < ":"c, DGV.Columns("DGVNum_op").Index, DGV.Columns("DGVProvee").Index)
            Posicionamiento(MiColumna, DGV, AscW(e.KeyChar))
        End If
    End Sub

    ''' <summary>
    ''' When the copy is not released (Liberado false), NoLiberado is applied to the all-periods
    ''' checkbox, the info button and five print items. HabilitaControles runs while the grid is
    ''' still empty and disables most actions; because GetData only starts a background fill, the
    ''' buttons are enabled again when that fill completes.
    ''' </summary>
    Private Sub SubdiarioPagos_Load(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Cursor.Current = Cursors.WaitCursor
        Me.Icon = IconoDe(Principal.TSBSubP.Image)
        If Not Liberado Then
            NoLiberado(ChTodos, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Info, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion1, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion2, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion3, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion4, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion5, Me, ToolTip1, 0)
        End If
        Me.Owner = Principal
        AjustaFondo(Me, LetraGrande, True)
        ' Added before LlenaCombo, so index 0 always means no imputation filter; only imputations
        ' with tipo up to 6 and usa=1 follow it.
        CbImp.Items.Add("Imputación: Todas")
        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from FImppag where val(tipo)<=6 and usa=1 order by codigo", CbImp, 3, False)
        HabilitaControles()
        GetData()
        ' The header tags carry the temporary table's column names prefixed with UID, the same
        ' per-user prefix GetData uses for that table.
        DGV.Columns("DGVNum_op").HeaderCell.Tag = UID & "SubPa.Num_op"
        DGV.Columns("DGVFecha_pago").HeaderCell.Tag = UID & "SubPa.Fecha_pago"
        CType(_Tlb_Filtro.DropDown, ToolStripDropDownMenu).ShowImageMargin = False
    End Sub

    Private Sub SubdiarioPagos_FormClosed(Sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Makes a fill still running abort at its next committed row instead of completing against
        ' a closed form.
        Cancelled = True
        SaleForm(Me, True)
    End Sub

    Private Sub SubdiarioPagos_LocationChanged(sender As Object, e As System.EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 1)
    End Sub

    Private Sub SubdiarioPagos_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        TooltipOnDisabled(sender, e, ToolTip1, Me)
    End Sub

    ''' <summary>
    ''' DataTable.Compute with an empty filter sums every row of table1, not only what the grid
    ''' shows. Nulo turns the DBNull result of an empty table into 0. The labels are placed under
    ''' their columns by AjustaTx.
    ''' </summary>
    Private Sub CalculaTotales()
        Lb1_0.Text = CStr(Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Importe)", ""), 0))
        Lb1_1.Text = CStr(Nulo(DGV.DataSource.Tables("table1").Compute("Sum(RetIVA)", ""), 0))
        Lb1_2.Text = CStr(Nulo(DGV.DataSource.Tables("table1").Compute("Sum(RetGcias)", ""), 0))
        Lb1_3.Text = CStr(Nulo(DGV.DataSource.Tables("table1").Compute("Sum(RetIB)", ""), 0))
        Lb1_4.Text = CStr(Nulo(DGV.DataSource.Tables("table1").Compute("Sum(RetSIJP)", ""), 0))
        Lb1_5.Text = CStr(Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Total)", ""), 0))
    End Sub

    ''' <summary>
    ''' The action is chosen by the item's position in its owning strip, not by its name, so
    ''' reordering toolbar items changes what each button does. Each action first checks the
    ''' ComprasPago permission for its operation letter.
    ''' </summary>
    Private Sub Tlb_ButtonClick(ByVal Sender As Object, ByVal e As EventArgs) Handles _Tlb_A.Click, _Tlb_B.Click, _Tlb_M.Click, _
    _Tlb_OP.Click, _Tlb_Info.ButtonClick, _Tlb_Filtro.ButtonClick, _Tlb_Busqueda.ButtonClick, _Tlb_Impresion.ButtonClick
        Cursor.Current = Cursors.WaitCursor
        Dim Mnu As ToolStripItem = CType(Sender, ToolStripItem)
        'Antes de cada proceso verificamos que el usuario tenga permiso para hacerlo
        Cursor.Current = Cursors.WaitCursor
        DGV.Focus()
        Select Case Mnu.Owner.Items.IndexOf(Mnu)
            Case 0  'Ingreso
                If VerificoPermiso("ComprasPago", "A", "B", ToolTip1, DGV, "") Then
                    OPCarga.ShowDialog()
                    ' Called directly to rebuild Filtros from the current combo selection and
                    ' reload, so the new order appears.
                    CbImp_SelectedIndexChanged(CbImp, New System.EventArgs)
                End If
            Case 1 'Modificación
                If VerificoPermiso("ComprasPago", "M", "B", ToolTip1, DGV, "") Then
                    ' Principal.Tag tells OrdenPago which form opened it; ContinúaOPImputaciones
                    ' is reset once the dialog closes.
                    Principal.Tag = "x SubdiarioPagos"
                    OrdenPago.ShowDialog()
                    ContinúaOPImputaciones = ""
                End If
            Case 2  'Eliminación
                If VerificoPermiso("ComprasPago", "B", "B", ToolTip1, DGV, "") Then
                    Dim Mi As Database = ConectarBD(MiRuta)
                    Dim Verifica As String = ""
                    Dim Asociada As Boolean = False
                    ' Groups the selected order's rows by imputation. More than one group means
                    ' the order was entered with several payment means, and deleting it removes
                    ' one order per group. MoveLast is needed because a DAO RecordCount reflects
                    ' only the records visited so far.
                    Dim Datos As Recordset = Mi.OpenRecordset("Select imputac from " & MNube & "CPagos where num_op=" & DGV.Item("DGVNum_op", DGV.CurrentRow.Index).Value.ToString & " and fecha_pago=#" & AFechaServer(DGV.Item("DGVFecha_pago", DGV.CurrentRow.Index).Value) & "# group by imputac")
                    If Not Datos.EOF Then Datos.MoveLast()
                    ' Example: order 15 with two imputations on the same date gives RecordCount 2,
                    ' and the message warns that 2 orders will be deleted.
                    If Datos.RecordCount > 1 Then
                        MiMsg = "Esta Orden de Pago ha sido confeccionada incluyendo múltiples medios de pago." & vbCr & _
                        "Si continúa el sistema eliminará " & Datos.RecordCount & " Ordenes de Pago en total." & vbCr & vbCr & _
                        "¿Desea igualmente eliminar estas Ordenes de Pago?"
                        Datos.Close() : Mi.Close()
                        Mivar = MsgBox(MiMsg, MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation)
                    Else
                        Dim TOV As Integer = 0
                        ' This lookup is limited to the date of the selected row.
                        Datos.Close() : Datos = Mi.OpenRecordset("Select dia, numero, pagos From " & MNube & "CPagos " & _
                                                             "where fecha_pago=#" & AFechaServer(DGV.Item("DGVFecha_pago", DGV.CurrentRow.Index).Value) & "#" & _
                                                             " and num_op=" & DGV.Item("DGVNum_op", DGV.CurrentRow.Index).Value)
                        ' The document number is read from the first record before MoveLast, which
                        ' then makes RecordCount complete for the check below.
                        Dim OPabuscar As String = Datos.Fields(1).Value
                        Datos.MoveLast()
                        ' "Ajuste" is compared with its two trailing spaces because the first
                        ' eight characters are taken. The check applies only when the order
                        ' consists of a single row.
                        If (Strings.Left(OPabuscar, 8) = "Anticipo" Or Strings.Left(OPabuscar, 8) = "Ajuste  ") And Datos.RecordCount = 1 Then
                            Dim Fecha As String = Datos.Fields(0).Value
                            ' Finds every order that references the same advance or adjustment
                            ' document on the same day.
                            Datos.Close() : Datos = Mi.OpenRecordset("Select num_op From " & MNube & "CPagos where dia=#" & AFechaServer(Fecha) & "# and numero='" & Replace(OPabuscar, "'", "''") & "'")
                            Datos.MoveLast()
                            If Datos.RecordCount > 1 Then
                                Datos.MoveFirst()
                                While Not Datos.EOF
                                    ' For each order sharing the document, counts all its CPagos
                                    ' rows across every date. Any count above 1 sets TOV. Example:
                                    ' if the advance is also used by an order that has three rows,
                                    ' the deletion is refused.
                                    Dim TOP As Recordset = Mi.OpenRecordset("Select count(num_op) from " & MNube & "CPagos where num_op=" & Datos.Fields(0).Value, RecordsetTypeEnum.dbOpenSnapshot)
                                    If TOP.Fields(0).Value > 1 Then TOV = 1
                                    Datos.MoveNext() : TOP.Close()
                                End While
                                Datos.MoveLast()
                                If TOV = 1 Then
                                    ' After the loop Datos is on its last record, so the message
                                    ' names the last order found.
                                    MiMsg = "El sistema no puede eliminar un Anticipo que ha sido afectado" & Chr(13) & _
                                               "en otra Orden de Pago." & vbCr & vbCr & "Verifique la Orden " & Datos.Fields(0).Value & " antes de proceder."
                                    Datos.Close() : Mi.Close()
                                    MsgBox(MiMsg, MsgBoxStyle.Critical) : Exit Sub
                                Else
                                    ' When no sharing order has more than one row, the first
                                    ' matching order is named and the user only confirms.
                                    Datos.MoveFirst()
                                    MiMsg = "Esta Orden está asociada a la " & Datos.Fields(0).Value & "." & vbCr & vbCr & _
                                    "¿Desea igualmente eliminar esta Orden de Pago?"
                                    Datos.Close() : Mi.Close()
                                    Mivar = MsgBox(MiMsg, MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation)
                                    Asociada = True
                                End If
                            Else
                                Datos.Close()
                            End If
                        Else
                            Datos.Close()
                        End If

                        If Not Asociada Then
                            'OJO ACÁ PUEDE SER QUE HAYA MAS DE UNA MODIFICACIÓN POR EL ASUNTO DE LOS MEDIOS DE PAGOS
                            Datos = Mi.OpenRecordset("Select numero from " & MNube & "CPagos where num_op=" & DGV.Item("DGVNum_op", DGV.CurrentRow.Index).Value.ToString & " and fecha_pago=#" & AFechaServer(DGV.Item("DGVFecha_pago", DGV.CurrentRow.Index).Value) & "#")
                            ' Only the first record's numero is inspected; an adjustment prepends
                            ' a warning to the confirmation text.
                            If InStr(Datos.Fields("numero").Value, "Ajuste  ") > 0 Then Verifica = "IMPORTANTE:" & vbCrLf & "Esta Orden de Pago contiene un ajuste entre módulos de pagos y cobros (mismo proveedor y cliente)." & vbCrLf & "Recomendamos eliminar manualmente la operación asociada en el módulo de ventas ANTES DE CONTINUAR." & vbCrLf & vbCrLf
                            Datos.Close()
                            Mi.Close()
                            Mivar = MsgBox(Verifica & "¿Desea eliminar esta Orden de Pago?", MsgBoxStyle.Question + vbYesNo)
                        End If
                    End If
                    ' Dependent records are removed first: CValore, then the VValore releases,
                    ' then CValore2, and CPagos last.
                    If Mivar = MsgBoxResult.Yes Then
                        Mi = ConectarBD(MiRuta)
                        ' The module code is "OP" plus the order number right-aligned in four
                        ' characters: 37 gives 'OP  37', and 12345 is cut to '2345'.
                        Mi.Execute("Delete from " & MNube & "CValore where dia=#" & AFechaServer(DGV.Item("DGVFecha_pago", DGV.CurrentRow.Index).Value) & "# and modulo='OP" & Strings.Right("    " & DGV.Item("DGVNum_op", DGV.CurrentRow.Index).Value, 4) & "'", RecordsetOptionEnum.dbSeeChanges)
                        Mi.Execute("Update " & MNube & "VValore set baja=Null where baja=#" & AFechaServer(DGV.Item("DGVFecha_pago", DGV.CurrentRow.Index).Value) & "# and OP='OP" & Strings.Right("    " & DGV.Item("DGVNum_op", DGV.CurrentRow.Index).Value, 4) & "'")
                        ' Not limited to this order: it clears OP on every VValore row whose baja
                        ' is null.
                        Mi.Execute("Update " & MNube & "VValore set OP=Null where isnull(baja) and not isnull(op)")
                        Mi.Execute("Delete from " & MNube & "CValore2 where dia=#" & AFechaServer(DGV.Item("DGVFecha_pago", DGV.CurrentRow.Index).Value) & "# and modulo='OP" & Strings.Right("    " & DGV.Item("DGVNum_op", DGV.CurrentRow.Index).Value, 4) & "'", RecordsetOptionEnum.dbSeeChanges)
                        Mi.Execute("Delete from " & MNube & "CPagos where fecha_pago=#" & AFechaServer(DGV.Item("DGVFecha_pago", DGV.CurrentRow.Index).Value) & "# and num_op=" & DGV.Item("DGVNum_op", DGV.CurrentRow.Index).Value, RecordsetOptionEnum.dbSeeChanges)
                        Mi.Close()
                        ' Captured before the bound row is deleted, because CurrentRow moves
                        ' afterwards.
                        Dim MiNumop As Short = DGV.Item("DGVNum_op", DGV.CurrentRow.Index).Value
                        Dim MiFecha As Date = DGV.Item("DGVFecha_pago", DGV.CurrentRow.Index).Value
                        DGV.CurrentRow.DataBoundItem.Delete()
                        ' Removes the grid rows left for the same order and date, one per
                        ' imputation. y advances only when nothing is deleted, since each deletion
                        ' shifts the following rows up. Example: rows for orders 15, 15, 16 at y=0
                        ' become 15, 16, then 16, and y then steps past it.
                        Dim y As Integer = 0
                        While y < DGV.Rows.Count
                            If DGV.Item("DGVNum_op", y).Value = MiNumop And DGV.Item("DGVFecha_pago", y).Value = MiFecha Then
                                DGV.Rows(y).DataBoundItem.Delete()
                            Else
                                y += 1
                            End If
                        End While
                        ' Deleting can leave nothing selected, so the last row is selected when
                        ' any rows remain.
                        If DGV.SelectedCells.Count = 0 And DGV.Rows.Count > 0 Then DGV.Rows(DGV.Rows.Count - 1).Selected = True
                        StB.Items(2).Text = "Total: " & DGV.RowCount & " registros"
                        CalculaTotales()
                    End If
                End If
            Case 4 'Información
                _Tlb_Info0.PerformClick()
            Case 6 'Filtro
                ' FiltradoN returns true when the filter changed. The current cell is moved to the
                ' filtered column at row 0 and GetData reloads, so MiFiltroN.Resultado takes
                ' effect in the SQL.
                If FiltradoN(DGV, StB.Items(0), 1, MiBusca, MiFiltroN) Then
                    If Not IsNothing(DGV.CurrentRow) Then DGV.CurrentCell = DGV(CInt(ColFiltro), 0)
                    GetData()
                End If
            Case 8 'Búsquedas
                ' The "Repite" tag turns the main search button into "find next".
                If _Tlb_Busqueda.Tag = "Repite" Then
                    _Tlb_Busqueda1.PerformClick()
                Else
                    _Tlb_Busqueda0.PerformClick()
                End If
            Case 10
                _Tlb_Impresion0.PerformClick()
            Case 14 'OP
                ' The print dialog receives the number of copies from OPago and the selected
                ' order's date, number and CUIT. E-mail and PDF are enabled only when the copy is
                ' released, and the dialog is disposed after it closes.
                With ZImprimeFact
                    .TxCopias.Text = CStr(OPago)
                    .LbDatos_0.Text = CStr(DGV.Item("DGVFecha_pago", DGV.CurrentRow.Index).Value)
                    .LbDatos_1.Text = "Orden de pago"
                    .LbDatos_2.Text = CStr(DGV.Item("DGVNum_op", DGV.CurrentRow.Index).Value)
                    .LbDatos_3.Text = CStr(DGV.Item("DGVCuit", DGV.CurrentRow.Index).Value)
                    .TxLeyenda.Text = ""
                    .CmEMail.Enabled = Liberado
                    .CmPDF.Enabled = Liberado
                    .ShowDialog()
                    .Dispose()
                End With
        End Select
        ' Runs after every action so the buttons match the grid's new row count.
        HabilitaControles()
    End Sub

    ''' <summary>
    ''' Dispatches by item position. Items 1 and 2 set GoPr to 1 and -1; item 0 leaves GoPr with
    ''' whatever value it already has.
    ''' </summary>
    Private Sub Tlb_Impresion(ByVal Sender As Object, ByVal e As EventArgs) Handles _Tlb_Impresion1.Click, _
    _Tlb_Impresion2.Click, _Tlb_Impresion3.Click, _Tlb_Impresion4.Click, _Tlb_Impresion0.Click, _Tlb_Impresion5.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Mnu As ToolStripItem = CType(Sender, ToolStripItem)
        Select Case Mnu.Owner.Items.IndexOf(Mnu)
            Case 0, 1, 2 'Reportes
                If Mnu.Owner.Items.IndexOf(Mnu) = 1 Then GoPr = 1
                If Mnu.Owner.Items.IndexOf(Mnu) = 2 Then GoPr = -1
                Dim Ds As New DataSet
                ' The report data is loaded synchronously from MiSql2, so it includes the value
                ' detail that the grid query omits. The period text is added to the title unless
                ' all periods are shown, and the current sort column and order are passed along.
                Dim DAr As New OleDb.OleDbDataAdapter(MiSql2, StrConexion)
                DAr.Fill(Ds, "Clientes")
                ImprimeRep("Subdiario de pagos" & IIf(ChTodos.Checked, "", " " & Controlt) & " (" & Usuario & ")", "ReportPagos.rdlc", Ds, True, True, IIf(CbImp.SelectedIndex > 0, "Imputación=", "") & Trim(CbImp.Text) & " | " & StB.Items(0).Text, StB.Items(1).Text, DGV.SortedColumn.DataPropertyName, CByte(DGV.SortOrder), GoPr, Me, Controlt, "Forma de pago", "", "", Usuario, "", True, "")
            Case 4 'Excel
                ExpExcel(DGV, ToolTip1)
            Case 6 'Portapapeles
                CopiaPantalla(Me, ToolTip1, Tlb)
            Case 7 'Impresión
                ImprimePantalla(Me, True, True)
        End Select
    End Sub

    Private Sub Tlb_Busqueda(ByVal sender As Object, ByVal e As EventArgs) Handles _Tlb_Busqueda0.Click, _Tlb_Busqueda1.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Mnu As ToolStripItem = CType(sender, ToolStripItem)
        Select Case Mnu.Owner.Items.IndexOf(Mnu)
            Case 0, 1
                ' Index 0 starts a new search (True) and index 1 repeats it. The returned text is
                ' stored in MiBusca so CellPainting highlights the matches.
                MiBusca = Buscado(DGV, IIf(Mnu.Owner.Items.IndexOf(Mnu) = 0, True, False), _Tlb_Busqueda, ToolTip1)
        End Select
    End Sub

    Private Sub Tlb_Info(sender As Object, e As EventArgs) Handles _Tlb_Info0.Click, _Tlb_Info1.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Mnu As ToolStripItem = CType(sender, ToolStripItem)
        Select Case Mnu.Owner.Items.IndexOf(Mnu)
            Case 0 'Info
                ' The order is passed to InfoCompras through Principal.Tag as "OP" followed by the
                ' number and the date.
                Principal.Tag = "OP" + DGV.Item("DGVNum_op", DGV.CurrentRow.Index).Value.ToString + DGV.Item("DGVFecha_pago", DGV.CurrentRow.Index).Value
                InfoCompras.ShowDialog()
            Case 1 'otra info
                LlamaInfoProv("OP", DGV.Item("DGVCuit", DGV.CurrentRow.Index).Value, DGV.Item("DGVFecha_pago", DGV.CurrentRow.Index).Value, DGV.Item("DGVTotal", DGV.CurrentRow.Index).FormattedValue, 0)
        End Select
    End Sub

    ''' <summary>
    ''' Cierre governs adding and deleting, and Liberado governs info and the third report. On an
    ''' empty grid the filter button stays enabled while a filter is active, so a filter that
    ''' emptied the grid can still be cleared. RowEnter may later disable modify and delete for
    ''' closed-period rows.
    ''' </summary>
    Private Sub HabilitaControles()
        _Tlb_A.Enabled = Cierre
        If DGV.Rows.Count = 0 Then
            _Tlb_M.Enabled = False : _Tlb_B.Enabled = False : _Tlb_Info.Enabled = False
            If MiFiltroN.Resultado & Filtros = "" Then _Tlb_Filtro.Enabled = False
            _Tlb_Busqueda.Enabled = False : _Tlb_Impresion3.Enabled = False : _Tlb_OP.Enabled = False
        Else
            _Tlb_M.Enabled = True
            _Tlb_B.Enabled = Cierre
            _Tlb_Info.Enabled = Liberado
            _Tlb_Filtro.Enabled = True
            _Tlb_Busqueda.Enabled = True
            _Tlb_Impresion3.Enabled = Liberado
            _Tlb_OP.Enabled = True
        End If

    End Sub

    Public Sub GetData()
        Cursor.Current = Cursors.WaitCursor
        ' The position is captured only when both cells exist; otherwise the values from the
        ' previous reload are kept and restored.
        If DGV.CurrentCell IsNot Nothing And DGV.FirstDisplayedCell IsNot Nothing Then
            y1 = DGV.FirstDisplayedCell.ColumnIndex : x1 = DGV.FirstDisplayedCell.RowIndex
            y2 = DGV.CurrentCell.ColumnIndex : x2 = DGV.CurrentCell.RowIndex
        End If

        Dim Mi As Database = ConectarBD(MiRuta)
        Try
            ' Any error whose HResult is not the compared value is treated as transient: after 500
            ' ms the drop is retried up to ten times, stopping at the first success. The compared
            ' value itself is ignored and the table is then recreated.
            Mi.Execute("Drop table " & UID & "SubPa")
        Catch ex As Exception
            If ex.HResult <> -2146824912 Then
                Threading.Thread.Sleep(500)
                For IT As Long = 1 To 10
                    Try
                        Mi.Execute("Drop table " & UID & "SubPa") : Exit For
                    Catch
                    End Try
                Next
            End If
        End Try
        ' Rebuilds the per-user table from CPagos joined to FImppag on the imputation code, with
        ' one row per order, date, imputation, cheque, CUIT and ME. Importe is pagos minus the
        ' four retentions: pagos 1000, iva 50, gcias 20, ibrutos 10 and sijp 0 give importe 920
        ' and total 1000. When a group mixes suppliers, the name is 'VARIOS' if the CUIT equals
        ' the literal, otherwise the lowest name. All periods adds no date condition, the year
        ' option adds only the year, and otherwise both month and year are restricted.
        Mi.Execute("Select num_op, fecha_pago, iif(min(proveedor)<>max(proveedor),iif(cuit='00-00000000-0','VARIOS',min(proveedor)), min(proveedor)) as provee, " & _
               "nombre, cheque, sum(pagos-iva-gcias-ibrutos-sijp) as importe, sum(iva) as retiva, sum(gcias) as retgcias, " & _
                   "sum(ibrutos) as retib, " & _
                   "sum(sijp) as retsijp, " & _
               "sum(pagos) as total, imputac, cuit, " & MNube & "CPagos.ME as ME " & _
               "into " & UID & "SubPa from " & MNube & "CPagos, FImppag " & _
               "where " & MNube & "CPagos.imputac=FImppag.codigo" & IIf(ChTodos.CheckState, "", IIf(ChAño.Checked, "", " and month(fecha_pago)=" & Controlm) & " and year(fecha_pago)=" & Controla) & Filtros & _
               " Group by num_op, fecha_pago, nombre, cheque, imputac, cuit, " & MNube & "CPagos.ME")
        Mi.Close()
        ' The LEFT JOIN adds obspago from the CPagos rows of the same period and filters that
        ' carry one. "where 1=1" lets MiFiltroN.Resultado start with " and". The order-by is
        ' overridden by the saved sort after binding.
        MiSql = "Select " & UID & "SubPa.*, obspago " & _
            "from " & UID & "SubPa LEFT JOIN (Select obspago, num_op, fecha_pago from " & MNube & "CPagos where not isnull(obspago) " & IIf(ChTodos.CheckState, "", IIf(ChAño.Checked, "", " and month(fecha_pago)=" & Controlm) & " and year(fecha_pago)=" & Controla) & Filtros & ") as " & UID & "SubPa2 " & _
            "on " & UID & "SubPa.num_op=" & UID & "SubPa2.num_op and " & UID & "SubPa.fecha_pago=" & UID & "SubPa2.fecha_pago " & _
            "where 1=1 " & MiFiltroN.Resultado & " order by " & UID & "SubPa.num_op, imputac"
        ' Also joins CValore by matching num_op to the numeric value of the last four characters
        ' of modulo and fecha_pago to dia, so the report gets one row per payment value.
        MiSql2 = "Select " & UID & "SubPa.*, obspago, " & MNube & "CValore.baja as valorvto, " & MNube & "CValore.valor as valornumero, " & MNube & "CValore.ingreso as valorimporte, 'Banco '+" & MNube & "cvalore.banco as valordetalle " & _
                                      "from (" & UID & "SubPa LEFT JOIN (Select obspago, num_op, fecha_pago from " & MNube & "CPagos where not isnull(obspago) " & IIf(ChTodos.CheckState, "", IIf(ChAño.Checked, "", " and month(fecha_pago)=" & Controlm) & " and year(fecha_pago)=" & Controla) & Filtros & ") as " & UID & "SubPa2 " & _
                                      "on " & UID & "SubPa.num_op=" & UID & "SubPa2.num_op and " & UID & "SubPa.fecha_pago=" & UID & "SubPa2.fecha_pago) LEFT JOIN " & MNube & "CValore on " & UID & "SubPa.num_op=val(right(" & MNube & "cvalore.modulo,4)) and " & UID & "SubPa.fecha_pago=" & MNube & "CValore.dia " & _
                                      "where 1=1 " & MiFiltroN.Resultado & " order by " & UID & "SubPa.num_op, imputac"
        Cursor.Current = Cursors.Default
        ' The fill is asynchronous, so AjustaTx runs before the new data is bound.
        DataAdapter_Work() : AjustaTx()
    End Sub

    Private Sub AjustaTx()
        ' Each total label is moved under its matching grid column.
        UbicaTx(DGV, "DGVTotal", Lb1_5)
        UbicaTx(DGV, "DGVRetsijp", Lb1_4)
        UbicaTx(DGV, "DGVRetib", Lb1_3)
        UbicaTx(DGV, "DGVRetGcias", Lb1_2)
        UbicaTx(DGV, "DGVRetIva", Lb1_1)
        UbicaTx(DGV, "DGVImporte", Lb1_0)
    End Sub

    Private Sub CopiarTSM_Click(sender As Object, e As EventArgs) Handles CopiarTSM.Click
        CopiaCeldasDGV(Me.ActiveControl)
    End Sub

    Private Sub TsbExpande_Click(sender As Object, e As EventArgs) Handles TsbExpande.Click
        ExpandeGrids(Me, DGV, TsbExpande)
    End Sub

#Region "BackGroundWorkers que llenan varias Grillas sin complicarme"

    Private Sub DataAdapter_Work()
        ' A busy worker is signalled through Cancelled, and messages are pumped until PicLoading
        ' is hidden. That happens in the previous run's completion handler, so the new fill starts
        ' only after the old one has finished.
        If Not IsNothing(BGWData) Then
            If BGWData.IsBusy Then
                Cancelled = True
                While PicLoading.Visible : Application.DoEvents() : End While
            End If
        End If
        CartelLoading(PicLoading, DGV) : Cancelled = False
        ' Handlers are attached to each new worker; completion runs on the UI thread because the
        ' worker is started from it.
        BGWData = New System.ComponentModel.BackgroundWorker() : AddHandler BGWData.DoWork, AddressOf BGWData_DoWork : AddHandler BGWData.RunWorkerCompleted, AddressOf BGWData_RunWorkerCompleted : BGWData.RunWorkerAsync()
    End Sub

    Private Sub BGWData_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        ' A fresh DataSet is filled on the worker thread; the RowChanged handler lets a
        ' cancellation abort the fill from inside Fill.
        Dim Tds As New DataSet
        Dim AdapterT As New DAO.OleDb.OleDbDataAdapter(MiSql, StrConexion)
        Tds.Tables.Add("table1") : AddHandler Tds.Tables("table1").RowChanged, AddressOf Data_rowchanged
        ' A cancelled fill produces an empty dataset and clears the flag; another failure reaches RunWorkerCompleted.
        Try
            AdapterT.Fill(Tds, "table1")
        Catch
            If Not Cancelled Then Throw
            Tds.Clear() : Cancelled = False
        End Try
        ' The filled or emptied DataSet is handed to the completion handler through e.Result.
        AdapterT.Dispose() : e.Result = Tds
    End Sub


    Private Sub BGWData_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ' Binding is skipped when the form is neither focusable nor visible. On error the old data
        ' stays bound and only the message is shown.
        If Me.CanFocus Or Me.Visible Then
            If e.Error IsNot Nothing Then
                PicLoading.Visible = False
                MsgBox(e.Error.Message, vbCritical)
                Exit Sub
            End If
            ' Columns are generated only when the grid has none, so existing column definitions
            ' and their tags survive a rebind.
            If DGV.ColumnCount > 0 Then DGV.AutoGenerateColumns = False Else DGV.AutoGenerateColumns = True
            DGV.DataSource = e.Result
            DGV.DataMember = "table1"
            DGV.Sort(DGV.Columns(Columna), Direccion)
            CalculaTotales()

            HabilitaControles()
            StB.Items(2).Text = "Total: " & DGV.RowCount & " registros"
            PicLoading.Visible = False
            ' The saved indexes may not exist in the new result, for example when a filter left
            ' fewer rows, and in that case the position is simply not restored.
            Try
                DGV.FirstDisplayedCell = DGV(y1, x1) : DGV.CurrentCell = DGV(y2, x2)
            Catch
            End Try
        End If
    End Sub

    Private Sub Data_rowchanged(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs)
        ' During Fill each added row is committed, so throwing on Commit stops the fill at the
        ' next row after cancellation; BGWData_DoWork catches it and returns an empty DataSet.
        If Cancelled And e.Action = System.Data.DataRowAction.Commit Then
            Throw New Exception("Cancelled")
        End If
    End Sub


#End Region

End Class
