Imports DAO
Imports System.Reflection
''' <summary>
''' Form that builds a per-user working table of deferred purchase expenses for the current period
''' and shows it in a grid. The grid can be filtered by imputation, branch and currency, and offers
''' totals, search, report printing and export.
''' </summary>
Friend Class GastoDiferido
    Inherits System.Windows.Forms.Form
    Private ReadOnly Mdb As DBEngine = New DBEngineClass()
    ''' <summary>
    ''' Filter state passed to FiltradoN. Its Resultado text is appended to the WHERE clause in
    ''' GetData.
    ''' </summary>
    Private MiFiltroN As New DatosFiltrado
    ''' <summary>
    ''' Search text returned by Buscado. ResaltaDGV uses it to highlight cells, and FiltradoN also
    ''' receives it.
    ''' </summary>
    Private MiBusca As String
    ''' <summary>
    ''' SQL fragment built from the three combos. Each part starts with " and ", so it can follow
    ''' "where 1=1" in GetData.
    ''' </summary>
    Private Filtros As String
    ''' <summary>
    ''' Last query built by GetData. Printing re-runs it so the report holds the same rows and
    ''' filters as the grid.
    ''' </summary>
    Private MiSql As String
    ''' <summary>
    ''' Sort column index and direction, saved by DGV_Sorted and reapplied after every reload. The
    ''' starting value is column 4, and Direccion 0 maps to ListSortDirection.Ascending.
    ''' </summary>
    Private Columna As Integer = 4, Direccion As Byte = 0
    ''' <summary>
    ''' The base handler runs first. A left button press on any child control arrives here as
    ''' WM_PARENTNOTIFY, and its screen cursor position is converted to client coordinates for
    ''' ClickLikeWeb.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)
        If m.Msg = WM_PARENTNOTIFY Then
            If m.WParam.ToInt32 = WM_LBUTTONDOWN Then ClickLikeWeb(Me, Me.PointToClient(Cursor.Position))
        End If
    End Sub
    ''' <summary>
    ''' The three combos share one handler. Index 0 is the "Todas" item added in Load and adds no
    ''' condition. CanFocus is false until the form is shown, so index changes during Load do not
    ''' rebuild the query.
    ''' </summary>
    Private Sub CbImp_SelectedIndexChanged(Sender As Object, e As EventArgs) Handles CbSuc.SelectedIndexChanged, CbImp.SelectedIndexChanged, CbMon.SelectedIndexChanged
        If CanFocus Then
            ' Each combo item begins with its code. For example, "41- Gastos" gives " and
            ' imputacion='41'" from the first 2 characters. Currency takes 1 character unquoted
            ' because its items come from cstr(codigo).
            Filtros =
            CStr(IIf(CbImp.SelectedIndex > 0, " and imputacion='" & Microsoft.VisualBasic.Left(CbImp.Text, 2) & "'", "")) &
            CStr(IIf(CbSuc.SelectedIndex > 0, " and sucursal='" & Microsoft.VisualBasic.Left(CbSuc.Text, 2) & "'", "")) &
            CStr(IIf(CbMon.SelectedIndex > 0, " and moneda=" & Microsoft.VisualBasic.Left(CbMon.Text, 1), ""))
            Sender.tooltiptext = Sender.text
            GetData()
        End If
    End Sub
    Private Sub Command1_Click(Sender As Object, e As EventArgs) Handles Command1.Click
        Close()
    End Sub
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        ManejarContextMenu(ContextMenuStrip1, DGV) ' the menu is the grid's: a focused filter combo is not a grid
    End Sub
    ''' <summary>
    ''' Drops the UID-prefixed table that CambioPeríodo created, so each opening starts from a
    ''' rebuilt table.
    ''' </summary>
    Private Sub GastoDiferido_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Cursor.Current = Cursors.WaitCursor
        Dim Bd As Database = ConectarBD(MiRuta)
        Bd.Execute("DROP table " & UID & "GastoDif", Missing.Value)
        Bd.Close()
    End Sub
    Private Sub GastoDiferido_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F4 opens the calculator. Ctrl+C copies grid cells, Ctrl+F starts a new search only while
        ' the search button is enabled, and Ctrl+G repeats the last search.
        If e.KeyCode = Keys.F4 Then
            Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.C And e.Control Then
            If CopiaCeldasDGV(ActiveControl) Then e.Handled = True
        ElseIf e.KeyCode = Keys.F And e.Control Then
            If _Tlb_Busqueda.Enabled Then _Tlb_Busqueda0.PerformClick()
        ElseIf e.KeyCode = Keys.G And e.Control Then
            _Tlb_Busqueda1.PerformClick()
        End If
    End Sub
    Private Sub GastoDiferido_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Typing in the grid jumps to a matching row. Digits (characters between '/' and ':')
        ' search the DGVDia column, and any other key searches DGVProveedor.
        If ActiveControl.Name = "DGV" Then Posicionamiento(CInt(IIf(e.KeyChar > "/"c And e.KeyChar < ":"c, DGV.Columns("DGVDia").Index, DGV.Columns("DGVProveedor").Index)), DGV, CShort(AscW(e.KeyChar)))
    End Sub
    Private Sub GastoDiferido_FormClosed(Sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        SaleForm(Me, True)
    End Sub
    ''' <summary>
    ''' The "Todas" item must be added before LlenaCombo so it sits at index 0, which the filter
    ''' handler treats as no filter. CambioPeríodo then builds the table and loads the grid.
    ''' </summary>
    Private Sub GastoDiferido_Load(Sender As Object, e As EventArgs) Handles Me.Load
        Cursor.Current = Cursors.WaitCursor
        Icon = IconoDe(My.Resources.Diferidos)
        Owner = Principal
        AjustaFondo(Me, LetraGrande, True)
        CbImp.Items.Add("Imputación: Todas")
        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from CCuenta where usa=1 order by codigo", CbImp, 3, False)
        CbSuc.Items.Add("Sucursal: Todas")
        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from FSucurs order by codigo", CbSuc, 3, False)
        CbMon.Items.Add("Moneda: Todas")
        LlenaCombo(StrConexion, "Select cstr(codigo)+'- '+nombre from VMonedas order by codigo", CbMon, 1, False)
        CambioPeríodo()
        ' Header tags hold the formula text of computed columns. Vto and Actual are fixed here,
        ' while Anterior and Futuro depend on dates and are set in each GetData.
        DGV.Columns("DGVVto").HeaderCell.Tag = "dia+difiere-1"
        DGV.Columns("DGVActual").HeaderCell.Tag = "neto-anterior-futuro"
        CType(_Tlb_Filtro.DropDown, ToolStripDropDownMenu).ShowImageMargin = False
    End Sub
    Private Sub GastoDiferido_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 1)
    End Sub
    Private Sub GastoDiferido_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        TooltipOnDisabled(sender, e, ToolTip1, Me)
    End Sub
    ''' <summary>
    ''' Runs the resize logic once the form has its final size, so DGVProveedor fills the remaining
    ''' width.
    ''' </summary>
    Private Sub GastoDiferido_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        GastoDiferido_Resize(Me, New EventArgs)
    End Sub
    Private Sub DGV_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DGV.CellFormatting
        ' Anterior is red (gold when selected) when its first 8 characters parse to zero. The
        ' empty Catch ignores values that do not parse.
        If e.ColumnIndex = DGV.Columns("DGVAnterior").Index Then
            Try
                If CDbl(Microsoft.VisualBasic.Left(CStr(e.Value), 8)) = 0 Then e.CellStyle.ForeColor = Color.Red : e.CellStyle.SelectionForeColor = Color.Gold
            Catch
            End Try
        ElseIf e.ColumnIndex = DGV.Columns("DGVSubdiario").Index Then
            ' The subdiario value is read as year (first 4 characters) and month (last 2) to form
            ' the first day of that month. It is red when that day is later than the row's date.
            Try
                If CDate("01/" & Microsoft.VisualBasic.Right(CStr(e.Value), 2) & "/" & Microsoft.VisualBasic.Left(CStr(e.Value), 4)) > DGV.Item("DGVDia", e.RowIndex).Value Then e.CellStyle.ForeColor = Color.Red : e.CellStyle.SelectionForeColor = Color.Gold
            Catch
            End Try
        End If
        ' Shared grid styling is applied after the column-specific colors above.
        PintaDGV(CType(sender, DataGridView), e, True)
    End Sub
    Private Sub DGV_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DGV.CellPainting
        ResaltaDGV(e, MiBusca)
    End Sub
    Private Sub DGV_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles DGV.ColumnWidthChanged
        ' Realigns the total labels only once the grid has at least 12 columns and the form is
        ' active, so column setup during loading is ignored.
        If DGV.Columns.Count >= 12 And CanFocus Then AjustaTx()
    End Sub
    Private Sub DGV_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.RowEnter
        ' Shows the entered row's memo in Text1, or "Sin observaciones" when the memo is empty.
        If Not IsNothing(sender(0, 0).Value) Then
            If DGV("DGVMemo", e.RowIndex).Value.ToString = "" Then Text1.Text = "Sin observaciones" Else Text1.Text = DGV("DGVMemo", e.RowIndex).Value.ToString
        End If
    End Sub
    Private Sub DGV_Scroll(sender As Object, e As ScrollEventArgs) Handles DGV.Scroll
        If e.ScrollOrientation = ScrollOrientation.HorizontalScroll Then AjustaTx()
    End Sub
    Private Sub DGV_Sorted(sender As Object, e As EventArgs) Handles DGV.Sorted
        ' SortOrder Ascending is 1 and Descending is 2. Subtracting 1 gives 0 or 1, matching
        ' ListSortDirection for DGV.Sort in GetData.
        StB.Items(1).Text = "Orden: " & DGV.SortedColumn.HeaderText & IIf(DGV.SortOrder = SortOrder.Ascending, "", " (descendente)")
        Columna = DGV.SortedColumn.Index
        Direccion = CByte(DGV.SortOrder - 1)
    End Sub
    Private Sub DGV_SelectionChanged(sender As Object, e As EventArgs) Handles DGV.SelectionChanged
        SumaCeldas(CType(sender, DataGridView), ToolTip1)
    End Sub
    ''' <summary>
    ''' Dispatches on the clicked item's position in the toolbar. Clicking the main part of a button
    ''' runs a default item from its dropdown.
    ''' </summary>
    Private Sub Tlb_ButtonClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles _Tlb_Info.ButtonClick, _Tlb_Filtro.ButtonClick, _Tlb_Busqueda.ButtonClick, _Tlb_Impresion.ButtonClick
        Cursor.Current = Cursors.WaitCursor
        Dim B As ToolStripItem = CType(Sender, ToolStripItem)
        DGV.Focus()
        Select Case B.Owner.Items.IndexOf(B)
            Case 0
                _Tlb_Info0.PerformClick()
            Case 2
                ' When a filter is applied, the data reloads and the cursor moves to row 0 in the
                ' ColFiltro column.
                If FiltradoN(DGV, StB.Items(0), 1, MiBusca, MiFiltroN) Then
                    GetData()
                    If Not IsNothing(DGV.CurrentRow) Then DGV.CurrentCell = DGV.Item(ColFiltro, 0)
                End If
            Case 4
                ' A Tag of "Repite" makes the main search button repeat the last search instead of
                ' starting a new one.
                If _Tlb_Busqueda.Tag = "Repite" Then _Tlb_Busqueda1.PerformClick() Else _Tlb_Busqueda0.PerformClick()
            Case 6
                _Tlb_Impresion0.PerformClick()
        End Select
    End Sub
    Private Sub Tlb_Impresion(ByVal Sender As Object, ByVal e As System.EventArgs) Handles _Tlb_Impresion0.Click, _Tlb_Impresion1.Click, _Tlb_Impresion2.Click, _Tlb_Impresion3.Click, _Tlb_Impresion4.Click, _Tlb_Impresion5.Click
        Cursor.Current = Cursors.WaitCursor
        Dim B As ToolStripItem = CType(Sender, ToolStripItem)
        ' Items 0 to 2 print the report. Item 1 sets GoPr to 1, item 2 sets it to -1, and item 0
        ' leaves GoPr unchanged.
        Select Case B.Owner.Items.IndexOf(B)
            Case 0, 1, 2
                If B.Owner.Items.IndexOf(B) = 1 Then GoPr = 1
                If B.Owner.Items.IndexOf(B) = 2 Then GoPr = -1
                Dim Ds As New DataSet
                Dim Dp As New OleDb.OleDbDataAdapter(MiSql, StrConexion)
                Dp.Fill(Ds, "Clientes")
                ' The subtitle lists each combo's text, prefixed with its field name only when a
                ' specific value is chosen, plus the status text. The next-to-last group argument
                ' is "0" when the grid is sorted by imputacion, otherwise "1".
                ImprimeRep("Gastos diferidos " & Controlt & " (" & Usuario & ")", "ReportGastoDiferido.rdlc", Ds, True, True, IIf(CbImp.SelectedIndex > 0, "Imputación=", "") & Trim(CbImp.Text) & " | " & IIf(CbSuc.SelectedIndex > 0, "Sucursal=", "") & Trim(CbSuc.Text) & " | " & IIf(CbMon.SelectedIndex > 0, "Moneda=", "") & Trim(CbMon.Text) & " | " & StB.Items(0).Text, StB.Items(1).Text, DGV.SortedColumn.DataPropertyName, CByte(DGV.SortOrder), GoPr, Me, Controlt, "", "", "", Usuario, CStr(IIf(DGV.SortedColumn.DataPropertyName = "imputacion", 0, 1)), True, "")
            Case 4
                ExpExcel(DGV, ToolTip1)
            Case 6
                CopiaPantalla(Me, ToolTip1, Tlb)
            Case 7
                ImprimePantalla(Me, True, True)
        End Select
    End Sub
    Private Sub Tlb_Busqueda(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Tlb_Busqueda0.Click, _Tlb_Busqueda1.Click
        Cursor.Current = Cursors.WaitCursor
        Dim B As ToolStripItem = CType(sender, ToolStripItem)
        Select Case B.Owner.Items.IndexOf(B)
            Case 0, 1
                ' Item 0 starts a new search (True) and item 1 repeats it (False). The result is
                ' kept in MiBusca for cell highlighting.
                MiBusca = Buscado(DGV, CBool(IIf(B.Owner.Items.IndexOf(B) = 0, True, False)), _Tlb_Busqueda, ToolTip1)
            Case Else
                Exit Sub
        End Select
    End Sub
    Private Sub Tlb_Info(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Tlb_Info0.Click, _Tlb_Info1.Click
        Cursor.Current = Cursors.WaitCursor
        Dim B As ToolStripItem = CType(sender, ToolStripItem)
        Select Case B.Owner.Items.IndexOf(B)
            Case 0
                ' Advances ("Anticipo") and adjustments ("Ajuste" padded to 8 characters) get the
                ' key "OP" plus the number after its 9-character prefix with spaces removed, plus
                ' the date. Other rows get "Co" plus date, CUIT, supplier, voucher type, number
                ' and formatted total. InfoCompras receives the key through Principal.Tag.
                If Microsoft.VisualBasic.Left(CStr(DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value), 8) = "Anticipo" Or Microsoft.VisualBasic.Left(CStr(DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value), 8) = "Ajuste  " Then
                    Principal.Tag = "OP" & Replace(Microsoft.VisualBasic.Right(CStr(DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value), Len(DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value) - 9), " ", "") + DGV.Item("DGVDia", DGV.CurrentRow.Index).Value
                Else
                    Principal.Tag = "Co" + DGV.Item("DGVDia", DGV.CurrentRow.Index).Value + DGV.Item("DGVCuit", DGV.CurrentRow.Index).Value + DGV.Item("DGVProveedor", DGV.CurrentRow.Index).Value + DGV.Item("DGVTipocompr", DGV.CurrentRow.Index).Value + DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value + DGV.Item("DGVTotal", DGV.CurrentRow.Index).FormattedValue
                End If
                InfoCompras.ShowDialog()
            Case 1
                LlamaInfoProv("OP", DGV.Item("DGVCuit", DGV.CurrentRow.Index).Value, DGV.Item("DGVDia", DGV.CurrentRow.Index).Value, DGV.Item("DGVTotal", DGV.CurrentRow.Index).FormattedValue, 1)
        End Select
    End Sub
    ''' <summary>
    ''' With no rows, most tools are disabled. The filter button stays enabled if any filter is
    ''' active, so it can still be cleared. Info is enabled only when Liberado is true.
    ''' </summary>
    Private Sub HabilitaControles()
        If DGV.Rows.Count = 0 Then
            _Tlb_Info.Enabled = False
            If MiFiltroN.Resultado & Filtros = "" Then _Tlb_Filtro.Enabled = False
            _Tlb_Busqueda.Enabled = False
            _Tlb_Impresion3.Enabled = False
        Else
            _Tlb_Info.Enabled = Liberado
            _Tlb_Filtro.Enabled = True
            _Tlb_Busqueda.Enabled = True
            _Tlb_Impresion3.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Saves the scroll position and current cell, reloads, recomputes totals, reapplies the sort,
    ''' then restores the position. The closing Try ignores positions that no longer exist after
    ''' filtering.
    ''' </summary>
    Private Sub GetData()
        Cursor.Current = Cursors.WaitCursor
        Dim Ci As Integer, Fi As Integer, Cf As Integer, Ff As Integer
        If Not DGV.CurrentCell Is Nothing And Not DGV.FirstDisplayedCell Is Nothing Then
            Ci = DGV.FirstDisplayedCell.ColumnIndex
            Fi = DGV.FirstDisplayedCell.RowIndex
            Cf = DGV.CurrentCell.ColumnIndex
            Ff = DGV.CurrentCell.RowIndex
        End If
        ' "where 1=1" lets both filter sources append conditions starting with " and ". The ORDER
        ' BY only fixes the load order, because DGV.Sort below sets the displayed order.
        MiSql = "Select Origen, subdiario, dia, proveedor, tipo_compr, numero, imputacion, sucursal, difiere, vto, neto, anterior, futuro, actual, memo, nombreimp, nombresuc, cuit, bruto from " & UID & "GastoDif" &
        " where 1=1 " & MiFiltroN.Resultado & Filtros & " order by imputacion, sucursal, dia, proveedor, tipo_compr, numero"
        ' These tags mirror the anterior and futuro expressions in CambioPeríodo, using the
        ' current Controldi and Controld dates.
        DGV.Columns("DGVAnterior").HeaderCell.Tag = "iif(#" & AFechaServer(Controldi) & "#-dia<0,0,neto/difiere*(#" & AFechaServer(Controldi) & "#-dia))"
        DGV.Columns("DGVFuturo").HeaderCell.Tag = "iif(vto>#" & AFechaServer(Controld) & "#,neto/difiere*(vto-#" & AFechaServer(Controld) & "#),0)"
        LlenaDGV(StrConexion, MiSql, DGV, False)
        ' DataTable.Compute returns a null Sum for an empty table, so Nulo is given 0 as its
        ' fallback.
        Lb1_0.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Neto)", ""), 0)
        Lb1_1.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Anterior)", ""), 0)
        Lb1_2.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Actual)", ""), 0)
        Lb1_3.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Futuro)", ""), 0)
        AjustaTx()
        HabilitaControles()
        DGV.Sort(DGV.Columns(Columna), CType(Direccion, System.ComponentModel.ListSortDirection))
        StB.Items(2).Text = "Total: " & DGV.RowCount & " registros"
        Try : DGV.FirstDisplayedCell = DGV.Item(Ci, Fi) : DGV.CurrentCell = DGV.Item(Cf, Ff) : Catch : End Try
    End Sub
    Private Sub AjustaTx()
        ' Places each total label under its column. Text1 is widened to end at the Neto total's
        ' left edge.
        UbicaTx(DGV, "DGVFuturo", Lb1_3) : UbicaTx(DGV, "DGVActual", Lb1_2) : UbicaTx(DGV, "DGVAnterior", Lb1_1) : UbicaTx(DGV, "DGVNeto", Lb1_0) : Text1.Width = Lb1_0.Left + 1
    End Sub
    ''' <summary>
    ''' Rebuilds the working table. A row qualifies when its date is on or before Controld, its last
    ''' day (dia+difiere-1) is after Controldi, difiere is not 0, and subdiario is no later than
    ''' Controli.
    ''' </summary>
    Sub CambioPeríodo()
        Cursor.Current = Cursors.WaitCursor
        Dim Bd As Database = ConectarBD(MiRuta)
        ' The drop is wrapped in Try because the table does not exist on the first build.
        Try : Bd.Execute("DROP table " & UID & "GastoDif", Missing.Value) : Catch : End Try
        ' Example: neto 300 spread over difiere 30 days, with dia 10 days before Controldi, gives
        ' anterior = 300/30*10 = 100. If vto is 5 days after Controld, futuro = 300/30*5 = 50, so
        ' actual = 300-100-50 = 150.
        Bd.Execute("Select right(subdiario,2)+'/'+left(subdiario,4) as Origen, subdiario, dia, proveedor, tipo_compr, numero, imputacion, sucursal, difiere, dia+difiere-1 as vto, neto, iif(#" & AFechaServer(Controldi) & "# -dia<0,0,neto/difiere*(#" & AFechaServer(Controldi) & "#-dia)) as anterior, iif(vto>#" & AFechaServer(Controld) & "#,neto/difiere*(vto-#" & AFechaServer(Controld) & "#),0) as futuro, neto-anterior-futuro as actual, " & MNube & "CCompras.memo as [memo], CCuenta.nombre as nombreimp, FSucurs.nombre as nombresuc, cuit, bruto, moneda into " & UID & "GastoDif from " & MNube & "CCompras, CCuenta, FSucurs where imputacion=CCuenta.codigo and sucursal=FSucurs.codigo and dia<=#" & AFechaServer(Controld) & "# and dia+difiere-1>#" & AFechaServer(Controldi) & "#" & " and difiere<>0 and subdiario<=" & Controli)
        ' For rows of the current subdiario dated before Controldi, the earlier share moves into
        ' actual and anterior becomes 0. In the example, actual 150 and anterior 100 become 250
        ' and 0.
        Bd.Execute("Update " & UID & "GastoDif set actual=actual+anterior, anterior=0 where subdiario=" & Controli & " and dia<#" & AFechaServer(Controldi) & "#")
        Bd.Close()
        GetData()
    End Sub
    Private Sub CopiarTSM_Click(sender As Object, e As EventArgs) Handles CopiarTSM.Click
        CopiaCeldasDGV(ActiveControl)
    End Sub
    ''' <summary>
    ''' Setting Fill sizes Proveedor to take the spare width. Resetting to NotSet keeps that width
    ''' while letting the user resize the column.
    ''' </summary>
    Private Sub GastoDiferido_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        DGV.Columns("DGVProveedor").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGV.Columns("DGVProveedor").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
    End Sub
End Class
