' A Windows Forms window that lists supplier records from the CCuit table in a grid and lets the
' user filter, search, sort, print, add, edit, delete and pick a supplier. Every load goes through
' GetData, which appends three condition fragments to a fixed query: MiFiltroN.Resultado, the
' combo-box conditions in Filtros, and the form's Tag. It then refills the grid, reapplies the
' remembered sort in Columna and Direccion, and restores the scroll position and current cell. The
' Tag string also chooses which caller form receives the supplier when the select button runs.
' HabilitaControles runs after each load and toolbar action so that button states follow the row
' count.
Imports System.ComponentModel

Friend Class Proveedores
    Private ReadOnly Mdb As New DAO.DBEngine
    ''' <summary>
    ''' General filter state; its Resultado is appended to the query, and FiltradoN updates it.
    ''' </summary>
    Private MiFiltroN As New DatosFiltrado
    ''' <summary>
    ''' Last search text returned by Buscado; CellPainting passes it to ResaltaDGV for highlighting,
    ''' and it is also handed to FiltradoN.
    ''' </summary>
    Private MiBusca As String
    ''' <summary>
    ''' Conditions from the three combos, each starting with " and ", rebuilt from scratch on every
    ''' combo change.
    ''' </summary>
    Private Filtros As String
    ''' <summary>
    ''' Last query sent to the grid; printing reuses it so the report holds the same filtered rows.
    ''' </summary>
    Private MiSql As String
    Private Columna As Integer = 1
    ''' <summary>
    ''' Sort direction in ListSortDirection terms (0 ascending, 1 descending), so with column 1 the
    ''' first load sorts that column ascending.
    ''' </summary>
    Private Direccion As Byte = 0

    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)

        ' A left click on a child control reaches the form as a parent notification; the cursor
        ' position is converted to client coordinates for ClickLikeWeb.
        If m.Msg = WM_PARENTNOTIFY Then
            If m.WParam.ToInt32 = WM_LBUTTONDOWN Then
                ClickLikeWeb(Me, PointToClient(Cursor.Position))
            End If
        End If
    End Sub
    Private Sub Command1_Click(Sender As Object, e As EventArgs) Handles Command1.Click
        Me.Close()
    End Sub
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' The context menu only opens over a grid; anywhere else the opening is cancelled.
        Dim Grilla As DataGridView = TryCast(ActiveControl, DataGridView)
        If Grilla Is Nothing Then e.Cancel = True : Exit Sub
        ManejarContextMenu(ContextMenuStrip1, Grilla)
    End Sub
    Private Sub CbCuentas_SelectedIndexChanged(Sender As Object, e As EventArgs) Handles CbCuentas.SelectedIndexChanged, CbGanancias.SelectedIndexChanged, CbIVA.SelectedIndexChanged
        ' While the form cannot take focus, for example before it is shown, index changes do not
        ' trigger a reload.
        If Me.CanFocus = False Then Exit Sub

        Filtros = ""
        ' Index 0 is the "all" entry added in Load, so only real items add a condition; the code
        ' is the leading text of "code- name", e.g. "12- Xyz" gives " and imputacion='12'".
        If CbCuentas.SelectedIndex > 0 Then
            Filtros &= " and imputacion='" & Replace(Strings.Left(CbCuentas.Text, 2), "'", "''") & "'"
        End If
        If CbGanancias.SelectedIndex > 0 Then
            Filtros &= " and tipo_prove='" & Replace(Strings.Left(CbGanancias.Text, 1), "'", "''") & "'"
        End If
        If CbIVA.SelectedIndex > 0 Then
            Filtros &= " and IVA='" & Replace(Strings.Left(CbIVA.Text, 2), "'", "''") & "'"
        End If

        ' Late-bound call that puts the selected text in the combo's tooltip.
        Sender.tooltiptext = Sender.text

        GetData()
    End Sub
    Private Sub DGV_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGV.CellFormatting
        ' CUIT values that begin with two spaces are drawn red, gold when selected; every cell
        ' then goes through PintaDGV.
        If e.ColumnIndex = DGV.Columns("DGVCuit").Index AndAlso IsNothing(e.Value) = False Then
            If Strings.Left(e.Value.ToString, 2) = "  " Then
                e.CellStyle.ForeColor = Color.Red
                e.CellStyle.SelectionForeColor = Color.Gold
            End If
        End If

        PintaDGV(sender, e, True)
    End Sub
    Private Sub DGV_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DGV.CellPainting
        ResaltaDGV(e, MiBusca)
    End Sub
    Private Sub DGV_KeyDown(sender As Object, e As KeyEventArgs) Handles DGV.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter acts as the select button, but only while that button is enabled.
            If _Tlb_Selecciona.Enabled = True Then Tlb_ButtonClick(_Tlb_Selecciona, New EventArgs)
        End If
    End Sub
    Private Sub DGV_Sorted(sender As Object, e As EventArgs) Handles DGV.Sorted
        StB.Items(1).Text = "Orden: " & DGV.SortedColumn.HeaderText & IIf(DGV.SortOrder = SortOrder.Ascending, "", " (descendente)")
        Columna = DGV.SortedColumn.Index
        ' SortOrder Ascending is 1 and Descending is 2, so subtracting 1 gives 0 or 1, the
        ' direction values DGV.Sort takes in GetData.
        Direccion = DGV.SortOrder - 1
    End Sub
    Private Sub DGV_SelectionChanged(sender As Object, e As EventArgs) Handles DGV.SelectionChanged
        SumaCeldas(sender, ToolTip1)
    End Sub
    Private Sub Proveedores_KeyDown(Sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F4 Then Call Process.Start("Calc.exe") : Exit Sub
        If e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me.ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3210")

        ElseIf e.KeyCode = Keys.C And e.Control = True Then
            If CopiaCeldasDGV(Me.ActiveControl) = True Then
                e.Handled = True
            End If

        ElseIf e.KeyCode = Keys.F And e.Control = True Then
            ' Ctrl+F starts a new search only when searching is enabled; Ctrl+G repeats the last
            ' one without that check.
            If _Tlb_Busqueda.Enabled Then _Tlb_Busqueda0.PerformClick()

        ElseIf e.KeyCode = Keys.G And e.Control = True Then
            _Tlb_Busqueda1.PerformClick()

        End If
    End Sub
    Private Sub Proveedores_Load(Sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor

        Icon = IconoDe(My.Resources.Proveedores)

        ' When not released, print items 1 to 5 are passed to NoLiberado.
        If Liberado = False Then
            NoLiberado(_Tlb_Impresion1, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion2, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion3, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion4, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion5, Me, ToolTip1, 0)
        End If

        With Me
            .Owner = Principal
            AjustaFondo(Me, LetraGrande, True)
        End With

        'Obtengo la lista de cuentas con imputación
        CbCuentas.Items.Add("Imputación: " & "Todas")
        ' Each combo gets its "all" entry before LlenaCombo adds "code- name" rows, so index 0
        ' always means no filter.
        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from CCuenta where usa=1 order by codigo", CbCuentas, 3, False)

        'Obtengo la lista de tipos de proveedores para retención de ganancias
        CbGanancias.Items.Add("Tipo: " & "Todos")
        LlenaCombo(StrConexion, "Select tipo+'- '+concepto from CGcias group by tipo, concepto order by tipo", CbGanancias, 1, False)

        'Obtengo la lista de tipos de clientes por Inscripción en IVA
        CbIVA.Items.Add("Categoría IVA: " & "Todas")
        LlenaCombo(StrConexion, "Select tipo+'- '+concepto from VTipocl", CbIVA, 1, False)

        'Se llena el DataGridView con los datos de la consulta
        GetData()

        ' Reopens on the row remembered in PunteProve from the last selection; an out-of-range row
        ' or a missing current cell is ignored.
        Try
            DGV.CurrentCell = DGV(DGV.CurrentCell.ColumnIndex, PunteProve)

        Catch
        End Try

        'Ocultamos la barra de imagenes del menú de botones del Combo en el ToolStrip
        DirectCast(_Tlb_Filtro.DropDown, ToolStripDropDownMenu).ShowImageMargin = False
    End Sub
    Private Sub Proveedores_KeyPress(Sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress
        If Me.ActiveControl.Name = "DGV" Then
            ' Typed digits (characters between '/' and ':') position the grid by CUIT, and any
            ' other character positions it by supplier name.
            Posicionamiento(IIf(e.KeyChar > "/"c And e.KeyChar < ":"c, DGV.Columns("DGVCuit").Index, DGV.Columns("DGVProveedor").Index), DGV, AscW(e.KeyChar))
        End If
    End Sub
    Private Sub Proveedores_FormClosed(Sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        SaleForm(Me, True)
    End Sub
    Private Sub Proveedores_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 1)
    End Sub
    Private Sub Proveedores_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' In the summary mode the caller's combo text holds the name padded to 100 characters
        ' followed by the CUIT, so characters 101 to 113 are the 13-character CUIT, e.g.
        ' "00-00000000-0".
        If Me.Tag = " and 1 = 1 " Then Ubicarse(DGV.Columns("DGVCuit").Index, -1, True, DGV, Mid$(Resumenproveedor.CbProv.Text, 101, 13), 0, "", 0, "", 0, "")
    End Sub

    Public Sub Tlb_ButtonClick(Sender As Object, e As EventArgs) Handles _Tlb_A.Click, _Tlb_M.Click, _Tlb_B.Click, _Tlb_Selecciona.Click, _Tlb_Busqueda.ButtonClick, _Tlb_Impresion.ButtonClick, _Tlb_Filtro.ButtonClick
        Cursor.Current = Cursors.WaitCursor

        Dim Herr As ToolStripItem = CType(Sender, ToolStripItem)

        DGV.Focus()
        ' The action depends on the item's position within its owning strip, so moving items
        ' changes what they do; positions 3, 5, 7 and 9 have no case.
        Select Case Herr.Owner.Items.IndexOf(Herr)
            Case 0
                If VerificoPermiso("ComprasConfigura", "A", "B", ToolTip1, DGV, "") Then
                    'Habilitamos el campo Cuit, para introducir un valor de prueba que oficie de clave
                    Proveedoresaltas.MaskCuit.Enabled = True
                    Proveedoresaltas.Lbmotivo.Text = "alta x proveedores"
                    Proveedoresaltas.ShowDialog()

                End If

            Case 1
                If VerificoPermiso("ComprasConfigura", "M", "B", ToolTip1, DGV, "") Then
                    ' The generic CUIT 00-00000000-0 can be neither edited nor deleted.
                    If DGV("DGVCuit", DGV.CurrentRow.Index).Value.ToString = "00-00000000-0" Then
                        MsgBox("Este dato no se puede modificar.", vbCritical + vbOKOnly)
                    Else
                        Proveedoresaltas.Text = "Modificación de proveedor"
                        Proveedoresaltas.Lbmotivo.Text = "modif x proveedores"
                        Proveedoresaltas.ShowDialog()

                    End If
                End If

            Case 2
                If VerificoPermiso("ComprasConfigura", "B", "B", ToolTip1, DGV, "") Then
                    If DGV("DGVCuit", DGV.CurrentRow.Index).Value.ToString = "00-00000000-0" Then
                        MsgBox("No se puede modificar este dato.", vbExclamation + vbOKOnly)
                    Else
                        If MsgBox("¿Desea realmente eliminar este proveedor?", vbQuestion + vbYesNo) = vbYes Then
                            Dim Mibase As DAO.Database = ConectarBD(MiRuta)

                            ' Deletes by CUIT with single quotes doubled, in the table prefixed by
                            ' MNube.
                            Mibase.Execute("Delete from " & MNube & "CCuit where CUIT='" & Replace(DGV("DGVCuit", DGV.CurrentRow.Index).Value.ToString, "'", "''") & "'", DAO.RecordsetOptionEnum.dbSeeChanges)
                            ' The row goes through its bound item, without a reload.
                            ' Selection and the total are then fixed by hand.
                            DGV.CurrentRow.DataBoundItem.Delete()

                            ' If removing the row left no selection, the last row is selected so
                            ' the grid still has a target.
                            If DGV.SelectedCells.Count = 0 And DGV.Rows.Count > 0 Then DGV.Rows(DGV.Rows.Count - 1).Selected = True
                            StB.Items(2).Text = "Total: " & DGV.RowCount & " registros"
                            Mibase.Close()
                        End If
                    End If
                End If

            Case 4
                ' FiltradoN returns True when the filter changed; the reload then moves to the
                ' first row in the filtered column.
                If FiltradoN(DGV, StB.Items(0), 1, MiBusca, MiFiltroN) = True Then
                    GetData()
                    If IsNothing(DGV.CurrentRow) = False Then DGV.CurrentCell = DGV(ColFiltro, 0)
                End If

            Case 6
                ' A Tag of "Repite" on the search button turns its main click into repeat search.
                If _Tlb_Busqueda.Tag = "Repite" Then
                    _Tlb_Busqueda1.PerformClick()
                Else
                    _Tlb_Busqueda0.PerformClick()
                End If

            Case 8
                _Tlb_Impresion0.PerformClick()

            Case 10
                ' Three pick modes are told apart only by spacing in the Tag, " and 1=1 " versus "
                ' and 1 = 1 "; both add no real condition when appended in GetData.
                If Me.Tag = " and 1=1 " Then

                    With ComprasCarga
                        .MaskCuit.Text = DGV("DGVCuit", DGV.CurrentRow.Index).Value.ToString
                        ' For the generic CUIT the name is typed by hand and the receipt type is
                        ' fixed; otherwise the name comes from the grid and is locked.
                        If .MaskCuit.Text = "00-00000000-0" Then
                            .CbTC.Enabled = False
                            .TextProveedor.Enabled = True
                            .CbTC.Text = "99- Otros comprobantes"
                            .LbTP.Text = 0
                            .LbObs.Text = ""
                        Else
                            .TextProveedor.Text = DGV("DGVProveedor", DGV.CurrentRow.Index).Value.ToString
                            .TextProveedor.Enabled = False
                            .CbTC.Enabled = True
                            .LbTP.Text = DGV("DGVTipoProve", DGV.CurrentRow.Index).Value.ToString
                            .LbObs.Text = DGV("DGVTipoProve", DGV.CurrentRow.Index).Value.ToString
                        End If
                    End With

                ElseIf Me.Tag = " and 1 = 1 " Then
                    ' The name plus 200 spaces is cut to 100 characters, so the CUIT always starts
                    ' at character 101; "Abc" becomes "Abc" and 97 spaces, then the CUIT and the
                    ' memo.
                    Resumenproveedor.CbProv.Text = Strings.Left(DGV("DGVProveedor", DGV.CurrentRow.Index).Value & "                                                                                                    " & "                                                                                                    ", 100) + DGV("DGVCuit", DGV.CurrentRow.Index).Value + DGV("DGVMemo", DGV.CurrentRow.Index).Value

                Else
                    ' In this mode characters 18 and 19 of the Tag are compared with the
                    ' supplier's imputation; a Tag shaped like the CbCuentas filter, " and
                    ' imputacion='12'", puts the code "12" exactly there.
                    If DGV("DGVImputacion", DGV.CurrentRow.Index).Value.ToString <> Mid(Me.Tag, 18, 2) Then
                        MsgBox("Imposible seleccionar este proveedor. La imputación difiere de 'Compra de mercaderías' o similar.", vbCritical + vbOKOnly)
                        Exit Sub

                    End If
                    StockCarga.MaskCuit.Text = DGV("DGVCuit", DGV.CurrentRow.Index).Value.ToString
                    StockCarga.LbProveedor.Text = DGV("DGVProveedor", DGV.CurrentRow.Index).Value.ToString

                End If

                ' Remembered so that the next opening starts on this row.
                PunteProve = DGV.CurrentRow.Index
                Me.Close()
                ' Leaves before HabilitaControles because the form is closing.
                Exit Sub

        End Select

        HabilitaControles()
    End Sub
    Private Sub Tlb_Impresion(Sender As Object, e As EventArgs) Handles _Tlb_Impresion0.Click, _Tlb_Impresion1.Click, _Tlb_Impresion2.Click, _Tlb_Impresion3.Click, _Tlb_Impresion4.Click, _Tlb_Impresion5.Click
        Cursor.Current = Cursors.WaitCursor

        Dim Herr As ToolStripItem = CType(Sender, ToolStripItem)

        Select Case Herr.Owner.Items.IndexOf(Herr)
            'Esta sub rutina se llama directamente, desde los eventos del menú de botónes del Toolstrip
            Case 0, 1, 2
                'Clientes
                If Herr.Owner.Items.IndexOf(Herr) = 1 Then GoPr = 1
                If Herr.Owner.Items.IndexOf(Herr) = 2 Then GoPr = -1
                Dim Ds As New DataSet
                ' Report rows are read again with MiSql, and the grid's sort column and order are
                ' passed along, so the report follows the screen.
                Dim Adp As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter(MiSql, StrConexion)
                Adp.Fill(Ds, "Clientes")

                ImprimeRep("Datos de proveedores (" & Usuario & ")", "ReportProveedores.rdlc", Ds, True, True, StB.Items(0).Text, StB.Items(1).Text, DGV.SortedColumn.DataPropertyName, DGV.SortOrder, GoPr, Me, "", "", "", "", Usuario, "", True, "")

            Case 4
                ExpExcel(DGV, ToolTip1)

            Case 6
                CopiaPantalla(Me, ToolTip1, Tlb)

            Case 7
                ImprimePantalla(Me, True, True)
        End Select
    End Sub
    Private Sub Tlb_Busqueda(sender As Object, e As EventArgs) Handles _Tlb_Busqueda0.Click, _Tlb_Busqueda1.Click
        Dim Herr As ToolStripItem = CType(sender, ToolStripItem)

        Select Case Herr.Owner.Items.IndexOf(Herr)
            Case 0, 1
                ' Item 0 starts a new search and item 1 repeats; the returned text feeds the cell
                ' highlighting.
                MiBusca = Buscado(DGV, IIf(Herr.Owner.Items.IndexOf(Herr) = 0, True, False), _Tlb_Busqueda, ToolTip1)

        End Select
    End Sub
    Private Sub HabilitaControles()
        _Tlb_A.Enabled = True

        If DGV.Rows.Count = 0 Then
            _Tlb_M.Enabled = False
            _Tlb_B.Enabled = False
            ' On an empty grid the filter button stays enabled while any filter is active, so the
            ' user can still clear it.
            If MiFiltroN.Resultado & Filtros = "" Then _Tlb_Filtro.Enabled = False
            _Tlb_Busqueda.Enabled = False
            _Tlb_Impresion3.Enabled = False
            _Tlb_Selecciona.Enabled = False

        Else
            _Tlb_M.Enabled = True
            _Tlb_B.Enabled = True
            _Tlb_Filtro.Enabled = True
            _Tlb_Busqueda.Enabled = True
            _Tlb_Impresion3.Enabled = Liberado
            ' Selecting is only offered when the form was opened with a Tag, that is as a picker.
            If Me.Tag <> "" Then _Tlb_Selecciona.Enabled = True

        End If
    End Sub
    Public Sub GetData()
        Cursor.Current = Cursors.WaitCursor

        Dim VColActual As Integer
        Dim VFilaActual As Integer
        Dim HColActual As Integer
        Dim HFilaActual As Integer

        ' Scroll position and current cell are saved before the refill; with no grid yet they stay
        ' at 0.
        If DGV.CurrentCell Is Nothing = False And DGV.FirstDisplayedCell Is Nothing = False Then
            VColActual = DGV.FirstDisplayedCell.ColumnIndex
            VFilaActual = DGV.FirstDisplayedCell.RowIndex
            HColActual = DGV.CurrentCell.ColumnIndex
            HFilaActual = DGV.CurrentCell.RowIndex
        End If

        'Obtenemos las filas, con el filtro aplicable
        MiSql = "Select CUIT, PROVEEDOR, TIPO_PROVE, INSCRIPTO, IVA, DOMICILIO, CIUDAD, Email, TELEFONOS, CONTACTO, IMPUTACION, IB, Vto_CI, CMemo from " & MNube & "CCuit where 1=1 " & MiFiltroN.Resultado & Filtros & Me.Tag

        'Se llena el DataGridView con los datos de la consulta
        LlenaDGV(StrConexion, MiSql, DGV, False)

        HabilitaControles()

        ' The refill drops the user's sort, so the remembered column and direction are applied
        ' again.
        DGV.Sort(DGV.Columns(Columna), Direccion)
        StB.Items(2).Text = "Total: " & DGV.RowCount & " registros"

        ' The saved cells may not exist after a filter shrinks the rows; the failure is ignored
        ' and the grid keeps its default position.
        Try
            DGV.FirstDisplayedCell = DGV(VColActual, VFilaActual)
            DGV.CurrentCell = DGV(HColActual, HFilaActual)

        Catch
        End Try

    End Sub
    Private Sub CopiarTSM_Click(sender As Object, e As EventArgs) Handles CopiarTSM.Click
        ' Same copy helper as Ctrl+C, invoked from the context menu.
        CopiaCeldasDGV(Me.ActiveControl)
    End Sub
    Private Sub TsbExpande_Click(sender As Object, e As EventArgs) Handles TsbExpande.Click
        ExpandeGrids(Me, DGV, TsbExpande)
    End Sub

End Class
