' Builds a per-article stock and margin grid from temporary Jet tables whose names start with UID,
' and keeps it in step with the user's choices. On load, CambioPeríodo rebuilds UID & "Mar" from
' stock movements, sales details and purchase records, passing through a chain of intermediate
' tables. It then calls GetData, which recomputes the price and margin columns for the chosen
' price list and refills DGV. The combo boxes, the filter button and the sort event all lead back
' to GetData, and Columna/Direccion carry the last sort across each refill. Printing runs MiSql,
' the last query GetData built, and closing the form drops the temporary tables.
Imports System.ComponentModel
Imports System.Windows.Forms.DataVisualization.Charting
Imports DAO
Imports System.EventArgs
Imports System.Windows.Forms.Form
Imports DAO.OleDb
Imports Microsoft.Reporting.WinForms
Friend Class StockMargenes
    ''' <summary>
    ''' Filter built by FiltradoN; GetData appends its Resultado to the where clause, and
    ''' HabilitaControles tests it to see whether any filter is active.
    ''' </summary>
    Private MiFiltroN As New DatosFiltrado
    ''' <summary>
    ''' Last search text returned by Buscado; ResaltaDGV uses it on every cell paint, and FiltradoN
    ''' also receives it.
    ''' </summary>
    Private MiBusca As String
    ''' <summary>
    ''' Where fragment built from CbGrupo. It starts as Nothing, which concatenates as an empty
    ''' string, so GetData works before any combo change.
    ''' </summary>
    Private Filtros As String
    ''' <summary>
    ''' Last select run by GetData; Tlb_Impresion runs it again to fill the report, so a printout
    ''' shows the same filters as the grid.
    ''' </summary>
    Private MiSql As String
    Private Columna As Integer = 0
    ''' <summary>
    ''' Stored as SortOrder minus one: Ascending (1) becomes 0 and Descending (2) becomes 1, which
    ''' are the values DGV.Sort takes as ListSortDirection. The starting 0/0 sorts by the first
    ''' column, ascending.
    ''' </summary>
    Private Direccion As Byte = 0
    ''' <summary>
    ''' WM_PARENTNOTIFY with WM_LBUTTONDOWN arrives when a child control is clicked; base handling
    ''' runs first, then the click point in form coordinates goes to ClickLikeWeb.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)
        If m.Msg = WM_PARENTNOTIFY Then
            If m.WParam.ToInt32() = WM_LBUTTONDOWN Then ClickLikeWeb(Me, PointToClient(Cursor.Position))
        End If
    End Sub
    Private Sub CbGrupo_SelectedIndexChanged(Sender As Object, e As EventArgs) Handles CbGrupo.SelectedIndexChanged, CbTipo.SelectedIndexChanged
        ' CanFocus is False until the form is shown, so filling the combos during Load does not
        ' run GetData; CambioPeríodo calls it at the end instead.
        If Me.CanFocus Then
            Filtros = ""
            If CbGrupo.SelectedIndex > 0 Then Filtros &= " and nrogrupo='" & Replace(Microsoft.VisualBasic.Left(CbGrupo.Text, 2), "'", "''") & "'"
            Sender.tooltiptext = Sender.text
            GetData()
        End If
    End Sub
    Private Sub Command1_Click(Sender As Object, e As EventArgs) Handles Command1.Click
        Close()
    End Sub

    ''' <summary>
    ''' The menu opens only when a grid has focus; otherwise opening is cancelled.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As CancelEventArgs) Handles ContextMenuStrip1.Opening
        Dim Grilla As DataGridView = TryCast(Me.ActiveControl, DataGridView)
        If Grilla Is Nothing Then e.Cancel = True : Exit Sub
        ManejarContextMenu(ContextMenuStrip1, Grilla)
    End Sub

    Private Sub DGV_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DGV.CellFormatting
        ' Negative margins show red, or gold when selected. The Try ignores values that cannot be
        ' compared with zero, such as the Null margins GetData writes.
        If e.ColumnIndex = DGV.Columns.Item("DGVMargen").Index Then
            Try
                If e.Value < 0 Then
                    e.cellstyle.forecolor = Color.Red
                    e.cellstyle.selectionforecolor = Color.Gold
                End If
            Catch
            End Try
        End If
        PintaDGV(sender, e, True)
    End Sub
    Private Sub DGV_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DGV.CellPainting
        ' Paints search hits for MiBusca inside the cells.
        ResaltaDGV(e, MiBusca)
    End Sub
    Private Sub DGV_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellEnter
        ' The grid scrolls right one column at a time until the current cell shows at full width.
        ' It stops at the last column, as when the grid is not laid out yet (Mono, during Load).
        Do While (Not DGV.CurrentCell.Displayed OrElse DGV.GetCellDisplayRectangle(DGV.CurrentCell.ColumnIndex, DGV.CurrentCell.RowIndex, True).Width <> DGV.Columns(DGV.CurrentCell.ColumnIndex).Width) AndAlso DGV.FirstDisplayedScrollingColumnIndex < DGV.ColumnCount - 1
            DGV.FirstDisplayedScrollingColumnIndex += 1
        Loop
    End Sub
    Private Sub DGV_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DGV.ColumnWidthChanged
        ' Lb1_0 is positioned under DGVI only once the grid has at least eight columns and the
        ' form can take focus, so resizes during setup are skipped.
        If DGV.Columns.Count >= 8 And Me.CanFocus Then AjustaTx()
    End Sub
    Private Sub DGV_Scroll(sender As Object, e As System.Windows.Forms.ScrollEventArgs) Handles DGV.Scroll
        ' A horizontal scroll moves the DGVI column, so the total label is moved to follow it.
        If e.ScrollOrientation = ScrollOrientation.HorizontalScroll Then AjustaTx()
    End Sub
    Private Sub DGV_Sorted(sender As Object, e As EventArgs) Handles DGV.Sorted
        ' Besides updating the status text, stores the sort so that GetData can apply it again
        ' after a refill.
        StB.Items(1).Text = "Orden: " & DGV.SortedColumn.HeaderText & IIf(DGV.SortOrder = SortOrder.Ascending, "", " (descendente)")
        Columna = DGV.SortedColumn.Index
        Direccion = CInt(DGV.SortOrder) - 1
    End Sub
    Private Sub DGV_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV.SelectionChanged
        SumaCeldas(sender, ToolTip1)
    End Sub
    Private Sub StockMargenes_KeyDown(ByVal Sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F4 Then
            Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3520")
        ElseIf e.KeyCode = Keys.C And e.Control Then
            ' Ctrl+C is marked handled only when CopiaCeldasDGV reports that it copied.
            If CopiaCeldasDGV(Me.ActiveControl) Then e.Handled = True
        ElseIf e.KeyCode = Keys.F And e.Control Then
            If _Tlb_Busqueda.Enabled Then _Tlb_Busqueda0.PerformClick()
        ElseIf e.KeyCode = Keys.G And e.Control Then
            _Tlb_Busqueda1.PerformClick()
        End If
    End Sub
    Private Sub StockMargenes_KeyPress(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' A digit ('0'..'9', between "/" and ":") searches the DGVCodigo column, and any other key
        ' searches DGVNombre; typing "7" positions by code.
        Posicionamiento(IIf(e.KeyChar > "/" And e.KeyChar < ":", DGV.Columns.Item("DGVCodigo").Index, DGV.Columns.Item("DGVNombre").Index), DGV, AscW(e.KeyChar))
    End Sub
    Private Sub StockMargenes_FormClosed(ByVal Sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Cursor.Current = Cursors.WaitCursor
        Dim DBs As Database = ConectarBD(MiRuta)
        ' Each DROP runs even if the table is missing; all five names are tried so that leftovers
        ' from a partial rebuild are removed too.
        On Error Resume Next
        DBs.Execute("DROP table " & UID & "Mar")
        DBs.Execute("DROP table " & UID & "Mar2")
        DBs.Execute("DROP table " & UID & "Mar5")
        DBs.Execute("DROP table " & UID & "Mar6")
        DBs.Execute("DROP table " & UID & "Mar7")
        On Error GoTo 0
        DBs.Close()
        SaleForm(Me, True)
    End Sub
    Private Sub StockMargenes_Load(ByVal Sender As Object, e As System.EventArgs) Handles Me.Load
        Cursor.Current = Cursors.WaitCursor
        Me.Icon = IconoDe(Principal.TSBMargStock.Image)
        Me.Owner = Principal
        AjustaFondo(Me, LetraGrande, True)
        ' Index 0 stands for no group filter, as checked in CbGrupo_SelectedIndexChanged.
        CbGrupo.Items.Add("Grupo: Todos")
        ' Only groups with code below 98 are listed, matching CambioPeríodo, which removes
        ' articles whose code starts with 98 or 99.
        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from " & MNube & "VGrupos where usa=1 and val(codigo)<98 order by codigo", CbGrupo, 3, False)
        ' The formula is padded 100 spaces to the right of the visible text. GetData takes the
        ' rightmost 50 characters and trims the leading spaces, which yields just the formula as
        ' long as it fits in 50 characters. Tlb_Impresion takes the leftmost 40 for the report
        ' header.
        LlenaCombo(StrConexion, "Select codigo+'- '+nombre+'                                                                                                    '+formula from " & MNube & "VLista where usa=1 order by codigo", CbTipo, 3, False)
        CambioPeríodo()
        CType(_Tlb_Filtro.DropDown, ToolStripDropDownMenu).ShowImageMargin = False
    End Sub
    Private Sub StockMargenes_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 1)
    End Sub
    Private Sub StockMargenes_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        TooltipOnDisabled(sender, e, ToolTip1, Me)
    End Sub
    Private Sub Tlb_ButtonClick(ByVal Sender As Object, e As EventArgs) Handles _Tlb_Info.ButtonClick, _Tlb_Busqueda.ButtonClick, _Tlb_Filtro.ButtonClick, _Tlb_Impresion.ButtonClick
        Cursor.Current = Cursors.WaitCursor
        Dim Tb As ToolStripItem = Sender
        DGV.Focus()
        ' The split buttons sit at indexes 0, 2, 4 and 6, with separators between them. For the
        ' filter, GetData and the move to the first row run only when FiltradoN returns True.
        Select Case Tb.Owner.Items.IndexOf(Tb)
            Case 0 : _Tlb_Info0.PerformClick()
            Case 2 : If FiltradoN(DGV, StB.Items(0), 1, MiBusca, MiFiltroN) Then GetData() : If Not IsNothing(DGV.CurrentRow) Then DGV.CurrentCell = DGV(ColFiltro, 0)
            ' When the Tag is "Repite", the main button repeats the last search instead of
            ' starting a new one.
            Case 4 : If _Tlb_Busqueda.Tag = "Repite" Then _Tlb_Busqueda1.PerformClick() Else _Tlb_Busqueda0.PerformClick()
            Case 6 : _Tlb_Impresion0.PerformClick()
        End Select
        HabilitaControles()
    End Sub
    Private Sub Tlb_Impresion(ByVal Sender As Object, e As EventArgs) Handles _Tlb_Impresion0.Click, _Tlb_Impresion1.Click, _Tlb_Impresion2.Click, _Tlb_Impresion3.Click, _Tlb_Impresion4.Click, _Tlb_Impresion5.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Tb As ToolStripItem = Sender
        Select Case Tb.Owner.Items.IndexOf(Tb)
            ' Item 1 sets GoPr to 1 and item 2 to -1; item 0 leaves GoPr as it was. The report
            ' data is refetched with MiSql into a table named "Clientes".
            Case 0, 1, 2
                If Tb.Owner.Items.IndexOf(Tb) = 1 Then GoPr = 1
                If Tb.Owner.Items.IndexOf(Tb) = 2 Then GoPr = -1
                Dim DAenv As New DataSet
                Dim dadetalle As New OleDbDataAdapter(MiSql, StrConexion)
                dadetalle.Fill(DAenv, "Clientes")
                ' The report follows the grid's current sort column and direction, and it passes 0
                ' when sorting is by Codigo and 1 otherwise.
                ImprimeRep("Márgenes por artículos " & Controlt & " (" & Usuario & ")", "ReportSMargStock.rdlc", DAenv, True, True, "Lista de precios=" & Trim(Microsoft.VisualBasic.Left(CbTipo.Text, 40)) & " | " & IIf(CbGrupo.SelectedIndex > 0, "Grupo=", "") & CbGrupo.Text & " | " & StB.Items(0).Text, StB.Items(1).Text, DGV.SortedColumn.DataPropertyName, CInt(DGV.SortOrder), GoPr, Me, Controlt, "", "", "", Usuario, IIf(DGV.SortedColumn.DataPropertyName = "Codigo", 0, 1), True, "")
            Case 4
                ExpExcel(DGV, ToolTip1)
            Case 6
                CopiaPantalla(Me, ToolTip1, Tlb)
            Case 7
                ImprimePantalla(Me, True, True)
        End Select
    End Sub
    Private Sub Tlb_Busqueda(ByVal sender As Object, e As EventArgs) Handles _Tlb_Busqueda0.Click, _Tlb_Busqueda1.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Tb As ToolStripItem = sender
        Select Case Tb.Owner.Items.IndexOf(Tb)
            ' Item 0 starts a new search and item 1 repeats the last one; the result is kept in
            ' MiBusca for highlighting.
            Case 0, 1 : MiBusca = Buscado(DGV, IIf(Tb.Owner.Items.IndexOf(Tb) = 0, True, False), _Tlb_Busqueda, ToolTip1)
        End Select
    End Sub
    Private Sub Tlb_Info(sender As Object, e As EventArgs) Handles _Tlb_Info0.Click, _Tlb_Info1.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Tb As ToolStripItem = sender
        Select Case Tb.Owner.Items.IndexOf(Tb)
            Case 0
                ' Opens the article summary for the current row, matches its price list to CbTipo
                ' only when they differ, then positions it with Ubicarse. It needs a current row;
                ' HabilitaControles disables Info when the grid is empty.
                MuestraForm(SResumenArticulos)
                SResumenArticulos.CbArt.Text = DGV.Item("DGVCodigo", DGV.CurrentRow.Index).Value + " " + DGV.Item("DGVNombre", DGV.CurrentRow.Index).Value
                If SResumenArticulos.CbTipo.Text <> CbTipo.Text Then SResumenArticulos.CbTipo.Text = CbTipo.Text
                Ubicarse(SResumenArticulos.DGV.Columns("DGVResCDetalle").Index, -1, True, SResumenArticulos.DGV, "______________ " & Controlt & " ______________", 0, "", 0, "", 0, "")
            Case 1
        End Select
    End Sub
    Private Sub HabilitaControles()
        If DGV.Rows.Count = 0 Then
            _Tlb_Info.Enabled = False
            ' With no rows, the filter button stays enabled while any filter or group condition is
            ' active, so a filter that matched nothing can still be undone.
            If MiFiltroN.Resultado & Filtros = "" Then _Tlb_Filtro.Enabled = False
            _Tlb_Busqueda.Enabled = False
            _Tlb_Impresion3.Enabled = False
        Else
            _Tlb_Info.Enabled = True
            _Tlb_Filtro.Enabled = True
            _Tlb_Busqueda.Enabled = True
            ' Item 3 of the print menu follows Liberado whenever there are rows.
            _Tlb_Impresion3.Enabled = Liberado
        End If
    End Sub
    Private Sub GetData()
        Cursor.Current = Cursors.WaitCursor
        Dim ColIx, RowIx, ColCx, RowCx As Integer
        ' Saves the first visible cell and the current cell so that the view can be restored after
        ' the refill.
        If DGV.CurrentCell IsNot Nothing And DGV.FirstDisplayedCell IsNot Nothing Then
            ColIx = DGV.FirstDisplayedCell.ColumnIndex : RowIx = DGV.FirstDisplayedCell.RowIndex
            ColCx = DGV.CurrentCell.ColumnIndex : RowCx = DGV.CurrentCell.RowIndex
        End If
        ' "where 1=1" lets every filter fragment start with " and".
        MiSql = "Select codigo, nombre, i, px, unitad, total, PrecioT, Margen, Grupo, nrogrupo from " & UID & "Mar where 1=1 " & MiFiltroN.Resultado & Filtros & " order by codigo"
        Dim DBs As Database = ConectarBD(MiRuta)
        ' Appends the formula taken from CbTipo to "precio", so PrecioT is recomputed in the table
        ' each time the price list changes.
        DBs.Execute("Update " & UID & "Mar set PrecioT=precio" & LTrim(Microsoft.VisualBasic.Right(CbTipo.Text, 50)))
        ' Margin is the price over the total cost, minus one: PrecioT 100 and total 80 give 0.25.
        ' A PrecioT of 0 gives -1, which the next update sets to Null so it shows blank.
        DBs.Execute("Update " & UID & "Mar set margen=precioT/total-1")
        DBs.Execute("Update " & UID & "Mar set margen=Null where margen=-1")
        DBs.Close()
        LlenaDGV(StrConexion, MiSql, DGV, False)
        Lb1_0.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(I)", ""), 0)
        AjustaTx()
        HabilitaControles()
        ' Applies the stored sort again, since refilling the grid resets it.
        DGV.Sort(DGV.Columns.Item(Columna), Direccion)
        StB.Items(2).Text = "Total: " & DGV.RowCount & " registros"
        ' Restoring the saved positions fails when the new result has fewer rows or the cell is
        ' not visible; the Try keeps the grid's default position in that case.
        Try
            DGV.FirstDisplayedCell = DGV.Item(ColIx, RowIx)
            DGV.CurrentCell = DGV.Item(ColCx, RowCx)
        Catch
        End Try
    End Sub
    Private Sub AjustaTx()
        ' Places Lb1_0 under the DGVI column of DGV.
        UbicaTx(DGV, "DGVI", Lb1_0)
    End Sub
    Public Sub CambioPeríodo()
        Cursor.Current = Cursors.WaitCursor
        Dim DB As Database = ConectarBD(MiRuta)
        ' Missing tables are ignored while dropping leftovers from an earlier run.
        On Error Resume Next
        DB.Execute("DROP table " & UID & "Mar")
        DB.Execute("DROP table " & UID & "Mar2")
        DB.Execute("DROP table " & UID & "Mar5")
        DB.Execute("DROP table " & UID & "Mar6")
        DB.Execute("DROP table " & UID & "Mar7")
        On Error GoTo 0
        Dim Progreso As Byte = 0
        Barra(Progreso)
        ' Creates UID & "Mar" from tipo 0 and 1 stock movements dated up to Controld; the precio
        ' column is created as 0 here.
        DB.Execute("Select " & MNube & "sstock.codigo as codigo, sum(cantidad) as i, cdbl(0) as precio into " & UID & "Mar from " & MNube & "SStock where fecha<=#" & AFechaServer(Controld) & "# and (tipo=1 or tipo=0) group by " & MNube & "sstock.codigo")
        ' Adds tipo 1 movements that have no fecha, counted by fechafact up to Controli.
        DB.Execute("Insert into " & UID & "Mar Select " & MNube & "sstock.codigo as codigo, sum(cantidad) as i from " & MNube & "SStock where isnull(fecha) and fechafact<=" & Controli & " and tipo=1 group by " & MNube & "sstock.codigo")
        ' Sales subtract quantity, except for the listed tipo_compr codes, which the next
        ' statement adds back with a positive sign. Codes starting 98 or 99 are left out.
        DB.Execute("Insert into " & UID & "Mar Select codigo, sum(-cantidad) as i from " & MNube & "VDetall, " & MNube & "VVentas where " & MNube & "VDetall.tipo_compr=" & MNube & "VVentas.tipo_compr and " & MNube & "VDetall.numero=" & MNube & "VVentas.numero and left(codigo,2)<>'99' and left(codigo,2)<>'98' and " & MNube & "VVentas.tipo_compr NOT IN ('003','008','013','021','053','077','095','110','112','113','114','119','197','203','208') and subdiario<=" & Controli & " group by codigo")
        DB.Execute("Insert into " & UID & "Mar Select codigo, sum(cantidad) as i from " & MNube & "VDetall, " & MNube & "VVentas where " & MNube & "VDetall.tipo_compr=" & MNube & "VVentas.tipo_compr and " & MNube & "VDetall.numero=" & MNube & "VVentas.numero and left(codigo,2)<>'99' and left(codigo,2)<>'98' and (" & MNube & "vventas.tipo_compr IN ('003','008','013','021','053','077','095','110','112','113','114','119','197','203','208')) and subdiario<=" & Controli & " group by codigo")
        ' Subtracts tipo 2 movements dated in range whose fechafact is after Controli or empty.
        DB.Execute("Insert into " & UID & "Mar Select codigo, sum(-cantidad) as i from " & MNube & "SStock where fecha<=#" & AFechaServer(Controld) & "# and tipo=2 and (FechaFact>" & Controli & " or isnull(fechafact)) group by " & MNube & "sstock.codigo")
        Progreso = 15
        Barra(Progreso)
        ' Adds a zero-quantity row for each article in VCodigo, so that articles without movements
        ' still appear. The code is built as grupo+codigo, matching the other rows.
        DB.Execute("Insert into " & UID & "Mar Select 0.00 as i, " & MNube & "VCodigo.grupo+" & MNube & "vcodigo.codigo as codigo,  precio from " & MNube & "VCodigo")
        Progreso = 20
        Barra(Progreso)
        ' Sums the quantity for each code into Mar2 and adds the name, cost fields, price and
        ' group. The inner joins drop codes with no matching article or group, where the group is
        ' the first two characters of the code.
        DB.Execute("Select " & UID & "Mar.codigo, " & MNube & "VCodigo.nombre, sum(" & UID & "Mar.i) as i, cdbl(0) as px, CostoAd, CostoPorc, cdbl(0) as total, cdbl(0) as totalad, cdbl(0) as unitad, cdbl(0) as Margen, cdbl(0) as PrecioT, " & MNube & "VCodigo.precio, " & MNube & "VGrupos.nombre as Grupo, " & MNube & "VGrupos.codigo as nrogrupo into " & UID & "Mar2 from " & UID & "Mar, " & MNube & "VCodigo, " & MNube & "VGrupos where " & UID & "Mar.codigo=" & MNube & "VCodigo.grupo+" & MNube & "vcodigo.codigo and left(" & UID & "Mar.codigo,2)=" & MNube & "VGrupos.codigo group by " & UID & "Mar.codigo, " & MNube & "VCodigo.nombre, " & MNube & "VGrupos.nombre, " & MNube & "VGrupos.codigo, costoad, costoporc, " & MNube & "VCodigo.precio order by " & UID & "Mar.codigo")
        DB.Execute("Drop table " & UID & "Mar")
        DB.Execute("Delete from " & UID & "Mar2 where left(codigo,2)='98' or left(codigo,2)='99'", RecordsetOptionEnum.dbSeeChanges)
        Progreso = 45
        Barra(Progreso)
        ' "where 1=2" copies only the column types of fecha, giving an empty table for the dates.
        DB.Execute("Select codigo, fecha as MiRemito, fecha as MiFactura into " & UID & "Mar4 from " & MNube & "SStock where 1=2")
        ' Latest nonzero, non-tipo-2 stock entry date per article, up to Controld; the next
        ' statement picks up the importe on that date into Mar6.
        DB.Execute("Insert into " & UID & "Mar4 Select " & MNube & "sstock.codigo, max(fecha) as MiRemito from " & MNube & "SStock, " & UID & "Mar2 where " & MNube & "sstock.codigo=" & UID & "Mar2.codigo and importe<>0 and tipo<>2 and fecha<=#" & AFechaServer(Controld) & "# group by " & MNube & "sstock.codigo")
        DB.Execute("Select " & MNube & "sstock.codigo, MiRemito, importe as ImporteR into " & UID & "Mar6 from " & UID & "Mar4, " & MNube & "SStock where " & MNube & "sstock.codigo=" & UID & "Mar4.codigo and " & MNube & "SStock.fecha=miremito and tipo<>2")
        DB.Execute("Delete from " & UID & "Mar4", RecordsetOptionEnum.dbSeeChanges)
        Progreso = 60
        Barra(Progreso)
        ' Latest purchase day per article, found by joining stock rows to CCompras on number,
        ' subdiario and tipo_compr. Mar5 keeps one row per code, and Mar7 takes the importe on
        ' that day.
        DB.Execute("Insert into " & UID & "Mar4 Select " & MNube & "sstock.codigo, max(dia) as MiFactura from " & MNube & "SStock, " & MNube & "CCompras, " & UID & "Mar2 where " & MNube & "sstock.codigo=" & UID & "Mar2.codigo and " & MNube & "SStock.nrofact=" & MNube & "CCompras.numero and " & MNube & "SStock.fechafact=" & MNube & "CCompras.subdiario and " & MNube & "SStock.tipo_compr=" & MNube & "CCompras.tipo_compr and importe<>0 and tipo<>2 and dia<=#" & AFechaServer(Controld) & "# group by " & MNube & "sstock.codigo")
        DB.Execute("Select codigo, max(" & UID & "Mar4.mifactura) as MiFactura into " & UID & "Mar5 from " & UID & "Mar4  group by codigo")
        DB.Execute("Drop table " & UID & "Mar4")
        DB.Execute("Select " & MNube & "sstock.codigo, MiFactura, importe as ImporteF into " & UID & "Mar7 from " & UID & "Mar5, " & MNube & "SStock, " & MNube & "CCompras where " & MNube & "sstock.codigo=" & UID & "Mar5.codigo and " & MNube & "SStock.nrofact=" & MNube & "CCompras.numero and " & MNube & "SStock.fechafact=" & MNube & "CCompras.subdiario and " & MNube & "SStock.tipo_compr=" & MNube & "CCompras.tipo_compr and " & MNube & "CCompras.dia=mifactura")
        DB.Execute("Drop table " & UID & "Mar5")
        Progreso = 75
        Barra(Progreso)
        ' Rebuilds Mar4 with both dates and both amounts; rows from Mar6 and Mar7 each fill half,
        ' and grouping by code with max merges them into one row.
        DB.Execute("Select codigo, fecha as MiRemito, fecha as MiFactura, cdbl(0) as ImporteR, cdbl(0) as ImporteF into " & UID & "Mar4 from " & MNube & "SStock where 1=2")
        DB.Execute("Insert into " & UID & "Mar4 Select * from " & UID & "Mar6")
        DB.Execute("Insert into " & UID & "Mar4 Select * from " & UID & "Mar7")
        DB.Execute("Drop table " & UID & "Mar6")
        DB.Execute("Drop table " & UID & "Mar7")
        DB.Execute("Select codigo, max(" & UID & "Mar4.miremito) as MiRemito, max(" & UID & "Mar4.mifactura) as MiFactura, max(" & UID & "Mar4.importer) as ImporteR, max(" & UID & "Mar4.importef) as ImporteF into " & UID & "Mar5 from " & UID & "Mar4 group by codigo")
        DB.Execute("Drop table " & UID & "Mar4")
        Progreso = 85
        Barra(Progreso)
        ' The LEFT JOIN keeps articles with no purchases, whose px stays Null. px is ImporteR when
        ' the remito is newer or there is no invoice, and ImporteF otherwise. An invoice with no
        ' remito compares as Null, which is not true, so ImporteF is used.
        DB.Execute("Select " & UID & "Mar2.*, iif(miremito>mifactura or isnull(mifactura),importer,importef) as px into " & UID & "Mar from " & UID & "Mar2 LEFT JOIN " & UID & "Mar5 ON " & UID & "Mar5.codigo=" & UID & "Mar2.codigo")
        DB.Execute("Drop table " & UID & "Mar5")
        DB.Execute("Drop table " & UID & "Mar2")
        Progreso = 95
        Barra(Progreso)
        ' Total cost adds the percentage and the fixed addition: px 100, costoporc 0.1 and costoad
        ' 5 give total 115, with unitad and totalad both 15.
        DB.Execute("Update " & UID & "Mar set total=(px*(1+costoporc)+costoad), totalad=costoad+px*costoporc, unitad=costoad+px*costoporc")
        DB.Close()
        Progreso = 100
        Barra(Progreso)
        ' Fills the grid from the new UID & "Mar" table.
        GetData()
    End Sub
    Private Sub CopiarTSM_Click(sender As Object, e As EventArgs) Handles CopiarTSM.Click
        ' Copies from whichever control has focus, as Ctrl+C does in StockMargenes_KeyDown.
        CopiaCeldasDGV(Me.ActiveControl)
    End Sub
End Class
