' Shows the customers' unpaid vouchers in a grid, with filters, sorting, totals, reports and
' lookups. CambioPeríodo rebuilds a per-user work table named UID & "CxC1", and GetData queries
' that table into DGV. GetData builds its query from the combo filters in Filtros and the grid
' filter in MiFiltroN.Resultado, and keeps the text in MiSql so that reports use the same rows.
' The work table must exist before GetData runs, so Load and ChCortes call CambioPeríodo first.
' The table is dropped when the form closes.
#Region "Imports"
Imports DAO.OleDb
Imports System.Reflection
Imports System.ComponentModel
Imports Microsoft.Reporting.WinForms
#End Region

Partial Friend Class ZCxC
    Inherits System.Windows.Forms.Form

    Private ReadOnly Mdb As New DAO.DBEngine
    ''' <summary>
    ''' MiBusca keeps the last searched text so that cell painting can highlight it. Filtros and
    ''' MiSql are both String. Filtros holds the combo conditions, each starting with " and".
    ''' </summary>
    Private MiFiltroN As New DatosFiltrado, MiBusca As String, Filtros, MiSql As String
    ''' <summary>
    ''' These are the grid column index and the ListSortDirection value (0 ascending, 1 descending)
    ''' that GetData re-applies after every reload. DGV_Sorted keeps them current.
    ''' </summary>
    Private Columna As Integer = 14, Direccion As Byte = 0

#Region "EventosDelForm"
    ''' <summary>
    ''' WM_PARENTNOTIFY with WM_LBUTTONDOWN means a child control was clicked, so the cursor
    ''' position is converted to client coordinates and passed on.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        MyBase.WndProc(m)
        If m.Msg = WM_PARENTNOTIFY Then
            If m.WParam.ToInt32 = WM_LBUTTONDOWN Then ClickLikeWeb(Me, PointToClient(Cursor.Position))
        End If
    End Sub
    Private Sub CbSuc_SelectedIndexChanged(Sender As Object, e As EventArgs) Handles CbSuc.SelectedIndexChanged, CbProv.SelectedIndexChanged, CbImp.SelectedIndexChanged, CbVen.SelectedIndexChanged, CbMon.SelectedIndexChanged
        If CanFocus Then
            Filtros = ""
            ' Single quotes are doubled so that a name containing an apostrophe still forms a
            ' valid SQL literal.
            If CbProv.SelectedIndex > 0 Then Filtros += " and nombre='" & Replace(CbProv.Text, "'", "''") & "'"
            ' Items read "codigo- nombre", so the first two characters give the code.
            If CbSuc.SelectedIndex > 0 Then Filtros += " and suc='" & Strings.Left(CbSuc.Text, 2) & "'"
            If CbVen.SelectedIndex > 0 Then Filtros += " and ven='" & Strings.Left(CbVen.Text, 2) & "'"
            If CbImp.SelectedIndex > 0 Then Filtros += " and imput='" & Strings.Left(CbImp.Text, 2) & "'"
            ' The first listed currency is matched by an empty monedarep. Any other currency is
            ' searched for inside monedarep. For example, "2- Dólar" becomes Mid from position 4,
            ' which is "Dólar", and the condition is instr(monedarep,'Dólar')>0. Trim also copes
            ' with two-digit codes.
            If CbMon.SelectedIndex = 1 Then
                Filtros += " and monedarep=''"
            ElseIf CbMon.SelectedIndex > 1 Then
                Filtros += " and instr(monedarep,'" & Replace(Trim(Mid(CbMon.Text, 4, 30)), "'", "''") & "')>0"
            End If
            ' Late-bound call that shows the full selected text as the tooltip of the combo that
            ' changed.
            Sender.tooltiptext = Sender.text
            'Ejecuto el método GetData() 
            GetData()
        End If
    End Sub
    Private Sub ChCortes_CheckStateChanged(Sender As Object, e As EventArgs) Handles ChCortes.CheckStateChanged
        ' The cut-off option changes how the work table is built, so the table is rebuilt, not
        ' just queried again. CambioPeríodo does not call GetData itself. The grid refresh comes
        ' from the CbProv selection events raised while that combo is refilled.
        If CanFocus Then CambioPeríodo()
        DGV.Focus()
    End Sub
    Private Sub ChAgrupa_CheckStateChanged(Sender As Object, e As EventArgs) Handles ChAgrupa.CheckStateChanged
        ' Grouping only changes the query over the existing work table.
        If CanFocus Then GetData()
        DGV.Focus()
    End Sub
    Private Sub Command1_Click(Sender As Object, e As EventArgs) Handles Command1.Click
        Me.Close()
    End Sub
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        Dim Gr As DataGridView = TryCast(ActiveControl, DataGridView)
        ' The menu opens only when a grid has focus.
        If Gr Is Nothing Then e.Cancel = True : Exit Sub
        ManejarContextMenu(ContextMenuStrip1, Gr)
    End Sub
    Private Sub CxC_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Cursor.Current = Cursors.WaitCursor
        Dim db As DAO.Database = ConectarBD(MiRuta)
        Try
            ' DROP fails if the table was never created, which is why the error is ignored.
            db.Execute("DROP table " & UID & "CxC1", Type.Missing)
        Catch
        End Try
        db.Close()
    End Sub
    Private Sub ZCxC_KeyDown(Sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F4 Then
            Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3460")
        ElseIf e.KeyCode = Keys.C And e.Control Then
            If CopiaCeldasDGV(ActiveControl) Then e.Handled = True
        ElseIf e.KeyCode = Keys.F And e.Control Then
            If _Tlb_Busqueda.Enabled Then _Tlb_Busqueda0.PerformClick()
        ElseIf e.KeyCode = Keys.G And e.Control Then
            _Tlb_Busqueda1.PerformClick()
        End If
    End Sub
    Private Sub ZCxC_KeyPress(Sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' A digit ('0'..'9' lie between '/' and ':') jumps to a match in the Cuit column. Any
        ' other key jumps to a match in the Proveedor column.
        If ActiveControl.Name = "DGV" Then Posicionamiento(IIf(e.KeyChar > "/"c And e.KeyChar < ":"c, DGV.Columns("DGVCuit").Index, DGV.Columns("DGVProveedor").Index), DGV, AscW(e.KeyChar))
    End Sub
    Public Sub ZCxC_FormClosed(Sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        SaleForm(Me, True)
    End Sub
    Public Sub ZCxC_Load(Sender As Object, e As EventArgs) Handles Me.Load
        Cursor.Current = Cursors.WaitCursor
        Icon = IconoDe(Principal.TSBCxC.Image)
        ' When not Liberado, the info button and several print options are handed to NoLiberado.
        If Not Liberado Then
            NoLiberado(_Tlb_Info, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion1, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion2, Me, ToolTip1, 0)

            NoLiberado(_Tlb_Impresion21, Me, ToolTip1, 0)

            NoLiberado(_Tlb_Impresion3, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion4, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion5, Me, ToolTip1, 0)
        End If
        Owner = Principal
        AjustaFondo(Me, LetraGrande, True)
        ' Each combo gets its "all" entry at index 0 before the codes are loaded. The filter
        ' handler relies on this when it treats index 0 as no filter.
        CbImp.Items.Add("Imputación: Todas")
        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from VCuenta order by codigo", CbImp, 3, False)
        CbSuc.Items.Add("Sucursal: Todas")
        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from FSucurs order by codigo", CbSuc, 3, False)
        CbVen.Items.Add("Vendedor: Todos")
        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from VVende order by codigo", CbVen, 3, False)
        CbMon.Items.Add("Moneda: Todas")
        LlenaCombo(StrConexion, "Select cstr(codigo)+'- '+nombre from VMonedas order by codigo", CbMon, 3, False)
        ' CambioPeríodo has to run before GetData, because the query reads the work table it
        ' creates.
        CambioPeríodo()
        CbProv.SelectedIndex = 0
        GetData()
        CType(_Tlb_Filtro.DropDown, ToolStripDropDownMenu).ShowImageMargin = False
    End Sub
    Private Sub ZCxC_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 1)
    End Sub
    Private Sub ZCxC_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        TooltipOnDisabled(sender, e, ToolTip1, Me)
    End Sub
    Private Sub ZCxC_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Setting Fill and then NotSet makes the column take the remaining width once and then
        ' keep that width.
        DGV.Columns("DGVMoneda").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGV.Columns("DGVMoneda").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
    End Sub
#End Region
#Region "EventosDelDGV"
    Private Sub DGV_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGV.CellFormatting
        If e.ColumnIndex = DGV.Columns("DGVNumero").Index Then
            Try
                ' Voucher numbers beginning with "Anticipo" or "Ajuste  " (padded to 8 characters)
                ' are painted red. The Try absorbs values that cannot be cast to String, such as
                ' the null numero of grouped rows.
                If Strings.Left(CType(e.Value, String), 8) = "Anticipo" Or Strings.Left(CType(e.Value, String), 8) = "Ajuste  " Then
                    e.CellStyle.ForeColor = Color.Red : e.CellStyle.SelectionForeColor = Color.Gold
                End If
            Catch
            End Try
        End If
        PintaDGV(sender, e, True)
    End Sub
    Private Sub DGV_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DGV.CellPainting
        ResaltaDGV(e, MiBusca)
    End Sub
    Private Sub DGV_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        ' A click on header 1 sorts by DGVNombre instead and flips the direction: if the order is
        ' currently descending it becomes ascending (0), otherwise descending (1).
        If e.ColumnIndex = 1 Then DGV.Sort(DGV.Columns("DGVNombre"), IIf(DGV.SortOrder = SortOrder.Descending, 0, 1))
    End Sub
    Private Sub DGV_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles DGV.ColumnWidthChanged
        ' The total labels are repositioned only once the columns exist and the form is shown.
        If DGV.Columns.Count >= 12 And CanFocus Then AjustaTx()
    End Sub
    Private Sub DGV_Scroll(sender As Object, e As ScrollEventArgs) Handles DGV.Scroll
        If e.ScrollOrientation = ScrollOrientation.HorizontalScroll Then AjustaTx()
    End Sub
    Private Sub DGV_Sorted(sender As Object, e As EventArgs) Handles DGV.Sorted
        StB.Items(1).Text = "Orden: " & DGV.SortedColumn.HeaderText & IIf(DGV.SortOrder = SortOrder.Ascending, "", " (descendente)")
        ' SortOrder Ascending = 1 and Descending = 2, so subtracting 1 gives the ListSortDirection
        ' that GetData passes back to DGV.Sort.
        Columna = DGV.SortedColumn.Index : Direccion = CByte(DGV.SortOrder - 1)
    End Sub
    Private Sub DGV_SelectionChanged(sender As Object, e As EventArgs) Handles DGV.SelectionChanged
        SumaCeldas(sender, ToolTip1)
    End Sub
#End Region
#Region "EventosDefinidos"
    Private Sub Tlb_ButtonClick(Sender As Object, e As EventArgs) Handles _Tlb_Info.ButtonClick, _Tlb_Busqueda.ButtonClick, _Tlb_Impresion.ButtonClick, _Tlb_Filtro.ButtonClick
        Cursor.Current = Cursors.WaitCursor
        Dim TSB As ToolStripItem = CType(Sender, ToolStripItem)
        DGV.Focus()
        ' The items are the split buttons in their owner's strip: 0 info, 2 filter, 4 search, 6
        ' print.
        Select Case TSB.Owner.Items.IndexOf(TSB)
            Case 0
                _Tlb_Info0.PerformClick()
            Case 2 'bFiltro
                ' The grid is reloaded only when FiltradoN returns True. Because the filter goes
                ' into the SQL, the totals labels follow it.
                If FiltradoN(DGV, StB.Items(0), 1, MiBusca, MiFiltroN) Then
                    GetData()
                    If Not IsNothing(DGV.CurrentRow) Then DGV.CurrentCell = DGV(CInt(ColFiltro), 0)
                End If
            Case 4 'bBusqueda
                ' After a search the button is tagged "Repite", so its main click repeats the
                ' search instead of starting a new one.
                If _Tlb_Busqueda.Tag = "Repite" Then
                    _Tlb_Busqueda1.PerformClick()
                Else
                    _Tlb_Busqueda0.PerformClick()
                End If
            Case 6 'bImprimir
                _Tlb_Impresion0.PerformClick()
        End Select
    End Sub
    Private Sub Tlb_Impresion(Sender As Object, e As EventArgs) Handles _Tlb_Impresion0.Click, _Tlb_Impresion1.Click, _Tlb_Impresion2.Click, _Tlb_Impresion3.Click, _Tlb_Impresion4.Click, _Tlb_Impresion5.Click,
    _Tlb_Impresion21.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Tsb As ToolStripItem = CType(Sender, ToolStripItem)
        Select Case Tsb.Owner.Items.IndexOf(Tsb)
            ' Items 1 to 3 set GoPr (1 for item 1, -1 for items 2 and 3), and item 0 leaves it
            ' unchanged. The report reruns MiSql, so it has the same filters and grouping as the
            ' grid. The subtitle adds a label prefix only for combos set to a specific value,
            ' separated by " | ". The value passed after Usuario is 0 when the grid is sorted by
            ' cuit or nombre or is grouped, and 1 otherwise.
            Case 0, 1, 2, 3 'Vista previa de impresión de informes
                If Tsb.Owner.Items.IndexOf(Tsb) = 1 Then GoPr = 1
                If Tsb.Owner.Items.IndexOf(Tsb) = 2 Or Tsb.Owner.Items.IndexOf(Tsb) = 3 Then GoPr = -1
                'Armo un DataSet con los datos a imprimir: 
                Dim DS As New DataSet
                Dim DAdapter As New OleDbDataAdapter(MiSql, StrConexion)
                DAdapter.Fill(DS, "Clientes") 'Rellena el DataSet.
                ImprimeRep("Comprobantes no cobrados " & Controlt &
                               " (" & Usuario & ")", "ReportCxP.rdlc", DS, True, True,
                                IIf(CbProv.SelectedIndex > 0, "Cliente=", "") & Trim(Strings.Left(CbProv.Text, 60)) & " | " &
                                IIf(CbImp.SelectedIndex > 0, "Imputación=", "") & Trim(CbImp.Text) & " | " &
                                IIf(CbSuc.SelectedIndex > 0, "Sucursal=", "") & Trim(CbSuc.Text) & " | " &
                                IIf(CbVen.SelectedIndex > 0, "Vendedor=", "") & Trim(CbVen.Text) & " | " &
                                IIf(CbMon.SelectedIndex > 0, "Moneda=", "") & Trim(CbMon.Text) & " | " & StB.Items.Item(0).Text,
                                StB.Items(1).Text, DGV.SortedColumn.DataPropertyName, CByte(DGV.SortOrder), GoPr, Me,
                Controlt, Lb1_3.Text, IIf(ChAgrupa.Checked, 1, 0), "", Usuario, IIf(DGV.SortedColumn.DataPropertyName = "cuit" Or DGV.SortedColumn.DataPropertyName = "nombre" Or ChAgrupa.Checked, 0, 1), True, "")
                ' Item 3 also mails the report to the customer of the current row, identified by
                ' its Cuit.
                If Tsb.Owner.Items.IndexOf(Tsb) = 3 Then MandaMailconPDF(DGV.Item("DGVCuit", DGV.CurrentRow.Index).Value, "Comprobantes no cobrados " & Controlt &
                               " (" & Usuario & ")", "VCuit")
            Case 5 'Exportar a Excel
                ExpExcel(DGV, ToolTip1)
            Case 7 'Bitmap a portapapeles
                CopiaPantalla(Me, ToolTip1, Tlb)
            Case 8 'Imprimir pantalla
                ImprimePantalla(Me, True, True)
        End Select
    End Sub
    Private Sub Tlb_Busqueda(sender As Object, e As EventArgs) Handles _Tlb_Busqueda1.Click, _Tlb_Busqueda0.Click
        Cursor.Current = Cursors.WaitCursor
        Dim CualBoton As ToolStripItem = CType(sender, ToolStripItem)
        Select Case CualBoton.Owner.Items.IndexOf(CualBoton)
            ' Item 0 starts a new search and item 1 repeats the last one. The result is kept in
            ' MiBusca so that matching cells are highlighted.
            Case 0, 1 : MiBusca = Buscado(DGV, IIf(CualBoton.Owner.Items.IndexOf(CualBoton) = 0, True, False), _Tlb_Busqueda, ToolTip1)
        End Select
    End Sub
    Private Sub Tlb_Info(sender As Object, e As EventArgs) Handles _Tlb_Info0.Click, _Tlb_Info1.Click
        Cursor.Current = Cursors.WaitCursor
        Dim CualBoton As ToolStripItem = CType(sender, ToolStripItem)
        Select Case CualBoton.Owner.Items.IndexOf(CualBoton)
            Case 0
                ' Grouped rows carry no single voucher to show.
                If ChAgrupa.Checked Then Exit Sub
                ' For an advance or adjustment, the key is "OC" plus the text after the ninth
                ' character with spaces removed, plus the day. For example, "Anticipo 0012" gives
                ' "OC0012" followed by the day. Other vouchers use "Co" followed by day, Cuit,
                ' type, number and the formatted total. ZInfoVentas reads this key from
                ' Principal.Tag.
                If Strings.Left(DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value, 8) = "Anticipo" Or Strings.Left(DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value, 8) = "Ajuste  " Then
                    Principal.Tag = "OC" & Replace(Strings.Right(DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value, Len(DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value) - 9), " ", "") + DGV.Item("DGVDia", DGV.CurrentRow.Index).Value
                Else
                    Principal.Tag = "Co" + DGV.Item("DGVDia", DGV.CurrentRow.Index).Value + DGV.Item("DGVCuit", DGV.CurrentRow.Index).Value + DGV.Item("DGVTipoCompr", DGV.CurrentRow.Index).Value + DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value + DGV.Item("DGVTotal", DGV.CurrentRow.Index).FormattedValue
                End If
                ZInfoVentas.ShowDialog()
            Case 1
                LlamaInfoProv("OC", DGV.Item("DGVCuit", DGV.CurrentRow.Index).Value, DGV.Item("DGVDia", DGV.CurrentRow.Index).Value, DGV.Item("DGVTotal", DGV.CurrentRow.Index).FormattedValue, 0)
        End Select
    End Sub
#End Region
#Region "Metodos"
    Private Sub HabilitaControles()
        ' With no rows, the filter button stays enabled while any grid or combo filter is active,
        ' so the user can still remove the filter that emptied the grid.
        If DGV.Rows.Count = 0 Then
            _Tlb_Info.Enabled = False
            If MiFiltroN.Resultado & Filtros = "" Then _Tlb_Filtro.Enabled = False
            _Tlb_Busqueda.Enabled = False
            _Tlb_Impresion3.Enabled = False
        Else
            _Tlb_Info.Enabled = Liberado
            _Tlb_Filtro.Enabled = True
            _Tlb_Busqueda.Enabled = True
            _Tlb_Impresion3.Enabled = Liberado
        End If
    End Sub
    Private Sub GetData()
        Cursor.Current = Cursors.WaitCursor
        ' The first visible cell and the current cell are saved so that the view can be restored
        ' after the reload.
        Dim Col0, Row0, Col1, Row1 As Integer
        If DGV.CurrentCell IsNot Nothing And DGV.FirstDisplayedCell IsNot Nothing Then
            Col0 = DGV.FirstDisplayedCell.ColumnIndex : Row0 = DGV.FirstDisplayedCell.RowIndex
            Col1 = DGV.CurrentCell.ColumnIndex : Row1 = DGV.CurrentCell.RowIndex
        End If
        ' The grouped query returns one row per cuit, proveedor and nombre, with summed amounts
        ' and averaged days. Per-voucher fields are returned as nulls so the same grid columns
        ' still bind. "where 1=1" lets the filter strings, which start with " and", be appended
        ' directly.
        If ChAgrupa.Checked Then
            MiSql = "Select cuit, null as dia, proveedor, null as tipo_compr, null as numero, sum(total) as total, sum(bruto) as bruto, avg(días) as días, null as MonedaRep, sum(SaldoME) as saldome, " &
                    "sum(SaldoMN) as saldomn, null as suc, null as imput, null as ven, null as USSRep, null as [memo], nombre from " & UID & "CxC1 where 1=1 " & MiFiltroN.Resultado & Filtros & " group by cuit, proveedor, nombre order by nombre, proveedor"
        Else
            MiSql = "Select cuit, dia, proveedor, tipo_compr, numero, total, bruto, días, MonedaRep, SaldoME, SaldoMN, imput, suc, ven, nombre, USSRep, '' as [memo] from " & UID & "CxC1 where 1=1 " & MiFiltroN.Resultado & Filtros & " order by nombre, proveedor, dia, tipo_compr, numero"
        End If
        LlenaDGV(StrConexion, MiSql, DGV, False)
        ' The totals are computed over "table1" of the bound DataSet, so they cover all loaded
        ' rows, not just the selected ones.
        Lb1_0.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Bruto)", ""), 0)
        ' This is the average days: the sum of días divided by the row count, or 0 with no rows to
        ' avoid dividing by zero. For example, 10, 20 and 60 give 90 / 3 = 30. In grouped mode
        ' each row already holds a per-client average, so the label shows the mean of those
        ' averages.
        Lb1_1.Text = Format(If(DGV.RowCount = 0, 0, Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Días)", ""), 0) / DGV.RowCount), "0")
        Lb1_3.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(SaldoME)", ""), 0)
        Lb1_5.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(SaldoMN)", ""), 0)
        AjustaTx() : HabilitaControles()
        DGV.Sort(DGV.Columns(Columna), Direccion) 'Ordeno por la última columna ordenada anteriormente
        StB.Items.Item(2).Text = "Total: " & DGV.RowCount & " registros"
        ' The saved indices can exceed the new row or column count after filtering, so a failed
        ' restore is ignored.
        Try
            DGV.FirstDisplayedCell = DGV(Col0, Row0)
            DGV.CurrentCell = DGV(Col1, Row1)
        Catch : End Try
    End Sub
    Private Sub AjustaTx()
        ' Each total label is aligned under its grid column, so this must run after widths change
        ' or the grid scrolls horizontally.
        UbicaTx(DGV, "DGVSaldoMN", Lb1_5)
        UbicaTx(DGV, "DGVSaldoME", Lb1_3)
        UbicaTx(DGV, "DGVDías", Lb1_1)
        UbicaTx(DGV, "DGVBruto", Lb1_0)
    End Sub
    Public Sub CambioPeríodo()
        ' The selected client is remembered because the client combo is cleared and refilled from
        ' the rebuilt table.
        Dim Selecc As String = CbProv.Text
        Cursor.Current = Cursors.WaitCursor
        Dim db As DAO.Database = ConectarBD(MiRuta)
        Try
            db.Execute("DROP table " & UID & "CxC1", Type.Missing)
        Catch : End Try
        ' The second argument is True only while ChCortes is unchecked.
        ArmaTablaCxC("CxC", IIf(ChCortes.CheckState = CheckState.Unchecked, True, False), 1.6)
        db.Close()
        CbProv.Items.Clear() : CbProv.Items.Add("Clientes: Todos")
        LlenaCombo(StrConexion, "Select distinct nombre from " & UID & "CxC1 order by nombre", CbProv, 0, False)
        CbProv.Text = Selecc
        If CbProv.Text = "" And Selecc <> "" Then
            CbProv.Items.Add(Selecc)
            CbProv.Text = Selecc
        ElseIf CbProv.Text = "" Then
            CbProv.SelectedIndex = 0
        End If
        Barra(100)
    End Sub
#End Region

    Private Sub CopiarTSM_Click(sender As Object, e As EventArgs) Handles CopiarTSM.Click
        CopiaCeldasDGV(ActiveControl)
    End Sub
End Class
