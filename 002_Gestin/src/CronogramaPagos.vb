' Builds and shows a payment schedule for purchases that are still owed, one row per instalment
' still unpaid. CambioPeríodo rebuilds the per-user table UID & "CrP" from the CrP1 table made by
' ArmaTablaCxP and from the purchases table. It expands each purchase into its instalments, then
' consumes the amount already paid against them in order and keeps only what remains. GetData
' queries that table with the filter text kept in Filtros and MiFiltroN and fills the grid. The
' print, search and info handlers reuse the grid, the last query in MiSql and the current row, and
' closing the form drops the table.
Imports DAO

Friend Class CronogramaPagos
    ReadOnly Mdb As DBEngine = New DBEngine
    ''' <summary>
    ''' Filter set up through FiltradoN; its Resultado text is appended to every query after the
    ''' combo filters.
    ''' </summary>
    Dim MiFiltroN As New DatosFiltrado
    ''' <summary>
    ''' Last searched text, set by Buscado and used by DGV_CellPainting to highlight matches.
    ''' </summary>
    Dim MiBusca As String
    ''' <summary>
    ''' SQL fragment of " and ..." clauses built from the combos, appended after "where 1=1" in
    ''' GetData.
    ''' </summary>
    Dim Filtros As String
    ''' <summary>
    ''' Last grid query, rerun by the print handler so the report shows the same rows and filters.
    ''' </summary>
    Dim MiSql As String
    ''' <summary>
    ''' Column index and ListSortDirection value reapplied after each reload; they start as column
    ''' 11 ascending and follow the user's last sort.
    ''' </summary>
    Dim Columna As Integer = 11
    Dim Direccion As Byte = 0

    ''' <summary>
    ''' Left clicks on child controls reach the form only as WM_PARENTNOTIFY, so the base handler
    ''' runs first and ClickLikeWeb then gets the cursor position in client coordinates.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        MyBase.WndProc(m)
        If m.Msg = WM_PARENTNOTIFY Then
            If m.WParam.ToInt32 = WM_LBUTTONDOWN Then
                ClickLikeWeb(Me, PointToClient(Cursor.Position))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the whole filter from every combo on each change, so the order of selections does
    ''' not matter. The CanFocus guard ignores the events raised while Load fills the combos.
    ''' </summary>
    Private Sub CbSuc_SelectedIndexChanged(Sender As Object, e As EventArgs) Handles CbImp.SelectedIndexChanged, CbSuc.SelectedIndexChanged, CbProv.SelectedIndexChanged, CbMon.SelectedIndexChanged
        If CanFocus Then
            Filtros = ""
            If CbProv.SelectedIndex > 0 Then Filtros &= " and nombre='" & Replace(CbProv.Text, "'", "''") & "'"
            ' Branch and account entries read "code- name", so their first two characters are the
            ' code compared with suc and imput.
            If CbSuc.SelectedIndex > 0 Then Filtros &= " and suc='" & Replace(Microsoft.VisualBasic.Left(CbSuc.Text, 2), "'", "''") & "'"
            If CbImp.SelectedIndex > 0 Then Filtros &= " and imput='" & Replace(Microsoft.VisualBasic.Left(CbImp.Text, 2), "'", "''") & "'"
            ' Hides purchases paid in one instalment with no grace days or interval, which leaves
            ' only real schedules.
            If ChVtos.Checked Then Filtros &= " and not (cuotas=1 and gracia=0 and lapso=0)"
            ' Entry 0 means all currencies and entry 1 matches rows with an empty monedarep. Later
            ' entries match on the currency name, which begins at the fourth character when the
            ' code has one digit, as in "2- name".
            If CbMon.SelectedIndex = 1 Then
                Filtros &= " and monedarep=''"
            ElseIf CbMon.SelectedIndex > 1 Then
                Filtros &= " and instr(monedarep,'" & Replace(Trim(Mid(CbMon.Text, 4, 30)), "'", "''") & "')>0"
            End If
            ' Copies the chosen text into the combo's tooltip so a truncated entry can still be
            ' read in full.
            If TypeOf Sender Is CheckBox = False Then Sender.tooltiptext = Sender.text
            GetData()
        End If
    End Sub

    ''' <summary>
    ''' Both check boxes rebuild the whole schedule, which reloads the grid through GetData at its
    ''' end.
    ''' </summary>
    Private Sub ChCortes_CheckStateChanged(Sender As Object, e As EventArgs) Handles ChVtos.CheckStateChanged, ChCortes.CheckStateChanged
        If CanFocus Then CambioPeríodo()
        DGV.Focus()
    End Sub

    Private Sub Command1_Click(Sender As Object, e As EventArgs) Handles Command1.Click
        Close()
    End Sub

    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        Dim DGV As DataGridView = TryCast(ActiveControl, DataGridView)
        ' The menu opens only over a grid, because ManejarContextMenu works on the grid that has
        ' focus.
        If DGV Is Nothing Then e.Cancel = True : Exit Sub
        ManejarContextMenu(ContextMenuStrip1, DGV)
    End Sub

    ''' <summary>
    ''' The schedule table is private to this user through the UID prefix, so it is dropped when the
    ''' form closes.
    ''' </summary>
    Private Sub CronogramaPagos_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Cursor.Current = Cursors.WaitCursor
        Dim DBT As Database = ConectarBD(MiRuta)
        DBT.Execute("DROP table " & UID & "CrP")
        DBT.Close()
    End Sub

    Private Sub CronogramaPagos_KeyDown(Sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F4 Then
            Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3090")
        ElseIf e.KeyCode = Keys.C AndAlso e.Control Then
            If CopiaCeldasDGV(ActiveControl) Then e.Handled = True
        ElseIf e.KeyCode = Keys.F AndAlso e.Control Then
            If _Tlb_Busqueda.Enabled Then _Tlb_Busqueda0.PerformClick()
        ElseIf e.KeyCode = Keys.G AndAlso e.Control Then
            _Tlb_Busqueda1.PerformClick()
        End If
    End Sub

    Private Sub CronogramaPagos_KeyPress(Sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Typing a digit ('0' to '9', which lies between '/' and ':') jumps by purchase date, and
        ' any other key jumps by supplier.
        If ActiveControl.Name = "DGV" Then Posicionamiento(IIf(e.KeyChar > "/"c And e.KeyChar < ":"c, DGV.Columns("DGVDia").Index, DGV.Columns("DGVProveedor").Index), DGV, AscW(e.KeyChar))
    End Sub

    Private Sub CronogramaPagos_FormClosed(Sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        SaleForm(Me, True)
    End Sub

    Private Sub CronogramaPagos_Load(Sender As Object, e As EventArgs) Handles Me.Load
        Cursor.Current = Cursors.WaitCursor
        Icon = IconoDe(Principal.TSBCronPagos.Image)
        Owner = Principal
        AjustaFondo(Me, LetraGrande, True)
        CbImp.Items.Add("Imputación: Todas")
        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from CCuenta order by codigo", CbImp, 3, False)
        CbSuc.Items.Add("Sucursal: Todas")
        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from FSucurs order by codigo", CbSuc, 3, False)
        CbMon.Items.Add("Moneda: Todas")
        LlenaCombo(StrConexion, "Select cstr(codigo)+'- '+nombre from VMonedas order by codigo", CbMon, 3, False)
        ' Starts with the same single-payment exclusion that ChVtos adds, before the first build
        ' of the schedule.
        Filtros = " and not (cuotas=1 and gracia=0 and lapso=0)"
        CambioPeríodo()
        CType(_Tlb_Filtro.DropDown, ToolStripDropDownMenu).ShowImageMargin = False
    End Sub

    Private Sub CronogramaPagos_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 1)
    End Sub

    Private Sub CronogramaPagos_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        TooltipOnDisabled(sender, e, ToolTip1, Me)
    End Sub

    Private Sub DGV_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGV.CellFormatting
        If e.ColumnIndex = DGV.Columns("DGVVencimiento").Index Then
            Try
                ' Due dates earlier than Controldi are shown in red. Empty cells make the
                ' comparison throw, and the Catch leaves them unformatted.
                If e.Value < Controldi Then
                    e.CellStyle.ForeColor = Color.Red
                    e.CellStyle.SelectionForeColor = Color.Gold
                End If
            Catch
            End Try
        End If
        PintaDGV(sender, e, True)
    End Sub

    Private Sub DGV_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DGV.CellPainting
        ResaltaDGV(e, MiBusca)
    End Sub

    Private Sub DGV_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles DGV.ColumnWidthChanged
        ' The 15-column check skips events raised while the grid's columns are still being
        ' created.
        If DGV.Columns.Count >= 15 And CanFocus Then AjustaTx()
    End Sub

    Private Sub DGV_Scroll(sender As Object, e As ScrollEventArgs) Handles DGV.Scroll
        If e.ScrollOrientation = ScrollOrientation.HorizontalScroll Then AjustaTx()
    End Sub

    Private Sub DGV_Sorted(sender As Object, e As EventArgs) Handles DGV.Sorted
        StB.Items(1).Text = "Orden: " & DGV.SortedColumn.HeaderText & IIf(DGV.SortOrder = SortOrder.Ascending, "", " (descendente)")
        Columna = DGV.SortedColumn.Index
        ' SortOrder Ascending (1) and Descending (2) become 0 and 1, the ListSortDirection values
        ' that GetData passes back to DGV.Sort.
        Direccion = DGV.SortOrder - 1
    End Sub

    Private Sub DGV_SelectionChanged(sender As Object, e As EventArgs) Handles DGV.SelectionChanged
        SumaCeldas(sender, ToolTip1)
    End Sub

    Private Sub Tlb_ButtonClick(Sender As Object, e As EventArgs) Handles _Tlb_Impresion.ButtonClick, _Tlb_Filtro.ButtonClick, _Tlb_Busqueda.ButtonClick, _Tlb_Info.ButtonClick
        Cursor.Current = Cursors.WaitCursor
        Dim b As ToolStripItem = Sender
        DGV.Focus()
        ' Each button is picked by its position in its owner strip. Position 2 reloads and moves
        ' to the first row only when FiltradoN reports a change.
        Select Case b.Owner.Items.IndexOf(b)
            Case 0 'Info del movimiento
                _Tlb_Info0.PerformClick()
            Case 2 'Filtrar registros
                If FiltradoN(DGV, StB.Items(0), 1, MiBusca, MiFiltroN) Then
                    GetData()
                    If Not IsNothing(DGV.CurrentRow) Then DGV.CurrentCell = DGV(ColFiltro, 0)
                End If
            Case 4 'Buscar
                If _Tlb_Busqueda.Tag = "Repite" Then _Tlb_Busqueda1.PerformClick() Else _Tlb_Busqueda0.PerformClick()
            Case 6 'Impresión
                _Tlb_Impresion0.PerformClick()
        End Select
    End Sub

    Private Sub Tlb_Impresion(Sender As Object, e As EventArgs) Handles _Tlb_Impresion0.Click, _Tlb_Impresion1.Click, _Tlb_Impresion2.Click, _Tlb_Impresion3.Click, _Tlb_Impresion4.Click, _Tlb_Impresion5.Click, _Tlb_Impresion21.Click
        Cursor.Current = Cursors.WaitCursor
        Dim b As ToolStripItem = Sender
        Select Case b.Owner.Items.IndexOf(b)
            Case 0, 1, 2, 3 'Vista previa
                ' Entry 1 sets GoPr to 1 and entries 2 and 3 set it to -1. Entry 0 keeps whatever
                ' GoPr already holds.
                If b.Owner.Items.IndexOf(b) = 1 Then GoPr = 1
                If b.Owner.Items.IndexOf(b) = 2 Or b.Owner.Items.IndexOf(b) = 3 Then GoPr = -1
                Dim DataSet1 As New DataSet
                Dim MiCmd As New OleDb.OleDbDataAdapter(MiSql, StrConexion)
                MiCmd.Fill(DataSet1, "Clientes")
                ' Reloads the rows with MiSql into a fresh DataSet rather than reading the grid.
                ' The header lists the active filters, and the report gets the current sort; the
                ' grouping argument is 0 only when sorting by due date.
                ImprimeRep("Cronograma de pagos " & Controlt & " (" & Usuario & ")", "ReportCronoPagos.rdlc", DataSet1, True, True, IIf(CbProv.SelectedIndex > 0, "Proveedor=", "") & Trim(Microsoft.VisualBasic.Left(CbProv.Text, 60)) & " | " & IIf(CbImp.SelectedIndex > 0, "Imputación=", "") & Trim(CbImp.Text) & " | " & IIf(CbSuc.SelectedIndex > 0, "Sucursal=", "") & Trim(CbSuc.Text) & " | " & StB.Items(0).Text, StB.Items(1).Text, DGV.SortedColumn.DataPropertyName, DGV.SortOrder, GoPr, Me, Controlt, "", "", "", Usuario, IIf(DGV.SortedColumn.DataPropertyName = "vencimiento", 0, 1), True, "")
                If b.Owner.Items.IndexOf(b) = 3 Then
                    ' Entry 3 also mails the report to the supplier of the current row, found by
                    ' its CUIT.
                    MandaMailconPDF(DGV("DGVCuit", DGV.CurrentRow.Index).Value, "Cronograma de pagos " & Controlt & " (" & Usuario & ")", "CCuit")
                End If
            Case 5 'A Excel
                ExpExcel(DGV, ToolTip1)
            Case 7 'Copiar pantalla
                CopiaPantalla(Me, ToolTip1, Tlb)
            Case 8 'Imprimir pantalla
                ImprimePantalla(Me, True, True)
        End Select
    End Sub

    Private Sub Tlb_Busqueda(sender As Object, e As EventArgs) Handles _Tlb_Busqueda0.Click, _Tlb_Busqueda1.Click
        Cursor.Current = Cursors.WaitCursor
        Dim b As ToolStripItem = sender
        Select Case b.Owner.Items.IndexOf(b)
            Case 0, 1 'Buscar registros
                MiBusca = Buscado(DGV, IIf(b.Owner.Items.IndexOf(b) = 0, True, False), _Tlb_Busqueda, ToolTip1)
        End Select
    End Sub

    Private Sub Tlb_Info(sender As Object, e As EventArgs) Handles _Tlb_Info0.Click, _Tlb_Info1.Click
        Cursor.Current = Cursors.WaitCursor
        Dim b As ToolStripItem = sender
        Select Case b.Owner.Items.IndexOf(b)
            Case 0 'Info del movimiento
                ' Advance payments are identified by a number that starts with "Anticipo". The key
                ' passed through Principal.Tag is "OP" plus the number text after the first nine
                ' characters with spaces removed, plus the date.
                If Microsoft.VisualBasic.Left(DGV("DGVNumero", DGV.CurrentRow.Index).Value, 8) = "Anticipo" Then
                    Principal.Tag = "OP" & Replace(Microsoft.VisualBasic.Right(DGV("DGVNumero", DGV.CurrentRow.Index).Value, Len(DGV("DGVNumero", DGV.CurrentRow.Index).Value) - 9), " ", "") + DGV("DGVDia", DGV.CurrentRow.Index).Value
                Else
                    ' Other rows pass "Co" followed by date, CUIT, supplier, voucher type, number
                    ' and formatted total. InfoCompras reads this key from Principal.Tag.
                    Principal.Tag = "Co" + DGV("DGVDia", DGV.CurrentRow.Index).Value + DGV("DGVCuit", DGV.CurrentRow.Index).Value + DGV("DGVProveedor", DGV.CurrentRow.Index).Value + DGV("DGVTipocompr", DGV.CurrentRow.Index).Value + DGV("DGVNumero", DGV.CurrentRow.Index).Value + DGV("DGVTotal", DGV.CurrentRow.Index).FormattedValue
                End If
                InfoCompras.ShowDialog()
            Case 1 'Info proveedor
                LlamaInfoProv("OP", DGV("DGVCuit", DGV.CurrentRow.Index).Value, DGV("DGVDia", DGV.CurrentRow.Index).Value, DGV("DGVTotal", DGV.CurrentRow.Index).FormattedValue, 1)
        End Select
    End Sub

    Private Sub HabilitaControles()
        If DGV.Rows.Count = 0 Then
            _Tlb_Info.Enabled = False
            ' With no rows the filter button stays enabled while a filter is active, so the user
            ' can still clear it.
            If MiFiltroN.Resultado & Filtros = "" Then _Tlb_Filtro.Enabled = False
            _Tlb_Busqueda.Enabled = False
            _Tlb_Impresion3.Enabled = False
            _Tlb_Impresion21.Enabled = False
        Else
            _Tlb_Info.Enabled = Liberado
            _Tlb_Filtro.Enabled = True
            _Tlb_Busqueda.Enabled = True
            _Tlb_Impresion3.Enabled = True
            ' This print entry needs one specific supplier chosen in CbProv.
            _Tlb_Impresion21.Enabled = IIf(CbProv.SelectedIndex > 0, True, False)
        End If
    End Sub

    Private Sub GetData()
        Cursor.Current = Cursors.WaitCursor
        Dim PrimeraColumna, PrimeraFila, ColumnaActiva, FilaActiva As Integer
        ' Saves the scroll position and current cell so a reload after a filter change keeps the
        ' user's place.
        If DGV.CurrentCell IsNot Nothing And DGV.FirstDisplayedCell IsNot Nothing Then
            PrimeraColumna = DGV.FirstDisplayedCell.ColumnIndex
            PrimeraFila = DGV.FirstDisplayedCell.RowIndex
            ColumnaActiva = DGV.CurrentCell.ColumnIndex
            FilaActiva = DGV.CurrentCell.RowIndex
        End If
        ' Cuota M.E. is the instalment's share of the foreign amount (CuotaUSS), not the voucher's (USSRep).
        MiSql = "Select dia, proveedor, tipo_compr, numero, total, cuotas, gracia, lapso, montocuota, saldocuota, vencimiento, detalle, MonedaRep, iif(isnull(USSRep),Null,CuotaUSS) as USSRep, imput, suc, cuit from " & UID & "CrP where 1=1 " & MiFiltroN.Resultado & Filtros & " order by vencimiento, proveedor, dia, tipo_compr, numero"
        LlenaDGV(StrConexion, MiSql, DGV, False)
        ' The total of remaining instalment balances goes into the label, and Nulo turns the null
        ' sum of an empty result into 0.
        Lb1.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(SaldoCuota)", ""), 0)
        AjustaTx()
        HabilitaControles()
        ' The query orders by due date, but the user's last sort is reapplied on top of it.
        DGV.Sort(DGV.Columns(Columna), Direccion)
        StB.Items(2).Text = "Total: " & DGV.RowCount & " registros"
        ' The saved positions may be beyond the new row count after filtering, and the Catch then
        ' leaves the grid at its default position.
        Try
            DGV.FirstDisplayedCell = DGV(PrimeraColumna, PrimeraFila)
            DGV.CurrentCell = DGV(ColumnaActiva, FilaActiva)
        Catch
        End Try
    End Sub

    Private Sub AjustaTx()
        UbicaTx(DGV, "DGVSaldocuota", Lb1)
    End Sub

    ''' <summary>
    ''' Keeps the supplier text before rebuilding because the supplier combo is cleared and refilled
    ''' at the end.
    ''' </summary>
    Sub CambioPeríodo()
        Dim Tercero As String = CbProv.Text
        Cursor.Current = Cursors.WaitCursor
        Dim DBT As Database = ConectarBD(MiRuta)
        Dim v As Integer
        Dim QMontoCompra As Double
        Dim QProveedor As String
        Dim Aux4, Aux7 As Recordset
        Try
            ' The table may not exist yet on the first build, and the failed DROP is ignored.
            DBT.Execute("DROP table " & UID & "CrP")
        Catch
        End Try
        ' The unchecked ChCortes state is passed to ArmaTablaCxP, which builds the CrP1 table read
        ' below.
        ArmaTablaCxP("CrP", ChCortes.CheckState = CheckState.Unchecked, 1)
        ' Joins each open item to its purchase on CUIT, supplier, date, voucher type and number.
        ' total is the full purchase amount, montocuota is that amount divided by the instalment
        ' count, and the first due date is date plus grace days.
        DBT.Execute("Select " & UID & "CrP1.*, " & MNube & "CCompras.bruto as total, " & MNube & "CCompras.cuotas as cuotas, gracia, lapso, " & MNube & "CCompras.bruto/cuotas as montocuota, cdbl(0) as saldocuota, " & MNube & "CCompras.dia+gracia as vencimiento, 'Cuota   1 de '+cstr(cuotas) as detalle into [" & UID & "CrP] from " & UID & "CrP1 left JOIN " & MNube & "CCompras ON " & UID & "CrP1.cuit=" & MNube & "CCompras.cuit and " & UID & "CrP1.proveedor=" & MNube & "CCompras.proveedor and " & UID & "CrP1.dia=" & MNube & "CCompras.dia and " & UID & "CrP1.tipo_compr=" & MNube & "CCompras.tipo_compr and " & UID & "CrP1.numero=" & MNube & "CCompras.numero Order by " & UID & "CrP1.cuit, " & UID & "CrP1.proveedor, " & UID & "CrP1.tipo_compr, " & UID & "CrP1.numero, " & UID & "CrP1.dia")
        ' Items with no matching purchase get a single instalment due on their own date for their
        ' open amount bruto.
        DBT.Execute("Update " & UID & "CrP set cuotas=1, gracia=0, lapso=0, total=bruto, montocuota=bruto, vencimiento=dia, detalle='Cuota   1 de 1' where isnull(cuotas)")
        DBT.Execute("Drop table " & UID & "CrP1")

        Aux4 = DBT.OpenRecordset("Select * from " & UID & "CrP where cuotas>1", RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges)
        Aux7 = DBT.OpenRecordset("Select * from " & UID & "CrP where 1=2", RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges)
        ' Moving to the last record makes DAO count the whole dynaset, so PercentPosition gives
        ' real progress during the loop.
        If Not Aux4.EOF Then
            Aux4.MoveLast()
            Aux4.MoveFirst()
        End If
        While Not Aux4.EOF
            ' Progress runs from 60 to 80 percent during expansion and from 80 to 95 percent
            ' during the balance pass.
            Barra(Aux4.PercentPosition / 100 * 20 + 60)
            v = Aux4.Fields("cuotas").Value
            ' Instalment 1 already exists from the SELECT INTO, so only instalments 2 to v are
            ' added as copies with their own due date. For example, with gracia 10 and lapso 15,
            ' instalment 3 falls 10 + 30 days after the purchase date.
            For i = 2 To v
                Aux7.AddNew()
                Aux7.Fields("nombre").Value = Aux4.Fields("nombre").Value
                Aux7.Fields("cuit").Value = Aux4.Fields("cuit").Value
                Aux7.Fields("proveedor").Value = Aux4.Fields("proveedor").Value
                Aux7.Fields("dia").Value = Aux4.Fields("dia").Value
                Aux7.Fields("tipo_compr").Value = Aux4.Fields("tipo_compr").Value
                Aux7.Fields("numero").Value = Aux4.Fields("numero").Value
                Aux7.Fields("bruto").Value = Aux4.Fields("bruto").Value
                Aux7.Fields("total").Value = Aux4.Fields("total").Value
                Aux7.Fields("cuotas").Value = Aux4.Fields("cuotas").Value
                Aux7.Fields("gracia").Value = Aux4.Fields("gracia").Value
                Aux7.Fields("lapso").Value = Aux4.Fields("lapso").Value
                Aux7.Fields("montocuota").Value = Aux4.Fields("montocuota").Value
                ' With a lapso of 30, instalments step by calendar months from dia plus gracia.
                ' Instalment 3 therefore falls two months after the first.
                ' Any other lapso adds fixed days, as the collections schedule does.
                If Aux4.Fields("lapso").Value = 30 Then
                    Aux7.Fields("vencimiento").Value = DateAdd(DateInterval.Month, i - 1, Date.FromOADate(CDate(Aux4.Fields("dia").Value).ToOADate + Aux4.Fields("gracia").Value))
                Else
                    Aux7.Fields("vencimiento").Value = Date.FromOADate(CDate(Aux4.Fields("dia").Value).ToOADate + Aux4.Fields("gracia").Value + Aux4.Fields("lapso").Value * (i - 1))
                End If
                ' The number is padded to three characters, so sorting on detalle puts instalment
                ' 2 before instalment 10.
                Aux7.Fields("detalle").Value = "Cuota " & Microsoft.VisualBasic.Right("   " & i, 3) & " de " & v
                Aux7.Fields("MonedaRep").Value = Aux4.Fields("MonedaRep").Value
                Aux7.Fields("USSRep").Value = Aux4.Fields("USSRep").Value
                Aux7.Fields("CuotaUSS").Value = Aux4.Fields("CuotaUSS").Value
                Aux7.Fields("imput").Value = Aux4.Fields("imput").Value
                Aux7.Fields("suc").Value = Aux4.Fields("suc").Value
                Aux7.Update(UpdateTypeEnum.dbUpdateRegular, False)
            Next i
            Aux4.MoveNext()
        End While
        Aux4.Close()
        Aux7.Close()

        ' Rows are grouped per purchase with instalments in order through detalle, so payments are
        ' applied to the earliest instalments first.
        Aux4 = DBT.OpenRecordset("Select * from " & UID & "CrP order by cuit, dia, tipo_compr, numero, detalle", RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges)
        While Not Aux4.EOF
            Barra(Aux4.PercentPosition / 100 * 15 + 80)
            ' total is the full purchase amount and bruto is what is still owed, so their
            ' difference is the amount already paid.
            QMontoCompra = Aux4.Fields("total").Value - Aux4.Fields("bruto").Value
            QProveedor = Aux4.Fields("cuit").Value + Aux4.Fields("tipo_compr").Value.ToString + Aux4.Fields("numero").Value + CStr(Aux4.Fields("dia").Value)
            ' Loops over the rows of one purchase, using CUIT, voucher type, number and date
            ' joined as the key, until the key changes or the records run out.
            Do While Aux4.Fields("cuit").Value + Aux4.Fields("tipo_compr").Value.ToString + Aux4.Fields("numero").Value + CStr(Aux4.Fields("dia").Value) = QProveedor
                If Aux4.Fields("montocuota").Value > 0 Then
                    ' Instalments already covered by the payment are deleted and the remainder
                    ' moves on. With total 900, bruto 500 and 3 instalments of 300, 400 has been
                    ' paid. Instalment 1 is deleted with 100 left, instalment 2 keeps a balance of
                    ' 200 and instalment 3 keeps 300, together 500.
                    If Math.Round(Aux4.Fields("montocuota").Value, 2) <= Math.Round(QMontoCompra, 2) Then
                        QMontoCompra -= Aux4.Fields("montocuota").Value
                        Aux4.Delete()
                        ' After Delete there is no current record, so MovePrevious followed by the
                        ' MoveNext below lands on the record that came after the deleted one.
                        Aux4.MovePrevious()
                    Else
                        Aux4.Edit()
                        ' The first instalment not fully covered keeps the unpaid part as its
                        ' balance and takes the rest of the payment. Later instalments of the same
                        ' purchase then keep their full amount.
                        Aux4.Fields("saldocuota").Value = Math.Round(Aux4.Fields("montocuota").Value, 2) - QMontoCompra
                        Aux4.Update(UpdateTypeEnum.dbUpdateRegular, False)
                        QMontoCompra = 0.0
                    End If
                Else
                    ' Zero or negative instalments, such as those of credit notes, use the
                    ' comparison mirrored: an instalment above the negative remainder is deleted,
                    ' and otherwise the difference is stored as its balance.
                    If Aux4.Fields("montocuota").Value > QMontoCompra Then
                        QMontoCompra -= Aux4.Fields("montocuota").Value
                        Aux4.Delete()
                        Aux4.MovePrevious()
                    Else
                        Aux4.Edit()
                        Aux4.Fields("saldocuota").Value = Math.Round(Aux4.Fields("montocuota").Value, 2) - QMontoCompra
                        Aux4.Update(UpdateTypeEnum.dbUpdateRegular, False)
                    End If
                End If
                Aux4.MoveNext()
                If Aux4.EOF Then Exit Do
            Loop
        End While
        Aux4.Close()
        DBT.Close()

        ' Refills the supplier combo only with suppliers that still have instalments. A previous
        ' choice missing from the list is added back so its filter text stays in place.
        CbProv.Items.Clear()
        CbProv.Items.Add("Proveedor: Todos")
        LlenaCombo(StrConexion, "Select distinct nombre from " & UID & "CrP order by nombre", CbProv, 0, False)
        CbProv.Text = Tercero
        If CbProv.Text = "" And Tercero <> "" Then
            CbProv.Items.Add(Tercero)
            CbProv.Text = Tercero
        ElseIf CbProv.Text = "" Then
            CbProv.SelectedIndex = 0
        End If
        Barra(100)
        ' Progress is set to 100 percent, then the grid reloads with the current filters.
        GetData()
    End Sub

    Private Sub CopiarTSM_Click(sender As Object, e As EventArgs) Handles CopiarTSM.Click
        CopiaCeldasDGV(ActiveControl)
    End Sub

    Private Sub TsbExpande_Click(sender As Object, e As EventArgs) Handles TsbExpande.Click
        ExpandeGrids(Me, DGV, TsbExpande)
    End Sub
End Class
