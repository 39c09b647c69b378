' Lists the purchases of the current subdiario (Controli), joining each voucher to its detail
' lines to split the not taxed part (NoG) from the taxed part (G) and to derive ITC as NoG times a
' coefficient. The combo boxes build the WHERE clauses in Filtros, and the advanced filter in
' MiFiltroN adds text after the GROUP BY. GetData puts both into MiSql, reloads the grid, restores
' the saved sort and scroll position, and places the ITC and litre totals under their columns.
' Printing reruns MiSql, so the report matches the grid.
Imports DAO.OleDb
Imports DAO
Friend Class ITC
    ''' <summary>
    ''' Resultado is placed between GROUP BY and ORDER BY in GetData, so it acts on the grouped
    ''' rows; GetData replaces any |COEF| text in it with the current coefficient.
    ''' </summary>
    Private MiFiltroN As New DatosFiltrado
    ''' <summary>
    ''' MiBusca is the last search text, used by CellPainting to highlight matches; Filtros holds
    ''' the " and ..." combo clauses; MiSql is the last query run, reused by printing.
    ''' </summary>
    Private MiBusca, Filtros, MiSql As String
    ''' <summary>
    ''' Holds the sort across reloads. Direccion is SortOrder - 1, so Ascending (1) gives 0 and
    ''' Descending (2) gives 1, the values that GetData passes to DGV.Sort.
    ''' </summary>
    Private Columna As Integer = 1, Direccion As Byte = 0
    ' The detail keeps a credit note's amounts positive (as ResumenCompras reads it): its not taxed part takes the voucher's sign.
    Private ReadOnly Signo As String = "iif(" & MNube & "CCompras.tipo_compr IN ('003','008','013','021','053','077','095','110','112','113','114','119','197','203','208'),-1,1)"
    ''' <summary>
    ''' The base handler runs first; a left click reported through WM_PARENTNOTIFY is passed to
    ''' ClickLikeWeb in client coordinates.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        MyBase.WndProc(m)
        If m.Msg = WM_PARENTNOTIFY Then
            If m.WParam.ToInt32 = WM_LBUTTONDOWN Then ClickLikeWeb(Me, PointToClient(Cursor.Position))
        End If
    End Sub

    Private Sub CbSuc_SelectedIndexChanged(Sender As Object, e As EventArgs) Handles CbSuc.SelectedIndexChanged, CbImp.SelectedIndexChanged, CbMon.SelectedIndexChanged
        ' CanFocus is false during Load, so changing CbImp there does not reload; Load sets
        ' Filtros itself.
        If Me.CanFocus Then
            ' Filtros is rebuilt from scratch each time. Index 0 is the "Todas" entry and adds
            ' nothing. Otherwise the code is the first two characters (quoted) or one character
            ' for the currency (unquoted), so "05- Combustible" gives " and imputacion='05'".
            Filtros = ""
            If CbImp.SelectedIndex > 0 Then Filtros &= " and imputacion='" & Strings.Left(CbImp.Text, 2) & "'"
            If CbSuc.SelectedIndex > 0 Then Filtros &= " and sucursal='" & Strings.Left(CbSuc.Text, 2) & "'"
            If CbMon.SelectedIndex > 0 Then Filtros &= " and moneda=" & Strings.Left(CbMon.Text, 1)
            ' Late-bound call that shows the full selected text as the tooltip.
            Sender.tooltiptext = Sender.text
            GetData()
        End If
    End Sub

    Private Sub Command1_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles Command1.Click
        Close()
    End Sub

    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        Dim mdg As DataGridView = TryCast(ActiveControl, DataGridView)
        ' The menu opens only over a focused grid.
        If mdg Is Nothing Then e.Cancel = True : Exit Sub
        ManejarContextMenu(ContextMenuStrip1, mdg)
    End Sub

    Private Sub ITC_KeyDown(ByVal Sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' F4 opens the calculator, F1 a help topic, Ctrl+C copies cells, Ctrl+F starts a search
        ' only while searching is enabled, and Ctrl+G repeats the last one.
        If e.KeyCode = Keys.F4 Then
            Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3090")
        ElseIf e.KeyCode = Keys.C And e.Control Then
            If CopiaCeldasDGV(ActiveControl) Then e.Handled = True
        ElseIf e.KeyCode = Keys.F And e.Control Then
            If _Tlb_Busqueda.Enabled Then _Tlb_Busqueda0.PerformClick()
        ElseIf e.KeyCode = Keys.G And e.Control Then
            _Tlb_Busqueda1.PerformClick()
        End If
    End Sub
    Private Sub ITC_KeyPress(ByVal Sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress
        ' Typing in the grid jumps by DGVDia when the key is a digit (between '/' and ':'),
        ' otherwise by DGVProveedor.
        If ActiveControl.Name = "DGV" Then Posicionamiento(CInt(IIf(e.KeyChar > "/"c And e.KeyChar < ":"c, DGV.Columns("DGVDia").Index, DGV.Columns("DGVProveedor").Index)), DGV, AscW(e.KeyChar))
    End Sub
    Private Sub ITC_FormClosed(Sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        SaleForm(Me, True)
    End Sub
    Private Sub ITC_Load(ByVal Sender As Object, ByVal e As EventArgs) Handles Me.Load
        Cursor.Current = Cursors.WaitCursor
        Icon = IconoDe(My.Resources.SignDollarRed)
        Owner = Principal
        Dim db As Database
        Dim SQL As Recordset
        AjustaFondo(Me, LetraGrande, True)
        '' Carga los datos  
        CbSuc.Items.Add("Sucursal: Todas")
        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from FSucurs order by codigo", CbSuc, 1, False)
        CbImp.Items.Add("Imputación: Todas")
        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from CCuenta where usa=1 order by codigo", CbImp, 1, False)
        CbMon.Items.Add("Moneda: Todas")
        LlenaCombo(StrConexion, "Select cstr(codigo)+'- '+nombre from VMonedas order by codigo", CbMon, 1, False)
        ''''Filtro imputaciones para tomar una solo de las imputaciones posibles: Gas Oil
        db = ConectarBD(MiRuta)
        ' Looks for an account whose name contains a fuel keyword; Access's instr returns a
        ' position, and any nonzero position counts as true.
        SQL = db.OpenRecordset("Select codigo+'- '+nombre from CCuenta where instr(nombre,'gasoil') or instr(nombre,'combustible') or instr(nombre,'gas-oil') or instr(nombre,'gas oil')", RecordsetTypeEnum.dbOpenSnapshot)
        ' With no match the grid loads without an imputation filter.
        If SQL.EOF Then
            SQL.Close()
            db.Close()
            MsgBox("Recuerde definir una imputación de compras que identifique las compras de 'Gas-oil'", MsgBoxStyle.Exclamation)
        Else
            ' Only the first match is preselected and filtered on.
            CbImp.Text = SQL.Fields.Item(0).Value
            Filtros = " and imputacion='" & Strings.Left(CbImp.Text, 2) & "'"
            SQL.Close()
            db.Close()
        End If
        GetData()
        ' The header tags hold the SQL expression behind each column, so a filter on the grid can
        ' use the expression rather than the alias. Type and number are qualified because both
        ' joined tables have those fields.
        DGV.Columns("DGVTipoCompr").HeaderCell.Tag = MNube & "CCompras.tipo_compr"
        DGV.Columns("DGVNumero").HeaderCell.Tag = MNube & "CCompras.numero"
        DGV.Columns("DGVNoG").HeaderCell.Tag = "iif(isnull(sum(iif(isnull(alicuota),importe,0))),0,sum(iif(isnull(alicuota),importe,0)))*" & Signo 'NoG
        DGV.Columns("DGVG").HeaderCell.Tag = "neto-iif(isnull(sum(iif(isnull(alicuota),importe,0))),0,sum(iif(isnull(alicuota),importe,0)))*" & Signo 'G
        DGV.Columns("DGVOTROS").HeaderCell.Tag = "IVA_PERC+IB_PERC+GCIA_PERC+OTROS_PERC"
        ' Set after GetData, so the tags for these columns are not yet in place during the first
        ' load.
        DirectCast(_Tlb_Filtro.DropDown, ToolStripDropDownMenu).ShowImageMargin = False
    End Sub

    Private Sub ITC_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 1)
    End Sub
    Private Sub ITC_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        TooltipOnDisabled(sender, e, ToolTip1, Me)
    End Sub
    Private Sub ITC_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Switching to Fill and back sizes the provider column once to the free width and then
        ' leaves it user-resizable.
        DGV.Columns("DGVProveedor").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGV.Columns("DGVProveedor").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
    End Sub
    Private Sub DGV_CellFormatting(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DGV.CellFormatting
        ' A zero NoG, which also gives a zero ITC, is shown in red (gold when selected). A null
        ' value makes the comparison throw; the empty Catch skips the colour.
        If e.ColumnIndex = DGV.Columns("DGVNoG").Index Then
            Try
                If e.Value = 0 Then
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
    Private Sub DGV_ColumnWidthChanged(sender As Object, e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DGV.ColumnWidthChanged
        ' The total labels are realigned only after the grid has its columns (13 or more) and the
        ' form is active.
        If DGV.Columns.Count >= 13 And Me.CanFocus Then AjustaTx()
    End Sub
    Private Sub DGV_Scroll(sender As Object, e As ScrollEventArgs) Handles DGV.Scroll
        If e.ScrollOrientation = ScrollOrientation.HorizontalScroll Then AjustaTx()
    End Sub
    Private Sub DGV_Sorted(sender As Object, e As EventArgs) Handles DGV.Sorted
        ' Records the user's sort so the next GetData applies it again.
        StB.Items(1).Text = "Orden: " & DGV.SortedColumn.HeaderText & IIf(DGV.SortOrder = SortOrder.Ascending, "", " (descendente)")
        Columna = DGV.SortedColumn.Index
        Direccion = DGV.SortOrder - 1
    End Sub
    Private Sub DGV_SelectionChanged(sender As Object, e As EventArgs) Handles DGV.SelectionChanged
        SumaCeldas(sender, ToolTip1)
    End Sub
    Private Sub Tlb_ButtonClick(ByVal Sender As Object, ByVal e As EventArgs) Handles _Tlb_Busqueda.ButtonClick, _Tlb_Info.ButtonClick, _Tlb_Filtro.ButtonClick, _Tlb_Impresion.ButtonClick
        Cursor.Current = Cursors.WaitCursor
        Dim boton As ToolStripItem = DirectCast(Sender, ToolStripItem)
        DGV.Focus()
        ' The main part of each split button is found by its position in the toolbar and runs the
        ' first item of its own dropdown. The search button repeats the last search when its Tag
        ' is "Repite".
        Select Case boton.Owner.Items.IndexOf(boton)
            Case 0 ''INFO
                _Tlb_Info0.PerformClick()
            Case 2 ''FILTRO
                ' When the filter dialog reports a change, the grid reloads and the cursor goes to
                ' the first row in ColFiltro.
                If FiltradoN(DGV, StB.Items(0), 1, MiBusca, MiFiltroN) Then
                    GetData()
                    If Not IsNothing(DGV.CurrentRow) Then DGV.CurrentCell = DGV.Item(ColFiltro, 0)
                End If
            Case 4 ''BUSQUEDA
                If _Tlb_Busqueda.Tag = "Repite" Then  ''busca siguiente
                    _Tlb_Busqueda1.PerformClick()
                Else
                    _Tlb_Busqueda0.PerformClick()
                End If
            Case 6 ''IMPRESION
                _Tlb_Impresion0.PerformClick()
        End Select
    End Sub
    Private Sub Tlb_Impresion(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles _Tlb_Impresion2.Click, _Tlb_Impresion1.Click, _Tlb_Impresion0.Click, _Tlb_Impresion3.Click, _Tlb_Impresion5.Click, _Tlb_Impresion4.Click
        Cursor.Current = Cursors.WaitCursor
        Dim boton As ToolStripItem = DirectCast(Sender, ToolStripItem)
        ' Items 0 to 2 print the report; item 1 sets GoPr to 1, item 2 to -1, and item 0 keeps the
        ' current GoPr.
        Select Case boton.Owner.Items.IndexOf(boton)
            Case 0, 1, 2
                If boton.Owner.Items.IndexOf(boton) = 1 Then GoPr = 1
                If boton.Owner.Items.IndexOf(boton) = 2 Then GoPr = -1
                Dim ds As New DataSet
                Dim da As New OleDbDataAdapter(MiSql, StrConexion)
                ' The report data is refilled from MiSql. Its heading lists the active combos and
                ' filter, and it takes the grid's sort; this needs SortedColumn, which GetData
                ' always sets.
                da.Fill(ds, "Clientes")
                ImprimeRep("I.T.C. " & Controlt & " (" & Usuario & ")", "ReportITC.rdlc", ds, True, True, IIf(CbImp.SelectedIndex > 0, "Imputación=", "") & Trim(CbImp.Text) & " | " & IIf(CbSuc.SelectedIndex > 0, "Sucursal=", "") & Trim(CbSuc.Text) & " | " & IIf(CbMon.SelectedIndex > 0, "Moneda=", "") & Trim(CbMon.Text) & " | " & StB.Items(0).Text, StB.Items(1).Text, DGV.SortedColumn.DataPropertyName, DGV.SortOrder, GoPr, Me, Controlt, "", "", "", Usuario, "", True, "")
            Case 4
                ExpExcel(DGV, ToolTip1)
            Case 6
                CopiaPantalla(Me, ToolTip1, Tlb)
            Case 7
                ImprimePantalla(Me, True, True)
        End Select
    End Sub
    Private Sub Tlb_Busqueda(ByVal sender As Object, ByVal e As EventArgs) Handles _Tlb_Busqueda1.Click, _Tlb_Busqueda0.Click
        Cursor.Current = Cursors.WaitCursor
        Dim boton As ToolStripItem = DirectCast(sender, ToolStripItem)
        Select Case boton.Owner.Items.IndexOf(boton)
            Case 0, 1
                ' Item 0 starts a new search and item 1 finds the next match; the returned text
                ' feeds the cell highlighting.
                MiBusca = Buscado(DGV, IIf(boton.Owner.Items.IndexOf(boton) = 0, True, False), _Tlb_Busqueda, ToolTip1)
        End Select
    End Sub
    Private Sub Tlb_Info(ByVal sender As Object, ByVal e As EventArgs) Handles _Tlb_Info0.Click, _Tlb_Info1.Click
        Dim MiOp As String
        Cursor.Current = Cursors.WaitCursor
        Dim boton As ToolStripItem = DirectCast(sender, ToolStripItem)
        Select Case boton.Owner.Items.IndexOf(boton)
            Case 0 ''Info del movimiento.
                ' For numbers beginning "Anticipo" or "Ajuste  " (eight characters), the key is
                ' "OP" plus the text after the ninth character with spaces removed, plus the day.
                ' For example, "Anticipo 0001 23" gives "OP000123" followed by the day.
                If Strings.Left(DGV("DGVNumero", DGV.CurrentRow.Index).Value, 8) = "Anticipo" Or Strings.Left(DGV("DGVNumero", DGV.CurrentRow.Index).Value, 8) = "Ajuste  " Then
                    Principal.Tag = "OP" & Replace(Strings.Right(DGV("DGVNumero", DGV.CurrentRow.Index).Value, Len(DGV("DGVNumero", DGV.CurrentRow.Index).Value) - 9), " ", "", 1, -1, CompareMethod.Binary) + DGV("DGVDia", DGV.CurrentRow.Index).Value
                Else
                    ' Any other row is keyed by "Co" plus day, CUIT, supplier, type, number and
                    ' formatted gross; InfoCompras is opened next and reads Principal.Tag.
                    Principal.Tag = "Co" & DGV("DGVDia", DGV.CurrentRow.Index).Value + DGV("DGVCuit", DGV.CurrentRow.Index).Value + DGV("DGVProveedor", DGV.CurrentRow.Index).Value + DGV("DGVTipoCompr", DGV.CurrentRow.Index).Value + DGV("DGVNumero", DGV.CurrentRow.Index).Value + DGV("DGVBruto", DGV.CurrentRow.Index).FormattedValue
                End If
                InfoCompras.ShowDialog()
            Case 1 ''Más información.
                MiOp = "OP"
                ' Opens the supplier's information for the row's CUIT, day and gross.
                LlamaInfoProv(MiOp, DGV("DGVCuit", DGV.CurrentRow.Index).Value, DGV("DGVDia", DGV.CurrentRow.Index).Value, DGV("DGVBruto", DGV.CurrentRow.Index).FormattedValue, 1)
        End Select
    End Sub
    Private Sub HabilitaControles()
        If DGV.Rows.Count = 0 Then
            _Tlb_Info.Enabled = False
            ' With no rows the filter stays enabled while any filter is active, so it can still be
            ' cleared.
            If MiFiltroN.Resultado & Filtros = "" Then _Tlb_Filtro.Enabled = False
            _Tlb_Busqueda.Enabled = False
            _Tlb_Impresion3.Enabled = False
        Else
            ' Info also depends on Liberado.
            _Tlb_Info.Enabled = Liberado
            _Tlb_Filtro.Enabled = True
            _Tlb_Busqueda.Enabled = True
            _Tlb_Impresion3.Enabled = True
        End If
    End Sub
    Public Sub GetData()
        Dim Po, Ii, Ji, Pio As Integer, Coef As Double
        Cursor.Current = Cursors.WaitCursor
        ' The current and first displayed cells are saved so the view can be restored after the
        ' reload.
        If DGV.CurrentCell IsNot Nothing And DGV.FirstDisplayedCell IsNot Nothing Then
            Ii = DGV.FirstDisplayedCell.ColumnIndex
            Po = DGV.FirstDisplayedCell.RowIndex
            Ji = DGV.CurrentCell.ColumnIndex
            Pio = DGV.CurrentCell.RowIndex
        End If
        Dim sql As String
        ' Controli at or above 201803 selects the first coefficient; Invierte writes it as SQL
        ' text.
        Select Case Controli
            Case Is >= 201803
                Coef = 0.403938
            Case Else
                Coef = 0.4846938775510204
        End Select
        ' NoG is the sum of detail amounts with no alicuota, or 0 when the join finds no detail
        ' rows. With 1000 untaxed and Coef 0.403938, ITC is 403.938, and it takes Signo's sign.
        sql = "iif(isnull(sum(iif(isnull(alicuota),importe,0))),0,sum(iif(isnull(alicuota),importe,0)))*" & Signo & "*" & Invierte(Coef)
        DGV.Columns("DGVITC").HeaderCell.Tag = sql ''ITC
        ' The filter then refers to the same coefficient as the ITC column.
        MiFiltroN.Resultado = Replace(MiFiltroN.Resultado, "|COEF|", Invierte(Coef), 1, -1, CompareMethod.Binary)
        ' The LEFT JOIN keeps vouchers that have no detail lines (their NoG is 0). Every
        ' non-summed column is grouped, so each voucher gives one row, and G is neto minus NoG.
        MiSql = "Select " & MNube & "CCompras.cuit, dia, proveedor, " & MNube & "CCompras.tipo_compr, " & MNube & "CCompras.numero, imputacion, sucursal, iif(isnull(sum(iif(isnull(alicuota),importe,0))),0,sum(iif(isnull(alicuota),importe,0)))*" & Signo & " as NoG, neto-NOG as G, IVA_RI, IVA_PERC+IB_PERC+GCIA_PERC+OTROS_PERC as Otros, bruto, " & sql & " as ITC, Litros, Moneda from " & MNube & "CCompras LEFT JOIN " & MNube & "CDetall ON " & MNube & "CCompras.cuit=" & MNube & "CDetall.cuit and " & MNube & "CCompras.tipo_compr=" & MNube & "CDetall.tipo_compr and " & MNube & "CCompras.numero=" & MNube & "CDetall.numero where subdiario=" & Controli & Filtros & " group by dia, proveedor, " & MNube & "CCompras.cuit, " & MNube & "CCompras.tipo_compr, " & MNube & "CCompras.numero, imputacion, sucursal, neto, IVA_RI, IVA_PERC+IB_PERC+GCIA_PERC+OTROS_PERC, bruto, litros, Moneda " & MiFiltroN.Resultado & " order by dia, proveedor, " & MNube & "CCompras.tipo_compr, " & MNube & "CCompras.numero"
        LlenaDGV(StrConexion, MiSql, DGV, False)
        ' The totals come from the loaded table "table1"; Nulo turns an empty sum into 0.
        Lb1.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(ITC)", ""), 0)
        Lb2.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Litros)", ""), 0)
        AjustaTx()
        HabilitaControles()
        ' Reapplies the saved sort, which also refreshes the status text through DGV_Sorted.
        DGV.Sort(DGV.Columns(Columna), Direccion)
        StB.Items(2).Text = "Total: " & CStr(DGV.RowCount) & " registros"
        ' If the reload leaves fewer rows or columns, restoring the cell throws and the position
        ' stays where the reload put it.
        Try
            DGV.FirstDisplayedCell = DGV.Item(Ii, Po)
            DGV.CurrentCell = DGV.Item(Ji, Pio)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the two total labels aligned under the ITC and Litros columns after scrolling or
    ''' resizing.
    ''' </summary>
    Private Sub AjustaTx()
        UbicaTx(DGV, "DGVITC", Lb1)
        UbicaTx(DGV, "DGVLitros", Lb2)
    End Sub
    Private Sub CopiarTSM_Click(sender As Object, e As EventArgs) Handles CopiarTSM.Click
        ' Same copy as Ctrl+C, from the context menu.
        CopiaCeldasDGV(ActiveControl)
    End Sub
End Class
