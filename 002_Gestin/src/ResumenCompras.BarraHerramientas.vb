' Drives the toolbar, keyboard and tab events of a purchases summary form that shows one grid per
' tab: DGV, DGVComp, DGVPerc and DGVP for tabs 0 to 3. Load fills the imputation and branch
' combos, runs GetData and tags column headers with their SQL expressions. Changing tab reruns
' GetData only when that tab's remembered grouping-and-period key differs from the current one.
' The toolbar handlers choose an action from the clicked item's position in its strip and act on
' the grid of the selected tab, and closing drops the two work tables prefixed with UID.
Imports DAO.OleDb
Partial Friend Class ResumenCompras
    Inherits System.Windows.Forms.Form

    Private Sub ResumenCompras_KeyDown(Sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.F4 Then
            Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3320")
        ElseIf e.KeyCode = Keys.C And e.Control = True Then
            ' e.Handled is set only when CopiaCeldasDGV reports success, so otherwise Ctrl+C still
            ' reaches the active control's own handling.
            If CopiaCeldasDGV(ActiveControl) Then e.Handled = True
        ElseIf (e.KeyCode = Keys.F And e.Control = True) Then
            ' Ctrl+F starts a search only while the search button is enabled, whereas Ctrl+G
            ' clicks _Tlb_Busqueda1 without that check.
            If _Tlb_Busqueda.Enabled Then _Tlb_Busqueda0.PerformClick()
        ElseIf (e.KeyCode = Keys.G And e.Control = True) Then
            _Tlb_Busqueda1.PerformClick()
        End If

    End Sub

    Private Sub ResumenCompras_Load(Sender As Object, e As EventArgs) Handles MyBase.Load

        Cursor.Current = Cursors.WaitCursor
        '
        Owner = Principal
        AjustaFondo(Me, LetraGrande, True)
        '
        Icon = IconoDe(Principal.TSBResCompras.Image)
        '
        If Me.Visible = False Then
            ' Columna and Direccion are reset only while the form is still hidden, so these two
            ' values are cleared before the form is first shown.
            Columna = 0
            Direccion = ""
        End If
        '
        CbImp.Items.Add("Imputación: Todas")
        ' The "Todas" entry is added before LlenaCombo runs, so it is placed ahead of the
        ' code-name rows the query returns.
        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from CCuenta where usa=1 order by codigo", CbImp, 3, False)
        ' The grouping checkbox follows the combo's enabled state after LlenaCombo has run, so
        ' grouping by imputation can be used only when the combo can.
        ChAgrupaImp.Enabled = CbImp.Enabled
        '
        CbSuc.Items.Add("Sucursal: Todas")
        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from FSucurs where usa=1 order by codigo", CbSuc, 3, False)
        ChAgrupaSuc.Enabled = CbSuc.Enabled
        '
        GetData()
        '
        DGV.Columns("DGVNeto").HeaderCell.Tag = "sum(" & MNube & "CCompras.neto)"
        DGV.Columns("DGVTotal").HeaderCell.Tag = "sum(bruto)"
        DGVP.Columns("DGVPImputacion").HeaderCell.Tag = "imputac"
        DGVP.Columns("DGVPNombreimp").HeaderCell.Tag = "FImppag.nombre"
        DGVP.Columns("DGVPNeto").HeaderCell.Tag = "sum(pagos-iva-gcias-ibrutos-sijp)"
        DGVP.Columns("DGVPTotal").HeaderCell.Tag = "sum(pagos)"
        '
        DirectCast(_Tlb_Filtro.DropDown, ToolStripDropDownMenu).ShowImageMargin = False
        '
    End Sub

    Private Sub ResumenCompras_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        DGV.Focus()

    End Sub

    Private Sub ResumenCompras_FormClosed(Sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        Cursor.Current = Cursors.WaitCursor
        ' The work tables live in the database at MiRuta, and their names are built from UID plus
        ' ResC0 or ResC1.
        Dim MidAO As DAO.Database = ConectarBD(MiRuta)
        ' Errors are ignored only around the two drops, so a table that does not exist cannot stop
        ' the close; error handling is restored before Close and SaleForm run.
        On Error Resume Next
        MidAO.Execute("Drop table " & UID & "ResC0")
        MidAO.Execute("Drop table " & UID & "ResC1")
        On Error GoTo 0
        MidAO.Close()
        SaleForm(Me, True)

    End Sub

    Private Sub ResumenCompras_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged

        MueveForms(Me, 1)

    End Sub

    Private Sub ResumenCompras_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove

        ' Passes mouse moves to TooltipOnDisabled together with this form's ToolTip1.
        TooltipOnDisabled(sender, e, Me.ToolTip1, Me)

    End Sub

    Private Sub SSTab1_SelectedIndexChanged(Sender As Object, e As EventArgs) Handles SSTab1.SelectedIndexChanged

        Cursor.Current = Cursors.WaitCursor
        '
        Columna = 0
        ' Repaints right away so the screen updates before a possibly slow GetData call.
        Refresh()
        '
        Select Case SSTab1.SelectedIndex
            Case 0
                ' The cache key joins the grouping checkbox values as text with the period, which
                ' is Controla when ChAño is checked and Controlt otherwise. For example, with
                ' imputation grouping on, branch grouping off and ChAño unchecked, the key is
                ' "TrueFalse" followed by Controlt. A change in any part reruns GetData.
                If UltimasCondiciones0 <> String.Concat(ChAgrupaImp.Checked, ChAgrupaSuc.Checked) + IIf(ChAño.Checked, CStr(Controla), Controlt) Then
                    GetData()
                    UltimasCondiciones0 = String.Concat(ChAgrupaImp.Checked, ChAgrupaSuc.Checked) + IIf(ChAño.Checked, CStr(Controla), Controlt)
                End If
                StB.Items(0).Text = MiFiltroN.TextoFiltro
                ' Assumes the grid has a sorted column; the status bar shows its header, adding "
                ' (descendente)" unless the order is ascending.
                StB.Items(1).Text = "Orden: " & DGV.SortedColumn.HeaderText & IIf(DGV.SortOrder = SortOrder.Ascending, "", " (descendente)")
                StB.Items(2).Text = "Total: " & DGV.RowCount & " registros"
                DGV.Focus()
            Case 1
                ' Tab 1's key is built from its four grouping checkboxes plus the same period
                ' rule, and it is kept separately from the other tabs' keys.
                If UltimasCondiciones1 <> String.Concat(CStr(ChAgrupaTipo.Checked), CStr(ChAgrupaNro.Checked), CStr(ChAgrupaAlícuota.Checked), CStr(ChAgrupaAlícuotaDDJJ.Checked)) + IIf(ChAño.Checked, CStr(Controla), Controlt) Then
                    GetData()
                    UltimasCondiciones1 = String.Concat(CStr(ChAgrupaTipo.Checked), CStr(ChAgrupaNro.Checked), CStr(ChAgrupaAlícuota.Checked), CStr(ChAgrupaAlícuotaDDJJ.Checked)) + IIf(ChAño.Checked, CStr(Controla), Controlt)
                End If
                StB.Items(0).Text = MiFiltroN1.TextoFiltro
                StB.Items(1).Text = "Orden: " & DGVComp.SortedColumn.HeaderText & IIf(DGVComp.SortOrder = SortOrder.Ascending, "", " (descendente)")
                StB.Items(2).Text = "Total: " & DGVComp.RowCount & " registros"
                DGVComp.Focus()
            Case 2
                ' Tab 2's key depends only on jurisdiction grouping and the period.
                If UltimasCondiciones2 <> String.Concat(ChAgrupaJur.Checked) + IIf(ChAño.Checked, CStr(Controla), Controlt) Then
                    GetData()
                    UltimasCondiciones2 = String.Concat(ChAgrupaJur.Checked) + IIf(ChAño.Checked, CStr(Controla), Controlt)
                End If
                StB.Items(0).Text = MiFiltroN2.TextoFiltro
                StB.Items(1).Text = "Orden: " & DGVPerc.SortedColumn.HeaderText & IIf(DGVPerc.SortOrder = SortOrder.Ascending, "", " (descendente)")
                StB.Items(2).Text = "Total: " & DGVPerc.RowCount & " registros"
                DGVPerc.Focus()
            Case 3
                ' Tab 3 has no grouping options, so only a change of period reloads it.
                If UltimasCondiciones3 <> IIf(ChAño.Checked, CStr(Controla), Controlt) Then
                    GetData()
                    UltimasCondiciones3 = IIf(ChAño.Checked, CStr(Controla), Controlt)
                End If
                StB.Items(0).Text = MiFiltroN3.TextoFiltro
                StB.Items(1).Text = "Orden: " & DGVP.SortedColumn.HeaderText & IIf(DGVP.SortOrder = SortOrder.Ascending, "", " (descendente)")
                StB.Items(2).Text = "Total: " & DGVP.RowCount & " registros"
                DGVP.Focus()
        End Select
        '
        CbImp.Visible = IIf(SSTab1.SelectedIndex = 3, False, True)
        CbSuc.Visible = IIf(SSTab1.SelectedIndex = 3, False, True)
        '
        ChAgrupaImp.Visible = IIf(SSTab1.SelectedIndex = 0, True, False)
        ChAgrupaSuc.Visible = IIf(SSTab1.SelectedIndex = 0, True, False)
        TsSep3.Visible = IIf(SSTab1.SelectedIndex = 0, True, False)
        '
        ChAgrupaTipo.Visible = IIf(SSTab1.SelectedIndex = 1, True, False)
        ChAgrupaNro.Visible = IIf(SSTab1.SelectedIndex = 1, True, False)
        ChAgrupaAlícuota.Visible = IIf(SSTab1.SelectedIndex = 1, True, False)
        ChAgrupaAlícuotaDDJJ.Visible = IIf(SSTab1.SelectedIndex = 1, True, False)
        TsSep1.Visible = IIf(SSTab1.SelectedIndex = 1, True, False)
        '
        ChAgrupaJur.Visible = IIf(SSTab1.SelectedIndex = 2, True, False)
        TsSep2.Visible = IIf(SSTab1.SelectedIndex = 2, True, False)
        '
    End Sub

    ''' <summary>
    ''' Handles the main face of the four split buttons. The action comes from the button's index in
    ''' the toolbar: 0 info, 2 filter, 4 search, 6 print. Other indices do nothing.
    ''' </summary>
    Private Sub Tlb_ButtonClick(Sender As Object, e As EventArgs) _
        Handles _Tlb_Info.ButtonClick, _Tlb_Busqueda.ButtonClick, _Tlb_Impresion.ButtonClick, _Tlb_Filtro.ButtonClick

        Cursor.Current = Cursors.WaitCursor
        Dim BotonT As ToolStripItem = DirectCast(Sender, ToolStripItem)
        Dim Mydgv As DataGridView
        '
        Select Case SSTab1.SelectedIndex
            Case 0 : Mydgv = DGV
            Case 1 : Mydgv = DGVComp
            Case 2 : Mydgv = DGVPerc
            Case Else : Mydgv = DGVP
        End Select
        ' Focuses the selected tab's grid first, so any action that reads the active control works
        ' on that grid.
        Mydgv.Focus()
        '
        Select Case BotonT.Owner.Items.IndexOf(BotonT)
            Case 0 : _Tlb_Info0.PerformClick()
            Case 2
                If SSTab1.SelectedIndex = 0 Then
                    ' FiltradoN gets the tab's search state and filter object; tabs 0 and 3 pass 2
                    ' and tabs 1 and 2 pass 1. Only when it returns True is the data reloaded and
                    ' the cursor placed at column ColFiltro of the first row, if the grid has a
                    ' current row.
                    If FiltradoN(Mydgv, StB.Items(0), 2, MiBusca, MiFiltroN) Then
                        Call GetData()
                        If Not IsNothing(Mydgv.CurrentRow) Then Mydgv.CurrentCell = Mydgv.Item(ColFiltro, 0)
                    End If
                ElseIf SSTab1.SelectedIndex = 1 Then
                    If FiltradoN(Mydgv, StB.Items(0), 1, MiBusca1, MiFiltroN1) Then
                        Call GetData()
                        If Not IsNothing(Mydgv.CurrentRow) Then Mydgv.CurrentCell = Mydgv.Item(ColFiltro, 0)
                    End If
                ElseIf SSTab1.SelectedIndex = 2 Then
                    If FiltradoN(Mydgv, StB.Items(0), 1, MiBusca2, MiFiltroN2) Then
                        Call GetData()
                        If Not IsNothing(Mydgv.CurrentRow) Then Mydgv.CurrentCell = Mydgv.Item(ColFiltro, 0)
                    End If
                Else
                    If FiltradoN(Mydgv, StB.Items(0), 2, MiBusca3, MiFiltroN3) Then
                        Call GetData()
                        If Not IsNothing(Mydgv.CurrentRow) Then Mydgv.CurrentCell = Mydgv.Item(ColFiltro, 0)
                    End If
                End If
            ' A Tag of "Repite" makes the face click the _Tlb_Busqueda1 item instead of
            ' _Tlb_Busqueda0.
            Case 4 : If _Tlb_Busqueda.Tag = "Repite" Then _Tlb_Busqueda1.PerformClick() Else _Tlb_Busqueda0.PerformClick()
            Case 6 : _Tlb_Impresion0.PerformClick()
        End Select
        '
    End Sub

    Private Sub Tlb_Impresion(Sender As Object, e As EventArgs) Handles _Tlb_Impresion0.Click, _Tlb_Impresion1.Click,
        _Tlb_Impresion2.Click, _Tlb_Impresion3.Click, _Tlb_Impresion4.Click, _Tlb_Impresion5.Click

        Cursor.Current = Cursors.WaitCursor
        Dim BotonT As ToolStripItem = DirectCast(Sender, ToolStripItem)
        '
        Select Case BotonT.Owner.Items.IndexOf(BotonT)
            Case 0, 1, 2
                ' Item 1 sets GoPr to 1 and item 2 sets it to -1. Item 0 leaves GoPr at its
                ' current value before it is passed to ImprimeRep.
                If BotonT.Owner.Items.IndexOf(BotonT) = 1 Then GoPr = 1
                If BotonT.Owner.Items.IndexOf(BotonT) = 2 Then GoPr = -1
                Dim MiDs As New DataSet
                ' The report data is refilled from MiSql as it currently stands, into a table
                ' named "Clientes". All four tabs use ReportResumen.rdlc and differ in title,
                ' column captions and the grid whose sort is passed.
                Dim Da As New OleDbDataAdapter(MiSql, StrConexion)
                Da.Fill(MiDs, "Clientes")
                If SSTab1.SelectedIndex = 0 Then
                    ImprimeRep("Resumen imputaciones de compras y gastos " & Controlt & " (" & Usuario & ")", "ReportResumen.rdlc", MiDs,
                    True, True, StB.Items(0).Text, StB.Items(1).Text,
                    DGV.SortedColumn.DataPropertyName, DGV.SortOrder, GoPr, Me,
                    IIf(ChAño.Checked, "Todo el año " & Controla, Controlt), "Imputación", "Sucursal", "Total", Usuario, "", True, "")
                ElseIf SSTab1.SelectedIndex = 1 Then
                    ImprimeRep("Resumen de compras por alícuota - comprobante " & Controlt & " (" & Usuario & ")", "ReportResumen.rdlc", MiDs,
                    True, True, StB.Items(0).Text, StB.Items(1).Text,
                    DGVComp.SortedColumn.DataPropertyName, DGVComp.SortOrder, GoPr, Me,
                    IIf(ChAño.Checked, "Todo el año " & Controla, Controlt), "Tipo de comprobante", "Alícuota de IVA", "I.V.A.", Usuario, "", True, "")
                ElseIf SSTab1.SelectedIndex = 2 Then
                    ImprimeRep("Resumen de percepciones por jurisdicción - comprobante " & Controlt & " (" & Usuario & ")", "ReportResumen.rdlc", MiDs,
                    True, True, StB.Items(0).Text, StB.Items(1).Text,
                    DGVPerc.SortedColumn.DataPropertyName, DGVPerc.SortOrder, GoPr, Me,
                    IIf(ChAño.Checked, "Todo el año " & Controla, Controlt), "Comprobante", "Jurisdicción/proveedor", "Percepción", Usuario, "", True, "")
                Else
                    ImprimeRep("Resumen imputaciones de pagos " & Controlt & " (" & Usuario & ")", "ReportResumen.rdlc", MiDs,
                        True, True, StB.Items(0).Text, StB.Items(1).Text,
                        DGVP.SortedColumn.DataPropertyName, DGVP.SortOrder, GoPr, Me,
                        IIf(ChAño.Checked, "Todo el año " & Controla, Controlt), "Imputación", "", "Total", Usuario, "", True, "")
                End If
            Case 4
                If SSTab1.SelectedIndex = 0 Then
                    ' Item 4 exports the selected tab's grid to Excel.
                    ExpExcel(DGV, ToolTip1)
                ElseIf SSTab1.SelectedIndex = 1 Then
                    ExpExcel(DGVComp, ToolTip1)
                ElseIf SSTab1.SelectedIndex = 2 Then
                    ExpExcel(DGVPerc, ToolTip1)
                ElseIf SSTab1.SelectedIndex = 3 Then
                    ExpExcel(DGVP, ToolTip1)
                End If
            Case 6
                ' Items 6 and 7 copy or print the whole form rather than a single grid.
                CopiaPantalla(Me, ToolTip1, Tlb)
            Case 7
                ImprimePantalla(Me, True, True)
        End Select
        '
    End Sub

    ''' <summary>
    ''' Item 0 calls Buscado with True and item 1 with False. The result is stored in that tab's
    ''' MiBusca variable, which the filter action later passes to FiltradoN.
    ''' </summary>
    Private Sub Tlb_Busqueda(sender As Object, e As EventArgs) Handles _Tlb_Busqueda0.Click, _Tlb_Busqueda1.Click

        Cursor.Current = Cursors.WaitCursor
        Dim BotonT As ToolStripItem = DirectCast(sender, ToolStripItem)
        '
        Select Case BotonT.Owner.Items.IndexOf(BotonT)
            Case 0, 1
                If SSTab1.SelectedIndex = 0 Then
                    MiBusca = Buscado(DGV, IIf(BotonT.Owner.Items.IndexOf(BotonT) = 0, True, False), _Tlb_Busqueda, ToolTip1)
                ElseIf SSTab1.SelectedIndex = 1 Then
                    MiBusca1 = Buscado(DGVComp, IIf(BotonT.Owner.Items.IndexOf(BotonT) = 0, True, False), _Tlb_Busqueda, ToolTip1)
                ElseIf SSTab1.SelectedIndex = 2 Then
                    MiBusca2 = Buscado(DGVPerc, IIf(BotonT.Owner.Items.IndexOf(BotonT) = 0, True, False), _Tlb_Busqueda, ToolTip1)
                Else
                    MiBusca3 = Buscado(DGVP, IIf(BotonT.Owner.Items.IndexOf(BotonT) = 0, True, False), _Tlb_Busqueda, ToolTip1)
                End If
            Case Else
        End Select
        '
    End Sub

    ''' <summary>
    ''' Opens the detail view for the current row of the selected tab. Each branch reads
    ''' CurrentRow.Index, so a current row must exist.
    ''' </summary>
    Private Sub Tlb_Info(sender As Object, e As EventArgs) Handles _Tlb_Info0.Click, _Tlb_Info1.Click

        Cursor.Current = Cursors.WaitCursor
        Dim BotonT As ToolStripItem = DirectCast(sender, ToolStripItem)
        Dim Rs, Rs3 As DAO.Recordset, Db, Db3 As DAO.Database
        '
        Select Case BotonT.Owner.Items.IndexOf(BotonT)
            Case 0
                If SSTab1.SelectedIndex = 0 Then
                    ' Shows Ivacompras and sets its combos to the "code- name" text looked up for
                    ' the row's imputation and branch. A combo is left as it is when no matching
                    ' code is found.
                    MuestraForm(Ivacompras)
                    Db = ConectarBD(MiRuta)
                    ' Single quotes in the cell value are doubled so the code stays inside the SQL
                    ' string literal; "& """ turns a null cell into an empty string.
                    Rs = Db.OpenRecordset("Select codigo+'- '+nombre from CCuenta where codigo='" & Replace(DGV("DGVImputacion", DGV.CurrentRow.Index).Value & "", "'", "''") & "'",
                        DAO.RecordsetTypeEnum.dbOpenSnapshot)
                    If Rs.EOF = False Then Ivacompras.CbImp.Text = Rs.Fields(0).Value
                    Rs.Close()
                    Rs = Db.OpenRecordset("Select codigo+'- '+nombre from FSucurs where codigo='" & Replace(DGV("DGVSucursal", DGV.CurrentRow.Index).Value & "", "'", "''") & "'",
                        DAO.RecordsetTypeEnum.dbOpenSnapshot)
                    If Rs.EOF = False Then Ivacompras.CbSuc.Text = Rs.Fields(0).Value
                    Rs.Close() : Db.Close()
                ElseIf SSTab1.SelectedIndex = 1 Then
                    MsgBox("Función pendiente de programación.", 48)
                ElseIf SSTab1.SelectedIndex = 2 Then
                    ' Detail is offered only for ungrouped rows. The row's day, CUIT, supplier,
                    ' imputation, number and formatted gross amount are joined after "Co" and
                    ' passed to InfoCompras through Principal.Tag.
                    If Not ChAgrupaJur.Checked Then
                        Principal.Tag = "Co" + DGVPerc("DGVPercDia", DGVPerc.CurrentRow.Index).Value +
                        DGVPerc("DGVPerCCuit", DGVPerc.CurrentRow.Index).Value + DGVPerc("DGVPercProveedor", DGVPerc.CurrentRow.Index).Value +
                        DGVPerc("DGVPercImputacion", DGVPerc.CurrentRow.Index).Value + DGVPerc("DGVPercNumero", DGVPerc.CurrentRow.Index).Value +
                        DGVPerc("DGVPercBruto", DGVPerc.CurrentRow.Index).FormattedValue
                        InfoCompras.ShowDialog()
                    End If
                Else
                    ' Same lookup as on tab 0, but it uses the FImppag table and sets only the
                    ' imputation combo of SubdiarioPagos.
                    MuestraForm(SubdiarioPagos)
                    Db3 = ConectarBD(MiRuta)
                    Rs3 = Db3.OpenRecordset("Select codigo+'- '+nombre from FImppag where codigo='" & Replace(DGVP("DGVPImputacion", DGVP.CurrentRow.Index).Value & "", "'", "''") & "'",
                        DAO.RecordsetTypeEnum.dbOpenSnapshot)
                    If Rs3.EOF = False Then SubdiarioPagos.CbImp.Text = Rs3.Fields(0).Value
                    Rs3.Close() : Db3.Close()
                End If
            Case Else
        End Select
        '
    End Sub

End Class
