' Event handlers for a sales-summary form (or, when opened with EsPresup = 1, a budgets summary)
' with five grids. Filter combos and option or check boxes rebuild the shared fields Filtros and
' Filtro1 or change which grid columns show, then call GetData to refresh the data. Most handlers
' first test CanFocus, so events raised while the form is loading or hidden do not start a
' refresh. Load fills the combos and puts a SQL expression in each column's header Tag, and
' FormClosed drops this user's three work tables.
Imports System.ComponentModel
Imports Gestión.Declaraciones

Partial Friend Class ZResumenVentas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The base window procedure runs first. WM_PARENTNOTIFY reaches the form when a child control
    ''' gets a mouse event. When its WParam equals WM_LBUTTONDOWN, the cursor position is converted
    ''' to client coordinates and passed to ClickLikeWeb.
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
    ''' One handler serves all the filter controls. Each time it rebuilds both filter strings from
    ''' scratch from the current selections. Every condition starts with " and " so it can be
    ''' appended after an existing condition. Group conditions go to Filtro1 and the branch,
    ''' salesman and imputation conditions go to Filtros.
    ''' </summary>
    Private Sub CbSuc_SelectedIndexChanged(Sender As Object, e As System.EventArgs) Handles Check1.CheckStateChanged, CbGru.SelectedIndexChanged, CbImp.SelectedIndexChanged, CbSuc.SelectedIndexChanged, CbVen.SelectedIndexChanged
        If Not CanFocus Then Exit Sub

        Filtros = ""
        Filtro1 = ""
        If Check1.Checked Then Filtro1 &= " and grupo<>'99'"
        If CbGru.SelectedIndex > 0 Then
            Filtro1 &= " and grupo='" & Microsoft.VisualBasic.Left(CbGru.Text, 2) & "'"
        End If
        If CbSuc.SelectedIndex > 0 Then
            Filtros &= " and sucursal='" & Microsoft.VisualBasic.Left(CbSuc.Text, 2) & "'"
        End If
        If CbVen.SelectedIndex > 0 Then
            Filtros &= " and vende='" & Microsoft.VisualBasic.Left(CbVen.Text, 2) & "'"
        End If
        If CbImp.SelectedIndex > 0 Then
            Filtros &= " and imputacion='" & Microsoft.VisualBasic.Left(CbImp.Text, 2) & "'"
        End If

        ' Sender is late-bound. For a sender without a ToolTipText member the assignment throws,
        ' and the empty Catch lets the refresh still run.
        Try
            Sender.ToolTipText = [Sender].text
        Catch
        End Try

        GetData()

        DGVA.Focus()
    End Sub
    Private Sub Command1_Click(Sender As Object, e As EventArgs) Handles Command1.Click
        Close()
    End Sub
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' The menu opens only when a grid has focus; any other active control cancels it.
        Dim Grilla As DataGridView = TryCast(ActiveControl, DataGridView)
        If Grilla Is Nothing Then e.Cancel = True : Exit Sub
        ManejarContextMenu(ContextMenuStrip1, Grilla)
    End Sub
    Private Sub DGV_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGVP.CellFormatting, DGV.CellFormatting, DGVA.CellFormatting, DGVComp.CellFormatting, DGVPerc.CellFormatting
        PintaDGV(sender, e, True)
    End Sub
    ''' <summary>
    ''' Each grid highlights matches of its own search field, MiBusca to MiBusca4, so searches in
    ''' different grids stay independent.
    ''' </summary>
    Private Sub DGV_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DGV.CellPainting
        ResaltaDGV(e, MiBusca)
    End Sub
    Private Sub DGVA_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DGVA.CellPainting
        ResaltaDGV(e, MiBusca1)
    End Sub
    Private Sub DGVComp_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DGVComp.CellPainting
        ResaltaDGV(e, MiBusca2)
    End Sub
    Private Sub DGVPerc_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DGVPerc.CellPainting
        ResaltaDGV(e, MiBusca3)
    End Sub
    Private Sub DGVP_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DGVP.CellPainting
        ResaltaDGV(e, MiBusca4)
    End Sub
    Private Sub DGV_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles DGVP.ColumnWidthChanged, DGV.ColumnWidthChanged, DGVA.ColumnWidthChanged, DGVComp.ColumnWidthChanged, DGVPerc.ColumnWidthChanged
        ' The filler text boxes are realigned only when the grid has at least two columns and the
        ' form can take focus.
        If sender.Columns.Count >= 2 And CanFocus Then AjustaTx()
    End Sub
    Private Sub DGV_Scroll(sender As Object, e As ScrollEventArgs) Handles DGVP.Scroll, DGV.Scroll, DGVA.Scroll, DGVComp.Scroll, DGVPerc.Scroll
        If e.ScrollOrientation = ScrollOrientation.HorizontalScroll Then
            AjustaTx()
        End If
    End Sub
    Private Sub DGV_Sorted(sender As Object, e As EventArgs) Handles DGVP.Sorted, DGV.Sorted, DGVA.Sorted, DGVComp.Sorted, DGVPerc.Sorted
        ' SortOrder is Ascending = 1 and Descending = 2, so Direccion stores 0 for ascending and 1
        ' for descending. Columna stores the sorted column's index.
        StB.Items(1).Text = "Orden: " & sender.SortedColumn.HeaderText & IIf(sender.SortOrder = SortOrder.Ascending, "", " (descendente)")
        StB.Items(2).Text = "Total: " & sender.RowCount & " registros"
        Columna = sender.SortedColumn.Index
        Direccion = sender.SortOrder - 1
    End Sub
    Private Sub DGV_SelectionChanged(sender As Object, e As EventArgs) Handles DGVP.SelectionChanged, DGV.SelectionChanged, DGVA.SelectionChanged, DGVComp.SelectionChanged, DGVPerc.SelectionChanged
        SumaCeldas(sender, ToolTip1)
    End Sub
    ''' <summary>
    ''' The five grouping boxes behave like radio buttons, using ControlOption as a re-entry flag.
    ''' Checking box A clears ControlOption and unchecks the others. Unchecking the box that was
    ''' checked before re-enters this handler through the Else branch, which runs GetData once and
    ''' sets ControlOption back to True.
    ''' </summary>
    Private Sub ChAgrupaTipo_CheckedChanged(Sender As Object, e As EventArgs) Handles ChAgrupaTipo.CheckedChanged, ChAgrupaNro.CheckedChanged, ChAgrupaAlícuota.CheckedChanged, ChAgrupaAlícuotaActividad.CheckedChanged, ChAgrupaActividadIIBB.CheckedChanged
        If Not CanFocus Then Exit Sub
        If ControlOption Then
            ' The user tried to uncheck the current choice. Re-checking it re-enters with
            ' ControlOption False and the box checked, so no refresh happens and the flag returns
            ' to True.
            If Not Sender.Checked Then
                ControlOption = False
                Sender.Checked = True
                Exit Sub
            Else
                If Sender.name = "ChAgrupaTipo" Then
                    If ChAgrupaTipo.Checked Then
                        ControlOption = False
                        ChAgrupaNro.Checked = False
                        ChAgrupaAlícuota.Checked = False
                        ChAgrupaAlícuotaActividad.Checked = False
                        ChAgrupaActividadIIBB.Checked = False
                        Exit Sub
                    End If
                ElseIf Sender.name = "ChAgrupaNro" Then
                    If ChAgrupaNro.Checked Then
                        ControlOption = False
                        ChAgrupaTipo.Checked = False
                        ChAgrupaAlícuota.Checked = False
                        ChAgrupaAlícuotaActividad.Checked = False
                        ChAgrupaActividadIIBB.Checked = False
                        Exit Sub
                    End If
                ElseIf Sender.name = "ChAgrupaAlícuotaActividad" Then
                    If ChAgrupaAlícuotaActividad.Checked Then
                        ControlOption = False
                        ChAgrupaTipo.Checked = False
                        ChAgrupaNro.Checked = False
                        ChAgrupaAlícuota.Checked = False
                        ChAgrupaActividadIIBB.Checked = False
                        Exit Sub
                    End If
                ElseIf Sender.name = "ChAgrupaAlícuota" Then
                    If ChAgrupaAlícuota.Checked Then
                        ControlOption = False
                        ChAgrupaTipo.Checked = False
                        ChAgrupaNro.Checked = False
                        ChAgrupaAlícuotaActividad.Checked = False
                        ChAgrupaActividadIIBB.Checked = False
                        Exit Sub
                    End If
                Else
                    If ChAgrupaActividadIIBB.Checked Then
                        ControlOption = False
                        ChAgrupaTipo.Checked = False
                        ChAgrupaNro.Checked = False
                        ChAgrupaAlícuota.Checked = False
                        ChAgrupaAlícuotaActividad.Checked = False
                        Exit Sub
                    End If
                End If
            End If
        Else
            ' This is reached on the re-entry caused by the assignments above. Only the box being
            ' unchecked triggers a refresh, so switching groupings queries once.
            If Not Sender.checked Then GetData()
        End If
        ControlOption = True
        DGVComp.Focus()
    End Sub
    Private Sub ChAño_CheckedChanged(sender As Object, e As EventArgs) Handles ChAño.CheckedChanged
        ' Unlike the other handlers, there is no CanFocus test here, so the refresh runs whenever
        ' the box changes.
        GetData()
    End Sub
    Private Sub ChAgrupaJur_CheckedChanged(Sender As Object, e As EventArgs) Handles ChAgrupaJur.CheckedChanged
        If Not CanFocus Then Exit Sub
        GetData()
        DGVPerc.Focus()
    End Sub
    Private Sub ZResumenVentas_KeyDown(Sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F4 Then
            Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3160")
        ElseIf e.KeyCode = Keys.C And e.Control Then
            ' e.Handled is set only when cells were actually copied from the active control, so a
            ' normal Ctrl+C still works elsewhere.
            Dim Res = CopiaCeldasDGV(ActiveControl)
            If Res Then e.Handled = True
        ElseIf e.KeyCode = Keys.F And e.Control Then
            ' Ctrl+F works only while the search toolbar is enabled. Ctrl+G clicks the second
            ' search button unconditionally.
            If _Tlb_Busqueda.Enabled Then _Tlb_Busqueda0.PerformClick()
        ElseIf e.KeyCode = Keys.G And e.Control Then
            _Tlb_Busqueda1.PerformClick()
        End If
    End Sub
    Private Sub ZResumenVentas_Load(Sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Owner = Principal
        AjustaFondo(Me, LetraGrande, True)

        ' EsPresup is set by the caller before the form opens. It is reset at once so the next
        ' form opened defaults to sales mode. Tag = "Presup" is the marker later handlers test.
        If EsPresup = 1 Then
            Tag = "Presup"
            EsPresup = 0
            Text = "Resumen de presupuestos"
            Option7_0.Text = "Por presup."
            Icon = IconoDe(My.Resources.Folder_White)
            ' Pages are removed from the highest index down, so the indices of the pages still to
            ' remove do not shift.
            SSTab1.Controls.Remove(SSTab1.TabPages(4))
            SSTab1.Controls.Remove(SSTab1.TabPages(3))
            SSTab1.Controls.Remove(SSTab1.TabPages(2))
        Else
            Icon = IconoDe(Principal.TSBResVentas.Image)
        End If

        ' TxAux is a SQL sign factor: -1 for the listed document type codes and 1 for all others.
        ' Multiplying line amounts by it makes those types subtract in DGVComp's net sum.
        TxAux = "iif(" & MNube & "VDetall.tipo_compr IN ('003','008','013','021','053','077','095','110','112','113','114','119','197','203','208'),-1,1)"
        ' Calls the tab handler directly so the initial tab is set up the same way as a user tab
        ' change.
        SSTab1_SelectedIndexChanged(SSTab1, New EventArgs)

        ' Each combo gets its "all" item at index 0 before LlenaCombo appends the "codigo- nombre"
        ' rows. This matches the SelectedIndex > 0 tests in the filter handler. Each grouping box
        ' takes whatever Enabled state the combo is left in.
        CbImp.Items.Add("Imputación: Todas")
        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from VCuenta where usa=1 order by codigo", CbImp, 3, False)
        ChAgrupaImp.Enabled = CbImp.Enabled

        CbSuc.Items.Add("Sucursal: Todas")
        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from FSucurs where usa=1 order by codigo", CbSuc, 3, False)
        ChAgrupaSuc.Enabled = CbSuc.Enabled

        CbVen.Items.Add("Vendedor: Todos")
        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from VVende where usa=1 order by codigo", CbVen, 3, False)
        ChAgrupaVen.Enabled = CbVen.Enabled

        CbGru.Items.Add("Grupo: Todos")
        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from " & MNube & "VGrupos where usa=1 order by codigo", CbGru, 3, False)

        ' Each header Tag holds the SQL expression behind that column: a field, a join field or an
        ' aggregate. MNube is prefixed to the tables that need it.
        DGV.Columns("DGVNombreimp").HeaderCell.Tag = "VCuenta.nombre"
        DGV.Columns("DGVNombresuc").HeaderCell.Tag = "FSucurs.nombre"
        DGV.Columns("DGVNombreVen").HeaderCell.Tag = "VVende.nombre"
        DGV.Columns("DGVNeto").HeaderCell.Tag = "sum(" & MNube & "vventas.neto)"
        DGV.Columns("DGVTotal").HeaderCell.Tag = "sum(bruto)"

        DGVP.Columns("DGVPImputacion").HeaderCell.Tag = "imputac"
        DGVP.Columns("DGVPNombreimp").HeaderCell.Tag = "FImppag.nombre"
        DGVP.Columns("DGVPNeto").HeaderCell.Tag = "sum(pagos-iva-gcias-ibrutos-sijp)"
        DGVP.Columns("DGVPTotal").HeaderCell.Tag = "sum(pagos)"

        DGVComp.Columns("DGVCompNombreImp").HeaderCell.Tag = "vtipoco.nombre"
        DGVComp.Columns("DGVCompImputacion").HeaderCell.Tag = "vtipoco.codigo"
        DGVComp.Columns("DGVCompNombre").HeaderCell.Tag = "vtasiva.nombre"
        DGVComp.Columns("DGVCompSucursal").HeaderCell.Tag = "round(" & MNube & "VDetall.iva,1)"
        DGVComp.Columns("DGVCompNeto").HeaderCell.Tag = "sum(" & MNube & "VDetall.importe*" & TxAux & ")"
        DGVComp.Columns("DGVCompProveedor").HeaderCell.Tag = "proveedor"
        DGVComp.Columns("DGVCompImputacion2").HeaderCell.Tag = MNube & "vventas.tipo_compr"
        DGVComp.Columns("DGVCompNumero").HeaderCell.Tag = MNube & "vventas.numero"

        DGVPerc.Columns("DGVPercDia").HeaderCell.Tag = "fecha_pago"
        DGVPerc.Columns("DGVPercProveedor").HeaderCell.Tag = "proveedor"
        DGVPerc.Columns("DGVPercOP").HeaderCell.Tag = MNube & "vcobros.num_op"
        DGVPerc.Columns("DGVPercSucursal").HeaderCell.Tag = "jurisdiccion+'- '+detalle"
        DGVPerc.Columns("DGVPercTotal").HeaderCell.Tag = "sum(vretiibb.importe)"

        DirectCast(_Tlb_Filtro.DropDown, ToolStripDropDownMenu).ShowImageMargin = False
    End Sub
    Private Sub ZResumenVentas_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        DGV.Focus()
    End Sub
    Private Sub ZResumenVentas_FormClosed(Sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The three work tables are named with the UID prefix, one set per user. On Error Resume
        ' Next lets a table that does not exist be skipped, so the remaining drops and the Close
        ' still run.
        Cursor.Current = Cursors.WaitCursor
        With ConectarBD(MiRuta)
            On Error Resume Next
            .Execute("Drop table " & UID & "ResV2")
            .Execute("Drop table " & UID & "ResV0")
            .Execute("Drop table " & UID & "ResV1")
            .Close()
            On Error GoTo 0
        End With
        SaleForm(Me, True)
    End Sub
    Private Sub ZResumenVentas_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 1)
    End Sub
    Private Sub ZResumenVentas_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        TooltipOnDisabled(sender, e, ToolTip1, Me)
    End Sub
    Private Sub Option1_CheckedChanged(Sender As Object, e As EventArgs) Handles Option1.CheckedChanged
        ' The summary-only view hides the code and detail columns and disables the Option7 detail
        ' choices, which do not apply here.
        If Sender.Checked Then
            Option7_0.Enabled = False
            Option7_1.Enabled = False
            DGVA.Columns("DGVACodigo").Visible = False
            DGVA.Columns("DGVADetalle").Visible = False
            If CanFocus Then GetData()
            DGVA.Focus()
        End If
    End Sub
    Private Sub Option3_CheckedChanged(Sender As Object, e As EventArgs) Handles Option3.CheckedChanged
        If Sender.Checked And CanFocus Then
            Option7_0.Enabled = True
            Option7_1.Enabled = True
            ' If Option7_1 was not already checked, checking it fires its handler, which hides the
            ' per-document columns.
            Option7_1.Checked = True
            DGVA.Columns("DGVACodigo").Visible = True
            DGVA.Columns("DGVADetalle").Visible = True
            If CanFocus Then GetData()
            DGVA.Focus()
        End If
    End Sub
    Private Sub Option7_0_CheckedChanged(Sender As Object, e As EventArgs) Handles Option7_0.CheckedChanged
        If Sender.Checked Then
            ' In budgets mode the IVA column stays hidden while the other per-document columns are
            ' shown.
            If Tag <> "Presup" Then DGVA.Columns("DGVAIva").Visible = True
            DGVA.Columns("DGVATipocompr").Visible = True
            DGVA.Columns("DGVANumero").Visible = True
            DGVA.Columns("DGVASucursal").Visible = True
            DGVA.Columns("DGVAVende").Visible = True
            If CanFocus Then GetData()
            DGVA.Focus()
        End If
    End Sub
    Private Sub Option7_1_CheckedChanged(Sender As Object, e As EventArgs) Handles Option7_1.CheckedChanged
        ' Both conditions must hold, so a change made while the form is not focusable leaves the
        ' columns as they are.
        If Sender.Checked And CanFocus Then
            DGVA.Columns("DGVAIva").Visible = False
            DGVA.Columns("DGVATipocompr").Visible = False
            DGVA.Columns("DGVANumero").Visible = False
            DGVA.Columns("DGVASucursal").Visible = False
            DGVA.Columns("DGVAVende").Visible = False
            If CanFocus Then GetData()
            DGVA.Focus()
        End If
    End Sub
End Class
