Partial Class ZResumenVentas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each total label that GetData fills is passed to UbicaTx with the column whose sum it shows,
    ''' so Lb1_0 goes with the Neto column and Lb1_1 with the Total column. GetData calls this after
    ''' re-applying the column widths, so the labels follow the new layout.
    ''' </summary>
    Private Sub AjustaTx()
        ' Indices follow the tab page order, so reordering the tabs means changing these branches.
        ' Any index above 3 is treated as product detail.
        If SSTab1.SelectedIndex = 0 Then 'VENTAS
            ' Column names are passed as strings and must match the column Name set in the
            ' designer.
            UbicaTx(DGV, "DGVNeto", Lb1_0)
            UbicaTx(DGV, "DGVTotal", Lb1_1)
        ElseIf SSTab1.SelectedIndex = 1 Then 'ALICUOTAS VENTAS
            UbicaTx(DGVA, "DGVAVCantidad", Lb1_4)
            UbicaTx(DGVA, "DGVAVImporte", Lb1_5)
        ElseIf SSTab1.SelectedIndex = 2 Then 'COMPRAS
            UbicaTx(DGVComp, "DGVCompNeto", Lb1_8)
            UbicaTx(DGVComp, "DGVCompTotal", Lb1_9)
        ElseIf SSTab1.SelectedIndex = 3 Then 'PERCEPCIONES
            UbicaTx(DGVPerc, "DGVPercTotal", Lb1_10)
        Else 'PRODUCTOS DETALLE
            UbicaTx(DGVP, "DGVPNeto", Lb1_6)
            UbicaTx(DGVP, "DGVPTotal", Lb1_7)
        End If
    End Sub

    ''' <summary>
    ''' CopiaCeldasDGV gets the focused control as it stands.
    ''' </summary>
    Private Sub CopiarTSM_Click(sender As Object, e As EventArgs) Handles CopiarTSM.Click
        ' ActiveControl is whichever control holds focus on the form, which is not always a grid.
        CopiaCeldasDGV(Me.ActiveControl)
    End Sub
    ''' <summary>
    ''' GetData also calls this handler directly, with a Nothing sender, after every reload, so
    ''' these widths are applied again to freshly bound data.
    ''' </summary>
    Private Sub ZResumenVentas_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        ' Switching to Fill and straight back to NotSet sizes the column once to the grid's free
        ' width, then keeps that width fixed until the next resize.
        DGV.Columns("DGVNombreimp").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGV.Columns("DGVNombreimp").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet

        DGVP.Columns("DGVPNombreimp").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGVP.Columns("DGVPNombreimp").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet

        ' The width is reset first so the fills below start from the same layout on every resize.
        DGVComp.Columns("DGVCompNombreImp").Width = 173
        ' Order matters here: each Fill takes only the free width left after the columns already
        ' fixed above it.
        DGVComp.Columns("DGVCompNombre").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGVComp.Columns("DGVCompNombre").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        DGVComp.Columns("DGVCompProveedor").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGVComp.Columns("DGVCompProveedor").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        DGVComp.Columns("DGVCompNombreImp").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGVComp.Columns("DGVCompNombreImp").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet

        DGVA.Columns("DGVARubro").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGVA.Columns("DGVARubro").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet

        DGVPerc.Columns("DGVPercSucursal").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGVPerc.Columns("DGVPercSucursal").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
    End Sub

    ''' <summary>
    ''' Loads the grid of the active tab: 0 by account/branch/seller, 1 by article, 2 by VAT rate or
    ''' voucher, 3 IIBB withholdings suffered, 4 collections by account. A "Presup" tag reads quotes.
    ''' </summary>
    Public Sub GetData()
        ' Choose counts from 1, so the zero-based tab index is shifted by one to pick the grid.
        Dim PG As DataGridView = Choose(SSTab1.SelectedIndex + 1, DGV, DGVA, DGVComp, DGVPerc, DGVP)
        Dim T1, T2, T3, T4 As Integer
        Cursor.Current = Cursors.WaitCursor
        ' The scroll position and current cell are saved here and put back after the reload. If
        ' the grid has no current or displayed cell, all four stay 0.
        If PG.CurrentCell IsNot Nothing And PG.FirstDisplayedCell IsNot Nothing Then
            T1 = PG.FirstDisplayedCell.ColumnIndex : T2 = PG.FirstDisplayedCell.RowIndex : T3 = PG.CurrentCell.ColumnIndex : T4 = PG.CurrentCell.RowIndex
        End If
        ' For sales, the period filter splits subdiario into year and month. For example, 202403
        ' gives val("2024") = 2024 against Controla and val("03") = 3 against Controlm. Checking
        ' ChAño drops the month test.
        Dim Cab As String = MNube & IIf(Tag = "Presup", "VPresup", "VVentas"), Det As String = MNube & IIf(Tag = "Presup", "VPresupDet", "VDetall")
        ' Quotes have no period column, so their date gives the period.
        Dim Periodo As String = IIf(Tag = "Presup", " and year(" & Cab & ".dia)=" & Controla & IIf(ChAño.Checked, "", " and month(" & Cab & ".dia)=" & Controlm),
                                   " and val(left(cstr(subdiario),4))=" & Controla & IIf(ChAño.Checked, "", " and val(right(cstr(subdiario),2))=" & Controlm))
        ' Quote headers and details are matched on numero alone. Sales ones must also share
        ' tipo_compr.
        Dim Junta As String = Cab & ".numero=" & Det & ".numero" & IIf(Tag = "Presup", "", " and " & Cab & ".tipo_compr=" & Det & ".tipo_compr")
        Select Case SSTab1.SelectedIndex
            Case 0
                Dim I As String = IIf(ChAgrupaImp.Checked, "iif(1=1,'','')", "iif(1=1,imputacion,'')"), NI As String = IIf(ChAgrupaImp.Checked, "'Todas'", "VCuenta.nombre")
                Dim S As String = IIf(ChAgrupaSuc.Checked, "iif(1=1,'','')", "iif(1=1,sucursal,'')"), NS As String = IIf(ChAgrupaSuc.Checked, "'Todas'", "FSucurs.nombre")
                Dim V As String = IIf(ChAgrupaVen.Checked, "iif(1=1,'','')", "iif(1=1,vende,'')"), NV As String = IIf(ChAgrupaVen.Checked, "'Todos'", "VVende.nombre")
                ' Each column's header cell Tag keeps the SQL expression behind it, and these
                ' change with the grouping items.
                DGV.Columns("DGVImputacion").HeaderCell.Tag = I : DGV.Columns("DGVNombreimp").HeaderCell.Tag = NI
                DGV.Columns("DGVSucursal").HeaderCell.Tag = S : DGV.Columns("DGVNombresuc").HeaderCell.Tag = NS
                DGV.Columns("DGVVende").HeaderCell.Tag = V : DGV.Columns("DGVNombreVen").HeaderCell.Tag = NV
                ' MiFiltroN.Resultado is placed between the group by and the order by, so its text
                ' must fit there or be empty.
                MiSql = "Select " & I & " as imputacion, " & NI & " as NombreImp, " & S & " as sucursal, " & NS & " as NombreSuc, " & V & " as vende, " & NV & " as NombreVen, sum(" & Cab & ".neto) as Neto, sum(bruto) as Total " &
                    "from " & Cab & ", VCuenta, FSucurs, VVende where imputacion=VCuenta.codigo and sucursal=FSucurs.codigo and vende=VVende.codigo" & Periodo & Filtros &
                    " group by " & I & ", " & NI & ", " & S & ", " & NS & ", " & V & ", " & NV & " " & MiFiltroN.Resultado & " order by " & I & ", " & S & ", " & V
                LlenaDGV(StrConexion, MiSql, DGV, False)
                ' Compute returns DBNull when the table has no rows, and Nulo turns that into 0.
                ' The table name "table1" must match what LlenaDGV binds.
                Lb1_0.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Neto)", ""), 0)
                Lb1_1.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Total)", ""), 0)
            Case 1
                ' An article code is group + code, so its group is the first two characters.
                Dim Signo As String = IIf(Tag = "Presup", "1", TxAux)
                ' With Option3 each article is its own row with its detail. Otherwise the rows are
                ' per group and the detail is ''.
                Dim Cod As String = IIf(Option3.Checked, Det & ".codigo", "left(" & Det & ".codigo,2)"), Deta As String = IIf(Option3.Checked, Det & ".detalle", "''")
                ' A per-voucher breakdown needs both options checked.
                Dim PorCompr As Boolean = Option3.Checked And Option7_0.Checked
                ' When the breakdown is off, placeholder values keep the same column set, so the
                ' DGVA binding sees the same fields either way.
                Dim Compr As String = IIf(PorCompr, IIf(Tag = "Presup", "'00'", Cab & ".tipo_compr") & " as tipo_compr, " & Cab & ".numero as numero, " & Det & ".iva as iva, sucursal as sucursal, vende as vende",
                                          "'' as tipo_compr, '' as numero, null as iva, '' as sucursal, '' as vende")
                ' Filtro1 is written against a "grupo" field, which is rewritten here into the
                ' group prefix of the article code. Quotes have a constant tipo_compr of '00', so
                ' their group by leaves that column out.
                MiSql = "Select " & Cod & " as codigo, VGrupos.nombre as rubro, " & Deta & " as detalle, " & Compr & ", sum(cantidad*" & Signo & ") as vcantidad, sum(importe*" & Signo & ") as vimporte " &
                    "from (" & Cab & " inner join " & Det & " on " & Junta & ") left join " & MNube & "VGrupos on left(" & Det & ".codigo,2)=VGrupos.codigo where 1=1" & Periodo & Filtros & Replace(Filtro1, "grupo", "left(" & Det & ".codigo,2)") &
                    " group by " & Cod & ", VGrupos.nombre" & IIf(Option3.Checked, ", " & Deta, "") & IIf(PorCompr, ", " & IIf(Tag = "Presup", "", Cab & ".tipo_compr, ") & Cab & ".numero, " & Det & ".iva, sucursal, vende", "") &
                    " " & MiFiltroN1.Resultado & " order by " & Cod
                LlenaDGV(StrConexion, MiSql, DGVA, False)
                Lb1_4.Text = Nulo(DGVA.DataSource.Tables("table1").Compute("Sum(VCantidad)", ""), 0)
                Lb1_5.Text = Nulo(DGVA.DataSource.Tables("table1").Compute("Sum(VImporte)", ""), 0)
            Case 2
                ' By voucher type and rate, by voucher and rate, or by rate alone. Credit types carry
                ' the TxAux sign.
                Dim Campos, Grupo As String
                ' Constant DIA, CUIT and Bruto keep those fields from splitting the type-and-rate
                ' groups.
                If ChAgrupaTipo.Checked Then
                    Campos = "'' as DIA, vtipoco.codigo as imputacion, vtipoco.nombre as nombreimp, vtasiva.nombre as NOMBRESUC, '' as CUIT, 0 as Bruto"
                    Grupo = "vtipoco.codigo, vtipoco.nombre, vtasiva.nombre, "
                ElseIf ChAgrupaNro.Checked Then
                    ' Each voucher's day, supplier, CUIT and gross amount are grouped together, so
                    ' each voucher and rate pair gives one row.
                    Campos = "DIA, " & Cab & ".tipo_compr as imputacion, " & Cab & ".numero as nombreimp, proveedor as NOMBRESUC, cuit as CUIT, bruto as Bruto"
                    Grupo = "DIA, " & Cab & ".tipo_compr, " & Cab & ".numero, proveedor, cuit, bruto, "
                Else
                    Campos = "'' as DIA, '' as imputacion, '' as nombreimp, vtasiva.nombre as NOMBRESUC, '' as CUIT, 0 as Bruto"
                    Grupo = "vtasiva.nombre, "
                End If
                ' The rate, rounded to one decimal, goes into the SUCURSAL column. The VAT amount
                ' is rounded per line before it is summed. For example, importe 1000, iva 21 and
                ' TxAux 1 give 210.00. A null iva counts as 0 here, and the join matches it to a
                ' null tasa through the -1 substitute.
                MiSql = "Select " & Campos & ", round(" & Det & ".iva,1) as SUCURSAL, sum(" & Det & ".importe*" & TxAux & ") as neto, " &
                    "sum(round(" & Det & ".importe*(iif(isnull(" & Det & ".iva),0," & Det & ".iva)/100)*" & TxAux & ",2)) as total " &
                    "from " & Cab & ", " & Det & ", vtipoco, vtasiva where " & Junta & " and " & Cab & ".tipo_compr=vtipoco.codigo and iif(isnull(" & Det & ".iva),-1," & Det & ".iva)=iif(isnull(tasa),-1,tasa)" & Periodo & Filtros &
                    " group by " & Grupo & "round(" & Det & ".iva,1) having sum(" & Det & ".importe)<>0 " & MiFiltroN2.Resultado & " order by " & Grupo & "round(" & Det & ".iva,1)"
                LlenaDGV(StrConexion, MiSql, DGVComp, False)
                ' Column visibility follows the grouping chosen. The type columns show only when
                ' grouping by type, and the voucher columns only when grouping by number.
                DGVComp.Columns("DGVCompDia").Visible = ChAgrupaNro.Checked : DGVComp.Columns("DGVCompProveedor").Visible = ChAgrupaNro.Checked
                DGVComp.Columns("DGVCompImputacion").Visible = ChAgrupaTipo.Checked : DGVComp.Columns("DGVCompNombreImp").Visible = ChAgrupaTipo.Checked
                DGVComp.Columns("DGVCompImputacion2").Visible = ChAgrupaNro.Checked : DGVComp.Columns("DGVCompNumero").Visible = ChAgrupaNro.Checked
                DGVComp.Columns("DGVCompNombre").Visible = Not ChAgrupaNro.Checked
                Lb1_8.Text = Nulo(DGVComp.DataSource.Tables("table1").Compute("Sum(Neto)", ""), 0)
                Lb1_9.Text = Nulo(DGVComp.DataSource.Tables("table1").Compute("Sum(Total)", ""), 0)
            Case 3
                ' IIBB withholdings suffered, per receipt and jurisdiction, or by jurisdiction only.
                Dim Ag As Boolean = ChAgrupaJur.Checked
                ' Subquery C collapses VCobros to one row per payment order and date, taking
                ' min(proveedor). A withholding row therefore joins to a single C row. A
                ' jurisdiction of '913' also matches the DGR row whose code is three spaces. The
                ' period comes from fecha_pago, and Filtros is not applied on this tab.
                MiSql = "Select " & IIf(Ag, "''", "C.num_op") & " as IMPUTACION, " & IIf(Ag, "''", "C.fecha_pago") & " as NOMBREIMP, " & IIf(Ag, "''", "C.proveedor") & " as nombresuc, jurisdiccion+'- '+detalle as SUCURSAL, sum(R.importe) as total " &
                    "from " & MNube & "VRetIIBB as R, DGR, (Select num_op, fecha_pago, min(proveedor) as proveedor from " & MNube & "VCobros group by num_op, fecha_pago) as C " &
                    "where R.op=C.num_op and R.fecha=C.fecha_pago and (R.jurisdiccion=DGR.codigo or (DGR.codigo='   ' and R.jurisdiccion='913'))" &
                    " and year(C.fecha_pago)=" & Controla & IIf(ChAño.Checked, "", " and month(C.fecha_pago)=" & Controlm) &
                    " group by " & IIf(Ag, "", "C.num_op, C.fecha_pago, C.proveedor, ") & "jurisdiccion+'- '+detalle having sum(R.importe)<>0 " & MiFiltroN3.Resultado & " order by jurisdiccion+'- '+detalle"
                LlenaDGV(StrConexion, MiSql, DGVPerc, False)
                ' When grouping by jurisdiction, the receipt, date and supplier columns hold ''
                ' and are hidden.
                DGVPerc.Columns("DGVPercOP").Visible = Not Ag : DGVPerc.Columns("DGVPercDia").Visible = Not Ag : DGVPerc.Columns("DGVPercProveedor").Visible = Not Ag
                Lb1_10.Text = Nulo(DGVPerc.DataSource.Tables("table1").Compute("Sum(Total)", ""), 0)
            Case Else
                ' Neto is the payment less the iva, gcias, ibrutos and sijp amounts. For example,
                ' pagos 1000 with iva 100 and the rest 0 gives 900.
                MiSql = "Select imputac as imputacion, FImppag.nombre as nombreimp, '' as sucursal, '' as nombresuc, sum(pagos-iva-gcias-ibrutos-sijp) as neto, sum(pagos) as total " &
                    "from " & MNube & "VCobros, FImppag where imputac=FImppag.codigo and year(fecha_pago)=" & Controla & IIf(ChAño.Checked, "", " and month(fecha_pago)=" & Controlm) &
                    " group by imputac, FImppag.nombre " & MiFiltroN4.Resultado & " order by imputac"
                LlenaDGV(StrConexion, MiSql, DGVP, False)
                Lb1_6.Text = Nulo(DGVP.DataSource.Tables("table1").Compute("Sum(Neto)", ""), 0)
                Lb1_7.Text = Nulo(DGVP.DataSource.Tables("table1").Compute("Sum(Total)", ""), 0)
        End Select
        ' Sorting after every fill gives the grid a sorted column, which the tab handler reads for
        ' its "Orden" status text. Columna is 5 on tab 2 and 0 elsewhere.
        PG.Sort(PG.Columns(Columna), Direccion)
        Try
            ' The saved cells may no longer exist or may be hidden after the reload, for example
            ' when fewer rows come back. The error is swallowed and the grid keeps the position
            ' the sort left.
            PG.FirstDisplayedCell = PG.Item(T1, T2) : PG.CurrentCell = PG.Item(T3, T4)
        Catch
        End Try
        ' The widths are re-applied before AjustaTx so the labels line up with the final column
        ' positions.
        ZResumenVentas_Resize(Nothing, New EventArgs())
        AjustaTx()
        ' HabilitaControles runs last, once the grid, its totals and their labels are all set.
        HabilitaControles()
    End Sub

End Class
