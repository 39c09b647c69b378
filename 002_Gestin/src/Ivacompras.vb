' A form that lists purchase vouchers from the CCompras table in a grid, with total labels kept
' under their columns. The list can be narrowed by period checkboxes, by the imputation, branch
' and currency combos, and by a filter dialog. GetData builds the query into MiSql and starts a
' BackgroundWorker that fills a new DataSet. Its completion handler binds the result, reapplies
' the saved sort, recomputes totals and restores the scroll position. Toolbar handlers dispatch on
' the clicked item's index in its strip to add, copy, modify, delete, info, search and print
' actions. Deletion first checks linked payment orders in CPagos and then removes dependent rows
' from several tables.
Imports System.ComponentModel

Friend Class Ivacompras
    Private ReadOnly Mdb As New DAO.DBEngine
    Private ReadOnly ds1 As New DataSet
    ''' <summary>
    ''' MiBusca holds the last search text, which CellPainting highlights; Filtros holds the combo
    ''' clauses appended to the WHERE; MiSql is the last query built, reused by printing.
    ''' </summary>
    Private MiBusca As String, Filtros As String, MiSql As String
    ''' <summary>
    ''' Resultado carries the clause produced by the filter dialog (or the IVA_PERC preset in Load),
    ''' appended to the query after the period conditions.
    ''' </summary>
    Private MiFiltroN As New DatosFiltrado
    ''' <summary>
    ''' Columna and Direccion keep the sort column index and ListSortDirection, reapplied after
    ''' every reload; y1/y2 store column indexes and x1/x2 row indexes of the first displayed and
    ''' current cells.
    ''' </summary>
    Private Columna As Integer = 0, Direccion As Byte = 0, y1 As Integer, x1 As Integer, y2 As Integer, x2 As Integer
    ''' <summary>
    ''' Shared between the UI thread and the worker: setting it makes an in-progress Fill throw
    ''' through Data_rowchanged so the load can be abandoned.
    ''' </summary>
    Private Cancelled As Boolean
    Private BGWData As BackgroundWorker

    ''' <summary>
    ''' When a child control reports a left button press through WM_PARENTNOTIFY, the cursor
    ''' position in client coordinates is passed to ClickLikeWeb.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)
        If m.Msg = WM_PARENTNOTIFY Then
            If m.WParam.ToInt32 = WM_LBUTTONDOWN Then ClickLikeWeb(Me, PointToClient(Cursor.Position))
        End If
    End Sub

    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a quoted SQL literal, e.g. O'Brien becomes
    ''' O''Brien; Nothing and DBNull become an empty string.
    ''' </summary>
    Private Function EscapaSql(Valor As Object) As String
        If Valor Is Nothing OrElse IsDBNull(Valor) Then Return ""
        Return Valor.ToString.Replace("'", "''")
    End Function

    ''' <summary>
    ''' The three combos share this handler, so Filtros is rebuilt from scratch and always reflects
    ''' all three current selections together.
    ''' </summary>
    Private Sub CbImp_SelectedIndexChanged(Sender As Object, e As EventArgs) Handles CbMon.SelectedIndexChanged, CbSuc.SelectedIndexChanged, CbImp.SelectedIndexChanged
        ' Skips events raised while the form cannot take focus, such as while Load fills the
        ' combos.
        If Not CanFocus Then Exit Sub

        Filtros = ""

        ' Index 0 is the "Todas" entry added in Load, so only a real selection adds a clause; the
        ' code is the first two characters, e.g. "05- Norte" gives " and sucursal='05'".
        If CbImp.SelectedIndex > 0 Then
            Filtros += " and imputacion='" & EscapaSql(Strings.Left(CbImp.Text, 2)) & "'"
        End If

        If CbSuc.SelectedIndex > 0 Then
            Filtros += " and sucursal='" & EscapaSql(Strings.Left(CbSuc.Text, 2)) & "'"
        End If

        If CbMon.SelectedIndex > 0 Then
            ' Only the first character is taken and it is compared unquoted, as a number.
            Filtros += " and moneda=" & Strings.Left(CbMon.Text, 1)
        End If

        ' Sender is late-bound, so the full selected text is copied into the combo's tooltip at
        ' run time.
        Sender.tooltiptext = Sender.text
        GetData()
    End Sub

    ''' <summary>
    ''' ChTodos drops the period restriction entirely and ChAño drops only the month; checking one
    ''' while the other is checked unchecks the other and exits, and that uncheck raises this
    ''' handler again, which then does the single reload.
    ''' </summary>
    Private Sub ChTodos_CheckedChanged(Sender As Object, e As EventArgs) Handles ChTodos.CheckedChanged, ChAño.CheckedChanged
        If Not CanFocus Then Exit Sub

        If Sender.name = "ChTodos" Then
            If ChTodos.Checked And ChAño.Checked Then
                ChAño.Checked = False
                Exit Sub
            End If
        ElseIf Sender.name = "ChAño" Then
            If ChAño.Checked And ChTodos.Checked Then
                If ChTodos.Checked Then
                    ChTodos.Checked = False
                    Exit Sub
                End If
            End If
        End If

        GetData()
        ' The Subdiario column is only shown when rows from more than one month can appear.
        If ChTodos.Checked Or ChAño.Checked Then DGV.Columns("DGVSubdiario").Visible = True Else DGV.Columns("DGVSubdiario").Visible = False
        DGV.Focus()
    End Sub

    Private Sub Command1_Click(Sender As Object, e As EventArgs) Handles Command1.Click
        Close()
    End Sub

    Private Sub ContextMenuStrip1_Opening(sender As Object, e As CancelEventArgs) Handles ContextMenuStrip1.Opening
        ManejarContextMenu(ContextMenuStrip1, DGV) ' the menu is the grid's: a focused filter combo is not a grid
    End Sub

    Private Sub DGV_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGV.CellFormatting
        PintaDGV(sender, e, True)
    End Sub

    Private Sub DGV_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DGV.CellPainting
        ResaltaDGV(e, MiBusca)
    End Sub

    Private Sub DGV_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles DGV.ColumnWidthChanged
        ' Realigns the total labels only once the grid has its full column set and the form is
        ' interactive.
        If DGV.Columns.Count >= 12 And CanFocus Then AjustaTx()
    End Sub

    Private Sub DGV_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.RowEnter
        ' An empty first cell means no data is bound yet, so there is no row to evaluate.
        If IsNothing(sender(0, 0).Value) Then Exit Sub

        ' Deletion is enabled when the row's subdiario exceeds CierreIVA, or the type is "099" and
        ' subdiario exceeds Limite, or Super is set; this refines the ReCierre setting made in
        ' HabilitaControles.
        If DGV("DGVSubdiario", e.RowIndex).Value > CierreIVA Or (DGV("DGVTipocompr", e.RowIndex).Value = "099" And DGV("DGVSubdiario", e.RowIndex).Value > Limite) Or Super Then
            _Tlb_B.Enabled = True
        Else
            _Tlb_B.Enabled = False
        End If
    End Sub

    Private Sub DGV_Scroll(sender As Object, e As ScrollEventArgs) Handles DGV.Scroll
        If e.ScrollOrientation = ScrollOrientation.HorizontalScroll Then AjustaTx()
    End Sub

    Private Sub DGV_Sorted(sender As Object, e As EventArgs) Handles DGV.Sorted
        StB.Items(1).Text = "Orden: " & DGV.SortedColumn.HeaderText & IIf(DGV.SortOrder = SortOrder.Ascending, "", " (descendente)")

        Columna = DGV.SortedColumn.Index
        ' SortOrder is None=0, Ascending=1, Descending=2, so subtracting 1 yields the
        ' ListSortDirection value (Ascending=0, Descending=1) that DGV.Sort expects on reload.
        Direccion = DGV.SortOrder - 1
    End Sub

    Private Sub DGV_SelectionChanged(sender As Object, e As EventArgs) Handles DGV.SelectionChanged
        SumaCeldas(sender, ToolTip1)
    End Sub

    ''' <summary>
    ''' Removes everything tied to the current grid row: customs rows, the CCompras record, stock
    ''' links, detail lines and IIBB perceptions. All are keyed by cuit, numero and tipo_compr, and
    ''' CCompras also by dia and proveedor. It then drops the row from the bound table instead of
    ''' reloading.
    ''' </summary>
    Private Sub BorraComplementos()
        Dim Bd As DAO.Database = ConectarBD(MiRuta)

        ' InStr tests whether the type text occurs within the quoted list "'066'"; the aduana rows
        ' are touched only when RG1361 is 1.
        If RG1361 = 1 And InStr("'" & "066" & "'", DGV("DGVTipocompr", DGV.CurrentRow.Index).Value.ToString) > 0 Then Bd.Execute("Delete from " & MNube & "aduana where cuit='" & EscapaSql(DGV("DGVCuit", DGV.CurrentRow.Index).Value) & "' and numero='" & EscapaSql(DGV("DGVNumero", DGV.CurrentRow.Index).Value) & "'", DAO.RecordsetOptionEnum.dbSeeChanges)
        Bd.Execute("Delete from " & MNube & "CCompras where dia=#" & AFechaServer(DGV("DGVDia", DGV.CurrentRow.Index).Value) & "# and cuit='" & EscapaSql(DGV("DGVCuit", DGV.CurrentRow.Index).Value) & "' and proveedor='" & EscapaSql(DGV("DGVProveedor", DGV.CurrentRow.Index).Value) & "' and numero='" & EscapaSql(DGV("DGVNumero", DGV.CurrentRow.Index).Value) & "' and tipo_compr='" & EscapaSql(DGV("DGVTipocompr", DGV.CurrentRow.Index).Value) & "' ", DAO.RecordsetOptionEnum.dbSeeChanges)
        ' Stock movements of tipo 1 without a fecha exist only for this invoice and are deleted;
        ' the next statement keeps dated ones but clears their invoice link. The two WHERE clauses
        ' are disjoint, so their order does not matter.
        Bd.Execute("Delete from " & MNube & "SStock where isnull(fecha) and cuit='" & EscapaSql(DGV("DGVCuit", DGV.CurrentRow.Index).Value) & "' and nrofact='" & EscapaSql(DGV("DGVNumero", DGV.CurrentRow.Index).Value) & "' and tipo_compr='" & EscapaSql(DGV("DGVTipocompr", DGV.CurrentRow.Index).Value) & "' and tipo=1", DAO.RecordsetOptionEnum.dbSeeChanges)
        Bd.Execute("Update " & MNube & "SStock set tipo_compr=null, nrofact=null, fechafact=null where not isnull(fecha) and cuit='" & EscapaSql(DGV("DGVCuit", DGV.CurrentRow.Index).Value) & "' and nrofact='" & EscapaSql(DGV("DGVNumero", DGV.CurrentRow.Index).Value) & "' and tipo_compr='" & EscapaSql(DGV("DGVTipocompr", DGV.CurrentRow.Index).Value) & "' and tipo=1")
        Bd.Execute("Delete from " & MNube & "CDetall where cuit='" & EscapaSql(DGV("DGVCuit", DGV.CurrentRow.Index).Value) & "' and numero='" & EscapaSql(DGV("DGVNumero", DGV.CurrentRow.Index).Value) & "' and tipo_compr='" & EscapaSql(DGV("DGVTipocompr", DGV.CurrentRow.Index).Value) & "' ", DAO.RecordsetOptionEnum.dbSeeChanges)
        Bd.Execute("Delete from " & MNube & "CPercIIBB where cuit='" & EscapaSql(DGV("DGVCuit", DGV.CurrentRow.Index).Value) & "' and numero='" & EscapaSql(DGV("DGVNumero", DGV.CurrentRow.Index).Value) & "' and tipo_compr='" & EscapaSql(DGV("DGVTipocompr", DGV.CurrentRow.Index).Value) & "' ", DAO.RecordsetOptionEnum.dbSeeChanges)
        Bd.Close()

        ' DataBoundItem is a DataRowView; deleting it removes the row from the grid without a
        ' reload, so the scroll position is kept.
        DGV.CurrentRow.DataBoundItem.Delete()

        ' If the deletion left nothing selected, the last row is selected so the grid still has a
        ' current selection.
        If DGV.SelectedCells.Count = 0 And DGV.Rows.Count > 0 Then DGV.Rows(DGV.Rows.Count - 1).Selected = True

        StB.Items(2).Text = "Total: " & DGV.RowCount & " registros"
        CalculaTotales()

        ' The Obs form's charts are rebuilt only when it is showing.
        If Obs.Visible Then Obs.ArmaGráficos()
    End Sub

    Private Sub Ivacompras_KeyDown(Sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F4 Then
            Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 opens a fixed topic of the help file; Ctrl+F starts a new search only while
            ' searching is enabled, and Ctrl+G repeats the last one.
            Help.ShowHelp(ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3260")
        ElseIf e.KeyCode = Keys.C And e.Control Then
            If CopiaCeldasDGV(ActiveControl) Then e.Handled = True
        ElseIf e.KeyCode = Keys.F And e.Control Then
            If _Tlb_Busqueda.Enabled Then _Tlb_Busqueda0.PerformClick()
        ElseIf e.KeyCode = Keys.G And e.Control Then
            _Tlb_Busqueda1.PerformClick()
        End If
    End Sub

    Private Sub Ivacompras_KeyPress(Sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Typing into the grid positions by date when the key is a digit (characters between "/"
        ' and ":" are "0" to "9"), otherwise by supplier.
        If ActiveControl.Name = "DGV" Then Posicionamiento(IIf(e.KeyChar > "/"c And e.KeyChar < ":"c, DGV.Columns("DGVDia").Index, DGV.Columns("DGVProveedor").Index), DGV, AscW(e.KeyChar))
    End Sub

    Private Sub Ivacompras_Load(Sender As Object, e As EventArgs) Handles Me.Load
        Cursor.Current = Cursors.WaitCursor
        Icon = IconoDe(Principal.TSBIvaC.Image)

        ' When Liberado is false, NoLiberado is applied to the branch and currency combos, the
        ' all-periods checkbox, the info button and the print options.
        If Not Liberado Then
            NoLiberado(CbSuc, Me, ToolTip1, 0)
            NoLiberado(CbMon, Me, ToolTip1, 0)
            NoLiberado(ChTodos, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Info, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion1, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion2, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion3, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion4, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion5, Me, ToolTip1, 0)
        End If

        Owner = Principal
        AjustaFondo(Me, LetraGrande, True)

        ' Each combo gets its "Todas" item at index 0 before LlenaCombo appends the codes; the
        ' SelectedIndexChanged handler relies on this position.
        CbImp.Items.Add("Imputación: Todas")
        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from CCuenta where usa=1 order by codigo", CbImp, 3, False)

        CbSuc.Items.Add("Sucursal: Todas")
        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from FSucurs where usa=1 order by codigo", CbSuc, 3, False)

        CbMon.Items.Add("Moneda: Todas")
        LlenaCombo(StrConexion, "Select cstr(codigo)+'- '+nombre from VMonedas order by codigo", CbMon, 3, False)

        ' A caller can open the form with this Tag to preset the filter to rows with IVA
        ' perception; the Tag is cleared so the preset is applied only once.
        If Tag = "x PosiciónIva" Then
            MiFiltroN.Resultado = " and IVA_PERC<>0"
            Tag = ""
        End If

        HabilitaControles()
        GetData()

        DGV.Sort(DGV.Columns(Columna), Direccion)

        ' Each computed column's header stores the expression behind it, matching the aliases
        ' built in GetData's query.
        DGV.Columns("DGVC1").HeaderCell.Tag = "tc"
        DGV.Columns("DGVNetoME").HeaderCell.Tag = "IIf(tc=1,Null,Neto/tc)"
        DGV.Columns("DGVBrutoME").HeaderCell.Tag = "IIf(tc=1,Null,Bruto/tc)"

        CType(_Tlb_Filtro.DropDown, ToolStripDropDownMenu).ShowImageMargin = False
    End Sub

    Private Sub Ivacompras_FormClosed(Sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Makes a load still running in the worker abort its Fill.
        Cancelled = True
        SaleForm(Me, True)
    End Sub

    Private Sub Ivacompras_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 1)
    End Sub

    Private Sub Ivacompras_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        TooltipOnDisabled(sender, e, ToolTip1, Me)
    End Sub

    ''' <summary>
    ''' Sums the whole table1, independent of sort; Compute returns DBNull on an empty table, which
    ''' Nulo turns into 0.
    ''' </summary>
    Public Sub CalculaTotales()
        Lb1_0.Text = CStr(Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Neto)", ""), 0))
        Lb1_1.Text = CStr(Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Iva_RI)", ""), 0))
        Lb1_2.Text = CStr(Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Iva_Perc)", ""), 0))
        Lb1_3.Text = CStr(Nulo(DGV.DataSource.Tables("table1").Compute("Sum(IB_Perc)", ""), 0))
        Lb1_4.Text = CStr(Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Gcia_Perc)", ""), 0))
        Lb1_5.Text = CStr(Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Otros_Perc)", ""), 0))
        Lb1_6.Text = CStr(Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Bruto)", ""), 0))
    End Sub

    Private Sub Tlb_ButtonClick(Sender As Object, e As EventArgs) Handles _Tlb_A.Click, _Tlb_B.Click, _Tlb_M.Click, _Tlb_Busqueda.ButtonClick, _Tlb_Info.ButtonClick, _Tlb_Impresion.ButtonClick, _Tlb_Filtro.ButtonClick, _Tlb_C.Click
        Dim m As ToolStripItem = CType(Sender, ToolStripItem)

        Cursor.Current = Cursors.WaitCursor
        DGV.Focus()

        ' Dispatches on the item's position in its owning strip, so the case numbers follow the
        ' order of the toolbar items.
        Select Case m.Owner.Items.IndexOf(m)
            Case 0 ' Alta de registro
                If VerificoPermiso("ComprasCompra", "A", "B", ToolTip1, DGV, "") Then ComprasCarga.ShowDialog()
            Case 1 ' Copia de registro
                If VerificoPermiso("ComprasCompra", "A", "B", ToolTip1, DGV, "") Then
                    ComprasCarga.LbABM.Text = "Copia"
                    ComprasCarga.ShowDialog()
                End If
            Case 2 ' Modificación de registro
                If VerificoPermiso("ComprasCompra", "M", "B", ToolTip1, DGV, "") Then
                    ComprasCarga.LbABM.Text = "Modifica"
                    ComprasCarga.ShowDialog()
                End If
            Case 3 ' Borro registros
                ' One row joined with FImppag means a single payment covers the voucher; more than
                ' one means several payment orders, which blocks the deletion, and no row means
                ' the voucher is unpaid.
                If VerificoPermiso("ComprasCompra", "B", "B", ToolTip1, DGV, "") Then
                    Dim db = ConectarBD(MiRuta)
                    Dim rdo1 = db.OpenRecordset("Select * from " & MNube & "CPagos, FImppag where codigo=imputac and dia=#" &
                                                AFechaServer(DGV("DGVDia", DGV.CurrentRow.Index).Value) &
                                                "# and cuit='" & EscapaSql(DGV("DGVCuit", DGV.CurrentRow.Index).Value) &
                                                "' and proveedor='" & EscapaSql(DGV("DGVProveedor", DGV.CurrentRow.Index).Value) &
                                                "' and tipo_compr='" & EscapaSql(DGV("DGVTipocompr", DGV.CurrentRow.Index).Value) &
                                                "' and numero='" & EscapaSql(DGV("DGVNumero", DGV.CurrentRow.Index).Value) & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)

                    If Not rdo1.EOF Then
                        ' A DAO snapshot's RecordCount only counts records visited, so MoveLast is
                        ' needed before comparing it with 1.
                        rdo1.MoveLast()

                        If rdo1.RecordCount > 1 Then
                            rdo1.Close()
                            db.Close()
                            MsgBox("El sistema no puede eliminar un comprobante que ha sido cancelado" & vbCr &
                                           "con múltiples Ordenes de Pago." & vbCr & vbCr & "Verifique las Ordenes de Pago antes de proceder.", vbCritical)
                        Else
                            ' Counts the CPagos rows sharing this order number on the voucher's
                            ' date; more than one means the order also pays other vouchers.
                            Dim rdoxx = db.OpenRecordset("Select num_op from " & MNube & "CPagos where dia=#" & AFechaServer(DGV("DGVDia", DGV.CurrentRow.Index).Value) & "# and num_op=" & rdo1.Fields("num_op").Value, DAO.RecordsetTypeEnum.dbOpenSnapshot)
                            rdoxx.MoveLast()

                            If rdoxx.RecordCount > 1 Then
                                rdo1.Close()
                                db.Close()
                                MsgBox("El sistema no puede eliminar un comprobante que ha sido cancelado" & vbCr &
                                           "con una Orden de Pago que agrupa otros comprobantes." & vbCr & vbCr & "Verifique las Ordenes de Pago antes de proceder.", vbCritical)

                            Else
                                ' Removing the order also needs modify permission on payments,
                                ' checked without tooltip or grid feedback.
                                If VerificoPermiso("ComprasPago", "M", "M", Nothing, Nothing, "") Then
                                    If MsgBox("¿Desea eliminar este comprobante y la Orden de Pago " & LTrim(Str(rdo1.Fields("num_op").Value)) & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = vbYes Then
                                        ' The module key is "OP" plus the order number
                                        ' right-aligned to four characters: Str(12) is " 12",
                                        ' padded and cut to "  12", giving "OP  12".
                                        If rdo1.Fields("tipo").Value = "5" Then

                                            db.Execute("Delete from " & MNube & "CValore where dia=#" & AFechaServer(rdo1.Fields("fecha_pago").Value) & "# and modulo='OP" & Strings.Right("    " & Str(rdo1.Fields("num_op").Value), 4) & "'", DAO.RecordsetOptionEnum.dbSeeChanges)
                                        End If

                                        If rdo1.Fields("tipo").Value = "6" Then
                                            db.Execute("Update " & MNube & "VValore set baja=Null where baja=#" & AFechaServer(rdo1.Fields("fecha_pago").Value) & "# and OP='OP" & Strings.Right("    " & Str(rdo1.Fields("num_op").Value), 4) & "'")
                                            ' This clears OP on every VValore row that has an OP
                                            ' but no baja, across the whole table, not only rows
                                            ' of this order.
                                            db.Execute("Update " & MNube & "VValore set OP=Null where isnull(baja) and not isnull(op)")
                                        End If

                                        ' Payment rows are deleted before BorraComplementos, while
                                        ' the current row still provides the key values.
                                        db.Execute("Delete * from " & MNube & "CPagos where dia=#" & AFechaServer(DGV("DGVDia", DGV.CurrentRow.Index).Value) & "# and cuit='" & EscapaSql(DGV("DGVCuit", DGV.CurrentRow.Index).Value) & "' and proveedor='" & EscapaSql(DGV("DGVProveedor", DGV.CurrentRow.Index).Value) & "' and tipo_compr='" & EscapaSql(DGV("DGVTipocompr", DGV.CurrentRow.Index).Value) & "' and numero='" & EscapaSql(DGV("DGVNumero", DGV.CurrentRow.Index).Value) & "'", DAO.RecordsetOptionEnum.dbSeeChanges)

                                        BorraComplementos()
                                    End If
                                End If
                                rdo1.Close()
                                db.Close()
                            End If
                        End If
                    Else
                        rdo1.Close()
                        db.Close()
                        If MsgBox("¿Desea eliminar este comprobante impago?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = vbYes Then BorraComplementos()
                    End If
                End If
            Case 5 ' Información vinculada
                _Tlb_Info0.PerformClick()
            Case 7 ' Filtro de datos
                ' FiltradoN returns true when the filter changed; the current cell moves to the
                ' first row before the reload.
                If FiltradoN(DGV, StB.Items(0), 1, MiBusca, MiFiltroN) Then
                    If Not IsNothing(DGV.CurrentRow) Then DGV.CurrentCell = DGV.Item(ColFiltro, 0)
                    GetData()
                End If
            Case 9 ' Búsquedas
                ' The search button's Tag "Repite" makes the main button repeat the last search
                ' instead of starting a new one.
                If _Tlb_Busqueda.Tag = "Repite" Then
                    _Tlb_Busqueda1.PerformClick()
                Else
                    _Tlb_Busqueda0.PerformClick()
                End If
            Case 11 ' Impresión
                _Tlb_Impresion0.PerformClick()
        End Select

        HabilitaControles()
    End Sub

    Private Sub Tlb_Impresion(Sender As Object, e As EventArgs) Handles _Tlb_Impresion0.Click, _Tlb_Impresion1.Click, _Tlb_Impresion2.Click, _Tlb_Impresion3.Click, _Tlb_Impresion4.Click, _Tlb_Impresion5.Click
        Cursor.Current = Cursors.WaitCursor

        Dim m As ToolStripItem = CType(Sender, ToolStripItem)

        Select Case m.Owner.Items.IndexOf(m)
            Case 0, 1, 2 'Imprime
                ' Index 1 sets GoPr to 1 and index 2 to -1, while index 0 leaves GoPr as it is.
                If m.Owner.Items.IndexOf(m) = 1 Then GoPr = 1
                If m.Owner.Items.IndexOf(m) = 2 Then GoPr = -1

                Dim dts = New DataSet
                ' The report reruns MiSql synchronously into its own dataset named "Clientes", so
                ' it reflects the last query built by GetData.
                Dim dta As New OleDb.OleDbDataAdapter(MiSql, StrConexion)

                dta.Fill(dts, "Clientes")

                ' The subtitle lists the three combo selections and the filter text from the
                ' status bar, and the report receives the grid's sort column and order.
                ImprimeRep("Subdiario de compras y gastos " & Controlt & " (" & Usuario & ")",
                               "ReportIvaCompras.rdlc", dts, True, True,
                                   IIf(CbImp.SelectedIndex > 0, "Imputación=", "") & Trim(CbImp.Text) & " | " &
                                   IIf(CbSuc.SelectedIndex > 0, "Sucursal=", "") & Trim(CbSuc.Text) & " | " &
                                   IIf(CbMon.SelectedIndex > 0, "Moneda=", "") & Trim(CbMon.Text) & " | " & StB.Items(0).Text,
                               StB.Items(1).Text, DGV.SortedColumn.DataPropertyName, DGV.SortOrder, GoPr, Me, Controlt,
                               "", "", "", Usuario, "", True, "")

            Case 4 ' Pasa la grilla al portapapeles (formato Excel)
                ExpExcel(DGV, ToolTip1)
            Case 6 ' Pantalla al portapapeles
                CopiaPantalla(Me, ToolTip1, Tlb)
            Case 7 ' Pantalla a impresora
                ImprimePantalla(Me, True, True)
        End Select
    End Sub

    Private Sub Tlb_Busqueda(sender As Object, e As EventArgs) Handles _Tlb_Busqueda0.Click, _Tlb_Busqueda1.Click
        Cursor.Current = Cursors.WaitCursor

        Dim m As ToolStripItem = CType(sender, ToolStripItem)
        Dim Indice As Integer = m.Owner.Items.IndexOf(m)

        ' Only the first two items are searches: index 0 starts a new search and index 1 repeats;
        ' the result is kept in MiBusca for highlighting.
        If Indice < 0 Or Indice > 1 Then Exit Sub

        MiBusca = Buscado(DGV, IIf(m.Owner.Items.IndexOf(m) = 0, True, False), _Tlb_Busqueda, ToolTip1)
    End Sub

    Private Sub Tlb_Info(sender As Object, e As EventArgs) Handles _Tlb_Info0.Click, _Tlb_Info1.Click
        Cursor.Current = Cursors.WaitCursor
        Dim m As ToolStripItem = CType(sender, ToolStripItem)

        Select Case m.Owner.Items.IndexOf(m)
            Case 0 ' Información del movimiento en el diario
                ' The key fields of the current row are concatenated behind a "Co" prefix into
                ' Principal.Tag before InfoCompras is opened.
                Principal.Tag = "Co" & DGV("DGVDia", DGV.CurrentRow.Index).Value & DGV("DGVCuit", DGV.CurrentRow.Index).Value & DGV("DGVProveedor", DGV.CurrentRow.Index).Value & DGV("DGVTipocompr", DGV.CurrentRow.Index).Value & DGV("DGVNumero", DGV.CurrentRow.Index).Value & DGV("DGVBruto", DGV.CurrentRow.Index).FormattedValue
                InfoCompras.ShowDialog()
            Case 1 ' Información complementaria
                LlamaInfoProv("OP", DGV("DGVCuit", DGV.CurrentRow.Index).Value, DGV("DGVDia", DGV.CurrentRow.Index).Value, DGV("DGVBruto", DGV.CurrentRow.Index).FormattedValue, 1)
        End Select
    End Sub

    ''' <summary>
    ''' With an empty grid, the actions that need a row are disabled, but the filter stays enabled
    ''' while any filter is active so it can still be cleared.
    ''' </summary>
    Private Sub HabilitaControles()
        _Tlb_A.Enabled = Cierre

        If DGV.Rows.Count = 0 Then
            _Tlb_M.Enabled = False
            _Tlb_C.Enabled = False
            _Tlb_B.Enabled = False
            _Tlb_Info.Enabled = False
            If MiFiltroN.Resultado & Filtros = "" Then _Tlb_Filtro.Enabled = False
            _Tlb_Busqueda.Enabled = False
            _Tlb_Impresion3.Enabled = False
        Else
            _Tlb_M.Enabled = True
            _Tlb_C.Enabled = True
            _Tlb_B.Enabled = ReCierre
            _Tlb_Info.Enabled = Liberado
            _Tlb_Filtro.Enabled = True
            _Tlb_Busqueda.Enabled = True
            _Tlb_Impresion3.Enabled = Liberado
        End If
    End Sub

    Public Sub GetData()
        ' Saves the first displayed and current cells so the completion handler can restore them
        ' after the reload.
        If DGV.CurrentCell IsNot Nothing And DGV.FirstDisplayedCell IsNot Nothing Then
            y1 = DGV.FirstDisplayedCell.ColumnIndex : x1 = DGV.FirstDisplayedCell.RowIndex
            y2 = DGV.CurrentCell.ColumnIndex : x2 = DGV.CurrentCell.RowIndex
        End If

        ' Unless ChTodos is checked, the year is the first four digits of subdiario and must equal
        ' Controla; unless ChAño is checked, the last two must equal Controlm, so 202403 gives
        ' 2024 and 3. NetoME and BrutoME are Null at a rate of 1, otherwise the amount divided by
        ' the rate, e.g. 1000/250 = 4.
        MiSql = "Select DIA, PROVEEDOR, TIPO_COMPR, NUMERO, IMPUTACION, SUCURSAL, NETO, IVA_RI, IVA_PERC, IB_PERC, GCIA_PERC, OTROS_PERC, " &
                "BRUTO, CUOTAS, GRACIA, LAPSO, DIFIERE, MEMO, Moneda, tc as C1, " &
                "iif(C1=1,Null,Neto/C1) as NetoME, iif(C1=1,Null,Bruto/C1) as BrutoME, " &
                "CUIT, CAI, VTO, SUBDIARIO, Litros " &
                "from " & MNube & "CCompras where 1=1" &
                IIf(ChTodos.CheckState, "", " and val(left(cstr(subdiario),4))=" & Controla &
                IIf(ChAño.Checked, "", " and val(right(cstr(subdiario),2))=" & Controlm)) & MiFiltroN.Resultado & Filtros & " order by dia, proveedor, imputacion, sucursal"

        ' The load is asynchronous and the worker reads MiSql, so the query must be assigned
        ' before this call.
        DataAdapter_Work()

        AjustaTx()
    End Sub

    ''' <summary>
    ''' Moves each total label to stay under its column after resizing or horizontal scrolling.
    ''' </summary>
    Private Sub AjustaTx()
        UbicaTx(DGV, "DGVBruto", Lb1_6)
        UbicaTx(DGV, "DGVOtrosPerc", Lb1_5)
        UbicaTx(DGV, "DGVGciaPerc", Lb1_4)
        UbicaTx(DGV, "DGVIBPerc", Lb1_3)
        UbicaTx(DGV, "DGVIvaPerc", Lb1_2)
        UbicaTx(DGV, "DGVIvaRI", Lb1_1)
        UbicaTx(DGV, "DGVNeto", Lb1_0)
    End Sub

    Private Sub CopiarTSM_Click(sender As Object, e As EventArgs) Handles CopiarTSM.Click
        CopiaCeldasDGV(ActiveControl)
    End Sub

    Private Sub TsbExpande_Click(sender As Object, e As EventArgs) Handles TsbExpande.Click
        ExpandeGrids(Me, DGV, TsbExpande)
    End Sub

    Private Sub DataAdapter_Work()
        If Not IsNothing(BGWData) Then
            ' A busy worker is told to cancel, and messages are pumped until its completion
            ' handler hides PicLoading, so only one load runs at a time.
            If BGWData.IsBusy Then
                Cancelled = True

                While PicLoading.Visible
                    Application.DoEvents()
                End While
            End If
        End If

        CartelLoading(PicLoading, DGV)
        ' Reset only after the previous load has ended, so the new worker is not aborted by the
        ' old request.
        Cancelled = False

        BGWData = New BackgroundWorker
        AddHandler BGWData.DoWork, AddressOf BGWData_DoWork
        AddHandler BGWData.RunWorkerCompleted, AddressOf BGWData_RunWorkerCompleted
        BGWData.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Runs on a pool thread and fills a fresh DataSet, so the grid keeps its old data until
    ''' completion. The RowChanged handler lets a cancel interrupt the Fill between rows.
    ''' </summary>
    Private Sub BGWData_DoWork(sender As Object, e As DoWorkEventArgs)
        Dim ds = New DataSet
        Dim dta = New OleDb.OleDbDataAdapter(MiSql, StrConexion)

        ds.Tables.Add("table1")
        AddHandler ds.Tables("table1").RowChanged, AddressOf Data_rowchanged

        Try
            dta.Fill(ds, "table1")
        Catch
            ' A real error is rethrown and reaches the completion handler as e.Error; a cancel
            ' instead returns an empty dataset and clears the flag.
            If Not Cancelled Then Throw
            ds.Clear()
            Cancelled = False
        End Try

        dta.Dispose()
        e.Result = ds
    End Sub

    Private Sub BGWData_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs)
        ' Nothing is bound if the form has closed or is hidden when the worker finishes.
        If Not CanFocus And Not Visible Then Exit Sub

        If e.Error IsNot Nothing Then
            PicLoading.Visible = False
            MsgBox(e.Error.Message, vbCritical)
            Exit Sub
        End If

        ' Designer columns are kept when present; columns are generated only when the grid has
        ' none.
        If DGV.ColumnCount > 0 Then
            DGV.AutoGenerateColumns = False
        Else
            DGV.AutoGenerateColumns = True
        End If

        DGV.DataSource = e.Result

        DGV.DataMember = "table1"
        ' A new DataSource loses the grid's sort, so the saved column and direction are applied
        ' again.
        DGV.Sort(DGV.Columns(Columna), Direccion)

        CalculaTotales()
        HabilitaControles()

        StB.Items(2).Text = "Total: " & DGV.RowCount & " registros"
        PicLoading.Visible = False

        ' The saved cells may be out of range when the new result has fewer rows or columns; the
        ' failure is swallowed and the default position kept.
        Try
            DGV.FirstDisplayedCell = DGV(y1, x1)
            DGV.CurrentCell = DGV(y2, x2)
        Catch
        End Try
    End Sub

    Private Sub Data_rowchanged(sender As Object, e As DataRowChangeEventArgs)
        ' Throws inside the Fill when a cancel was requested and a row reports the Commit action,
        ' ending the fill in DoWork's Try block.
        If Cancelled And e.Action = DataRowAction.Commit Then Throw New Exception("Cancelled")
    End Sub

End Class
