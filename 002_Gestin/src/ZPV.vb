' Shows the point-of-sale records (VPVtas joined to vtipoco and FSucurs) in a grid, where the user
' can filter them by branch or through a filter dialog, search, export or copy, and add, modify or
' delete entries. GetData builds the query from the MNube prefix, the dialog filter in
' MiFiltroN.Resultado and the branch clause in Filtros. It fills DGV, reapplies the sort kept in
' Columna and Direccion, and restores the scroll position and current cell. Toolbar handlers
' choose their action by the item's position in its owner strip, and HabilitaControles re-enables
' the buttons from the row count after each action and refresh. MiBusca carries the last search
' text from the search handler to the cell painting.
Imports DAO

Friend Class ZPV
    Dim MiFiltroN As New DatosFiltrado
    ''' <summary>
    ''' MiBusca is the last searched text, which CellPainting highlights. Filtros is the branch
    ''' clause that GetData appends after the dialog filter.
    ''' </summary>
    Dim MiBusca, Filtros, MiSql As String
    ''' <summary>
    ''' Columna and Direccion keep the last user sort so that GetData can reapply it after each
    ''' requery. Both start at 0, which means the first column, ascending.
    ''' </summary>
    Dim Columna As Integer = 0
    Dim Direccion As Byte = 0
    ''' <summary>
    ''' Base processing runs first. A left click on a child control reaches the form as
    ''' WM_PARENTNOTIFY, and its cursor point is converted to client coordinates for ClickLikeWeb.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        MyBase.WndProc(m)
        If m.Msg = WM_PARENTNOTIFY Then
            If m.WParam.ToInt32 = WM_LBUTTONDOWN Then
                Call ClickLikeWeb(Me, PointToClient(Cursor.Position))
            End If
        End If
    End Sub
	Private Sub CbSuc_SelectedIndexChanged(Sender As Object, e As EventArgs)
		' Ignores changes while the form cannot take focus, such as before it is shown.
		If Not Me.CanFocus Then Exit Sub
		Filtros = ""
		' Index 0 is the "Sucursal: Todas" entry added in Load, so it adds no clause. Other
		' entries come from codigo+'- '+nombre, so the first two characters are the branch code:
		' "01- X" gives " and sucursal='01'".
		If CbSuc.SelectedIndex>0 Then Filtros &= " and sucursal='" & Replace(Strings.Left(CbSuc.Text, 2), "'", "''") & "'"
        ' Sender is late bound, and its tooltip mirrors the chosen text so that a cut-off name can
        ' still be read.
        Sender.tooltiptext = Sender.text
		Call GetData()
	End Sub
    Private Sub Command1_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles Command1.Click
        Me.Close()
    End Sub
	Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
		Dim mdgv As DataGridView = TryCast(Me.ActiveControl, DataGridView)
		If mdgv Is Nothing Then e.Cancel = True : Exit Sub
		Call ManejarContextMenu(ContextMenuStrip1, mdgv)
	End Sub
	Private Sub DGV_Sorted(sender As Object, e As EventArgs) Handles DGV.Sorted
		StB.Items(1).Text = "Orden: " & DGV.SortedColumn.HeaderText & IIf(DGV.SortOrder = SortOrder.Ascending, "", " (descendente)")
		Columna = DGV.SortedColumn.Index
		' Maps SortOrder to the direction later passed to DGV.Sort. Ascending (1) gives 0
		' (ascending) and Descending (2) gives 1 (descending).
		Direccion = DGV.SortOrder - 1
	End Sub
	Private Sub DGV_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGV.CellFormatting
		PintaDGV(sender, e,True)
	End Sub
	Private Sub DGV_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DGV.CellPainting
		ResaltaDGV(e, MiBusca)
	End Sub
	Private Sub DGV_SelectionChanged(sender As Object, e As EventArgs) Handles DGV.SelectionChanged
		SumaCeldas(sender, ToolTip1)
	End Sub
	Private Sub ZPV_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		If e.KeyCode = Keys.F4 Then
			Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3490")
		ElseIf e.KeyCode = Keys.C And e.Control Then
			If CopiaCeldasDGV(Me.ActiveControl) Then e.Handled = True
		ElseIf e.KeyCode = Keys.F And e.Control Then
			' Ctrl+F starts a new search only when searching is enabled. Ctrl+G below repeats the
			' last one.
			If _Tlb_Busqueda.Enabled Then _Tlb_Busqueda0.PerformClick()
		ElseIf e.KeyCode = Keys.G And e.Control Then
			_Tlb_Busqueda1.PerformClick()
		End If
	End Sub
	Private Sub ZPV_KeyPress(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
		If Me.ActiveControl.Name = "DGV" Then
			' Typing in the grid positions it by the key pressed. Characters between "/" and ":"
			' are the digits 0 to 9 and search the code column, so "5" goes to DGVCodigo, while
			' any other key searches the name column.
			Call Posicionamiento(IIf(e.KeyChar > "/"c And e.KeyChar < ":"c, DGV.Columns("DGVCodigo").Index, DGV.Columns("DGVNombre").Index), DGV, AscW(e.KeyChar))
		End If
	End Sub
	Private Sub ZPV_Load(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
		Cursor.Current = Cursors.WaitCursor
        Icon = IconoDe(My.Resources.Configurar)
		If Liberado = False Then
			Call NoLiberado(_Tlb_Impresion1, Me, ToolTip1, 0)
			Call NoLiberado(_Tlb_Impresion2, Me, ToolTip1, 0)
			Call NoLiberado(_Tlb_Impresion3, Me, ToolTip1, 0)
			Call NoLiberado(_Tlb_Impresion4, Me, ToolTip1, 0)
			Call NoLiberado(_Tlb_Impresion5, Me, ToolTip1, 0)
		End If
		Me.Owner = Principal   : AjustaFondo(Me,LetraGrande, True)
		' This entry must be added before LlenaCombo appends the branches, so that index 0 always
		' means no branch filter.
		CbSuc.Items.Add("Sucursal: Todas")
		Call LlenaCombo(StrConexion, "Select codigo+'- '+nombre from FSucurs where usa=1 order by codigo", CbSuc, 3, False)
		Call GetData()
		' The header tags hold the SQL expression behind each column, matching the expressions in
		' GetData's query.
		DGV.Columns("DGVCodigo").HeaderCell.Tag = "vpvtas.codigo"
		DGV.Columns("DGVNombre").HeaderCell.Tag = "vtipoco.nombre"
		DGV.Columns("DGVMisuc").HeaderCell.Tag = "iif(sucursal='','Todas',fsucurs.nombre)"
		DGV.Columns("DGVUsa").HeaderCell.Tag = "vpvtas.usa"
		CType(_Tlb_Filtro.DropDown,ToolStripDropDownMenu).ShowImageMargin=False
	End Sub
	Private Sub ZPV_FormClosed(ByVal Sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		Cursor.Current = Cursors.WaitCursor
		Call ActualizoTablasAccess()
		Call SaleForm(Me, True)
	End Sub
	Private Sub ZPV_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
		Call MueveForms(Me, 1)
	End Sub
	''' <summary>
	''' Cases jump from 2 to 4, 6 and 8, so the items in between take no action here.
	''' </summary>
	Private Sub Tlb_ButtonClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles _Tlb_A.Click, _Tlb_Busqueda.ButtonClick, _Tlb_Filtro.ButtonClick, _Tlb_Impresion.ButtonClick, _Tlb_M.Click, _Tlb_B.Click
		Cursor.Current = Cursors.WaitCursor
		Dim MiIndice As System.Windows.Forms.ToolStripItem = Sender
		DGV.Focus()
		Select Case MiIndice.Owner.Items.IndexOf(MiIndice)
			Case 0 ' _Tlb_A
				If VerificoPermiso("VentasConfigura", "A", "B", ToolTip1, DGV, "") Then ZPValtas.ShowDialog()
            Case 1 ' _Tlb_M
                If VerificoPermiso("VentasConfigura", "M", "B", ToolTip1, DGV, "") Then
                    ZPValtas.Text = "Modificación de punto de venta"
                    ZPValtas.ShowDialog()
                End If
            Case 2 ' _Tlb_B
                If VerificoPermiso("VentasConfigura", "B", "B", ToolTip1, DGV, "") Then
                    If MsgBox("¿Desea realmente eliminar este punto de venta?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        Dim DB As Database = ConectarBD(MiRuta)
                        ' Rows are identified by code and voucher type together, matching the
                        ' query's order by codigo, tipocomp. The bound row is then removed locally
                        ' instead of requerying.
                        DB.Execute("Delete from " & MNube & "VPVtas where codigo='" & Replace(DGV("DGVCodigo", DGV.CurrentRow.Index).Value.ToString, "'", "''") & "' and tipocomp='" & Replace(DGV("DGVTipocomp", DGV.CurrentRow.Index).Value.ToString, "'", "''") & "'", RecordsetOptionEnum.dbSeeChanges)
                        DGV.CurrentRow.DataBoundItem.Delete()
                        ' If the deletion leaves nothing selected, the last row is selected so the
                        ' grid keeps a selection.
                        If DGV.SelectedCells.Count = 0 And DGV.Rows.Count > 0 Then DGV.Rows(DGV.Rows.Count - 1).Selected = True
                        StB.Items(2).Text = "Total: " & DGV.RowCount & " registros"
                        DB.Close()
                    End If
                End If
            Case 4 '_Tlb_Filtro
				' FiltradoN returns True only when the filter changed. The grid is then requeried
				' and moved to the top row of ColFiltro.
				If FiltradoN(DGV, StB.Items(0), 1, MiBusca, MiFiltroN) Then
					Call GetData()
					If Not IsNothing(DGV.CurrentRow) Then DGV.CurrentCell = DGV(ColFiltro, 0)
				End If
			Case 6 ' _Tlb_Busqueda
				' A Tag of "Repite" makes the main search button repeat the last search instead of
				' starting a new one.
				If _Tlb_Busqueda.Tag = "Repite" Then
					_Tlb_Busqueda1.PerformClick()
				Else
					_Tlb_Busqueda0.PerformClick()
				End If
            Case 8 ' _Tlb_Impresion
                _Tlb_Impresion0.PerformClick()
		End Select
		' Runs after every action, because adding, deleting or filtering can change the row count.
		Call HabilitaControles()
	End Sub
	Private Sub Tlb_Impresion(ByVal Sender As Object, ByVal e As System.EventArgs) Handles _Tlb_Impresion0.Click, _Tlb_Impresion1.Click, _Tlb_Impresion2.Click, _Tlb_Impresion3.Click, _Tlb_Impresion4.Click, _Tlb_Impresion5.Click
		Cursor.Current = Cursors.WaitCursor
		Dim MiIndice As System.Windows.Forms.ToolStripItem = Sender
		Select Case MiIndice.Owner.Items.IndexOf(MiIndice)
			Case 0, 1, 2
                ' Items 1 and 2 set GoPr to 1 and -1 before the notice; item 0 leaves GoPr
                ' unchanged.
                If MiIndice.Owner.Items.IndexOf(MiIndice) = 1 Then GoPr = 1
                If MiIndice.Owner.Items.IndexOf(MiIndice) = 2 Then GoPr = -1
                MsgBox("Esta función no está habilitada por el momento.", MsgBoxStyle.Exclamation)

            Case 4 '_Tlb_Impresion3 exporta a excel
                Call ExpExcel(DGV, ToolTip1)

            Case 6 '_Tlb_Impresion4
				Call CopiaPantalla(Me, ToolTip1, Tlb)
			Case 7 '_Tlb_Impresion5
				Call ImprimePantalla(Me, True, True)
		End Select
	End Sub
	Private Sub Tlb_Busqueda(sender As Object, e As EventArgs) Handles _Tlb_Busqueda0.Click, _Tlb_Busqueda1.Click
		Cursor.Current = Cursors.WaitCursor
		Dim MiIndice As System.Windows.Forms.ToolStripItem = sender
		Select Case MiIndice.Owner.Items.IndexOf(MiIndice)
			Case 0, 1
				' Item 0 passes True for a new search and item 1 passes False to repeat it. The
				' result is stored in MiBusca for highlighting.
				MiBusca = Buscado(DGV, IIf(MiIndice.Owner.Items.IndexOf(MiIndice) = 0, True, False), _Tlb_Busqueda, ToolTip1)
		End Select
	End Sub
	Private Sub HabilitaControles()
        _Tlb_A.Enabled = True
        If DGV.Rows.Count = 0 Then
            _Tlb_M.Enabled = False
            _Tlb_B.Enabled = False
            ' With an empty grid, the filter button stays enabled while any filter is active, so
            ' that the filter can still be cleared; for example, Filtros=" and sucursal='01'"
            ' keeps it on.
            If MiFiltroN.Resultado & Filtros = "" Then _Tlb_Filtro.Enabled = False
            _Tlb_Busqueda.Enabled = False
            _Tlb_Impresion3.Enabled = False
        Else
            _Tlb_M.Enabled = True
            _Tlb_B.Enabled = True
            _Tlb_Filtro.Enabled = True
            _Tlb_Busqueda.Enabled = True
            ' Excel export is only available when Liberado is True.
            _Tlb_Impresion3.Enabled = Liberado
        End If
    End Sub
    Public Sub GetData()
        Cursor.Current = Cursors.WaitCursor
        'con estas lineas guardo la posición del scroll y la celda seleccionada antes de refrescar la/s grilla/s
        Dim ColPos0, FilPos0, ColPos1, FilPos1 As Integer
        ' Positions are saved only when both cells exist; otherwise they stay 0 and the restore
        ' targets the top-left cell.
        If Not DGV.CurrentCell Is Nothing And Not DGV.FirstDisplayedCell Is Nothing Then
            ColPos0 = DGV.FirstDisplayedCell.ColumnIndex
            FilPos0 = DGV.FirstDisplayedCell.RowIndex
            ColPos1 = DGV.CurrentCell.ColumnIndex
            FilPos1 = DGV.CurrentCell.RowIndex
        End If
        ' The join also matches rows whose sucursal is empty against every FSucurs row, which
        ' shows them as 'Todas'. Distinct collapses those duplicates into one row.
        MiSql = "Select distinct " & MNube & "VPVtas.codigo as CODIGO, TIPOCOMP, vtipoco.nombre as NOMBRE, DETALLE, VTO, SUCURSAL, iif(sucursal='','Todas',fsucurs.nombre) as MISUC, IMPUTACION, " & MNube & "VPVtas.usa as USA from " & MNube & "VPVtas, vtipoco, FSucurs where (fsucurs.codigo=" & MNube & "VPVtas.sucursal or " & MNube & "VPVtas.sucursal='') and " & MNube & "VPVtas.tipocomp=vtipoco.codigo " & MiFiltroN.Resultado & Filtros & " order by " & MNube & "VPVtas.codigo, tipocomp"
        Call LlenaDGV(StrConexion, MiSql, DGV, False)
        Call HabilitaControles()
        ' Reapplies the saved sort, because LlenaDGV reloads the rows in the query's order.
        DGV.Sort(DGV.Columns(Columna), Direccion)
        ' Recalculates the Detalle column width for the new data.
        Call ZPV_Resize(Nothing, New EventArgs())
        StB.Items(2).Text = "Total: " & DGV.RowCount & " registros"
        ' The saved cells may no longer exist after a filter or deletion. The exception is then
        ' ignored and the grid keeps its default position.
        Try
            DGV.FirstDisplayedCell = DGV(ColPos0, FilPos0)
            DGV.CurrentCell = DGV(ColPos1, FilPos1)
        Catch
        End Try
    End Sub
	Private Sub CopiarTSM_Click(sender As Object, e As EventArgs) Handles CopiarTSM.Click
		Call CopiaCeldasDGV(Me.ActiveControl)
	End Sub
    Private Sub ZPV_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Setting Fill and then NotSet sizes Detalle to the remaining width once, then leaves it
        ' freely resizable.
        DGV.Columns.Item("DGVDetalle").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGV.Columns.Item("DGVDetalle").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
    End Sub
End Class
