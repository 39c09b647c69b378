' Drives a five-tab sales summary form, where each tab has its own grid: DGV, DGVA, DGVComp,
' DGVPerc and DGVP. Each tab also has its own filter object (MiFiltroN to MiFiltroN4) and search
' object (MiBusca to MiBusca4). SSTab1.SelectedIndex is the shared state that every handler reads
' to pick the grid, the filter and search objects, and the report layout. On a tab change, GetData
' runs only when that tab's condition text differs from its UltimasCondiciones field; the handler
' then fills the three status bar items and shows only the toolbar controls for that tab. The
' toolbar handlers dispatch on the clicked item's position in its strip, and the print path
' reloads data before querying it again for the report.
Partial Friend Class ZResumenVentas
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Columna is 5 on tab index 2 and 0 on every other tab, and it is set before Refresh and
    ''' GetData run.
    ''' </summary>
    Public Sub SSTab1_SelectedIndexChanged(Sender As Object, e As EventArgs) Handles SSTab1.SelectedIndexChanged
        Cursor.Current = Cursors.WaitCursor
        Select Case SSTab1.SelectedIndex
            Case 2
                Columna = 5
            Case Else
                Columna = 0
        End Select
        Refresh()
        Select Case SSTab1.SelectedIndex
            Case 0
                ' The condition text joins the grouping checkboxes as Boolean text with the
                ' period, which is Controla when ChAño is checked and Controlt otherwise. For
                ' example, Imp checked, Suc unchecked, Ven checked and ChAño unchecked give
                ' "TrueFalseTrue" followed by Controlt. When the text is unchanged, returning to
                ' the tab keeps its rows without a query.
                If UltimasCondiciones0 <> (ChAgrupaImp.Checked & ChAgrupaSuc.Checked & ChAgrupaVen.Checked) + IIf(ChAño.Checked, CStr(Controla), Controlt) Then
                    GetData()
                    UltimasCondiciones0 = (ChAgrupaImp.Checked & ChAgrupaSuc.Checked & ChAgrupaVen.Checked) + IIf(ChAño.Checked, CStr(Controla), Controlt)
                End If
                ' The status bar holds the filter text in item 0, the sorted column's header in
                ' item 1 (with " (descendente)" added unless the order is Ascending), and the row
                ' count in item 2.
                StB.Items(0).Text = MiFiltroN.TextoFiltro
                StB.Items(1).Text = "Orden: " & DGV.SortedColumn.HeaderText & IIf(DGV.SortOrder = SortOrder.Ascending, "", " (descendente)")
                StB.Items(2).Text = "Total: " & DGV.RowCount & " registros"
                DGV.Focus()
            Case 1
                ' The article tab's key also includes the CbImp text, so choosing another entry
                ' there forces a reload on the next visit.
                If UltimasCondiciones1 <> (CbImp.Text & Check1.Checked & Option3.Checked & Option7_0.Checked) + IIf(ChAño.Checked, CStr(Controla), Controlt) Then
                    GetData()
                    UltimasCondiciones1 = (CbImp.Text & Check1.Checked & Option3.Checked & Option7_0.Checked) + IIf(ChAño.Checked, CStr(Controla), Controlt)
                End If
                StB.Items(0).Text = MiFiltroN1.TextoFiltro
                StB.Items(1).Text = "Orden: " & DGVA.SortedColumn.HeaderText & IIf(DGVA.SortOrder = SortOrder.Ascending, "", " (descendente)")
                StB.Items(2).Text = "Total: " & DGVA.RowCount & " registros"
                DGVA.Focus()
            Case 2
                If UltimasCondiciones2 <> (ChAgrupaTipo.Checked & ChAgrupaNro.Checked & ChAgrupaAlícuota.Checked) + IIf(ChAño.Checked, CStr(Controla), Controlt) Then
                    GetData()
                    UltimasCondiciones2 = (ChAgrupaTipo.Checked & ChAgrupaNro.Checked & ChAgrupaAlícuota.Checked) + IIf(ChAño.Checked, CStr(Controla), Controlt)
                End If
                StB.Items(0).Text = MiFiltroN2.TextoFiltro
                StB.Items(1).Text = "Orden: " & DGVComp.SortedColumn.HeaderText & IIf(DGVComp.SortOrder = SortOrder.Ascending, "", " (descendente)")
                StB.Items(2).Text = "Total: " & DGVComp.RowCount & " registros"
                DGVComp.Focus()
            Case 3
                ' The jurisdiction tab depends only on ChAgrupaJur and the period, and the last
                ' tab's key further down depends only on the period.
                If UltimasCondiciones3 <> CStr(ChAgrupaJur.Checked) + IIf(ChAño.Checked, CStr(Controla), Controlt) Then
                    GetData()
                    UltimasCondiciones3 = CStr(ChAgrupaJur.Checked) + IIf(ChAño.Checked, CStr(Controla), Controlt)
                End If
                StB.Items(0).Text = MiFiltroN3.TextoFiltro
                StB.Items(1).Text = "Orden: " & DGVPerc.SortedColumn.HeaderText & IIf(DGVPerc.SortOrder = SortOrder.Ascending, "", " (descendente)")
                StB.Items(2).Text = "Total: " & DGVPerc.RowCount & " registros"
                DGVPerc.Focus()
            Case 4
                If UltimasCondiciones4 <> IIf(ChAño.Checked, CStr(Controla), Controlt) Then
                    GetData()
                    UltimasCondiciones4 = IIf(ChAño.Checked, CStr(Controla), Controlt)
                End If
                StB.Items(0).Text = MiFiltroN4.TextoFiltro
                StB.Items(1).Text = "Orden: " & DGVP.SortedColumn.HeaderText & IIf(DGVP.SortOrder = SortOrder.Ascending, "", " (descendente)")
                StB.Items(2).Text = "Total: " & DGVP.RowCount & " registros"
                DGVP.Focus()
        End Select
        ' The CbImp, CbSuc and CbVen combos are hidden on tabs 3 and 4. Each set of grouping
        ' checkboxes, with its separator, is shown only on the tab whose condition key or grouping
        ' it belongs to.
        CbImp.Visible = IIf(SSTab1.SelectedIndex = 3 Or SSTab1.SelectedIndex = 4, False, True)
        CbSuc.Visible = IIf(SSTab1.SelectedIndex = 3 Or SSTab1.SelectedIndex = 4, False, True)
        CbVen.Visible = IIf(SSTab1.SelectedIndex = 3 Or SSTab1.SelectedIndex = 4, False, True)
        ChAgrupaImp.Visible = IIf(SSTab1.SelectedIndex = 0, True, False)
        ChAgrupaSuc.Visible = IIf(SSTab1.SelectedIndex = 0, True, False)
        ChAgrupaVen.Visible = IIf(SSTab1.SelectedIndex = 0, True, False)
        TsSep3.Visible = IIf(SSTab1.SelectedIndex = 0, True, False)
        ChAgrupaTipo.Visible = IIf(SSTab1.SelectedIndex = 2, True, False)
        ChAgrupaNro.Visible = IIf(SSTab1.SelectedIndex = 2, True, False)
        ChAgrupaAlícuota.Visible = IIf(SSTab1.SelectedIndex = 2, True, False)
        ChAgrupaAlícuotaActividad.Visible = IIf(SSTab1.SelectedIndex = 2, True, False)
        ChAgrupaActividadIIBB.Visible = IIf(SSTab1.SelectedIndex = 2, True, False)
        TsSep1.Visible = IIf(SSTab1.SelectedIndex = 2, True, False)
        ChAgrupaJur.Visible = IIf(SSTab1.SelectedIndex = 3, True, False)
        TsSep2.Visible = IIf(SSTab1.SelectedIndex = 3, True, False)
    End Sub

    ''' <summary>
    ''' Handles the main click of the four toolbar split buttons. The grid is chosen from the tab,
    ''' and Case Else sends index 4, or any other index, to DGVP.
    ''' </summary>
    Private Sub Tlb_ButtonClick(Sender As Object, e As EventArgs) Handles _Tlb_Busqueda.ButtonClick, _Tlb_Filtro.ButtonClick, _Tlb_Impresion.ButtonClick, _Tlb_Info.ButtonClick
        Cursor.Current = Cursors.WaitCursor
        Dim Button As ToolStripItem = CType(Sender, ToolStripItem)
        Dim PG As DataGridView
        Select Case SSTab1.SelectedIndex
            Case 0
                PG = DGV
            Case 1
                PG = DGVA
            Case 2
                PG = DGVComp
            Case 3
                PG = DGVPerc
            Case Else
                PG = DGVP
        End Select
        PG.Focus()
        ' The button's position in its owning strip picks the action: 0 for info, 2 for filter, 4
        ' for search and 6 for print. Any other position does nothing beyond the wait cursor and
        ' focusing the grid.
        Select Case Button.Owner.Items.IndexOf(Button)
            Case 0
                _Tlb_Info0.PerformClick()
            Case 2
                If SSTab1.SelectedIndex = 0 Then
                    ' FiltradoN receives the grid, the status item it writes to, a number, and the
                    ' tab's own search and filter objects. The number is 2 on tabs 0 and 4 and 1
                    ' on tabs 2 and 3. On tab 1 it is 1 when Option7_0 is checked and 2 otherwise.
                    If FiltradoN(PG, StB.Items(0), 2, MiBusca, MiFiltroN) Then
                        GetData()
                        ' After a successful filter the data is reloaded, and the cursor moves to
                        ' row 0 in column ColFiltro. The CurrentRow check skips this when the
                        ' reload left the grid with no current row.
                        If Not IsNothing(PG.CurrentRow) Then PG.CurrentCell = PG(ColFiltro, 0)
                    End If
                ElseIf SSTab1.SelectedIndex = 1 Then
                    If FiltradoN(PG, StB.Items(0), IIf(Option7_0.Checked = True, 1, 2), MiBusca1, MiFiltroN1) Then
                        GetData()
                        If Not IsNothing(PG.CurrentRow) Then PG.CurrentCell = PG(ColFiltro, 0)
                    End If
                ElseIf SSTab1.SelectedIndex = 2 Then
                    If FiltradoN(PG, StB.Items(0), 1, MiBusca2, MiFiltroN2) Then
                        GetData()
                        If Not IsNothing(PG.CurrentRow) Then PG.CurrentCell = PG(ColFiltro, 0)
                    End If
                ElseIf SSTab1.SelectedIndex = 3 Then
                    If FiltradoN(PG, StB.Items(0), 1, MiBusca3, MiFiltroN3) Then
                        GetData()
                        If Not IsNothing(PG.CurrentRow) Then PG.CurrentCell = PG(ColFiltro, 0)
                    End If
                Else
                    If FiltradoN(PG, StB.Items(0), 2, MiBusca4, MiFiltroN4) Then
                        GetData()
                        If Not IsNothing(PG.CurrentRow) Then PG.CurrentCell = PG(ColFiltro, 0)
                    End If
                End If
            Case 4
                ' A Tag of "Repite" on the search button routes to item 1, which calls Buscado
                ' with False. Any other Tag routes to item 0, which passes True.
                If _Tlb_Busqueda.Tag = "Repite" Then
                    _Tlb_Busqueda1.PerformClick()
                Else
                    _Tlb_Busqueda0.PerformClick()
                End If
            Case 6
                _Tlb_Impresion0.PerformClick()
        End Select
    End Sub
    ''' <summary>
    ''' Items 0 to 2 print the report for the current tab, 4 exports the grid to Excel, 6 copies the
    ''' screen and 7 prints the screen. Item 1 sets GoPr to 1 and item 2 sets it to -1, while item 0
    ''' leaves GoPr at whatever value it already holds.
    ''' </summary>
    Private Sub Tlb_Impresion(Sender As Object, e As EventArgs) Handles _Tlb_Impresion0.Click, _Tlb_Impresion1.Click, _Tlb_Impresion2.Click, _Tlb_Impresion3.Click, _Tlb_Impresion4.Click, _Tlb_Impresion5.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Button As ToolStripItem = CType(Sender, ToolStripItem)
        Select Case Button.Owner.Items.IndexOf(Button)
            Case 0, 1, 2
                If Button.Owner.Items.IndexOf(Button) = 1 Then
                    Declaraciones.GoPr = 1
                End If
                If Button.Owner.Items.IndexOf(Button) = 2 Then
                    Declaraciones.GoPr = -1
                End If
                Dim ds As New DataSet
                ' The report data is queried again from MiSql into a new DataSet instead of taken
                ' from the grid. MiSql is built anew for the tab shown: it held the query of the tab loaded last, whose rows
                ' (none, under another tab's columns) the report showed.
                GetData()
                ' The adapter is given only the SQL text and the connection string, and Fill opens
                ' and closes the connection itself. The result goes into a table named "Clientes".
                Dim da As New OleDb.OleDbDataAdapter(MiSql, StrConexion)
                da.Fill(ds, "Clientes")
                Select Case SSTab1.SelectedIndex
                    Case 0
                        ImprimeRep(IIf(Tag = "Presup", "Resumen de imputaciones de presupuestos ", "Resumen de imputaciones de ventas ") & Controlt & " (" & Usuario & ")", "ReportResumen.rdlc", ds, True, True, StB.Items(0).Text, StB.Items(1).Text, DGV.SortedColumn.DataPropertyName, DGV.SortOrder, GoPr, Me,
                                   IIf(ChAño.Checked, "Todo el año " & Controla, Controlt), "Imputación", "Sucursal", "Total", Usuario, "", True, "")
                    Case 1
                        ' This is the only tab that uses ReportResumenArticulos.rdlc and passes
                        ' empty grouping captions. Tabs 2 to 4 reuse ReportResumen.rdlc and differ
                        ' only in their captions.
                        ImprimeRep(IIf(Tag = "Presup", "Resumen de presupuestos por artículo ", "Resumen de ventas por artículo ") & Controlt & " (" & Usuario & ")", "ReportResumenArticulos.rdlc", ds, True, True, StB.Items(0).Text, StB.Items(1).Text, DGVA.SortedColumn.DataPropertyName, DGVA.SortOrder, GoPr, Me,
                                   IIf(ChAño.Checked, "Todo el año " & Controla, Controlt), "", "", "Total", Usuario, "", True, "")
                    Case 2
                        ImprimeRep("Resumen de ventas por alícuota - comprobante " & Controlt & " (" & Usuario & ")", "ReportResumen.rdlc", ds, True, True, StB.Items(0).Text, StB.Items(1).Text, DGVComp.SortedColumn.DataPropertyName, DGVComp.SortOrder, GoPr, Me,
                           IIf(ChAño.Checked, "Todo el año " & Controla, Controlt), "Tipo de comprobante", "Alícuota de IVA", "I.V.A.", Usuario, "", True, "")

                    Case 3
                        ImprimeRep("Resumen de retenciones por jurisdicción - orden de pago " & Controlt & " (" & Usuario & ")", "ReportResumen.rdlc", ds, True, True, StB.Items(0).Text, StB.Items(1).Text, DGVPerc.SortedColumn.DataPropertyName, DGVPerc.SortOrder, GoPr, Me,
                   IIf(ChAño.Checked, "Todo el año " & Controla, Controlt), "Comprobante", "Jurisdicción/proveedor", "Percepción", Usuario, "", True, "")
                    Case 4
                        ImprimeRep("Resumen imputaciones de cobranzas " & Controlt & " (" & Usuario & ")", "ReportResumen.rdlc", ds, True, True, StB.Items(0).Text, StB.Items(1).Text, DGVP.SortedColumn.DataPropertyName, DGVP.SortOrder, GoPr, Me,
                IIf(ChAño.Checked, "Todo el año " & Controla, Controlt), "Imputación", "", "Total", Usuario, "", True, "")
                End Select
            Case 4
                Select Case SSTab1.SelectedIndex
                    Case 0
                        ' The export works from the grid of the current tab rather than from a
                        ' fresh query, so it contains the rows as currently displayed.
                        ExpExcel(DGV, ToolTip1)
                    Case 1
                        ExpExcel(DGVA, ToolTip1)
                    Case 2
                        ExpExcel(DGVComp, ToolTip1)
                    Case 3
                        ExpExcel(DGVPerc, ToolTip1)
                    Case 4
                        ExpExcel(DGVP, ToolTip1)
                End Select
            Case 6
                CopiaPantalla(Me, ToolTip1, Tlb)
            Case 7
                ImprimePantalla(Me, True, True)
        End Select
    End Sub
    ''' <summary>
    ''' Menu item 0 searches with True and item 1 with False. The result is kept in that tab's
    ''' MiBusca variable, which the filter button later passes to FiltradoN.
    ''' </summary>
    Private Sub Tlb_Busqueda(sender As Object, e As EventArgs) Handles _Tlb_Busqueda0.Click, _Tlb_Busqueda1.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Button As ToolStripItem = CType(sender, ToolStripItem)
        Select Case Button.Owner.Items.IndexOf(Button)
            Case 0, 1
                Select Case SSTab1.SelectedIndex
                    Case 0
                        MiBusca = Buscado(DGV, CBool(IIf(Button.Owner.Items.IndexOf(Button) = 0, True, False)), _Tlb_Busqueda, ToolTip1)
                    Case 1
                        MiBusca1 = Buscado(DGVA, CBool(IIf(Button.Owner.Items.IndexOf(Button) = 0, True, False)), _Tlb_Busqueda, ToolTip1)
                    Case 2
                        MiBusca2 = Buscado(DGVComp, CBool(IIf(Button.Owner.Items.IndexOf(Button) = 0, True, False)), _Tlb_Busqueda, ToolTip1)
                    Case 3
                        MiBusca3 = Buscado(DGVPerc, CBool(IIf(Button.Owner.Items.IndexOf(Button) = 0, True, False)), _Tlb_Busqueda, ToolTip1)
                    Case Else
                        MiBusca4 = Buscado(DGVP, CBool(IIf(Button.Owner.Items.IndexOf(Button) = 0, True, False)), _Tlb_Busqueda, ToolTip1)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Changing any tab-0 grouping checkbox reloads at once. CanFocus is False while the form is
    ''' not yet visible or is disabled, so setting these boxes during loading does not start a
    ''' query.
    ''' </summary>
    Private Sub ChAgrupaImp_CheckedChanged(sender As Object, e As EventArgs) Handles ChAgrupaImp.CheckedChanged, ChAgrupaSuc.CheckedChanged, ChAgrupaVen.CheckedChanged
        If CanFocus = True Then
            GetData()
        End If
    End Sub
End Class
