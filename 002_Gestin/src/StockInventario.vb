' Builds a per-user stock inventory and valuation for one period from stock movements, sales
' detail and purchase records, and shows it in the grid with column totals. Load fills the filter
' combos and then calls CambioPeríodo. CambioPeríodo drops any leftover UID-prefixed work tables,
' rebuilds InS through the intermediate tables InS2 to InS8, and sets each article's latest price
' and valuation columns before calling GetData. GetData only updates and reads InS: it writes the
' final and total columns for the movement type chosen in CbTipo, builds MiSql with the combo and
' user filters, fills the grid, and restores its sort, scroll and current cell. Combo changes,
' filtering and printing all go through GetData or MiSql, so they never rebuild the work tables;
' FormClosed drops them.
Imports DAO
Imports System.ComponentModel

Friend Class StockInventario
    ''' <summary>
    ''' MiFiltroN.Resultado is appended to every WHERE clause GetData builds, next to Filtros from
    ''' the combos, which is either empty or a series of " and ..." conditions. MiBusca is the last
    ''' search text, used for cell highlighting. MiSql keeps the last grid query, so the report runs
    ''' exactly the rows on screen.
    ''' </summary>
    Private MiFiltroN As New DatosFiltrado
    Private MiBusca, Filtros, MiSql As String
    ''' <summary>
    ''' Columna and Direccion keep the last sort the user chose, so GetData can reapply it after
    ''' every refill; the defaults sort the first column ascending.
    ''' </summary>
    Private Columna As Integer = 0
    Private Direccion As Byte = 0

    ''' <summary>
    ''' Child controls do not raise the form's mouse events, so the parent-notify message for a left
    ''' button press is caught here. The click point, converted to client coordinates, goes to
    ''' ClickLikeWeb. MyBase runs first, so normal message processing is unchanged.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        MyBase.WndProc(m)
        If m.Msg = WM_PARENTNOTIFY AndAlso m.WParam.ToInt32 = WM_LBUTTONDOWN Then
            ClickLikeWeb(Me, PointToClient(Cursor.Position))
        End If
    End Sub

    Private Sub CbGrupo_SelectedIndexChanged(Sender As System.Object, e As System.EventArgs) Handles CbGrupo.SelectedIndexChanged, CbDepósito.SelectedIndexChanged, CbTipo.SelectedIndexChanged
        ' The grid has no data source until CambioPeríodo builds InS (CanFocus alone is already true
        ' during Load under Mono), so setting CbTipo and filling the combos in Load never queries InS.
        If Not Me.CanFocus OrElse DGV.DataSource Is Nothing Then Exit Sub
        ' Filtros is rebuilt from scratch on each change, so it always reflects both the group and
        ' depósito combos, not only the one that fired. CbTipo adds no condition here; GetData
        ' reads its index directly.
        Filtros = ""
        If CbGrupo.SelectedIndex > 0 Then
            Filtros &= " and nrogrupo='" & Microsoft.VisualBasic.Left(CbGrupo.Text, 2) & "'"
        End If
        If CbDepósito.SelectedIndex > 1 Then
            Filtros &= " and depósito='" & Microsoft.VisualBasic.Left(CbDepósito.Text, 2) & "'"
        End If
        ' Sender is late-bound here, so whichever of the three combos fired gets its own text as
        ' its tooltip. This shows entries too long for the box.
        Sender.tooltiptext = Sender.text
        GetData()
    End Sub

    Private Sub Command1_Click(sender As Object, e As EventArgs) Handles Command1.Click
        Me.Close()
    End Sub

    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' The menu only applies to a focused grid; for any other active control the opening is
        ' cancelled.
        Dim Gr As DataGridView = TryCast(ActiveControl, DataGridView)
        If Gr Is Nothing Then e.Cancel = True : Exit Sub
        ManejarContextMenu(ContextMenuStrip1, Gr)
    End Sub

    Private Sub DGV_CellFormatting(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DGV.CellFormatting
        ' Only the final-quantity column is tinted. Values below -0.0009 turn red, so a rounding
        ' residue such as -0.0004 keeps the normal colour. The empty Catch absorbs values that
        ' fail the numeric comparison.
        If e.ColumnIndex = DGV.Columns("DGVFinal").Index Then
            Try
                If e.Value < -0.0009 Then
                    e.CellStyle.ForeColor = Color.Red
                    e.CellStyle.SelectionForeColor = Color.Gold
                End If
            Catch : End Try
        End If
        ' PintaDGV runs for every cell of every column, after the tint above.
        PintaDGV(sender, e, True)
    End Sub

    Private Sub DGV_CellPainting(sender As Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DGV.CellPainting
        ' The current search text is passed in so matches stay highlighted whenever the grid
        ' repaints.
        ResaltaDGV(e, MiBusca)
    End Sub

    Private Sub DGV_ColumnWidthChanged(sender As Object, e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DGV.ColumnWidthChanged
        ' The total labels sit under grid columns. Realigning them is skipped while the grid has
        ' fewer than 8 columns or the form cannot take focus, as during Load.
        If DGV.Columns.Count < 8 Or Not Me.CanFocus Then Exit Sub
        AjustaTx()
    End Sub

    Private Sub DGV_Scroll(sender As Object, e As System.Windows.Forms.ScrollEventArgs) Handles DGV.Scroll
        ' Only horizontal scrolling moves columns sideways, so only then do the total labels need
        ' to follow.
        If e.ScrollOrientation = ScrollOrientation.HorizontalScroll Then
            AjustaTx()
        End If
    End Sub

    Private Sub DGV_Sorted(sender As Object, e As System.EventArgs) Handles DGV.Sorted
        ' The status bar shows the sort column and marks descending order. Columna and Direccion
        ' are saved so GetData can sort the refilled grid the same way.
        StB.Items(1).Text = "Orden: " & DGV.SortedColumn.HeaderText & IIf(DGV.SortOrder = SortOrder.Ascending, "", " (descendente)")
        Columna = DGV.SortedColumn.Index
        ' SortOrder is None=0, Ascending=1, Descending=2. Subtracting 1 gives 0 for ascending and
        ' 1 for descending, the values ListSortDirection uses when GetData passes Direccion to
        ' DGV.Sort.
        Direccion = DGV.SortOrder - 1
    End Sub

    Private Sub DGV_SelectionChanged(sender As Object, e As EventArgs) Handles DGV.SelectionChanged
        ' Selected cells are summed and shown through ToolTip1 each time the selection changes.
        SumaCeldas(sender, ToolTip1)
    End Sub

    Private Sub StockInventario_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F4 starts the calculator and F1 opens the help file at a fixed topic. Ctrl+C is marked
        ' handled only when CopiaCeldasDGV reports a copy. Ctrl+F clicks the first search item
        ' only while the search button is enabled, and Ctrl+G clicks the second one, the repeat.
        If e.KeyCode = Keys.F4 Then
            Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me.ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3380")
        ElseIf e.KeyCode = Keys.C And e.Control Then
            If CopiaCeldasDGV(ActiveControl) Then e.Handled = True
        ElseIf e.KeyCode = Keys.F And e.Control Then
            If _Tlb_Busqueda.Enabled Then _Tlb_Busqueda0.PerformClick()
        ElseIf e.KeyCode = Keys.G And e.Control Then
            _Tlb_Busqueda1.PerformClick()
        End If
    End Sub

    Private Sub StockInventario_KeyPress(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Typing jumps by column: characters with codes 48 to 57, the digits 0 to 9, search the
        ' code column, and any other character searches the name column. For example, "7"
        ' positions on DGVCodigo and "m" on DGVNombre. The character code itself is passed on to
        ' Posicionamiento.
        Posicionamiento(IIf(e.KeyChar > Chr(47) And e.KeyChar < Chr(58), DGV.Columns("DGVCodigo").Index, DGV.Columns("DGVNombre").Index), DGV, AscW(e.KeyChar))
    End Sub

    Private Sub StockInventario_FormClosed(ByVal Sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Dim MiBase As Database

        Cursor.Current = Cursors.WaitCursor
        MiBase = ConectarBD(MiRuta)
        ' Errors are ignored while dropping, so a table that was never created or was already
        ' dropped does not stop the rest. On Error GoTo 0 restores normal errors before the
        ' database is closed.
        On Error Resume Next
        MiBase.Execute("DROP table " & UID & "InS")
        MiBase.Execute("DROP table " & UID & "InS2")
        MiBase.Execute("DROP table " & UID & "InS4")
        MiBase.Execute("DROP table " & UID & "InS5")
        MiBase.Execute("DROP table " & UID & "InS6")
        MiBase.Execute("DROP table " & UID & "InS7")
        MiBase.Execute("DROP table " & UID & "InS8")
        On Error GoTo 0
        MiBase.Close()
        ' SaleForm runs only after the work tables are gone and the connection is closed.
        SaleForm(Me, True)
    End Sub

    Private Sub StockInventario_Load(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        ' The form takes its icon from the main window's toolbar button and is owned by Principal,
        ' so it stays in front of it.
        Me.Icon = IconoDe(Principal.TSBInvStock.Image)
        Me.Owner = Principal
        AjustaFondo(Me, LetraGrande, True)
        CbTipo.SelectedIndex = 0
        CbGrupo.Items.Add("Grupo: Todos")
        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from " & MNube & "VGrupos where usa=1 and val(codigo)<98 order by codigo", CbGrupo, 3, False)
        CbDepósito.Items.Add("Depósito: Todos (unifica arts.)")
        CbDepósito.Items.Add("Depósito: Todos (separa arts.)")
        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from FSucurs where usa=1 and depósito=1 order by codigo", CbDepósito, 1, False)
        ' CambioPeríodo comes last because its closing GetData reads the CbTipo and CbDepósito
        ' indices set above.
        CambioPeríodo()
        ' Hides the icon column of the filter drop-down menu.
        CType(_Tlb_Filtro.DropDown, ToolStripDropDownMenu).ShowImageMargin = False
    End Sub

    Private Sub StockInventario_LocationChanged(sender As Object, e As System.EventArgs) Handles MyBase.LocationChanged
        MueveForms(Me, 1)
    End Sub

    Private Sub StockInventario_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        TooltipOnDisabled(sender, e, ToolTip1, Me)
    End Sub

    Private Sub Tlb_ButtonClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles _Tlb_Info.ButtonClick, _Tlb_Busqueda.ButtonClick, _Tlb_Impresion.ButtonClick, _Tlb_Filtro.ButtonClick
        Cursor.Current = Cursors.WaitCursor
        Dim Tb As ToolStripItem = Sender
        ' The grid takes focus first, so actions that read ActiveControl work on the grid.
        DGV.Focus()
        ' Split buttons are told apart by their position on the toolbar: 0 info, 2 filter, 4
        ' search, 6 print. The main part of the info and print buttons runs the first item of its
        ' drop-down.
        Select Case Tb.Owner.Items.IndexOf(Tb)
            Case 0
                _Tlb_Info0.PerformClick()
            Case 2
                ' When FiltradoN returns True, GetData requeries with the new MiFiltroN.Resultado.
                ' If any row remains, the current cell then moves to the first row in ColFiltro.
                If FiltradoN(DGV, StB.Items(0), 1, MiBusca, MiFiltroN) Then
                    GetData()
                    If Not IsNothing(DGV.CurrentRow) Then DGV.CurrentCell = DGV(ColFiltro, 0)
                End If
            Case 4
                ' Tag "Repite" makes the button run the repeat item instead of a new search.
                If _Tlb_Busqueda.Tag = "Repite" Then _Tlb_Busqueda1.PerformClick() Else _Tlb_Busqueda0.PerformClick()
            Case 6
                _Tlb_Impresion0.PerformClick()
        End Select
        ' Button states are refreshed after every action, since filtering can empty or refill the
        ' grid.
        HabilitaControles()
    End Sub

    Private Sub Tlb_Impresion(ByVal Sender As Object, ByVal e As System.EventArgs) Handles _Tlb_Impresion0.Click, _Tlb_Impresion1.Click, _Tlb_Impresion2.Click, _Tlb_Impresion3.Click, _Tlb_Impresion4.Click, _Tlb_Impresion5.Click
        Dim MiDatSet As New DataSet, MiCmd As OleDb.OleDbDataAdapter
        Cursor.Current = Cursors.WaitCursor
        Dim Tb As ToolStripItem = Sender
        ' Items are told apart by position: 0 to 2 print the report, 4 exports, 6 copies the
        ' screen and 7 prints the screen.
        Select Case Tb.Owner.Items.IndexOf(Tb)
            Case 0 To 2                 'Reportes
                ' Items 1 and 2 set GoPr to 1 and -1 before ImprimeRep receives it.
                If Tb.Owner.Items.IndexOf(Tb) = 1 Then GoPr = 1
                If Tb.Owner.Items.IndexOf(Tb) = 2 Then GoPr = -1
                ' The report re-runs MiSql, the same query that filled the grid with all current
                ' filters, into a DataSet table named "Clientes".
                MiCmd = New OleDb.OleDbDataAdapter(MiSql, StrConexion)
                MiCmd.Fill(MiDatSet, "Clientes")
                ' The subtitle joins the three combo texts and the filter status, adding a label
                ' such as "Grupo=" only when a non-default entry is chosen. The grid's sort column
                ' and order are passed on; DGV.SortedColumn is set because GetData always sorts
                ' after filling. The flag after Usuario is 0 when sorted by Codigo and 1
                ' otherwise.
                ImprimeRep("Inventario y valuación de stock " & Controlt & " (" & Usuario & ")", "ReportSInvStock.rdlc", MiDatSet, True, True,
                           IIf(CbTipo.SelectedIndex > 0, "Tipo de movimientos=", "") & CbTipo.Text & " | " &
                           IIf(CbGrupo.SelectedIndex > 0, "Grupo=", "") & CbGrupo.Text & " | " &
                           IIf(CbDepósito.SelectedIndex > 0, "Depósito=", "") & CbDepósito.Text & " | " & StB.Items(0).Text, StB.Items(1).Text, DGV.SortedColumn.DataPropertyName, CByte(DGV.SortOrder), GoPr, Me, Controlt, "", "", "", Usuario, IIf(DGV.SortedColumn.DataPropertyName = "Codigo", 0, 1), True, "")
            Case 4                      'Exporta a Excel
                ExpExcel(DGV, ToolTip1)
            Case 6                      'Copia pantalla
                CopiaPantalla(Me, ToolTip1, Tlb)
            Case 7                      'Imprimir pantalla
                ImprimePantalla(Me, True, True)
        End Select
    End Sub

    Private Sub Tlb_Busqueda(sender As Object, e As EventArgs) Handles _Tlb_Busqueda0.Click, _Tlb_Busqueda1.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Tb As ToolStripItem = sender
        Select Case Tb.Owner.Items.IndexOf(Tb)
            Case 0, 1
                ' The returned text becomes MiBusca, so CellPainting highlights it from then on.
                MiBusca = Buscado(DGV, IIf(Tb.Owner.Items.IndexOf(Tb) = 0, True, False), _Tlb_Busqueda, ToolTip1)
        End Select
    End Sub

    Private Sub Tlb_Info(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Tlb_Info0.Click, _Tlb_Info1.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Tb As ToolStripItem = sender
        Select Case Tb.Owner.Items.IndexOf(Tb)
            Case 0
                ' Opens the article summary form and puts the current row's code and name into its
                ' article combo. It copies CbTipo there only when different, then positions that
                ' grid on the separator row built from Controlt. DGV.CurrentRow must exist;
                ' HabilitaControles disables the Info button while the grid is empty.
                MuestraForm(SResumenArticulos)
                SResumenArticulos.CbArt.Text = DGV("DGVCodigo", DGV.CurrentRow.Index).Value + " " + DGV("DGVNombre", DGV.CurrentRow.Index).Value
                If SResumenArticulos.CbTipo.Text <> CbTipo.Text Then SResumenArticulos.CbTipo.Text = CbTipo.Text
                Ubicarse(SResumenArticulos.DGV.Columns("DGVResCDetalle").Index, -1, True, SResumenArticulos.DGV, "______________ " & Controlt & " ______________", 0, "", 0, "", 0, "")
            Case 1

        End Select
    End Sub

    Private Sub HabilitaControles()
        ' With no rows, the info, search and print item 3 are disabled. The filter button stays on
        ' while a combo or user filter is active, so a filter that left no rows can still be
        ' removed.
        If DGV.Rows.Count = 0 Then
            _Tlb_Info.Enabled = False
            If MiFiltroN.Resultado & Filtros = "" Then _Tlb_Filtro.Enabled = False
            _Tlb_Busqueda.Enabled = False
            _Tlb_Impresion3.Enabled = False
        Else
            ' Info follows Liberado rather than always turning on.
            _Tlb_Info.Enabled = Liberado
            _Tlb_Filtro.Enabled = True
            _Tlb_Busqueda.Enabled = True
            _Tlb_Impresion3.Enabled = True
        End If
    End Sub

    Private Sub GetData()
        Cursor.Current = Cursors.WaitCursor
        Dim MiBase As Database, ColFD, FilaFD, ColWC, FilaWC As Integer
        ' The first displayed cell and the current cell are saved so the view can be restored
        ' after the refill. With no current cell, the four indices stay 0.
        If DGV.CurrentCell IsNot Nothing And DGV.FirstDisplayedCell IsNot Nothing Then
            ColFD = DGV.FirstDisplayedCell.ColumnIndex
            FilaFD = DGV.FirstDisplayedCell.RowIndex
            ColWC = DGV.CurrentCell.ColumnIndex
            FilaWC = DGV.CurrentCell.RowIndex
        End If

        MiBase = ConectarBD(MiRuta)
        ' Each movement type rewrites the computed columns of InS before querying, so switching
        ' CbTipo recalculates without rebuilding the work tables. The header tags record which InS
        ' expression each quantity column shows in this mode.
        If CbTipo.SelectedIndex = 0 Then        'Todos los movimientos
            DGV.Columns("DGVIT").HeaderCell.Tag = "i"
            DGV.Columns("DGVCT").HeaderCell.Tag = "c"
            DGV.Columns("DGVVT").HeaderCell.Tag = "v"
            DGV.Columns("DGVOT").HeaderCell.Tag = "o"
            ' Example: i=10, c=5, o=2, v=4 gives final 13. With px=100, costoporc=0.1 and
            ' costoad=3, the full unit cost is 100*1.1+3=113, so total=1469. unitad=3+100*0.1=13,
            ' so totalad=13*13=169.
            MiBase.Execute("Update " & UID & "InS set final=i+c+o-v, total=(i+c+o-v)*(px*(1+costoporc)+costoad), totalad=(i+c+o-v)*(costoad+px*costoporc), unitad=costoad+px*costoporc")
            ' Index 0 of CbDepósito merges depósitos: quantities and amounts are summed per
            ' article, unit prices take max, and depósito is blank. Any other index lists each
            ' article once per depósito, with Filtros narrowing to one depósito from index 2 on.
            If CbDepósito.SelectedIndex = 0 Then
                ' Rows whose shown movements are all zero are left out. MiFiltroN.Resultado and
                ' Filtros follow that condition before GROUP BY, so they restrict InS rows, not
                ' grouped totals.
                MiSql = "Select codigo, nombre, sum(i) as IT, sum(c) as CT, sum(o) as OT, sum(v) as VT, sum(final) as final, max(px) as px, max(unitad) as unitad, sum(total) as total, " &
                        "sum(CV) as CV, sum(RxT) as RxT, Grupo, nrogrupo, sum(totalad) as totalad, sum(CVAd) as CVAd, sum(ValAjMan) as ValAjMan, '' as depósito " &
                        "from " & UID & "InS where (i<>0 or c<>0 or o<>0 or v<>0) " & MiFiltroN.Resultado & Filtros & " " &
                        "group by codigo, nombre, grupo, nrogrupo order by codigo, nombre"
            Else
                MiSql = "Select codigo, nombre, i as IT, c as CT, o as OT, v as VT, final, px, unitad, total, " &
                        "CV, RxT, Grupo, nrogrupo, totalad, CVAd, ValAjMan, depósito " &
                        "from " & UID & "InS where (i<>0 or c<>0 or o<>0 or v<>0) " & MiFiltroN.Resultado & Filtros & " " &
                        "order by codigo, nombre"
            End If
        ElseIf CbTipo.SelectedIndex = 1 Then    'Movimientos facturados
            DGV.Columns("DGVIT").HeaderCell.Tag = "i-ir"
            DGV.Columns("DGVCT").HeaderCell.Tag = "c-cr"
            DGV.Columns("DGVVT").HeaderCell.Tag = "v-vr"
            DGV.Columns("DGVOT").HeaderCell.Tag = "o"
            ' Billed mode removes the unbilled part of each column. With i=10, ir=4, c=5, cr=1,
            ' o=0, v=6, vr=2, final is 6+4+0-4=6, and total uses the same quantity.
            MiBase.Execute("Update " & UID & "InS set final=i-ir+c-cr+o-v+vr, total=(i-ir+c-cr+o-v+vr)*(px*(1+costoporc)+costoad), totalad=(i-ir+c-cr+o-v+vr)*(costoad+px*costoporc), unitad=costoad+px*costoporc")
            If CbDepósito.SelectedIndex = 0 Then
                MiSql = "Select codigo, nombre, sum(i-ir) as IT, sum(c-cr) as CT, sum(o) as OT, sum(v-vr) as VT, sum(final) as final, max(px) as px, max(unitad) as unitad, sum(total) as total, " &
                        "sum(CV) as CV, sum(RxT) as RxT, Grupo, nrogrupo, sum(totalad) as totalad, sum(CVAd) as CVAd, sum(ValAjMan) as ValAjMan, '' as depósito " &
                        "from " & UID & "InS where (i-ir<>0 or c-cr<>0 or o<>0 or v-vr<>0) " & MiFiltroN.Resultado & Filtros & " " &
                        "group by codigo, nombre, grupo, nrogrupo order by codigo, nombre"
            Else
                MiSql = "Select codigo, nombre, i-ir as IT, c-cr as CT, o as OT, v-vr as VT, final, px, unitad, total, " &
                        "CV, RxT, Grupo, nrogrupo, totalad, CVAd, ValAjMan, depósito " &
                        "from " & UID & "InS where (i-ir<>0 or c-cr<>0 or o<>0 or v-vr<>0) " & MiFiltroN.Resultado & Filtros & " " &
                        "order by codigo, nombre"
            End If
        Else                                    'Movimientos no facturados
            DGV.Columns("DGVIT").HeaderCell.Tag = "ir"
            DGV.Columns("DGVCT").HeaderCell.Tag = "cr"
            DGV.Columns("DGVVT").HeaderCell.Tag = "vr"
            DGV.Columns("DGVOT").HeaderCell.Tag = "0"
            ' Unbilled mode counts only ir, cr and vr. o never applies, so OT is the constant 0
            ' and its header tag is "0". Example: ir=3, cr=2, vr=1 gives final 4.
            MiBase.Execute("Update " & UID & "InS set final=ir+cr-vr, total=(ir+cr-vr)*(px*(1+costoporc)+costoad), totalad=(ir+cr-vr)*(costoad+px*costoporc), unitad=costoad+px*costoporc")
            If CbDepósito.SelectedIndex = 0 Then
                MiSql = "Select codigo, nombre, sum(ir) as IT, sum(cr) as CT, sum(0) as OT, sum(vr) as VT, sum(final) as final, max(px) as px, max(unitad) as unitad, sum(total) as total, " &
                        "sum(CV) as CV, sum(RxT) as RxT, Grupo, nrogrupo, sum(totalad) as totalad, sum(CVAd) as CVAd, sum(ValAjMan) as ValAjMan, '' as depósito " &
                        "from " & UID & "InS where (ir<>0 or cr<>0 or vr<>0) " & MiFiltroN.Resultado & Filtros & " " &
                        "group by codigo, nombre, grupo, nrogrupo order by codigo, nombre"
            Else
                MiSql = "Select codigo, nombre, ir as IT, cr as CT, 0 as OT, vr as VT, final, px, unitad, total, " &
                        "CV, RxT, Grupo, nrogrupo, totalad, CVAd, ValAjMan, depósito " &
                        "from " & UID & "InS where (ir<>0 or cr<>0 or vr<>0) " & MiFiltroN.Resultado & Filtros & " " &
                        "order by codigo, nombre"
            End If

        End If
        ' The DAO updates finish and the connection is closed before LlenaDGV reads InS through
        ' the separate StrConexion connection.
        MiBase.Close()
        LlenaDGV(StrConexion, MiSql, DGV, False)

        ' The totals come from table "table1" of the grid's data source. Compute returns DBNull
        ' when there are no rows, which goes through Nulo before formatting. "#,###0.000" shows
        ' 1234.5 as "1,234.500".
        Lb1_0.Text = Format(Nulo(DGV.DataSource.Tables("table1").Compute("Sum(IT)", ""), 1), "#,###0.000")
        Lb1_1.Text = Format(Nulo(DGV.DataSource.Tables("table1").Compute("Sum(CT)", ""), 1), "#,###0.000")
        Lb1_2.Text = Format(Nulo(DGV.DataSource.Tables("table1").Compute("Sum(OT)", ""), 1), "#,###0.000")
        Lb1_3.Text = Format(Nulo(DGV.DataSource.Tables("table1").Compute("Sum(VT)", ""), 1), "#,###0.000")
        Lb1_4.Text = Format(Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Final)", ""), 1), "#,###0.000")
        ' The money totals are assigned without a format string.
        Lb1_7.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Total)", ""), 0)
        Lb1_8.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(CV)", ""), 0)
        Lb1_9.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(RxT)", ""), 0)
        Lb1_10.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(ValAjMan)", ""), 0)
        ' Labels are realigned and buttons refreshed for the new rows before sorting.
        AjustaTx()
        HabilitaControles()
        ' The saved sort is reapplied, with Direccion 0 or 1 taken as ascending or descending.
        DGV.Sort(DGV.Columns(Columna), Direccion)
        StB.Items(2).Text = "Total: " & DGV.RowCount & " registros"
        ' Restoring fails when the filter left fewer rows or columns than the saved indices; the
        ' empty Catch keeps the default position then.
        Try
            DGV.FirstDisplayedCell = DGV(ColFD, FilaFD)
            DGV.CurrentCell = DGV(ColWC, FilaWC)
        Catch
        End Try
    End Sub

    Private Sub AjustaTx()
        UbicaTx(DGV, "DGVValAjMan", Lb1_10)
        UbicaTx(DGV, "DGVRxT", Lb1_9)
        UbicaTx(DGV, "DGVCV", Lb1_8)
        UbicaTx(DGV, "DGVTotal", Lb1_7)
        UbicaTx(DGV, "DGVFinal", Lb1_4)
        UbicaTx(DGV, "DGVVT", Lb1_3)
        UbicaTx(DGV, "DGVOT", Lb1_2)
        UbicaTx(DGV, "DGVCT", Lb1_1)
        UbicaTx(DGV, "DGVIT", Lb1_0)
    End Sub

    ''' <summary>
    ''' Rebuilds InS from scratch using Controld, Controldi, Controli, Controlm and Controla,
    ''' reporting progress through Barra from 0 to 100, and ends with GetData. Every intermediate
    ''' table is created with SELECT INTO, so a leftover copy from an earlier run must be dropped
    ''' first.
    ''' </summary>
    Sub CambioPeríodo()
        Cursor.Current = Cursors.WaitCursor
        Dim MiBaseAd As Database
        Dim MiPorcen As Byte = 0

        Barra(MiPorcen)
        MiBaseAd = ConectarBD(MiRuta)
        ' The leftover drops ignore errors, since on a first run none of these tables exist.
        On Error Resume Next
        MiBaseAd.Execute("DROP table " & UID & "InS")
        MiBaseAd.Execute("DROP table " & UID & "InS2")
        MiBaseAd.Execute("DROP table " & UID & "InS4")
        MiBaseAd.Execute("DROP table " & UID & "InS5")
        MiBaseAd.Execute("DROP table " & UID & "InS6")
        MiBaseAd.Execute("DROP table " & UID & "InS7")
        MiBaseAd.Execute("DROP table " & UID & "InS8")
        ' From here on, errors raise again, so a failed step stops the rebuild and leaves its
        ' intermediate tables for the next run or FormClosed to drop. The next statement creates
        ' InS with SELECT INTO, whose columns codigo, i, ir, c, cr, o, v, vr and depósito fix the
        ' layout. Every later insert into InS gives these nine columns in order, with cdbl(0) for
        ' the quantities it does not feed, so each insert fills exactly one quantity column and
        ' the empty ones are Double.
        On Error GoTo 0
        'Stock inicial (antes del período): Sumatoria de los movimientos del stock entre el ultimo inventario hasta el final del mes anterior; sumatoria de movimientos del stock sin remito y sin factura hasta el día anterior al inventario
        MiBaseAd.Execute("Select " & MNube & "sstock.codigo as codigo, sum(cantidad) as i, cdbl(0) as ir, cdbl(0) as c, cdbl(0) as cr, cdbl(0) as o, cdbl(0) as v, cdbl(0) as vr, depósito " &
                        "into " & UID & "InS from " & MNube & "SStock " &
                        "where fecha<#" & AFechaServer(Controldi) & "# and (tipo=1 or tipo=0 or tipo=3) " &
                        "group by " & MNube & "sstock.codigo, depósito")
        ' Tipo 1 rows with no fecha and a fechafact before Controli are added to the opening
        ' quantity i.
        MiBaseAd.Execute("Insert into " & UID & "InS " &
                         "Select " & MNube & "sstock.codigo as codigo, sum(cantidad) as i, cdbl(0) as ir, cdbl(0) as c, cdbl(0) as cr, cdbl(0) as o, cdbl(0) as v, cdbl(0) as vr, depósito " &
                         "from " & MNube & "SStock " &
                         "where isnull(fecha) and fechafact<" & Controli & " and tipo=1 " &
                         "group by " & MNube & "sstock.codigo, depósito")
        MiPorcen = 4
        Barra(MiPorcen)
        ' Tipo 1 rows dated before Controldi whose fechafact is Controli or later go to ir. Billed
        ' mode then uses i-ir and unbilled mode uses ir alone.
        MiBaseAd.Execute("Insert into " & UID & "InS " &
                         "Select codigo, cdbl(0) as i, sum(cantidad) as ir, cdbl(0) as c, cdbl(0) as cr, cdbl(0) as o, cdbl(0) as v, cdbl(0) as vr, depósito " &
                         "from " & MNube & "SStock " &
                         "where fecha<#" & AFechaServer(Controldi) & "# and tipo=1 and FechaFact>=" & Controli & " and not isnull(FechaFact) " &
                         "group by " & MNube & "sstock.codigo, depósito")
        ' The next insert puts tipo 2 rows dated before Controldi, with fechafact from Controli on
        ' or none, into ir with the sign reversed.
        MiPorcen = 8
        Barra(MiPorcen)

        'Entradas del período (dentro del período): Sumatoria de movimientos del stock con remito hasta el final del período y sin comprobante. Sumatoria de movimientos del stock sin remito y factura entre el día posterior al último día del inventario y el final del período
        MiBaseAd.Execute("Insert into " & UID & "InS " &
                        "Select codigo, cdbl(0) as i, sum(-cantidad) as ir, cdbl(0) as c, cdbl(0) as cr, cdbl(0) as o, cdbl(0) as v, cdbl(0) as vr, depósito " &
                        "from " & MNube & "SStock " &
                        "where fecha<#" & AFechaServer(Controldi) & "# and tipo=2 and (FechaFact>=" & Controli & " or isnull(fechafact)) " &
                        "group by " & MNube & "sstock.codigo, depósito")
        ' Next, tipo 1 rows in month Controlm of year Controla are summed into c.
        MiPorcen = 15
        Barra(MiPorcen)

        'Compras del período: Sumatoria de movimientos del stock sin remito con comprobante entre los meses de los subdiarios entre los que comprende el período y Sumatoria de movimientos del stock sin remito y con factura entre el primer día del período y el último del período
        MiBaseAd.Execute("Insert into " & UID & "InS " &
                        "Select codigo, cdbl(0) as i, cdbl(0) as ir, sum(cantidad) as c, cdbl(0) as cr, cdbl(0) as o, cdbl(0) as v, cdbl(0) as vr, depósito " &
                        "from " & MNube & "SStock where " &
                        "tipo=1 and month(fecha)=" & Controlm & " and year(fecha)=" & Controla & " " &
                        "group by codigo, depósito")
        ' Tipo 1 rows with fechafact equal to Controli and neither fecha nor numero also count as
        ' c.
        MiBaseAd.Execute("Insert into " & UID & "InS " &
                         "Select codigo, cdbl(0) as i, cdbl(0) as ir, sum(cantidad) as c, cdbl(0) as cr, cdbl(0) as o, cdbl(0) as v, cdbl(0) as vr, depósito " &
                         "from " & MNube & "SStock where " &
                         "tipo=1 and fechafact=" & Controli & " and isnull(fecha) and isnull(numero) " &
                         "group by codigo, depósito")
        ' Next, tipo 1 rows of the same month that have a numero, a fecha, and a fechafact after
        ' Controli or none are counted again into cr. They are already in c, so billed c-cr drops
        ' them: a 5-unit row of this kind adds 5 to both, so billed shows 0 and unbilled shows 5.
        MiPorcen = 20
        Barra(MiPorcen)

        'Ventas del período: Sumatoria de movimientos del stock sin remito y con factura entre el primer día y el último del período. Sumatoria de movimientos del stock sin remito con factura y sin sincerar hasta el día anterior al inventario.
        MiBaseAd.Execute("Insert into " & UID & "InS " &
                        "Select codigo, cdbl(0) as i, cdbl(0) as ir, cdbl(0) as c, sum(cantidad) as cr, cdbl(0) as o, cdbl(0) as v, cdbl(0) as vr, depósito " &
                        "from " & MNube & "SStock where tipo=1 and " &
                        "month(fecha)=" & Controlm & " and year(fecha)=" & Controla & " and not isnull(numero) and not isnull(fecha) and (FechaFact>" & Controli & " or isnull(FechaFact)) " &
                        "group by codigo, depósito")
        MiPorcen = 22
        Barra(MiPorcen)
        ' Tipo 1 rows dated before Controldi with fechafact equal to Controli are subtracted from
        ' cr.
        MiBaseAd.Execute("Insert into " & UID & "InS " &
                         "Select codigo, cdbl(0) as i, cdbl(0) as ir, cdbl(0) as c, sum(-cantidad) as cr,  cdbl(0) as o, cdbl(0) as v, cdbl(0) as vr, depósito " &
                         "from " & MNube & "SStock where tipo=1 and fecha<#" & AFechaServer(Controldi) & "# and FechaFact=" & Controli & " " &
                         "group by codigo, depósito")
        ' Next, tipo 0 and tipo 3 rows of the period month are summed into o.
        MiPorcen = 25
        Barra(MiPorcen)

        'Salidas del período: Sumatoria de movimientos del stock sin remito con comprobante entre los meses de los subdiarios entre los que comprende el período. Sumatoria de movimientos del stock sin remito y con factura entre el primer día y el último del período
        MiBaseAd.Execute("Insert into " & UID & "InS " &
                        "Select codigo, cdbl(0) as i, cdbl(0) as ir, cdbl(0) as c, cdbl(0) as cr, sum(cantidad) as o, cdbl(0) as v, cdbl(0) as vr, depósito " &
                        "from " & MNube & "SStock where (tipo=0 or tipo=3) and " &
                        "month(fecha)=" & Controlm & " and year(fecha)=" & Controla & " " &
                        "group by codigo, depósito")
        ' Sales detail is joined to its header on tipo_compr and numero, leaving out codes
        ' starting with "99". For subdiarios before Controli, this insert and the next both add
        ' their quantities to i: one for comprobante types outside the fixed list, one for those
        ' inside it.
        MiBaseAd.Execute("Insert into " & UID & "InS " &
                        "Select codigo, sum(cantidad) as i, cdbl(0) as ir, cdbl(0) as c, cdbl(0) as cr, cdbl(0) as o, cdbl(0) as v, cdbl(0) as vr, depósito " &
                        "from " & MNube & "VDetall, " & MNube & "VVentas where " &
                        MNube & "VDetall.tipo_compr=" & MNube & "VVentas.tipo_compr and " &
                        MNube & "VDetall.numero=" & MNube & "VVentas.numero and left(codigo,2)<>'99' and " & MNube & "VVentas.tipo_compr NOT IN ('003','008','013','021','053','077','095','110','112','113','114','119','197','203','208') and " &
                        "subdiario<" & Controli & " " &
                        "group by codigo, depósito")
        MiBaseAd.Execute("Insert into " & UID & "InS " &
                        "Select codigo, sum(cantidad) as i, cdbl(0) as ir, cdbl(0) as c, cdbl(0) as cr, cdbl(0) as o, cdbl(0) as v, cdbl(0) as vr, depósito " &
                        "from " & MNube & "VDetall, " & MNube & "VVentas where " &
                        MNube & "VDetall.tipo_compr=" & MNube & "VVentas.tipo_compr and " &
                        MNube & "VDetall.numero=" & MNube & "VVentas.numero and left(codigo,2)<>'99' and " & MNube & "VVentas.tipo_compr IN ('003','008','013','021','053','077','095','110','112','113','114','119','197','203','208') and " &
                        "subdiario<" & Controli & " " &
                        "group by codigo, depósito")
        MiPorcen = 27
        Barra(MiPorcen)
        ' Tipo 2 stock rows of the period month add to v.
        MiBaseAd.Execute("Insert into " & UID & "InS " &
                        "Select codigo, cdbl(0) as i, cdbl(0) as ir, cdbl(0) as c, cdbl(0) as cr, cdbl(0) as o, sum(cantidad) as v, cdbl(0) as vr, depósito " &
                        "from " & MNube & "SStock where tipo=2 and month(fecha)=" & Controlm & " and year(fecha)=" & Controla & " " &
                        "group by codigo, depósito")
        ' Sales of the subdiario equal to Controli add to v for types outside the fixed list,
        ' while a matching insert below subtracts the listed types. For example, 10 units sold and
        ' 2 units of a listed type give v of 8.
        MiBaseAd.Execute("Insert into " & UID & "InS " &
                        "Select codigo, cdbl(0) as i, cdbl(0) as ir, cdbl(0) as c, cdbl(0) as cr, cdbl(0) as o, sum(cantidad) as v, cdbl(0) as vr, depósito " &
                        "from " & MNube & "VDetall, " & MNube & "VVentas where " &
                        MNube & "VDetall.tipo_compr=" & MNube & "VVentas.tipo_compr and " &
                        MNube & "VDetall.numero=" & MNube & "VVentas.numero and left(codigo,2)<>'99' and " & MNube & "VVentas.tipo_compr NOT IN ('003','008','013','021','053','077','095','110','112','113','114','119','197','203','208') and " &
                        "subdiario=" & Controli & " " &
                        "group by codigo, depósito")
        ' Tipo 2 rows with fechafact equal to Controli are subtracted from v.
        MiBaseAd.Execute("Insert into " & UID & "InS " &
                        "Select codigo, cdbl(0) as i, cdbl(0) as ir, cdbl(0) as c, cdbl(0) as cr, cdbl(0) as o, sum(-cantidad) as v, cdbl(0) as vr, depósito " &
                        "from " & MNube & "SStock where tipo=2 and fechafact=" & Controli & " " &
                        "group by codigo, depósito")
        MiBaseAd.Execute("Insert into " & UID & "InS " &
                        "Select codigo, cdbl(0) as i, cdbl(0) as ir, cdbl(0) as c, cdbl(0) as cr, cdbl(0) as o, sum(-cantidad) as v, cdbl(0) as vr, depósito " &
                        "from " & MNube & "VDetall, " & MNube & "VVentas where " &
                        MNube & "VDetall.tipo_compr=" & MNube & "VVentas.tipo_compr and " &
                        MNube & "VDetall.numero=" & MNube & "VVentas.numero and left(codigo,2)<>'99' and " & MNube & "VVentas.tipo_compr IN ('003','008','013','021','053','077','095','110','112','113','114','119','197','203','208') and " &
                        "subdiario=" & Controli & " " &
                        "group by codigo, depósito")
        ' Next, tipo 2 rows of the period month with numero, fecha, and a fechafact after Controli
        ' or none go to vr. They are already in v, so a 5-unit row adds 5 to both: billed v-vr
        ' excludes it and the unbilled view shows 5.
        MiPorcen = 37
        Barra(MiPorcen)

        'Devoluciones: Sumatoria de movimientos del stock con remito antes del primer día del período. Sumtoria de movimientos del stock sin remito y no facturados antes del primer día del período
        MiBaseAd.Execute("Insert into " & UID & "InS " &
                        "Select codigo, cdbl(0) as i, cdbl(0) as ir, cdbl(0) as c, cdbl(0) as cr, cdbl(0) as o, cdbl(0) as v, sum(cantidad) as vr, depósito " &
                        "from " & MNube & "SStock where tipo=2 and month(fecha)=" & Controlm & " and year(fecha)=" & Controla & " and not isnull(numero) and not isnull(fecha) " &
                        "and  (FechaFact>" & Controli & " or isnull(FechaFact)) " &
                        "group by codigo, depósito")
        MiPorcen = 40
        Barra(MiPorcen)
        ' Tipo 2 rows dated before Controldi with fechafact equal to Controli are subtracted from
        ' vr.
        MiBaseAd.Execute("Insert into " & UID & "InS " &
                        "Select codigo, cdbl(0) as i, cdbl(0) as ir, cdbl(0) as c, cdbl(0) as cr,  cdbl(0) as o, cdbl(0) as v, sum(-cantidad) as vr, depósito " &
                        "from " & MNube & "SStock where tipo=2 and fecha<#" & AFechaServer(Controldi) & "#  and FechaFact=" & Controli & " " &
                        "group by codigo, depósito")
        MiPorcen = 42
        Barra(MiPorcen)
        ' InS2 merges the partial rows into one per article and depósito, summing each quantity
        ' column. The name comes from VCodigo, whose grupo plus codigo must equal the InS code,
        ' and the group comes from VGrupos by the first two characters. These are inner joins, so
        ' codes without a match are dropped. Zero placeholders are added for the valuation columns
        ' filled later.
        MiBaseAd.Execute("Select " & UID & "InS.codigo, " & MNube & "VCodigo.nombre, sum(" & UID & "InS.i) as i, sum(" & UID & "InS.ir) as ir, sum(" & UID & "InS.c) as c, sum(" & UID & "InS.cr) as cr, " &
            "sum(" & UID & "InS.o) as o, sum(" & UID & "InS.v) as v, sum(" & UID & "InS.vr) as vr, cdbl(0) as final, CostoAd, CostoPorc, cdbl(0) as total, cdbl(0) as totalad, cdbl(0) as unitad, " &
            MNube & "VGrupos.nombre as grupo, " & MNube & "VGrupos.codigo as nrogrupo, cdbl(0) as CV, cdbl(0) as CVAd, cdbl(0) as RxT, cdbl(0) as ValAjMan, depósito " &
            "into " & UID & "InS2 from " & UID & "InS, " & MNube & "VCodigo, " & MNube & "VGrupos " &
            "where " & UID & "InS.codigo=" & MNube & "VCodigo.grupo+" & MNube & "vcodigo.codigo and left(" & UID & "InS.codigo,2)=" & MNube & "VGrupos.codigo group by " & UID & "InS.codigo, " &
            MNube & "VCodigo.nombre, depósito, " & MNube & "VGrupos.nombre, " & MNube & "VGrupos.codigo, costoad, costoporc order by " & UID & "InS.codigo")
        ' InS is dropped once InS2 holds the sums; its name is reused for the final table below.
        MiBaseAd.Execute("Drop table " & UID & "InS")
        ' Rounding to three decimals treats residues such as 0.0004 as zero, so articles whose
        ' movements cancel out disappear. dbFailOnError makes a failing delete raise an error
        ' instead of passing silently.
        MiBaseAd.Execute("Delete from " & UID & "InS2 where round(i,3)=0 and round(ir,3)=0 and round(c,3)=0 and round(cr,3)=0 and round(o,3)=0 and round(v,3)=0 and round(vr,3)=0", dbFailOnError + dbSeeChanges)

        'Busco la última fecha de remito anterior
        MiPorcen = 45
        Barra(MiPorcen)
        ' InS4 is created empty, since "where 1=2" matches no row. Its date columns take the type
        ' of SStock's fecha, so the inserts below can add rows carrying only some of them.
        MiBaseAd.Execute("Select codigo, fecha as MiRemito, fecha as MiFactura, fecha as MiRemitoAnt, fecha as MiFacturaAnt into " & UID & "InS4 from " & MNube & "SStock where 1=2")
        ' For each article in InS2, this takes the latest stock date up to Controld among rows
        ' with a nonzero importe and tipo other than 2, as MiRemito.
        MiBaseAd.Execute("Insert into " & UID & "InS4 " &
                        "Select " & MNube & "sstock.codigo, max(fecha) as MiRemito from " & MNube & "SStock, " & UID & "InS2 where " & MNube & "sstock.codigo=" & UID & "InS2.codigo and importe<>0 and tipo<>2 and fecha<=#" & AFechaServer(Controld) & "# " &
                        "group by " & MNube & "sstock.codigo")
        ' The same search, limited to dates strictly before Controldi, gives MiRemitoAnt.
        MiBaseAd.Execute("Insert into " & UID & "InS4 " &
                        "Select " & MNube & "sstock.codigo, max(fecha) as MiRemitoAnt from " & MNube & "SStock, " & UID & "InS2 where " & MNube & "sstock.codigo=" & UID & "InS2.codigo and importe<>0 and tipo<>2 and fecha<#" & AFechaServer(Controldi) & "# " &
                        "group by " & MNube & "sstock.codigo")
        ' Grouping by codigo with max merges the separate rows into one per article holding both
        ' dates.
        MiBaseAd.Execute("Select codigo, max(" & UID & "InS4.miremito) as MiRemito, max(" & UID & "InS4.miremitoant) as MiRemitoAnt into " & UID & "InS5 from " & UID & "InS4  group by codigo")
        ' InS4 is emptied, not dropped, and reused below for the invoice dates.
        MiBaseAd.Execute("Delete from " & UID & "InS4", dbFailOnError + dbSeeChanges)
        'Busco el importe del remito en cuestión, rescatando el precio del último remito del período
        MiBaseAd.Execute("Select " & MNube & "sstock.codigo, MiRemito, MiRemitoAnt, importe as ImporteR into " & UID & "InS6 from " &
                            UID & "InS5, " & MNube & "SStock where " & MNube & "sstock.codigo=" & UID & "Ins5.codigo and " & MNube & "SStock.fecha=miremito and tipo<>2")
        ' InS6, built above, holds the importe of each non-tipo-2 stock row of the article dated
        ' MiRemito. Several rows on that date give several prices, which the later max reduces to
        ' the highest.
        MiBaseAd.Execute("Drop table " & UID & "InS5")
        ' The isnull test keeps articles that have no earlier remito, with no earlier price: their
        ' rows join every stock row of the article, so ImporteRAnt is left null for them.
        MiBaseAd.Execute("Select " & MNube & "sstock.codigo, MiRemito, MiRemitoAnt, ImporteR, iif(isnull(miremitoant), null, " & MNube & "sstock.importe) as ImporteRAnt into " & UID & "InS7 from " & _
                         UID & "InS6, " & MNube & "SStock where " & MNube & "sstock.codigo=" & UID & "Ins6.codigo and (" & MNube & "sstock.fecha=miremitoant or isnull(miremitoant)) and tipo<>2")
        MiBaseAd.Execute("Drop table " & UID & "InS6")

        'Busco la última fecha de factura anterior
        MiPorcen = 60
        Barra(MiPorcen)
        ' Invoice dates come from CCompras rows that match the stock row on nrofact to numero,
        ' fechafact to subdiario, and tipo_compr. With the same importe and tipo filters, the
        ' latest dia up to Controld becomes MiFactura; the next insert takes the latest dia before
        ' Controldi as MiFacturaAnt.
        MiBaseAd.Execute("Insert into " & UID & "InS4 " &
                        "Select " & MNube & "sstock.codigo, max(dia) as MiFactura from " & MNube & "SStock, " & MNube & "CCompras, " & UID & "InS2 where " & MNube & "sstock.codigo=" & UID & "InS2.codigo and " & _
                        MNube & "SStock.nrofact=" & MNube & "CCompras.numero and " & MNube & "SStock.fechafact=" & MNube & "CCompras.subdiario and " & _
                        MNube & "SStock.tipo_compr=" & MNube & "CCompras.tipo_compr and importe<>0 and tipo<>2 and dia<=#" & AFechaServer(Controld) & "# " & _
                        "group by " & MNube & "sstock.codigo")
        MiBaseAd.Execute("Insert into " & UID & "InS4 " &
                        "Select " & MNube & "sstock.codigo, max(dia) as MiFacturaAnt from " & MNube & "SStock, " & MNube & "CCompras, " & UID & "InS2 where " & MNube & "sstock.codigo=" & UID & "InS2.codigo and " & _
                        MNube & "SStock.nrofact=" & MNube & "CCompras.numero and " & MNube & "SStock.fechafact=" & MNube & "CCompras.subdiario and " & _
                        MNube & "SStock.tipo_compr=" & MNube & "CCompras.tipo_compr and importe<>0 and tipo<>2 and dia<#" & AFechaServer(Controldi) & "# " & _
                        "group by " & MNube & "sstock.codigo")
        ' The two invoice dates are merged per article as before. InS4 is then dropped, because it
        ' is recreated below with price columns.
        MiBaseAd.Execute("Select codigo, max(" & UID & "InS4.mifactura) as MiFactura, max(" & UID & "InS4.mifacturaant) as MiFacturaAnt into " & UID & "InS5 from " & UID & "InS4  group by codigo")
        MiBaseAd.Execute("Drop table " & UID & "InS4")
        'Busco el importe de la Factura en cuestión, rescatando el precio de la última Factura del período
        MiBaseAd.Execute("Select " & MNube & "sstock.codigo, MiFactura, MiFacturaAnt, importe as ImporteF into " & UID & "InS6 from " & UID & "InS5, " & MNube & "SStock, " & MNube & "CCompras where " & _
                          MNube & "sstock.codigo=" & UID & "Ins5.codigo and " & MNube & "SStock.nrofact=" & MNube & "CCompras.numero and " & MNube & "SStock.fechafact=" & MNube & "CCompras.subdiario and " & _
                          MNube & "SStock.tipo_compr=" & MNube & "CCompras.tipo_compr and " & MNube & "CCompras.dia=mifactura")
        ' InS6 now holds ImporteF from the stock rows of the invoice dated MiFactura.
        MiBaseAd.Execute("Drop table " & UID & "InS5")
        ' As with delivery prices, an article without an earlier invoice keeps every matched row,
        ' with ImporteFAnt null.
        MiBaseAd.Execute("Select " & MNube & "sstock.codigo, MiFactura, MiFacturaAnt, ImporteF, iif(isnull(mifacturaant), null, " & MNube & "sstock.importe) as ImporteFAnt into " & UID & "InS8 from " & _
                          UID & "InS6, " & MNube & "SStock, " & MNube & "CCompras where " & MNube & "sstock.codigo=" & UID & "Ins6.codigo and " & MNube & "SStock.nrofact=" & MNube & "CCompras.numero and " & _
                          MNube & "SStock.fechafact=" & MNube & "CCompras.subdiario and " & MNube & "SStock.tipo_compr=" & MNube & "CCompras.tipo_compr and " & _
                          "(" & MNube & "CCompras.dia=mifacturaant or isnull(mifacturaant))")
        MiBaseAd.Execute("Drop table " & UID & "InS6")
        ' InS4 is recreated with the four dates and four prices. The delivery rows from InS7 and
        ' the invoice rows from InS8 are appended to it and then collapsed per article.
        MiPorcen = 75
        Barra(MiPorcen)

        'Dejo en una linea los datos de la última factura y el último remito
        MiBaseAd.Execute("Select codigo, fecha as MiRemito, fecha as MiFactura, fecha as MiRemitoAnt, fecha as MiFacturaAnt, cdbl(0) as ImporteR, cdbl(0) as ImporteRAnt, cdbl(0) as ImporteF, cdbl(0) as ImporteFAnt " &
                         "into " & UID & "InS4 from " & MNube & "SStock where 1=2")
        MiBaseAd.Execute("Insert into " & UID & "InS4 Select * from " & UID & "InS7")
        MiBaseAd.Execute("Insert into " & UID & "InS4 Select * from " & UID & "InS8")
        MiBaseAd.Execute("Drop table " & UID & "InS7")
        MiBaseAd.Execute("Drop table " & UID & "InS8")
        ' Max keeps, for each article, the dates and prices from whichever source had them. When
        ' several stock rows share the latest date, the highest importe wins.
        MiBaseAd.Execute("Select codigo, max(" & UID & "InS4.miremito) as MiRemito, max(" & UID & "InS4.mifactura) as MiFactura, " &
                        "max(" & UID & "InS4.miremitoant) as MiRemitoAnt, max(" & UID & "InS4.mifacturaant) as MiFacturaAnt, " &
                        "max(" & UID & "InS4.importer) as ImporteR, max(" & UID & "InS4.importerant) as ImporteRAnt, max(" & UID & "InS4.importef) as ImporteF, " & _
                        "max(" & UID & "InS4.importefant) as ImporteFAnt into " & UID & "InS5 from " & UID & "InS4 group by codigo")
        MiBaseAd.Execute("Drop table " & UID & "InS4")
        MiPorcen = 85
        Barra(MiPorcen)
        ' px takes the delivery price when the latest delivery is newer than the latest invoice or
        ' there is no invoice; otherwise it takes the invoice price. pxi does the same with the
        ' earlier dates. MiRemito on the 20th and MiFactura on the 10th give importer. A null
        ' MiRemito with an existing MiFactura makes the comparison untrue, so the invoice price is
        ' used. The LEFT JOIN keeps articles with no price, leaving px and pxi null, and the
        ' result takes the name InS that GetData reads.
        MiBaseAd.Execute("Select " & UID & "InS2.*, iif(miremito>mifactura or isnull(mifactura),importer,importef) as px, iif(miremitoant>mifacturaant or isnull(mifacturaant),importerant,importefant) as pxi into " &
                            UID & "InS from " & UID & "InS2 LEFT JOIN " & UID & "InS5 ON " & UID & "InS5.codigo=" & UID & "InS2.codigo")
        MiBaseAd.Execute("Drop table " & UID & "InS5")
        MiBaseAd.Execute("Drop table " & UID & "InS2")
        MiPorcen = 95
        Barra(MiPorcen)
        ' Example with px=100, costoad=3, costoporc=0.1: the unit cost is 113 and the extra cost
        ' 13. v=6, vr=2 give CV 4*113=452 and CVAd 4*13=52; i=10, ir=4, pxi=90 give RxT 6*10=60;
        ' o=2 gives ValAjMan 226. These use billed quantities whatever CbTipo is, since GetData
        ' does not recompute them.
        MiBaseAd.Execute("Update " & UID & "InS set CV=(v-vr)*(px+(costoad+px*costoporc)), CVAd=(v-vr)*(costoad+px*costoporc), RxT=(i-ir)*(px-pxi), ValAjMan=o*(px+(costoad+px*costoporc))")
        MiBaseAd.Close()
        MiPorcen = 100
        Barra(MiPorcen)
        ' GetData fills the grid from the new InS, so its sort and position restore runs on the
        ' fresh rows.
        GetData()
    End Sub

    Private Sub CopiarTSM_Click(sender As Object, e As EventArgs) Handles CopiarTSM.Click
        ' The context menu copies the same way as Ctrl+C.
        CopiaCeldasDGV(ActiveControl)
    End Sub

    Private Sub TsbExpande_Click(sender As Object, e As EventArgs) Handles TsbExpande.Click
        ExpandeGrids(Me, DGV, TsbExpande)
    End Sub

End Class
