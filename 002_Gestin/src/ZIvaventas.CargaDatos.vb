' Loads either sales records or quotations into the grid DGV through an OLE DB query, and handles
' the toolbar actions that act on that grid. GetData builds MiSql from the form's Tag, the period
' check boxes and the filter strings, and saves the scroll and current cell. DataAdapter_Work then
' runs MiSql on a BackgroundWorker. On completion the DataSet is bound, sorted and totalled, the
' buttons are set by HabilitaControles, and the saved position is restored. A new load cancels a
' running one through the shared Cancelled flag, and the print handler reruns the last MiSql.
Imports System.ComponentModel
Imports DAO.OleDb
Partial Friend Class ZIvaventas
    Inherits System.Windows.Forms.Form

    Public WithEvents _Tlb_C As ToolStripButton

    ''' <summary>
    ''' Chooses the action by the clicked item's position in its own owner's Items, so reordering
    ''' the toolbar changes the behaviour. Positions 3 and 5 do nothing here.
    ''' </summary>
    Private Sub Tlb_Impresion(Sender As Object, e As System.EventArgs) _
            Handles _Tlb_Impresion0.Click, _Tlb_Impresion1.Click, _Tlb_Impresion2.Click, _Tlb_Impresion3.Click, _Tlb_Impresion4.Click, _Tlb_Impresion5.Click
        Cursor.Current = Cursors.WaitCursor
        Dim i As ToolStripItem = CType(Sender, System.Windows.Forms.ToolStripItem), DSGrilla As DataSet, DA As OleDbDataAdapter

        Select Case i.Owner.Items.IndexOf(i)
            Case 0, 1, 2
                ' Position 1 sets GoPr to 1 and position 2 sets it to -1; position 0 leaves GoPr
                ' as it was.
                If i.Owner.Items.IndexOf(i) = 1 Then GoPr = 1
                If i.Owner.Items.IndexOf(i) = 2 Then GoPr = -1
                DSGrilla = New DataSet
                ' The report runs MiSql again, so it prints whatever query GetData built last,
                ' with the same period and filters as the grid.
                DA = New OleDbDataAdapter(MiSql, StrConexion)
                DA.Fill(DSGrilla, "Clientes")
                ' A combo's label prefix is added only when an entry other than the first is
                ' selected. The sort column and order come from the grid, which RunWorkerCompleted
                ' sorts on every load.
                ImprimeRep(IIf(Me.Tag = "Presup", "Presupuestos emitidos ", "Subdiario de ventas ") & Controlt & " (" & Usuario & ")", "ReportIvaCompras.rdlc", DSGrilla, True, True, IIf(CbImp.SelectedIndex > 0, "Imputación=", "") & Trim(CbImp.Text) & " | " & IIf(CbSuc.SelectedIndex > 0, "Sucursal=", "") & Trim(CbSuc.Text) & " | " & IIf(CbVen.SelectedIndex > 0, "Vendedor=", "") & Trim(CbVen.Text) & " | " & StB.Items(0).Text, StB.Items(1).Text, DGV.SortedColumn.DataPropertyName, CByte(DGV.SortOrder), GoPr, Me, Controlt, "", "", "", Usuario, "", True, "")
            Case 4 'Exporta grilla a Excel
                ExpExcel(DGV, ToolTip1)
            Case 6
                CopiaPantalla(Me, ToolTip1, Tlb)
            Case 7
                ImprimePantalla(Me, True, True)

        End Select
    End Sub

    Private Sub Tlb_Busqueda(sender As Object, e As System.EventArgs) _
            Handles _Tlb_Busqueda0.Click, _Tlb_Busqueda1.Click
        Cursor.Current = Cursors.WaitCursor
        Dim I As ToolStripItem = CType(sender, System.Windows.Forms.ToolStripItem)
        Select Case I.Owner.Items.IndexOf(I)
            Case 0
                ' Both cases call Buscado, and the IIf passes True for position 0 and False for
                ' position 1.
                MiBusca = Buscado(DGV, (IIf(I.Owner.Items.IndexOf(I) = 0, True, False)), _Tlb_Busqueda, ToolTip1)
            Case 1
                MiBusca = Buscado(DGV, (IIf(I.Owner.Items.IndexOf(I) = 0, True, False)), _Tlb_Busqueda, ToolTip1)
            Case Else
                Return
        End Select
    End Sub

    Private Sub Tlb_Info(sender As Object, e As System.EventArgs) _
            Handles _Tlb_Info0.Click, _Tlb_Info1.Click
        Cursor.Current = Cursors.WaitCursor
        Dim i As ToolStripItem = CType(sender, System.Windows.Forms.ToolStripItem)

        Select Case i.Owner.Items.IndexOf(i)
            Case 0
                ' Rows with a zero DGVBruto open nothing. Otherwise the row key goes to the dialog
                ' through Principal.Tag: "Pr" in quotation mode or "Co" otherwise, followed by
                ' date, CUIT, voucher type, number and formatted gross.
                If DGV("DGVBruto", DGV.CurrentRow.Index).Value <> 0 Then
                    If Me.Tag = "Presup" Then
                        Principal.Tag = "Pr" + DGV("DGVDia", DGV.CurrentRow.Index).Value + DGV("DGVCuit", DGV.CurrentRow.Index).Value + DGV("DGVTipoCompr", DGV.CurrentRow.Index).Value + DGV("DGVNumero", DGV.CurrentRow.Index).Value + DGV("DGVBruto", DGV.CurrentRow.Index).FormattedValue
                    Else
                        Principal.Tag = "Co" + DGV("DGVDia", DGV.CurrentRow.Index).Value + DGV("DGVCuit", DGV.CurrentRow.Index).Value + DGV("DGVTipoCompr", DGV.CurrentRow.Index).Value + DGV("DGVNumero", DGV.CurrentRow.Index).Value + DGV("DGVBruto", DGV.CurrentRow.Index).FormattedValue
                    End If
                    ZInfoVentas.ShowDialog()
                End If
            Case 1
                ' Position 1 passes "OC" with the current row's CUIT, date and formatted gross to
                ' LlamaInfoProv, whatever the gross value.
                LlamaInfoProv("OC", DGV("DGVCuit", DGV.CurrentRow.Index).Value, DGV("DGVDia", DGV.CurrentRow.Index).Value, DGV("DGVBruto", DGV.CurrentRow.Index).FormattedValue, 0)
        End Select
    End Sub

    ''' <summary>
    ''' Sets which toolbar buttons are enabled for grid row Fila; the add button always follows
    ''' ReCierre.
    ''' </summary>
    Private Sub HabilitaControles(Fila As Integer)
        _Tlb_A.Enabled = ReCierre
        ' With an empty grid the row buttons are disabled. The filter button is left as it was
        ' while MiFiltroN.Resultado or Filtros holds text, so an active filter can still be
        ' changed.
        If DGV.Rows.Count = 0 Then
            _Tlb_C.Enabled = False
            _Tlb_M.Enabled = False
            _Tlb_B.Enabled = False
            _Tlb_Anula.Enabled = False
            _Tlb_Info.Enabled = False
            If MiFiltroN.Resultado & Filtros = "" Then _Tlb_Filtro.Enabled = False
            _Tlb_Busqueda.Enabled = False
            _Tlb_Impresion3.Enabled = False
            _Tlb_SendFact.Enabled = False
            _Tlb_AfipFact.Enabled = False
            TlbFacturar.Enabled = False
            TlbRemitir.Enabled = False
        Else
            _Tlb_C.Enabled = True
            ' A zero-gross row allows only deletion, and only when ReCierre allows it.
            If DGV("DGVBruto", Fila).Value = 0 Then
                _Tlb_M.Enabled = False
                _Tlb_B.Enabled = ReCierre
                _Tlb_Anula.Enabled = False
                _Tlb_Info.Enabled = False
                _Tlb_SendFact.Enabled = False
            Else
                ' Looks for the number's first four characters as a whole element of MiMatrizRECE.
                ' Wrapping the joined list and the candidate in vbNullChar stops partial matches.
                ' With elements "0002" and "0010", a number starting "0010" matches, but "001"
                ' would not.
                If InStr(1, vbNullChar & Join(MiMatrizRECE, vbNullChar) & vbNullChar, vbNullChar & Strings.Left(NulltoNada(DGV("DGVNumero", Fila).Value), 4) & vbNullChar) > 0 Then
                    _Tlb_M.Enabled = True
                    ' An empty DGVCAE allows deletion; once it has a value, only Super may delete.
                    If NulltoNada(DGV("DGVCAE", Fila).Value) = "" Then      'CUANDO ESTA CONFIRMADO LO GRABO si es "" = CONFIRMADO Y NO GRABADO
                        _Tlb_B.Enabled = True
                    Else
                        _Tlb_B.Enabled = IIf(Super, True, False)            'Super user
                    End If
                    _Tlb_Anula.Enabled = False
                    _Tlb_Info.Enabled = Liberado
                    _Tlb_SendFact.Enabled = True
                Else
                    _Tlb_M.Enabled = True
                    _Tlb_B.Enabled = ReCierre
                    If Me.Tag = "Presup" Then
                        _Tlb_Anula.Enabled = False
                    Else
                        _Tlb_Anula.Enabled = ReCierre
                    End If
                    _Tlb_Info.Enabled = Liberado
                    _Tlb_SendFact.Enabled = True
                End If
            End If
            _Tlb_Filtro.Enabled = True
            _Tlb_Busqueda.Enabled = True
            _Tlb_Impresion3.Enabled = Liberado
            ' The AFIP button stays off when RECE is 0; otherwise it follows Liberado.
            _Tlb_AfipFact.Enabled = IIf(RECE = 0, False, Liberado)
            If Me.Tag = "Presup" Or Me.Tag = "PresupF" Then
                ' With ChTodos checked, rows dated on or before Limited cannot be deleted.
                If ChTodos.CheckState Then If Not CDate(DGV("DGVDia", Fila).Value) > Limited Then _Tlb_B.Enabled = False
                ' While DGVFactura is blank, remitting depends on Remitos being positive and
                ' invoicing is enabled. Once it holds text, remit, invoice and delete are all
                ' disabled.
                If Trim(DGV("DGVFactura", Fila).Value.ToString) = "" Then
                    If Remitos > 0 Then
                        If DGV.Rows.Count = 0 Then
                            TlbRemitir.Enabled = False
                        Else
                            TlbRemitir.Enabled = True
                        End If
                    Else
                        TlbRemitir.Enabled = False
                    End If
                    If DGV.Rows.Count = 0 Then
                        TlbFacturar.Enabled = False
                    Else
                        TlbFacturar.Enabled = True
                    End If
                Else
                    TlbRemitir.Enabled = False
                    TlbFacturar.Enabled = False
                    _Tlb_B.Enabled = False
                End If
            Else
                ' In sales mode with ChTodos checked, rows whose DGVSubdiario is at or below
                ' Limite cannot be deleted or annulled.
                If (ChTodos.Checked And DGV("DGVSubdiario", Fila).Value <= Limite) Then
                    _Tlb_B.Enabled = False
                    _Tlb_Anula.Enabled = False
                End If
            End If
        End If
    End Sub
    Sub GetData()
        Dim MiUn As String, NetoME As String, BrutoME As String

        ' y1/x1 keep the first displayed cell and y2/x2 the current cell as column/row, so
        ' RunWorkerCompleted can restore them after rebinding.
        If DGV.CurrentCell IsNot Nothing And DGV.FirstDisplayedCell IsNot Nothing Then
            y1 = DGV.FirstDisplayedCell.ColumnIndex
            x1 = DGV.FirstDisplayedCell.RowIndex
            y2 = DGV.CurrentCell.ColumnIndex
            x2 = DGV.CurrentCell.RowIndex
        End If


        If Me.Tag = "Presup" Or Me.Tag = "PresupF" Then
            ' Each column's HeaderCell.Tag receives the SQL expression behind that column.
            DGV.Columns("DGVTipoCompr").HeaderCell.Tag = "tipo_compr"
            DGV.Columns("DGVNumero").HeaderCell.Tag = "vpresup.numero"
            ' C1 is 1 when moneda is 0; otherwise it is abs(neto / sum of detail importe). NetoME
            ' and BrutoME are Null when C1 is 1. Example: neto 1000 with detail importes summing
            ' to 10 gives C1 100 and NetoME 10.
            MiUn = "iif(moneda=0,1,abs(neto/sum(importe)))"
            NetoME = "iif(" + MiUn + "=1,Null,Neto/" + MiUn + ")"
            BrutoME = "iif(" + MiUn + "=1,Null,Bruto/" + MiUn + ")"
            DGV.Columns("DGVC1").HeaderCell.Tag = MiUn
            DGV.Columns("DGVNetoME").HeaderCell.Tag = NetoME
            DGV.Columns("DGVBrutoME").HeaderCell.Tag = BrutoME
            ' SUBDIARIO is built from the date as the year followed by two month digits; month 3
            ' becomes '03' through right('0'+'3',2). ChTodos drops the period test, and ChAño
            ' keeps only the year. Filtros goes before GROUP BY and MiFiltroN.Resultado after it.
            MiSql = "Select val(cstr(year(dia))+right('0'+cstr(month(dia)),2)) as SUBDIARIO, '00' as TIPO_COMPR, '' as VtoCAE, CUIT, DIA, PROVEEDOR, " & MNube & "VPresup.numero as NUMERO, IMPUTACION, SUCURSAL, VENDE, NETO, IVA_RI, IVA_PERC, IB_PERC, GCIA_PERC, OTROS_PERC, BRUTO, Moneda, iif(moneda=0,1,abs(neto/sum(importe))) as C1, iif(C1=1,Null,Neto/C1) as NetoME, iif(C1=1,Null,Bruto/C1) as BrutoME, Status, Factura, DescCl, DescOp " &
                "from " & MNube & "VPresup left join " & MNube & "VPresupDet on " & MNube & "VPresup.numero=" & MNube & "VPresupdet.numero " &
                "where 1=1" & IIf(ChTodos.CheckState, "", IIf(ChAño.Checked, "", " and month(dia)=" & Controlm) & " and year(dia)=" & Controla) & Filtros & " group by cuit, dia, proveedor, " & MNube & "VPresup.numero, imputacion, sucursal, vende, neto, iva_ri, iva_perc, ib_perc, GCIA_PERC, otros_perc, bruto, moneda, status, factura, DescCl, DescOp " &
                "" & MiFiltroN.Resultado & " order by " & MNube & "VPresup.numero"
        Else
            DGV.Columns("DGVTipoCompr").HeaderCell.Tag = MNube & "vventas.tipo_compr"
            DGV.Columns("DGVNumero").HeaderCell.Tag = MNube & "vventas.numero"

            ' For the listed tipo_compr codes, the factor divides neto+iva_ri instead of neto by
            ' the detail sum.
            MiUn = "iif(moneda=0,1,abs(iif(" & MNube & "vventas.tipo_compr IN ('006','007','008','009','018','040','061','064','080','082','083','110','113','116','206','207','208'),neto+iva_ri,neto)/sum(importe)))"
            NetoME = "iif(" + MiUn + "=1,Null,Neto/" + MiUn + ")"
            BrutoME = "iif(" + MiUn + "=1,Null,Bruto/" + MiUn + ")"
            DGV.Columns("DGVC1").HeaderCell.Tag = MiUn
            DGV.Columns("DGVNetoME").HeaderCell.Tag = NetoME
            DGV.Columns("DGVBrutoME").HeaderCell.Tag = BrutoME

            ' Year and month are read from SUBDIARIO's first four and last two digits. CAE and
            ' VtoCAE are selected and grouped only when RECE is 1; otherwise VtoCAE is blank.
            ' Detail lines join on both number and tipo_compr.
            MiSql = "Select DIA, PROVEEDOR, " & MNube & "vventas.tipo_compr as TIPO_COMPR, " & MNube & "vventas.numero as NUMERO, IMPUTACION, SUCURSAL, VENDE, NETO, IVA_RI, IVA_PERC, IB_PERC, GCIA_PERC, OTROS_PERC, BRUTO, CUOTAS, GRACIA, LAPSO, Moneda, " & MiUn & " As C1, " & NetoME & " As NetoME, " & BrutoME & " As BrutoME, CUIT, SUBDIARIO" &
                     IIf(RECE <> 1, ", '' as VtoCAE", ", CAE, VtoCAE") & " from " & MNube & "VVentas left join " & MNube & "VDetall on " & MNube & "vventas.numero=" & MNube & "vdetall.numero and " & MNube & "vventas.tipo_compr=" & MNube & "vdetall.tipo_compr " &
                     "where 1=1 " & IIf(ChTodos.CheckState, "", " and val(left(cstr(subdiario),4))=" & CInt(Controla) & IIf(ChAño.Checked, "", " and val(right(cstr(subdiario),2))=" & Controlm)) & Filtros &
                     " group by subdiario, cuit, dia, proveedor, " & MNube & "vventas.tipo_compr, " & MNube & "vventas.numero, imputacion, sucursal, vende, neto, iva_ri, iva_perc, ib_perc, gcia_perc, otros_perc, bruto, cuotas, gracia, lapso, moneda" &
                     IIf(RECE <> 1, "", ", CAE, VtoCAE ") & MiFiltroN.Resultado &
                     " order by " & MNube & "vventas.tipo_compr, " & MNube & "vventas.numero"

        End If
        ' The query runs asynchronously, so AjustaTx positions the total labels before the new
        ' rows arrive.
        DataAdapter_Work()
        AjustaTx()
    End Sub

    ''' <summary>
    ''' Aligns labels Lb1_0 to Lb1_6 with their amount columns through UbicaTx.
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


    Private Sub CopiarTSM_Click(sender As Object, e As EventArgs) Handles CopiarTSM.Click
        CopiaCeldasDGV(Me.ActiveControl)
    End Sub

    Private Sub TsbExpande_Click(sender As Object, e As EventArgs) Handles TsbExpande.Click
        ExpandeGrids(Me, DGV, TsbExpande)
    End Sub

    ''' <summary>
    ''' A still-busy worker is flagged through Cancelled. Messages are then pumped until PicLoading
    ''' is hidden, which RunWorkerCompleted does, before the flag is cleared and a fresh worker
    ''' starts.
    ''' </summary>
    Private Sub DataAdapter_Work()
        If IsNothing(BGWData) = False Then
            If BGWData.IsBusy Then
                Cancelled = True
                While Me.PicLoading.Visible
                    Application.DoEvents()
                End While
            End If
        End If
        CartelLoading(PicLoading, DGV)
        Cancelled = False
        BGWData = New BackgroundWorker
        AddHandler BGWData.DoWork, AddressOf BGWData_DoWork
        AddHandler BGWData.RunWorkerCompleted, AddressOf BGWData_RunWorkerCompleted
        BGWData.RunWorkerAsync()
    End Sub
    ''' <summary>
    ''' Runs on the worker thread and fills a new DataSet whose table1 RowChanged hook lets a
    ''' cancellation abort Fill partway through.
    ''' </summary>
    Private Sub BGWData_DoWork(sender As Object, e As DoWorkEventArgs)

        Dim DSGrilla As New DataSet, DataAdapter As New OleDbDataAdapter(MiSql, StrConexion)
        DSGrilla.Tables.Add("table1")
        AddHandler DSGrilla.Tables("table1").RowChanged, New DataRowChangeEventHandler(AddressOf Data_rowchanged)
        Try
            DataAdapter.Fill(DSGrilla, "table1")
        Catch Ex As System.Exception
            'Sólo cuando se cancela la consulta
            If Not Cancelled Then Throw
            DSGrilla.Clear()
            ' A cancelled Fill ends with an empty grid. Other failures reach RunWorkerCompleted.
            ' The flag is cleared so the next load runs normally.
            Cancelled = False
        End Try
        ' Grids that already have columns keep them instead of generating new ones from the
        ' result.
        If DGV.ColumnCount > 0 Then DGV.AutoGenerateColumns = False Else DGV.AutoGenerateColumns = True
        DataAdapter.Dispose()
        e.Result = DSGrilla
    End Sub

    Private Sub Data_rowchanged(sender As Object, e As DataRowChangeEventArgs)
        ' Throws on the first committed row after Cancelled is set, which ends Fill in the catch
        ' block of BGWData_DoWork.
        If Cancelled And e.Action = DataRowAction.Commit Then
            Throw New Exception("Cancelled")
        End If
    End Sub
    Private Sub BGWData_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs)
        ' On error the loading picture is hidden and the message shown, and the grid keeps its
        ' previous data.
        If e.Error IsNot Nothing Then
            PicLoading.Visible = False
            MsgBox(e.Error.Message, MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' Binding happens only while the form can take focus or is visible.
        If Me.CanFocus Or Me.Visible Then
            ' Mono sorts a bound column only when its DataPropertyName has the exact case of the field.
            For Each Col As DataGridViewColumn In DGV.Columns
                If e.Result.Tables("table1").Columns.Contains(Col.DataPropertyName) Then Col.DataPropertyName = e.Result.Tables("table1").Columns(Col.DataPropertyName).ColumnName
            Next
            DGV.DataSource = e.Result
            DGV.DataMember = "table1"
            ' Reapplies the sort in Columna and Direccion, which the print handler later reads
            ' back from the grid.
            DGV.Sort(DGV.Columns(Columna), Direccion)
            CalculaTotales()
            ' Without a current row, index 0 is passed; with an empty grid HabilitaControles reads
            ' no row.
            If IsNothing(DGV.CurrentRow) Then HabilitaControles(0) Else HabilitaControles(DGV.CurrentRow.Index)
            StB.Items(2).Text = "Total: " & DGV.RowCount & " registros"
            PicLoading.Visible = False
            ' Saved coordinates can point past the new row count, and the resulting exception is
            ' ignored, so the grid keeps its default position.
            Try
                DGV.FirstDisplayedCell = DGV.Item(y1, x1)
                DGV.CurrentCell = DGV.Item(y2, x2)
            Catch Ex As System.Exception
            End Try
        End If
    End Sub


End Class
