' A bank reconciliation form for one account and period, with three tabs: an account summary read
' from a per-user table named after UID, the bank statement lines, and the pending items. The
' selected tab index drives what GetData loads and which grid, filter and search slot
' HabilitaControles, Tlb_Busqueda and Tlb_Impresion use. Statement edits are written back through
' dataAdapterExt when the grid is left or a line is deleted. Conciliar_Click pairs book amounts
' with statement amounts through DAO, rewrites the month's pending items and reloads the tab.
' Closing the form drops the per-user table.
Partial Friend Class Conciliación
    Inherits System.Windows.Forms.Form

    Public WithEvents PicLoading As PictureBox
    Public WithEvents TxDif As TextBox
    Public WithEvents TxDifT As TextBox
    Public WithEvents ToolStripSeparator2 As ToolStripSeparator

    Public WithEvents ToolStripSeparator3 As ToolStripSeparator

    Public WithEvents _Tlb_Link As ToolStripButton

    ''' <summary>
    ''' The base handler runs first. A WM_PARENTNOTIFY whose WParam is WM_LBUTTONDOWN means a left
    ''' click on a child control, and the cursor position is then passed to ClickLikeWeb in client
    ''' coordinates.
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
    ''' Returning True stops the key from reaching the control, so each remapped key acts only once.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        Dim ret = False

        ' Only in the statement grid does Enter become Tab, moving to the next cell, and Escape
        ' closes the form through the Cerrar button.
        If Me.ActiveControl IsNot Nothing AndAlso Me.ActiveControl.Name = "DGVExt" Then
            If keyData = Keys.Enter Then
                If Not TypeOf Me.ActiveControl Is Button Then
                    ret = True
                    SendKeys.Send("{TAB}")
                End If
            ElseIf keyData = Keys.Escape Then
                Cerrar.PerformClick()
            End If
        End If

        ' The decimal separator key is mapped by Sep: with "." the comma key types "."; otherwise
        ' the keypad decimal key types ",".
        If Sep = "." Then
            If keyData = Keys.OemComma Then
                ret = True
                EnviaSeparador(Me, ".")
            End If
        Else
            If keyData = Keys.Decimal Then
                ret = True
                EnviaSeparador(Me, ",")
            End If
        End If

        ' OrElse skips the base processing whenever a key was already handled above.
        Return ret OrElse MyBase.ProcessCmdKey(msg, keyData)

    End Function

    ''' <summary>
    ''' Each of these boxes reloads the current tab, but only while the form can take focus, so
    ''' changes made before it is shown do not trigger a load.
    ''' </summary>
    Private Sub ChAgrupado_CheckStateChanged(Sender As System.Object, e As System.EventArgs) Handles ChAgrupado.CheckStateChanged, ChTodos.CheckStateChanged, ChMonedaE.CheckStateChanged, ChDiferidos.CheckStateChanged
        If CanFocus Then SSMovimfondos_SelectedIndexChanged(SSMovimfondos, New System.EventArgs)
    End Sub


    Private Sub Cerrar_Click(Sender As System.Object, e As System.EventArgs) Handles Cerrar.Click
        ' Escape reaches here through ProcessCmdKey as well, and the form closes only while it is
        ' enabled.
        If Enabled Then Close()
    End Sub
    Private Sub Conciliación_Load(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Icon = IconoDe(Principal.TSBBancos.Image)
        If Not Liberado Then
            NoLiberado(_Tlb_Info, Me, ToolTip1, 0)
            NoLiberado(ChTodos, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion1, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion2, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion3, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion4, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion5, Me, ToolTip1, 0)
        End If
        Owner = Principal
        AjustaFondo(Me, LetraGrande, True)
        ' The statement and reconciliation grids are bound in GetData, once their data is loaded.
        DGVExt.DataSource = Nothing : DGVConc.DataSource = Nothing
        ' The name is padded to 100 characters so that tipo sits at character 105 and ME at 106,
        ' where SSMovimfondos_SelectedIndexChanged and DbCuentas read them.
        LlenaCombo(StrConexion, "Select codigo+'- '+left(nombre+'                                                                                                    ',100)+tipo+cstr(ME) from FImppag where usa=1 and tipo IN ('3','4','7','8') order by codigo", DbCuentas, 1, False)
        ' The first load of the selected tab, after the account list has been filled.
        SSMovimfondos_SelectedIndexChanged(SSMovimfondos, New System.EventArgs)
    End Sub
    Private Sub Conciliación_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        AjustaTx()
    End Sub
    Private Sub Conciliación_FormClosed(ByVal Sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Cursor.Current = Cursors.WaitCursor
        ' Cancelled is set before the per-user table is dropped. The drop's error is ignored, so a
        ' missing table does not stop the close.
        Cancelled = True
        With ConectarBD(MiRuta)
            Try
                .Execute("DROP table " & UID & "Bco")
            Catch
            End Try
            .Close()
        End With
        SaleForm(Me, True)
    End Sub
    Private Sub Conciliación_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F4 Then
            Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(ParentForm, "HelpG.chm")
        ElseIf e.KeyCode = Keys.C And e.Control Then
            ' Ctrl+C is marked handled only when CopiaCeldasDGV reports a copy.
            If CopiaCeldasDGV(ActiveControl) Then e.Handled = True
        ElseIf e.KeyCode = Keys.F And e.Control Then
            ' Ctrl+F starts a search only when the search button is enabled; Ctrl+G continues a
            ' search through _Tlb_Busqueda1.
            If _Tlb_Busqueda.Enabled Then _Tlb_Busqueda0.PerformClick()
        ElseIf e.KeyCode = Keys.G And e.Control Then
            _Tlb_Busqueda1.PerformClick()
        End If
    End Sub
    Private Sub Conciliación_KeyPress(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' A digit jumps by date, any other character by detail, in the account summary.
        If ActiveControl Is DGVResC Then Posicionamiento(IIf(e.KeyChar > "/"c And e.KeyChar < ":"c, DGVResC.Columns("DGVCFecha").Index, DGVResC.Columns("DGVResCDetalle").Index), DGVResC, AscW(e.KeyChar))
    End Sub
    Private Sub Conciliación_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 1)
    End Sub
    Private Sub Conciliación_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove, _SSMovimfondos_TabPage0.MouseMove, _SSMovimfondos_TabPage1.MouseMove, _SSMovimfondos_TabPage2.MouseMove
        TooltipOnDisabled(sender, e, ToolTip1, Me)
    End Sub
    ''' <summary>
    ''' The detail columns take the free width once and stay resizable; the totals follow their columns.
    ''' </summary>
    Public Sub Conciliación_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        For Each Columna As DataGridViewColumn In New DataGridViewColumn() {DGVResC.Columns("DGVResCDetalle"), DGVExt.Columns("Detalle"), DGVConc.Columns("DGVCDetalle")}
            Columna.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            Columna.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        Next
        AjustaTx()
    End Sub
    Private Sub DbCuentas_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DbCuentas.SelectedIndexChanged
        ' Character 106 is the account's ME flag: only foreign currency accounts can show it.
        ChMonedaE.Enabled = Mid(DbCuentas.Text, 106, 1) = "1"
        ' The account list is filled during Load, before the form can take focus, so that fill
        ' does not reload the tab here.
        If CanFocus Then SSMovimfondos_SelectedIndexChanged(SSMovimfondos, New System.EventArgs)
    End Sub
    Private Sub ChOcultaRef_CheckedChanged(sender As Object, e As EventArgs) Handles ChOcultaRef.CheckedChanged
        ' Hiding referenced items changes only the pending-items query, so GetData is called
        ' directly.
        If CanFocus Then GetData()
    End Sub

    ''' <summary>
    ''' Loads the grid of the tab shown. The statement and the reconciliation are edited in place and
    ''' saved through their adapters.
    ''' </summary>
    Public Sub GetData()
        Select Case SSMovimfondos.SelectedIndex
            Case 0
                ' The filter text comes right after "where 1=1", so an empty filter still leaves
                ' valid SQL.
                MiSql = "Select * from " & UID & "Bco where 1=1 " & MiFiltroN.Resultado & " order by subdiario, fecha, orden, modulo, detalle, debe, haber"
                LlenaDGV(StrConexion, MiSql, DGVResC, False)
                DGVResC.Sort(DGVResC.Columns("DGVResCSubdiario"), System.ComponentModel.ListSortDirection.Ascending)
                AjustaTx()
            Case 1
                ' Lines whose detail is null count as empty and stay; only the "Saldo inicial"
                ' line is left out.
                MiSql = "Select * from " & MNube & "FExtractos where banco='" & TextoSql(CuentaPago) & "' and month(fecha)=" & Controlm & " and year(fecha)=" & Controla & " and iif(isnull(detalle),'',detalle)<>'Saldo inicial'" & MiFiltroN1.Resultado & " order by fecha, ID"
                dataAdapterExt = New OleDb.OleDbDataAdapter(MiSql, StrConexion)
                ' The builder derives insert, update and delete commands from the select, and
                ' dataAdapterExt.Update in DGVExt_Leave uses them.
                Dim Builder As New OleDb.OleDbCommandBuilder(dataAdapterExt)
                Dim Ds As New DataSet
                dataAdapterExt.Fill(Ds, "table1")
                DGVExt.DataSource = Nothing ' left bound as its binding gets the new list, Mono's grid went to the current line of the old one (ending the program)
                BindingSource1.DataSource = Ds.Tables("table1")
                DGVExt.AutoGenerateColumns = False
                DGVExt.DataSource = BindingSource1
                ' In loading order: new lines carry the highest number until saved, so they stay last.
                DGVExt.Sort(DGVExt.Columns("DGVExtID"), System.ComponentModel.ListSortDirection.Ascending)
                ' Recomputes the closing balance from the freshly loaded lines.
                TotalizaGrid()
            Case 2
                ' Rows with a tick or a reference to another item can be hidden.
                MiSql = "Select * from " & MNube & "FPendientes where banco='" & TextoSql(CuentaPago) & "' and month(dia)=" & Controlm & " and year(dia)=" & Controla & IIf(ChOcultaRef.Checked, " and iif(isnull(referencia),'',referencia)='' and iif(isnull(status),'',status)=''", "") & MiFiltroN2.Resultado & " order by fecha"
                dataAdapterConc = New OleDb.OleDbDataAdapter(MiSql, StrConexion)
                ' Same pattern as the statement tab: dataAdapterConc gets its write commands from
                ' this builder.
                Dim Builder As New OleDb.OleDbCommandBuilder(dataAdapterConc)
                Dim Ds As New DataSet
                dataAdapterConc.Fill(Ds, "table1")
                DGVConc.DataSource = Nothing ' as DGVExt's
                BindingSource2.DataSource = Ds.Tables("table1")
                DGVConc.AutoGenerateColumns = False
                DGVConc.DataSource = BindingSource2
                DGVConc.Sort(DGVConc.Columns("DGVCFecha1"), System.ComponentModel.ListSortDirection.Ascending)
        End Select
    End Sub

    Private Sub HabilitaControles()
        ' Choose is 1-based, so tab 0 maps to the summary grid and MiFiltroN, and tab 2 maps to
        ' DGVConc and MiFiltroN2.
        Dim Grilla As DataGridView = Choose(SSMovimfondos.SelectedIndex + 1, DGVResC, DGVExt, DGVConc)
        Dim Filtro As Declaraciones.DatosFiltrado = Choose(SSMovimfondos.SelectedIndex + 1, MiFiltroN, MiFiltroN1, MiFiltroN2)
        ' The new-row line of an editable grid is not a record.
        Dim Hay As Boolean = Grilla.Rows.Count > IIf(Grilla.AllowUserToAddRows, 1, 0)
        ' Info depends on both Hay and Liberado, and applies only to the summary tab.
        _Tlb_Info.Enabled = Hay And Liberado And SSMovimfondos.SelectedIndex = 0
        _Tlb_Herramientas.Enabled = SSMovimfondos.SelectedIndex = 0
        ' The filter stays available while a filter is active, even with no rows, so that it can
        ' be cleared.
        _Tlb_Filtro.Enabled = Hay Or Filtro.Resultado <> ""
        _Tlb_Busqueda.Enabled = Hay
        _Tlb_Impresion3.Enabled = Hay And Liberado
    End Sub

    ''' <summary>
    ''' Closing statement balance: the opening one plus the credits less the debits of the lines.
    ''' </summary>
    Private Sub TotalizaGrid()
        ' Example: opening 1000, credits 500 and debits 200 give 1300, shown as "1300.00" by the
        ' Fixed format.
        LbExtSaldoExtFin.Text = Format(CDbl(TxExtSaldoExtIni.Text) + TotalizaColumnaGrid(DGVExt, DGVExt.Columns("DGVExtHaber").Index) - TotalizaColumnaGrid(DGVExt, DGVExt.Columns("DGVExtDebe").Index), "Fixed")
        ' The reconciliation tab repeats the statement's closing balance.
        LbConSaldoExt.Text = LbExtSaldoExtFin.Text
    End Sub

    ''' <summary>
    ''' Net of the pending items that carry the reference given ("Todas": any reference); items that
    ''' cancel each other give zero.
    ''' </summary>
    Private Function TotalizaReferencia(ByVal Referencia As String) As Double
        Dim Total As Double = 0
        For Each Fila As DataGridViewRow In DGVConc.Rows
            Dim Ref As String = NulltoNada(Fila.Cells("DGVCReferencia").Value)
            ' Rows with an empty reference are skipped even for "Todas". Example: two items with
            ' reference "A" of 150 and -150 give 0.
            If Ref <> "" And (Ref = Referencia Or Referencia = "Todas") Then Total += Nulo(Fila.Cells("DGVCPL").Value, 1) + Nulo(Fila.Cells("DGVCPE").Value, 1)
        Next
        ' Rounding to cents turns tiny floating-point remainders into an exact zero.
        Return Math.Round(Total, 2)
    End Function

    Private Sub AjustaTx()
        ' The three total labels are tied to the summary's Debe, Haber and Saldo columns. This
        ' runs on Shown, on Resize and after the summary loads.
        UbicaTx(DGVResC, "DGVCDebe", Lb1_0)
        UbicaTx(DGVResC, "DGVCHaber", Lb1_1)
        UbicaTx(DGVResC, "DGVCSaldo", Lb1_2)
    End Sub

    ''' <summary>
    ''' Saves the statement lines edited in the grid and recomputes its balances. Also called by
    ''' Principal before the period changes.
    ''' </summary>
    Public Sub DGVExt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGVExt.Leave
        ' Nothing is saved unless the grid is editable and already bound.
        If DGVExt.AllowUserToAddRows And Not IsNothing(BindingSource1.DataSource) Then
            Cursor.Current = Cursors.WaitCursor
            ' Commits the cell being edited, so that its value reaches the row before it is saved.
            DGVExt.EndEdit()
            ' Mono's grid makes the new-row line a line of the data as it is entered (UserAddedRow gives it the bank and date): left
            ' untyped it is no line, as on .NET, which adds it once a cell is edited.
            Dim Nueva As DataRowView = TryCast(BindingSource1.Current, DataRowView)
            If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso Nueva IsNot Nothing AndAlso Nueva.IsNew AndAlso IsDBNull(Nueva("detalle")) AndAlso IsDBNull(Nueva("debe")) AndAlso IsDBNull(Nueva("haber")) Then SueltaLineaNueva(DGVExt)
            ' Commits the current row into the DataTable; without this the row being edited would
            ' miss the update.
            BindingSource1.EndEdit()
            ' New lines carry a provisional number; the table numbers them when they are saved.
            For Each Fila As DataRow In CType(BindingSource1.DataSource, DataTable).Rows
                If Fila.RowState = DataRowState.Added Then Fila("ID") = DBNull.Value
            Next
            ' Writes every added, changed and deleted row through the builder's commands, then the
            ' statement balance is adjusted.
            dataAdapterExt.Update(CType(BindingSource1.DataSource, DataTable))
            AjustaSaldoExtracto()
            ' Cleared here as it is after Conciliar_Click.
            UltimasCondiciones2 = ""
            Cursor.Current = Cursors.Default
        End If
    End Sub
    Private Sub DGVExt_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles DGVExt.CellValidating
        ' Debe and Haber text typed into a changed row is replaced by its value from
        ' Declaraciones.Convierte before the cell is committed.
        If DGVExt.IsCurrentRowDirty Then
            If e.ColumnIndex = DGVExt.Columns("DGVExtDebe").Index Or e.ColumnIndex = DGVExt.Columns("DGVExtHaber").Index Then
                DGVExt.Item(e.ColumnIndex, e.RowIndex).Value = Declaraciones.Convierte(e.FormattedValue, 0)
            End If
        End If
    End Sub
    Private Sub DGVExt_KeyDown(sender As Object, e As KeyEventArgs) Handles DGVExt.KeyDown
        ' Delete removes a line only in full-row mode, which a row-header click turns on. In cell
        ' mode the key acts on the cell.
        If e.KeyCode = Keys.Delete And DGVExt.SelectionMode = DataGridViewSelectionMode.FullRowSelect Then
            If DGVExt.AllowUserToDeleteRows Then
                e.Handled = True
                Try
                    QuitaLinea(DGVExt, DGVExt.CurrentRow.Index)
                    ' The removal is saved at once through DGVExt_Leave, then the totals and the
                    ' status count are refreshed.
                    DGVExt_Leave(DGVExt, New System.EventArgs)
                    TotalizaGrid()
                    ' Example: 11 grid rows including the new-row line show "Total: 10 registros".
                    StB.Items(2).Text = "Total: " & DGVExt.RowCount - IIf(DGVExt.AllowUserToAddRows, 1, 0) & " registros"
                Catch ex As Exception
                    ' A failure at any step is shown as a message, and the grid stays as it is.
                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                End Try
            Else
                ' In full-row mode on a grid that does not allow deleting, Delete only beeps.
                Beep()
            End If
        End If
    End Sub
    Private Sub DGVExt_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DGVExt.RowEnter
        ' A message left by the row check of the previous line goes away.
        ToolTip1.Hide(DGVExt)
    End Sub
    Private Sub DGVConc_HandleCreated(sender As Object, e As EventArgs) Handles DGVExt.HandleCreated, DGVConc.HandleCreated
        ' Runs for both editable grids when their window handle is created.
        LineaNuevaMono(sender) : CabeceraMono(sender)
    End Sub
    ''' <summary>
    ''' A click on the row header selects the whole row, so that Delete removes it; entering a cell
    ''' returns to cell selection.
    ''' </summary>
    Private Sub DGVExt_RowHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGVExt.RowHeaderMouseClick, DGVConc.RowHeaderMouseClick
        Dim Grilla As DataGridView = sender
        Grilla.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Grilla.Rows(e.RowIndex).Selected = True
    End Sub
    Private Sub DGVExt_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DGVExt.CellEnter, DGVConc.CellEnter
        Dim Grilla As DataGridView = sender
        ' Leaving a selected row for another row returns to cell mode. A failure to select the
        ' current cell, for example when there is none, is ignored.
        If Grilla.SelectionMode = DataGridViewSelectionMode.FullRowSelect And Not Grilla.Rows(e.RowIndex).Selected Then
            Grilla.SelectionMode = DataGridViewSelectionMode.CellSelect
            Try
                Grilla.CurrentCell.Selected = True
            Catch
            End Try
        End If
    End Sub
    Private Sub DGVExt_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVExt.DataError, DGVConc.DataError
        ' Handling this event keeps the grid's default error dialog from appearing, and Cancel
        ' False lets the user leave the bad cell.
        e.Cancel = False
    End Sub

    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        Dim MiDGV As DataGridView = TryCast(ActiveControl, DataGridView)
        ' The menu opens only over a grid, which the handlers below rely on when they treat
        ' ActiveControl as a grid.
        If MiDGV Is Nothing Then
            e.Cancel = True
            Exit Sub
        End If
        ManejarContextMenu(ContextMenuStrip1, MiDGV)
    End Sub
    Private Sub CopiarTSM_Click(sender As Object, e As EventArgs) Handles CopiarTSM.Click
        CopiaCeldasDGV(ActiveControl)
    End Sub
    Private Sub CortarTSM_Click(sender As Object, e As EventArgs) Handles CortarTSM.Click
        ' Cut is a copy followed by clearing the same cells.
        CopiaCeldasDGV(ActiveControl)
        BorraCeldasDGV(ActiveControl)
    End Sub
    Private Sub PegarTSM_Click(sender As Object, e As EventArgs) Handles PegarTSM.Click
        PegaExcelaDGV(ActiveControl)
    End Sub
    Private Sub EliminarFilaTSM_Click(sender As Object, e As EventArgs) Handles EliminarFilaTSM.Click
        Dim MiDGV As DataGridView = ActiveControl
        ' Full-row mode is forced so that the Delete handlers accept the key, then the handler of
        ' the active grid does the removal.
        MiDGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        If MiDGV Is DGVExt Then DGVExt_KeyDown(MiDGV, New KeyEventArgs(Keys.Delete)) Else DGVConc_KeyDown(MiDGV, New KeyEventArgs(Keys.Delete))
    End Sub

    Private Sub Tlb_Busqueda(sender As Object, e As EventArgs) Handles _Tlb_Busqueda0.Click, _Tlb_Busqueda1.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Btn As ToolStripItem = sender
        ' The button at index 0 of its owner starts a search; the others continue it. Each tab
        ' keeps its own result in MiBusca, MiBusca1 or MiBusca2.
        Dim Primera As Boolean = Btn.Owner.Items.IndexOf(Btn) = 0
        Select Case SSMovimfondos.SelectedIndex
            Case 0 : MiBusca = Buscado(DGVResC, Primera, _Tlb_Busqueda, ToolTip1)
            Case 1 : MiBusca1 = Buscado(DGVExt, Primera, _Tlb_Busqueda, ToolTip1)
            Case 2 : MiBusca2 = Buscado(DGVConc, Primera, _Tlb_Busqueda, ToolTip1)
        End Select
    End Sub
    Private Sub Tlb_Info(sender As Object, e As EventArgs) Handles _Tlb_Info0.Click, _Tlb_Info1.Click
        Dim Btn As ToolStripItem = sender
        Dim MiMod As String, MiDia As String, MiDet As String, X As DataGridViewCell, Y As DataGridViewCell
        ' Both buttons act on the current row of the account summary.
        Dim Fila As Integer = DGVResC.CurrentRow.Index
        Select Case Btn.Owner.Items.IndexOf(Btn)
            Case 0
                ' Only the first six characters of the module column are passed.
                MiMod = Microsoft.VisualBasic.Left(DGVResC.Item("DGVResCModulo", Fila).Value, 6)
                MiDia = DGVResC.Item("DGVCFecha", Fila).Value : X = DGVResC.Item("DGVCFecha", Fila)
                MiDet = DGVResC.Item("DGVResCDetalle", Fila).Value : Y = DGVResC.Item("DGVResCDetalle", Fila)
                LlamaInfo(MiMod, MiDia, MiDet, 0, 0)
                ' After LlamaInfo returns, the detail and date cells are set from the two
                ' variables.
                Y.Value = MiDet : X.Value = MiDia
            Case 1
                ' Payments pass the Haber amount and flag 0; collections the Debe amount and flag 1.
                MiDet = DGVResC.Item("DGVResCCuit", Fila).Value.ToString
                MiDia = DGVResC.Item("DGVCFecha", Fila).Value.ToString
                ' The "OP" module prefix picks the payment case; any other module is treated as a
                ' collection.
                If Microsoft.VisualBasic.Left(DGVResC.Item("DGVResCModulo", Fila).Value.ToString, 2) = "OP" Then
                    LlamaInfoProv("OP", MiDet, MiDia, DGVResC.Item("DGVCHaber", Fila).FormattedValue, 0)
                Else
                    LlamaInfoProv("OC", MiDet, MiDia, DGVResC.Item("DGVCDebe", Fila).FormattedValue, 1)
                End If
        End Select
    End Sub
    Private Sub Tlb_Impresion(ByVal Sender As Object, ByVal e As System.EventArgs) Handles _Tlb_Impresion0.Click, _Tlb_Impresion1.Click, _Tlb_Impresion2.Click, _Tlb_Impresion3.Click, _Tlb_Impresion4.Click, _Tlb_Impresion5.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Btn As ToolStripItem = Sender
        Dim Grilla As DataGridView = Choose(SSMovimfondos.SelectedIndex + 1, DGVResC, DGVExt, DGVConc)
        Select Case Btn.Owner.Items.IndexOf(Btn)
            Case 0, 1, 2
                ' Button 1 sets GoPr to 1 and button 2 to -1. Button 0 leaves GoPr as it is.
                If Btn.Owner.Items.IndexOf(Btn) = 1 Then GoPr = 1
                If Btn.Owner.Items.IndexOf(Btn) = 2 Then GoPr = -1
                ' The report takes the rows the grid shows.
                Dim Ds As New DataSet
                ' The grid may be bound to a DataSet with a DataMember or to a BindingSource, and
                ' the report gets a copy of the underlying table either way.
                Dim Tabla As DataTable = If(TypeOf Grilla.DataSource Is DataSet, CType(Grilla.DataSource, DataSet).Tables(Grilla.DataMember), CType(CType(Grilla.DataSource, BindingSource).DataSource, DataTable)).Copy
                Tabla.TableName = "Clientes"
                Ds.Tables.Add(Tabla)
                ' Example: on the statement tab the title is "Extracto bancario", Controlt and the
                ' user in brackets. On the summary tab with ChTodos ticked, Controlt is left out.
                ImprimeRep(Choose(SSMovimfondos.SelectedIndex + 1, "Resumen de cuenta", "Extracto bancario", "Conciliación bancaria") & IIf(ChTodos.Checked And SSMovimfondos.SelectedIndex = 0, "", " " & Controlt) & " (" & Usuario & ")", "ReportBancos.rdlc", Ds, True, True, StB.Items(0).Text, StB.Items(1).Text, If(Grilla.SortedColumn Is Nothing, "", Grilla.SortedColumn.DataPropertyName), Grilla.SortOrder, GoPr, Me, Microsoft.VisualBasic.Left(DbCuentas.Text, 50), "", "", "", Usuario, "", True, "")
            ' Index 4 exports the grid to a spreadsheet, 6 copies the screen and 7 prints it.
            Case 4 : ExpExcel(Grilla, ToolTip1)
            Case 6 : CopiaPantalla(Me, ToolTip1, Tlb)
            Case 7 : ImprimePantalla(Me, True, True)
        End Select
    End Sub

    ''' <summary>
    ''' Crosses the book movements of the month, and the book items left pending the month before,
    ''' with the statement lines of the month and the statement items left pending before. Amounts
    ''' are signed as they move the balance; each book amount takes one equal statement amount. What
    ''' is left becomes the month's pending items: book ones as "Pend. libro", statement ones as
    ''' "Pend. extracto" with the sign FPendientes keeps for them.
    ''' </summary>
    Private Sub Conciliar_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Conciliar.Click
        Cursor.Current = Cursors.WaitCursor
        Dim BD As DAO.Database = ConectarBD(MiRuta)
        ' The day before Controldi gives the previous month. Example: Controldi on the 1st of a
        ' month gives the last day of the month before, and its month and year become p3 and p4.
        Dim Anterior As Date = DateAdd(DateInterval.Day, -1, CDate(Controldi))
        Dim Libro As New List(Of Object()), Extracto As New List(Of Object())
        ' Each source starts with L for book or E for statement, then "|" and the SQL. Parameters
        ' are p0 the account, p1 and p2 the period's month and year, and p3 and p4 the previous
        ' month's.
        For Each Fuente As String In New String() {
                "L|Select dia as fecha, detalle, iif(zona=2,-ingreso,ingreso) as importe from " & MNube & "FIngegr where imputacion=p0 and month(dia)=p1 and year(dia)=p2",
                "L|Select baja as fecha, detalle, -ingreso as importe from " & MNube & "CValore where banco=p0 and month(baja)=p1 and year(baja)=p2",
                "L|Select fecha_pago as fecha, min(proveedor) as detalle, -sum(pagos-iva-gcias-ibrutos-sijp) as importe from " & MNube & "CPagos where imputac=p0 and month(fecha_pago)=p1 and year(fecha_pago)=p2 group by fecha_pago, num_op, cheque",
                "L|Select fecha_pago as fecha, min(proveedor) as detalle, sum(pagos-iva-gcias-ibrutos-sijp) as importe from " & MNube & "VCobros where imputac=p0 and month(fecha_pago)=p1 and year(fecha_pago)=p2 group by fecha_pago, num_op, cheque",
                "L|Select fecha, detalle, debe as importe from " & MNube & "FPendientes where banco=p0 and month(dia)=p3 and year(dia)=p4 and debe<>0",
                "E|Select fecha, detalle, iif(isnull(haber),0,haber)-iif(isnull(debe),0,debe) as importe from " & MNube & "FExtractos where banco=p0 and month(fecha)=p1 and year(fecha)=p2 and iif(isnull(detalle),'',detalle)<>'Saldo inicial'",
                "E|Select fecha, detalle, -haber as importe from " & MNube & "FPendientes where banco=p0 and month(dia)=p3 and year(dia)=p4 and haber<>0"}
            Dim Lista As List(Of Object()) = If(Fuente.StartsWith("L"), Libro, Extracto)
            Dim Rs As DAO.Recordset = Consulta(BD, Mid(Fuente, 3), CuentaPago, Controlm, Controla, Month(Anterior), Year(Anterior)).OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)
            Do While Not Rs.EOF
                ' An amount that rounds to zero is left out and can never be left pending.
                If Math.Round(Nulo(Rs.Fields("importe").Value, 1), 2) <> 0 Then Lista.Add(New Object() {Rs.Fields("fecha").Value, Rs.Fields("detalle").Value, Math.Round(Nulo(Rs.Fields("importe").Value, 1), 2)})
                Rs.MoveNext()
            Loop
            Rs.Close()
        Next
        ' The loop runs over a copy because Libro shrinks inside it. Only the amount is compared,
        ' and the first equal statement entry is taken whatever its date or detail.
        For Each Partida As Object() In Libro.ToArray
            Dim Par As Object() = Extracto.Find(Function(X) X(2) = Partida(2))
            ' Example: a book -500 against statement entries -500 and -500 pairs once, leaving one
            ' statement -500 pending.
            If Par IsNot Nothing Then Extracto.Remove(Par) : Libro.Remove(Partida)
        Next
        ' The month's pending items are deleted first, so running this again replaces them instead
        ' of adding duplicates.
        Consulta(BD, "Delete from " & MNube & "FPendientes where banco=p0 and month(dia)=p1 and year(dia)=p2", CuentaPago, Controlm, Controla).Execute()
        ' The "1=2" condition opens an empty dynaset used only for adding rows.
        Dim Pend As DAO.Recordset = BD.OpenRecordset("Select * from " & MNube & "FPendientes where 1=2", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
        For Each Partida As Object() In Libro.Concat(Extracto)
            Pend.AddNew()
            Pend.Fields("banco").Value = CuentaPago
            Pend.Fields("dia").Value = CDate(Controld)
            Pend.Fields("fecha").Value = Partida(0)
            Pend.Fields("detalle").Value = Partida(1)
            ' Book leftovers keep their sign in debe; statement leftovers go to haber negated. A
            ' statement 300 is stored as haber -300, and next month's "-haber" source reads it
            ' back as 300.
            If Libro.Contains(Partida) Then Pend.Fields("debe").Value = Partida(2) Else Pend.Fields("haber").Value = -Partida(2)
            Pend.Update()
        Next
        Pend.Close()
        BD.Close()
        UltimasCondiciones2 = ""
        ' Reloads the current tab so the new pending items appear.
        SSMovimfondos_SelectedIndexChanged(SSMovimfondos, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Temporary querydef whose values go as parameters p0, p1... in the order given.
    ''' </summary>
    Private Function Consulta(ByVal Db As DAO.Database, ByVal Sql As String, ByVal ParamArray Valores() As Object) As DAO.QueryDef
        Dim Decl As String = ""
        ' Strings are declared Text(255) and anything else Double. Example: ("A", 3, 7) gives "p0
        ' Text(255), p1 Double, p2 Double".
        For N As Integer = 0 To Valores.Length - 1 : Decl &= If(N = 0, "", ", ") & "p" & N & If(TypeOf Valores(N) Is String, " Text(255)", " Double") : Next
        Dim Qd As DAO.QueryDef = Db.CreateQueryDef("", "PARAMETERS " & Decl & "; " & Sql)
        ' Values are set by name in the order they were given, so the SQL's p0, p1... follow the
        ' argument order.
        For N As Integer = 0 To Valores.Length - 1 : Qd.Parameters("p" & N).Value = Valores(N) : Next
        Return Qd
    End Function
End Class
