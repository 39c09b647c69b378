' Builds a projected cash-flow grid. On load it gathers dated receivables, payables and pending
' securities into one temporary table and computes opening balances from the ledger tables.
' ProcesoFlujo then groups those movements by day or by month into a second temporary table, which
' the grid shows with a per-period balance and a running balance. The opening running balance
' reaches ProcesoFlujo only through the text of Label11, so the labels must be filled before the
' first grouping. GetData reloads the grid from the second table and keeps MiSql for the printed
' report; both temporary tables, named from Uid, are dropped when the form closes.
Imports System.ComponentModel

Friend Class PresupuestoFin
    ReadOnly Mdb As New DAO.DBEngine
    ''' <summary>
    ''' Filter state from FiltradoN; its Resultado text is appended to the grid query in GetData.
    ''' </summary>
    Private MiFiltroN As New DatosFiltrado
    ''' <summary>
    ''' MiBusca holds the last search text, used for cell highlighting and filtering; MiSql is the
    ''' last grid query, re-run by the report.
    ''' </summary>
    Private MiBusca, MiSql As String
    ''' <summary>
    ''' SaldoInicial is a scratch accumulator that MiSaldo adds into, so callers reset it to 0
    ''' before each group of queries; SaldoAcumulado carries the running balance across periods.
    ''' </summary>
    Private SaldoInicial, SaldoAcumulado As Double
    ''' <summary>
    ''' Opened in Load only around the balance queries; MiSaldo reads through it and fails if it is
    ''' closed.
    ''' </summary>
    Private db1 As DAO.Database
    ''' <summary>
    ''' Re-entrancy flag for the two period checkboxes: False marks that the next CheckedChanged was
    ''' raised by this code, not by the user.
    ''' </summary>
    Private ControlOption As Boolean = True

    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)
        ' A click on a child control reaches the form as WM_PARENTNOTIFY with WM_LBUTTONDOWN, so
        ' clicks anywhere on the form are forwarded with the cursor in client coordinates.
        If m.Msg = WM_PARENTNOTIFY AndAlso m.WParam.ToInt32 = WM_LBUTTONDOWN Then ClickLikeWeb(Me, PointToClient(Cursor.Position))
    End Sub
    Private Sub Command1_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles Command1.Click
        Close()
    End Sub
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As CancelEventArgs) Handles ContextMenuStrip1.Opening
        Dim DGV As DataGridView = TryCast(ActiveControl, DataGridView)
        If DGV Is Nothing Then
            e.Cancel = True
            Exit Sub
        End If
        ManejarContextMenu(ContextMenuStrip1, DGV)
    End Sub
    Private Sub DGV_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGV.CellFormatting
        ' Or evaluates both column lookups, so both columns must exist in the grid.
        If e.ColumnIndex = DGV.Columns("DGVSaldodiario").Index Or e.ColumnIndex = DGV.Columns("DGVSaldoacum").Index Then  'Columnas importes
            ' Empty cells hold DBNull, whose comparison throws; the catch leaves those cells with
            ' their normal colour.
            Try
                ' The small tolerance keeps rounding residue such as -0.0001 from showing in red.
                If e.Value < -0.0009 Then 'Hubiera negativo
                    e.CellStyle.ForeColor = Color.Red
                    e.CellStyle.SelectionForeColor = Color.Gold
                End If
            Catch
            End Try
        End If
        PintaDGV(CType(sender, DataGridView), e, True)
    End Sub
    Private Sub DGV_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DGV.CellPainting
        ResaltaDGV(e, MiBusca)
    End Sub
    Private Sub DGV_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles DGV.ColumnWidthChanged
        ' Skips the relayout while the form cannot take focus yet, e.g. while Load is still
        ' building the grid.
        If Not CanFocus Then Exit Sub
        AjustaTx()
    End Sub
    Private Sub DGV_Scroll(sender As Object, e As ScrollEventArgs) Handles DGV.Scroll
        AjustaTx()
    End Sub
    Private Sub DGV_Sorted(sender As Object, e As EventArgs) Handles DGV.Sorted
        StB.Items(1).Text = "Orden: " & DGV.SortedColumn.HeaderText &
                            IIf(DGV.SortOrder = SortOrder.Ascending, "", " (descendente)")
    End Sub
    Private Sub DGV_SelectionChanged(sender As Object, e As EventArgs) Handles DGV.SelectionChanged
        SumaCeldas(sender, ToolTip1)
    End Sub
    Private Sub PresupuestoFin_KeyDown(ByVal Sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F4 Then
            System.Diagnostics.Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3100")
        ElseIf e.KeyCode = Keys.C And e.Control Then
            If CopiaCeldasDGV(ActiveControl) Then e.Handled = True 'CTRL+c copia celdas en el portapales
        ElseIf e.KeyValue = Keys.V And e.Control Then
            If PegaExcelaDGV(ActiveControl) Then e.Handled = True 'CTRL+v pega portapapeles en celdas
        ElseIf e.KeyValue = Keys.Delete Then 'Suprimir celdas
            If BorraCeldasDGV(ActiveControl) Then e.Handled = True 'Suprimir suprime el contenido de las celdas
        ElseIf e.KeyCode = Keys.F And e.Control Then
            ' Ctrl+F starts a search only while the search button is enabled; Ctrl+G repeats the
            ' last one.
            If _Tlb_Busqueda.Enabled Then _Tlb_Busqueda0.PerformClick()
        ElseIf e.KeyCode = Keys.G And e.Control Then
            _Tlb_Busqueda1.PerformClick()
        End If
    End Sub
    Private Sub PresupuestoFin_Load(ByVal Sender As Object, e As EventArgs) Handles Me.Load
        Cursor.Current = Cursors.WaitCursor
        Icon = IconoDe(Principal.TSBPresup.Image)
        Owner = Principal
        Dim Tbl As DAO.TableDef
        Dim DB As DAO.Database
        AjustaFondo(Me, LetraGrande, True)
        DB = ConectarBD(MiRuta)
        Try
            ' Either table may be left over from an earlier run. A missing table throws, and each
            ' drop has its own Try.
            DB.Execute("Drop table " & Uid & "2") 'Borro tablas temporarias
        Catch
        End Try
        Try
            DB.Execute("Drop table " & Uid)
        Catch
        End Try
        Tbl = DB.CreateTableDef(Uid & "2")  'Creo pasaje temporario
        With Tbl
            .Fields.Append(.CreateField("Fecha", DAO.DataTypeEnum.dbDate)) 'Para filtrar
            .Fields.Append(.CreateField("CxC", DAO.DataTypeEnum.dbDouble)) 'Para filtrar
            .Fields.Append(.CreateField("Valores90", DAO.DataTypeEnum.dbDouble)) 'Para filtrar
            .Fields.Append(.CreateField("CxP", DAO.DataTypeEnum.dbDouble)) 'Para filtrar
            .Fields.Append(.CreateField("Valores89", DAO.DataTypeEnum.dbDouble)) 'Para filtrar
        End With
        DB.TableDefs.Append(Tbl)
        ' Called right before the insert that reads Uid & "CrP"; the schedule form is disposed
        ' once its rows are copied.
        CronogramaPagos.CambioPeríodo()
        Cursor.Current = Cursors.WaitCursor
        ' Payables are stored negative and receivables positive, so a plain sum per period gives
        ' the net flow.
        DB.Execute("Insert into [" & Uid & "2] Select vencimiento as fecha, -saldocuota as cxp from " & Uid & "CrP") 'Cta.cte.
        CronogramaPagos.Dispose()
        ZCronogramaCobros.CambioPeríodo()
        Cursor.Current = Cursors.WaitCursor
        DB.Execute("Insert into [" & Uid & "2] Select vencimiento as fecha, saldocuota as cxc From " & Uid & "CrC") 'Cta.cte.
        ZCronogramaCobros.Dispose()
        ' Securities still held at the cut-off date (entered on or before it, removed after it)
        ' are taken as outflows, dated by removal for CValore and by due date for CValore2.
        DB.Execute("Insert into [" & Uid & "2] Select baja as fecha, -ingreso as valores89 From " & MNube & "CValore where dia<=#" & AFechaServer(Controld) & "# and baja>#" & AFechaServer(Controld) & "#") 'Vencidos
        DB.Execute("Insert into [" & Uid & "2] Select vto as fecha, -ingreso as valores89 From " & MNube & "CValore2 where dia<=#" & AFechaServer(Controld) & "# and (baja>#" & AFechaServer(Controld) & "# or isnull(baja))") 'Vencidos
        DB.Execute("Insert into [" & Uid & "2] Select vto as fecha, ingreso as valores90 From " & MNube & "VValore where dia<=#" & AFechaServer(Controld) & "# and (baja>#" & AFechaServer(Controld) & "# or isnull(baja))") 'Vencidos
        ' Every overdue or undated movement is moved onto the cut-off date, so the daily view
        ' shows them as one opening row.
        DB.Execute("update " & Uid & "2 set fecha=#" & AFechaServer(Controld) & "# where fecha<=#" & AFechaServer(Controld) & "# or isnull(fecha)") 'Saldo inicial
        db1 = ConectarBD(MiRuta)
        ' First group: CalculaSaldo's total fills both opening labels and seeds SaldoAcumulado.
        SaldoInicial = 0
        CalculaSaldo(Controld)
        Label8.Text = Format(SaldoInicial, "Fixed")
        Label9.Text = Label8.Text
        SaldoAcumulado = SaldoInicial
        ' Second group: CalculaSaldoB's total goes to Label10 and is added in, so Label11 = Label8
        ' + Label10; ProcesoFlujo starts its running balance from Label11.
        SaldoInicial = 0
        CalculaSaldoB("<=", Controld)
        Label10.Text = Format(SaldoInicial, "Fixed")
        SaldoAcumulado += SaldoInicial
        Label11.Text = Format(SaldoAcumulado, "Fixed")
        db1.Close()
        Tbl = DB.CreateTableDef(Uid) 'Creo pasaje temporario
        With Tbl
            .Fields.Append(.CreateField("Fecha", DAO.DataTypeEnum.dbDate)) 'Para filtrar
            .Fields.Append(.CreateField("Detalle", DAO.DataTypeEnum.dbText)) 'Para filtrar
            .Fields.Append(.CreateField("CxC", DAO.DataTypeEnum.dbDouble)) 'Para filtrar
            .Fields.Append(.CreateField("Valores90", DAO.DataTypeEnum.dbDouble)) 'Para filtrar
            .Fields.Append(.CreateField("CxP", DAO.DataTypeEnum.dbDouble)) 'Para filtrar
            .Fields.Append(.CreateField("Valores89", DAO.DataTypeEnum.dbDouble)) 'Para filtrar
            .Fields.Append(.CreateField("Saldodiario", DAO.DataTypeEnum.dbDouble)) 'Para filtrar
            .Fields.Append(.CreateField("Saldoacum", DAO.DataTypeEnum.dbDouble)) 'Para filtrar
        End With
        DB.TableDefs.Append(Tbl)
        DB.Close()
        ProcesoFlujo()
        ' The grid's DataSource is a DataSet whose "table1" holds the loaded rows; Nulo turns the
        ' DBNull sum of an empty table into 0.
        LbCxC.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(CxC)", ""), 0)
        LbValores90.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Valores90)", ""), 0)
        LbCxP.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(CxP)", ""), 0)
        LbValores89.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Valores89)", ""), 0)
        ' Fill sizes Detalle once to take the remaining width; switching back to NotSet keeps that
        ' width without fixing it to the grid size later.
        DGV.Columns("DGVDetalle").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGV.Columns("DGVDetalle").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        AjustaTx()
    End Sub
    Private Sub PresupuestoFin_FormClosed(ByVal Sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Cursor.Current = Cursors.WaitCursor
        Dim DB As DAO.Database = ConectarBD(MiRuta)
        ' The drops may hit tables that are already gone; errors are ignored so the connection
        ' still closes and SaleForm runs.
        On Error Resume Next
        DB.Execute("DROP table " & Uid & "2")
        DB.Execute("DROP table " & Uid)
        On Error GoTo 0
        DB.Close()
        SaleForm(Me, False)
    End Sub
    Private Sub PresupuestoFin_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 1)
    End Sub
    Private Sub PresupuestoFin_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        AjustaTx()
    End Sub
    Private Sub ChMensual_CheckedChanged(ByVal Sender As Object, e As EventArgs) Handles ChDiario.CheckedChanged, ChMensual.CheckedChanged
        If Not CanFocus Then Exit Sub
        ' The two boxes act as a pair that always has one checked. If the user checks one, this
        ' code unchecks the other. That nested event arrives with ControlOption False and an
        ' unchecked sender, so it rebuilds the flow once. If the user unchecks the active box, it
        ' is re-checked. That nested event finds it checked and only resets the flag, so no
        ' rebuild happens.
        If ControlOption Then
            If Not Sender.Checked Then
                ControlOption = False
                Sender.Checked = True
                Exit Sub
            Else
                If Sender.name = "ChMensual" Then
                    If ChMensual.Checked Then
                        ControlOption = False
                        ChDiario.Checked = False
                        Exit Sub
                    End If
                Else
                    If ChDiario.Checked Then
                        ControlOption = False
                        ChMensual.Checked = False
                        Exit Sub
                    End If
                End If
            End If
        Else
            If Not Sender.checked Then 'No estaba inicializado
                ProcesoFlujo()
            End If
        End If
        ControlOption = True
        DGV.Focus()
    End Sub
    Private Sub ProcesoFlujo()
        Cursor.Current = Cursors.WaitCursor
        ' Label11 was written with Format "Fixed", so CDbl reads it back under the same culture
        ' settings.
        SaldoAcumulado = CDbl(Label11.Text)
        Dim FlujoDb As DAO.Database = ConectarBD(MiRuta)
        Dim MyRs As DAO.Recordset
        If ChDiario.Checked Then
            MyRs = FlujoDb.OpenRecordset("Select fecha as periodo, sum(cxc), sum(valores90), sum(cxp), sum(valores89) from " & Uid & "2 group by fecha order by fecha")
        Else
            ' The monthly key is the four-digit year followed by the zero-padded month, read as a
            ' number, so grouping and ordering follow calendar order.
            MyRs = FlujoDb.OpenRecordset("Select val(cstr(year(fecha))+right('0'+cstr(month(fecha)),2)) as periodo, " _
                & "sum(cxc), sum(valores90), sum(cxp), sum(valores89) from " _
                & Uid & "2 group by val(cstr(year(fecha))+right('0'+cstr(month(fecha)),2)) order by val(cstr(year(fecha))+right('0'+cstr(month(fecha)),2))") 'Agrupo por mensual
        End If
        ' The output table is emptied on each rebuild, so switching between daily and monthly
        ' views never mixes rows.
        FlujoDb.Execute("Delete from " & Uid, DAO.RecordsetOptionEnum.dbSeeChanges)
        Dim MyRs2 As DAO.Recordset = FlujoDb.OpenRecordset(Uid)
        ' Checking EOF first avoids MoveFirst failing on an empty recordset.
        If Not MyRs.EOF Then MyRs.MoveFirst()
        Do While Not MyRs.EOF 'Por cada período
            MyRs2.AddNew()
            MyRs2!Fecha = MyRs!periodo
            If ChDiario.Checked Then
                MyRs2!Fecha = MyRs!periodo
                If MyRs!periodo = Controld Then
                    MyRs2!Detalle = "Vencido al " & CStr(Controld)
                Else
                    MyRs2!Detalle = MyRs!periodo
                End If
            Else
                ' Rebuilds a date from the key as "MM/YYYY", e.g. a key ending in 07 gives month
                ' 07 of that year, then CDate parses it.
                MyRs2!Fecha = CDate(Strings.Right(MyRs!periodo, 2) & "/" & Strings.Left(MyRs!periodo, 4))
                If MyRs!periodo = Controli Then
                    MyRs2!Detalle = "Vencido al " & CStr(Controld)
                Else
                    MyRs2!Detalle = Strings.Right(MyRs!periodo, 2) & "/" & Strings.Left(MyRs!periodo, 4)
                End If
            End If
            MyRs2!CxC = MyRs(1).Value
            MyRs2!Valores90 = MyRs(2).Value
            MyRs2!CxP = MyRs(3).Value
            MyRs2!Valores89 = MyRs(4).Value
            ' Null sums count as 0 here, though the four stored columns keep their nulls. E.g. an
            ' opening value of 1000 from Label11 with cxc 500 and cxp -200 gives a period balance
            ' of 300 and a running balance of 1300.
            MyRs2!Saldodiario = CDbl(Nulo(MyRs(1).Value, 0)) + CDbl(Nulo(MyRs(2).Value, 0)) + CDbl(Nulo(MyRs(3).Value, 0)) + CDbl(Nulo(MyRs(4).Value, 0))
            SaldoAcumulado += MyRs2!saldodiario
            MyRs2!Saldoacum = SaldoAcumulado
            MyRs2.Update()
            MyRs.MoveNext()
        Loop
        MyRs2.Close()
        MyRs.Close()
        FlujoDb.Close()
        GetData()
    End Sub
    Private Sub Tlb_ButtonClick(ByVal Sender As Object, ByVal e As EventArgs) Handles _Tlb_Button3.Click, _Tlb_Busqueda.ButtonClick, _Tlb_Impresion.ButtonClick
        Cursor.Current = Cursors.WaitCursor
        Dim Sdr As ToolStripItem = Sender
        DGV.Focus()
        ' The action depends on the button's position in its toolbar, so reordering items changes
        ' which case runs.
        Select Case Sdr.Owner.Items.IndexOf(Sdr)
            Case 0 'Filtrado
                If FiltradoN(DGV, StB.Items(0), 1, MiBusca, MiFiltroN) Then
                    GetData()
                    ' After a successful filter the cursor moves to the filtered column on the
                    ' first row, if any rows remain.
                    If Not IsNothing(DGV.CurrentRow) Then DGV.CurrentCell = DGV(CInt(ColFiltro), 0)
                End If
            Case 1 'Búsqueda
                ' Once a search has run, the Tag marks the main button to repeat it instead of
                ' asking again.
                If _Tlb_Busqueda.Tag = "Repite" Then
                    _Tlb_Busqueda1.PerformClick()
                Else
                    _Tlb_Busqueda0.PerformClick()
                End If
            Case 3 'Vistas previas
                _Tlb_Impresion0.PerformClick()
        End Select
    End Sub
    Private Sub Tlb_Impresion(ByVal Sender As Object, ByVal e As EventArgs) Handles _Tlb_Impresion0.Click, _Tlb_Impresion1.Click, _Tlb_Impresion2.Click, _Tlb_Impresion3.Click, _Tlb_Impresion4.Click, _Tlb_Impresion5.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Sdr As ToolStripItem = Sender
        Select Case Sdr.Owner.Items.IndexOf(Sdr)
            Case 0, 1, 2 'Informe
                ' Items 1 and 2 set GoPr to 1 or -1; item 0 keeps the current GoPr.
                If Sdr.Owner.Items.IndexOf(Sdr) = 1 Then GoPr = 1
                If Sdr.Owner.Items.IndexOf(Sdr) = 2 Then GoPr = -1
                Dim Ds As New DataSet
                ' Re-runs MiSql, so GetData must have run first; the report therefore gets the
                ' same filtered rows as the grid.
                Dim MyData As New OleDb.OleDbDataAdapter(MiSql, StrConexion)
                MyData.Fill(Ds, "Clientes")
                ImprimeRep("Flujo proyectado de fondos (" & Usuario & ")",
                           "ReportFlujoFondos.rdlc",
                           Ds, True, True, StB.Items(0).Text, StB.Items(1).Text, "", 0, GoPr, Me, Label8.Text, Label9.Text, Label10.Text, Label11.Text, Usuario, 0, True, "")
            Case 4 'Exporta Excel
                ExpExcel(DGV, ToolTip1)
            Case 6 'Copia pantalla
                CopiaPantalla(Me, ToolTip1, Tlb)
            Case 7 'Imprime pantalla
                ImprimePantalla(Me, True, True)
        End Select
    End Sub
    Private Sub Tlb_Busqueda(ByVal sender As Object, ByVal e As EventArgs) Handles _Tlb_Busqueda0.Click, _Tlb_Busqueda1.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Sdr As ToolStripItem = sender
        Select Case Sdr.Owner.Items.IndexOf(Sdr)
            Case 0, 1
                ' Item 0 starts a new search and item 1 repeats it; the returned text is kept for
                ' highlighting in CellPainting.
                MiBusca = Buscado(DGV, IIf(Sdr.Owner.Items.IndexOf(Sdr) = 0, True, False), _Tlb_Busqueda, ToolTip1)
        End Select
    End Sub
    ''' <summary>
    ''' Each query returns one signed total that MiSaldo adds into SaldoInicial; the leading minus
    ''' or the iif on zona sets its direction. For VValore, rows entered and removed by the date are
    ''' first subtracted and then added back, so only the ones still held stay subtracted.
    ''' </summary>
    Private Sub CalculaSaldo(ByRef F1 As String)
        Dim Cadena As String = "sum(iif(zona=2,ingreso,-ingreso)) from " & MNube &
            "FIngegr, FImppag where imputacion=codigo and dia<=#" & AFechaServer(F1) & "#" 'Bancos
        MiSaldo(Cadena)
        Cadena = "sum(ingreso) from " & MNube &
            "CValore, FImppag where banco=codigo and dia<=#" & AFechaServer(F1) & "#" 'Bancos
        MiSaldo(Cadena)
        Cadena = "sum(ingreso) from " & MNube &
            "CValore2, FImppag where imputacion=codigo and dia<=#" & AFechaServer(F1) & "#" 'Bancos
        MiSaldo(Cadena)
        Cadena = "-sum(ingreso) from " & MNube &
            "VValore, FImppag where imputacion=codigo and dia<=#" & AFechaServer(F1) & "#" 'Bancos
        MiSaldo(Cadena)
        Cadena = "sum(ingreso) from " & MNube &
            "VValore, FImppag where imputacion=codigo and baja<=#" & AFechaServer(F1) & "#" 'Bancos
        MiSaldo(Cadena)
        Cadena = "-sum(pagos-iva-gcias-ibrutos-sijp) from " & MNube &
            "CPagos, FImppag where imputac=codigo and tipo IN ('1','5','6') and fecha_pago<=#" & AFechaServer(F1) & "#" 'Cajas
        MiSaldo(Cadena)
        Cadena = "sum(pagos-iva-gcias-ibrutos-sijp) from " & MNube &
            "VCobros, FImppag where codigo=imputac and tipo IN ('1','6') and fecha_pago<=#" & AFechaServer(F1) & "#" 'Cajas
        MiSaldo(Cadena)
        Cadena = "-sum(iif(zona=2,ingreso,-ingreso)) from " & MNube &
            "FIngegr, FImppag where imputacion=codigo and tipo='0' and dia<=#" & AFechaServer(F1) & "#" 'Efectivo
        MiSaldo(Cadena)
        Cadena = "-sum(pagos-iva-gcias-ibrutos-sijp) from " & MNube &
            "CPagos, FImppag where imputac=codigo and tipo='0' and fecha_pago<=#" & AFechaServer(F1) & "#" 'Efectivo
        MiSaldo(Cadena)
        Cadena = "sum(pagos-iva-gcias-ibrutos-sijp) from " & MNube &
            "VCobros, FImppag where imputac=codigo and tipo='0' and fecha_pago<=#" & AFechaServer(F1) & "#" 'Efectivo
        MiSaldo(Cadena)
    End Sub
    ''' <summary>
    ''' S1 is a comparison operator put straight into each query, e.g. "&lt;=" gives
    ''' "dia&lt;=#date#"; all four queries are limited to tipo '3'.
    ''' </summary>
    Private Sub CalculaSaldoB(ByRef S1 As String, ByRef F1 As String)
        Dim Cadena As String = "sum(iif(zona=2,-ingreso,ingreso)) from " & MNube &
            "FIngegr, FImppag where imputacion=codigo and tipo='3' and dia" & S1 & "#" & AFechaServer(F1) & "#" 'Bancos
        MiSaldo(Cadena)
        Cadena = "-sum(ingreso) from " & MNube &
            "CValore, FImppag where banco=codigo and tipo='3' and baja" & S1 & "#" & AFechaServer(F1) & "#" 'Bancos
        MiSaldo(Cadena)
        Cadena = "-sum(pagos-iva-gcias-ibrutos-sijp) from " & MNube &
            "CPagos, FImppag where imputac=codigo and tipo='3' and fecha_pago" & S1 & "#" & AFechaServer(F1) & "#" 'Bancos
        MiSaldo(Cadena)
        Cadena = "sum(pagos-iva-gcias-ibrutos-sijp) from " & MNube &
            "VCobros, FImppag where imputac=codigo and tipo='3' and fecha_pago" & S1 & "#" & AFechaServer(F1) & "#" 'Bancos
        MiSaldo(Cadena)
    End Sub
    Private Sub MiSaldo(ByRef Cadena As String)
        ' A snapshot is enough for a one-value read; a sum over no rows is Null, and Nulo adds it
        ' as 0.
        Dim MyRs As DAO.Recordset = db1.OpenRecordset("Select " & Cadena, DAO.RecordsetTypeEnum.dbOpenSnapshot)
        SaldoInicial += Nulo(MyRs.Fields(0).Value, 0)
        MyRs.Close()
    End Sub
    Sub GetData()
        Cursor.Current = Cursors.WaitCursor
        Dim Col1, Fila1, Col2, Fila2 As Integer
        ' Saves the scroll and the current cell so a reload keeps the view; with no current cell
        ' both stay at column 0, row 0.
        If DGV.CurrentCell IsNot Nothing And DGV.FirstDisplayedCell IsNot Nothing Then
            Col1 = DGV.FirstDisplayedCell.ColumnIndex
            Fila1 = DGV.FirstDisplayedCell.RowIndex
            Col2 = DGV.CurrentCell.ColumnIndex
            Fila2 = DGV.CurrentCell.RowIndex
        End If
        ' The always-true condition lets the filter text be appended as is, and an empty filter
        ' returns every row.
        MiSql = "Select * from " & Uid & " where 1=1 " & MiFiltroN.Resultado
        LlenaDGV(StrConexion, MiSql, DGV, False)
        StB.Items(2).Text = "Total: " & DGV.RowCount & " registros"
        ' After filtering, fewer rows may exist and the saved positions may be out of range; the
        ' catch leaves the default position.
        Try
            DGV.FirstDisplayedCell = DGV(Col1, Fila1)
            DGV.CurrentCell = DGV(Col2, Fila2)
        Catch
        End Try
    End Sub
    Private Sub AjustaTx()
        UbicaTx(DGV, "DGVValores89", LbValores89)
        UbicaTx(DGV, "DGVCxP", LbCxP)
        UbicaTx(DGV, "DGVValores90", LbValores90)
        UbicaTx(DGV, "DGVCxC", LbCxC)

        UbicaTx(DGV, "DGVCxP", LbCxP)
        UbicaTx(DGV, "DGVCxP", LbCxP)
        UbicaTx(DGV, "DGVCxP", LbCxP)

        UbicaTx(DGV, "DGVCxP", LbCxP)
        UbicaTx(DGV, "DGVCxP", LbCxP)
        UbicaTx(DGV, "DGVCxP", LbCxP)
        UbicaTx(DGV, "DGVCxP", LbCxP)

        ' The group headers span column pairs: Label4 spans CxC and Valores90, Label1 spans CxP
        ' and Valores89, and Label2 spans the two balance columns.
        Label4.Left = LbCxC.Left 'Ingresos
        Label4.Width = LbCxC.Width + LbValores90.Width
        Label1.Left = LbCxP.Left 'Egresos
        Label1.Width = LbCxP.Width + LbValores89.Width
        Label2.Left = Label1.Left + Label1.Width
        Label2.Width = DGV.Columns("DGVSaldodiario").Width + DGV.Columns("DGVSaldoacum").Width

        ' The opening labels sit under the balance columns, 1 pixel in and 2 pixels narrower, so
        ' they follow column resizing and scrolling.
        Label8.Left = LbValores89.Left + LbValores89.Width + 1 'Saldo Dia
        Label8.Width = DGV.Columns("DGVSaldodiario").Width - 2
        Label10.Left = Label8.Left
        Label10.Width = Label8.Width

        Label9.Left = Label8.Left + Label8.Width + 1 'Saldo Acum
        Label9.Width = DGV.Columns("DGVSaldoacum").Width - 2
        Label11.Left = Label9.Left
        Label11.Width = Label9.Width

        Label3.Left = LbCxC.Left - Label3.Width
        Label6.Width = Label8.Left - 2
        Label7.Width = Label6.Width
    End Sub
    Private Sub CopiarTSM_Click(sender As Object, e As EventArgs) Handles CopiarTSM.Click
        CopiaCeldasDGV(ActiveControl)
    End Sub


End Class
