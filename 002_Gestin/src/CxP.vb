' Lists per-supplier rows from a per-user temporary table, named UID & "CxP1", in a grid with
' footer totals, filters, search, sorting and printing. Load fills the filter combos, then
' CambioPeríodo drops and rebuilds the temporary table and refills the supplier combo, and GetData
' queries it. GetData builds MiSql from the FiltradoN result in MiFiltroN plus the combo clauses
' in Filtros, fills the grid, re-applies the sort kept in Columna and Direccion, and restores the
' scroll position. Printing reuses MiSql so reports match the grid, and closing the form drops the
' temporary table.
Imports DAO

Friend Class CxP
    Private ReadOnly Mdb As DBEngine = New DBEngine
    ''' <summary>
    ''' Filter state filled by FiltradoN; its Resultado is appended to the where clause in GetData,
    ''' and HabilitaControles checks it to decide whether the filter button must stay enabled.
    ''' </summary>
    Private MiFiltroN As DatosFiltrado = New DatosFiltrado
    ''' <summary>
    ''' Last searched text returned by Buscado; ResaltaDGV uses it to highlight cells and FiltradoN
    ''' receives it.
    ''' </summary>
    Private MiBusca As String
    ''' <summary>
    ''' Combo filter fragment in which every clause starts with " and ", so it can follow "where
    ''' 1=1" directly; an empty string means no combo filter.
    ''' </summary>
    Private Filtros As String
    ''' <summary>
    ''' Last query run by GetData, kept so the report in Tlb_Impresion reads exactly the rows the
    ''' grid shows.
    ''' </summary>
    Private MiSql As String
    ''' <summary>
    ''' Grid column index that GetData sorts by until the user sorts another column, after which
    ''' DGV_Sorted overwrites it.
    ''' </summary>
    Private Columna As Integer = 14
    ''' <summary>
    ''' Holds DGV.SortOrder minus 1, which GetData passes to DGV.Sort as a ListSortDirection:
    ''' Ascending (1) becomes 0 and Descending (2) becomes 1.
    ''' </summary>
    Private Direccion As Byte

    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)
        ' WM_PARENTNOTIFY with WM_LBUTTONDOWN means a child control was clicked, so the click
        ' point is converted to form coordinates for ClickLikeWeb.
        If m.Msg = WM_PARENTNOTIFY Then
            If m.WParam.ToInt32 = WM_LBUTTONDOWN Then
                ClickLikeWeb(Me, Me.PointToClient(MousePosition))
            End If
        End If
    End Sub
    'Filtrado de registros
    Private Sub CbSuc_SelectedIndexChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles CbProv.SelectedIndexChanged, CbImp.SelectedIndexChanged, CbSuc.SelectedIndexChanged, CbMon.SelectedIndexChanged
        ' The form cannot take focus until it is shown, so this guard skips the event fired when
        ' Load sets CbProv. Load then calls GetData itself.
        If Not Me.CanFocus Then Exit Sub
        Filtros = ""
        If CbProv.SelectedIndex > 0 Then
            Filtros += " and nombre='" & Replace(CbProv.Text, "'", "''") & "'"
        End If
        If CbSuc.SelectedIndex > 0 Then
            ' Items read codigo+"- "+nombre, so the first two characters are the code: "01- X"
            ' gives suc='01'.
            Filtros += " and suc='" & Microsoft.VisualBasic.Left(CbSuc.Text, 2) & "'"
        End If
        If CbImp.SelectedIndex > 0 Then
            Filtros += " and imput='" & Microsoft.VisualBasic.Left(CbImp.Text, 2) & "'"
        End If
        ' Index 1, the first currency by codigo, matches rows whose monedarep is empty.
        If CbMon.SelectedIndex = 1 Then
            Filtros += " and monedarep=''"
        ElseIf CbMon.SelectedIndex > 1 Then 'Corregido el 13/11/17
            ' For later currencies the text from character 4 onward is taken, so a one-digit code
            ' item "2- X" yields X, and rows match when monedarep contains that name.
            Filtros += " and instr(monedarep,'" & Replace(Trim(Mid(CbMon.Text, 4, 30)), "'", "''") & "')>0"
        End If
        ' Late-bound, so the combo's tooltip shows its full current text.
        Sender.tooltiptext = Sender.text
        GetData()
    End Sub
    Private Sub ChCortes_CheckStateChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles ChCortes.CheckStateChanged
        ' ChCortes changes how the temporary table is built, so the table is rebuilt rather than
        ' just re-queried.
        If Me.CanFocus Then CambioPeríodo()
        DGV.Focus()
    End Sub
    Private Sub ChAgrupa_CheckStateChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles ChAgrupa.CheckStateChanged
        ' Grouping only changes the query shape in GetData, so no rebuild is needed.
        If Me.CanFocus Then GetData()
        DGV.Focus()
    End Sub
    'VENTANA //salir del grid (Enter, Esc) y ventana
    Private Sub Command1_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles Command1.Click
        Me.Close()
    End Sub
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        Dim Grilla As DataGridView = TryCast(Me.ActiveControl, DataGridView)
        ' The menu only applies to grids; opening it anywhere else is cancelled.
        If Grilla Is Nothing Then e.Cancel = True : Exit Sub
        ManejarContextMenu(ContextMenuStrip1, Grilla)
    End Sub
    Private Sub CxP_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Cursor.Current = Cursors.WaitCursor
        Dim MiDB As Database = ConectarBD(MiRuta)
        ' The Try ignores the error raised when the temporary table does not exist.
        Try
            MiDB.Execute("DROP table " & UID & "CxP1")
        Catch
        End Try
        MiDB.Close()
    End Sub
    Private Sub CxPr_KeyDown(ByVal Sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F4 Then
            Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then
            ' Ctrl+F starts a new search only while searching is enabled; Ctrl+G repeats the last
            ' one through item 1.
            Help.ShowHelp(Me.ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3200")
        ElseIf e.KeyCode = Keys.C And e.Control Then
            If CopiaCeldasDGV(Me.ActiveControl) Then e.Handled = True
        ElseIf e.KeyCode = Keys.F And e.Control Then
            If _Tlb_Busqueda.Enabled Then _Tlb_Busqueda0.PerformClick()
        ElseIf e.KeyCode = Keys.G And e.Control Then
            _Tlb_Busqueda1.PerformClick()
        End If
    End Sub
    'Busqueda de registro según primer letra
    Private Sub CxPr_KeyPress(ByVal Sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress
        If Me.ActiveControl.Name = "DGV" Then
            'Modificación 27/09/2023 para aceptar búsqueda por cuit
            Posicionamiento(IIf(e.KeyChar > "/"c And e.KeyChar < ":"c, DGV.Columns("DGVCuit").Index, DGV.Columns("DGVProveedor").Index), DGV, AscW(e.KeyChar))
        End If
    End Sub
    Private Sub CxPr_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        SaleForm(Me, True)
    End Sub
    Private Sub CxPr_Load(ByVal Sender As Object, ByVal e As EventArgs) Handles Me.Load
        Cursor.Current = Cursors.WaitCursor
        ' Without Liberado, the info and print items in this list are disabled through NoLiberado.
        If Not Liberado Then
            NoLiberado(_Tlb_Info, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion1, Me, ToolTip1, 0) 'Modificado el 11/12/22
            NoLiberado(_Tlb_Impresion2, Me, ToolTip1, 0) '  "
            NoLiberado(_Tlb_Impresion21, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion3, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion4, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion5, Me, ToolTip1, 0) '  "
        End If
        Me.Owner = Principal
        AjustaFondo(Me, LetraGrande, True)
        Me.Icon = IconoDe(Principal.TSBCxP.Image)
        CbSuc.Items.Add("Sucursal: Todas")
        ' The "Todas" entry is added first so it sits at index 0, which the filter handler treats
        ' as no filter.
        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from FSucurs order by codigo", CbSuc, 3, False)
        CbImp.Items.Add("Imputación: Todas")
        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from CCuenta order by codigo", CbImp, 3, False)
        CbMon.Items.Add("Moneda: Todas")
        LlenaCombo(StrConexion, "Select cstr(codigo)+'- '+nombre from VMonedas order by codigo", CbMon, 3, False)
        ' The temporary table must exist before CbProv can be filled from it and before GetData
        ' queries it.
        CambioPeríodo()
        CbProv.SelectedIndex = 0
        GetData()
        CType(_Tlb_Filtro.DropDown, ToolStripDropDownMenu).ShowImageMargin = False
    End Sub
    'Guarda la posición del formulario
    Private Sub CxPr_LocationChanged(sender As Object, e As System.EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 1)
    End Sub
    Private Sub CxPr_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        TooltipOnDisabled(sender, e, ToolTip1, Me)
    End Sub
    Private Sub CxPr_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        'Para acomodar el último registro que queda oculto en los DataGridView
        DGV.Columns("DGVMoneda").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGV.Columns("DGVMoneda").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
    End Sub
    'DGV //Pintado de celdas
    Private Sub DGV_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles DGV.CellFormatting
        If e.ColumnIndex = DGV.Columns("DGVNumero").Index Then
            Try
                ' Anticipo and Ajuste rows (the latter padded to 8 characters) show in red. The
                ' Try absorbs values that Left cannot handle, such as DBNull.
                If Microsoft.VisualBasic.Left(e.Value, 8) = "Anticipo" Or Microsoft.VisualBasic.Left(e.Value, 8) = "Ajuste  " Then
                    e.CellStyle.ForeColor = Color.Red
                    e.CellStyle.SelectionForeColor = Color.Gold
                End If
            Catch
            End Try
        End If
        ' Runs for every cell, after the specific colouring above.
        PintaDGV(sender, e, True)
    End Sub
    Private Sub DGV_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs) Handles DGV.CellPainting
        ResaltaDGV(e, MiBusca)
    End Sub
    'Encabezado de la grilla
    Private Sub DGV_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        ' Clicking header 1 sorts by DGVNombre instead, toggling direction: descending becomes
        ' ascending (0) and anything else becomes descending (1).
        If e.ColumnIndex = 1 Then
            DGV.Sort(DGV.Columns("DGVNombre"), IIf(DGV.SortOrder = SortOrder.Descending, 0, 1))
        End If
    End Sub
    Private Sub DGV_ColumnWidthChanged(ByVal sender As Object, ByVal e As DataGridViewColumnEventArgs) Handles DGV.ColumnWidthChanged 'Todos los campos visibles
        ' The column count check keeps AjustaTx from running before the columns exist, and
        ' CanFocus skips it during load.
        If DGV.Columns.Count >= 12 And Me.CanFocus Then AjustaTx()
    End Sub
    'DGV //Para mostrar DetalleTexto
    Private Sub DGV_RowEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DGV.RowEnter
        If Not IsNothing(sender(0, 0).Value) Then 'si hay registros
            ' An empty memo shows a placeholder in Text1 instead of a blank box.
            If DGV("DGVMemo", e.RowIndex).Value.ToString = "" Then
                Text1.Text = "Sin observaciones"
            Else
                Text1.Text = DGV("DGVMemo", e.RowIndex).Value.ToString
            End If
        End If
    End Sub
    Private Sub DGV_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DGV.Scroll
        ' Horizontal scrolling moves the columns, so the total labels are repositioned under them.
        If e.ScrollOrientation = ScrollOrientation.HorizontalScroll Then AjustaTx()
    End Sub
    'Actualiza las variables de Columna y Direccion para que persistan luego de actualizar
    'los datos de la grilla y habilitar el Header click event para ordenar por columnas
    Private Sub DGV_Sorted(ByVal sender As Object, ByVal e As EventArgs) Handles DGV.Sorted
        ' The status bar shows the sort, and the column and direction are kept so the next GetData
        ' re-applies them.
        StB.Items(1).Text = "Orden: " & DGV.SortedColumn.HeaderText & IIf(DGV.SortOrder = SortOrder.Ascending, "", " (descendente)")
        Columna = DGV.SortedColumn.Index
        Direccion = DGV.SortOrder - 1
    End Sub
    'Totaliza celdas cuando se seleccionan varias
    Private Sub DGV_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DGV.SelectionChanged
        SumaCeldas(sender, ToolTip1)
    End Sub
    'TOOLSTRIP /Ejecuta las funciones de cada Botón
    Private Sub Tlb_ButtonClick(ByVal Sender As Object, ByVal e As EventArgs) Handles _Tlb_Busqueda.ButtonClick, _Tlb_Filtro.ButtonClick, _Tlb_Impresion.ButtonClick, _Tlb_Info.ButtonClick
        Cursor.Current = Cursors.WaitCursor
        Dim Button As ToolStripItem = Sender
        DGV.Focus()
        'Con el indice del botón/menú presionado se elije la acción a seguir
        Select Case Button.Owner.Items.IndexOf(Button)
            Case 0
                _Tlb_Info0.PerformClick()
            Case 2
                ' FiltradoN returns True when the filter changed; the grid is then reloaded and
                ' the cursor moved to the first row.
                If FiltradoN(DGV, StB.Items(0), 1, MiBusca, MiFiltroN) Then
                    GetData()
                    If Not IsNothing(DGV.CurrentRow) Then DGV.CurrentCell = DGV(ColFiltro, 0)
                End If
            Case 4
                ' A Tag of "Repite" makes the main search button repeat the last search instead of
                ' starting a new one.
                If _Tlb_Busqueda.Tag = "Repite" Then
                    _Tlb_Busqueda1.PerformClick()
                Else
                    _Tlb_Busqueda0.PerformClick()
                End If
            Case 6
                _Tlb_Impresion0.PerformClick()
        End Select
    End Sub
    Private Sub Tlb_Impresion(ByVal Sender As Object, ByVal e As EventArgs) Handles _Tlb_Impresion0.Click, _Tlb_Impresion5.Click, _Tlb_Impresion4.Click, _Tlb_Impresion3.Click, _Tlb_Impresion21.Click, _Tlb_Impresion2.Click, _Tlb_Impresion1.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Button As ToolStripItem = Sender
        'Con el indice del botón/menú presionado se elije la acción a seguir
        Select Case Button.Owner.Items.IndexOf(Button)
            Case 0, 1, 2, 3 'Sobre Informes
                ' Item 1 sets GoPr to 1, and items 2 and 3 set it to -1; item 0 leaves its current
                ' value.
                If Button.Owner.Items.IndexOf(Button) = 1 Then GoPr = 1
                If Button.Owner.Items.IndexOf(Button) = 2 Or Button.Owner.Items.IndexOf(Button) = 3 Then GoPr = -1
                Dim DS As New DataSet
                ' MiSql is run again into a fresh DataSet table named "Clientes", so the report
                ' carries the same filters as the grid.
                Dim DB As New OleDb.OleDbDataAdapter(MiSql, StrConexion)
                DB.Fill(DS, "Clientes")
                ' The subtitle joins each combo as "Label=value | ..." with the status bar filter.
                ' The last numeric flag is 0 when grouped or sorted by cuit or nombre, and 1
                ' otherwise.
                ImprimeRep("Comprobantes impagos " & Controlt & " (" & Usuario & ")", "ReportCxP.rdlc", DS, True, True, IIf(CbProv.SelectedIndex > 0, "Proveedor=", "") & Trim(Microsoft.VisualBasic.Left(CbProv.Text, 60)) & " | " & IIf(CbImp.SelectedIndex > 0, "Imputación=", "") & Trim(CbImp.Text) & " | " & IIf(CbSuc.SelectedIndex > 0, "Sucursal=", "") & Trim(CbSuc.Text) & " | " & IIf(CbMon.SelectedIndex > 0, "Moneda=", "") & Trim(CbMon.Text) & " | " & StB.Items(0).Text, StB.Items(1).Text, DGV.SortedColumn.DataPropertyName, DGV.SortOrder, GoPr, Me, Controlt, Lb1_3.Text, IIf(ChAgrupa.Checked, 1, 0), "", Usuario, IIf(DGV.SortedColumn.DataPropertyName = "cuit" Or DGV.SortedColumn.DataPropertyName = "nombre" Or ChAgrupa.Checked, 0, 1), True, "")
                ' Item 3 also mails the report as a PDF to the current row's Cuit;
                ' HabilitaControles disables it when the grid is empty.
                If Button.Owner.Items.IndexOf(Button) = 3 Then MandaMailconPDF(DGV("DGVCuit", DGV.CurrentRow.Index).Value, "Comprobantes impagos " & Controlt & " (" & Usuario & ")", "CCuit")
            Case 5
                ExpExcel(DGV, ToolTip1)
            Case 7
                CopiaPantalla(Me, ToolTip1, Tlb)
            Case 8
                ImprimePantalla(Me, True, True)
        End Select
    End Sub
    Private Sub Tlb_Busqueda(ByVal sender As Object, ByVal e As EventArgs) Handles _Tlb_Busqueda0.Click, _Tlb_Busqueda1.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Button As ToolStripItem = sender
        Select Case Button.Owner.Items.IndexOf(Button)
            Case 0, 1
                ' Item 0 passes True for a new search, item 1 passes False to repeat it; the
                ' result feeds the cell highlighting.
                MiBusca = Buscado(DGV, IIf(Button.Owner.Items.IndexOf(Button) = 0, True, False), _Tlb_Busqueda, ToolTip1)
        End Select
    End Sub
    Private Sub Tlb_Info(ByVal sender As Object, ByVal e As EventArgs) Handles _Tlb_Info0.Click, _Tlb_Info1.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Button As ToolStripItem = sender
        Select Case Button.Owner.Items.IndexOf(Button)
            Case 0
                ' For Anticipo or Ajuste, the first 9 characters and any spaces are removed from
                ' Numero and prefixed with "OP": "Anticipo 0001-5" plus dia gives "OP0001-5"
                ' followed by the dia value.
                If Microsoft.VisualBasic.Left(DGV("DGVNumero", DGV.CurrentRow.Index).Value, 8) = "Anticipo" Or Microsoft.VisualBasic.Left(DGV("DGVNumero", DGV.CurrentRow.Index).Value, 8) = "Ajuste  " Then
                    Principal.Tag = "OP" & Replace(Microsoft.VisualBasic.Right(DGV("DGVNumero", DGV.CurrentRow.Index).Value, Len(DGV("DGVNumero", DGV.CurrentRow.Index).Value) - 9), " ", "") + DGV("DGVDia", DGV.CurrentRow.Index).Value
                Else 'Modificado 08/06/2016
                    ' Other rows pass a "Co" key concatenating day, cuit, supplier, type, number
                    ' and formatted total through Principal.Tag to InfoCompras.
                    Principal.Tag = "Co" + DGV("DGVDia", DGV.CurrentRow.Index).Value + DGV("DGVCuit", DGV.CurrentRow.Index).Value + DGV("DGVProveedor", DGV.CurrentRow.Index).Value + DGV("DGVTipocompr", DGV.CurrentRow.Index).Value + DGV("DGVNumero", DGV.CurrentRow.Index).Value + DGV("DGVTotal", DGV.CurrentRow.Index).FormattedValue
                End If
                InfoCompras.ShowDialog()
            Case 1
                LlamaInfoProv("OP", DGV("DGVCuit", DGV.CurrentRow.Index).Value, DGV("DGVDia", DGV.CurrentRow.Index).Value, DGV("DGVTotal", DGV.CurrentRow.Index).FormattedValue, 1)
        End Select
    End Sub
    Private Sub HabilitaControles()
        If DGV.Rows.Count = 0 Then
            _Tlb_Info.Enabled = False
            ' With no rows, the filter button stays enabled while any filter is active, so the
            ' user can still clear it.
            If MiFiltroN.Resultado & Filtros = "" Then _Tlb_Filtro.Enabled = False
            _Tlb_Busqueda.Enabled = False
            _Tlb_Impresion3.Enabled = False
            _Tlb_Impresion21.Enabled = False
        Else
            _Tlb_Info.Enabled = Liberado
            _Tlb_Filtro.Enabled = True
            _Tlb_Busqueda.Enabled = True
            _Tlb_Impresion3.Enabled = Liberado
            ' This print item needs a single supplier selected, besides Liberado.
            _Tlb_Impresion21.Enabled = IIf(CbProv.SelectedIndex > 0, Liberado, False)
        End If
    End Sub
    Private Sub GetData()
        Cursor.Current = Cursors.WaitCursor
        Dim PCol, PRow, Col, Row As Integer
        ' The scroll origin and current cell are saved so the reload does not jump back to the
        ' top.
        If DGV.CurrentCell IsNot Nothing And DGV.FirstDisplayedCell IsNot Nothing Then
            PCol = DGV.FirstDisplayedCell.ColumnIndex
            PRow = DGV.FirstDisplayedCell.RowIndex
            Col = DGV.CurrentCell.ColumnIndex
            Row = DGV.CurrentCell.RowIndex
        End If
        If ChAgrupa.Checked Then
            ' Grouping yields one row per cuit, proveedor and nombre, with summed amounts and
            ' averaged días. Nulls fill the other columns so the grid keeps the same column set.
            MiSql = "Select cuit, null as dia, proveedor, null as tipo_compr, null as numero, sum(total) as total, sum(bruto) as bruto, avg(días) as días, null as MonedaRep, sum(SaldoME) as saldome, sum(SaldoMN) as saldomn, null as suc, null as imput, null as [memo], null as USSRep, nombre from " & UID & "CxP1 where 1=1 " & MiFiltroN.Resultado & Filtros & " group by cuit, proveedor, nombre order by nombre, proveedor"
        Else
            MiSql = "Select cuit, dia, proveedor, tipo_compr, numero, total, bruto, días, MonedaRep, SaldoME, SaldoMN, suc, imput, memo, nombre, USSRep from " & UID & "CxP1 where 1=1 " & MiFiltroN.Resultado & Filtros & " order by nombre, proveedor, dia, tipo_compr, numero"
        End If
        LlenaDGV(StrConexion, MiSql, DGV, False)
        ' Totals come from the "table1" DataTable that LlenaDGV bound to the grid.
        Lb1_0.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Bruto)", ""), 0)
        ' Average days is the summed Días divided by the row count: rows with 10, 20 and 60 days
        ' show 30. An empty grid shows "0" instead of dividing by zero.
        Lb1_1.Text = If(DGV.RowCount = 0, "0", Format(Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Días)", ""), 0) / DGV.RowCount, "0"))
        Lb1_3.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(SaldoME)", ""), 0)
        Lb1_5.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(SaldoMN)", ""), 0)
        AjustaTx()
        HabilitaControles()
        ' The sort is re-applied after loading, using the column and direction kept by DGV_Sorted.
        DGV.Sort(DGV.Columns(Columna), Direccion)
        StB.Items(2).Text = "Total: " & DGV.RowCount & " registros"
        'Establece la posición del CurrentCell luego de aplicar el Orden
        With DGV
            ' The saved positions may no longer exist after a filter shrinks the rows, so failures
            ' are ignored.
            Try
                .FirstDisplayedCell = .Item(PCol, PRow)
                .CurrentCell = .Item(Col, Row)
            Catch 'Por ejemplo cuando se minimiza la ventana
            End Try
        End With
    End Sub
    Private Sub AjustaTx()
        ' Each total label is placed under its column; Text1 then extends up to the Bruto label.
        UbicaTx(DGV, "DGVSaldoMN", Lb1_5)
        UbicaTx(DGV, "DGVSaldoME", Lb1_3)
        UbicaTx(DGV, "DGVDías", Lb1_1)
        UbicaTx(DGV, "DGVBruto", Lb1_0)
        Text1.Width = Lb1_0.Left + 1 '"Detalle"
    End Sub
    Public Sub CambioPeríodo()
        ' The supplier text is saved because the combo is cleared and refilled from the rebuilt
        ' table.
        Dim SaveProv As String = CbProv.Text
        Cursor.Current = Cursors.WaitCursor
        Dim MiDB As Database = ConectarBD(MiRuta)
        Try
            MiDB.Execute("DROP table " & UID & "CxP1")
        Catch
        End Try
        ' The flag passed is True only while ChCortes is unchecked.
        ArmaTablaCxP("CxP", IIf(ChCortes.CheckState = 0, True, False), 1.6)
        MiDB.Close()
        CbProv.Items.Clear()
        CbProv.Items.Add("Proveedor: Todos")
        LlenaCombo(StrConexion, "Select distinct nombre from " & UID & "CxP1 order by nombre", CbProv, 0, False)
        CbProv.Text = SaveProv
        If CbProv.Text = "" And SaveProv <> "" Then
            CbProv.Items.Add(SaveProv)
            CbProv.Text = SaveProv
        ElseIf CbProv.Text = "" Then
            CbProv.SelectedIndex = 0
        End If
        Barra(100)
    End Sub
    'Proceso para copiar al portapapeles el contenido de las celdas seleccionadas
    Private Sub CopiarTSM_Click(sender As Object, e As EventArgs) Handles CopiarTSM.Click
        ' Same copy routine as Ctrl+C in the KeyDown handler.
        CopiaCeldasDGV(Me.ActiveControl)
    End Sub
End Class
