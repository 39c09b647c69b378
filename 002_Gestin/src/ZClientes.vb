' Customer list form: a grid of customer rows loaded from the VCuit table, narrowed by three combo
' filters plus a filter dialog, searchable, printable, and editable through another form. GetData
' builds the query from MiFiltroN.Resultado and Filtros, reloads the grid, reapplies the stored
' sort column and direction, and restores the scroll position. Toolbar buttons dispatch by their
' position in the toolbar, and HabilitaControles re-enables them to match the row count after each
' action. When the form was opened with a Tag, Select writes the chosen customer into the calling
' form chosen by that Tag, stores the row in PunteCliente and closes; the next Load reopens at
' that row.
Option Explicit On

Imports System.ComponentModel

Friend Class ZClientes

    ReadOnly Mdb As New DAO.DBEngine
    ''' <summary>
    ''' MiFiltroN holds the filter-dialog result, MiBusca the last search text used for
    ''' highlighting, Filtros the SQL clause from the combos, and MiSql the last query, which
    ''' printing reuses.
    ''' </summary>
    Dim MiFiltroN As New Declaraciones.DatosFiltrado, MiBusca, Filtros, MiSql As String
    ''' <summary>
    ''' Sort state kept across reloads: column index 1 ascending by default; Direccion uses 0 for
    ''' ascending and 1 for descending, as DGV.Sort expects.
    ''' </summary>
    Dim Columna As Integer = 1, Direccion As Byte = 0

    ''' <summary>
    ''' A click on any child control reaches the form as WM_PARENTNOTIFY with WM_LBUTTONDOWN;
    ''' ClickLikeWeb then gets the click point in form coordinates.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)
        If m.Msg = WM_PARENTNOTIFY Then
            If m.WParam.ToInt32() = WM_LBUTTONDOWN Then Declaraciones.ClickLikeWeb(Me, PointToClient(Cursor.Position))
        End If
    End Sub
    Private Sub Command1_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Command1.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' All three filter combos share this handler, so changing one rebuilds the whole clause from
    ''' all three.
    ''' </summary>
    Private Sub DbListas_SelectedIndexChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles CbListas.SelectedIndexChanged, CbIVA.SelectedIndexChanged, CbVende.SelectedIndexChanged
        ' Filtrado de la grilla

        If Not Me.CanFocus Then Exit Sub

        ' Index 0 of each combo is the "all" entry added in Load, so only a real choice adds a
        ' condition; the first two characters of the item, the code before "- ", are compared,
        ' with quotes doubled for SQL.
        Filtros = ""
        If CbIVA.SelectedIndex > 0 Then Filtros &= " and tipo_prove='" & Replace(Microsoft.VisualBasic.Left(CbIVA.Text, 2), "'", "''") & "'"
        If CbListas.SelectedIndex > 0 Then Filtros &= " and lista='" & Replace(Microsoft.VisualBasic.Left(CbListas.Text, 2), "'", "''") & "'"
        If CbVende.SelectedIndex > 0 Then Filtros &= " and vende='" & Replace(Microsoft.VisualBasic.Left(CbVende.Text, 2), "'", "''") & "'"

        ' Late-bound call, so it only works because the sender combo exposes a tooltiptext member.
        Sender.tooltiptext = Sender.text 'Aparece lo que se eligió en el filtro al apoyar el mouse sobre él
        GetData()
    End Sub
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As CancelEventArgs) Handles ContextMenuStrip1.Opening
        Dim d As DataGridView = TryCast(ActiveControl, DataGridView)
        ' The menu only opens over a grid; elsewhere it is cancelled.
        If d Is Nothing Then e.Cancel = True : Exit Sub
        Declaraciones.ManejarContextMenu(ContextMenuStrip1, d)
    End Sub

    ''' <summary>
    ''' A CUIT value whose first two characters are blanks is drawn red, and gold when selected,
    ''' before the shared grid painting runs.
    ''' </summary>
    Private Sub DGV_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DGV.CellFormatting
        If e.ColumnIndex = DGV.Columns("DGVCuit").Index Then
            If Not IsNothing(e.Value) Then
                If Strings.Left(e.Value.ToString, 2) = "  " Then
                    e.CellStyle.ForeColor = Color.Red
                    e.CellStyle.SelectionForeColor = Color.Gold
                End If
            End If
        End If
        Declaraciones.PintaDGV(sender, e, True)
    End Sub
    Private Sub DGV_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DGV.CellPainting
        ' Highlights cells matching the last search text kept in MiBusca.
        Declaraciones.ResaltaDGV(e, MiBusca)
    End Sub
    Private Sub DGV_KeyDown(sender As Object, e As KeyEventArgs) Handles DGV.KeyDown
        ' Elige el cliente y cierra el formulario

        If e.KeyCode = Keys.Enter Then If _Tlb_Selecciona.Enabled = True Then Call Tlb_ButtonClick(_Tlb_Selecciona, New System.EventArgs())
    End Sub
    Private Sub DGV_Sorted(sender As Object, e As EventArgs) Handles DGV.Sorted
        ' Guardo el orden de la grilla

        StB.Items(1).Text = "Orden: " & DGV.SortedColumn.HeaderText & IIf(DGV.SortOrder = SortOrder.Ascending, "", " (descendente)")
        Columna = DGV.SortedColumn.Index
        ' SortOrder is None=0, Ascending=1, Descending=2, so subtracting 1 gives 0 for ascending
        ' and 1 for descending, which GetData passes back to DGV.Sort.
        Direccion = DGV.SortOrder - 1
    End Sub
    Private Sub DGV_SelectionChanged(sender As Object, e As EventArgs) Handles DGV.SelectionChanged
        Declaraciones.SumaCeldas(sender, ToolTip1)
    End Sub

    Private Sub ZClientes_Load(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor : Icon = IconoDe(My.Resources.Clientes1)

        ' Without Liberado the five print-menu entries are switched to their restricted state.
        If Not Liberado Then
            NoLiberado(_Tlb_Impresion1, Me, ToolTip1, 0) : NoLiberado(_Tlb_Impresion2, Me, ToolTip1, 0) : NoLiberado(_Tlb_Impresion3, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion4, Me, ToolTip1, 0) : NoLiberado(_Tlb_Impresion5, Me, ToolTip1, 0)
        End If

        Owner = Principal : AjustaFondo(Me, LetraGrande, True)

        ' Each combo gets its "all" entry first, so loaded items start at index 1 and the filter
        ' handler can treat index 0 as no filter.
        CbIVA.Items.Add("Categoría IVA: Todas") : LlenaCombo(StrConexion, "Select tipo+'- '+concepto from VTipocl", CbIVA, 1, False)
        CbListas.Items.Add("Lista: Todas") : LlenaCombo(StrConexion, "Select codigo+'- '+nombre from " & MNube & "VLista where usa=1 order by codigo", CbListas, 3, False)
        CbVende.Items.Add("Vendedor: Todos") : LlenaCombo(StrConexion, "Select codigo+'- '+nombre from VVende where usa=1 order by codigo", CbVende, 3, False)

        GetData()
        ' Reopens on the row last chosen through Select.
        DGV.CurrentCell = DGV(0, PunteCliente)
        CType(_Tlb_Filtro.DropDown, ToolStripDropDownMenu).ShowImageMargin = False
    End Sub
    Private Sub ZClientes_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Rutina general de teclas de funciones

        If e.KeyCode = Keys.F4 Then
            Call Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3230")
        ElseIf e.KeyCode = Keys.C And e.Control Then
            If CopiaCeldasDGV(ActiveControl) Then e.Handled = True
        ElseIf e.KeyCode = Keys.F And e.Control Then
            If _Tlb_Busqueda.Enabled Then _Tlb_Busqueda0.PerformClick()
        ElseIf e.KeyCode = Keys.G And e.Control Then
            _Tlb_Busqueda1.PerformClick()
        End If
    End Sub
    Private Sub ZClientes_KeyPress(ByVal Sender As Object, ByVal e As KeyPressEventArgs) Handles MyBase.KeyPress
        ' Hace que el enfoque (cursor) vaya a la fila correspondiente a la letra apretada

        If ActiveControl.Name = "DGV" Then Posicionamiento(IIf(e.KeyChar > "/"c And e.KeyChar < ":"c, DGV.Columns("DGVCuit").Index, DGV.Columns("DGVProveedor").Index), DGV, AscW(e.KeyChar))
    End Sub
    Private Sub ZClientes_FormClosed(ByVal Sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        SaleForm(Me, True)
    End Sub
    Private Sub ZClientes_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 1)
    End Sub
    Private Sub ZClientes_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' When called from the account summary, the CUIT is read from characters 101-113 of its
        ' combo text; Select builds that text as the name padded to 100 characters followed by the
        ' 13-character CUIT, e.g. "20-12345678-9", then the memo.
        If Tag = " and 1 = 1 " Then Ubicarse(DGV.Columns("DGVCuit").Index, -1, True, DGV,
                                             Mid(ZResumenCliente.CbProv.Text, 101, 13), 0, "", 0, "", 0, "")
    End Sub
    Public Sub Tlb_ButtonClick(ByVal Sender As Object, ByVal e As EventArgs) Handles _Tlb_A.Click, _Tlb_M.Click, _Tlb_B.Click, _Tlb_Selecciona.Click,
        _Tlb_Busqueda.ButtonClick, _Tlb_Impresion.ButtonClick, _Tlb_Filtro.ButtonClick
        Cursor.Current = Cursors.WaitCursor

        Dim tsb As ToolStripItem = CType(Sender, ToolStripItem)
        DGV.Focus()

        ' Cases are positions in the toolbar's item list, so reordering toolbar items changes
        ' which action runs.
        Select Case tsb.Owner.Items.IndexOf(tsb)
            Case 0 '    Alta
                If VerificoPermiso("VentasConfigura", "A", "B", ToolTip1, DGV, "") Then
                    ZClientesaltas.MaskCuit.Enabled = True : ZClientesaltas.Lbmotivo.Text = "alta x proveedores" : ZClientesaltas.ShowDialog()
                End If

            Case 1 '    Modificación
                If VerificoPermiso("VentasConfigura", "M", "B", ToolTip1, DGV, "") Then
                    ' The generic CUIT 00-00000000-0 cannot be edited or deleted.
                    If DGV("DGVCuit", DGV.CurrentRow.Index).Value.ToString = "00-00000000-0" Then
                        MsgBox("Este dato no se puede modificar.", MsgBoxStyle.Critical)
                    Else
                        ZClientesaltas.Text = "Modificación de cliente" : ZClientesaltas.Lbmotivo.Text = "modif x proveedores" : ZClientesaltas.ShowDialog()
                    End If
                End If

            Case 2 '    Baja
                If VerificoPermiso("VentasConfigura", "B", "B", ToolTip1, DGV, "") Then
                    If DGV("DGVCuit", DGV.CurrentRow.Index).Value.ToString = "00-00000000-0" Then
                        MsgBox("No se puede modificar este dato.")
                    Else
                        If MsgBox("¿Desea realmente eliminar este cliente?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = vbYes Then
                            Dim MD As DAO.Database = ConectarBD(MiRuta)
                            Try

                            ' The row is deleted in the database first, then from the bound table;
                            ' if that leaves no selected cell, the last row is selected so the
                            ' grid keeps a current row.
                            MD.Execute("Delete from " & MNube & "VCuit where CUIT='" & Replace(DGV("DGVCuit", DGV.CurrentRow.Index).Value.ToString, "'", "''") & "'", DAO.RecordsetOptionEnum.dbSeeChanges)
                            DGV.CurrentRow.DataBoundItem.Delete() : If DGV.SelectedCells.Count = 0 And DGV.Rows.Count > 0 Then DGV.Rows(DGV.Rows.Count - 1).Selected = True
                            StB.Items(2).Text = "Total: " & DGV.RowCount & " registros"
                            Finally
                                ' The connection is closed even if the delete fails.
                                MD.Close()
                            End Try
                        End If
                    End If
                End If

            Case 4 '    Filtro
                If FiltradoN(DGV, StB.Items(0), 1, MiBusca, MiFiltroN) Then
                    ' After a new filter the grid is reloaded and the cursor moves to the filtered
                    ' column on the first row, if any rows remain.
                    GetData() : If Not IsNothing(DGV.CurrentRow) Then DGV.CurrentCell = DGV(ColFiltro, 0)
                End If

            Case 6 '    Búsqueda
                ' The Tag "Repite" on the search button makes the main button repeat the last
                ' search instead of starting a new one.
                If _Tlb_Busqueda.Tag = "Repite" Then _Tlb_Busqueda1.PerformClick() Else _Tlb_Busqueda0.PerformClick()

            Case 8 '    Vista preliminar
                _Tlb_Impresion0.PerformClick()

            Case 10 '   Seleccionar
                ' The Tag set by the caller decides which form receives the chosen customer: the
                ' account summary, the stock entry form, or the sales entry form otherwise.
                If Tag = " and 1 = 1 " Then
                    ZResumenCliente.CbProv.Text = Strings.Left(DGV("DGVProveedor", DGV.CurrentRow.Index).Value &
                           "                                                                                                    " &
                           "                                                                                                    ", 100) +
                           DGV("DGVCuit", DGV.CurrentRow.Index).Value + DGV("DGVMemo", DGV.CurrentRow.Index).Value
                ElseIf Tag = "xCargaStock" Then
                    StockCarga.MaskCuit.Text = DGV("DGVCuit", DGV.CurrentRow.Index).Value.ToString
                    StockCarga.LbProveedor.Text = DGV("DGVProveedor", DGV.CurrentRow.Index).Value.ToString
                Else
                    ZVentascarga.CbTC.Enabled = True
                    ZVentascarga.MaskCuit.Text = DGV("DGVCuit", DGV.CurrentRow.Index).Value.ToString
                    ' Only the generic CUIT lets the sales form take a typed customer name.
                    If ZVentascarga.MaskCuit.Text = "00-00000000-0" Then ZVentascarga.TextProveedor.Enabled = True Else ZVentascarga.TextProveedor.Enabled = False
                End If
                ' Exit Sub skips HabilitaControles because the form is closing.
                PunteCliente = DGV.CurrentRow.Index : Me.Close() : Exit Sub

        End Select

        HabilitaControles()
    End Sub
    Private Sub Tlb_Impresion(ByVal Sender As Object, ByVal e As EventArgs) Handles _Tlb_Impresion0.Click, _Tlb_Impresion1.Click,
        _Tlb_Impresion2.Click, _Tlb_Impresion3.Click, _Tlb_Impresion4.Click, _Tlb_Impresion5.Click
        Cursor.Current = Cursors.WaitCursor

        Dim tsb As ToolStripItem = CType(Sender, ToolStripItem)

        Select Case tsb.Owner.Items.IndexOf(tsb)
            Case 0, 1, 2 '  Reporte a vista preliminar, impresora o disco
                ' Position 1 sets GoPr to 1 and position 2 to -1 before it is passed to
                ' ImprimeRep.
                If tsb.Owner.Items.IndexOf(tsb) = 1 Then GoPr = 1
                If tsb.Owner.Items.IndexOf(tsb) = 2 Then GoPr = -1

                Dim dts As New DataSet
                ' The report re-runs MiSql, so it carries the same filters as the grid and is
                ' sorted by the grid's current sort column and order.
                Dim odaGeneric As New DAO.OleDb.OleDbDataAdapter(MiSql, StrConexion) : odaGeneric.Fill(dts, "Clientes")
                ImprimeRep("Datos de clientes (" & Usuario & ")", "ReportProveedores.rdlc", dts, True, True, StB.Items(0).Text, StB.Items(1).Text,
                           DGV.SortedColumn.DataPropertyName, DGV.SortOrder, GoPr, Me, "", "", "", "", Usuario, "", True, "")

            Case 4 '    Exporta grilla al portapapeles
                ExpExcel(DGV, ToolTip1)

            Case 6  '   Copia la pantalla al portapapeles
                CopiaPantalla(Me, ToolTip1, Tlb)

            Case 7  '   Imprime pantalla
                ImprimePantalla(Me, True, True)

        End Select
    End Sub
    Private Sub Tlb_Busqueda(ByVal sender As Object, ByVal e As EventArgs) Handles _Tlb_Busqueda0.Click, _Tlb_Busqueda1.Click
        Cursor.Current = Cursors.WaitCursor

        Dim clickeado As ToolStripItem = CType(sender, ToolStripItem)

        Select Case clickeado.Owner.Items.IndexOf(clickeado)
            Case 0, 1 '   Buscar - Repetir última búsqueda
                ' Position 0 starts a new search and position 1 repeats it; the text returned is
                ' kept for cell highlighting.
                MiBusca = Buscado(DGV, IIf(clickeado.Owner.Items.IndexOf(clickeado) = 0, True, False), _Tlb_Busqueda, ToolTip1)
        End Select
    End Sub
    Private Sub HabilitaControles()
        ' Manejo de habilitación de controles

        _Tlb_A.Enabled = True

        If DGV.Rows.Count = 0 Then              'No hay registros
            _Tlb_M.Enabled = False : _Tlb_B.Enabled = False
            ' With no rows, the filter button stays enabled while a filter is active, so a filter
            ' that matched nothing can still be cleared.
            If MiFiltroN.Resultado & Filtros = "" Then _Tlb_Filtro.Enabled = False
            _Tlb_Busqueda.Enabled = False : _Tlb_Impresion3.Enabled = False
            _Tlb_Selecciona.Enabled = False
        Else
            _Tlb_M.Enabled = True : _Tlb_B.Enabled = True
            _Tlb_Filtro.Enabled = True : _Tlb_Busqueda.Enabled = True : _Tlb_Impresion3.Enabled = Liberado
            ' Select is only offered when the form was opened with a Tag by a caller.
            If Tag <> "" Then _Tlb_Selecciona.Enabled = True
        End If
    End Sub
    Public Sub GetData()
        Cursor.Current = Cursors.WaitCursor

        Dim FilaI, ColuI, CurrentCol, CurrentRow As Integer
        ' Preserve first visible cell of the scrollbar to try to repostion to it later,
        ' in order to avoid annoying scroll problems while filtering.
        If DGV.CurrentCell IsNot Nothing And DGV.FirstDisplayedCell IsNot Nothing Then
            ColuI = DGV.FirstDisplayedCell.ColumnIndex
            FilaI = DGV.FirstDisplayedCell.RowIndex
            CurrentCol = DGV.CurrentCell.ColumnIndex
            CurrentRow = DGV.CurrentCell.RowIndex
        End If

        ' Customers
        MiSql = "Select CUIT, PROVEEDOR, TIPO_PROVE, LISTA, VENDE, DOMICILIO, CIUDAD, Email, TELEFONOS, CONTACTO, Vto_CI, Recargo, PercIB, CMemo from " &
            MNube & "VCuit where 1=1 " & MiFiltroN.Resultado & Filtros : LlenaDGV(StrConexion, MiSql, DGV, False)
        HabilitaControles()
        ' The reload drops the grid's sort, so the saved column and direction are applied again.
        DGV.Sort(DGV.Columns(Columna), Direccion)

        ' CArga el Status Strip
        StB.Items(2).Text = "Total: " & DGV.RowCount & " registros"

        ' The saved cells may no longer exist after filtering; any error is ignored and the grid
        ' keeps the position it has.
        Try : DGV.FirstDisplayedCell = DGV(ColuI, FilaI) : DGV.CurrentCell = DGV(CurrentCol, CurrentRow)
        Catch : End Try
    End Sub
    Private Sub CopiarTSM_Click(sender As Object, e As EventArgs) Handles CopiarTSM.Click
        CopiaCeldasDGV(ActiveControl)
    End Sub
    Private Sub TsbExpande_Click(sender As Object, e As EventArgs) Handles TsbExpande.Click
        ExpandeGrids(Me, DGV, TsbExpande)
    End Sub

End Class
