' Lists one configuration table at a time in the grid DGV and lets the user add, modify, delete,
' filter, search and print its rows; the table is chosen by the text in Principal.Tag. Load sets
' the title, icon and extra visible columns for that table, then GetData builds MiSql from the tag
' plus the active filter, fills the grid, and restores the sort and scroll position. Every toolbar
' button is routed by its position among its owner's items, and each routed action ends in
' HabilitaControles. Deletion first queries the tables that may reference the selected code
' through DAO, and deletes only when none of them has a match. MiSql is reused for printing,
' MiBusca for highlighting cells, and Columna/Direccion to keep the user's sort across reloads.
Imports System.Drawing.Printing
Imports Microsoft.Reporting.WinForms
Imports System.ComponentModel

''' <summary>
''' The table name is not stored on the form; every method reads Principal.Tag again. A different
''' tag while the form is open would therefore change which table later reloads, deletes and help
''' topics use.
''' </summary>
Friend Class Cuentascompras
    ''' <summary>
    ''' Holds the current filter. Its Resultado text is appended right after "where 1=1" in GetData.
    ''' An empty Resultado means no filter, and HabilitaControles also reads it to decide whether
    ''' the filter button may stay enabled on an empty grid.
    ''' </summary>
    Private MiFiltroN As New DatosFiltrado
    ''' <summary>
    ''' MiBusca is the last searched text, which CellPainting uses to highlight cells. MiSql is the
    ''' last query run, which printing runs again. Columna is the sort column index. Direccion is 0
    ''' for ascending and 1 for descending, so it can be passed straight to DGV.Sort as a
    ''' ListSortDirection.
    ''' </summary>
    Private MiBusca As String, MiSql As String, Columna As Integer = 1, Direccion As Byte = 0
    ''' <summary>
    ''' The base handler runs first so normal message processing is unchanged. WM_PARENTNOTIFY
    ''' reaches the form when a child control is clicked, so clicks on any child with the left
    ''' button are forwarded to ClickLikeWeb in form client coordinates.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        MyBase.WndProc(m)
        If m.Msg = WM_PARENTNOTIFY Then 'Se está clickeando
            If m.WParam.ToInt32() = WM_LBUTTONDOWN Then 'Botón izquierdo presionado
                ClickLikeWeb(Me, Me.PointToClient(System.Windows.Forms.Cursor.Position))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Closing still goes through FormClosing, which can cancel it for the branches table.
    ''' </summary>
    Private Sub Command1_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The control that has focus when the menu opens is handed over as the grid the menu acts on.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As CancelEventArgs) Handles ContextMenuStrip1.Opening
        ManejarContextMenu(ContextMenuStrip1, CType(ActiveControl, DataGridView))
    End Sub
    ''' <summary>
    ''' Closing is blocked only in the branches mode. There, the Depósito column of the grid's bound
    ''' "table1" is summed over all rows. For example, three branches that all hold 0 give a sum of
    ''' 0, so a message is shown and e.Cancel keeps the form open.
    ''' </summary>
    Private Sub Cuentascompras_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        'Verifica que haya al menos una sucursal con depósito
        If Principal.Tag = MNube & "FSucurs" Then
            If DGV.DataSource.Tables("table1").Compute("Sum(Depósito)", "") = 0 Then
                MsgBox("Error: Debe configurarse al menos una sucursal con depósito.", MsgBoxStyle.Critical)
                e.Cancel = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' F4 opens the Windows calculator and F1 opens a help topic chosen by the current table.
    ''' Ctrl+C copies the selected cells, Ctrl+F starts a new search and Ctrl+G repeats the last
    ''' one.
    ''' </summary>
    Private Sub Cuentascompras_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F4 Then
            Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then
            ' "VTasiva" is compared without the MNube prefix, matching how Load and the delete
            ' branch compare it.
            Select Case Principal.Tag
                Case MNube & "CCuenta"
                    Help.ShowHelp(Me.ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3060")
                Case MNube & "VCuenta"
                    Help.ShowHelp(Me.ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3110")
                Case MNube & "FImppag"
                    Help.ShowHelp(Me.ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3070")
                Case MNube & "FSucurs"
                    Help.ShowHelp(Me.ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3130")
                Case MNube & "VVende"
                    Help.ShowHelp(Me.ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3140")
                Case MNube & "VCobra"
                    Help.ShowHelp(Me.ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3170")
                Case "VTasiva"
                    Help.ShowHelp(Me.ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3190")
                Case MNube & "VMonedas"
                    Help.ShowHelp(Me.ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3195")
            End Select
        ElseIf e.KeyCode = Keys.C And e.Control = True Then 'Control+C
            ' The key is marked handled only when the copy succeeded; otherwise the grid's own
            ' Ctrl+C processing still runs.
            If CopiaCeldasDGV(Me.ActiveControl) Then e.Handled = True
        ElseIf e.KeyCode = Keys.F And e.Control = True Then 'Control+F
            ' A new search is offered only while the search button is enabled, which
            ' HabilitaControles turns off on an empty grid. Ctrl+G below has no such check.
            If _Tlb_Busqueda.Enabled Then _Tlb_Busqueda0.PerformClick()
        ElseIf e.KeyCode = Keys.G And e.Control = True Then 'Control+G
            _Tlb_Busqueda1.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' Typing while the grid has focus jumps to a matching row. Characters strictly between "/" and
    ''' ":" are the digits 0 to 9. Typing "7" therefore searches the code column, while "a" searches
    ''' the name column, and the character's code is passed on.
    ''' </summary>
    Private Sub Cuentascompras_KeyPress(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If Me.ActiveControl.Name = "DGV" Then
            Posicionamiento(IIf(e.KeyChar > "/"c And e.KeyChar < ":"c, DGV.Columns("DGVCodigo").Index, DGV.Columns("DGVNombre").Index),
                            DGV, AscW(e.KeyChar))
        End If
    End Sub
    Private Sub Cuentascompras_Load(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        ' When Liberado is false, the five print submenu items are handed to NoLiberado together
        ' with the form's tooltip.
        If Not Liberado Then
            NoLiberado(_Tlb_Impresion1, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion2, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion3, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion4, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion5, Me, ToolTip1, 0)
        End If
        Me.Owner = Principal
        AjustaFondo(Me, LetraGrande, True)
        ' The default sort is the first column. The VAT rates mode hides the code column and
        ' switches the sort to column index 1.
        Columna = 0
        ' Each table gets its own title and icon, and only the extra columns it needs are made
        ' visible. The accounts-for-purchases mode keeps the title set in the designer.
        Select Case Principal.Tag
            Case MNube & "CCuenta"
                Me.Icon = IconoDe(My.Resources.Configurar)
            Case MNube & "VCuenta"
                Me.Icon = IconoDe(My.Resources.Configurar)
                Me.Text = "Cuentas de ventas o ingresos"
                DGV.Columns("DGVCodAFIP").Visible = True
            Case MNube & "FImppag"
                Me.Icon = IconoDe(My.Resources.Configurar)
                Me.Text = "Cuentas de fondos"
                DGV.Columns("DGVTipo").Visible = True
                DGV.Columns("DGVME").Visible = True
            Case MNube & "FSucurs"
                Me.Icon = IconoDe(My.Resources.Sucursales)
                Me.Text = "Centros de costo (sucursales)"
                DGV.Columns("DGVDepósito").Visible = True
            Case MNube & "VVende"
                Me.Icon = IconoDe(My.Resources.Configurar)
                Me.Text = "Vendedores"
            Case MNube & "VCobra"
                Me.Icon = IconoDe(My.Resources.Configurar)
                Me.Text = "Cobradores"
            Case "VTasiva"
                Me.Icon = IconoDe(My.Resources.SignPercent)
                Me.Text = "Tasas de I.V.A."
                DGV.Columns("DGVCodigo").Visible = False
                DGV.Columns("DGVTasa").Visible = True
                Columna = 1
            Case MNube & "VMonedas"
                Me.Icon = IconoDe(My.Resources.Configurar)
                Me.Text = "Tipos de moneda"
                DGV.Columns("DGVValor").Visible = True
        End Select
        ' Keeps the starting sort column index in the toolbar's Tag before the first load.
        Tlb.Tag = Columna
        ' The grid is filled only after the column visibility above is set, so the first sort and
        ' resize see the final layout.
        GetData()
        DGV.Focus()
    End Sub
    ''' <summary>
    ''' Pending Access table updates run before SaleForm is called, while the wait cursor is shown.
    ''' </summary>
    Private Sub Cuentascompras_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Cursor.Current = Cursors.WaitCursor
        ActualizoTablasAccess()
        SaleForm(Me, False)
    End Sub
    Private Sub Cuentascompras_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 1)
    End Sub
    Private Sub Cuentascompras_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        TooltipOnDisabled(sender, e, ToolTip1, Me)
    End Sub
    ''' <summary>
    ''' Formatting is delegated for every cell; the True argument is passed through unchanged.
    ''' </summary>
    Private Sub DGV_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DGV.CellFormatting
        PintaDGV(CType(sender, DataGridView), e, True)
    End Sub
    ''' <summary>
    ''' Highlighting follows MiBusca, so it changes as soon as Tlb_Busqueda stores a new search text
    ''' and the grid repaints.
    ''' </summary>
    Private Sub DGV_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DGV.CellPainting
        ResaltaDGV(e, MiBusca)
    End Sub
    ''' <summary>
    ''' Shows the new order in status item 1, which is later printed on reports, and remembers the
    ''' sort for the next GetData. SortOrder.Ascending is 1 and Descending is 2, so subtracting 1
    ''' gives the 0 or 1 that DGV.Sort expects.
    ''' </summary>
    Private Sub DGV_Sorted(sender As Object, e As EventArgs) Handles DGV.Sorted
        StB.Items(1).Text = "Orden: " & DGV.SortedColumn.HeaderText & IIf(DGV.SortOrder = SortOrder.Ascending, "", " (descendente)")
        Columna = DGV.SortedColumn.Index
        Direccion = DGV.SortOrder - 1
    End Sub
    ''' <summary>
    ''' Each selection change recomputes the sum shown for the selected cells.
    ''' </summary>
    Private Sub DGV_SelectionChanged(sender As Object, e As EventArgs) Handles DGV.SelectionChanged
        SumaCeldas(sender, ToolTip1)
    End Sub
    ''' <summary>
    ''' Handles the main toolbar buttons. Positions 0, 1, 2, 4, 5 and 7 mean add, modify, delete,
    ''' filter, search and print; any other position does nothing. Reordering or inserting toolbar
    ''' items therefore changes which action runs.
    ''' </summary>
    Private Sub Tlb_ButtonClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles _Tlb_A.Click, _Tlb_M.Click, _Tlb_B.Click, _Tlb_Filtro.Click, _Tlb_Busqueda.ButtonClick, _Tlb_Impresion.ButtonClick
        ' MiCodigo starts empty, so a delete without a current row works with an empty code.
        Dim MiCta As DAO.Recordset, Acceso As DAO.Database, MiCodigo As String = ""
        Cursor.Current = Cursors.WaitCursor
        With CType(Sender, ToolStripItem)
            'Paso el foco al DGV para manejar los eventos LostFocus que hubieran
            DGV.Focus()
            'Divide por los ToolStripButtons (independientemente de que tengan o no Menú)
            Select Case .Owner.Items.IndexOf(Sender)
                ' Cash/fund accounts use their own add dialog under the "FondosConfigura"
                ' permission. Every other table uses CuentasComprasAltas under "ComprasConfigura".
                Case 0 'Añadir
                    If Principal.Tag = MNube & "FImppag" Then
                        If VerificoPermiso("FondosConfigura", "A", "B", ToolTip1, DGV, "") Then
                            CuentasComprasAltasFondos.ShowDialog()
                        End If
                    Else
                        If VerificoPermiso("ComprasConfigura", "A", "B", ToolTip1, DGV, "") Then
                            CuentasComprasAltas.ShowDialog()
                        End If
                    End If

                ' The currency with code "0" is refused before any permission check. Fund accounts
                ' open their own dialog. The other tables check a permission per table and then
                ' open the shared dialog titled "Modificación".
                Case 1 'Modificar
                    If Principal.Tag = MNube & "VMonedas" And DGV("DGVCodigo", DGV.CurrentRow.Index).Value = "0" Then
                        MsgBox("Imposible modificar la moneda predeterminada del sistema.", MsgBoxStyle.Critical)
                    ElseIf Principal.Tag = MNube & "FImppag" Then
                        If VerificoPermiso("FondosConfigura", "M", "B", ToolTip1, DGV, "") Then
                            CuentasComprasAltasFondos.Text = "Modificación"
                            CuentasComprasAltasFondos.ShowDialog()
                        End If
                    Else
                        Select Case Principal.Tag
                            Case MNube & "CCuenta"
                                ' A denied permission leaves the whole handler, so
                                ' HabilitaControles at the end is not run in that case.
                                If Not VerificoPermiso("ComprasConfigura", "M", "B", ToolTip1, DGV, "") Then Exit Sub
                            Case MNube & "VCuenta"
                                If Not VerificoPermiso("VentasConfigura", "M", "B", ToolTip1, DGV, "") Then Exit Sub
                            Case MNube & "FImppag"
                                If Not VerificoPermiso("FondosConfigura", "M", "B", ToolTip1, DGV, "") Then Exit Sub
                            Case MNube & "FSucurs"
                                If Not VerificoPermiso("FondosConfigura", "M", "B", ToolTip1, DGV, "") Then Exit Sub
                            Case MNube & "VCobra"
                                If Not VerificoPermiso("VentasConfigura", "M", "B", ToolTip1, DGV, "") Then Exit Sub
                            Case MNube & "VVende"
                                If Not VerificoPermiso("VentasConfigura", "M", "B", ToolTip1, DGV, "") Then Exit Sub
                            Case "VTasiva"
                                If Not VerificoPermiso("VentasConfigura", "M", "B", ToolTip1, DGV, "") Then Exit Sub
                            Case MNube & "VMonedas"
                                If Not VerificoPermiso("FondosConfigura", "M", "B", ToolTip1, DGV, "") Then Exit Sub
                        End Select
                        ' The title is set on the dialog before showing it, so the dialog opens in
                        ' modify mode rather than add mode.
                        CuentasComprasAltas.Text = "Modificación"
                        CuentasComprasAltas.ShowDialog()
                    End If

                ' Deletion opens the database from MiRuta and then runs, per table, a chain of
                ' snapshot queries on the tables that may use the selected code. The first query
                ' that returns a row stops the chain with its own message. Only when every query
                ' is empty is the row deleted in the database and then from the bound DataTable.
                ' Every path closes the recordset it opened and the database.
                Case 2 'Eliminar
                    Acceso = ConectarBD(MiRuta)
                    ' Single quotes in the code are doubled so the code can sit inside a quoted
                    ' SQL literal. For example, a code O'R becomes O''R.
                    If DGV.CurrentRow IsNot Nothing Then MiCodigo = Replace(Convert.ToString(DGV("DGVCodigo", DGV.CurrentRow.Index).Value), "'", "''")
                    Select Case Principal.Tag
                        Case MNube & "CCuenta"
                            ' Accounts for purchases are checked against suppliers' default
                            ' account (CCuit) and then against purchase documents (CCompras).
                            If VerificoPermiso("ComprasConfigura", "B", "B", ToolTip1, DGV, "") Then
                                'Verificaciones: Proveedores, Comprobantes
                                MiCta = Acceso.OpenRecordset("Select * from " & MNube & "CCuit where imputacion='" &
                                                             MiCodigo & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                                ' A freshly opened snapshot is at EOF only when no row matched, so
                                ' EOF here means "not used".
                                If MiCta.EOF Then
                                    MiCta.Close()
                                    MiCta = Acceso.OpenRecordset("Select * from " & MNube & "CCompras where imputacion='" &
                                                                 MiCodigo & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                                    If MiCta.EOF Then
                                        MiCta.Close()
                                        Acceso.Execute("Delete from " & MNube & "CCuenta where codigo='" &
                                                                  MiCodigo & "'", DAO.RecordsetOptionEnum.dbSeeChanges)
                                        Acceso.Close()
                                        ' Removing the bound row from the in-memory table updates
                                        ' the grid without running GetData again.
                                        DGV.CurrentRow.DataBoundItem.Delete()
                                        ' If the delete left no cell selected but rows remain, the
                                        ' last row is selected. For example, deleting one of 5
                                        ' rows leaves 4, and row index 3 gets selected.
                                        If DGV.SelectedCells.Count = 0 And DGV.Rows.Count > 0 Then DGV.Rows(DGV.Rows.Count - 1).Selected = True
                                    Else
                                        MiCta.Close()
                                        Acceso.Close()
                                        MsgBox("No puede eliminar una cuenta que se encuentra utilizada en imputaciones de compras y/o gastos.", MsgBoxStyle.Critical)
                                    End If
                                Else
                                    MiCta.Close()
                                    Acceso.Close()
                                    MsgBox("No puede eliminar una cuenta que se encuentra utilizada como imputación predeterminada de un proveedor.", MsgBoxStyle.Critical)
                                End If
                            Else
                                Acceso.Close()
                            End If
                        ' The query order is VVentas then VMasiva, but the Else branches are
                        ' nested inside out. The first message below belongs to the VMasiva check
                        ' and the second to the VVentas check.
                        Case MNube & "VCuenta"
                            If VerificoPermiso("VentasConfigura", "B", "B", ToolTip1, DGV, "") Then
                                'Verificaciones: Comprobantes, Facturas masivas
                                MiCta = Acceso.OpenRecordset("Select * from " & MNube & "VVentas where imputacion='" &
                                                             MiCodigo & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                                If MiCta.EOF Then
                                    MiCta.Close()
                                    MiCta = Acceso.OpenRecordset("Select * from " & MNube & "VMasiva where imputacion='" &
                                                                 MiCodigo & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                                    If MiCta.EOF Then
                                        MiCta.Close()
                                        Acceso.Execute("Delete from " & MNube & "VCuenta where codigo='" &
                                                                  MiCodigo & "'", DAO.RecordsetOptionEnum.dbSeeChanges)
                                        Acceso.Close()
                                        DGV.CurrentRow.DataBoundItem.Delete()
                                        If DGV.SelectedCells.Count = 0 And DGV.Rows.Count > 0 Then DGV.Rows(DGV.Rows.Count - 1).Selected = True
                                    Else
                                        MiCta.Close()
                                        Acceso.Close()
                                        MsgBox("No puede eliminar una cuenta que se encuentra utilizada en facturación masiva.", MsgBoxStyle.Critical)
                                    End If
                                Else
                                    MiCta.Close()
                                    Acceso.Close()
                                    MsgBox("No puede eliminar una cuenta que se encuentra utilizada en imputaciones de ventas.", MsgBoxStyle.Critical)
                                End If
                            Else
                                Acceso.Close()
                            End If
                        ' Seven checks run in this order: payments, collections, fund entries,
                        ' CValore by bank, bank statements by bank, CValore2 and VValore. The
                        ' messages in the Else branches below appear in the reverse order, each
                        ' closing its own If.
                        Case MNube & "FImppag"
                            If VerificoPermiso("FondosConfigura", "B", "B", ToolTip1, DGV, "") Then
                                'Verificaciones: Pagos, Cobranzas, Asientos de fondos, Ch. Diferidos, Conciliaciones, Valores a pagar, Valores a cobrar
                                MiCta = Acceso.OpenRecordset("Select * from " & MNube & "CPagos where imputac='" &
                                                             MiCodigo & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                                If MiCta.EOF Then
                                    MiCta.Close()
                                    MiCta = Acceso.OpenRecordset("Select * from " & MNube & "VCobros where imputac='" &
                                                                 MiCodigo & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                                    If MiCta.EOF Then
                                        MiCta.Close()
                                        ' Here "+" joins two strings, so it gives the same text as
                                        ' "&".
                                        MiCta = Acceso.OpenRecordset("Select * from " & MNube & "FIngegr where imputacion='" +
                                                                     MiCodigo + "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                                        If MiCta.EOF Then
                                            MiCta.Close()
                                            MiCta = Acceso.OpenRecordset("Select * from " & MNube & "CValore where banco='" &
                                                                         MiCodigo & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                                            If MiCta.EOF Then
                                                MiCta.Close()
                                                MiCta = Acceso.OpenRecordset("Select * from " & MNube & "FExtractos where banco='" &
                                                                             MiCodigo & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                                                If MiCta.EOF Then
                                                    MiCta.Close()
                                                    MiCta = Acceso.OpenRecordset("Select * from " & MNube & "CValore2 where imputacion='" +
                                                                                 MiCodigo + "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                                                    If MiCta.EOF Then
                                                        MiCta.Close()
                                                        MiCta = Acceso.OpenRecordset("Select * from " & MNube & "VValore where imputacion='" +
                                                                                     MiCodigo + "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                                                        If MiCta.EOF Then
                                                            MiCta.Close()
                                                            Acceso.Execute("Delete from " & MNube & "FImppag where codigo='" &
                                                                                      MiCodigo & "'", DAO.RecordsetOptionEnum.dbSeeChanges)
                                                            Acceso.Close()
                                                            DGV.CurrentRow.DataBoundItem.Delete()
                                                            If DGV.SelectedCells.Count = 0 And DGV.Rows.Count > 0 Then DGV.Rows(DGV.Rows.Count - 1).Selected = True

                                                        Else
                                                            MiCta.Close()
                                                            Acceso.Close()
                                                            MsgBox("No se puede eliminar una cuenta utilizada en valores a cobrar.", MsgBoxStyle.Critical)
                                                        End If
                                                    Else
                                                        MiCta.Close()
                                                        Acceso.Close()
                                                        MsgBox("No se puede eliminar una cuenta utilizada en valores a pagar.", MsgBoxStyle.Critical)
                                                    End If
                                                Else
                                                    MiCta.Close()
                                                    Acceso.Close()
                                                    MsgBox("No puede eliminar una cuenta que se encuentra utilizada en las conciliaciones bancarias.", MsgBoxStyle.Critical)
                                                End If
                                            Else
                                                MiCta.Close()
                                                Acceso.Close()
                                                MsgBox("No puede eliminar una cuenta que se encuentra utilizada en la emisión de cheques diferidos.", MsgBoxStyle.Critical)
                                            End If
                                        Else
                                            MiCta.Close()
                                            Acceso.Close()
                                            MsgBox("No se puede eliminar una cuenta utilizada en registraciones de asientos de fondos.", MsgBoxStyle.Critical)
                                        End If
                                    Else
                                        MiCta.Close()
                                        Acceso.Close()
                                        MsgBox("No puede eliminar una cuenta que se encuentra utilizada en las imputaciones de cobranzas.", MsgBoxStyle.Critical)
                                    End If
                                Else
                                    MiCta.Close()
                                    Acceso.Close()
                                    MsgBox("No puede eliminar una cuenta que se encuentra utilizada en las imputaciones de pagos.", MsgBoxStyle.Critical)
                                End If
                            Else
                                Acceso.Close()
                            End If
                        ' Branches are checked against purchase documents, then sales documents,
                        ' then the points of sale table.
                        Case MNube & "FSucurs"
                            If VerificoPermiso("FondosConfigura", "B", "B", ToolTip1, DGV, "") Then
                                'Verificaciones: Comprobantes emitidos y recibidos, puntos de venta.
                                MiCta = Acceso.OpenRecordset("Select * from " & MNube & "CCompras where sucursal='" &
                                                             MiCodigo & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                                If MiCta.EOF Then
                                    MiCta.Close()
                                    MiCta = Acceso.OpenRecordset("Select * from " & MNube & "VVentas where sucursal='" &
                                                                 MiCodigo & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                                    If MiCta.EOF Then
                                        MiCta.Close()
                                        ' VPVtas is queried without the MNube prefix, unlike the
                                        ' other tables here, and only the sucursal column is read.
                                        MiCta = Acceso.OpenRecordset("Select sucursal from VPVtas where sucursal='" +
                                                                     MiCodigo + "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                                        If MiCta.EOF Then
                                            MiCta.Close()
                                            Acceso.Execute("Delete from " & MNube & "FSucurs where codigo='" &
                                                           MiCodigo & "'", DAO.RecordsetOptionEnum.dbSeeChanges)
                                            Acceso.Close()
                                            DGV.CurrentRow.DataBoundItem.Delete()
                                            If DGV.SelectedCells.Count = 0 And DGV.Rows.Count > 0 Then DGV.Rows(DGV.Rows.Count - 1).Selected = True
                                        Else
                                            MiCta.Close()
                                            Acceso.Close()
                                            MsgBox("No se puede eliminar una sucursal utilizada dentro de los 'Puntos de Venta'.", MsgBoxStyle.Critical)
                                        End If
                                    Else
                                        MiCta.Close()
                                        Acceso.Close()
                                        MsgBox("No puede eliminar una sucursal que se encuentra utilizada en las imputaciones de ventas.", MsgBoxStyle.Critical)
                                    End If
                                Else
                                    MiCta.Close()
                                    Acceso.Close()
                                    MsgBox("No puede eliminar una sucursal que se encuentra utilizada en las imputaciones de compras.", MsgBoxStyle.Critical)
                                End If
                            Else
                                Acceso.Close()
                            End If
                        ' Collectors are checked only against the cobra field of collections.
                        Case MNube & "VCobra"
                            If VerificoPermiso("VentasConfigura", "B", "B", ToolTip1, DGV, "") Then
                                'Verificaciones: Cobranzas
                                MiCta = Acceso.OpenRecordset("Select * from " & MNube & "VCobros where cobra='" &
                                                             MiCodigo & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                                If MiCta.EOF Then
                                    MiCta.Close()
                                    Acceso.Execute("Delete from " & MNube & "VCobra where codigo='" &
                                                   MiCodigo & "'", DAO.RecordsetOptionEnum.dbSeeChanges)
                                    Acceso.Close()
                                    DGV.CurrentRow.DataBoundItem.Delete()
                                    If DGV.SelectedCells.Count = 0 And DGV.Rows.Count > 0 Then DGV.Rows(DGV.Rows.Count - 1).Selected = True
                                Else
                                    MiCta.Close()
                                    Acceso.Close()
                                    MsgBox("No puede eliminar un cobrador que se encuentra utilizado en las imputaciones de cobranzas.", MsgBoxStyle.Critical)
                                End If
                            Else
                                Acceso.Close()
                            End If
                        ' Salespeople are checked only against the vende field of sales documents.
                        Case MNube & "VVende"
                            If VerificoPermiso("VentasConfigura", "B", "B", ToolTip1, DGV, "") Then
                                'Verificaciones: Ventas
                                MiCta = Acceso.OpenRecordset("Select * from " & MNube & "VVentas where vende='" &
                                                             MiCodigo & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                                If MiCta.EOF Then
                                    MiCta.Close()
                                    Acceso.Execute("Delete from " & MNube & "VVende where codigo='" &
                                                   MiCodigo & "'", DAO.RecordsetOptionEnum.dbSeeChanges)
                                    Acceso.Close()
                                    DGV.CurrentRow.DataBoundItem.Delete()
                                    If DGV.SelectedCells.Count = 0 And DGV.Rows.Count > 0 Then DGV.Rows(DGV.Rows.Count - 1).Selected = True
                                Else
                                    MiCta.Close()
                                    Acceso.Close()
                                    MsgBox("No puede eliminar un vendedor que se encuentra utilizado en las imputaciones de ventas.", MsgBoxStyle.Critical)
                                End If
                            Else
                                Acceso.Close()
                            End If
                        ' Tax rates are deleted by their rate value, with no reference checks. The
                        ' table name is Principal.Tag itself, and every row with the same rate is
                        ' removed.
                        Case "VTasiva"
                            If VerificoPermiso("VentasConfigura", "B", "B", ToolTip1, DGV, "") Then
                                'Verificaciones: No requiere
                                If DGV("DGVTasa", DGV.CurrentRow.Index).Value.ToString = "" Then
                                    Acceso.Execute("Delete from " & Principal.Tag & " where isnull(tasa)", DAO.RecordsetOptionEnum.dbSeeChanges)
                                Else
                                    Acceso.Execute("Delete from " & Principal.Tag & " where tasa=" & Invierte(DGV("DGVTasa", DGV.CurrentRow.Index).Value), DAO.RecordsetOptionEnum.dbSeeChanges)
                                End If
                                Acceso.Close()
                                DGV.CurrentRow.DataBoundItem.Delete()
                                If DGV.SelectedCells.Count = 0 And DGV.Rows.Count > 0 Then DGV.Rows(DGV.Rows.Count - 1).Selected = True

                            Else
                                Acceso.Close()
                            End If
                        ' The currency code is placed in the SQL without quotes, as a number. The
                        ' VVentas check runs first, and its message is the outer Else
                        ' ("comprobantes emitidos"); the CCompras check shows the inner Else
                        ' ("comprobantes recibidos").
                        Case MNube & "VMonedas"
                            If VerificoPermiso("FondosConfigura", "B", "B", ToolTip1, DGV, "") Then
                                MiCta = Acceso.OpenRecordset("Select * from " & MNube & "VVentas where moneda=" &
                                                             DGV("DGVCodigo", DGV.CurrentRow.Index).Value, DAO.RecordsetTypeEnum.dbOpenSnapshot)
                                If MiCta.EOF Then
                                    MiCta.Close()
                                    MiCta = Acceso.OpenRecordset("Select * from " & MNube & "CCompras where moneda=" &
                                                                 DGV("DGVCodigo", DGV.CurrentRow.Index).Value, DAO.RecordsetTypeEnum.dbOpenSnapshot)
                                    If MiCta.EOF Then
                                        MiCta.Close()
                                        Acceso.Execute("Delete from " & Principal.Tag & " where codigo=" &
                                                       DGV("DGVCodigo", DGV.CurrentRow.Index).Value, DAO.RecordsetOptionEnum.dbSeeChanges)
                                        Acceso.Close()
                                        DGV.CurrentRow.DataBoundItem.Delete()
                                        If DGV.SelectedCells.Count = 0 And DGV.Rows.Count > 0 Then DGV.Rows(DGV.Rows.Count - 1).Selected = True
                                    Else
                                        MiCta.Close()
                                        Acceso.Close()
                                        MsgBox("No se puede eliminar una moneda utilizada en comprobantes recibidos.", MsgBoxStyle.Critical)
                                    End If
                                Else
                                    MiCta.Close()
                                    Acceso.Close()
                                    MsgBox("No se puede eliminar una moneda utilizada en comprobantes emitidos.", MsgBoxStyle.Critical)
                                End If
                            Else
                                Acceso.Close()
                            End If
                    End Select

                ' FiltradoN returns True when the filter changed. MiFiltroN is then updated,
                ' GetData reloads with the new condition, and the cursor moves to the first row in
                ' column ColFiltro.
                Case 4 'Filtro
                    If FiltradoN(DGV, StB.Items(0), 1, MiBusca, MiFiltroN) Then
                        GetData()
                        ' The check for a current row keeps a filter with zero results from
                        ' indexing row 0.
                        If Not IsNothing(DGV.CurrentRow) Then DGV.CurrentCell = DGV.Item(ColFiltro, 0)
                    End If

                ' The button's Tag chooses between repeating the last search ("Repite") and
                ' starting a new one.
                Case 5 'Busqueda
                    If _Tlb_Busqueda.Tag = "Repite" Then 'Repite la búsqueda
                        _Tlb_Busqueda1.PerformClick()
                    Else
                        _Tlb_Busqueda0.PerformClick()
                    End If

                Case 7 'Impresión. Hay que poner el último menos el penúltimo
                    ' The main print button runs the first print menu item, preview, through its
                    ' click handler.
                    _Tlb_Impresion0.PerformClick()

            End Select
        End With
        ' Runs after every handled action, so button states match the new row count after an add,
        ' delete or filter.
        HabilitaControles()
    End Sub
    ''' <summary>
    ''' Positions 0, 1 and 2 print the report. Printer sets GoPr to 1 and PDF sets it to -1 before
    ''' the shared call. Positions 4, 6 and 7 export to Excel, copy the screen, or print the screen;
    ''' other positions do nothing.
    ''' </summary>
    Private Sub Tlb_Impresion(ByVal Sender As Object, ByVal e As System.EventArgs) Handles _Tlb_Impresion0.Click,
                                     _Tlb_Impresion1.Click, _Tlb_Impresion2.Click, _Tlb_Impresion3.Click, _Tlb_Impresion4.Click, _Tlb_Impresion5.Click
        Dim MiTabla As New DataSet, MiCBD As DAO.OleDb.OleDbDataAdapter
        Cursor.Current = Cursors.WaitCursor
        With CType(Sender, ToolStripItem)
            Select Case .Owner.Items.IndexOf(Sender) 'Divide por los ToolStripButtons (independientemente de que tengan o no Menú)
                Case 0, 1, 2 '0=Vista preliminar - 1=impresora - 2=PDF
                    If .Owner.Items.IndexOf(Sender) = 1 Then
                        GoPr = 1
                    End If
                    If .Owner.Items.IndexOf(Sender) = 2 Then
                        GoPr = -1
                    End If
                    ' The report data comes from running MiSql again, so it holds the rows
                    ' matching the current filter. The sort is passed separately as the grid's
                    ' sorted column and order.
                    MiCBD = New DAO.OleDb.OleDbDataAdapter(MiSql, StrConexion)
                    MiCBD.Fill(MiTabla, "Clientes")
                    ' GetData always calls DGV.Sort, so SortedColumn is set by the time a print
                    ' item can be clicked. The report heading label is "Tasa" for VAT rates and
                    ' "Cuenta" for every other table.
                    ImprimeRep(Me.Text, "ReportCuentas.rdlc", MiTabla, True, True, StB.Items(0).Text, StB.Items(1).Text, DGV.SortedColumn.DataPropertyName, DGV.SortOrder, GoPr, Me,
                               IIf(Principal.Tag = "VTasiva", "Tasa", "Cuenta"), "", "", "", Usuario, "", True, "")
                Case 4 'DGV a Excel
                    ExpExcel(DGV, ToolTip1)
                Case 6 'Pantalla a portapapeles
                    CopiaPantalla(Me, ToolTip1, Tlb)
                Case 7 'Pantalla a impresora
                    ImprimePantalla(Me, True, True)
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Position 0 starts a new search and position 1 repeats the last one. Either way the text
    ''' returned by Buscado replaces MiBusca, which drives the cell highlighting.
    ''' </summary>
    Private Sub Tlb_Busqueda(sender As Object, e As EventArgs) Handles _Tlb_Busqueda0.Click, _Tlb_Busqueda1.Click
        Cursor.Current = Cursors.WaitCursor
        With CType(sender, ToolStripItem)
            Select Case .Owner.Items.IndexOf(sender) 'Divide por los ToolStripButtons (independientemente de que tengan o no Menú)
                Case 0, 1 'Datos - Repite
                    ' True asks for a new search (item 0) and False repeats the previous one (item
                    ' 1).
                    MiBusca = Buscado(DGV, IIf(.Owner.Items.IndexOf(sender) = 0, True, False), _Tlb_Busqueda, ToolTip1)
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Add is always enabled. With an empty grid, modify, delete, search and one print item are
    ''' disabled. Filter stays enabled when a filter is active, so a filter that returned no rows
    ''' can still be changed. With rows, everything is enabled and that print item follows Liberado.
    ''' </summary>
    Private Sub HabilitaControles()
        _Tlb_A.Enabled = True
        If DGV.Rows.Count = 0 Then
            _Tlb_M.Enabled = False
            _Tlb_B.Enabled = False
            If MiFiltroN.Resultado = "" Then _Tlb_Filtro.Enabled = False
            _Tlb_Busqueda.Enabled = False
            _Tlb_Impresion3.Enabled = False
        Else
            _Tlb_M.Enabled = True
            _Tlb_B.Enabled = True
            _Tlb_Filtro.Enabled = True
            _Tlb_Busqueda.Enabled = True
            _Tlb_Impresion3.Enabled = Liberado
        End If
    End Sub
    ''' <summary>
    ''' Reloads the grid from Principal.Tag plus the active filter and reapplies the stored sort. It
    ''' keeps the on-screen position: the top-left visible cell and the current cell are saved
    ''' before the reload and restored afterwards. It is public and also called after the filter
    ''' changes.
    ''' </summary>
    Public Sub GetData()
        Dim FilaVisibleSup As Integer, ColumnaVisibleIzq As Integer
        Dim ColumnaActual As Integer, FilaActual As Integer
        Cursor.Current = Cursors.WaitCursor
        'Conservas los valores actuales (para luego reposicionar la grilla)
        If DGV.CurrentCell IsNot Nothing And DGV.FirstDisplayedCell IsNot Nothing Then
            ColumnaVisibleIzq = DGV.FirstDisplayedCell.ColumnIndex
            FilaVisibleSup = DGV.FirstDisplayedCell.RowIndex
            ColumnaActual = DGV.CurrentCell.ColumnIndex
            FilaActual = DGV.CurrentCell.RowIndex
        End If
        ' "where 1=1" lets the filter text be appended as is. For example, a Resultado of " and
        ' x=1" gives "... where 1=1 and x=1", and an empty Resultado leaves only the always-true
        ' condition.
        MiSql = "Select * from " & Principal.Tag & " where 1=1" & MiFiltroN.Resultado
        LlenaDGV(StrConexion, MiSql, DGV, False)
        ' Controls are enabled before sorting, based on the row count just loaded.
        HabilitaControles()
        ' Columna and Direccion hold the last user sort from DGV_Sorted, or the Load defaults of
        ' column 0 or 1 ascending.
        DGV.Sort(DGV.Columns(Columna), Direccion)
        ' The resize handler is called directly so the memo column is refitted after the new data
        ' arrives.
        CuentasCompras_Resize(Nothing, New EventArgs)
        StB.Items(2).Text = "Total: " & DGV.RowCount & " registros"
        'Recupera las últimas filas/columnas actuales
        Try
            ' The saved indexes may no longer exist, for example row 40 after a filter leaves 10
            ' rows. The empty Catch then leaves the grid at its default position.
            DGV.FirstDisplayedCell = DGV.Item(ColumnaVisibleIzq, FilaVisibleSup)
            DGV.CurrentCell = DGV.Item(ColumnaActual, FilaActual)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Same copy as Ctrl+C, but the result is ignored because there is no key event to mark
    ''' handled.
    ''' </summary>
    Private Sub CopiarTSM_Click(sender As Object, e As EventArgs) Handles CopiarTSM.Click
        CopiaCeldasDGV(Me.ActiveControl)
    End Sub
    ''' <summary>
    ''' Switching the memo column to Fill makes it take the width left over by the other columns.
    ''' Switching back to NotSet keeps that width as a normal column width, so the user can still
    ''' resize it.
    ''' </summary>
    Private Sub CuentasCompras_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        DGV.Columns("DGVMemo").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGV.Columns("DGVMemo").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
    End Sub
End Class
