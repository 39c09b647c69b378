' Shows one customer's account statement: sales and collections rebuilt into a per-user work table
' named UID & "ResC", then listed in a grid with a running balance and totals. Load fills the
' customer combo, restores the last choice and calls CambioPeríodo. CambioPeríodo rebuilds the
' work table and ends in GetData, which queries it into the grid through MiSql. Changing the
' customer or the ChTodos box repeats that path. Toolbar handlers then filter, search, print and
' open detail from the loaded grid. FormClosed drops the work table and saves the combo index in
' PunteCliente for the next opening.
Imports DAO.OleDb
Friend Class ZResumenCliente
    Inherits System.Windows.Forms.Form
    Private ReadOnly Mdb As DAO.DBEngine = New DAO.DBEngine
    ''' <summary>
    ''' Filter state kept between FiltradoN calls; its Resultado is appended to the WHERE clause of
    ''' MiSql.
    ''' </summary>
    Private MiFiltroN As New Declaraciones.DatosFiltrado
    ''' <summary>
    ''' Last search text from Buscado, reused by CellPainting to highlight matches.
    ''' </summary>
    Private MiBusca As String
    ''' <summary>
    ''' Last grid query, reused by the print path so reports match the filtered rows.
    ''' </summary>
    Private MiSql As String

    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)
        ' A parent-notify message whose WParam is a left button-down means a child control was
        ' clicked; the click point is passed to ClickLikeWeb.
        If m.Msg = WM_PARENTNOTIFY Then
            If m.WParam.ToInt32 = WM_LBUTTONDOWN Then
                Declaraciones.ClickLikeWeb(Me, Me.PointToClient(Cursor.Position))
            End If
        End If
    End Sub
    Private Sub Cerrar_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Cerrar.Click
        If Enabled Then Close()
    End Sub
    Private Sub ChTodos_CheckStateChanged(sender As Object, e As EventArgs) Handles ChTodos.CheckStateChanged
            ' CanFocus is false while the form is not yet shown, so selections made during Load do
            ' not rebuild the table twice.
            If CanFocus Then CambioPeríodo()
            DGV.Focus()
    End Sub
    Private Sub CbProv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbProv.SelectedIndexChanged
            If CanFocus Then CambioPeríodo()
    End Sub
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        Dim DG As DataGridView = TryCast(ActiveControl, DataGridView)
        If DG Is Nothing Then e.Cancel = True : Exit Sub
        Declaraciones.ManejarContextMenu(ContextMenuStrip1, DG)
    End Sub
    Private Sub DGV_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGV.CellFormatting
        ' A saldo below -0.01 is painted red, so rounding residue such as -0.004 stays black; the
        ' Try skips DBNull or non-numeric cells, where the comparison would throw.
        If e.ColumnIndex = DGV.Columns("DGVResCsaldo").Index Then
            Try
                If e.Value < -0.01 Then
                    e.CellStyle.ForeColor = Color.Red
                    e.CellStyle.SelectionForeColor = Color.Gold
                End If
            Catch
            End Try
        End If
        Declaraciones.PintaDGV(DirectCast(sender, DataGridView), e, True)
    End Sub
    Private Sub DGV_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs) Handles DGV.CellPainting
        Declaraciones.ResaltaDGV(e, MiBusca)
    End Sub
    Private Sub DGV_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        ' A click on header 3 sorts by the subdiario column instead: the IIf yields 0 (ascending)
        ' when the grid is currently descending and 1 (descending) otherwise.
        If e.ColumnIndex = 3 Then
            DGV.Sort(DGV.Columns("DGVResCSubdiario"), IIf(DGV.SortOrder = SortOrder.Descending, 0, 1))
        End If
    End Sub
    Private Sub DGV_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DGV.ColumnWidthChanged
        ' Columns.Count guards against width events fired before all columns exist.
        If DGV.Columns.Count >= 9 And CanFocus Then AjustaTx()
    End Sub
    Private Sub DGV_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DGV.Scroll
        If e.ScrollOrientation = ScrollOrientation.HorizontalScroll Then AjustaTx()
    End Sub
    Private Sub DGV_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.RowEnter
            If Not IsNothing(sender(0, 0).Value) Then 'manejo Tag
                ' Info is enabled only on rows with a fecha, so rows without a date such as "Saldo
                ' inicial" cannot open detail.
                If NulltoNada(DGV("DGVResCfecha", e.RowIndex).Value) = "" Then _Tlb_Info.Enabled = False Else _Tlb_Info.Enabled = True
            End If
    End Sub
    Private Sub DGV_Sorted(sender As Object, e As EventArgs) Handles DGV.Sorted
        StB.Items(1).Text = "Orden: " & DGV.SortedColumn.HeaderText & IIf(DGV.SortOrder = SortOrder.Ascending, "", " (descendente)")
    End Sub
    Private Sub DGV_SelectionChanged(sender As Object, e As EventArgs) Handles DGV.SelectionChanged
            SumaCeldas(sender, ToolTip1)
    End Sub
    Private Sub ZResumenCliente_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F4 opens the calculator, F1 help, Ctrl+C copies cells, Ctrl+F starts a search (only when
        ' searching is enabled) and Ctrl+G repeats it.
        If e.KeyCode = Keys.F4 Then
            Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3505")
        ElseIf e.KeyCode = Keys.C And e.Control Then
            If Declaraciones.CopiaCeldasDGV(ActiveControl) Then e.Handled = True
        ElseIf e.KeyCode = Keys.F And e.Control Then
                If _Tlb_Busqueda.Enabled Then _Tlb_Busqueda0.PerformClick()
        ElseIf e.KeyCode = Keys.G And e.Control Then
                _Tlb_Busqueda1.PerformClick()
        End If
    End Sub
    Private Sub ZResumenCliente_KeyPress(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Typing a digit ('0'..'9' lies between '/' and ':') jumps by fecha; any other character
        ' jumps by detalle.
        If ActiveControl.Name = "DGVResC" Then Declaraciones.Posicionamiento(IIf((e.KeyChar > "/"c And e.KeyChar < ":"c), DGV.Columns("DGVResCfecha").Index, DGV.Columns("DGVResCDetalle").Index), DGV, AscW(e.KeyChar))
    End Sub
    Private Sub ZResumenCliente_Load(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            Cursor.Current = Cursors.WaitCursor
            Icon = IconoDe(Principal.TSBRC.Image)
            ' Restricted features are switched off via NoLiberado when Liberado is false.
            If Not Liberado Then
                NoLiberado(_Tlb_Button12, Me, ToolTip1, 0)
                NoLiberado(ChTodos, Me, ToolTip1, 0)
                NoLiberado(_Tlb_Impresion1, Me, ToolTip1, 0)
                NoLiberado(_Tlb_Impresion2, Me, ToolTip1, 0)
                NoLiberado(_Tlb_Impresion21, Me, ToolTip1, 0)
                NoLiberado(_Tlb_Impresion3, Me, ToolTip1, 0)
                NoLiberado(_Tlb_Impresion4, Me, ToolTip1, 0)
                NoLiberado(_Tlb_Impresion5, Me, ToolTip1, 0)
            End If
            Owner = Principal
            AjustaFondo(Me, LetraGrande, True)
            ' Each combo entry is the name padded and cut to exactly 100 characters, then the
            ' 13-character cuit, then the memo; the rest of the form reads the cuit with
            ' Mid(CbProv.Text, 101, 13).
            LlenaCombo(StrConexion, "Select left(proveedor+'                                                                                                                                                                                                        ',100)+cuit+iif(isnull(cmemo),'',cmemo) from " & MNube & "VCuit order by proveedor", CbProv, 1, False)
            ' PunteCliente 0 picks the second entry when there is one; -1 selects entry 0 and
            ' shows only the current period (ChTodos cleared); any other value restores the index
            ' saved on close.
            If PunteCliente = 0 Then
                If CbProv.Items.Count > 1 Then CbProv.SelectedIndex = 1 Else CbProv.SelectedIndex = 0
            ElseIf PunteCliente = -1 Then
                ChTodos.Checked = False : CbProv.SelectedIndex = 0
            Else
                CbProv.SelectedIndex = PunteCliente
            End If
            CambioPeríodo()
    End Sub
    Sub ZResumenCliente_FormClosed(ByVal Sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Cursor.Current = Cursors.WaitCursor
        Dim NewBD As DAO.Database = ConectarBD(MiRuta)
        Try
            ' The Try ignores the error when the work table does not exist.
            NewBD.Execute("DROP table " & UID & "ResC")
        Catch
        End Try
        PunteCliente = CbProv.SelectedIndex
        NewBD.Close()
        SaleForm(Me, True)
    End Sub 
    Private Sub ZResumenCliente_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
            MueveForms(Me, 1)
    End Sub
    Private Sub ZResumenCliente_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
            TooltipOnDisabled(sender, e, ToolTip1, Me)
    End Sub
    Private Sub ZResumenCliente_Resize(sender As Object, e As EventArgs) Handles Me.Resize
            ' Switching to Fill and back makes detalle take the spare width once while staying
            ' resizable by the user.
            DGV.Columns("DGVResCDetalle").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            DGV.Columns("DGVResCDetalle").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
    End Sub
    Private Sub Tlb_ButtonClick(ByVal Sender As Object, ByVal e As EventArgs) Handles _Tlb_Info.ButtonClick, _Tlb_Filtro.Click, _Tlb_Busqueda.ButtonClick, _Tlb_Impresion.ButtonClick, _Tlb_Button12.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Button As ToolStripItem : Button = Sender
        DGV.Focus()
        ' Buttons are told apart by their position in the owning strip; positions 1 and 4 do
        ' nothing.
        Select Case Button.Owner.Items.IndexOf(Button)
            Case 0 'Info
                _Tlb_Info0.PerformClick()
            Case 2 'Filtros
                If Declaraciones.FiltradoN(DGV, StB.Items(0), 1, MiBusca, MiFiltroN) Then
                    GetData()
                    ' After a filter is applied, the cursor moves to the first row of the filtered
                    ' column.
                    If Not IsNothing(DGV.CurrentRow) Then DGV.CurrentCell = DGV(ColFiltro, 0)
                End If
            Case 3 ' Búsquedas
                ' The Tag "Repite" makes the main search button repeat the last search instead of
                ' starting a new one.
                If _Tlb_Busqueda.Tag = "Repite" Then
                    _Tlb_Busqueda1.PerformClick()
                Else
                    _Tlb_Busqueda0.PerformClick()
                End If
            Case 5 ' Impresión
                _Tlb_Impresion0.PerformClick()
            Case 10 'Selección avanzada
                ZClientes.Tag = " and 1 = 1 "
                ZClientes._Tlb_Selecciona.Enabled = True : ZClientes.ShowDialog()
            Case 1
            Case 4
        End Select
        ' Runs after every button so the enabled states follow the reloaded grid.
        HabilitaControles()
    End Sub
    Private Sub Tlb_Impresion(ByVal Sender As Object, ByVal e As System.EventArgs) Handles _Tlb_Impresion0.Click, _Tlb_Impresion1.Click, _Tlb_Impresion21.Click, _Tlb_Impresion2.Click, _Tlb_Impresion3.Click, _Tlb_Impresion4.Click, _Tlb_Impresion5.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Button As ToolStripItem : Button = Sender
        Select Case Button.Owner.Items.IndexOf(Button)
            ' GoPr is set to 1 for direct printing and -1 for export or e-mail, and passed to
            ' ImprimeRep.
            Case 0, 1, 2, 3 'Ver, Imprime directo, Exporta, e-mail
                If Button.Owner.Items.IndexOf(Button) = 1 Then GoPr = 1
                If Button.Owner.Items.IndexOf(Button) = 2 Or Button.Owner.Items.IndexOf(Button) = 3 Then GoPr = -1
                Dim Data_Set As New DataSet
                ' The report is filled from MiSql, not from the grid, so sorting is passed
                ' separately as the sorted column and order.
                Dim adapter As New OleDbDataAdapter(MiSql, StrConexion)
                adapter.Fill(Data_Set, "Clientes")
                Declaraciones.ImprimeRep("Resumen de cuenta de cliente" & IIf(ChTodos.Checked, "", " " & Controlt) & " (" & Usuario & ")", "ReportBancos.rdlc", Data_Set, True, True, StB.Items(0).Text, StB.Items(1).Text, DGV.SortedColumn.DataPropertyName, DGV.SortOrder, GoPr, Me, Strings.Left(CbProv.Text, 100), IIf(ChTodos.Checked, "Período: Todos", Controlt), "", "", Usuario, "", True, "")
                If Button.Owner.Items.IndexOf(Button) = 3 Then
                    ' The PDF is mailed using the cuit taken from the combo text.
                    Declaraciones.MandaMailconPDF(Mid(CbProv.Text, 101, 13), "Resumen de cuenta de cliente" & IIf(ChTodos.Checked, "", " " & Controlt) & " (" & Usuario & ")", "VCuit")
                End If
            Case 5 ' Excel
                Declaraciones.ExpExcel(DGV, ToolTip1)
            Case 7 ' Pantalla a portapapeles
                Declaraciones.CopiaPantalla(Me, ToolTip1, Tlb)
            Case 8 ' Pantalla a impresora
                Declaraciones.ImprimePantalla(Me, True, True)
        End Select
    End Sub
    Private Sub Tlb_Busqueda(sender As Object, e As EventArgs) Handles _Tlb_Busqueda0.Click, _Tlb_Busqueda1.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Button As ToolStripItem : Button = sender : Dim Ind As Integer = Button.Owner.Items.IndexOf(Button)
        ' Only items 0 (new search) and 1 (repeat) are handled.
        If Ind < 0 Or Ind > 1 Then Exit Sub
        MiBusca = Declaraciones.Buscado(DGV, IIf(Button.Owner.Items.IndexOf(Button) = 0, True, False), _Tlb_Busqueda, ToolTip1)
    End Sub
    Private Sub Tlb_Info(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Tlb_Info0.Click, _Tlb_Info1.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Button As ToolStripItem : Button = sender
        Select Case Button.Owner.Items.IndexOf(Button)
            Case 0 ' Movimiento de venta
                ' For "Orden de cobro 123 - Recibo 00000045", " - " is found at 19, so Mid from 16
                ' for 3 characters gives "123" and the Tag becomes "OC123" plus the fecha; without
                ' a recibo, four characters are taken and trimmed.
                If Strings.Left(DGV("DGVResCDetalle", DGV.CurrentRow.Index).Value, 14) = "Orden de cobro" Then
                    If InStr(DGV("DGVResCDetalle", DGV.CurrentRow.Index).Value, " - ") Then
                        Principal.Tag = "OC" & Trim(Mid(DGV("DGVResCDetalle", DGV.CurrentRow.Index).Value, 16, InStr(DGV("DGVResCDetalle", DGV.CurrentRow.Index).Value, " - ") - 16)) + DGV("DGVResCfecha", DGV.CurrentRow.Index).Value
                    Else
                        Principal.Tag = "OC" & Trim(Mid(DGV("DGVResCDetalle", DGV.CurrentRow.Index).Value, 16, 4)) + DGV("DGVResCfecha", DGV.CurrentRow.Index).Value
                    End If
                Else
                    ' Sale rows build a key from "Co", fecha, cuit, tipo_compr, the last 13
                    ' characters of detalle and the formatted amount; credit amounts in haber are
                    ' prefixed with "-".
                    If DGV("DGVResCDebe", DGV.CurrentRow.Index).Value.ToString <> "" Then
                        If Mid(CbProv.Text, 101, 13) = "00-00000000-0" Then
                            Principal.Tag = "Co" + DGV("DGVResCfecha", DGV.CurrentRow.Index).Value + "00-00000000-0" + DGV("DGVResCTipocompr", DGV.CurrentRow.Index).Value + Microsoft.VisualBasic.Right(DGV("DGVResCDetalle", DGV.CurrentRow.Index).Value, 13) + DGV("DGVResCDebe", DGV.CurrentRow.Index).FormattedValue
                        Else
                            Principal.Tag = "Co" + DGV("DGVResCfecha", DGV.CurrentRow.Index).Value + Mid(CbProv.Text, 101, 13) + DGV("DGVResCTipocompr", DGV.CurrentRow.Index).Value + Microsoft.VisualBasic.Right(DGV("DGVResCDetalle", DGV.CurrentRow.Index).Value, 13) + DGV("DGVResCDebe", DGV.CurrentRow.Index).FormattedValue
                        End If
                    Else
                        If Mid(CbProv.Text, 101, 13) = "00-00000000-0" Then
                            Principal.Tag = "Co" + DGV("DGVResCfecha", DGV.CurrentRow.Index).Value + "00-00000000-0" + DGV("DGVResCTipocompr", DGV.CurrentRow.Index).Value + Microsoft.VisualBasic.Right(DGV("DGVResCDetalle", DGV.CurrentRow.Index).Value, 13) + "-" + DGV("DGVResCHaber", DGV.CurrentRow.Index).FormattedValue
                        Else
                            Principal.Tag = "Co" + DGV("DGVResCfecha", DGV.CurrentRow.Index).Value + Mid(CbProv.Text, 101, 13) + DGV("DGVResCTipocompr", DGV.CurrentRow.Index).Value + Microsoft.VisualBasic.Right(DGV("DGVResCDetalle", DGV.CurrentRow.Index).Value, 13) + "-" + DGV("DGVResCHaber", DGV.CurrentRow.Index).FormattedValue
                        End If
                    End If
                End If
                ' ZInfoVentas is opened modally after the key is placed in Principal.Tag.
                ZInfoVentas.ShowDialog()
            Case 1 ' Otro movimientos
        End Select
    End Sub
    Private Sub HabilitaControles()
        ' An empty grid, or a single row in period mode (where CambioPeríodo adds a "Saldo
        ' inicial" row), leaves nothing to inspect; Filtro stays enabled while a filter is active
        ' so it can still be changed.
        If DGV.Rows.Count = 0 Or (DGV.Rows.Count = 1 And Not ChTodos.Checked) Then
            _Tlb_Info.Enabled = False
            If MiFiltroN.Resultado = "" Then _Tlb_Filtro.Enabled = False
            _Tlb_Busqueda.Enabled = False : _Tlb_Impresion3.Enabled = False
            _Tlb_Impresion21.Enabled = False
        Else
            _Tlb_Info.Enabled = Liberado
            _Tlb_Filtro.Enabled = True
            _Tlb_Busqueda.Enabled = True
            _Tlb_Impresion3.Enabled = Liberado
            ' This print option needs a customer other than entry 0.
            _Tlb_Impresion21.Enabled = IIf(CbProv.SelectedIndex > 0, Liberado, False)
        End If
    End Sub
    Private Sub GetData()
        Cursor.Current = Cursors.WaitCursor
        Dim ColumnIndex As Integer, Rowindex As Integer, Columna As Integer, Fila As Integer
        ' The scroll position and current cell are saved here so the reload does not jump back to
        ' the top.
        If DGV.CurrentCell IsNot Nothing And DGV.FirstDisplayedCell IsNot Nothing Then
            ColumnIndex = DGV.FirstDisplayedCell.ColumnIndex : Rowindex = DGV.FirstDisplayedCell.RowIndex
            Columna = DGV.CurrentCell.ColumnIndex : Fila = DGV.CurrentCell.RowIndex
        End If
        MiSql = "Select null as modulo, null as valor, null as vto, fecha, detalle, debe, haber, saldo, subdiario, null as obs, tipo_compr from " & UID & "ResC where 1=1 " & MiFiltroN.Resultado & " order by subdiario, fecha, orden, detalle, debe, haber"
        LlenaDGV(StrConexion, MiSql, DGV, False)
        ' Nulo is given 0 as the fallback for the DBNull sum of an empty table.
        Lb1_0.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Debe)", ""), 0)
        Lb1_1.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Haber)", ""), 0)
        ZResumenCliente_Resize(Nothing, New System.EventArgs())
        AjustaTx() : HabilitaControles()
        ' Re-sorts by grid column 8 ascending after loading, which also refreshes the "Orden:"
        ' status text through DGV_Sorted.
        DGV.Sort(DGV.Columns(8), System.ComponentModel.ListSortDirection.Ascending)
        StB.Items(2).Text = "Total: " & DGV.RowCount & " registros"
        ' Restoring can fail when the reload has fewer rows or columns than before; the Try then
        ' leaves the default position.
        Try
            DGV.FirstDisplayedCell = DGV(ColumnIndex, Rowindex)
            DGV.CurrentCell = DGV(Columna, Fila)
        Catch
        End Try
    End Sub
    Private Sub AjustaTx()
        ' Places each total label under its column; called again on width changes and horizontal
        ' scrolling so the labels stay aligned.
        UbicaTx(DGV, "DGVResCDebe", Lb1_0)
        UbicaTx(DGV, "DGVResCHaber", Lb1_1)
        UbicaTx(DGV, "DGVResCsaldo", Lb1_2)
    End Sub
    Sub CambioPeríodo()
            Cursor.Current = Cursors.WaitCursor
            ' Barra is given X as progress (0 to 100) at each stage.
            Dim Saldo As Double, X As Byte = 0 : Barra(X)
            Dim NewBD As DAO.Database = ConectarBD(MiRuta)
            Try
                NewBD.Execute("DROP table " & UID & "ResC")
            Catch
            End Try
            X = 10 : Barra(X)
            ' For the fixed cuit "00-00000000-0", detalle uses the proveedor field with no join to
            ' Vtipoco, and zero-amount sales are left out; other customers join Vtipoco for the
            ' type name. With ChTodos cleared, only subdiario Controli is loaded.
            If Mid(CbProv.Text, 101, 13) = "00-00000000-0" Then
                NewBD.Execute("Select subdiario, dia as fecha, tipo_compr, proveedor+ ' '+numero as detalle, cdbl(0) as haber, bruto as debe, cdbl(0) as saldo, 0 as orden, '' as modulo into [" & UID & "ResC] from " & MNube & "VVentas where cuit='" & Replace(Mid(CbProv.Text, 101, 13), "'", "''") & "' and bruto<>0" _
                               & IIf(ChTodos.CheckState = CheckState.Unchecked, " and subdiario=" & Controli, ""))
            Else
                NewBD.Execute("Select subdiario, dia as fecha, tipo_compr, nombre+ ' '+numero as detalle, cdbl(0) as haber, bruto as debe, cdbl(0) as saldo, 0 as orden, '' as modulo into [" & UID & "ResC] from " & MNube & "VVentas, Vtipoco where tipo_compr=codigo and cuit='" & Replace(Mid(CbProv.Text, 101, 13), "'", "''") _
                               & "'" & IIf(ChTodos.CheckState = CheckState.Unchecked, " and subdiario=" & Controli, ""))
            End If
            X = 25 : Barra(X)
            ' Order matters: zero haber placeholders are blanked first, then negative debe amounts
            ' move to haber as positives; for example debe -150 becomes haber 150 with debe null.
            NewBD.Execute("Update " & UID & "ResC set haber=null where haber=0")
            NewBD.Execute("update " & UID & "ResC set haber=-debe, debe=null where debe<0")
            X = 35 : Barra(X)
            ' Collections are grouped per date, order number and receipt. subdiario is built as
            ' year digits followed by month digits from the text of fecha_pago, which assumes a
            ' day/month/year format. orden 1 places them after sales (orden 0) on the same date. A
            ' positive sum goes to haber and a negative one to debe as a positive amount.
            NewBD.Execute("Insert into [" & UID & "ResC] Select val((right(cstr(fecha_pago),4)+ mid(cstr(fecha_pago),4,2))) as subdiario, fecha_pago as fecha, 'Orden de cobro '+cstr(num_op)+iif(not isnull(recibo),' - Recibo '+right('00000000'+cstr(recibo),8),'') as detalle, iif(sum(pagos)>0,sum(pagos),null) as haber, iif(sum(pagos)<0, -sum(pagos),null) as debe, cdbl(0) as saldo, 1 as orden from " & MNube & "VCobros where cuit='" & Replace(Mid(CbProv.Text, 101, 13), "'", "''") _
                           & "'" & IIf(ChTodos.CheckState = CheckState.Unchecked, " and month(fecha_pago)=" & Controlm & " and year(fecha_pago)=" & Controla, "") & " Group by fecha_pago, num_op, recibo")
            X = 55 : Barra(X)
            If ChTodos.CheckState = CheckState.Unchecked Then
                ' Opening balance equals sales in earlier subdiarios minus collections before
                ' Controldi; for example 1000 - 600 gives a "Saldo inicial" row of 400.
                Dim MDato As DAO.Recordset = NewBD.OpenRecordset("Select sum(bruto) from " & MNube & "VVentas where subdiario<" & Controli & " and cuit='" & Replace(Mid(CbProv.Text, 101, 13), "'", "''") & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                Dim MDato1 As DAO.Recordset = NewBD.OpenRecordset("Select sum(pagos) from " & MNube & "VCobros where fecha_pago<#" & AFechaServer(Controldi) & "# and cuit='" & Replace(Mid(CbProv.Text, 101, 13), "'", "''") & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                Saldo = Nulo(MDato.Fields(0).Value, 0) - Nulo(MDato1.Fields(0).Value, 0) : MDato1.Close() : MDato.Close() : X = 65 : Barra(X)
                Dim MDat As DAO.Recordset = NewBD.OpenRecordset("Select * from " & UID & "ResC order by subdiario, fecha, orden, detalle, haber, debe", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
                MDat.AddNew()
                MDat.Fields("detalle").Value = "Saldo inicial"
                MDat.Fields("saldo").Value = Saldo
                MDat.Update() : MDat.Close() : X = 75 : Barra(X)
            End If
            ' ArmaSaldos receives the period flag and the opening Saldo; Lb1_2 then shows Saldo as
            ' it stands after the call.
            ArmaSaldos("ResC", IIf(ChTodos.CheckState = CheckState.Unchecked, True, False), Saldo) : X = 85 : Barra(X)
            Lb1_2.Text = Format(Saldo, "Fixed")
            NewBD.Close() : X = 100 : Barra(X)
            GetData() : Lbproveedor.Text = RTrim(Strings.Left(CbProv.Text, 60))
            ' Positions the grid on the detalle cell holding the underscored period caption for
            ' Controlt, when there is one, and scrolls it into view below.
            Ubicarse(DGV.Columns("DGVResCDetalle").Index, -1, True, DGV, "______________ " & Controlt & " ______________", 0, "", 0, "", 0, "")
            If DGV.CurrentCell IsNot Nothing Then DGV.FirstDisplayedCell = DGV.CurrentCell
            Cursor.Current = Cursors.Default
    End Sub
        Private Sub CopiarTSM_Click(sender As Object, e As System.EventArgs) Handles CopiarTSM.Click
            CopiaCeldasDGV(ActiveControl)
        End Sub
    End Class
