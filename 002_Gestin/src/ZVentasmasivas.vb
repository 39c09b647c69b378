' Lists the mass-emission voucher rows of the VMasiva table in the grid DGV, with column totals
' and toolbar actions to add, copy, modify or delete a row, print or export, rescale amounts and
' delete vouchers already emitted. The combo boxes and the filter object each supply an SQL
' fragment starting with " and ". GetData joins them into MiSql, refills the grid, recomputes
' totals, re-enables toolbar items and restores sort and scroll position. Printing, mass deletion
' and value adjustment all reread MiSql, so they act on exactly the rows last loaded by GetData.
' Columna and Direccion carry the user's sort across every reload.
Imports DAO
Imports DAO.OleDb

Friend Class ZVentasmasivas
    Private ReadOnly Mdb As DBEngine = New DBEngine
    ''' <summary>
    ''' Its Resultado is an SQL fragment that GetData appends after "where 1=1". Load sets it from
    ''' Tag, and FiltradoN may replace it.
    ''' </summary>
    Private MiFiltroN As New DatosFiltrado
    ''' <summary>
    ''' MiBusca is the last searched text, used for cell highlighting. Filtros is the fragment built
    ''' from the combos. MiSql is the query last run by GetData.
    ''' </summary>
    Private MiBusca, Filtros, MiSql As String
    ''' <summary>
    ''' Sort column index re-applied after each reload. It starts at column 1, ascending.
    ''' </summary>
    Private Columna As Integer = 1
    ''' <summary>
    ''' Holds DGV.SortOrder minus 1, so Ascending (1) is stored as 0 and Descending (2) as 1, the
    ''' same numbering as ListSortDirection that DGV.Sort receives in GetData.
    ''' </summary>
    Private Direccion As Byte = 0
    ''' <summary>
    ''' Base processing runs first. When the parent is told that a left button went down on a child
    ''' control, the cursor position in client coordinates is passed to ClickLikeWeb.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)
        If m.Msg = WM_PARENTNOTIFY Then
            If m.WParam.ToInt32() = WM_LBUTTONDOWN Then
                ClickLikeWeb(Me, PointToClient(Cursor.Position))
            End If
        End If
    End Sub
    ''' <summary>
    ''' CanFocus is false while Load fills the combos before the form is shown, so no reload runs
    ''' then. Filtros is rebuilt from scratch on each change. Index 0 is the "all" item, so only a
    ''' real choice adds a condition, using the code prefix of the item text.
    ''' </summary>
    Private Sub CbImp_SelectedIndexChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles CbImp.SelectedIndexChanged, CbMon.SelectedIndexChanged, CbPV.SelectedIndexChanged, CbSuc.SelectedIndexChanged, CbVen.SelectedIndexChanged
        If Me.CanFocus Then
            Filtros = ""
            If CbImp.SelectedIndex > 0 Then
                Filtros += " and imputacion='" + SqlTexto(Strings.Left(CbImp.Text, 2)) + "'"
            End If
            If CbSuc.SelectedIndex > 0 Then
                Filtros += " and sucursal='" + SqlTexto(Strings.Left(CbSuc.Text, 2)) + "'"
            End If
            If CbVen.SelectedIndex > 0 Then
                Filtros += " and vende='" + SqlTexto(Strings.Left(CbVen.Text, 2)) + "'"
            End If
            If CbPV.SelectedIndex > 0 Then
                ' The item text is codigo + "- " + tipocomp + " " + detalle. With a 4-character
                ' code such as "0003- FCA Ventas", Left gives "0003" and Mid from position 7 gives
                ' "FCA".
                Filtros += " and numero='" + SqlTexto(Strings.Left(CbPV.Text, 4)) + "' and tipo_compr='" & SqlTexto(Mid(CbPV.Text, 7, 3)) & "'"
            End If
            If CbMon.SelectedIndex > 0 Then
                ' The value is not quoted because moneda is numeric, and only the first character
                ' is kept, so this matches one-digit currency codes.
                Filtros += " and moneda=" + Strings.Left(CbMon.Text, 1)
            End If
            ' Late-bound through Sender, so the changed combo shows its full text as a tooltip.
            Sender.tooltiptext = Sender.text
            GetData()
        End If
    End Sub
    Private Sub Command1_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles Command1.Click
        Me.Close()
    End Sub
    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' The menu opens only while a grid holds focus, because ManejarContextMenu works on that
        ' grid.
        Dim Grilla As DataGridView = TryCast(ActiveControl, DataGridView)
        If Grilla Is Nothing Then e.Cancel = True : Exit Sub
        ManejarContextMenu(ContextMenuStrip1, Grilla)
    End Sub
    Private Sub DGV_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DGV.CellFormatting
        PintaDGV(sender, e, True)
    End Sub
    Private Sub DGV_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DGV.CellPainting
        ResaltaDGV(e, MiBusca)
    End Sub
    Private Sub DGV_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DGV.ColumnWidthChanged
        ' Label repositioning waits until the grid has at least 16 columns and the form can focus.
        ' This skips the width changes raised while columns are created during load.
        If DGV.Columns.Count >= 16 And Me.CanFocus Then
            AjustaTx()
        End If
    End Sub
    Private Sub DGV_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DGV.Scroll
        ' Keeps the total labels lined up under their columns as the grid scrolls sideways.
        If e.ScrollOrientation = ScrollOrientation.HorizontalScroll Then
            AjustaTx()
        End If
    End Sub
    Private Sub DGV_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV.Sorted
        ' Status item 1 shows the sort, item 2 the row count and item 0 the filter text. The
        ' values kept here are reapplied by GetData.
        StB.Items(1).Text = "Orden: " & DGV.SortedColumn.HeaderText & IIf(DGV.SortOrder = SortOrder.Ascending, "", " (descendente)")
        Columna = DGV.SortedColumn.Index
        Direccion = DGV.SortOrder - 1
    End Sub
    Private Sub DGV_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV.SelectionChanged
        SumaCeldas(sender, ToolTip1)
    End Sub
    Private Sub ZVentasmasivas_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F4 opens the calculator and F1 opens a help topic. Ctrl+C copies cells, Ctrl+F starts a
        ' new search only when searching is enabled, and Ctrl+G repeats the last search.
        If e.KeyCode = Windows.Forms.Keys.F4 Then
            Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3510")
        ElseIf e.KeyCode = Windows.Forms.Keys.C And e.Control Then
            If CopiaCeldasDGV(ActiveControl) Then
                e.Handled = True
            End If
        ElseIf e.KeyCode = Windows.Forms.Keys.F And e.Control Then
            If _Tlb_Busqueda.Enabled Then
                _Tlb_Busqueda0.PerformClick()
            End If
        ElseIf e.KeyCode = Windows.Forms.Keys.G And e.Control Then
            _Tlb_Busqueda1.PerformClick()
        End If
    End Sub
    Private Sub ZVentasmasivas_Load(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        ' The form is owned by Principal, and its background, font size and icon are set before
        ' the combos are filled.
        Me.Owner = Principal : AjustaFondo(Me, LetraGrande, True) : Me.Icon = IconoDe(My.Resources.RunGreen)
        ' Each combo gets its "all" entry first so it sits at index 0. The selection handler
        ' relies on that position to mean no filter.
        CbImp.Items.Add("Imputación: Todas") : LlenaCombo(StrConexion, "Select codigo+'- '+nombre from VCuenta where usa=1 order by codigo", CbImp, 1, False)
        CbSuc.Items.Add("Sucursal: Todas") : LlenaCombo(StrConexion, "Select codigo+'- '+nombre from FSucurs where usa=1 order by codigo", CbSuc, 1, False)
        CbVen.Items.Add("Vendedor: Todos") : LlenaCombo(StrConexion, "Select codigo+'- '+nombre from VVende where usa=1 order by codigo", CbVen, 1, False)
        CbPV.Items.Add("Punto Venta: Todos") : LlenaCombo(StrConexion, "Select codigo+'- '+tipocomp+' '+detalle from VPVtas where usa=1 order by codigo, tipocomp", CbPV, 1, False)
        CbMon.Items.Add("Moneda: Todas") : LlenaCombo(StrConexion, "Select cstr(codigo)+'- '+nombre from VMonedas order by codigo", CbMon, 1, False)
        ' A non-empty Tag restricts the list to one client and cycle. Its first 13 characters are
        ' the CUIT and its last 3 the cycle, as in "20-00000000-0 001", which gives
        ' cuit='20-00000000-0' and ciclo=001.
        If Me.Tag <> "" Then
            MiFiltroN.Resultado = " and cuit='" + SqlTexto(Strings.Left(Me.Tag, 13)) + "' and ciclo=" + Strings.Right(Me.Tag, 3)
        End If
        ' The grid must be loaded before the Provider column is sized and the total labels placed,
        ' because both use its columns.
        GetData()
        CType(_Tlb_Filtro.DropDown, ToolStripDropDownMenu).ShowImageMargin = False
        ' Called directly so the Provider column is sized once for the initial form width.
        ZVentasMasivas_Resize(Nothing, New System.EventArgs)
        AjustaTx()
    End Sub
    Private Sub ZVentasmasivas_FormClosed(ByVal Sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        SaleForm(Me, True)
    End Sub
    Private Sub ZVentasmasivas_KeyPress(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If ActiveControl.Name = "DGV" Then
            ' Characters between "/" and ":" are the digits 0 to 9, so typing a digit jumps by the
            ' CUIT column and anything else jumps by provider name.
            Posicionamiento(IIf(e.KeyChar > "/"c And e.KeyChar < ":"c, DGV.Columns("DGVCuit").Index, DGV.Columns("DGVProveedor").Index), DGV, AscW(e.KeyChar))
        End If
    End Sub
    Private Sub ZVentasmasivas_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 1)
    End Sub
    Private Sub ZVentasmasivas_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        TooltipOnDisabled(sender, e, ToolTip1, Me)
    End Sub
    ''' <summary>
    ''' Hides the date, number and period controls of ZVentascarga, shows Agrega, and opens it
    ''' modally. Callers set its title, and LbABM where needed, before calling.
    ''' </summary>
    Private Sub PreparaPantalla()
        With ZVentascarga
            .MaskFecha.Visible = False : .MaskNumero.Visible = False : .Check1.Visible = False
            .Frame1.Visible = False : .Label3.Visible = False : .Label23.Visible = False
            .Registra.Visible = False : .Agrega.Visible = True : .ComboMes.Visible = False
            .Label27.Visible = False : .ShowDialog()
        End With
    End Sub
    ''' <summary>
    ''' Each case number is the position of the clicked item within its owning strip, so inserting
    ''' or moving toolbar items changes which branch runs.
    ''' </summary>
    Private Sub Tlb_ButtonClick(ByVal Sender As Object, ByVal e As EventArgs) Handles _Tlb_A.Click, _Tlb_M.Click, _Tlb_B.Click, _Tlb_Emite.Click, _Tlb_Borra.Click, _Tlb_C.Click, _Tlb_Info.ButtonClick, _Tlb_Busqueda.ButtonClick, _Tlb_Impresion.ButtonClick, _Tlb_Filtro.ButtonClick
        Dim Linea As Integer
        Cursor.Current = Cursors.WaitCursor
        With CType(Sender, ToolStripItem)
            DGV.Focus()
            Select Case .Owner.Items.IndexOf(CType(Sender, ToolStripItem))
                Case 0   'Agregar
                    If VerificoPermiso("VentasVenta", "A", "B", ToolTip1, DGV, "") Then
                        ZVentascarga.Text = "Carga de comprobantes de emisión masiva" : PreparaPantalla()
                    End If
                Case 1   'Copiar
                    If VerificoPermiso("VentasVenta", "A", "B", ToolTip1, DGV, "") Then
                        ZVentascarga.Text = "Modificación de comprobantes de emisión masiva" : ZVentascarga.LbABM.Text = "Copia" : PreparaPantalla()
                    End If
                Case 2   'Modificar
                    If VerificoPermiso("VentasVenta", "M", "B", ToolTip1, DGV, "") Then
                        ZVentascarga.Text = "Modificación de comprobantes de emisión masiva" : ZVentascarga.LbABM.Text = "Modifica" : PreparaPantalla()
                        ' The modal dialog has closed by this point, so the totals are recomputed
                        ' for any edits it made.
                        CalculaTotales()
                    End If
                Case 3   'Borrar
                    If VerificoPermiso("VentasVenta", "B", "B", ToolTip1, DGV, "") Then
                        If MsgBox("¿Desea eliminar este cliente de la emisión masiva?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                            ' Detail rows in VMasivaDet are deleted before the header row in
                            ' VMasiva. Both are matched on the current row's tipo_compr, cuit and
                            ' ciclo.
                            Dim ConjuntoMD As Database
                            ConjuntoMD = ConectarBD(MiRuta)
                            ConjuntoMD.Execute("Delete from " + MNube + "VMasivaDet where tipo_compr='" & SqlTexto(DGV.Item("DGVTipoCompr", DGV.CurrentRow.Index).Value) & "' and cuit='" & SqlTexto(DGV.Item("DGVCuit", DGV.CurrentRow.Index).Value) & "' and ciclo=" + DGV("DGVCiclo", DGV.CurrentRow.Index).Value.ToString, RecordsetOptionEnum.dbSeeChanges)
                            ConjuntoMD.Execute("Delete from " + MNube + "VMasiva where tipo_compr='" & SqlTexto(DGV.Item("DGVTipoCompr", DGV.CurrentRow.Index).Value) & "' and cuit='" & SqlTexto(DGV.Item("DGVCuit", DGV.CurrentRow.Index).Value) & "' and ciclo=" + DGV("DGVCiclo", DGV.CurrentRow.Index).Value.ToString, RecordsetOptionEnum.dbSeeChanges)
                            ConjuntoMD.Close()
                            ' Removes the row from the bound table without a reload, so the totals
                            ' and row count below reflect the deletion at once.
                            DGV.CurrentRow.DataBoundItem.Delete()
                            ' If the deletion left nothing selected, the last row is selected so
                            ' later actions still have a current row.
                            If DGV.SelectedCells.Count = 0 And DGV.Rows.Count > 0 Then
                                DGV.Rows(DGV.Rows.Count - 1).Selected = True
                            End If
                            StB.Items(2).Text = "Total: " & DGV.RowCount & " registros"
                            CalculaTotales()
                            HabilitaControles()
                        End If
                    End If
                Case 5   'Información
                    _Tlb_Info0.PerformClick()
                Case 7   'Filtrado
                    ' The list is reloaded only when FiltradoN reports a change. The cursor then
                    ' moves to column ColFiltro of the first row.
                    If FiltradoN(DGV, StB.Items(0), 1, MiBusca, MiFiltroN) Then
                        GetData()
                        If Not IsNothing(DGV.CurrentRow) Then
                            DGV.CurrentCell = DGV.Item(ColFiltro, 0)
                        End If
                    End If
                Case 9   'Búsqueda
                    ' A Tag of "Repite" means a search already exists, so the button repeats it
                    ' instead of opening a new one.
                    If _Tlb_Busqueda.Tag = "Repite" Then
                        _Tlb_Busqueda1.PerformClick()
                    Else
                        _Tlb_Busqueda0.PerformClick()
                    End If
                Case 11  'Impresion
                    _Tlb_Impresion0.PerformClick()
                Case 15   'Emisión masiva
                    If VerificoPermiso("VentasVenta", "A", "B", ToolTip1, DGV, "") Then
                        ZVentasmasivasemision.ShowDialog()
                    End If
                Case 16   'Eliminación masiva
                    If VerificoPermiso("VentasVenta", "M", "B", ToolTip1, DGV, "") Then
                        ' The prompt defaults to today's day number, and an empty answer or Cancel
                        ' does nothing.
                        Dim Dato As String = InputBox("Este proceso ELIMINARÁ los comprobantes emitidos automáticamente de:" & vbCr & " - " & Replace(StB.Items(0).Text, "Filtro: ", "") & vbCr & vbCr & "Ingrese el día de la emisión que se desea eliminar:", "Eliminación automática", Today.Day)
                        If Dato <> "" Then
                            Dim Rs As Recordset, Rg As Recordset
                            Barra(0)
                            ' Only the date parsing jumps to label 1 and shows the "day is
                            ' incorrect" message. On Error GoTo 0 below turns the handler off, so
                            ' later failures do not reach it.
                            On Error GoTo 1
                            ' The entered day is joined to Controlt with "/" and converted by
                            ' CDate. Dato then holds that date as text for AFechaServer.
                            Dato = CDate(Dato + "/" + Controlt)
                            On Error GoTo 0
                            Dim ConjuntoMD = ConectarBD(MiRuta)
                            ' Walks the rows currently listed, through MiSql. RecordCount is used
                            ' only as the divisor for the progress bar, and the loop body never
                            ' runs when there are no rows.
                            Rg = ConjuntoMD.OpenRecordset(MiSql, RecordsetTypeEnum.dbOpenForwardOnly)
                            i = Rg.RecordCount
                            Do Until Rg.EOF
                                Barra(Linea * 100 / i)
                                ' A voucher counts as emitted from this row when it is in
                                ' subdiario Controli, dated the chosen day, and matches the row's
                                ' CUIT, voucher type and neto rounded to 2 decimals.
                                Rs = ConjuntoMD.OpenRecordset("Select * from " + MNube + "VVentas where subdiario=" & Controli & " and dia=#" & AFechaServer(Dato) & "# and cuit='" & SqlTexto(Rg.Fields("cuit").Value) & "' and tipo_compr='" & SqlTexto(Rg.Fields("tipo_compr").Value) & "' and round(neto,2)=" & Invierte(Math.Round(Rg.Fields("neto").Value, 2)), RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges)
                                ' Only the first matching voucher is removed for each listed row.
                                ' Its VDetall lines, matched by type and number, go first, then
                                ' the VVentas record itself.
                                If Not Rs.EOF Then
                                    Linea += 1
                                    ConjuntoMD.Execute("Delete from " + MNube + "VDetall where tipo_compr='" & SqlTexto(Rg.Fields("tipo_compr").Value) & "' and numero='" & SqlTexto(Rs.Fields("numero").Value) & "'", RecordsetOptionEnum.dbSeeChanges)
                                    Rs.Delete()
                                End If
                                Rs.Close()
                                Rg.MoveNext()
                            Loop
                            Rg.Close()
                            ConjuntoMD.Close()
                            ' Linea counts deleted vouchers, not rows scanned, so the message
                            ' reports actual deletions.
                            MsgBox("Se han eliminado " & Linea & " comprobante/s del período activo " & Controlt & ".", MsgBoxStyle.Information)
                            Barra(100)
                        End If
                    End If
            End Select
            ' Keeps normal completion from falling into the error label below.
            Exit Sub
1:          MsgBox("El día ingresado es incorrecto.", MsgBoxStyle.Critical)
        End With
    End Sub
    ''' <summary>
    ''' Items 0 to 2 print a report, with item 1 setting GoPr to 1, item 2 setting it to -1, and
    ''' item 0 leaving GoPr as it is. Items 4, 6 and 7 export to Excel, copy the screen and print
    ''' the screen.
    ''' </summary>
    Private Sub Tlb_Impresion(ByVal Sender As Object, ByVal e As System.EventArgs) Handles _Tlb_Impresion0.Click, _Tlb_Impresion1.Click, _Tlb_Impresion2.Click, _Tlb_Impresion3.Click, _Tlb_Impresion4.Click, _Tlb_Impresion5.Click
        Cursor.Current = Cursors.WaitCursor
        With CType(Sender, ToolStripItem)
            Select Case .Owner.Items.IndexOf(CType(Sender, ToolStripItem))
                Case 0, 1, 2
                    If .Owner.Items.IndexOf(CType(Sender, ToolStripItem)) = 1 Then
                        GoPr = 1
                    End If
                    If .Owner.Items.IndexOf(CType(Sender, ToolStripItem)) = 2 Then
                        GoPr = -1
                    End If
                    Dim dataSetN As New DataSet
                    ' The report data is read again from the database through MiSql, not taken
                    ' from the grid. The grid's sort column and order are passed separately,
                    ' alongside the combo selections as heading text.
                    Dim dataAdapterN As New OleDbDataAdapter(MiSql, StrConexion)
                    dataAdapterN.Fill(dataSetN, "Clientes")
                    ImprimeRep("Emisión automática de comprobantes " & Controlt & " (" & Usuario & ")", "ReportIvaCompras.rdlc", dataSetN, True, True, IIf(CbImp.SelectedIndex > 0, "Imputación=", "") & Trim(CbImp.Text) & " | " & IIf(CbSuc.SelectedIndex > 0, "Sucursal=", "") & Trim(CbSuc.Text) & " | " & IIf(CbVen.SelectedIndex > 0, "Vendedor=", "") & Trim(CbVen.Text) & " | " & StB.Items(0).Text, StB.Items(1).Text, DGV.SortedColumn.DataPropertyName, CByte(DGV.SortOrder), GoPr, Me, Controlt, "", "", "", Usuario, "", True, "")
                Case 4    'grilla a excel
                    ExpExcel(DGV, ToolTip1)
                Case 6    'Pantalla
                    CopiaPantalla(Me, ToolTip1, Tlb)
                Case 7    'Imprimir pantalla
                    ImprimePantalla(Me, True, True)
            End Select
        End With
    End Sub
    Private Sub Tlb_Busqueda(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Tlb_Busqueda0.Click, _Tlb_Busqueda1.Click
        Cursor.Current = Cursors.WaitCursor
        With CType(sender, ToolStripItem)
            Select Case .Owner.Items.IndexOf(CType(sender, ToolStripItem))
                Case 0, 1
                    ' Item 0 starts a new search and item 1 repeats it. The returned text is kept
                    ' in MiBusca so CellPainting highlights matches.
                    MiBusca = Buscado(DGV, IIf(.Owner.Items.IndexOf(CType(sender, ToolStripItem)) = 0, True, False), _Tlb_Busqueda, ToolTip1)
            End Select
        End With
    End Sub
    Private Sub Tlb_Info(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Tlb_Info0.Click, _Tlb_Info1.Click
        Cursor.Current = Cursors.WaitCursor
        With CType(sender, ToolStripItem)
            Select Case .Owner.Items.IndexOf(CType(sender, ToolStripItem))
                Case 0
                    ' Opens information for the current row's CUIT, and does nothing when no row
                    ' is current.
                    If Not IsNothing(DGV.CurrentRow) Then LlamaInfoProv("OC", DGV("DGVCuit", DGV.CurrentRow.Index).Value, "", "", 0)
                Case 1
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Sums over the whole bound table "table1", not just the visible cells. Nulo turns the empty
    ''' result of an empty table into 0, and rows removed by DataBoundItem.Delete are not counted.
    ''' </summary>
    Private Sub CalculaTotales()
        Lb1_0.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Neto)", ""), 0)
        Lb1_1.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Iva_RI)", ""), 0)
        Lb1_2.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Iva_Perc)", ""), 0)
        Lb1_3.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(IB_Perc)", ""), 0)
        Lb1_4.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Gcia_Perc)", ""), 0)
        Lb1_5.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Otros_Perc)", ""), 0)
        Lb1_6.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Bruto)", ""), 0)
    End Sub
    ''' <summary>
    ''' Row-dependent actions are disabled when the list is empty, but Filter stays enabled if any
    ''' filter is active so it can be cleared. With rows present, emission and mass deletion follow
    ''' ReCierre.
    ''' </summary>
    Public Sub HabilitaControles()
        If DGV.Rows.Count = 0 Then
            _Tlb_C.Enabled = False
            _Tlb_M.Enabled = False
            _Tlb_B.Enabled = False
            If (MiFiltroN.Resultado & Filtros) = "" Then
                _Tlb_Filtro.Enabled = False
            End If
            _Tlb_Busqueda.Enabled = False
            _Tlb_Impresion3.Enabled = False
            _Tlb_Emite.Enabled = False
            _Tlb_Borra.Enabled = False
        Else
            _Tlb_C.Enabled = True
            _Tlb_M.Enabled = True
            _Tlb_B.Enabled = True
            _Tlb_Filtro.Enabled = True
            _Tlb_Busqueda.Enabled = True
            _Tlb_Impresion3.Enabled = True
            _Tlb_Emite.Enabled = ReCierre
            _Tlb_Borra.Enabled = ReCierre
        End If
    End Sub
    ''' <summary>
    ''' Saves the first displayed cell and the current cell, rebuilds MiSql from both fragments,
    ''' refills the grid and re-sorts it with Columna and Direccion. Restoring the saved position
    ''' may fail when the new result has fewer rows or columns, and the empty Catch leaves the grid
    ''' at its default position then.
    ''' </summary>
    Public Sub GetData()
        Dim ColA, FilaA, ColS, FilaS As Integer
        Cursor.Current = Cursors.WaitCursor
        If DGV.CurrentCell IsNot Nothing And DGV.FirstDisplayedCell IsNot Nothing Then
            ColA = DGV.FirstDisplayedCell.ColumnIndex
            FilaA = DGV.FirstDisplayedCell.RowIndex
            ColS = DGV.CurrentCell.ColumnIndex
            FilaS = DGV.CurrentCell.RowIndex
        End If
        ' "where 1=1" lets every filter fragment begin with " and ", whether or not any precede
        ' it.
        MiSql = "Select CUIT, PROVEEDOR, TIPO_COMPR, NUMERO, IMPUTACION, SUCURSAL, VENDE, NETO, IVA_RI, IVA_PERC, IB_PERC, GCIA_PERC, OTROS_PERC, BRUTO, CUOTAS, GRACIA, LAPSO, Moneda, Ciclo from " + MNube + "VMasiva where 1=1 " + MiFiltroN.Resultado + Filtros + " order by proveedor, ciclo"
        LlenaDGV(StrConexion, MiSql, DGV, False)
        CalculaTotales()
        HabilitaControles()
        DGV.Sort(DGV.Columns(Columna), Direccion)
        StB.Items(2).Text = "Total: " & DGV.RowCount & " registros"
        Try
            DGV.FirstDisplayedCell = DGV.Item(ColA, FilaA)
            DGV.CurrentCell = DGV.Item(ColS, FilaS)
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Places each total label under the column of the same amount. It must rerun whenever column
    ''' widths or horizontal scroll change.
    ''' </summary>
    Private Sub AjustaTx()
        UbicaTx(DGV, "DGVBruto", Lb1_6)
        UbicaTx(DGV, "DGVOtrosPerc", Lb1_5)
        UbicaTx(DGV, "DGVGcPerc", Lb1_4)
        UbicaTx(DGV, "DGVIBPerc", Lb1_3)
        UbicaTx(DGV, "DGVIvaPerc", Lb1_2)
        UbicaTx(DGV, "DGVIvaRI", Lb1_1)
        UbicaTx(DGV, "DGVNeto", Lb1_0)
    End Sub
    ''' <summary>
    ''' Doubles single quotes so any value can sit inside a quoted SQL literal. Convert.ToString
    ''' turns Nothing and DBNull into an empty string.
    ''' </summary>
    Private Shared Function SqlTexto(ByVal Valor As Object) As String
        Return Replace(Convert.ToString(Valor), "'", "''")
    End Function
    Private Sub Tlb_AjustaValores_Click(sender As Object, e As EventArgs) Handles Tlb_AjustaValores.Click
        Dim Coef As String = InputBox("Ingrese el coeficiente de ajuste que se aplicará sobre los datos mostrados (ejemplos: 1.50 ; 0.98).", "Ajuste de valores", 1)
        ' Dots become commas so an entry like "1.50" is read as 1,5 where the comma is the decimal
        ' separator.
        Coef = Replace(Coef, ".", ",")
        If Coef <> "" Then
            ' Only numeric coefficients above 0 and up to 2 are applied.
            If IsNumeric(Coef) AndAlso CDbl(Coef) > 0 AndAlso CDbl(Coef) <= 2 Then
                Dim RegistrosMD As Database = ConectarBD(MiRuta)
                ' Each listed header row has its seven amounts multiplied and rounded to 2
                ' decimals, so a neto of 200 with coefficient 1.50 becomes 300. Its VMasivaDet
                ' lines with the same type, CUIT and cycle then get Unitario and Importe scaled
                ' the same way.
                Dim RgMaster As Recordset = RegistrosMD.OpenRecordset(MiSql)
                Do While Not RgMaster.EOF
                    RgMaster.Edit()
                    RgMaster.Fields.Item("Neto").Value = Math.Round(RgMaster.Fields.Item("Neto").Value * Coef, 2)
                    RgMaster.Fields.Item("Iva_RI").Value = Math.Round(RgMaster.Fields.Item("Iva_RI").Value * Coef, 2)
                    RgMaster.Fields.Item("Iva_Perc").Value = Math.Round(RgMaster.Fields.Item("Iva_Perc").Value * Coef, 2)
                    RgMaster.Fields.Item("IB_Perc").Value = Math.Round(RgMaster.Fields.Item("IB_Perc").Value * Coef, 2)
                    RgMaster.Fields.Item("Gcia_Perc").Value = Math.Round(RgMaster.Fields.Item("Gcia_Perc").Value * Coef, 2)
                    RgMaster.Fields.Item("Otros_Perc").Value = Math.Round(RgMaster.Fields.Item("Otros_Perc").Value * Coef, 2)
                    RgMaster.Fields.Item("Bruto").Value = Math.Round(RgMaster.Fields.Item("Bruto").Value * Coef, 2)
                    RgMaster.Update(1, 0)
                    Dim RgDetYId As Recordset = RegistrosMD.OpenRecordset("Select * from " + MNube + "VMasivaDet where tipo_compr='" & SqlTexto(RgMaster.Fields.Item("tipo_compr").Value) & "' and CUIT='" & SqlTexto(RgMaster.Fields.Item("cuit").Value) & "' and ciclo=" & RgMaster.Fields.Item("ciclo").Value)
                    Do While Not RgDetYId.EOF
                        RgDetYId.Edit()
                        RgDetYId.Fields.Item("Unitario").Value = Math.Round(RgDetYId.Fields.Item("Unitario").Value * Coef, 2)
                        RgDetYId.Fields.Item("Importe").Value = Math.Round(RgDetYId.Fields.Item("Importe").Value * Coef, 2)
                        RgDetYId.Update(1, 0)
                        RgDetYId.MoveNext()
                    Loop
                    RgDetYId.Close()
                    RgMaster.MoveNext()
                Loop
                RgMaster.Close()
                RegistrosMD.Close()
                ' Reloads so the grid and totals show the adjusted amounts.
                GetData()
                DGV.Focus()
            Else
                MsgBox("Se ha detectado un error en el ingreso de los parámetros de ajuste (el coeficiente no puede ser inferior a cero ni superior a dos). No se ha efectuado ajuste alguno.", MsgBoxStyle.Exclamation)
            End If
        End If
    End Sub
    Private Sub CopiarTSM_Click(sender As Object, e As EventArgs) Handles CopiarTSM.Click
        CopiaCeldasDGV(ActiveControl)
    End Sub
    Private Sub ZVentasMasivas_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Setting Fill and then NotSet makes Provider take up the spare width once, then leaves it
        ' at that width, which the user can still change.
        DGV.Columns("DGVProveedor").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGV.Columns("DGVProveedor").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
    End Sub
    Private Sub TsbExpande_Click(sender As Object, e As EventArgs) Handles TsbExpande.Click
        ExpandeGrids(Me, DGV, TsbExpande)
    End Sub
End Class
