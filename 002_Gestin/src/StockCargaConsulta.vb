''' <summary>
''' Lists stock movements, one row per document (cuit, numero, fecha), for the kind chosen in
''' CbTipo: index 0 manual adjustments, 1 and 2 joined to CCuit and VCuit for a name, and 3
''' transfers between depósitos. GetData builds MiSql from that kind, the month filter and
''' MiFiltroN, then DataAdapter_Work fills a DataSet on a BackgroundWorker.
''' BGWData_RunWorkerCompleted binds the DataSet to DGV, re-sorts it by Columna and Direccion,
''' totals it and sets the toolbar through HabilitaControles. A load still running when another
''' starts, or when the form closes, is stopped through the shared Cancelled flag, which
''' Data_rowchanged turns into an exception inside Fill. Toolbar handlers dispatch on each item's
''' position in its strip, and copy and modify first write the selected document's lines into the
''' UID &amp; "St" table before opening StockCarga.
''' </summary>
Friend Class StockCargaConsulta

    Private ReadOnly Mdb As DAO.DBEngine = New DAO.DBEngine

    ''' <summary>
    ''' Holds the active filter; its Resultado text is appended right after the GROUP BY clause of
    ''' every query GetData builds, so it must be SQL that is valid at that point.
    ''' </summary>
    Private MiFiltroN As Declaraciones.DatosFiltrado = New Declaraciones.DatosFiltrado
    ''' <summary>
    ''' Last search text returned by Buscado; DGV_CellPainting passes it to ResaltaDGV so matching
    ''' cells are highlighted on every repaint.
    ''' </summary>
    Private MiBusca As String
    ''' <summary>
    ''' Query for the current listing, written by GetData and read both by the background fill and
    ''' by the report path in Tlb_Impresion, so both always run the same SQL.
    ''' </summary>
    Private MiSql As String
    ''' <summary>
    ''' Grid column index that each reload is sorted by; it starts at column 2 and follows the
    ''' user's last header click through DGV_Sorted.
    ''' </summary>
    Private Columna As Integer = 2
    ''' <summary>
    ''' Kept as a ListSortDirection value (0 ascending, 1 descending) so it can be passed straight
    ''' to DGV.Sort after each reload.
    ''' </summary>
    Private Direccion As Byte = 0
    ''' <summary>
    ''' Scroll position saved by GetData and restored after the reload: y1 is the first displayed
    ''' column and x1 the first displayed row.
    ''' </summary>
    Private y1 As Integer, x1 As Integer
    ''' <summary>
    ''' Current cell saved the same way, with y2 as the column and x2 as the row.
    ''' </summary>
    Private y2 As Integer, x2 As Integer

    'BackGroundWorker
    Private Cancelled As Boolean
    ''' <summary>
    ''' A new worker is created for each load. Cancelled, declared just above, is set by a new load
    ''' or by closing the form and is read from the worker thread through Data_rowchanged.
    ''' </summary>
    Private BGWData As System.ComponentModel.BackgroundWorker

    ''' <summary>
    ''' Clicks on child controls reach the form only as parent-notify messages, so they are caught
    ''' here after normal processing.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        MyBase.WndProc(m)

        If m.Msg = WM_PARENTNOTIFY Then
            If m.WParam.ToInt32() = WM_LBUTTONDOWN Then
                ' The cursor is converted to form client coordinates before being handed to
                ' ClickLikeWeb.
                Declaraciones.ClickLikeWeb(Me, Me.PointToClient(Cursor.Position))
            End If
        End If
    End Sub

    Private Sub CbTipo_SelectedIndexChanged(Sender As Object, e As EventArgs) Handles CbTipo.SelectedIndexChanged
        ' CanFocus is false while the form is loading, so setting CbTipo in the Load handler does
        ' not start a second load.
        If CanFocus Then GetData()
    End Sub

    Private Sub ChTodos_CheckStateChanged(Sender As Object, e As EventArgs) Handles ChTodos.CheckStateChanged
        If CanFocus Then GetData()

        DGV.Focus()
    End Sub

    Private Sub Command1_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        Close()
    End Sub

    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        'Barra_Menu_Contextual
        Dim TDGV As DataGridView = TryCast(ActiveControl, DataGridView)
        If TDGV Is Nothing Then e.Cancel = True : Exit Sub
        Declaraciones.ManejarContextMenu(ContextMenuStrip1, TDGV)
    End Sub

    Private Sub DGV_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGV.CellFormatting
        ' For manual adjustments (index 0) a nonzero control sum is shown in red; the value is
        ' rounded to 3 decimals first, so 0.0004 counts as zero and 0.0005 does not.
        If e.ColumnIndex = DGV.Columns.Item("DGVControl").Index And CbTipo.SelectedIndex = 0 Then
            Try
                ' A null or non-numeric cell value makes Math.Round throw, and the empty Catch
                ' leaves that cell with its default colours.
                If Math.Round(e.Value, 3) <> 0 Then
                    e.CellStyle.ForeColor = Color.Red
                    e.CellStyle.SelectionForeColor = Color.Gold
                End If
            Catch
            End Try
        End If

        PintaDGV(sender, e, True)
    End Sub

    Private Sub DGV_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DGV.CellPainting
        Declaraciones.ResaltaDGV(e, MiBusca)
    End Sub

    Private Sub DGV_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles DGV.ColumnWidthChanged
        If CanFocus Then AjustaTx()
    End Sub

    Private Sub DGV_Scroll(sender As Object, e As ScrollEventArgs) Handles DGV.Scroll
        If e.ScrollOrientation = ScrollOrientation.HorizontalScroll Then
            AjustaTx()
        End If
    End Sub

    Private Sub DGV_RowEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.RowEnter
        ' sender(0, 0) is a late-bound read of the grid's first cell; the toolbar is not updated
        ' while the loading picture is visible, because the grid is then being rebound.
        If Not IsNothing(sender(0, 0).Value) And Not PicLoading.Visible Then
            HabilitaControles(e.RowIndex)
        End If
    End Sub

    Private Sub DGV_Sorted(sender As Object, e As EventArgs) Handles DGV.Sorted
        ' The status text adds " (descendente)" only for descending order.
        StB.Items.Item(1).Text = "Orden: " & DGV.SortedColumn.HeaderText & IIf(DGV.SortOrder = SortOrder.Ascending, "", " (descendente)")
        Columna = DGV.SortedColumn.Index
        ' SortOrder is None=0, Ascending=1, Descending=2, so subtracting 1 gives
        ' ListSortDirection: ascending becomes 0 and descending becomes 1.
        Direccion = DGV.SortOrder - 1
    End Sub

    Private Sub DGV_SelectionChanged(sender As Object, e As EventArgs) Handles DGV.SelectionChanged
        SumaCeldas(sender, ToolTip1)
    End Sub

    Private Sub StockCargaConsulta_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F4 Then 'F4 para calculadoras
            Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then 'F1 para ayuda
            Help.ShowHelp(Me.ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3390")
        ElseIf e.KeyCode = Keys.C And e.Control Then
            If CopiaCeldasDGV(ActiveControl) Then e.Handled = True
        ElseIf e.KeyCode = Keys.F And e.Control Then
            ' Ctrl+F opens a new search only when the search button is enabled, while Ctrl+G
            ' repeats the last search without that check.
            If _Tlb_Busqueda.Enabled Then _Tlb_Busqueda0.PerformClick()
        ElseIf e.KeyCode = Keys.G And e.Control Then
            _Tlb_Busqueda1.PerformClick()
        End If
    End Sub

    Private Sub StockCargaConsulta_Load(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor

        'Carga_Inicial_del_Formulario
        Icon = IconoDe(Principal.TSBStockC.Image)
        Owner = Principal

        AjustaFondo(Me, LetraGrande, True)

        'Controles_del_Formulario
        If CatStock = 0 And Remitos > 0 Then CbTipo.SelectedIndex = 2 Else CbTipo.SelectedIndex = 0
        ' Called explicitly because the CanFocus guard in CbTipo_SelectedIndexChanged skipped the
        ' load when the index was set above.
        GetData()

        ' Header tags hold the SQL expression behind each aggregated column, since those columns
        ' have no plain field in SStock; GetData sets the proveedor column's tag the same way.
        DGV.Columns.Item("DGVArts").HeaderCell.Tag = "count(codigo)"
        DGV.Columns.Item("DGVControl").HeaderCell.Tag = "sum(cantidad)"
    End Sub

    Private Sub StockCargaConsulta_FormClosed(Sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Makes a fill that is still running abort at its next committed row.
        Cancelled = True
        SaleForm(Me, True)
    End Sub

    Private Sub StockCargaConsulta_LocationChanged(sender As Object, e As EventArgs) Handles MyBase.LocationChanged
        MueveForms(Me, 1)
    End Sub

    Private Sub StockCargaConsulta_MouseMove(sender As Object, e As MouseEventArgs) Handles MyBase.MouseMove
        TooltipOnDisabled(sender, e, ToolTip1, Me)
    End Sub

    ''' <summary>
    ''' Doubles single quotes so a grid value can be placed inside a quoted SQL literal; for example
    ''' 12'3 becomes 12''3.
    ''' </summary>
    Private Function TextoSql(Valor As Object) As String
        Return Replace(Convert.ToString(Valor), "'", "''")
    End Function

    Private Sub Tlb_ButtonClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles _Tlb_Busqueda.ButtonClick,
        _Tlb_A.Click, _Tlb_M.Click, _Tlb_B.Click, _Tlb_C.Click, _Tlb_Info.ButtonClick, _Tlb_Impresion.ButtonClick, _Tlb_Filtro.Click
        Cursor.Current = Cursors.WaitCursor

        Dim Tlb As System.Windows.Forms.ToolStripItem
        Tlb = Sender

        DGV.Focus()

        'Barra_de_Botones

        Select Case Tlb.Owner.Items.IndexOf(Tlb)
            Case 0 'Añadir
                If VerificoPermiso("StockCarga", "A", "B", ToolTip1, DGV, "") Then
                    Principal.Menust2_Click(Nothing, New EventArgs)
                    GetData()
                End If
            Case 1 'Copiar
                If VerificoPermiso("StockCarga", "A", "B", ToolTip1, DGV, "") Then
                    StockCarga.LbABM.Text = "Copia"

                    Dim Md As DAO.Database = Declaraciones.ConectarBD(MiRuta)

                    ' A transfer's lines are read back only from its outgoing side (cantidad<0),
                    ' with the sign flipped so quantities are positive, no price and an empty
                    ' depósito.
                    If CbTipo.SelectedIndex = 3 Then
                        Md.Execute("Select -sstock.cantidad as CANTIDAD," & MNube & "sstock.CODIGO as CODIGO, Detalle, 0 as Importe, 0 as Total, Numero, Fecha, '' as Depósito into " & UID & "St from " & MNube & "SStock where cuit='" & TextoSql(DGV.Item("DGVCuit", DGV.CurrentRow.Index).Value) & "' and numero='" & TextoSql(DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value) & "' and tipo=" & CbTipo.SelectedIndex & " and cantidad<0")
                    Else
                        ' Other kinds keep price and line total, and the depósito code is joined
                        ' to FSucurs to show it as code and name.
                        Md.Execute("Select CANTIDAD," & MNube & "sstock.CODIGO as CODIGO, Detalle, Importe, cantidad*importe as TOTAL, NUMERO, FECHA," & MNube & "sstock.Depósito+'- '+Nombre as Depósito into " & UID & "St from " & MNube & "SStock, FSucurs where " & MNube & "sstock.Depósito=FSucurs.Codigo and cuit='" & TextoSql(DGV.Item("DGVCuit", DGV.CurrentRow.Index).Value) & "' and numero='" & TextoSql(DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value) & "' and tipo=" & CbTipo.SelectedIndex)
                    End If
                    Md.Close()

                    StockCarga.ShowDialog()

                    CalculaTotales()
                End If
            Case 2 'Modificar
                If VerificoPermiso("StockCarga", "M", "B", ToolTip1, DGV, "") Then
                    Dim Md As DAO.Database = ConectarBD(MiRuta)

                    If CbTipo.SelectedIndex = 3 Then
                        Md.Execute("Select -sstock.cantidad as CANTIDAD," & MNube & "sstock.CODIGO as CODIGO, Detalle, 0 as Importe, 0 as Total, Numero, Fecha, '' as Depósito into " & UID & "St from " & MNube & "SStock where cuit='" & TextoSql(DGV.Item("DGVCuit", DGV.CurrentRow.Index).Value) & "' and numero='" & TextoSql(DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value) & "' and tipo=" & CbTipo.SelectedIndex & " and cantidad<0")
                    Else
                        Md.Execute("Select CANTIDAD," & MNube & "sstock.CODIGO as CODIGO, Detalle, Importe, cantidad*importe as Total, Numero, Fecha," & MNube & "sstock.Depósito+'- '+Nombre as Depósito into " & UID & "St from " & MNube & "SStock, FSucurs where " & MNube & "sstock.Depósito=FSucurs.Codigo and cuit='" & TextoSql(DGV.Item("DGVCuit", DGV.CurrentRow.Index).Value) & "' and numero='" & TextoSql(DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value) & "' and tipo=" & CbTipo.SelectedIndex)
                    End If
                    Md.Close()

                    StockCarga.Text = "Modificación de movimientos de stock"
                    StockCarga.ShowDialog()

                    CalculaTotales()
                End If
            Case 3 'Suprimir
                If VerificoPermiso("StockCarga", "B", "B", ToolTip1, DGV, "") Then
                    If MsgBox("¿Desea eliminar este movimiento de stock?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        Dim Md As DAO.Database = ConectarBD(MiRuta)

                        'desconecta de los presupuestos
                        Md.Execute("Update " & MNube & "VPresup set status=0, factura=null where factura=' R " & TextoSql(DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value) & "'")

                        ' Only lines with a null tipo_compr are deleted, which matches
                        ' HabilitaControles disabling delete for a row that has a tipo_compr.
                        Md.Execute("Delete from " & MNube & "SStock where cuit='" & TextoSql(DGV.Item("DGVCuit", DGV.CurrentRow.Index).Value) & "' and numero='" & TextoSql(DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value) & "' and tipo=" & CbTipo.SelectedIndex & " and isnull(tipo_compr)", DAO.RecordsetOptionEnum.dbSeeChanges)
                        DGV.Rows.Remove(DGV.CurrentRow)
                        ' After the row is removed, the last row is selected when nothing else is,
                        ' so the toolbar state computed below has a row to work from.
                        If DGV.SelectedCells.Count = 0 And DGV.Rows.Count > 0 Then DGV.Rows.Item(DGV.Rows.Count - 1).Selected = True

                        Md.Close()
                    End If

                    CalculaTotales()
                End If
            Case 5 'Información adicional de compras y ventas
                _Tlb_Info0.PerformClick()
            Case 7 'Filtro
                If FiltradoN(DGV, StB.Items.Item(0), 2, MiBusca, MiFiltroN) Then
                    ' The current cell is moved to the filter column in row 0 before reloading,
                    ' and GetData then saves that position for restoring.
                    If Not IsNothing(DGV.CurrentRow) Then DGV.CurrentCell = DGV(ColFiltro, 0)
                    GetData()
                End If
            Case 8 'Búsqueda
                ' The search button's Tag switches its main click between repeating the last
                ' search and opening a new one.
                If _Tlb_Busqueda.Tag = "Repite" Then
                    _Tlb_Busqueda1.PerformClick()
                Else
                    _Tlb_Busqueda0.PerformClick()
                End If
            Case 10 'Imprimir
                _Tlb_Impresion0.PerformClick()
        End Select

        ' The toolbar is refreshed after every action, using row 0 when the grid has no current
        ' row.
        If IsNothing(DGV.CurrentRow) Then
            HabilitaControles(0)
        Else
            HabilitaControles(DGV.CurrentRow.Index)
        End If
    End Sub

    Private Sub Tlb_Impresion(ByVal Sender As Object, ByVal e As System.EventArgs) Handles _Tlb_Impresion0.Click,
        _Tlb_Impresion1.Click, _Tlb_Impresion2.Click, _Tlb_Impresion3.Click, _Tlb_Impresion4.Click, _Tlb_Impresion5.Click
        Cursor.Current = Cursors.WaitCursor

        Dim Men As System.Windows.Forms.ToolStripItem
        Men = Sender

        Select Case Men.Owner.Items.IndexOf(Men)
            Case 0, 1, 2 'Imprimir y presentar en pantalla
                ' Item 0 leaves GoPr as it is, item 1 sets 1 for direct printing and item 2 sets
                ' -1 for output to a file.
                If Men.Owner.Items.IndexOf(Men) = 1 Then GoPr = 1 ' Para impresión directa desde el botón
                If Men.Owner.Items.IndexOf(Men) = 2 Then GoPr = -1 ' Para archivo desde el botón

                'cargo o actualizo el DS
                Dim ds As DataSet = New DataSet
                ' The report runs MiSql again synchronously into a new DataSet, so it reflects the
                ' database at print time, not the rows shown in the grid.
                Dim da As New OleDb.OleDbDataAdapter(MiSql, StrConexion)
                da.Fill(ds, "Clientes")

                ' The grid's current sort column and order, together with the status-bar order
                ' text, are passed on so the report can follow the on-screen ordering.
                ImprimeRep("Listado de movimientos de stock (" & Usuario & ")", "ReportSRemitos.rdlc", ds,
                    True, True, CbTipo.Text, StB.Items.Item(1).Text, DGV.SortedColumn.DataPropertyName, DGV.SortOrder, GoPr,
                    Me, Controlt, "", "", "", Usuario, "", True, "")
            Case 4 'a Excel
                ExpExcel(DGV, ToolTip1)
            Case 6 'a portapapeles
                CopiaPantalla(Me, ToolTip1, Tlb)
            Case 7 'a la impresora
                ImprimePantalla(Me, True, True)
        End Select
    End Sub

    Private Sub Tlb_Busqueda(sender As Object, e As EventArgs) Handles _Tlb_Busqueda0.Click, _Tlb_Busqueda1.Click
        Cursor.Current = Cursors.WaitCursor

        Dim myItem As System.Windows.Forms.ToolStripItem = sender

        Select Case myItem.Owner.Items.IndexOf(myItem)
            Case 0, 1 'atajos de búsqueda
                ' Item 0 passes True and item 1 passes False; the text Buscado returns becomes
                ' MiBusca for highlighting.
                MiBusca = Buscado(DGV, IIf(myItem.Owner.Items.IndexOf(myItem) = 0, True, False), _Tlb_Busqueda, ToolTip1)
        End Select
    End Sub

    Private Sub Tlb_Info(sender As Object, e As EventArgs) Handles _Tlb_Info0.Click, _Tlb_Info1.Click
        Cursor.Current = Cursors.WaitCursor

        Dim Bt As ToolStripItem = sender
        Select Case Bt.Owner.Items.IndexOf(Bt)
            Case 0
                If CbTipo.SelectedIndex = 2 Then
                    ' The key passed through Principal.Tag is a prefix ("Rv" for index 2, "Rc"
                    ' otherwise) followed by cuit, numero and fecha of the current row,
                    ' concatenated with no separator.
                    Principal.Tag = "Rv" + DGV.Item("DGVCuit", DGV.CurrentRow.Index).Value + DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value + DGV.Item("DGVFecha", DGV.CurrentRow.Index).Value
                    ZInfoVentas.ShowDialog()
                Else
                    Principal.Tag = "Rc" + DGV.Item("DGVCuit", DGV.CurrentRow.Index).Value + DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value + DGV.Item("DGVFecha", DGV.CurrentRow.Index).Value
                    InfoCompras.ShowDialog()
                End If
            Case 1 'información complementaria y adicional
                If CbTipo.SelectedIndex = 1 Then
                    ' "OP" is used for index 1 and "OC" for every other kind.
                    LlamaInfoProv("OP", DGV.Item("DGVCuit", DGV.CurrentRow.Index).Value, "", "", 0)
                Else
                    LlamaInfoProv("OC", DGV.Item("DGVCuit", DGV.CurrentRow.Index).Value, "", "", 0)
                End If
        End Select
    End Sub

    Private Sub CalculaTotales()
        ' Totals are computed over the bound table1 rather than the grid rows, so they cover every
        ' row in the table; counts are shown with no decimals and control sums with 3.
        Lb1_0.Text = Format(CDbl(Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Arts)", ""), 1)), "F0")
        Lb1_1.Text = Format(CDbl(Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Control)", ""), 1)), "F3")
    End Sub

    Private Sub HabilitaControles(Fila As Integer)
        'Barra_de_Menúes_según_Capacidades_de_Usuario_y_Estado_del_Registro
        _Tlb_A.Enabled = Cierre
        If ChTodos.CheckState = CheckState.Checked Then
            If DGV.Rows.Count = 0 Then
                _Tlb_M.Enabled = False
                _Tlb_C.Enabled = False
                _Tlb_B.Enabled = False
            Else
                _Tlb_C.Enabled = True
                ' When all periods are listed, a row with no date, or one dated on or before
                ' Limited, cannot be modified or deleted; this date check exists only in this
                ' branch.
                If DGV.Item("DGVFecha", Fila).Value.ToString = "" Then
                    _Tlb_M.Enabled = False
                    _Tlb_B.Enabled = False
                ElseIf CDate(DGV.Item("DGVFecha", Fila).Value) <= Limited Then
                    _Tlb_M.Enabled = False
                    _Tlb_B.Enabled = False
                Else
                    _Tlb_M.Enabled = True
                    ' A row with a tipo_compr never allows delete, and otherwise delete follows
                    ' Cierre.
                    If DGV.Item("DGVTipo_compr", Fila).Value.ToString <> "" Then
                        _Tlb_B.Enabled = False
                    Else
                        _Tlb_B.Enabled = Cierre
                    End If
                End If
            End If
        Else
            If DGV.Rows.Count = 0 Then
                _Tlb_C.Enabled = False
                _Tlb_M.Enabled = False
                _Tlb_B.Enabled = False
            Else
                _Tlb_C.Enabled = True
                _Tlb_M.Enabled = True
                If DGV.Item("DGVTipo_compr", Fila).Value.ToString <> "" Then
                    _Tlb_B.Enabled = False
                Else
                    _Tlb_B.Enabled = Cierre
                End If
            End If
        End If

        If DGV.Rows.Count = 0 Then
            _Tlb_Info.Enabled = False
            ' On an empty grid the filter button is disabled only when no filter is active, so a
            ' filter that emptied the grid can still be changed.
            If MiFiltroN.Resultado = "" Then _Tlb_Filtro.Enabled = False
            _Tlb_Busqueda.Enabled = False
            _Tlb_Impresion3.Enabled = False
        Else
            _Tlb_Info.Enabled = Liberado
            ' The second info item is enabled only for kinds other than manual adjustments.
            If CbTipo.SelectedIndex <> 0 Then
                _Tlb_Info1.Enabled = True
            Else
                _Tlb_Info1.Enabled = False
            End If
            _Tlb_Filtro.Enabled = True
            _Tlb_Busqueda.Enabled = True
            _Tlb_Impresion3.Enabled = True
        End If

    End Sub

    Sub GetData()
        ' Position is saved only when the grid has both a current cell and a visible cell, so an
        ' empty grid keeps the previously saved values.
        If DGV.CurrentCell IsNot Nothing And DGV.FirstDisplayedCell IsNot Nothing Then
            y1 = DGV.FirstDisplayedCell.ColumnIndex
            x1 = DGV.FirstDisplayedCell.RowIndex
            y2 = DGV.CurrentCell.ColumnIndex
            x2 = DGV.CurrentCell.RowIndex
        End If

        ' The invoice columns are hidden by default and shown again only for kinds 1 and 2 below.
        DGV.Columns.Item("DGVTipo_compr").Visible = False
        DGV.Columns.Item("DGVNroFact").Visible = False
        DGV.Columns.Item("DGVFechaFact").Visible = False

        Dim Nombre As String

        If CbTipo.SelectedIndex = 3 Then
            ' For a transfer, each line's depósito is signed positive when it goes out
            ' (cantidad<0) and negative when it comes in. For example, -5 from depósito 1 and +5
            ' into depósito 3 give 1 and -3, so max is 1 and -min is 3, shown as "De depósito 01 a
            ' depósito 03" after padding to two digits.
            Nombre = "'De depósito '+right('00'+cstr(max(cdbl(depósito)*iif(cantidad<0,1,-1))),2)+' a depósito '+right('00'+cstr(-min(cdbl(depósito)*iif(cantidad<0,1,-1))),2)"
            MiSql = "Select " & MNube & "sstock.cuit, " & Nombre & " as proveedor, numero, fecha, count(codigo) as arts, tipo_compr, NroFact, FechaFact, sum(cantidad) as control" _
                    & " from " & MNube & "SStock where not isnull(numero) and tipo=3 " &
                        IIf(ChTodos.CheckState = CheckState.Checked, "", "and year(fecha)=" & CInt(Controla) & " and month(fecha)=" & CInt(Controlm)) & " group by " _
                         & MNube & "sstock.cuit, numero, fecha, tipo_compr, NroFact, FechaFact " & MiFiltroN.Resultado & " order by numero"
        ElseIf CbTipo.SelectedIndex = 2 Then
            DGV.Columns.Item("DGVTipo_compr").Visible = True
            DGV.Columns.Item("DGVNroFact").Visible = True
            DGV.Columns.Item("DGVFechaFact").Visible = True
            Nombre = "proveedor"

            ' Kind 2 takes the name from VCuit through a left join, so movements with no VCuit
            ' match are still listed; unlike the other kinds, it does not exclude a null numero.
            MiSql = "Select " & MNube & "sstock.cuit, " & Nombre & ", numero, fecha, count(codigo) as arts, tipo_compr, NroFact, FechaFact, sum(cantidad) as control" &
                    " from " & MNube & "SStock left join " & MNube & "VCuit on " & MNube & "VCuit.cuit=" & MNube & "sstock.cuit where tipo=2 " &
                        IIf(ChTodos.CheckState = CheckState.Checked, "", "and year(fecha)=" & CInt(Controla) & " and month(fecha)=" & CInt(Controlm)) & " group by " _
                        & MNube & "sstock.cuit, " & Nombre & ", numero, fecha, tipo_compr, NroFact, FechaFact " & MiFiltroN.Resultado & " order by " & Nombre & ", numero"
        ElseIf CbTipo.SelectedIndex = 1 Then
            DGV.Columns.Item("DGVTipo_compr").Visible = True
            DGV.Columns.Item("DGVNroFact").Visible = True
            DGV.Columns.Item("DGVFechaFact").Visible = True
            Nombre = "proveedor"

            ' Kind 1 takes the name from CCuit through a left join and excludes movements with no
            ' numero.
            MiSql = "Select " & MNube & "sstock.cuit, " & Nombre & ", numero, fecha, count(codigo) as arts, tipo_compr, NroFact, FechaFact, sum(cantidad) as control" &
                    " from " & MNube & "SStock left join " & MNube & "CCuit on " & MNube & "CCuit.cuit=" & MNube & "sstock.cuit where not isnull(numero) and tipo=1 " &
                        IIf(ChTodos.CheckState = CheckState.Checked, "", "and year(fecha)=" & CInt(Controla) & " and month(fecha)=" & CInt(Controlm)) & " group by " _
                        & MNube & "sstock.cuit, " & Nombre & ", numero, fecha, tipo_compr, NroFact, FechaFact " & MiFiltroN.Resultado & " order by " & Nombre & ", numero"
        Else
            ' Manual adjustments all show the same literal text as their name column.
            Nombre = "'Ajuste manual'"
            MiSql = "Select " & MNube & "sstock.cuit, " & Nombre & " as proveedor, numero, fecha, count(codigo) as arts, tipo_compr, NroFact, FechaFact, sum(cantidad) as control" _
                    & " from " & MNube & "SStock where not isnull(numero) and tipo=0 " &
                        IIf(ChTodos.CheckState = CheckState.Checked, "", "and year(fecha)=" & CInt(Controla) & " and month(fecha)=" & CInt(Controlm)) & " group by " _
                         & MNube & "sstock.cuit, " & Nombre & ", numero, fecha, tipo_compr, NroFact, FechaFact " & MiFiltroN.Resultado & " order by numero"
        End If

        ' The proveedor header tag is set to the SQL expression used for that column in the query
        ' just built.
        DGV.Columns.Item("DGVProveedor").HeaderCell.Tag = Nombre

        DataAdapter_Work()

        ' Called again so the total labels are realigned under their columns after the layout
        ' changes.
        AjustaTx()
    End Sub

    Private Sub AjustaTx()
        UbicaTx(DGV, "DGVControl", Lb1_1)
        UbicaTx(DGV, "DGVArts", Lb1_0)
    End Sub

    Private Sub CopiarTSM_Click(sender As Object, e As EventArgs) Handles CopiarTSM.Click
        CopiaCeldasDGV(ActiveControl)
    End Sub

    Private Sub StockCargaConsulta_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        'PC_Arreglo_Proveedore en Resize para DGV
        DGV.Columns.Item("DGVProveedor").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGV.Columns.Item("DGVProveedor").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
    End Sub

    Private Sub DataAdapter_Work()
        If Not IsNothing(BGWData) Then
            ' A running load is flagged for cancellation, and messages are pumped until its
            ' completion handler hides PicLoading; the next load cannot start before that.
            If BGWData.IsBusy Then
                Cancelled = True

                While PicLoading.Visible
                    Application.DoEvents()
                End While
            End If
        End If

        CartelLoading(PicLoading, DGV)

        ' Cleared only after the previous worker has finished, so the new load is not aborted by
        ' the old request.
        Cancelled = False

        BGWData = New System.ComponentModel.BackgroundWorker
        ' Handlers are added to each new worker; the previous worker is simply replaced.
        AddHandler BGWData.DoWork, AddressOf BGWData_DoWork
        AddHandler BGWData.RunWorkerCompleted, AddressOf BGWData_RunWorkerCompleted

        BGWData.RunWorkerAsync()
    End Sub

    Private Sub BGWData_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Dim ds As DataSet = New DataSet
        Dim da As New OleDb.OleDbDataAdapter(MiSql, StrConexion)

        ds.Tables.Add("table1")

        ' Each committed row goes through Data_rowchanged, which is the only point where the fill
        ' can be stopped.
        AddHandler ds.Tables.Item("table1").RowChanged, AddressOf Data_rowchanged

        Try
            da.Fill(ds, "table1")
        Catch
            ' Real errors are rethrown and reach RunWorkerCompleted as e.Error; only an error
            ' raised while Cancelled is set is treated as a cancellation.
            If Not Cancelled Then Throw
            ds.Clear()
            ' A cancellation leaves an empty table bound to the grid.
            ' The flag is cleared so the next load is not aborted.
            Cancelled = False
        End Try

        da.Dispose()

        e.Result = ds
    End Sub

    Private Sub BGWData_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ' Runs on the UI thread; the results are dropped when the form is neither focusable nor
        ' visible, such as after it has been closed.
        If CanFocus Or Visible Then
            If e.Error IsNot Nothing Then
                PicLoading.Visible = False
                MsgBox(e.Error.Message, vbCritical)
                Exit Sub
            End If
            If DGV.ColumnCount > 0 Then
                ' When designer columns exist they are kept and bound by their property names, and
                ' columns are generated only for a grid with none.
                DGV.AutoGenerateColumns = False
            Else
                DGV.AutoGenerateColumns = True
            End If

            DGV.DataSource = e.Result
            DGV.DataMember = "table1"

            'Ordena_el_DataGridView
            DGV.Sort(DGV.Columns(Columna), Direccion)

            CalculaTotales()

            'Fija el color de los controles
            HabilitaControles(0)

            StockCargaConsulta_Resize(Nothing, New EventArgs)

            StB.Items.Item(2).Text = "Total: " & DGV.RowCount & " registros"

            PicLoading.Visible = False

            Try
                ' The saved cells may no longer exist after a reload with fewer rows, so a failed
                ' restore is ignored.
                DGV.FirstDisplayedCell = DGV(y1, x1)
                DGV.CurrentCell = DGV(y2, x2)
            Catch
            End Try
        End If
    End Sub

    Private Sub Data_rowchanged(sender As Object, e As System.Data.DataRowChangeEventArgs)
        ' Throwing here, on the worker thread, escapes from da.Fill and ends the fill early;
        ' BGWData_DoWork then treats the error as a cancellation.
        If Cancelled And e.Action = DataRowAction.Commit Then
            Throw New Exception("Cancelled")
        End If
    End Sub
End Class
