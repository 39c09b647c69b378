' Builds a stock movement ledger for one article and shows it in a grid with debit, credit and
' running balance columns. CambioPeríodo rebuilds a per-user scratch table (UID & "ResA") in the
' database at MiRuta from stock, purchase and sales tables, choosing the sources by CbTipo. It
' then folds earlier months into an opening-balance row and calls Declaraciones.ArmaSaldos.
' GetData queries that table with the active filter and period into DGV, totals Debe and Haber
' into labels placed under their columns, and refreshes toolbar state. Combo changes, the
' all-periods checkbox and filtering re-enter this path, and the scratch tables are dropped before
' each rebuild and again on close.
Imports DAO
Imports DAO.OleDb

Friend Class SResumenArticulos
#Region "Variables propias de la ventana"
    ReadOnly Mdb As New DAO.DBEngine
    ''' <summary>
    ''' Filter state filled by Declaraciones.FiltradoN; its Resultado is a SQL fragment appended to
    ''' the grid query in GetData and tested in HabilitaControles.
    ''' </summary>
    Private MiFiltroN As New Declaraciones.DatosFiltrado
    ''' <summary>
    ''' Text last returned by Declaraciones.Buscado or FiltradoN; DGV_CellPainting passes it to
    ''' ResaltaDGV on every cell paint.
    ''' </summary>
    Private MiBusca As String
    Private Filtros As String
    ''' <summary>
    ''' Last query loaded into the grid, kept so printing can refill a DataSet with the same rows.
    ''' </summary>
    Private MiSql As String
#End Region
#Region "Eventos que atienden los cambios de estado o acciones en el formulario"
    ''' <summary>
    ''' The base procedure runs first. A child control's left click arrives here as WM_PARENTNOTIFY,
    ''' and ClickLikeWeb gets the cursor in client coordinates.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)
        If m.Msg = WM_PARENTNOTIFY Then
            If m.WParam.ToInt32() = WM_LBUTTONDOWN Then Declaraciones.ClickLikeWeb(Me, Me.PointToClient(Cursor.Position))
        End If
    End Sub
    ''' <summary>
    ''' Shared by all three combos. Filtros is rebuilt from empty each time, so returning the depot
    ''' combo to index 0 drops the restriction. The depot code is the first two characters of the
    ''' "codigo- nombre" items loaded in Load. CanFocus is false until the form is visible, so
    ''' selections set during Load do not each rebuild; Load calls CambioPeríodo once at its end.
    ''' </summary>
    Private Sub CbArt_SelectedIndexChanged(ByVal Sender As System.Object, ByVal e As EventArgs) _
        Handles CbArt.SelectedIndexChanged, CbTipo.SelectedIndexChanged, CbDepósito.SelectedIndexChanged
        Filtros = ""
        If CbDepósito.SelectedIndex > 0 Then Filtros = " and depósito='" & Microsoft.VisualBasic.Left(CbDepósito.Text, 2) & "'"
        If Me.CanFocus Then CambioPeríodo()
    End Sub
    Private Sub Cerrar_Click(ByVal Sender As System.Object, ByVal e As EventArgs) Handles Cerrar.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The checkbox changes both the opening-balance step and the subdiario filter in GetData, so a
    ''' full rebuild is needed rather than only GetData.
    ''' </summary>
    Private Sub ChTodos_CheckStateChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles ChTodos.CheckStateChanged
        If Me.CanFocus Then CambioPeríodo()
        DGV.Focus()
    End Sub
    ''' <summary>
    ''' The menu opens only when the active control is a grid; otherwise opening is cancelled.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        Dim x As DataGridView = TryCast(Me.ActiveControl, DataGridView)
        If x Is Nothing Then e.Cancel = True : Exit Sub
        Declaraciones.ManejarContextMenu(ContextMenuStrip1, x)
    End Sub
    Private Sub DGV_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGV.CellFormatting
        ' Si en la columna Saldo hay un valor negativo, la pintamos el texto de rojo
        If e.ColumnIndex = DGV.Columns("DGVResCSaldo").Index Then
            ' Comparison fails on blank or non-numeric cells such as separator rows, and the empty
            ' Catch leaves them unstyled. The -0.0001 threshold keeps rounding residue like
            ' -0.00000001 from turning red.
            Try
                If e.Value < -0.0001 Then
                    e.CellStyle.ForeColor = Color.Red
                    e.CellStyle.SelectionForeColor = Color.Gold
                End If
            Catch
            End Try
        End If
        ' Runs for every cell, whether or not the Saldo check applied.
        Declaraciones.PintaDGV(sender, e, True)
    End Sub
    Private Sub DGV_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) _
        Handles DGV.CellPainting
        Declaraciones.ResaltaDGV(e, MiBusca)
    End Sub
    ''' <summary>
    ''' A click on the date header sorts by the subdiario column instead. If the grid is currently
    ''' descending it passes 0 (ascending), otherwise 1 (descending).
    ''' </summary>
    Private Sub DGV_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        If e.ColumnIndex = DGV.Columns("DGVResCFecha").Index Then
            DGV.Sort(DGV.Columns("DGVResCSubdiario"), IIf(DGV.SortOrder = SortOrder.Descending, 0, 1))
        End If
    End Sub
    Private Sub DGV_ColumnWidthChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DGV.ColumnWidthChanged
        ' Total labels are repositioned only once at least nine columns exist and the form is
        ' visible.
        If DGV.Columns.Count >= 9 And Me.CanFocus Then AjustaTx()
    End Sub
    Private Sub DGV_Scroll(sender As Object, e As System.Windows.Forms.ScrollEventArgs) Handles DGV.Scroll
        ' Only horizontal scrolling moves columns sideways, so only that case needs the labels
        ' realigned.
        If e.ScrollOrientation = System.Windows.Forms.ScrollOrientation.HorizontalScroll Then AjustaTx()
    End Sub
    Private Sub DGV_RowEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.RowEnter
        If Not IsNothing(sender(0, 0).Value) Then 'Dice si no hay datos. Sender (0,0) porque CurRow puede estar vacío. Evita un error cuando se borra una row
            ' Rows without a date, like the "Saldo inicial" row added in CambioPeríodo, have no
            ' document behind them, so Info is disabled there.
            If DGV("DGVResCFecha", e.RowIndex).Value.ToString = "" Then
                _Tlb_Info.Enabled = False
            Else
                _Tlb_Info.Enabled = True
            End If
        End If
    End Sub
    Private Sub DGV_Sorted(ByVal sender As Object, ByVal e As EventArgs) Handles DGV.Sorted
        ' Status bar item 1 shows the sort column, with " (descendente)" appended unless
        ' ascending.
        StB.Items(1).Text = "Orden: " & DGV.SortedColumn.HeaderText & IIf(DGV.SortOrder = SortOrder.Ascending, "", " (descendente)")
    End Sub
    Private Sub DGV_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DGV.SelectionChanged
        Declaraciones.SumaCeldas(sender, ToolTip1)
    End Sub
    Private Sub SResumenArticulos_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' With no article in the combo the form warns and closes itself.
        If CbArt.Items.Count = 0 Then
            MsgBox("Antes de utilizar esta opción, se deben configurar artículos en 'lista de precios'.", MsgBoxStyle.Critical)
            Me.Close()
        End If
        DGV.Focus()
    End Sub
    Private Sub SResumenArticulos_KeyDown(ByVal Sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' F4 launches the calculator and F1 opens help topic 3350. Ctrl+C marks the key handled
        ' only when cells were copied. Ctrl+F clicks the first search item only when search is
        ' enabled, and Ctrl+G always clicks the second.
        If e.KeyCode = System.Windows.Forms.Keys.F4 Then
            System.Diagnostics.Process.Start("Calc.exe")
        ElseIf e.KeyCode = System.Windows.Forms.Keys.F1 Then
            Help.ShowHelp(Me.ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3350")
        ElseIf e.KeyCode = System.Windows.Forms.Keys.C And e.Control Then
            If Declaraciones.CopiaCeldasDGV(Me.ActiveControl) Then e.Handled = True
        ElseIf e.KeyCode = Windows.Forms.Keys.F And e.Control Then
            If _Tlb_Busqueda.Enabled Then _Tlb_Busqueda0.PerformClick()
        ElseIf e.KeyCode = Windows.Forms.Keys.G And e.Control Then
            _Tlb_Busqueda1.PerformClick()
        End If
    End Sub
    Private Sub SResumenArticulos_KeyPress(ByVal Sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress
        ' Inside the grid a typed digit ('0' to '9' lies strictly between '/' and ':') jumps by
        ' the date column, and any other character jumps by the detail column.
        If Me.ActiveControl.Name = "DGV" Then Declaraciones.Posicionamiento(IIf(e.KeyChar > "/" And e.KeyChar < ":", DGV.Columns("DGVResCFecha").Index, DGV.Columns("DGVResCDetalle").Index), DGV, AscW(e.KeyChar))
    End Sub
    Private Sub SResumenArticulos_Load(ByVal Sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Icon = IconoDe(Principal.TSBRA.Image)
        Owner = Principal
        Declaraciones.AjustaFondo(Me, LetraGrande, True)
        CbTipo.SelectedIndex = 0
        LlenaCombo(StrConexion, "Select grupo+" & MNube & "vcodigo.codigo+' '+iif(isnull(" & MNube & "vcodigo.nombre),''," & MNube & "vcodigo.nombre) from " & MNube & "VCodigo, " & MNube & "VGrupos where grupo=" & MNube & "VGrupos.codigo and grupo<>'99' and " & MNube & "VCodigo.usa=1 and " & MNube & "VGrupos.usa=1 order by grupo+" & MNube & "vcodigo.codigo+' '+" & MNube & "vcodigo.nombre", CbArt, 1, False)
        CbArt.Items.Add("9999999999 **Manual**")
        CbArt.SelectedIndex = PunteStock
        CbDepósito.Items.Add("Depósito: Todos")
        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from FSucurs where usa=1 and depósito=1 order by codigo", CbDepósito, 3, False)
        CambioPeríodo()
        CType(_Tlb_Filtro.DropDown, ToolStripDropDownMenu).ShowImageMargin = False
    End Sub
    Public Sub SResumenArticulos_FormClosed(ByVal Sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Cursor.Current = Cursors.WaitCursor
        Dim MyDb As Database = Declaraciones.ConectarBD(MiRuta)
        ' The scratch tables may not exist, so DROP errors are ignored here and error handling is
        ' restored afterwards.
        On Error Resume Next
        MyDb.Execute("DROP table " & UID & "ResA")
        MyDb.Execute("DROP table " & UID & "ResA1")
        MyDb.Execute("DROP table " & UID & "ResA2")
        On Error GoTo 0
        ' Saves the chosen article so the next Load reselects it.
        PunteStock = CbArt.SelectedIndex
        MyDb.Close()
        Declaraciones.SaleForm(Me, True)
    End Sub
    Private Sub SResumenArticulos_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        Declaraciones.MueveForms(Me, 1)
    End Sub
    Private Sub SResumenArticulos_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        Declaraciones.TooltipOnDisabled(sender, e, ToolTip1, Me)
    End Sub
    Private Sub Tlb_ButtonClick(ByVal Sender As System.Object, ByVal e As EventArgs) Handles _Tlb_Busqueda.ButtonClick,
            _Tlb_Filtro.ButtonClick, _Tlb_Impresion.ButtonClick, _Tlb_Info.ButtonClick, _Tlb_Button12.Click
        Cursor.Current = Cursors.WaitCursor
        Dim boton As ToolStripItem = CType(Sender, ToolStripItem)
        DGV.Focus()
        ' Dispatches on the clicked item's position in its owning strip: 0 info, 2 filter, 4
        ' search, 6 print, 14 list dialog.
        Select Case boton.Owner.Items.IndexOf(boton)
            Case 0 : _Tlb_Info0.PerformClick()
            ' After an accepted filter, GetData reloads from the existing ResA without rebuilding
            ' it. The current cell then moves to row 0 of the filtered column if any row remains.
            Case 2 : If Declaraciones.FiltradoN(DGV, StB.Items(0), 1, MiBusca, MiFiltroN) Then
                    GetData()
                    If Not IsNothing(DGV.CurrentRow) Then DGV.CurrentCell = DGV.Item(Declaraciones.ColFiltro, 0)
                End If

            ' A Tag of "Repite" turns the split button into a repeat search; otherwise it starts a
            ' new one.
            Case 4 : If _Tlb_Busqueda.Tag = "Repite" Then _Tlb_Busqueda1.PerformClick() Else _Tlb_Busqueda0.PerformClick()
            Case 6 : _Tlb_Impresion0.PerformClick()
            Case 14
                ' The condition fragment is handed to ZListas through its Tag before the dialog
                ' opens.
                ZListas.Tag = " and 1 = 1 "
                ZListas._Tlb_Selecciona.Enabled = True
                ZListas.ShowDialog()
        End Select
    End Sub
    Private Sub Tlb_Impresion(ByVal Sender As System.Object, ByVal e As EventArgs) Handles _Tlb_Impresion3.Click,
            _Tlb_Impresion2.Click, _Tlb_Impresion1.Click, _Tlb_Impresion0.Click, _Tlb_Impresion4.Click, _Tlb_Impresion5.Click
        Cursor.Current = Cursors.WaitCursor
        Dim boton As ToolStripItem = CType(Sender, ToolStripItem)
        ' Positions 0 to 2 print the report. Position 1 sets GoPr to 1, position 2 sets it to -1,
        ' and position 0 leaves GoPr unchanged.
        Select Case boton.Owner.Items.IndexOf(boton)
            Case 0, 1, 2
                If boton.Owner.Items.IndexOf(boton) = 1 Then GoPr = 1
                If boton.Owner.Items.IndexOf(boton) = 2 Then GoPr = -1

                Dim ds As New DataSet()
                ' Re-runs MiSql so the report gets exactly the rows of the last GetData, loaded
                ' under the table name "Clientes".
                Dim da = New OleDbDataAdapter(MiSql, StrConexion)
                da.Fill(ds, "Clientes")
                ' The title and period caption include Controlt unless all periods are shown. The
                ' current sort column and direction are passed so the report keeps the grid order.
                ImprimeRep("Resumen de artículo " & CbArt.Text & IIf(ChTodos.Checked, "", " " & Controlt) & " (" & Usuario & ")", "ReportBancos.rdlc", ds, True, True, StB.Items(0).Text, StB.Items(1).Text, DGV.SortedColumn.DataPropertyName, DGV.SortOrder, GoPr, Me, CbArt.Text, IIf(ChTodos.Checked, "Período: Todos", Controlt), "", "", Usuario, "", True, "")
            Case 4 : Declaraciones.ExpExcel(Me.DGV, ToolTip1)
            Case 6 : Declaraciones.CopiaPantalla(Me, ToolTip1, Tlb)
            Case 7 : Declaraciones.ImprimePantalla(Me, True, True)
        End Select
    End Sub
    Private Sub Tlb_Busqueda(ByVal sender As System.Object, ByVal e As EventArgs) Handles _Tlb_Busqueda0.Click, _Tlb_Busqueda1.Click
        Cursor.Current = Cursors.WaitCursor
        Dim boton As ToolStripItem = CType(sender, ToolStripItem)
        Select Case boton.Owner.Items.IndexOf(boton)
            Case 0, 1
                ' Position 0 passes True and position 1 passes False. The returned text is stored
                ' in MiBusca so painting highlights the matches.
                MiBusca = Declaraciones.Buscado(DGV, IIf(boton.Owner.Items.IndexOf(boton) = 0, True, False), _Tlb_Busqueda, ToolTip1)
        End Select
    End Sub
    Private Sub Tlb_Info(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Tlb_Info0.Click, _Tlb_Info1.Click
        Cursor.Current = Cursors.WaitCursor
        Dim boton As ToolStripItem = CType(sender, ToolStripItem)
        Select Case boton.Owner.Items.IndexOf(boton)
            Case 0
                ' Builds a lookup key in Principal.Tag from the current row, then opens a detail
                ' dialog. The tipomov values match CambioPeríodo: 0 stock remito or manual
                ' adjustment, 1 purchase invoice, 2 sales remito, 3 sales invoice, 4 internal
                ' remito. Prefixes "Rc" and "Cr" open InfoCompras, and "Rv" and "Vr" open
                ' ZInfoVentas. The order of parts differs: remito keys are cuit + number + date,
                ' invoice keys are date + cuit + tipo_compr + number.
                If DGV.Item("DGVResCTipoMov", DGV.CurrentRow.Index).Value = 0 Then
                    ' The number is the last 13 characters of detalle, which CambioPeríodo builds
                    ' by appending the number to the description.
                    Principal.Tag = "Rc" + DGV.Item("DGVResCCuit", DGV.CurrentRow.Index).Value + Microsoft.VisualBasic.Right(DGV.Item("DGVResCDetalle", DGV.CurrentRow.Index).Value, 13) + DGV.Item("DGVResCFecha", DGV.CurrentRow.Index).Value
                    InfoCompras.ShowDialog()
                ElseIf DGV.Item("DGVResCTipoMov", DGV.CurrentRow.Index).Value = 1 Then
                    Principal.Tag = "Cr" + DGV.Item("DGVResCFecha", DGV.CurrentRow.Index).Value + DGV.Item("DGVResCCuit", DGV.CurrentRow.Index).Value + DGV.Item("DGVResCTipoCompr", DGV.CurrentRow.Index).Value + Microsoft.VisualBasic.Right(DGV.Item("DGVResCDetalle", DGV.CurrentRow.Index).Value, 13)
                    InfoCompras.ShowDialog()
                ElseIf DGV.Item("DGVResCTipoMov", DGV.CurrentRow.Index).Value = 2 Then
                    Principal.Tag = "Rv" + DGV.Item("DGVResCCuit", DGV.CurrentRow.Index).Value + Microsoft.VisualBasic.Right(DGV.Item("DGVResCDetalle", DGV.CurrentRow.Index).Value, 13) + DGV.Item("DGVResCFecha", DGV.CurrentRow.Index).Value
                    ZInfoVentas.ShowDialog()
                ElseIf DGV.Item("DGVResCTipoMov", DGV.CurrentRow.Index).Value = 3 Then
                    Principal.Tag = "Vr" + DGV.Item("DGVResCFecha", DGV.CurrentRow.Index).Value + DGV.Item("DGVResCCuit", DGV.CurrentRow.Index).Value + DGV.Item("DGVResCTipoCompr", DGV.CurrentRow.Index).Value + Microsoft.VisualBasic.Right(DGV.Item("DGVResCDetalle", DGV.CurrentRow.Index).Value, 13)
                    ZInfoVentas.ShowDialog()
                ElseIf DGV.Item("DGVResCTipoMov", DGV.CurrentRow.Index).Value = 4 Then
                    ' Detalle here begins "Remito interno ", which is 15 characters, so Mid from
                    ' position 16 takes the 13-character number.
                    Principal.Tag = "Rc" + DGV.Item("DGVResCCuit", DGV.CurrentRow.Index).Value + Microsoft.VisualBasic.Mid(DGV.Item("DGVResCDetalle", DGV.CurrentRow.Index).Value, 16, 13) + DGV.Item("DGVResCFecha", DGV.CurrentRow.Index).Value
                    InfoCompras.ShowDialog()
                End If
            Case 1
        End Select
    End Sub
#End Region
#Region "Subrutinas y funciones que usaré dentro de este formulario"
    Private Sub HabilitaControles()
        ' A single row with a single period selected can only be the opening-balance row, so it
        ' counts as empty. The filter button stays enabled while a filter or depot restriction is
        ' active, so it can still be cleared.
        If DGV.Rows.Count = 0 Or (DGV.Rows.Count = 1 And Not ChTodos.Checked) Then
            _Tlb_Info.Enabled = False
            If MiFiltroN.Resultado & Filtros = "" Then _Tlb_Filtro.Enabled = False
            _Tlb_Busqueda.Enabled = False
            _Tlb_Impresion3.Enabled = False
        Else
            ' Info is enabled only when Liberado allows it, even with data present.
            _Tlb_Info.Enabled = Liberado
            _Tlb_Filtro.Enabled = True
            _Tlb_Busqueda.Enabled = True
            _Tlb_Impresion3.Enabled = True
        End If
    End Sub
    Private Sub GetData()
        Cursor.Current = Cursors.WaitCursor
        Dim columna, fila, col1, row1 As Integer
        ' Saves the first visible cell and the current cell so the view returns to the same place
        ' after reloading. Both stay 0 when the grid has no current cell.
        If DGV.CurrentCell IsNot Nothing And DGV.FirstDisplayedCell IsNot Nothing Then
            columna = DGV.FirstDisplayedCell.ColumnIndex
            fila = DGV.FirstDisplayedCell.RowIndex
            col1 = DGV.CurrentCell.ColumnIndex
            row1 = DGV.CurrentCell.RowIndex
        End If
        ' "where 1=1" lets MiFiltroN.Resultado, which is appended raw, start with " and". With the
        ' checkbox unchecked only the month Controli is listed, and that month also holds the
        ' opening-balance row.
        MiSql = "Select null as modulo, null as valor, null as vto, null as obs, * from " & UID & "ResA where 1=1 " &
            MiFiltroN.Resultado & IIf(ChTodos.CheckState = CheckState.Unchecked, " and subdiario=" & Controli, "") & " order by subdiario, fecha, orden, detalle, debe, haber"
        LlenaDGV(StrConexion, MiSql, DGV, False)
        ' Compute gives DBNull when no row has a value, so the sum passes through Nulo before
        ' CDbl.
        Lb1_0.Text = Format(CDbl(Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Debe)", ""), 1)), "#,###0.000")
        Lb1_1.Text = Format(CDbl(Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Haber)", ""), 1)), "#,###0.000")
        ' Calls the Resize handler directly so the detail column refits to the new data.
        SResumenArticulos_Resize(Nothing, New System.EventArgs)
        AjustaTx()
        HabilitaControles()
        ' The Sorted event then updates the status bar caption.
        DGV.Sort(DGV.Columns(5), System.ComponentModel.ListSortDirection.Ascending)
        StB.Items(2).Text = "Total: " & DGV.RowCount & " registros"
        ' After filtering, the saved indexes may be out of range; the failure is ignored and the
        ' grid keeps its default position.
        Try
            DGV.FirstDisplayedCell = DGV.Item(columna, fila)
            DGV.CurrentCell = DGV.Item(col1, row1)
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Places each total label under its column, so it must run again after any width change or
    ''' horizontal scroll.
    ''' </summary>
    Private Sub AjustaTx()
        UbicaTx(DGV, "DGVResCDebe", Lb1_0)
        UbicaTx(DGV, "DGVResCHaber", Lb1_1)
        UbicaTx(DGV, "DGVResCSaldo", Lb1_2)
    End Sub
    Public Sub CambioPeríodo()
        ' No article selected means nothing is rebuilt.
        If CbArt.Text = "" Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        ' Prg is the progress percentage passed to Barra at each stage, ending at 100.
        Dim Prg As Byte = 0
        Barra(Prg)
        Dim MyDb As Database = ConectarBD(MiRuta)
        Dim SaldoAnt As Double = 0
        ' The tables do not exist on the first run, so drop failures are ignored.
        Try
            MyDb.Execute("DROP table " & UID & "ResA")
            MyDb.Execute("DROP table " & UID & "ResA1")
            MyDb.Execute("DROP table " & UID & "ResA2")
        Catch
        End Try
        Prg = 5
        Barra(Prg)
        ' Index 0, all movements. ResA is first created by SELECT INTO from purchase remitos, and
        ' that statement fixes its columns. Subdiario is year followed by a two-digit month, so
        ' month 3 gives the year digits then "03". Incoming quantities go to debe and outgoing to
        ' haber. Orden 0 for purchases and 1 for sales keeps purchases first within one date in
        ' GetData's ORDER BY.
        If CbTipo.SelectedIndex = 0 Then
            'Resumen de compras y remitos de compras
            MyDb.Execute("Select val(cstr(year(fecha))+right('0'+cstr(month(fecha)),2)) as subdiario, fecha, proveedor+' - R/compra '+" & MNube & "sstock.numero as detalle, iif(cantidad>=0,cantidad,cdbl(0)) as debe, iif(cantidad<0,-cantidad,cdbl(0)) as haber, cdbl(0) as saldo, 0 as orden," & MNube & "sstock.cuit, 0 as tipomov, '' as tipo_compr, '' as modulo into " & UID & "ResA from " & MNube & "SStock, " & MNube & "CCuit where tipo=1 and " & MNube & "SStock.numero<>Null and " & MNube & "CCuit.cuit=" & MNube & "sstock.cuit and " & MNube & "SStock.codigo='" & Microsoft.VisualBasic.Left(CbArt.Text, 10) & "'" & Filtros)
            Prg = 15
            Barra(Prg)
            ' Adds purchase invoice stock lines with neither date nor remito number, that is,
            ' stock records made from the invoice itself.
            MyDb.Execute("Insert into " & UID & "ResA Select subdiario, dia as fecha, proveedor+' - '+vtipoco.nombre+ ' '+" & MNube & "sstock.nrofact as detalle, iif(cantidad>=0,cantidad,null) as debe, iif(cantidad<0,-cantidad,null) as haber, cdbl(0) as saldo, 0 as orden," & MNube & "sstock.cuit, 1 as tipomov," & MNube & "sstock.tipo_compr as tipo_compr from " & MNube & "SStock, vtipoco, " & MNube & "CCompras where " & MNube & "sstock.tipo=1 and isnull(fecha) and isnull(" & MNube & "sstock.numero) and " & MNube & "CCompras.cuit=" & MNube & "sstock.cuit and " & MNube & "SStock.tipo_compr=" & MNube & "CCompras.tipo_compr and " & MNube & "CCompras.numero=" & MNube & "sstock.nrofact and vtipoco.codigo=" & MNube & "sstock.tipo_compr and " & MNube & "SStock.codigo='" & Microsoft.VisualBasic.Left(CbArt.Text, 10) & "'" & Filtros)
            Prg = 25
            Barra(Prg)
            ' Manual adjustments (tipo 0) carry the placeholder cuit '00-00000000-0' and tipomov
            ' 0, so Info opens them like purchase remitos.
            MyDb.Execute("Insert into " & UID & "ResA Select cstr(year(fecha))+right('0'+cstr(month(fecha)),2) as subdiario, fecha, 'Ajuste manual '+" & MNube & "sstock.numero as detalle, iif(cantidad>=0,cantidad,null) as debe, iif(cantidad<0,-cantidad,null) as haber, cdbl(0) as saldo, 0 as orden, '00-00000000-0' as cuit, 0 as tipomov from " & MNube & "SStock where tipo=0 and " & MNube & "SStock.codigo='" & Microsoft.VisualBasic.Left(CbArt.Text, 10) & "'" & Filtros)
            Prg = 35
            Barra(Prg)
            ' Internal transfers (tipo 3): a negative quantity reads "Desde depósito" and goes to
            ' haber, a positive one reads "Hacia depósito" and goes to debe.
            MyDb.Execute("Insert into " & UID & "ResA Select cstr(year(fecha))+right('0'+cstr(month(fecha)),2) as subdiario, fecha, 'Remito interno '+" & MNube & "sstock.numero+' - '+iif(cantidad<0,'Desde depósito ','Hacia depósito ')+depósito as detalle, iif(cantidad>=0,cantidad,null) as debe, iif(cantidad<0,-cantidad,null) as haber, cdbl(0) as saldo, 0 as orden, '00-00000000-0' as cuit, 4 as tipomov from " & MNube & "SStock where tipo=3 and " & MNube & "SStock.codigo='" & Microsoft.VisualBasic.Left(CbArt.Text, 10) & "'" & Filtros)

            'Resumen de ventas y remitos de ventas
            Prg = 45
            Barra(Prg)
            ' Sales remitos reverse the signs: a positive quantity left stock and goes to haber,
            ' and zero or negative goes to debe.
            MyDb.Execute("Insert into " & UID & "ResA Select cstr(year(fecha))+right('0'+cstr(month(fecha)),2) as subdiario, fecha, proveedor+' - R/venta '+" & MNube & "sstock.numero as detalle, iif(cantidad<=0,-cantidad,null) as debe, iif(cantidad>0,cantidad,null) as haber, cdbl(0) as saldo, 1 as orden," & MNube & "sstock.cuit, 2 as tipomov from " & MNube & "SStock, " & MNube & "VCuit where tipo=2 and " & MNube & "SStock.numero<>Null and " & MNube & "VCuit.cuit=" & MNube & "sstock.cuit and " & MNube & "SStock.codigo='" & Microsoft.VisualBasic.Left(CbArt.Text, 10) & "'" & Filtros)
            Prg = 55
            ' Next, ResA1 collects every sales invoice line of the article. Signo is -1 for the
            ' listed comprobante codes and 1 for all others.
            Barra(Prg)
            'PasoV
            MyDb.Execute("Select subdiario, dia as fecha, proveedor+' - '+vtipoco.nombre+ ' '+" & MNube & "vventas.numero as detalle, " & MNube & "VVentas.numero as numero, cuit," & MNube & "VDetall.tipo_compr as tipo_compr," & MNube & "VDetall.codigo, cantidad, iif(" & MNube & "vventas.tipo_compr IN ('003','008','013','021','053','077','095','110','112','113','114','119','197','203','208'),-1,1) as Signo into " & UID & "ResA1 from vtipoco, " & MNube & "VVentas, " & MNube & "VDetall where " & MNube & "VVentas.tipo_compr=" & MNube & "VDetall.tipo_compr and " & MNube & "VVentas.numero=" & MNube & "VDetall.numero and " & MNube & "VVentas.tipo_compr=Vtipoco.codigo and " & MNube & "VDetall.codigo='" & Microsoft.VisualBasic.Left(CbArt.Text, 10) & "'" & Filtros)
            Prg = 65
            Barra(Prg)
            ' ResA2 left-joins each invoice line to a stock record with the same tipo_compr,
            ' number, fechafact equal to subdiario, code, and quantity rounded to 3 decimals. SC
            ' stays null when no such record exists.
            MyDb.Execute("Select subdiario, " & UID & "ResA1.fecha, " & UID & "ResA1.detalle, " & UID & "ResA1.cuit, " & UID & "ResA1.tipo_compr, " & UID & "ResA1.cantidad as cantidad," & MNube & "sstock.cantidad as SC, Signo into " & UID & "ResA2 from " & UID & "ResA1 LEFT JOIN " & MNube & "SStock ON " & UID & "ResA1.tipo_compr=" & MNube & "sstock.tipo_compr and " & UID & "ResA1.numero=" & MNube & "sstock.nrofact and " & UID & "ResA1.subdiario=" & MNube & "sstock.fechafact and " & UID & "ResA1.codigo=" & MNube & "sstock.codigo and round(" & UID & "ResA1.cantidad,3)=round(" & MNube & "sstock.cantidad,3)")
            Prg = 75
            Barra(Prg)
            ' Only invoice lines without a matching stock record are added here. For example,
            ' quantity 5 with a listed code gives 5 * -1 = -5 < 0, so debe 5; with any other code
            ' it gives haber 5.
            MyDb.Execute("Insert into " & UID & "ResA Select subdiario, fecha, detalle, iif(cantidad*signo<0,cantidad,null) As debe, iif(cantidad*signo>=0,cantidad,null) As haber, CDbl(0) As saldo, 1 As orden, cuit, 3 As tipomov, tipo_compr from " & UID & "ResA2 where isnull(SC)")
            Prg = 85
            Barra(Prg)
            ' The intermediate tables are needed only to compute the inserts above.
            MyDb.Execute("Drop table " & UID & "ResA1")
            MyDb.Execute("Drop table " & UID & "ResA2")
        ElseIf CbTipo.SelectedIndex = 1 Then 'Facturados
            'Resumen de compras y remitos de compras
            MyDb.Execute("Select subdiario, dia As fecha, proveedor+' - '+vtipoco.nombre+ ' '+" & MNube & "sstock.nrofact as detalle, iif(cantidad>=0,cantidad,null) as debe, iif(cantidad<0,-cantidad,null) as haber, cdbl(0) as saldo, 0 as orden," & MNube & "sstock.cuit, 1 as tipomov," & MNube & "sstock.tipo_compr as tipo_compr, '' as modulo into " & UID & "ResA from " & MNube & "SStock, vtipoco, " & MNube & "CCompras where " & MNube & "sstock.tipo=1 and " & MNube & "CCompras.cuit=" & MNube & "sstock.cuit and " & MNube & "SStock.tipo_compr=" & MNube & "CCompras.tipo_compr and " & MNube & "CCompras.numero=" & MNube & "sstock.nrofact and vtipoco.codigo=" & MNube & "sstock.tipo_compr and " & MNube & "SStock.codigo='" & Microsoft.VisualBasic.Left(CbArt.Text, 10) & "'" & Filtros)
            ' Index 1, invoiced only: ResA was just created from purchase invoice stock lines that
            ' join to CCompras, with no remito rows.
            Prg = 35
            Barra(Prg)
            ' Manual adjustments and internal transfers are included in this mode exactly as in
            ' the all-movements branch.
            MyDb.Execute("Insert into " & UID & "ResA Select cstr(year(fecha))+right('0'+cstr(month(fecha)),2) as subdiario, fecha, 'Ajuste manual '+" & MNube & "sstock.numero as detalle, iif(cantidad>=0,cantidad,null) as debe, iif(cantidad<0,-cantidad,null) as haber, cdbl(0) as saldo, 0 as orden, '00-00000000-0' as cuit, 0 as tipomov from " & MNube & "SStock where tipo=0 and " & MNube & "SStock.codigo='" & Microsoft.VisualBasic.Left(CbArt.Text, 10) & "'" & Filtros)
            Prg = 50
            Barra(Prg)
            MyDb.Execute("Insert into " & UID & "ResA Select cstr(year(fecha))+right('0'+cstr(month(fecha)),2) as subdiario, fecha, 'Remito interno '+" & MNube & "sstock.numero+' - '+iif(cantidad<0,'Desde depósito ','Hacia depósito ')+depósito as detalle, iif(cantidad>=0,cantidad,null) as debe, iif(cantidad<0,-cantidad,null) as haber, cdbl(0) as saldo, 0 as orden, '00-00000000-0' as cuit, 4 as tipomov from " & MNube & "SStock where tipo=3 and " & MNube & "SStock.codigo='" & Microsoft.VisualBasic.Left(CbArt.Text, 10) & "'" & Filtros)
            Prg = 65
            Barra(Prg)

            'Resumen de ventas y remitos de ventas
            MyDb.Execute("Insert into " & UID & "ResA Select subdiario, dia as fecha, proveedor+' - '+vtipoco.nombre+ ' '+" & MNube & "vventas.numero as detalle, iif(cantidad>=0,cantidad,null) as debe, iif(cantidad<0,-cantidad,null) as haber, cdbl(0) as saldo, 1 as orden, cuit, 3 as tipomov," & MNube & "VDetall.tipo_compr as tipo_compr from vtipoco, " & MNube & "VVentas, " & MNube & "VDetall where " & MNube & "VVentas.tipo_compr=" & MNube & "VDetall.tipo_compr and " & MNube & "VVentas.numero=" & MNube & "VDetall.numero and " & MNube & "VVentas.tipo_compr=Vtipoco.codigo and " & MNube & "VVentas.tipo_compr IN ('003','008','013','021','053','077','095','110','112','113','114','119','197','203','208') and " & MNube & "VDetall.codigo='" & Microsoft.VisualBasic.Left(CbArt.Text, 10) & "'" & Filtros)
            ' The previous insert took sales invoices with the listed codes, where positive
            ' quantities go to debe. The next one takes all other codes, where positive quantities
            ' go to haber.
            Prg = 80
            Barra(Prg)
            ' With cantidad exactly 0 both iif tests are true, so 0 lands in both debe and haber;
            ' later the zero haber is nulled.
            MyDb.Execute("Insert into " & UID & "ResA Select subdiario, dia as fecha, proveedor+' - '+vtipoco.nombre+ ' '+" & MNube & "vventas.numero as detalle, iif(cantidad<=0,-cantidad,null) as debe, iif(cantidad>=0,cantidad,null) as haber, cdbl(0) as saldo, 1 as orden, cuit, 3 as tipomov," & MNube & "VDetall.tipo_compr as tipo_compr from vtipoco, " & MNube & "VVentas, " & MNube & "VDetall where " & MNube & "VVentas.tipo_compr=" & MNube & "VDetall.tipo_compr and " & MNube & "VVentas.numero=" & MNube & "VDetall.numero and " & MNube & "VVentas.tipo_compr=Vtipoco.codigo and " & MNube & "VVentas.tipo_compr NOT IN ('003','008','013','021','053','077','095','110','112','113','114','119','197','203','208') and " & MNube & "VDetall.codigo='" & Microsoft.VisualBasic.Left(CbArt.Text, 10) & "'" & Filtros)

        Else 'No facturados
            'Resumen de compras y remitos de compras
            MyDb.Execute("Select val(cstr(year(fecha))+right('0'+cstr(month(fecha)),2)) as subdiario, fecha, proveedor+' - R/compra '+" & MNube & "sstock.numero as detalle, iif(cantidad>=0,cantidad,cdbl(0)) as debe, iif(cantidad<0,-cantidad,cdbl(0)) as haber, cdbl(0) as saldo, 0 as orden," & MNube & "sstock.cuit, 0 as tipomov, '' as tipo_compr, '' as modulo into " & UID & "ResA from " & MNube & "SStock, " & MNube & "CCuit where tipo=1 and " & MNube & "SStock.numero<>Null and " & MNube & "CCuit.cuit=" & MNube & "sstock.cuit and " & MNube & "SStock.codigo='" & Microsoft.VisualBasic.Left(CbArt.Text, 10) & "'" & Filtros)
            ' Index 2, not invoiced: ResA was just created from purchase remitos, as in the
            ' all-movements branch.
            Prg = 20
            Barra(Prg)
            ' Only purchase invoice stock lines that have both a date and a remito number are
            ' added.
            MyDb.Execute("Insert into " & UID & "ResA Select subdiario, dia as fecha, proveedor+' - '+vtipoco.nombre+ ' '+" & MNube & "sstock.nrofact as detalle, iif(cantidad>=0,cantidad,null) as haber, iif(cantidad<0,-cantidad,null) as debe, cdbl(0) as saldo, 0 as orden," & MNube & "sstock.cuit, 1 as tipomov," & MNube & "sstock.tipo_compr as tipo_compr from " & MNube & "SStock, vtipoco, " & MNube & "CCompras where " & MNube & "sstock.tipo=1 and fecha<>Null and " & MNube & "SStock.numero<>Null and " & MNube & "CCompras.cuit=" & MNube & "sstock.cuit and " & MNube & "SStock.tipo_compr=" & MNube & "CCompras.tipo_compr and " & MNube & "CCompras.numero=" & MNube & "sstock.nrofact and vtipoco.codigo=" & MNube & "sstock.tipo_compr and " & MNube & "SStock.codigo='" & Microsoft.VisualBasic.Left(CbArt.Text, 10) & "'" & Filtros)
            'PasoC
            Prg = 35
            Barra(Prg)
            ' Sales remitos, with the same sign rule as in the all-movements branch.
            MyDb.Execute("Insert into " & UID & "ResA Select cstr(year(fecha))+right('0'+cstr(month(fecha)),2) as subdiario, fecha, proveedor+' - R/venta '+" & MNube & "sstock.numero as detalle, iif(cantidad<=0,-cantidad,null) as debe, iif(cantidad>0,cantidad,null) as haber, cdbl(0) as saldo, 1 as orden," & MNube & "sstock.cuit, 2 as tipomov from " & MNube & "SStock, " & MNube & "VCuit where tipo=2 and " & MNube & "SStock.numero<>Null and " & MNube & "VCuit.cuit=" & MNube & "sstock.cuit and " & MNube & "SStock.codigo='" & Microsoft.VisualBasic.Left(CbArt.Text, 10) & "'" & Filtros)

            'Resumen de ventas y remitos de ventas
            'PasoV
            Prg = 50
            ' Builds ResA1 and ResA2 as in the all-movements branch, but ResA1 uses DISTINCT.
            Barra(Prg)
            MyDb.Execute("Select distinct subdiario, dia as fecha, proveedor+' - '+vtipoco.nombre+ ' '+" & MNube & "vventas.numero as detalle, " & MNube & "VVentas.numero as numero, cuit," & MNube & "VDetall.tipo_compr as tipo_compr," & MNube & "VDetall.codigo, cantidad, iif(" & MNube & "vventas.tipo_compr IN ('003','008','013','021','053','077','095','110','112','113','114','119','197','203','208'),-1,1) as Signo into " & UID & "ResA1 from vtipoco, " & MNube & "VVentas, " & MNube & "VDetall where " & MNube & "VVentas.tipo_compr=" & MNube & "VDetall.tipo_compr and " & MNube & "VVentas.numero=" & MNube & "VDetall.numero and " & MNube & "VVentas.tipo_compr=Vtipoco.codigo and " & MNube & "VDetall.codigo='" & Microsoft.VisualBasic.Left(CbArt.Text, 10) & "'" & Filtros)
            Prg = 60
            Barra(Prg)
            MyDb.Execute("Select subdiario, " & UID & "ResA1.fecha, " & UID & "ResA1.detalle, " & UID & "ResA1.cuit, " & UID & "ResA1.tipo_compr, " & UID & "ResA1.cantidad as cantidad," & MNube & "sstock.cantidad as SC, Signo into " & UID & "ResA2 from " & UID & "ResA1 LEFT JOIN " & MNube & "SStock ON " & UID & "ResA1.tipo_compr=" & MNube & "sstock.tipo_compr and " & UID & "ResA1.numero=" & MNube & "sstock.nrofact and " & UID & "ResA1.subdiario=" & MNube & "sstock.fechafact and " & UID & "ResA1.codigo=" & MNube & "sstock.codigo and round(" & UID & "ResA1.cantidad,3)=round(" & MNube & "sstock.cantidad,3)")
            Prg = 70
            Barra(Prg)
            ' Unlike the all-movements branch, only invoice lines that do match a stock record are
            ' kept, and cantidad*signo >= 0 goes to debe.
            MyDb.Execute("Insert into " & UID & "ResA Select subdiario, fecha, detalle, iif(cantidad*signo>=0,cantidad,null) as debe, iif(cantidad*signo<0,cantidad,null) as haber, cdbl(0) as saldo, 1 as orden, cuit, 3 as tipomov, tipo_compr from " & UID & "ResA2 where not isnull(SC)")
            Prg = 80
            Barra(Prg)
            MyDb.Execute("Drop table " & UID & "ResA1")
            MyDb.Execute("Drop table " & UID & "ResA2")
        End If

        'Ahora saco los movimientos anteriores a la fecha del período
        MyDb.Execute("Update " & UID & "ResA set haber=null where haber=0")
        Dim MiRec As Recordset
        ' For a single period, everything before month Controli collapses into one opening
        ' balance. For example, earlier debe 120 and haber 45 give SaldoAnt 75; those rows are
        ' deleted and a "Saldo inicial" row with saldo 75 is added. With all periods checked,
        ' SaldoAnt stays 0 and no row is added.
        If ChTodos.CheckState = CheckState.Unchecked Then
            MiRec = MyDb.OpenRecordset("Select sum(debe), sum(haber) from " & UID & "ResA where val(subdiario)<" & Controli, RecordsetTypeEnum.dbOpenSnapshot)
            SaldoAnt = Nulo(MiRec.Fields(0).Value, 0) - Nulo(MiRec.Fields(1).Value, 0)
            MiRec.Close()
            MyDb.Execute("Delete from " & UID & "ResA where val(subdiario)<" & Controli, RecordsetOptionEnum.dbSeeChanges)
            'Ahora grabamos el saldo inicial
            MiRec = MyDb.OpenRecordset("Select * from " & UID & "ResA", RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges)
            MiRec.AddNew()
            MiRec.Fields("subdiario").Value = Controli
            MiRec.Fields("detalle").Value = "Saldo inicial"
            MiRec.Fields("saldo").Value = SaldoAnt
            MiRec.Update(UpdateCriteriaEnum.dbCriteriaKey, False)
            MiRec.Close()
        End If
        ' ArmaSaldos receives the table name without the UID prefix, whether an opening balance
        ' applies, and SaldoAnt.
        Declaraciones.ArmaSaldos("ResA", IIf(ChTodos.CheckState = CheckState.Unchecked, True, False), SaldoAnt)
        Lb1_2.Text = Format(SaldoAnt, "#,###0.000")
        ' The DAO connection is closed before GetData reads ResA through the OLE DB connection
        ' string.
        MyDb.Close()

        Prg = 100
        Barra(Prg)
        GetData()
        ' Moves the grid to the separator row whose detail shows the period text.
        Declaraciones.Ubicarse(DGV.Columns("DGVResCDetalle").Index, -1, True, DGV, "______________ " & Controlt & " ______________", 0, "", 0, "", 0, "")
        Lbproveedor.Text = CbArt.Text
    End Sub
#End Region

    Private Sub CopiarTSM_Click(sender As Object, e As EventArgs) Handles CopiarTSM.Click
        ' Same copy routine as Ctrl+C, but the result is ignored.
        Declaraciones.CopiaCeldasDGV(Me.ActiveControl)
    End Sub
    Private Sub SResumenArticulos_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Switching to Fill and straight back to NotSet makes the detail column take the free
        ' width once. It then keeps that width and stays user-resizable.
        DGV.Columns("DGVResCDetalle").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGV.Columns("DGVResCDetalle").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
    End Sub
End Class
