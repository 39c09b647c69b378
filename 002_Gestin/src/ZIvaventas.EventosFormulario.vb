' Lists sales records, or presupuestos when the form is tagged "Presup", in the DGV grid, together
' with filter combos, keyboard shortcuts and column totals. On load, the form picks its mode from
' EsPresup and RECE, fills the filter combos and binds the grid through GetData. BorraComplementos
' reads the keys of the grid's current row and runs parameterised DAO queries through
' EjecutaConParametros to delete or void that record and adjust the rows linked to it. It then
' reloads the grid and refreshes the row count and the totals. CalculaTotales sums columns of the
' "table1" table behind the grid, so it needs GetData to have bound that data first.
Imports DAO

Partial Friend Class ZIvaventas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Text boxes that CalculaTotales fills with column sums of the bound table.
    ''' </summary>
    Public WithEvents Lb1_5 As TextBox
    Public WithEvents Lb1_3 As TextBox
    Public WithEvents Lb1_2 As TextBox
    Public WithEvents Lb1_1 As TextBox
    Public WithEvents Lb1_0 As TextBox

    ''' <summary>
    ''' Builds an unnamed temporary QueryDef, fills its PARAMETERS by position and executes it with
    ''' the given options. Values must follow the order of the PARAMETERS clause, and there must be
    ''' no more values than declared parameters, or Parameters(I) fails.
    ''' </summary>
    Private Shared Sub EjecutaConParametros(D As Database, Sql As String, Opciones As Integer, ParamArray Valores() As Object)
        Dim Q As QueryDef = D.CreateQueryDef("", Sql)
        For I As Integer = 0 To Valores.Length - 1
            Q.Parameters(I).Value = Valores(I)
        Next
        Q.Execute(Opciones)
        Q.Close()
    End Sub

    ''' <summary>
    ''' Every key comes from DGV.CurrentRow, so a row must be current. SoloAnula 0 deletes the sales
    ''' row, while any other value keeps it and overwrites it as void.
    ''' </summary>
    Private Sub BorraComplementos(Optional ByRef SoloAnula As Byte = 0)

        Dim D = ConectarBD(MiRuta)
        If Me.Tag = "Presup" Then
            ' Detail lines go first, by number. The header is then matched on day, cuit, number
            ' and net, so only the row shown is removed. Dates and amounts are written into the
            ' SQL text, and the text keys are passed as parameters.
            EjecutaConParametros(D, "PARAMETERS [pNumero] Text ( 255 ); Delete from " & MNube & "VPresupDet where numero=[pNumero]", RecordsetOptionEnum.dbSeeChanges, DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value)
            EjecutaConParametros(D, "PARAMETERS [pCuit] Text ( 255 ), [pNumero] Text ( 255 ); Delete from " & MNube & "VPresup where dia=#" & AFechaServer(DGV.Item("DGVDia", DGV.CurrentRow.Index).Value) & "# and cuit=[pCuit] and numero=[pNumero] and neto=" & Invierte(DGV.Item("DGVNeto", DGV.CurrentRow.Index).Value), RecordsetOptionEnum.dbSeeChanges, DGV.Item("DGVCuit", DGV.CurrentRow.Index).Value, DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value)
            D.Close()

            GetData()
            ' The list is read again from the table. If nothing is left selected, the last row is
            ' selected so later actions still have a CurrentRow.
            If DGV.SelectedCells.Count = 0 And DGV.Rows.Count > 0 Then DGV.Rows(DGV.Rows.Count - 1).Selected = True
        Else
            ' Sales mode: the voucher's detail rows are removed by type and number.
            EjecutaConParametros(D, "PARAMETERS [pTipo] Text ( 255 ), [pNumero] Text ( 255 ); Delete from " & MNube & "VDetall where tipo_compr=[pTipo] and numero=[pNumero]", RecordsetOptionEnum.dbSeeChanges, DGV.Item("DGVTipoCompr", DGV.CurrentRow.Index).Value, DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value)

            ' Stock rows of tipo 2 billed on this voucher keep existing but lose their invoice
            ' type, number and date.
            EjecutaConParametros(D, "PARAMETERS [pCuit] Text ( 255 ), [pNumero] Text ( 255 ), [pTipo] Text ( 255 ); Update " & MNube & "SStock set tipo_compr=null, nrofact=null, fechafact=null where cuit=[pCuit] and nrofact=[pNumero] and tipo_compr=[pTipo] and tipo=2", 0, DGV.Item("DGVCuit", DGV.CurrentRow.Index).Value, DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value, DGV.Item("DGVTipoCompr", DGV.CurrentRow.Index).Value)

            ' Presupuestos billed by this voucher go back to status 0. Their factura key is type
            ' and number joined by a space, so type "FA" with number "0001-00000012" matches "FA
            ' 0001-00000012".
            EjecutaConParametros(D, "PARAMETERS [pFactura] Text ( 255 ); Update " & MNube & "VPresup set status=0, factura=null where factura=[pFactura]", 0, DGV.Item("DGVTipoCompr", DGV.CurrentRow.Index).Value + " " + DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value)

            If SoloAnula = 0 Then
                ' Net is rounded to 2 decimals on both sides. A grid value of 1234.5678 and a
                ' stored 1234.57 therefore both compare as 1234.57.
                EjecutaConParametros(D, "PARAMETERS [pCuit] Text ( 255 ), [pTipo] Text ( 255 ), [pNumero] Text ( 255 ); Delete from " & MNube & "VVentas where dia=#" & AFechaServer(DGV.Item("DGVDia", DGV.CurrentRow.Index).Value) & "# and cuit=[pCuit] and tipo_compr=[pTipo] and numero=[pNumero] and round(neto,2)=" & Invierte(Math.Round(DGV.Item("DGVNeto", DGV.CurrentRow.Index).Value, 2)), RecordsetOptionEnum.dbSeeChanges, DGV.Item("DGVCuit", DGV.CurrentRow.Index).Value, DGV.Item("DGVTipoCompr", DGV.CurrentRow.Index).Value, DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value)
                D.Close()

                GetData()

                If DGV.SelectedCells.Count = 0 And DGV.Rows.Count > 0 Then DGV.Rows(DGV.Rows.Count - 1).Selected = True
            Else
                ' Voiding keeps the row's day, type and number but replaces cuit and name with
                ' placeholders, zeroes every amount and resets the payment terms. The connection
                ' is closed in each branch before GetData reloads the grid.
                EjecutaConParametros(D, "PARAMETERS [pCuit] Text ( 255 ), [pTipo] Text ( 255 ), [pNumero] Text ( 255 ); Update " & MNube & "VVentas set cuit='00-00000000-0', proveedor='*** ANULADO ***', neto=0, iva_ri=0, iva_perc=0, ib_perc=0, GCIA_PERC=0, otros_perc=0, bruto=0, cuotas=1, gracia=0, lapso=0, moneda=0 where dia=#" & AFechaServer(DGV.Item("DGVDia", DGV.CurrentRow.Index).Value) & "# and cuit=[pCuit] and tipo_compr=[pTipo] and numero=[pNumero] and round(neto,2)=" & Invierte(Math.Round(DGV.Item("DGVNeto", DGV.CurrentRow.Index).Value, 2)), 0, DGV.Item("DGVCuit", DGV.CurrentRow.Index).Value, DGV.Item("DGVTipoCompr", DGV.CurrentRow.Index).Value, DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value)
                D.Close()

                ' The row index is kept so the cursor returns to column 2 of the same row after
                ' the reload. The empty Catch absorbs the error when that row no longer exists.
                Dim CurrentCelda = DGV.CurrentRow.Index
                GetData()
                Try
                    DGV.CurrentCell = DGV.Item(2, CurrentCelda)
                Catch
                End Try
            End If
        End If

        ' Runs after every branch: the row count, the totals and, if Obs is shown, its charts are
        ' refreshed from the reloaded data.
        StB.Items(2).Text = "Total: " & DGV.RowCount & " registros"
        CalculaTotales()

        If Obs.Visible Then Obs.ArmaGráficos()
    End Sub

    ''' <summary>
    ''' F4 opens the calculator, and F1 opens help topic 3470. Ctrl+C copies grid cells and marks
    ''' the key handled only when the copy succeeds. Ctrl+F clicks the first search button only
    ''' while searching is enabled, and Ctrl+G clicks the second one.
    ''' </summary>
    Private Sub ZIvaventas_KeyDown(Sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F4 Then
            System.Diagnostics.Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3470")
        ElseIf e.KeyCode = Keys.C And e.Control Then
            If CopiaCeldasDGV(ActiveControl) Then e.Handled = True
        ElseIf e.KeyCode = Keys.F And e.Control Then
            If _Tlb_Busqueda.Enabled Then _Tlb_Busqueda0.PerformClick()
        ElseIf e.KeyCode = Keys.G And e.Control Then
            _Tlb_Busqueda1.PerformClick()
        End If
    End Sub

    Private Sub ZIvaventas_KeyPress(Sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' A digit (a char between "/" and ":") typed on the grid positions it by the day column,
        ' and any other char positions it by the proveedor column. For example, "3" searches
        ' DGVDia and "M" searches DGVProveedor.
        If ActiveControl.Name = "DGV" Then Posicionamiento(IIf(e.KeyChar > "/"c And e.KeyChar < ":"c, DGV.Columns("DGVDia").Index, DGV.Columns("DGVProveedor").Index), DGV, AscW(e.KeyChar))
    End Sub

    Private Sub ZIvaventas_Load(Sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor

        ' Without Liberado, each of these controls is passed to NoLiberado with the form's
        ' tooltip.
        If Not Liberado Then
            NoLiberado(CbSuc, Me, ToolTip1, 0)
            NoLiberado(CbVen, Me, ToolTip1, 0)
            NoLiberado(CbMon, Me, ToolTip1, 0)
            NoLiberado(_Tlb_AfipFact, Me, ToolTip1, 0)
            NoLiberado(ChTodos, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Info, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion1, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion2, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion3, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion4, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion5, Me, ToolTip1, 0)
        End If

        Owner = Principal
        AjustaFondo(Me, LetraGrande, True)

        ' EsPresup is cleared after it is read, so the next form opens in sales mode unless the
        ' flag is set again. The "Presup" tag chosen here is what BorraComplementos tests.
        If EsPresup = 1 Then
            Me.Icon = IconoDe(My.Resources.VerGrillaWhite)

            _Tlb_A.Image = My.Resources.AddWhite
            Me.Tag = "Presup"

            EsPresup = 0

            Me.Text = "Modificación y consulta de presupuestos"
            DGV.Columns("DGVTipoCompr").Visible = False
            DGV.Columns("DGVCuotas").Visible = False
            DGV.Columns("DGVGracia").Visible = False
            DGV.Columns("DGVLapso").Visible = False
            DGV.Columns("DGVNumero").Width *= 0.65
            DGV.Columns("DGVNumero").HeaderText = "Nº"
            DGV.Columns("DGVFactura").Visible = True
            DGV.Columns("DGVStatus").Visible = True
            DGV.Columns("DGVNumero").HeaderCell.Tag = "vpresup.numero"
            TlbFacturar.Visible = True
            TlbRemitir.Visible = True
            _Tlb_AfipFact.Visible = False
            Columna = 8
        Else
            Me.Icon = IconoDe(Principal.TSBIvaV.Image)

            If RECE = 1 Then
                DGV.Columns("DGVCAE").Visible = True
                DGV.Columns("DGVVTOCAE").Visible = True
                Columna = 2

                Dim D = ConectarBD(MiRuta)

                ' Codes of points of sale whose detalle contains "RECE" are copied into
                ' MiMatrizRECE from index 0 up, so the array must already have room for every code
                ' returned.
                Dim RegMayor = D.OpenRecordset("Select codigo from VPVtas where instr(detalle,'RECE') group by codigo", RecordsetTypeEnum.dbOpenForwardOnly)
                Dim I As Integer
                Do Until RegMayor.EOF
                    MiMatrizRECE(I) = RegMayor.Fields("codigo").Value
                    RegMayor.MoveNext()
                    I += 1
                Loop
                RegMayor.Close()
                D.Close()
            Else
                Columna = 3
            End If
        End If

        ' Each combo gets its "all" entry before LlenaCombo adds the rows, so that entry sits at
        ' index 0 ahead of the codes.
        CbImp.Items.Add("Imputación: Todas")
        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from VCuenta where usa=1 order by codigo", CbImp, 3, False)

        CbSuc.Items.Add("Sucursal: Todas")
        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from FSucurs where usa=1 order by codigo", CbSuc, 3, False)

        CbVen.Items.Add("Vendedor: Todos")
        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from VVende where usa=1 order by codigo", CbVen, 3, False)

        CbPV.Items.Add("Punto Venta: Todos")
        LlenaCombo(StrConexion, "Select codigo from VPVtas where usa=1 group by codigo order by codigo", CbPV, 3, False)

        CbMon.Items.Add("Moneda: Todas")
        LlenaCombo(StrConexion, "Select cstr(codigo)+'- '+nombre from VMonedas order by codigo", CbMon, 3, False)

        If Factura = 0 Then _Tlb_SendFact.Enabled = False

        ' Controls are set up before GetData binds the grid that the totals and the delete step
        ' read.
        HabilitaControles(0)
        GetData()

        CType(_Tlb_Filtro.DropDown, ToolStripDropDownMenu).ShowImageMargin = False
    End Sub

    Private Sub ZIvaventas_FormClosed(Sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Cancelled is set before SaleForm runs its closing work.
        Cancelled = True
        SaleForm(Me, True)
    End Sub

    Private Sub ZIvaventas_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 1)
    End Sub

    Private Sub ZIvaventas_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        TooltipOnDisabled(sender, e, ToolTip1, Me)
    End Sub

    ''' <summary>
    ''' Each Compute sums a column over every row of "table1", because the filter is empty. On an
    ''' empty table Compute returns DBNull, which is why each result passes through Nulo with 0.
    ''' </summary>
    Public Sub CalculaTotales()
        Lb1_0.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Neto)", ""), 0)
        Lb1_1.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Iva_RI)", ""), 0)
        Lb1_2.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Iva_Perc)", ""), 0)
        Lb1_3.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(IB_Perc)", ""), 0)
        Lb1_4.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Gcia_Perc)", ""), 0)
        Lb1_5.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Otros_Perc)", ""), 0)
        Lb1_6.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Bruto)", ""), 0)
    End Sub
End Class
