' Builds and shows a collection schedule. CambioPeríodo rebuilds a per-user work table (UID &
' "CrC") by joining open receivables with VVentas, splitting each voucher into its instalments and
' netting amounts already collected against the earliest ones. GetData then queries that table
' into DGV, appending the SQL fragments kept in Filtros (from the combo boxes) and MiFiltroN (from
' the filter dialog). The report and export handlers reuse the last query in MiSql. The table has
' to exist before GetData runs, so Load calls CambioPeríodo first, and FormClosing drops the
' table.
Imports System.Math
Friend Class ZCronogramaCobros
    Private ReadOnly Mdb As DAO.DBEngine = New DAO.DBEngine
    Private MiFiltroN As New Declaraciones.DatosFiltrado
    ''' <summary>
    ''' MiBusca keeps the last searched text, which CellPainting passes on for highlighting. Filtros
    ''' holds " and …" fragments from the combo boxes. MiSql keeps the exact query last loaded into
    ''' the grid, so that a printed report shows the same rows as the screen.
    ''' </summary>
    Private MiBusca, Filtros, MiSql As String
    ''' <summary>
    ''' Grid column index and direction that GetData re-applies after every reload. DGV_Sorted
    ''' updates them whenever the user sorts.
    ''' </summary>
    Private Columna As Integer = 10
    Private Direccion As Byte = 0 'direcc debe ser = 0 sorted de menor a mayor, y = 1 sorted de mayor a menor
    ''' <summary>
    ''' Runs the base handling first and then watches for WM_PARENTNOTIFY. A left click on any child
    ''' control is forwarded to ClickLikeWeb with the cursor position in form coordinates.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        MyBase.WndProc(m)
        'si el objeto no fue activado via línea de comandos:
        'Si quiero poner el Objeto en primer plano idem evento CLICK
        If m.Msg = WM_PARENTNOTIFY Then ' activación por cualquier método, llamo a Like Click
            If m.WParam.ToInt32() = WM_LBUTTONDOWN Then Declaraciones.ClickLikeWeb(Me, PointToClient(Cursor.Position))
        End If
    End Sub
    Private Sub CbSuc_SelectedIndexChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles CbProv.SelectedIndexChanged, CbImp.SelectedIndexChanged, CbSuc.SelectedIndexChanged, CbVen.SelectedIndexChanged, CbMon.SelectedIndexChanged
        If Me.CanFocus Then
            Filtros = ""
            If CbProv.SelectedIndex > 0 Then Filtros += " and nombre='" & Replace(CbProv.Text, "'", "''") & "'"
            ' Items read "codigo- nombre", so the first two characters are the code compared
            ' against suc, ven and imput.
            If CbSuc.SelectedIndex > 0 Then Filtros += " and suc='" & Replace(Microsoft.VisualBasic.Left(CbSuc.Text, 2), "'", "''") & "'"
            If CbVen.SelectedIndex > 0 Then Filtros += " and ven='" & Replace(Microsoft.VisualBasic.Left(CbVen.Text, 2), "'", "''") & "'"
            ' Hides plain single-instalment entries with no grace period and no interval, leaving
            ' only scheduled sales. The same text is the default set in Load.
            If ChVtos.CheckState = CheckState.Checked Then Filtros += " and not (cuotas=1 and gracia=0 and lapso=0)"
            If CbImp.SelectedIndex > 0 Then Filtros += " and imput='" & Replace(Microsoft.VisualBasic.Left(CbImp.Text, 2), "'", "''") & "'"
            ' Index 1 keeps rows with an empty monedarep. Any higher index matches the currency
            ' name, taken from character 4 onward to skip the "N- " code prefix.
            If CbMon.SelectedIndex = 1 Then 'uss
                Filtros += " and monedarep=''"
            ElseIf CbMon.SelectedIndex > 1 Then
                Filtros += " and instr(monedarep,'" & Replace(Microsoft.VisualBasic.Trim(Microsoft.VisualBasic.Mid(CbMon.Text, 4, 30)), "'", "''") & "')>0"
            End If
            ' Puts the chosen text in the combo's tooltip so a truncated entry can still be read.
            ' Check boxes have no such property and are skipped.
            If TypeOf Sender Is CheckBox = False Then Sender.tooltiptext = Sender.text
            GetData()
        End If
    End Sub
    ''' <summary>
    ''' Both check boxes need a full rebuild of the work table, not just a new query, because
    ''' ChCortes changes how ArmaTablaCxC builds its source. Focus goes back to the grid afterwards
    ''' so keyboard navigation keeps working.
    ''' </summary>
    Private Sub ChCortes_CheckStateChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles ChCortes.CheckStateChanged, ChVtos.CheckStateChanged
        If Me.CanFocus Then CambioPeríodo()
        DGV.Focus()
    End Sub
    Private Sub Command1_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        Close()
    End Sub
    ''' <summary>
    ''' The menu opens only over a grid. It is cancelled when the focused control is anything else.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        Dim Tabla As DataGridView = TryCast(Me.ActiveControl, DataGridView)
        If Tabla Is Nothing Then e.Cancel = True : Exit Sub
        Declaraciones.ManejarContextMenu(ContextMenuStrip1, Tabla)
    End Sub
    ''' <summary>
    ''' Removes this user's work table when the form closes. Because the name carries UID, each
    ''' user's copy is kept apart.
    ''' </summary>
    Private Sub ZCronogramaCobros_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Cursor.Current = Cursors.WaitCursor
        Dim midb As DAO.Database = Declaraciones.ConectarBD(Declaraciones.MiRuta)
        midb.Execute("DROP table " & Declaraciones.UID & "CrC")
        midb.Close()
    End Sub
    ''' <summary>
    ''' F4 opens the calculator and F1 opens help topic 3310. Ctrl+C copies the selected cells, and
    ''' e.Handled is set only when the copy succeeded. Ctrl+F opens a new search only while
    ''' searching is enabled, and Ctrl+G repeats the last one.
    ''' </summary>
    Private Sub ZCronogramaCobros_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F4 Then
            Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me.ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3310")
        ElseIf e.KeyCode = Keys.C And e.Control = True Then
            If Declaraciones.CopiaCeldasDGV(Me.ActiveControl) = True Then e.Handled = True
        ElseIf e.KeyCode = Keys.F And e.Control = True Then
            If _Tlb_Busqueda.Enabled = True Then _Tlb_Busqueda0.PerformClick()
        ElseIf e.KeyCode = Keys.G And e.Control = True Then
            _Tlb_Busqueda1.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' Typing in the grid jumps to a matching row. Digits ('0' to '9', the characters between '/'
    ''' and ':') search the DGVDia column, and any other key searches DGVProveedor.
    ''' </summary>
    Private Sub ZCronogramaCobros_KeyPress(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If Me.ActiveControl.Name = "DGV" Then
            Declaraciones.Posicionamiento(IIf(e.KeyChar > "/"c And e.KeyChar < ":"c, DGV.Columns("DGVDia").Index, DGV.Columns("DGVProveedor").Index), DGV, AscW(e.KeyChar))
        End If
    End Sub
    Private Sub ZCronogramaCobros_FormClosed(ByVal Sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Declaraciones.SaleForm(Me, True)
    End Sub
    Private Sub ZCronogramaCobros_Load(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Cursor.Current = Cursors.WaitCursor
        ' The form's icon is built from the toolbar image that opened it. Setting Owner to
        ' Principal keeps the form tied to the main window.
        Icon = IconoDe(Principal.TSBCronCobro.Image)
        Owner = Principal
        Declaraciones.AjustaFondo(Me, Declaraciones.LetraGrande, True)

        ' Each combo gets an "all" entry first, so index 0 always means no filter and database
        ' items start at index 1.
        CbImp.Items.Add("Imputación: Todas")
        Declaraciones.LlenaCombo(Declaraciones.StrConexion, "Select codigo+'- '+nombre from VCuenta order by codigo", CbImp, 3, False)
        CbSuc.Items.Add("Sucursal: Todas")
        Declaraciones.LlenaCombo(Declaraciones.StrConexion, "Select codigo+'- '+nombre from FSucurs order by codigo", CbSuc, 3, False)
        CbVen.Items.Add("Vendedor: Todos")
        Declaraciones.LlenaCombo(Declaraciones.StrConexion, "Select codigo+'- '+nombre from VVende order by codigo", CbVen, 3, False)
        CbMon.Items.Add("Moneda: Todas")
        Declaraciones.LlenaCombo(Declaraciones.StrConexion, "Select cstr(codigo)+'- '+nombre from VMonedas order by codigo", CbMon, 3, False)
        ' Starts with the instalment-only condition in place, before CambioPeríodo builds the
        ' table and loads the grid for the first time.
        Filtros = " and not (cuotas=1 and gracia=0 and lapso=0)"
        CambioPeríodo()
        CType(_Tlb_Filtro.DropDown, ToolStripDropDownMenu).ShowImageMargin = False
    End Sub
    Private Sub ZCronogramaCobros_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        Declaraciones.MueveForms(Me, 1)
    End Sub
    Private Sub ZCronogramaCobros_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        Declaraciones.TooltipOnDisabled(sender, e, ToolTip1, Me)
    End Sub
    ''' <summary>
    ''' Due dates earlier than Controldi are drawn in red, with gold when selected. The empty Catch
    ''' ignores cells whose value cannot be compared, such as DBNull, so that painting carries on.
    ''' </summary>
    Private Sub DGV_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DGV.CellFormatting
        If e.ColumnIndex = DGV.Columns("DGVVencimiento").Index Then
            Try
                If e.Value < Controldi Then
                    e.CellStyle.ForeColor = Color.Red
                    e.CellStyle.SelectionForeColor = Color.Gold
                End If
            Catch
            End Try

        End If
        Declaraciones.PintaDGV(sender, e, True)
    End Sub
    Private Sub DGV_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DGV.CellPainting
        Declaraciones.ResaltaDGV(e, MiBusca)
    End Sub
    ''' <summary>
    ''' The label is repositioned only once the grid has at least 15 columns and the form is shown.
    ''' This avoids work while the columns are still being created.
    ''' </summary>
    Private Sub DGV_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DGV.ColumnWidthChanged
        If DGV.Columns.Count >= 15 And Me.CanFocus Then AjustaTx()
    End Sub
    ''' <summary>
    ''' Lb1 is placed under the DGVSaldocuota column, so it has to follow that column on horizontal
    ''' scrolling.
    ''' </summary>
    Private Sub DGV_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DGV.Scroll
        If e.ScrollOrientation = ScrollOrientation.HorizontalScroll Then AjustaTx()
    End Sub
    ''' <summary>
    ''' SortOrder is 1 for ascending and 2 for descending. Subtracting 1 gives the 0/1 values that
    ''' GetData passes back to DGV.Sort.
    ''' </summary>
    Private Sub DGV_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV.Sorted
        StB.Items(1).text = "Orden: " & DGV.SortedColumn.HeaderText & IIf(DGV.SortOrder = 1, "", " (descendente)")
        Columna = DGV.SortedColumn.index
        Direccion = DGV.SortOrder - 1
    End Sub
    Private Sub DGV_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV.SelectionChanged
        Declaraciones.SumaCeldas(sender, ToolTip1)
    End Sub
    ''' <summary>
    ''' The action is chosen by the button's position in its toolbar: 0 info, 2 filter, 4 search, 6
    ''' print. Moving items in the designer changes which case runs.
    ''' </summary>
    Private Sub Tlb_ButtonClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles _Tlb_Info.ButtonClick, _Tlb_Busqueda.ButtonClick, _Tlb_Impresion.ButtonClick, _Tlb_Filtro.ButtonClick
        Cursor.Current = Cursors.WaitCursor
        Dim Mi As ToolStripItem = Sender
        DGV.Focus()
        Select Case Mi.Owner.Items.IndexOf(Mi)
            Case 0 'Información del item seleccionado
                _Tlb_Info0.PerformClick()
            Case 2 'Filtros
                ' The grid is reloaded only when the dialog reports a change. The cursor then
                ' moves to the first row of the filtered column.
                If Declaraciones.FiltradoN(DGV, StB.Items(0), 1, MiBusca, MiFiltroN) Then   'acá comienza lo bueno, carga DGV
                    GetData()
                    If Not IsNothing(DGV.CurrentRow) Then DGV.CurrentCell = DGV.Item(Declaraciones.ColFiltro, 0)
                End If
            Case 4 'Búsquedas
                ' The Tag "Repite" switches the main button between repeating the last search and
                ' opening a new one.
                If _Tlb_Busqueda.Tag = "Repite" Then _Tlb_Busqueda1.PerformClick() Else _Tlb_Busqueda0.PerformClick() 'Botón izq o der?
            Case 6 'impresión
                _Tlb_Impresion0.PerformClick()
        End Select
    End Sub
    ''' <summary>
    ''' Items 0 to 3 print the report from a fresh fill of MiSql. Item 0 leaves GoPr as it was, item
    ''' 1 sets it to 1, and items 2 and 3 set it to -1. Item 3 then also mails the PDF.
    ''' </summary>
    Private Sub Tlb_Impresion(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles _Tlb_Impresion0.Click, _Tlb_Impresion1.Click, _Tlb_Impresion2.Click, _Tlb_Impresion3.Click, _Tlb_Impresion4.Click, _Tlb_Impresion5.Click, _Tlb_Impresion21.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Mi As ToolStripItem = Sender
        Select Case Mi.Owner.Items.IndexOf(Mi)
            Case 0, 1, 2, 3 'reporte
                If Mi.Owner.Items.IndexOf(Mi) = 1 Then GoPr = 1
                If Mi.Owner.Items.IndexOf(Mi) = 2 Or Mi.Owner.Items.IndexOf(Mi) = 3 Then GoPr = -1
                Dim data As DataSet = New DataSet
                Dim da As New OleDb.OleDbDataAdapter(MiSql, StrConexion)
                da.Fill(data, "Clientes")
                ' The subtitle lists each active combo filter, labelled only when a real item is
                ' chosen, followed by the quick-filter text from the status bar. The last numeric
                ' argument is 0 when the grid is sorted by vencimiento and 1 otherwise.
                Declaraciones.ImprimeRep("Cronograma de cobranzas " & Controlt & " (" & Usuario & ")", "ReportCronoPagos.rdlc", data, True, True, ((IIf(CbProv.SelectedIndex > 0, "Cliente=", "") & Trim(Microsoft.VisualBasic.Left(CbProv.Text, 60)) & " | " & IIf(CbImp.SelectedIndex > 0, "Imputación=", "") & Trim(CbImp.Text) & " | " & IIf(CbSuc.SelectedIndex > 0, "Sucursal=", "") & Trim(CbSuc.Text) & " | " & IIf(CbVen.SelectedIndex > 0, "Vendedor=", "") & Trim(CbVen.Text)) & " | " & StB.Items(0).Text), StB.Items(1).Text, DGV.SortedColumn.DataPropertyName, DGV.SortOrder, GoPr, Me, Controlt, "", "", "", Usuario, IIf(DGV.SortedColumn.DataPropertyName = "vencimiento", 0, 1), True, "")
                ' The mail goes to the CUIT of the current grid row, so that row has to belong to
                ' the intended customer.
                If Mi.Owner.Items.IndexOf(Mi) = 3 Then Declaraciones.MandaMailconPDF(DGV.Item("DGVCuit", DGV.CurrentRow.Index).Value, "Cronograma de cobranzas " & Controlt & " (" & Usuario & ")", "VCuit") 'solo manda si hay un cliente en el filtro rápido
            Case 5
                Declaraciones.ExpExcel(DGV, ToolTip1) 'exponer a Excel
            Case 7
                Declaraciones.CopiaPantalla(Me, ToolTip1, Tlb)
            Case 8
                Declaraciones.ImprimePantalla(Me, True, True)
        End Select
    End Sub
    Private Sub Tlb_Busqueda(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Tlb_Busqueda0.Click, _Tlb_Busqueda1.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Mi As ToolStripItem = sender
        Select Case Mi.Owner.Items.IndexOf(Mi)
            Case 0, 1 'Búsquedas desde el menú o repetir última búsqueda
                ' Index 0 opens a new search and index 1 repeats the previous one. The returned
                ' text is kept in MiBusca for cell highlighting.
                MiBusca = Declaraciones.Buscado(DGV, IIf(Mi.Owner.Items.IndexOf(Mi) = 0, True, False), _Tlb_Busqueda, ToolTip1)
        End Select
    End Sub
    Private Sub Tlb_Info(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Tlb_Info0.Click, _Tlb_Info1.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Mi As ToolStripItem = sender
        Select Case Mi.Owner.Items.IndexOf(Mi)
            Case 0
                ' Advances (Anticipo) and adjustments (Ajuste) are opened by their own number: the
                ' text after the first 9 characters, with spaces removed, behind an "OC" prefix
                ' and followed by the date. Any other row builds a key from date, CUIT, voucher
                ' type, number and formatted total. ZInfoVentas reads the key from Principal.Tag.
                If Microsoft.VisualBasic.Left(DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value, 8) = "Anticipo" Or Microsoft.VisualBasic.Left(DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value, 8) = "Ajuste  " Then
                    Principal.Tag = "OC" & Replace(Microsoft.VisualBasic.Right(DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value, Len(DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value) - 9), " ", "") + DGV.Item("DGVDia", DGV.CurrentRow.Index).Value
                Else
                    Principal.Tag = "Co" + DGV.Item("DGVDia", DGV.CurrentRow.Index).Value + DGV.Item("DGVCuit", DGV.CurrentRow.Index).Value + DGV.Item("DGVTipoCompr", DGV.CurrentRow.Index).Value + DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value + DGV.Item("DGVTotal", DGV.CurrentRow.Index).FormattedValue
                End If
                ZInfoVentas.ShowDialog()
            Case 1
                Declaraciones.LlamaInfoProv("OC", DGV.Item("DGVCuit", DGV.CurrentRow.Index).Value, DGV.Item("DGVDia", DGV.CurrentRow.Index).Value, DGV.Item("DGVTotal", DGV.CurrentRow.Index).FormattedValue, 0)
        End Select
    End Sub
    ''' <summary>
    ''' With an empty grid, the filter button stays enabled while any filter is active, so the user
    ''' can still clear the filter that emptied it. Item 21 needs a specific customer chosen in
    ''' CbProv.
    ''' </summary>
    Private Sub HabilitaControles()
        If DGV.Rows.Count = 0 Then
            _Tlb_Info.Enabled = False
            If MiFiltroN.Resultado & Filtros = "" Then _Tlb_Filtro.Enabled = False
            _Tlb_Busqueda.Enabled = False
            _Tlb_Impresion3.Enabled = False
            _Tlb_Impresion21.Enabled = False
        Else
            _Tlb_Info.Enabled = True
            _Tlb_Filtro.Enabled = True
            _Tlb_Busqueda.Enabled = True
            _Tlb_Impresion3.Enabled = True
            _Tlb_Impresion21.Enabled = IIf(CbProv.SelectedIndex > 0, True, False)
        End If

    End Sub
    Private Sub GetData() 'arma el filtro (si existe) y llena la grilla
        Cursor.Current = Cursors.WaitCursor
        ' The scroll position and current cell are saved before the reload and restored
        ' afterwards, so changing a filter does not send the user back to the top.
        Dim MiColSuperior As Integer
        Dim MiFilaSuperior As Integer
        Dim MiColActual As Integer
        Dim MiFilaActual As Integer
        If Not DGV.CurrentCell Is Nothing And Not DGV.FirstDisplayedCell Is Nothing Then
            MiColSuperior = DGV.FirstDisplayedCell.ColumnIndex
            MiFilaSuperior = DGV.FirstDisplayedCell.RowIndex
            MiColActual = DGV.CurrentCell.ColumnIndex
            MiFilaActual = DGV.CurrentCell.RowIndex
        End If
        ' "1=1" lets every filter fragment start with " and".
        ' Cuota M.E. is the instalment's share of the foreign amount (CuotaUSS), not the voucher's (USSRep).
        MiSql = "Select dia, proveedor, tipo_compr, numero, total, cuotas, gracia, lapso, montocuota, saldocuota, vencimiento, detalle, MonedaRep, iif(isnull(USSRep),Null,CuotaUSS) as USSRep, imput, suc, ven, cuit from " & Declaraciones.UID & "CrC where 1=1 " & MiFiltroN.Resultado & Filtros & " order by vencimiento, proveedor, dia, tipo_compr, numero"
        ' LlenaDGV replaces the grid's data source. Lb1 then totals SaldoCuota over the loaded
        ' rows and falls back to 0 when the sum is null because no rows matched.
        Declaraciones.LlenaDGV(Declaraciones.StrConexion, MiSql, DGV, False)
        Lb1.Text = Declaraciones.Nulo(DGV.DataSource.Tables("table1").Compute("Sum(SaldoCuota)", ""), 0)
        AjustaTx()
        HabilitaControles()
        ' The query's own ORDER BY is overridden by the user's last sort choice.
        DGV.Sort(DGV.Columns(Columna), Direccion)
        StB.Items(2).Text = "Total: " & DGV.RowCount & " registros"
        ' The saved cells may no longer exist after filtering leaves fewer rows or columns. In
        ' that case the restore is skipped silently.
        Try
            DGV.FirstDisplayedCell = DGV.Item(MiColSuperior, MiFilaSuperior)
            DGV.CurrentCell = DGV.Item(MiColActual, MiFilaActual)
        Catch
        End Try
    End Sub
    Private Sub AjustaTx()
        Declaraciones.UbicaTx(DGV, "DGVSaldocuota", Lb1)
    End Sub
    ''' <summary>
    ''' Rebuilds the work table from scratch. ArmaTablaCxC produces CrC1, which is joined to VVentas
    ''' to give each open voucher its full amount, instalment count, grace days and interval.
    ''' Instalments 2 to N are then added as rows, and the amount already collected is taken from
    ''' the earliest instalments. The current customer text is kept across the rebuild.
    ''' </summary>
    Sub CambioPeríodo()
        Dim Moment As String = CbProv.Text
        Cursor.Current = Cursors.WaitCursor
        Dim Zcuotas As Integer
        Dim ImpRest As Double
        Dim Clave As String
        Dim midb As DAO.Database = Declaraciones.ConectarBD(Declaraciones.MiRuta)
        Try
            ' The table may not exist on the first run, so a failed DROP is ignored.
            midb.Execute("DROP table " & Declaraciones.UID & "CrC")
        Catch
        End Try
        Dim Saldo, MiSaldo1 As DAO.Recordset
        Declaraciones.ArmaTablaCxC("CrC", IIf(ChCortes.CheckState = CheckState.Unchecked, True, False), 1) 'importe
        ' Vouchers with a zero instalment count become 1. Instalment 1 falls due at dia plus
        ' gracia, and saldocuota starts at 0 to be filled in further down. total takes the full
        ' VVentas amount, while bruto comes from CrC1.
        midb.Execute("Select " & Declaraciones.UID & "CrC1.*, " & Declaraciones.MNube & "VVentas.bruto as total, iif(" & Declaraciones.MNube & "vventas.cuotas=0,1," & Declaraciones.MNube & "vventas.cuotas) as cuotas, gracia, lapso, " & Declaraciones.MNube & "VVentas.bruto/cuotas as montocuota, cdbl(0) as saldocuota, " & Declaraciones.MNube & "VVentas.dia+gracia as vencimiento, 'Cuota   1 de '+cstr(cuotas) as detalle into [" & Declaraciones.UID & "CrC] from " & Declaraciones.UID & "CrC1 left JOIN " & Declaraciones.MNube & "VVentas ON " & Declaraciones.UID & "CrC1.cuit=" & Declaraciones.MNube & "VVentas.cuit and " & Declaraciones.UID & "CrC1.proveedor=" & Declaraciones.MNube & "VVentas.proveedor and " & Declaraciones.UID & "CrC1.dia=" & Declaraciones.MNube & "VVentas.dia and " & Declaraciones.UID & "CrC1.tipo_compr=" & Declaraciones.MNube & "VVentas.tipo_compr and " & Declaraciones.UID & "CrC1.numero=" & Declaraciones.MNube & "VVentas.numero Order by " & Declaraciones.UID & "CrC1.cuit, " & Declaraciones.UID & "CrC1.proveedor, " & Declaraciones.UID & "CrC1.tipo_compr, " & Declaraciones.UID & "CrC1.numero, " & Declaraciones.UID & "CrC1.dia")
        ' Rows with no VVentas match get null cuotas from the left join. They are turned into a
        ' single instalment due on the voucher date, for the whole bruto.
        midb.Execute("Update " & Declaraciones.UID & "CrC set cuotas=1, gracia=0, lapso=0, total=bruto, montocuota=bruto, vencimiento=dia, detalle='Cuota   1 de 1' where isnull(cuotas)")
        midb.Execute("Drop table " & Declaraciones.UID & "CrC1")
        Saldo = midb.OpenRecordset("Select * from " & Declaraciones.UID & "CrC where cuotas>1", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
        MiSaldo1 = midb.OpenRecordset("Select * from " & Declaraciones.UID & "CrC where 1=2", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
        ' MoveLast and MoveFirst make DAO count the records so that PercentPosition can drive the
        ' progress bar, here from 60 to 75.
        If Not Saldo.EOF Then
            Saldo.MoveLast(0)
            Saldo.MoveFirst()
        End If
        Dim RegVueltas As Byte
        While Not Saldo.EOF 'acá multiplicamos los registros
            RegVueltas = (60 + Saldo.PercentPosition / 100 * 15)
            Declaraciones.Barra(RegVueltas)
            Zcuotas = Saldo!cuotas
            ' Adds rows 2 to N for each multi-instalment voucher. Row 1 already exists from the
            ' SELECT INTO. With cuotas=1 the loop body never runs.
            For i = 2 To Zcuotas
                MiSaldo1.AddNew()
                MiSaldo1("nombre") = Saldo!nombre
                MiSaldo1("cuit") = Saldo!cuit
                MiSaldo1("proveedor") = Saldo!proveedor
                MiSaldo1("dia") = Saldo!dia
                MiSaldo1("tipo_compr") = Saldo!tipo_compr
                MiSaldo1("numero") = Saldo!numero
                MiSaldo1("bruto") = Saldo!bruto
                MiSaldo1("total") = Saldo!total
                MiSaldo1("cuotas") = Saldo!cuotas
                MiSaldo1("gracia") = Saldo!gracia
                MiSaldo1("lapso") = Saldo!lapso
                MiSaldo1("montocuota") = Saldo!montocuota
                ' A lapso of 30 is treated as calendar months after dia+gracia. Any other value
                ' adds lapso days per step. For example, gracia 10 and lapso 15 put instalment 3
                ' at dia + 10 + 30 days.
                If Saldo!lapso = 30 Then
                    MiSaldo1("vencimiento") = DateAdd(DateInterval.Month, i - 1, Date.FromOADate(CDate(Saldo!dia).ToOADate + Saldo!gracia))
                Else
                    MiSaldo1("vencimiento") = Date.FromOADate(CDate(Saldo!dia).ToOADate + Saldo!gracia + Saldo!lapso * (i - 1))
                End If
                ' The number is left-padded to three characters ("Cuota   2", "Cuota  10"). That
                ' makes the text sort by "detalle" in numeric order up to 999 instalments.
                MiSaldo1("detalle") = "Cuota " & Microsoft.VisualBasic.Right("   " & i, 3) & " de " & Zcuotas
                MiSaldo1("MonedaRep") = Saldo!MonedaRep
                MiSaldo1("USSRep") = Saldo!USSRep
                MiSaldo1("CuotaUSS") = Saldo!CuotaUSS
                MiSaldo1("imput") = Saldo!imput
                MiSaldo1("ven") = Saldo!ven
                MiSaldo1("suc") = Saldo!suc
                MiSaldo1.Update(1, False)
            Next
            Saldo.MoveNext()
        End While
        MiSaldo1.Close()
        Saldo.Close()
        ' Rows are read per voucher in instalment order. The paid part (total minus bruto) is used
        ' up from instalment 1 onward: fully covered instalments are deleted, and the first one
        ' not covered keeps the rest as saldocuota. For example, total 300, bruto 150 and 3
        ' instalments of 100 give ImpRest 150. Instalment 1 is deleted, leaving 50. Instalment 2
        ' gets saldocuota 50. Instalment 3 gets 100, so the balances add up to the 150 still owed.
        Saldo = midb.OpenRecordset("Select * from " & Declaraciones.UID & "CrC order by cuit, dia, tipo_compr, numero, detalle", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
        While Not Saldo.EOF ' recordcount indicaba sólo los de 1 cuota debido a que los otros están ordenados correctamente, no hay que modificarlos
            RegVueltas = (75 + Saldo.PercentPosition / 100 * 15)
            Declaraciones.Barra(RegVueltas)
            ' ImpRest is taken from the group's first row. The inner loop leaves the recordset on
            ' the next voucher's first row, so each pass of the outer loop starts a new voucher.
            ImpRest = Saldo!total - Saldo!bruto
            Clave = Saldo!cuit + Saldo!tipo_compr.ToString + Saldo!numero + CStr(Saldo!dia)
            ' The group key joins CUIT, type, number and date. Rows stay in the same group only
            ' while all four match.
            While Saldo!cuit + Saldo!tipo_compr.ToString + Saldo!numero + CStr(Saldo!dia) = Clave
                If Saldo!montocuota > 0 Then
                    ' Comparing at two decimals stops rounding left over from bruto/cuotas from
                    ' leaving a tiny balance on an instalment that is in fact fully paid.
                    If Math.Round(Saldo!montocuota, 2) <= Math.Round(ImpRest, 2) Then
                        ImpRest -= Saldo!montocuota
                        Saldo.Delete()
                        ' After Delete there is no current record. MovePrevious followed by the
                        ' MoveNext below lands on the record after the deleted one, even when the
                        ' deleted one was first.
                        Saldo.MovePrevious()
                    Else
                        Saldo.Edit()
                        Saldo!saldocuota = Math.Round(Saldo!montocuota, 2) - ImpRest
                        Saldo.Update(1, False)
                        ImpRest = 0
                    End If
                Else
                    ' This branch covers zero or negative instalments, such as those of credit
                    ' notes. There both values are negative, so an instalment "larger" than
                    ' ImpRest is the smaller credit and counts as fully applied.
                    If Saldo!montocuota > ImpRest Then
                        ImpRest -= Saldo!montocuota
                        Saldo.Delete()
                        Saldo.MovePrevious()
                    Else
                        Saldo.Edit()
                        Saldo!saldocuota = Math.Round(Saldo!montocuota, 2) - ImpRest
                        Saldo.Update(1, False)
                        ImpRest = 0
                    End If
                End If
                Saldo.MoveNext()
                If Saldo.EOF Then Exit While
            End While
        End While
        Saldo.Close()
        midb.Close()
        CbProv.Items.Clear()
        CbProv.Items.Add("Clientes: Todos")
        Declaraciones.LlenaCombo(Declaraciones.StrConexion, "Select distinct nombre from " & Declaraciones.UID & "CrC order by nombre", CbProv, 0, False)
        CbProv.Text = Moment
        If CbProv.Text = "" And Moment <> "" Then
            CbProv.Items.Add(Moment)
            CbProv.Text = Moment
        ElseIf CbProv.Text = "" Then
            CbProv.SelectedIndex = 0
        End If
        ' Completes the progress bar, which this method advanced through 60–75 and 75–90, before
        ' loading the grid.
        RegVueltas = 100
        Declaraciones.Barra(RegVueltas)
        GetData()
    End Sub
    Private Sub CopiarTSM_Click(sender As Object, e As EventArgs) Handles CopiarTSM.Click
        Declaraciones.CopiaCeldasDGV(Me.ActiveControl)
    End Sub
    ''' <summary>
    ''' Both the grid and the button are passed to ExpandeGrids, which presumably uses the button to
    ''' show the expanded state.
    ''' </summary>
    Private Sub TsbExpande_Click(sender As Object, e As EventArgs) Handles TsbExpande.Click
        Declaraciones.ExpandeGrids(Me, DGV, TsbExpande)
    End Sub
End Class
