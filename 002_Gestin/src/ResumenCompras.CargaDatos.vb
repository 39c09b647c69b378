Partial Class ResumenCompras
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reloads only the grid of the visible tab. It saves the scroll position and current cell,
    ''' then builds that tab's SQL from its grouping checkboxes, the period, Filtros and the tab's
    ''' filter object. It fills the grid through LlenaDGV, writes the footer totals, sorts by
    ''' Columna and restores the saved position. Each branch also stores its query in MiSql, which
    ''' the print handler reuses, so MiSql holds the query of the tab loaded last.
    ''' </summary>
    Sub GetData()
        ' Scroll and current-cell indices captured before the reload. When the grid has no current
        ' or first displayed cell they stay 0, so the restore aims at the top-left cell.
        Dim TempInt1, TempInt2, TempInt3, TempInt4 As Integer
        ' SQL sign factor for a voucher: -1 when its type is in the listed set and 1 otherwise.
        ' Multiplying amounts by it makes those types subtract from the sums; for example, an
        ' importe of 100 on a listed type adds -100.
        Dim MiSi As String = "iif(" & MNube & "CDetall.tipo_compr IN ('003','008','013','021','053','077','095','110','112','113','114','119','197','203','208'),-1,1)"
        Cursor.Current = Cursors.WaitCursor
        ' Any index other than 0, 1 or 2 takes the payments branch, which matches how AjustaTx and
        ' the toolbar map tabs to grids.
        If SSTab1.SelectedIndex = 0 Then
            'Pestaña 0
            If DGV.CurrentCell IsNot Nothing And DGV.FirstDisplayedCell IsNot Nothing Then
                ' Positions are read only when both cells exist, since either can be Nothing on an
                ' empty grid.
                TempInt1 = DGV.FirstDisplayedCell.ColumnIndex
                TempInt2 = DGV.FirstDisplayedCell.RowIndex
                TempInt3 = DGV.CurrentCell.ColumnIndex
                TempInt4 = DGV.CurrentCell.RowIndex
            End If
            Dim MiAgrupaImp As String, MiAgrupaNImp As String
            Dim MiAgrupaSuc As String, MiAgrupaNSuc As String
            ' A checked box swaps the column for a constant '' with the name 'Todas', so GROUP BY
            ' merges every account into one row per branch. Unchecked, iif(1=1,IMPUTACION,'')
            ' yields the field itself. Both forms are expressions, so the same text works in
            ' SELECT, GROUP BY and ORDER BY.
            If ChAgrupaImp.Checked = True Then
                MiAgrupaImp = "iif(1=1,'','')"
                MiAgrupaNImp = "'Todas'"
            Else
                MiAgrupaImp = "iif(1=1,IMPUTACION,'')"
                MiAgrupaNImp = "CCuenta.nombre"
            End If
            ' Same rule for branches, so with both boxes checked the whole period collapses to a
            ' single row.
            If ChAgrupaSuc.Checked = True Then
                MiAgrupaSuc = "iif(1=1,'','')"
                MiAgrupaNSuc = "'Todas'"
            Else
                MiAgrupaSuc = "iif(1=1,SUCURSAL,'')"
                MiAgrupaNSuc = "FSucurs.nombre"
            End If
            ' Header tags receive the same expressions as the query columns, which keeps them in
            ' step with the current grouping, as the load handler does for the fixed columns.
            DGV.Columns("DGVImputacion").HeaderCell.Tag = MiAgrupaImp
            DGV.Columns("DGVNombreimp").HeaderCell.Tag = MiAgrupaNImp
            DGV.Columns("DGVSucursal").HeaderCell.Tag = MiAgrupaSuc
            DGV.Columns("DGVNombresuc").HeaderCell.Tag = MiAgrupaNSuc
            ' Sums net and gross per account and branch for the period. The year is the first four
            ' characters of subdiario and the month is its last two: 202405 gives year 2024 and
            ' month 5, and the month test is left out when ChAño is checked. Filtros follows the
            ' join conditions, so it must be empty or start with "and". MiFiltroN.Resultado comes
            ' after GROUP BY, so it must be empty or valid there.
            MiSql = "Select " & MiAgrupaImp & " as IMPUTACION, " & MiAgrupaNImp & " as NOMBREIMP, " & MiAgrupaSuc &
                " as SUCURSAL, " & MiAgrupaNSuc & " as NOMBRESUC, sum(" & MNube & "CCompras.neto) as NETO, sum(bruto) as TOTAL" &
                " from " & MNube & "CCompras, CCuenta, FSucurs where imputacion=CCuenta.codigo and sucursal=FSucurs.codigo " & Filtros &
                " and val(left(cstr(subdiario),4))=" & Controla & IIf(ChAño.Checked = True, "", " and val(right(cstr(subdiario),2))=" & Controlm) &
                " group by " & MiAgrupaImp & ", " & MiAgrupaNImp & ", " & MiAgrupaSuc & ", " & MiAgrupaNSuc & " " & MiFiltroN.Resultado & " order by " & MiAgrupaImp & ", " & MiAgrupaSuc
            ' The footer totals below read the bound DataSet through its table named table1.
            LlenaDGV(StrConexion, MiSql, DGV, False)
            'Totales pestaña
            Lb1_0.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Neto)", ""), 0)
            ' With no rows, DataTable.Compute returns DBNull for a sum, so both totals fall back
            ' to 0 through Nulo.
            Lb1_1.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Total)", ""), 0)
            'Reordeno
            DGV.Sort(DGV.Columns(Columna), Direccion)
            'Reposiciono
            Try
                ' The restore fails when the reload returned fewer rows or columns than the saved
                ' indices, for example row 12 was current and only 5 rows came back. The error is
                ' discarded and the grid keeps its new position.
                DGV.FirstDisplayedCell = DGV.Item(TempInt1, TempInt2)
                DGV.CurrentCell = DGV.Item(TempInt3, TempInt4)
            Catch
            End Try
            '------------------
        ElseIf SSTab1.SelectedIndex = 1 Then
            'Pestaña 1
            If DGVComp.CurrentCell IsNot Nothing And DGVComp.FirstDisplayedCell IsNot Nothing Then
                TempInt1 = DGVComp.FirstDisplayedCell.ColumnIndex
                TempInt2 = DGVComp.FirstDisplayedCell.RowIndex
                TempInt3 = DGVComp.CurrentCell.ColumnIndex
                TempInt4 = DGVComp.CurrentCell.RowIndex
            End If
            ' Label for the balancing row added at the end when the summary does not match the
            ' voucher totals. The per-rate DDJJ option replaces it.
            Dim MiItemI As String = "Inconsistencia --> Comprobantes importados de AFIP no incluyen detalles!"
            ' Work tables are built in the database at MiRuta, with names prefixed by UID.
            Dim MiCD As DAO.Database = ConectarBD(MiRuta)
            Try
                ' SELECT ... INTO needs its target to be absent, so both work tables are dropped
                ' first. A table that does not exist raises an error, which is ignored.
                MiCD.Execute("Drop table " & UID & "ResC1")
            Catch
            End Try
            Try
                MiCD.Execute("Drop table " & UID & "ResC0")
            Catch
            End Try
            ' Picks one of three layouts: ChAgrupaTipo first, then ChAgrupaNro, otherwise per VAT
            ' rate. Each one builds ResC1 from the detail lines of condicion 1 vouchers, joined to
            ' their voucher on type, number and cuit. A rate row matches when alicuota equals
            ' tasa, with nulls compared as -1. NETO is importe times sign times TC. TOTAL is each
            ' line's tax rounded to 2 decimals, with a null rate counting as 0: importe 100 at 21
            ' with TC 1 gives NETO 100 and TOTAL 21. NOMBRESUC is widened before rows for the
            ' other conditions are inserted with TOTAL 0.
            If ChAgrupaTipo.Checked = True Then
                '------------------------------------Detalle DDJJ IVA
                'Creo tabla temporal.
                MiCD.Execute("Select '' as DIA, vtipoco.codigo as IMPUTACION, vtipoco.nombre as NOMBREIMP, " &
                        "round(" & MNube & "CDetall.alicuota,1) as SUCURSAL, vtasiva.nombre as NOMBRESUC, " &
                        "sum(" & MNube & "CDetall.importe*" & MiSi & "*TC) as NETO, " &
                        "sum(round(" & MNube & "CDetall.importe*(iif(isnull(" & MNube & "CDetall.alicuota),0," &
                        MNube & "CDetall.alicuota)/100)*" & MiSi & "*TC,2)) as TOTAL, null as TipoDDJJIVA " &
                        "into " & UID & "ResC1 from " & MNube & "CDetall, vtipoco, " & MNube & "CCompras, vtasiva " &
                        "where " & MNube & "CCompras.tipo_compr=vtipoco.codigo and " & MNube & "CCompras.tipo_compr=" & MNube & "CDetall.tipo_compr and " & MNube & "CCompras.numero=" & MNube & "CDetall.numero and " &
                        MNube & "CCompras.cuit=" & MNube & "CDetall.cuit and condicion=1 " & Filtros &
                        " and iif(isnull(alicuota),-1,alicuota)=iif(isnull(tasa),-1,tasa)" &
                        " and val(left(cstr(subdiario),4))=" & Controla & IIf(ChAño.Checked = True, "", " and val(right(cstr(subdiario),2))=" & Controlm) &
                        " group by vtipoco.codigo, vtipoco.nombre, vtasiva.nombre, round(" & MNube & "CDetall.alicuota,1)" &
                        " having sum(" & MNube & "CDetall.importe)<>0")
                'Si la longitud del campo NOMBRESUC es mayor a 50, cambio a 255 para incluir la leyenda de Bienes de Uso
                MiCD.Execute("ALTER TABLE " & UID & "ResC1 ALTER COLUMN NOMBRESUC varchar(255)")
                'Facturas C
                MiCD.Execute("Insert into [" & UID & "ResC1] Select '' as DIA, vtipoco.codigo as IMPUTACION, vtipoco.nombre as NOMBREIMP, " &
                        "null as sucursal, 'Operaciones con sujetos exentos, no alcanzados, monotributistas y consumidores finales' as NOMBRESUC, sum(" & MNube & "CCompras.neto) as NETO, " &
                        "0 as TOTAL from " & MNube & "CCompras, vtipoco where " & MNube & "CCompras.tipo_compr=vtipoco.codigo and (condicion=2 or condicion=3)" &
                        " and val(left(cstr(subdiario),4))=" & Controla & IIf(ChAño.Checked = True, "", " and val(right(cstr(subdiario),2))=" & Controlm) &
                        " " & Filtros & " group by vtipoco.codigo, vtipoco.nombre")
                'Facturas C SIN CF
                MiCD.Execute("Insert into [" & UID & "ResC1] Select '' as DIA, vtipoco.codigo as IMPUTACION, vtipoco.nombre as NOMBREIMP, " &
                        "null as sucursal, 'Otras compras que no generan Crédito Fiscal' as NOMBRESUC, sum(" & MNube & "CCompras.neto) as NETO, " &
                        "0 as TOTAL from " & MNube & "CCompras, vtipoco where " & MNube & "CCompras.tipo_compr=vtipoco.codigo and condicion=0 and tipo_compr<>'099'" &
                        " and val(left(cstr(subdiario),4))=" & Controla & IIf(ChAño.Checked = True, "", " and val(right(cstr(subdiario),2))=" & Controlm) &
                         " " & Filtros & " group by vtipoco.codigo, vtipoco.nombre")
                'Comprobantes 099 - No informar en DD.JJ de IVA!
                MiCD.Execute("Insert into [" & UID & "ResC1] Select '' as DIA, vtipoco.codigo as IMPUTACION, vtipoco.nombre as NOMBREIMP, " &
                       "null as sucursal, 'Comprobantes 099 --> No informar en DD.JJ. de IVA!' as NOMBRESUC, sum(" & MNube & "CCompras.neto) as NETO, " &
                       "0 as TOTAL from " & MNube & "CCompras, vtipoco where " & MNube & "CCompras.tipo_compr=vtipoco.codigo and tipo_compr='099'" &
                       " and val(left(cstr(subdiario),4))=" & Controla & IIf(ChAño.Checked = True, "", " and val(right(cstr(subdiario),2))=" & Controlm) &
                         " " & Filtros & " group by vtipoco.codigo, vtipoco.nombre")
                'Opciones de la grilla de la pestaña 1.
                DGVComp.Columns("DGVCompDIA").Visible = False
                ' Voucher-type layout: rows are per type and rate, so the day, supplier and number
                ' columns are hidden.
                DGVComp.Columns("DGVCompProveedor").Visible = False
                DGVComp.Columns("DGVCompImputacion").Visible = True
                DGVComp.Columns("DGVCompNombreImp").Visible = True
                DGVComp.Columns("DGVCompImputacion2").Visible = False
                DGVComp.Columns("DGVCompNombre").Visible = True
                DGVComp.Columns("DGVCompNumero").Visible = False
                ' Sort column index for this layout, read by the Sort call after loading. It
                ' overrides the 0 set when the tab changed.
                Columna = 1
                '--------------------------------------
            ElseIf ChAgrupaNro.Checked = True Then
                '------------------------------------Comprobantes
                MiCD.Execute("Select DIA, proveedor as NOMBRESUC, " & MNube & "CCompras.tipo_compr as IMPUTACION, " & MNube & "CCompras.numero as NOMBREIMP, " &
                        "round(" & MNube & "CDetall.alicuota,1) as SUCURSAL, sum(" & MNube & "CDetall.importe*" & MiSi & "*TC) as NETO, " &
                        "sum(round(" & MNube & "CDetall.importe*(iif(isnull(" & MNube & "CDetall.alicuota),0," &
                        MNube & "CDetall.alicuota)/100)*" & MiSi & "*TC,2)) as TOTAL, Null as TipoDDJJIVA " &
                        "into " & UID & "ResC1 from " & MNube & "CDetall, vtipoco, " & MNube & "CCompras, vtasiva where " & MNube & "CCompras.tipo_compr=vtipoco.codigo and " &
                        MNube & "CCompras.tipo_compr=" & MNube & "CDetall.tipo_compr and " & MNube & "CCompras.numero=" & MNube & "CDetall.numero and " &
                        MNube & "CCompras.cuit=" & MNube & "CDetall.cuit and condicion=1 " & Filtros & " and iif(isnull(alicuota),-1,alicuota)=iif(isnull(tasa),-1,tasa)" &
                        " and val(left(cstr(subdiario),4))=" & Controla & IIf(ChAño.Checked = True, "", " and val(right(cstr(subdiario),2))=" & Controlm) &
                        " group by DIA, " & MNube & "CCompras.tipo_compr, proveedor, " & MNube & "CCompras.numero, vtipoco.codigo, vtipoco.nombre, vtasiva.nombre, " &
                        "round(" & MNube & "CDetall.alicuota,1) having sum(" & MNube & "CDetall.importe)<>0 order by dia, proveedor")
                'Si la longitud del campo NOMBRESUC es mayor a 50, cambio a 255 para incluir la leyenda de Bienes de Uso
                MiCD.Execute("ALTER TABLE " & UID & "ResC1 ALTER COLUMN NOMBRESUC varchar(255)")
                'Facturas C
                MiCD.Execute("Insert into [" & UID & "ResC1] Select DIA, proveedor as NOMBRESUC, " & MNube & "CCompras.tipo_compr as IMPUTACION, " & MNube & "CCompras.numero as NOMBREIMP, " &
                        "null as sucursal, NETO, 0 as TOTAL from " & MNube & "CCompras, vtipoco where " &
                        MNube & "CCompras.tipo_compr=vtipoco.codigo and condicion<>1 and val(left(cstr(subdiario),4))= " & Controla & IIf(ChAño.Checked = True, "", " And Val(Right(CStr(subdiario), 2)) = " & Controlm) & " " & Filtros)
                'Opciones de la grilla de la pestaña 1.
                DGVComp.Columns("DGVCompDIA").Visible = True
                ' Per-voucher layout: the insert above adds each voucher of any other condition as
                ' its own ungrouped row, with its NETO and no rate, so the day, supplier and
                ' number columns are shown.
                DGVComp.Columns("DGVCompProveedor").Visible = True
                DGVComp.Columns("DGVCompImputacion").Visible = False
                DGVComp.Columns("DGVCompNombreImp").Visible = False
                DGVComp.Columns("DGVCompImputacion2").Visible = True
                DGVComp.Columns("DGVCompNombre").Visible = False
                DGVComp.Columns("DGVCompNumero").Visible = True
                ' Column index 0 becomes the sort column for this layout.
                Columna = 0
                '--------------------------------------
            Else
                '------------------------------------Alícuotas
                'Recupero para cada alícuota la base imponible.
                MiCD.Execute("Select '' AS DIA, '' as IMPUTACION, '' as NOMBREIMP, round(" & MNube & "CDetall.alicuota,1) as SUCURSAL, vtasiva.nombre as NOMBRESUC, " &
                        "sum(" & MNube & "CDetall.importe*" & MiSi & "*TC) as NETO, " &
                        "sum(round(" & MNube & "CDetall.importe*(iif(isnull(" & MNube & "CDetall.alicuota),0," &
                        MNube & "CDetall.alicuota)/100)*" & MiSi & "*TC,2)) as TOTAL, " &
                        "iif(sucursal>0,1,0) as TipoDDJJIVA into " & UID & "ResC1 from " &
                        MNube & "CDetall, vtipoco, " & MNube & "CCompras, vtasiva where " & MNube & "CCompras.tipo_compr=vtipoco.codigo and " &
                        MNube & "CCompras.tipo_compr=" & MNube & "CDetall.tipo_compr and " & MNube & "CCompras.numero=" & MNube & "CDetall.numero and " &
                        MNube & "CCompras.cuit=" & MNube & "CDetall.cuit and condicion=1 " & Filtros & " and iif(isnull(alicuota),-1,alicuota)=iif(isnull(tasa),-1,tasa)" &
                        " and val(left(cstr(subdiario),4))=" & Controla & IIf(ChAño.Checked = True, "", " and val(right(cstr(subdiario),2))=" & Controlm) &
                        " group by vtasiva.nombre, round(" & MNube & "CDetall.alicuota,1) having sum(" & MNube & "CDetall.importe)<>0 order by round(" & MNube & "CDetall.alicuota,1)")

                'Si la longitud del campo NOMBRESUC es mayor a 50, cambio a 255 para incluir la leyenda de Bienes de Uso
                MiCD.Execute("ALTER TABLE " & UID & "ResC1 ALTER COLUMN NOMBRESUC varchar(255)")
                'Facturas C
                MiCD.Execute("Insert into [" & UID & "ResC1] Select '' as DIA, '' as IMPUTACION, '' as NOMBREIMP, " &
                       "null as sucursal, 'Operaciones con sujetos exentos, no alcanzados, monotributistas y consumidores finales' as NOMBRESUC, sum(" & MNube & "CCompras.neto) as NETO, " &
                       "0 as TOTAL, 0 as TipoDDJJIVA from " & MNube & "CCompras, vtipoco where " &
                       MNube & "CCompras.tipo_compr=vtipoco.codigo and (condicion=2 or condicion=3)" &
                       " and val(left(cstr(subdiario),4))=" & Controla & IIf(ChAño.Checked = True, "", " and val(right(cstr(subdiario),2))=" & Controlm) &
                         " " & Filtros & " having sum(" & MNube & "CCompras.neto)<>0")
                'Facturas C SIN CF
                MiCD.Execute("Insert into [" & UID & "ResC1] Select '' as DIA, '' as IMPUTACION, '' as NOMBREIMP, " &
                       "null as sucursal, 'Otras compras que no generan Crédito Fiscal' as NOMBRESUC, sum(" & MNube & "CCompras.neto) as NETO, " &
                       "0 as TOTAL, 19 as TipoDDJJIVA from " & MNube & "CCompras, vtipoco where " &
                       MNube & "CCompras.tipo_compr=vtipoco.codigo and condicion=0 and tipo_compr<>'099'" &
                       " and val(left(cstr(subdiario),4))=" & Controla & IIf(ChAño.Checked = True, "", " and val(right(cstr(subdiario),2))=" & Controlm) &
                         " " & Filtros & " having sum(" & MNube & "CCompras.neto)<>0")
                'Comprobantes 099 - No informar en DD.JJ de IVA!
                MiCD.Execute("Insert into [" & UID & "ResC1] Select '' as DIA, '' as IMPUTACION, '' as NOMBREIMP, " &
                      "null as sucursal, 'Comprobantes 099 --> No informar en DD.JJ. de IVA!' as NOMBRESUC, sum(" & MNube & "CCompras.neto) as NETO, " &
                      "0 as TOTAL, 99 as TipoDDJJIVA from " & MNube & "CCompras, vtipoco where " &
                      MNube & "CCompras.tipo_compr=vtipoco.codigo and tipo_compr='099'" &
                      " and val(left(cstr(subdiario),4))=" & Controla & IIf(ChAño.Checked = True, "", " and val(right(cstr(subdiario),2))=" & Controlm) &
                        " " & Filtros & " having sum(" & MNube & "CCompras.neto)<>0")
                ' The per-rate layout records each row's kind in TipoDDJJIVA. Rate rows get 1 when
                ' sucursal is above 0 and 0 otherwise, and the three inserted rows get 0, 19 and
                ' 99. Those inserts use HAVING without GROUP BY, so each one adds a single total
                ' row, or none when its sum is 0. With the DDJJ option, all kind-0 rows are folded
                ' into one summed row.
                If ChAgrupaAlícuotaDDJJ.Checked Then
                    'Agrega Campo TipoDDJJIVA=0 para Opcion con Otros Conceptos con Credito Fiscal
                    MiCD.Execute("Select * into " & UID & "ResC0 from [" & UID & "ResC1]")
                    ' ResC1 is dropped only after its rows were copied to ResC0. It is then
                    ' rebuilt from that copy without the kind-0 rows.
                    MiCD.Execute("Drop table " & UID & "ResC1")
                    'Conservo solo Otros Conceptos con Crédito Fiscal
                    MiCD.Execute("Select * into " & UID & "ResC1 from [" & UID & "ResC0] where TipoDDJJIVA<>0")

                    'Agrego Otros Conceptos con Credito Fiscal
                    MiCD.Execute("Insert into " & UID & "ResC1 Select '' AS DIA, '' as IMPUTACION, '' as NOMBREIMP, " &
                        "null as SUCURSAL, 'Operaciones con sujetos exentos, no alcanzados, monotributistas y consumidores finales' as NOMBRESUC, " &
                        "sum(" & UID & "ResC0.Neto) as NETO, sum(" & UID & "ResC0.Total) as TOTAL, TipoDDJJIVA from " &
                        "[" & UID & "ResC0] where TipoDDJJIVA=0 group by TipoDDJJIVA")
                    ' The summed row groups by TipoDDJJIVA, so nothing is inserted when ResC0 had
                    ' no kind-0 rows. ResC0 serves only this step.
                    MiCD.Execute("Drop table " & UID & "ResC0")

                    ' Once the kind-0 rows are merged, any remaining difference is labelled as
                    ' other concepts with tax credit instead of the import warning.
                    MiItemI = "Operaciones que generan crédito fiscal - Otros Conceptos"
                End If
                'Opciones de la grilla de la pestaña 1.
                DGVComp.Columns("DGVCompDIA").Visible = False
                ' Per-rate layout: of the toggled columns, only DGVCompNombre stays visible.
                DGVComp.Columns("DGVCompProveedor").Visible = False
                DGVComp.Columns("DGVCompImputacion").Visible = False
                DGVComp.Columns("DGVCompNombreImp").Visible = False
                DGVComp.Columns("DGVCompImputacion2").Visible = False
                DGVComp.Columns("DGVCompNombre").Visible = True
                DGVComp.Columns("DGVCompNumero").Visible = False
                ' Column index 3 is the sort column for this layout.
                Columna = 3
                '--------------------------------------
            End If
            '--------------------------------------
            Dim MiRs As DAO.Recordset
            ' Reconciliation: the period's net and VAT are read straight from the vouchers, with
            ' the same Filtros and period, for comparison with the sums in ResC1.
            MiRs = MiCD.OpenRecordset("Select sum(neto), sum(iva_ri) from " & MNube & "CCompras where val(left(cstr(subdiario),4))=" & Controla & IIf(ChAño.Checked = True, "", " and val(right(cstr(subdiario),2))=" & Controlm) &
                " " & Filtros)
            Dim MiSDNCRI As Double = Nulo(MiRs.Fields(0).Value, 0)
            Dim MiSDIVARIC As Double = Nulo(MiRs.Fields(1).Value, 0)
            MiRs.Close()
            ' Net and total of everything now in ResC1, read before any balancing row is added.
            MiRs = MiCD.OpenRecordset("Select sum(neto), sum(total) from " & UID & "ResC1")

            'Si hay dif.de neto o dif.de iva
            If Nulo(MiRs.Fields(0).Value, 0) <> MiSDNCRI Or Nulo(MiRs.Fields(1).Value, 0) <> MiSDIVARIC Then
                ' When either sum differs, one balancing row carries both gaps (source minus
                ' summary), each passed through Invierte before it goes into the SQL. For example,
                ' vouchers with net 1000 and ResC1 with net 950 give 50 for NETO. The constant row
                ' is selected from vtipoco rows with codigo '099', so one row is added for each
                ' such row, and kind 98 marks it.
                MiCD.Execute("Insert into [" & UID & "ResC1] Select '' as DIA, '' as IMPUTACION, '' as NOMBREIMP, " &
                    "null as sucursal, '" & MiItemI & "' as NOMBRESUC, " &
                    Invierte(MiSDNCRI - Nulo(MiRs.Fields(0).Value, 0)) & " as NETO, " &
                    Invierte(MiSDIVARIC - Nulo(MiRs.Fields(1).Value, 0)) & " as TOTAL, 98 as TipoDDJJIVA from vtipoco where codigo='099'")
            End If
            ' MiRs values go into the insert text above, so the recordset is closed only
            ' afterwards. The DAO database is closed before LlenaDGV, which is given StrConexion
            ' instead.
            MiRs.Close()
            MiCD.Close()
            ' The grid reads from the work table. The "where 1=1" lets MiFiltroN1.Resultado be
            ' appended as extra "and" conditions or be left empty.
            MiSql = "Select DIA, IMPUTACION, NOMBREIMP, SUCURSAL, NOMBRESUC, NETO, TOTAL from " & UID & "ResC1 where 1=1 " & MiFiltroN1.Resultado & " order by imputacion"
            LlenaDGV(StrConexion, MiSql, DGVComp, False)
            'Totales pestaña
            Lb1_4.Text = Nulo(DGVComp.DataSource.Tables("table1").Compute("Sum(Neto)", ""), 0)
            Lb1_5.Text = Nulo(DGVComp.DataSource.Tables("table1").Compute("Sum(Total)", ""), 0)
            'Reordeno
            DGVComp.Sort(DGVComp.Columns(Columna), Direccion)
            'Reposiciono
            Try
                ' Same restore as the first tab. A layout change can leave fewer visible rows or
                ' columns, in which case the catch keeps the new position.
                DGVComp.FirstDisplayedCell = DGVComp.Item(TempInt1, TempInt2)
                DGVComp.CurrentCell = DGVComp.Item(TempInt3, TempInt4)
            Catch
            End Try
            '------------------
        ElseIf SSTab1.SelectedIndex = 2 Then
            'Pestaña 2
            If DGVPerc.CurrentCell IsNot Nothing And DGVPerc.FirstDisplayedCell IsNot Nothing Then
                TempInt1 = DGVPerc.FirstDisplayedCell.ColumnIndex
                TempInt2 = DGVPerc.FirstDisplayedCell.RowIndex
                TempInt3 = DGVPerc.CurrentCell.ColumnIndex
                TempInt4 = DGVPerc.CurrentCell.RowIndex
            End If
            ' Jurisdiction code and description, joined as "code- detail". The same expression
            ' serves as the SUCURSAL column, a group key and the sort order.
            Dim MiDetalleJuris As String = "jurisdiccion+'- '+detalle"
            Dim MiSelect As String
            Dim MiAgrupa As String, MiCampos1 As String, MiCampos2 As String, MiCampos3 As String, MiCampos4 As String, MiCampos5 As String
            ' Reuses the sign factor with the CDetall prefix replaced by CCompras, because this
            ' query has no detail table. The sign therefore comes from the voucher's own type.
            MiSelect = "sum(" & MNube & "cperciibb.importe*" & Replace(MiSi, MNube & "CDetall", MNube & "CCompras") & ")"
            ' Ungrouped, each voucher and jurisdiction forms a row carrying its gross amount.
            ' Grouped by jurisdiction, the voucher fields become constant '', the supplier column
            ' shows Detalle and bruto becomes 0, so rows collapse per jurisdiction and detail.
            If ChAgrupaJur.Checked = False Then
                MiAgrupa = "iif(1=1,DIA,'')"
                MiCampos1 = MNube & "CCompras.tipo_compr"
                MiCampos2 = "Proveedor"
                MiCampos3 = MNube & "CCompras.numero"
                MiCampos4 = MNube & "CCompras.cuit"
                MiCampos5 = "sum(bruto)"
                DGVPerc.Columns("DGVPercDia").Visible = True
                DGVPerc.Columns("DGVPercProveedor").Visible = True
                DGVPerc.Columns("DGVPercImputacion").Visible = False
                DGVPerc.Columns("DGVPercNumero").Visible = True
                Columna = 0
            Else
                MiAgrupa = "iif(1=1,'','')"
                MiCampos1 = "iif(1=1,'','')"
                MiCampos2 = "Detalle"
                MiCampos3 = "iif(1=1,'','')"
                MiCampos4 = "iif(1=1,'','')"
                MiCampos5 = "sum(0)"
                DGVPerc.Columns("DGVPercDia").Visible = False
                DGVPerc.Columns("DGVPercProveedor").Visible = False
                DGVPerc.Columns("DGVPercImputacion").Visible = False
                DGVPerc.Columns("DGVPercNumero").Visible = False
                Columna = 3
            End If
            ' Header tags receive the expressions chosen above, so they match the query for either
            ' grouping.
            DGVPerc.Columns("DGVPercDia").HeaderCell.Tag = MiAgrupa
            DGVPerc.Columns("DGVPercImputacion").HeaderCell.Tag = MiCampos1
            DGVPerc.Columns("DGVPercProveedor").HeaderCell.Tag = MiCampos2
            DGVPerc.Columns("DGVPercNumero").HeaderCell.Tag = MiCampos3
            DGVPerc.Columns("DGVPercSucursal").HeaderCell.Tag = MiDetalleJuris
            DGVPerc.Columns("DGVPercTotal").HeaderCell.Tag = MiSelect
            DGVPerc.Columns("DGVPerCCuit").HeaderCell.Tag = MiCampos4
            DGVPerc.Columns("DGVPercBruto").HeaderCell.Tag = MiCampos5
            ' Sums percepciones per group. A jurisdiction matches its dgr row, except that '913'
            ' is matched to the dgr row whose code is three spaces. HAVING drops groups that net
            ' to 0. MiFiltroN2.Resultado follows that HAVING, so it must be empty or extend it.
            MiSql = "Select " & MiAgrupa & " as DIA, " & MiCampos2 & " as NOMBRESUC, " & MiCampos1 & " as IMPUTACION, " & MiCampos3 & " as NOMBREIMP, " & MiDetalleJuris & " as SUCURSAL, " &
                MiSelect & " as TOTAL, " & MiCampos4 & " as cuit, " & MiCampos5 & " as bruto from " &
                MNube & "CPercIIBB, dgr, " & MNube & "CCompras" &
                " where " & MNube & "CCompras.tipo_compr=" & MNube & "cperciibb.tipo_compr and " & MNube & "CCompras.numero=" & MNube & "cperciibb.numero and " &
                MNube & "CCompras.cuit=" & MNube & "cperciibb.cuit and (" & MNube & "cperciibb.jurisdiccion=dgr.codigo or (dgr.codigo='   ' and " & MNube & "cperciibb.jurisdiccion='913')" &
                ") " & Filtros &
                " and val(left(cstr(subdiario),4))=" & Controla & IIf(ChAño.Checked = True, "", " and val(right(cstr(subdiario),2))=" & Controlm) &
                " group by " & MiAgrupa & ", " & MiCampos2 & ", " & MiCampos1 & ", " & MiCampos4 & ", " & MiCampos3 & ", " & MiDetalleJuris & " having sum(" & MNube & "cperciibb.importe)<>0 " & MiFiltroN2.Resultado &
                " order by " & MiDetalleJuris
            ' This tab shows only the percepción total in its footer.
            LlenaDGV(StrConexion, MiSql, DGVPerc, False)
            'Totales pestaña
            Lb1_9.Text = Nulo(DGVPerc.DataSource.Tables("table1").Compute("Sum(Total)", ""), 0)
            'Reordeno
            DGVPerc.Sort(DGVPerc.Columns(Columna), Direccion)
            'Reposiciono
            Try
                DGVPerc.FirstDisplayedCell = DGVPerc.Item(TempInt1, TempInt2)
                DGVPerc.CurrentCell = DGVPerc.Item(TempInt3, TempInt4)
            Catch
            End Try
            '------------------
        Else
            'Pestaña 3
            If DGVP.CurrentCell IsNot Nothing And DGVP.FirstDisplayedCell IsNot Nothing Then
                TempInt1 = DGVP.FirstDisplayedCell.ColumnIndex
                TempInt2 = DGVP.FirstDisplayedCell.RowIndex
                TempInt3 = DGVP.CurrentCell.ColumnIndex
                TempInt4 = DGVP.CurrentCell.RowIndex
            End If
            ' Payments per account. The period comes from the year and month of fecha_pago rather
            ' than from subdiario, and Filtros is not applied. NETO subtracts the four
            ' withholdings from pagos. MiFiltroN3.Resultado sits after GROUP BY.
            MiSql = "Select imputac as IMPUTACION, FImppag.nombre as NOMBREIMP, '' as SUCURSAL, '' as NOMBRESUC, sum(pagos-iva-gcias-ibrutos-sijp) as NETO, " &
                "sum(pagos) as TOTAL from " & MNube & "CPagos, FImppag where imputac=FImppag.codigo and year(fecha_pago)=" & Controla &
                IIf(ChAño.Checked = True, "", " and month(fecha_pago)=" & Controlm) & " group by imputac, FImppag.nombre " & MiFiltroN3.Resultado & " order by imputac"
            LlenaDGV(StrConexion, MiSql, DGVP, False)
            'Totales pestaña
            Lb1_2.Text = Nulo(DGVP.DataSource.Tables("table1").Compute("Sum(Neto)", ""), 0)
            Lb1_3.Text = Nulo(DGVP.DataSource.Tables("table1").Compute("Sum(Total)", ""), 0)
            'Reordeno
            DGVP.Sort(DGVP.Columns(Columna), Direccion)
            'Reposiciono
            Try
                DGVP.FirstDisplayedCell = DGVP.Item(TempInt1, TempInt2)
                DGVP.CurrentCell = DGVP.Item(TempInt3, TempInt4)
            Catch
            End Try
            '------------------
        End If
        'Reajusto anchos de columna.
        ResumenCompras_Resize(Nothing, New EventArgs())
        ' Columns are refitted first by calling the resize handler directly, then AjustaTx places
        ' the total labels under the refitted columns. In the other order, the labels would be
        ' placed against the old widths.
        AjustaTx()
        ' Runs after every reload, whichever tab was filled.
        HabilitaControles()
    End Sub


End Class
