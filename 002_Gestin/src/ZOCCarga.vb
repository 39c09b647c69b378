''' <summary>
''' Lets the user pick a customer by the 13-character cuit at the end of a combo entry and list that
''' cuit's documents that still carry a balance, taken from a per-user work table named UID &amp;
''' "OC". The user then records how much of each document to collect before ZOrdencobro opens.
''' CargaDatos builds the work table by netting sales against collections, and GetData reads the
''' chosen cuit's rows into DGV. Grid edits keep saldo = bruto - pago and refresh the footer totals,
''' and Actualiza writes the grid back over that cuit's rows before Pagar_Click checks for a nonzero
''' payment. Two other modes, chosen by the option buttons, skip the grid and use a single typed
''' amount for a customer picked in CbAnt or CbAj. When MNube is empty, the work table is rebuilt
''' for one cuit on each customer change; otherwise it is built once for all cuits at Load, and the
''' work tables are dropped when the form closes.
''' </summary>
Friend Class ZOCCarga
	Inherits System.Windows.Forms.Form
	
    Private ReadOnly Mdb As DAO.DBEngine = New DAO.DBEngine
    ''' <summary>
    ''' Filter state filled by FiltradoN. Its Resultado is appended to GetData's WHERE clause, and
    ''' while it is non-empty HabilitaControles leaves the filter button enabled even when no rows
    ''' match.
    ''' </summary>
    Private MiFiltroN As Declaraciones.DatosFiltrado = New Declaraciones.DatosFiltrado
    ''' <summary>
    ''' Search text returned by Buscado. ResaltaDGV highlights it while painting cells, and it is
    ''' also passed to FiltradoN.
    ''' </summary>
    Private MiBusca As String
    ''' <summary>
    ''' Last query built by GetData. The print handler reruns it to fill the report dataset, so the
    ''' printout holds the same rows as the grid.
    ''' </summary>
    Private MiSql As String

    ''' <summary>
    ''' The base class processes every message first. A WM_PARENTNOTIFY whose WParam equals
    ''' WM_LBUTTONDOWN reports a click on a child control, and the cursor position, converted to
    ''' client coordinates, is passed to ClickLikeWeb.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)

        If m.Msg = WM_PARENTNOTIFY Then
            If m.WParam.ToInt32 = WM_LBUTTONDOWN Then ClickLikeWeb(Me, Me.PointToClient(Cursor.Position))
        End If
    End Sub

    ''' <summary>
    ''' Makes both decimal keys type the separator held in Sep. When Sep is ".", the comma key is
    ''' swallowed and "." is sent instead; otherwise the numpad decimal and period keys send ",".
    ''' Returning True drops the original key. For any other key the function returns False without
    ''' calling the base implementation.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Dim Mihandle As Boolean = False
        If Sep = "." Then
            If keyData = Keys.Oemcomma Then
                Mihandle = True
                EnviaSeparador(Me, ".")
            End If
        Else
            If keyData = Keys.Decimal Or keyData = Keys.OemPeriod Then
                Mihandle = True
                EnviaSeparador(Me, ",")
            End If
        End If
        Return Mihandle
    End Function

    Private Sub Cerrar_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles Cerrar.Click
        Me.Close()
    End Sub
	
	''' <summary>
	''' Marks every document of the current cuit as fully collected or not at all, writing straight
	''' to the work table and then reloading with GetData. Per-row pago edits not yet saved by
	''' Actualiza are replaced by the reload, and GetData recomputes the footer labels that were set
	''' just before.
	''' </summary>
	Private Sub Check1_CheckStateChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles Check1.CheckStateChanged
        Dim Base As DAO.Database = ConectarBD(MiRuta)

        If Check1.Checked Then
            ' The cuit is the last 13 characters of the combo text, because each entry is a name
            ' padded to 240 characters followed by the cuit. Doubling single quotes keeps the
            ' literal intact.
            Base.Execute("Update " & UID & "OC set pago=bruto where cuit='" & Replace(Strings.Right(CbProv.Text, 13), "'", "''") & "'")
            Base.Execute("Update " & UID & "OC set saldo=0 where cuit='" & Replace(Strings.Right(CbProv.Text, 13), "'", "''") & "'")
            Lb1_1.Text = Lb1_0.Text
            Lb1_2.Text = Format(0, "Fixed")
        Else
            Base.Execute("Update " & UID & "OC set pago=0 where cuit='" & Replace(Strings.Right(CbProv.Text, 13), "'", "''") & "'")
            Base.Execute("Update " & UID & "OC set saldo=bruto where cuit='" & Replace(Strings.Right(CbProv.Text, 13), "'", "''") & "'")
            Lb1_1.Text = Format(0, "Fixed")
            Lb1_2.Text = Lb1_0.Text
        End If
        Base.Close()
        GetData()
        If Not IsNothing(DGV.CurrentRow) Then DGV.CurrentCell = DGV.Item("DGVPago", DGV.CurrentRow.Index)
        DGV.Focus()
    End Sub

    ''' <summary>
    ''' The menu opens only when a DataGridView is the active control; otherwise opening is
    ''' cancelled.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        Dim midgv As DataGridView = TryCast(ActiveControl, DataGridView)
        If midgv Is Nothing Then e.Cancel = True : Exit Sub
        ManejarContextMenu(Me.ContextMenuStrip1, midgv)
    End Sub

    ''' <summary>
    ''' Skipped until the form can take focus, so column sizing during setup does not move the
    ''' footer labels.
    ''' </summary>
    Private Sub DGV_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DGV.ColumnWidthChanged
        If Me.CanFocus Then AjustaTx()
    End Sub

    Private Sub DGV_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DGV.Scroll
        ' Horizontal scrolling shifts the columns, so the footer labels are realigned under them.
        If e.ScrollOrientation = ScrollOrientation.HorizontalScroll Then AjustaTx()
    End Sub

    ''' <summary>
    ''' Double-clicking any cell outside the pago column toggles the row between fully collected and
    ''' not collected. For example, bruto 150 with pago 0 becomes pago 150, saldo 0, and a second
    ''' double-click gives pago 0, saldo 150. Double-clicks on the pago column are left to normal
    ''' editing.
    ''' </summary>
    Private Sub DGV_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellDoubleClick
        If DGV.Rows.Count > 0 Then
            If e.ColumnIndex <> DGV.Columns("DGVPago").Index Then
                If DGV.Item("DGVPago", DGV.CurrentRow.Index).Value <> 0 Then
                    DGV.Item("DGVPago", e.RowIndex).Value = 0
                Else
                    DGV.Item("DGVPago", e.RowIndex).Value = DGV.Item("DGVBruto", DGV.CurrentRow.Index).Value
                End If
                DGV.Item("DGVSaldo", e.RowIndex).Value = DGV.Item("DGVBruto", e.RowIndex).Value - DGV.Item("DGVPago", e.RowIndex).Value
                TotalizaColumnas()
                DGV.CurrentCell = DGV.Item("DGVPago", DGV.CurrentRow.Index)
            End If
        End If
    End Sub

    Private Sub DGV_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DGV.CellFormatting
        ' Colouring and PintaDGV run only while the grid has a current cell.
        If DGV.CurrentCell IsNot Nothing Then
            If e.ColumnIndex = DGV.Columns("DGVNumero").Index Then
                Try
                    ' Numbers that begin with "Anticipo", or with "Ajuste" padded by two spaces to
                    ' the same 8 characters, are shown in red. The Try block ignores values that
                    ' Strings.Left cannot handle.
                    If Strings.Left(e.Value, 8) = "Anticipo" Or Strings.Left(e.Value, 8) = "Ajuste  " Then
                        e.CellStyle.ForeColor = Color.Red
                        e.CellStyle.SelectionForeColor = Color.Gold
                    End If
                Catch
                End Try
            End If
            PintaDGV(sender, e, True)
        End If
    End Sub

    Private Sub DGV_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DGV.CellPainting
        ResaltaDGV(e, MiBusca)
    End Sub

    ''' <summary>
    ''' Checks a typed pago against the row's bruto. A positive bruto requires 0 ≤ pago ≤ bruto. A
    ''' zero or negative bruto (a credit) requires bruto ≤ pago ≤ 0. For example, with bruto -80,
    ''' pago -50 passes, -100 fails the first test and 20 fails the second.
    ''' </summary>
    Private Sub DGV_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGV.CellValidating
        If e.ColumnIndex = DGV.Columns("DGVPago").Index Then
            ' The converted number is stored in the cell before the checks, so the comparisons
            ' below read a number rather than the raw text.
            DGV.Item("DGVPago", e.RowIndex).Value = Convierte(e.FormattedValue, 0)
            If DGV.Item("DGVBruto", e.RowIndex).FormattedValue > 0 Then
                If DGV.Item("DGVBruto", e.RowIndex).Value < DGV.Item("DGVPago", e.RowIndex).Value Then
                    ' Cancelling keeps the focus in the cell until the amount is corrected.
                    e.Cancel = True
                    MuestraTooltip("No se puede cobrar un comprobante por un importe mayor al registrado.", sender, 1)
                    Exit Sub
                ElseIf DGV.Item("DGVPago", e.RowIndex).FormattedValue < 0 Then
                    e.Cancel = True
                    MuestraTooltip("El importe es incorrecto.", sender, 1)
                    Exit Sub
                End If
            Else
                If DGV.Item("DGVBruto", e.RowIndex).Value > DGV.Item("DGVPago", e.RowIndex).Value Then
                    e.Cancel = True
                    MuestraTooltip("No se puede cobrar un comprobante por un importe mayor al registrado.", sender, 1)
                    Exit Sub
                ElseIf DGV.Item("DGVPago", e.RowIndex).FormattedValue > 0 Then
                    e.Cancel = True
                    MuestraTooltip("El importe es incorrecto.", sender, 1)
                    Exit Sub
                End If
            End If
            ' After the checks pass, the validated handler is called directly with the current
            ' cell, so saldo and the footer totals update at once.
            Me.DGV_CellValidated(sender, New DataGridViewCellEventArgs(DGV.CurrentCell.ColumnIndex, DGV.CurrentCell.RowIndex))
        End If
    End Sub

    Private Sub DGV_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellValidated
        ' Acts only while the grid is still in edit mode. The sender is used late-bound as the
        ' grid.
        If sender.IsCurrentCellInEditMode Then
            If e.ColumnIndex = DGV.Columns("DGVPago").Index Then
                DGV.Item("DGVPago", e.RowIndex).Value = Convierte(DGV.Item("DGVPago", e.RowIndex).Value, 0)
                DGV.Item("DGVSaldo", e.RowIndex).Value = DGV.Item("DGVBruto", e.RowIndex).Value - DGV.Item("DGVPago", e.RowIndex).Value
                TotalizaColumnas()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handling this event keeps the grid's default data-error dialog from appearing.
    ''' </summary>
    Private Sub DGV_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGV.DataError
        e.Cancel = False
    End Sub

    Private Sub DGV_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV.Enter
        ' Entering the grid moves the cursor to the pago cell of the current row, the only column
        ' meant for typing.
        If Not IsNothing(DGV.CurrentRow) Then DGV.CurrentCell = DGV.Item("DGVPago", DGV.CurrentRow.Index)
    End Sub

    Private Sub DGV_Sorted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DGV.Sorted
        ' Status bar slot 1 shows the sort column's header, with " (descendente)" added for a
        ' descending sort.
        StB.Items.Item(1).Text = "Orden: " & DGV.SortedColumn.HeaderText & IIf(DGV.SortOrder = SortOrder.Ascending, "", " (descendente)")
    End Sub

    Private Sub DGV_SelectionChanged(sender As Object, e As EventArgs) Handles DGV.SelectionChanged
        SumaCeldas(sender, ToolTip1)
    End Sub

    ''' <summary>
    ''' The special cuit "00-00000000-0" shows the proveedor column and hides type and total; every
    ''' other cuit does the reverse.
    ''' </summary>
    Sub CbProv_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CbProv.SelectedIndexChanged
        Cursor.Current = Cursors.WaitCursor
        If Strings.Right(CbProv.Text, 13) = "00-00000000-0" Then
            DGV.Columns("DGVProveedor").Visible = True
            DGV.Columns("DGVTipoCompr").Visible = False
            DGV.Columns("DGVTotal").Visible = False
        Else
            DGV.Columns("DGVProveedor").Visible = False
            DGV.Columns("DGVTipoCompr").Visible = True
            DGV.Columns("DGVTotal").Visible = True
        End If
        ' If Check1 was checked, unchecking it fires Check1_CheckStateChanged. That handler zeroes
        ' pago for the newly chosen cuit and reloads before the code below runs.
        Check1.CheckState = CheckState.Unchecked
        ' With MNube empty, the work table holds only one cuit, so it is rebuilt for the new
        ' selection before reading it.
        If MNube = "" Then CargaDatos()
        GetData()
        If Not IsNothing(DGV.CurrentRow) Then DGV.CurrentCell = DGV.Item("DGVPago", DGV.CurrentRow.Index)
        ' CbAnt and CbProv mirror each other's text, and the CbAnt handler copies the text back.
        CbAnt.Text = CbProv.Text
    End Sub

    Private Sub CbAnt_SelectedIndexChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles CbAnt.SelectedIndexChanged
        CbProv.Text = CbAnt.Text
    End Sub

    Private Sub ZOCCarga_KeyDown(ByVal Sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' F4 opens the calculator and F1 opens a help topic. Ctrl+C, Ctrl+V and Delete act on the
        ' active grid and mark the key handled only when that call returns True. Ctrl+F starts a
        ' search when the search button is enabled, and Ctrl+G repeats it.
        If e.KeyCode = Keys.F4 Then
            Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me.ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3475")
        ElseIf e.KeyCode = Keys.C And e.Control Then
            If CopiaCeldasDGV(Me.ActiveControl) Then e.Handled = True
        ElseIf e.KeyValue = Keys.V And e.Control Then
            If PegaExcelaDGV(Me.ActiveControl) Then e.Handled = True
        ElseIf e.KeyValue = Keys.Delete Then
            If BorraCeldasDGV(Me.ActiveControl) Then e.Handled = True
        ElseIf e.KeyCode = Keys.F And e.Control Then
            If _Tlb_Busqueda.Enabled Then _Tlb_Busqueda0.PerformClick()
        ElseIf e.KeyCode = Keys.G And e.Control Then
            _Tlb_Busqueda1.PerformClick()
        End If
    End Sub

    Private Sub ZOCCarga_Load(ByVal Sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Me.Icon = IconoDe(Principal.TSBOC.Image)
        ' Without Liberado, the info button and the listed print items are restricted through
        ' NoLiberado.
        If Not Liberado Then
            NoLiberado(_Tlb_Info, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion1, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion2, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion21, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion3, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion4, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion5, Me, ToolTip1, 0)
        End If
        Me.Owner = Principal
        AjustaFondo(Me, LetraGrande, True)

        ' Each entry is proveedor padded with spaces, cut to 240 characters, then the cuit.
        ' Strings.Right(...,13) elsewhere recovers the cuit and Strings.Left(...,60) recovers the
        ' name. CbAnt lists every cuit except "00-00000000-0".
        LlenaCombo(StrConexion, "Select left(proveedor+'                                                                                                                                                                                                        ',240)+cuit from " & MNube & "VCuit where cuit<>'00-00000000-0' order by proveedor", CbAnt, 1, False)
        ' CbAj lists only cuits present in both CCuit and VCuit, again leaving out
        ' "00-00000000-0".
        LlenaCombo(StrConexion, "Select left(" & MNube & "CCuit.proveedor+'                                                                                                                                                                                                        ',240)+" & MNube & "CCuit.cuit from " & MNube & "CCuit, " & MNube & "VCuit where " & MNube & "CCuit.cuit=" & MNube & "VCuit.cuit and " & MNube & "CCuit.cuit<>'00-00000000-0' order by " & MNube & "CCuit.proveedor", CbAj, 1, False)
        If MNube = "" Then
            ' With MNube empty, CbProv lists only cuits that have at least one document whose
            ' sales minus collections lies beyond ±0.009. For example, a sale of 100 collected as
            ' 100 nets 0 and is left out, while 100 collected as 99.99 nets 0.01 and stays.
            LlenaCombo(StrConexion, "Select left(proveedor+'                                                                                                                                                                                                        ',240)+" & MNube & "VCuit.cuit from (Select cuit, sum(bruto) from (Select cuit, dia, tipo_compr, numero, bruto from " & MNube & "VVentas UNION all Select cuit, dia, tipo_compr, numero, -pagos as bruto from " & MNube & "Vcobros) group by cuit, dia, tipo_compr, numero having sum(bruto)>0.009 or sum(bruto)<-0.009) as T0, " & MNube & "VCuit where T0.cuit=" & MNube & "Vcuit.cuit group by " & MNube & "Vcuit.cuit, proveedor order by proveedor", CbProv, 1, False)
        Else
            ' Otherwise the work table is built first for all cuits, and CbProv lists the cuits
            ' found in it.
            CargaDatos()
            LlenaCombo(StrConexion, "Select left(proveedor+'                                                                                                                                                                                                        ',240)+cuit from " & UID & "OC group by cuit, proveedor order by proveedor", CbProv, 1, False)
        End If

        CbAnt.Text = CbProv.Text
        CbAj.Text = CbProv.Text
        ' With no customer holding a balance, grid mode is disabled and the anticipo mode is
        ' selected.
        If CbProv.Items.Count = 0 Then
            Me.OptionOP.Enabled = False
            Me.OptionAnticipo.Checked = True
        End If
        If CbAnt.Items.Count = 0 Then Me.CbAnt.Enabled = False
        If CbAj.Items.Count = 0 Then Me.CbAj.Enabled = False
        ' The amount box is useful only if one of the two customer lists has entries.
        If CbAnt.Items.Count = 0 And CbAj.Items.Count = 0 Then Me.TextAnticipo.Enabled = False
    End Sub

    Private Sub ZOCCarga_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' When a multi-item order is still open, leaving asks for confirmation. Confirming
        ' advances FEmpres.num_oc, wrapping 9999 to 1 (41 becomes 42), and clears the open-order
        ' state so the next order starts fresh.
        If ContinúaOC Then
            Mivar = MsgBox("Ud. se encuentra efectuando una 'Orden de Cobro (recibo)' que incluye múltiples conceptos. Al cerrar esta pantalla, no será posible incorporar nuevos conceptos a la última Orden de Cobro emitida." & vbCrLf & vbCrLf & "¿Desea realmente salir?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo)
            If Mivar = MsgBoxResult.No Then
                e.Cancel = True
            ElseIf Mivar = MsgBoxResult.Yes Then
                Cursor.Current = Cursors.WaitCursor
                Dim Base As DAO.Database = ConectarBD(MiRuta)
                Base.Execute("Update " & MNube & "FEmpres set num_oc=iif(num_oc=9999,1,num_oc+1)")
                Base.Close()
                ContinúaOC = False
                ContinúaOCImputaciones = ""
            End If
        End If
    End Sub

    Private Sub ZOCCarga_FormClosed(ByVal Sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        Dim Base As DAO.Database = ConectarBD(MiRuta)
        ' The work tables may already be missing, so errors from the drops are ignored. Error
        ' trapping is restored before the VValore update, so a failure there is not hidden.
        On Error Resume Next
        Base.Execute("Drop table " & UID & "OC")
        Base.Execute("Drop table " & UID & "OC0")
        Base.Execute("Drop table " & UID & "OC1")
        On Error GoTo 0
        ' Clears op on every VValore row that has no baja.
        Base.Execute("Update " & MNube & "VValore set op=Null where isnull(baja) and not isnull(OP)")
        Base.Close()

        ' In grid mode CbAnt is synced to CbProv first, so PunteCliente records the customer
        ' actually used. It becomes 0 when nothing is selected, because SelectedIndex is -1.
        If OptionOP.Checked Then CbAnt.Text = CbProv.Text
        PunteCliente = CbAnt.SelectedIndex + 1

        SaleForm(Me, False)
    End Sub

    Private Sub ZOCCarga_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' When Load switched to the anticipo mode, the option handler skipped the layout because
        ' the form could not yet take focus. Calling it here applies that layout once the form is
        ' shown.
        If CbProv.Items.Count = 0 Then
            OptionOP_CheckedChanged(Me, New EventArgs)
        Else
            CbProv.Focus()
        End If
    End Sub

    Private Sub ZOCCarga_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 1)
    End Sub

    Private Sub ZOCCarga_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove, Frame1.MouseMove
        TooltipOnDisabled(sender, e, ToolTip1, Me)
    End Sub

    Private Sub ZOCCarga_ResizeEnd(sender As Object, e As System.EventArgs) Handles MyBase.ResizeEnd
        AjustaTx()
    End Sub

    ''' <summary>
    ''' Shared by all three option buttons. Heights are set from the client area: Me.Height -
    ''' ClientRectangle.Height is the frame size. For example, LbAjuste ending at 400 with a
    ''' 22-pixel status bar and a 30-pixel frame gives a height of 452. Grid mode ends below the
    ''' status bar; the other modes end 10 pixels below Pagar.
    ''' </summary>
    Private Sub OptionOP_CheckedChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles OptionOP.CheckedChanged, OptionAnticipo.CheckedChanged, OptionAjuste.CheckedChanged
        ' Switching options fires once for the button that clears and once for the one that sets.
        ' The guard also ignores changes made during Load.
        If Me.CanFocus Then
            If OptionOP.Checked Then
                Me.Height = (LbAjuste.Top + LbAjuste.Height + StB.Height + Me.Height) - Me.ClientRectangle.Height
                CbProv.Focus()
            Else
                Me.Height = (Pagar.Top + Pagar.Height + 10 + Me.Height) - Me.ClientRectangle.Height
                If OptionAnticipo.Checked Then
                    Label4.Text = "Anticipo de cliente"
                    Label3.Text = "Monto del anticipo:"
                    CbAnt.Focus()
                Else
                    Label4.Text = "Ajuste cliente/proveedor"
                    Label3.Text = "Monto del ajuste:"
                    CbAj.Focus()
                End If
            End If
            Frame1.Visible = OptionOP.Checked
            StB.Visible = OptionOP.Checked
            CbAnt.Visible = OptionAnticipo.Checked
            CbAj.Visible = OptionAjuste.Checked
            TextAnticipo.Visible = Not OptionOP.Checked
            HabilitaControles()
        End If
    End Sub

    Private Sub Pagar_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles Pagar.Click
        ' In grid mode the grid is first written back to the work table, so the sum below sees the
        ' user's latest edits.
        If DGV.Visible Then Actualiza()
        If OptionOP.Checked Then
            Dim Base As DAO.Database = ConectarBD(MiRuta)
            ' Absolute values are summed so credits count as a selection. Pagos of 50 and -50 give
            ' 100, not 0.
            Dim MiTabla2 As DAO.Recordset = Base.OpenRecordset("Select sum(abs(pago)) from " & UID & "OC where cuit='" & Replace(Strings.Right(CbProv.Text, 13), "'", "''") & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
            If MiTabla2.Fields(0).Value > 0 Then
                MiTabla2.Close()
                Base.Close()
                ' Principal.Tag and the two labels are set just before ZOrdencobro opens as a
                ' dialog.
                Principal.Tag = "x ZOCCarga"
                lbTipoPago.Text = "Facturas"
                LbProveedor.Text = CbProv.Text
                ZOrdencobro.ShowDialog()
                If DGV.Rows.Count = 0 Then CbProv.Focus() Else DGV.Focus()
            Else
                MiTabla2.Close()
                Base.Close()
                MuestraTooltip("No hay comprobantes seleccionados para cobrar.", Sender, 0)
                DGV.Focus()
            End If
        Else
            ' TextAnticipo has already been normalised by Convierte in its Validating handler.
            ' "Ajuste" is padded to 8 characters to match the prefix checks used on document
            ' numbers.
            If TextAnticipo.Text <> 0 Then
                Principal.Tag = "x ZOCCarga"
                If OptionAnticipo.Checked Then
                    LbProveedor.Text = Me.CbAnt.Text
                    lbTipoPago.Text = "Anticipo"
                Else
                    LbProveedor.Text = Me.CbAj.Text
                    lbTipoPago.Text = "Ajuste  "
                End If
                ZOrdencobro.ShowDialog()
                TextAnticipo.Focus()
            Else
                MuestraTooltip("Imposible generar un anticipo/ajuste de $ 0.00 (cero).", Sender, 0)
                TextAnticipo.Focus()
            End If
        End If
    End Sub

    Private Sub TextAnticipo_Enter(ByVal Sender As Object, ByVal e As EventArgs) Handles TextAnticipo.Enter
        Resaltar(TextAnticipo)
    End Sub

    Private Sub TextAnticipo_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextAnticipo.Validating
        ' Normalises the text with Convierte. A negative amount needs confirmation: Yes goes
        ' straight to Pagar_Click, and No keeps the focus in the box with the text selected.
        TextAnticipo.Text = Convierte(TextAnticipo.Text, 1)
        If CDbl(TextAnticipo.Text) < 0 Then
            If MsgBox("La generación de un anticipo negativo implica un pago dentro del circuito de cobranzas." & Chr(13) & "¿Desea realmente continuar?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Pagar_Click(Pagar, New EventArgs)
            Else
                e.Cancel = True
                Resaltar(TextAnticipo)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Dispatches by the clicked button's position in its strip: 0 runs the first info item, 2
    ''' applies a filter, 3 starts a new search or repeats one when the button's Tag is "Repite",
    ''' and 5 runs the default print item.
    ''' </summary>
    Private Sub Tlb_ButtonClick(ByVal Sender As Object, ByVal e As EventArgs) Handles _Tlb_Info.ButtonClick, _Tlb_Filtro.Click, _Tlb_Busqueda.ButtonClick, _Tlb_Impresion.ButtonClick
        Cursor.Current = Cursors.WaitCursor
        Dim cual As ToolStripItem
        cual = CType(Sender, ToolStripItem)
        DGV.Focus()
        Select Case cual.Owner.Items.IndexOf(cual)
            Case 0
                _Tlb_Info0.PerformClick()
            Case 2 'Filtro
                ' After a filter is accepted, GetData re-queries with MiFiltroN.Resultado and the
                ' cursor moves to column ColFiltro of the first row.
                If FiltradoN(DGV, StB.Items.Item(0), 1, MiBusca, MiFiltroN) Then
                    GetData()
                    If Not IsNothing(DGV.CurrentRow) Then DGV.CurrentCell = DGV(ColFiltro, 0)
                End If
            Case 3
                If _Tlb_Busqueda.Tag = "Repite" Then
                    _Tlb_Busqueda1.PerformClick()
                Else
                    _Tlb_Busqueda0.PerformClick()
                End If
            Case 5
                _Tlb_Impresion0.PerformClick()
        End Select
    End Sub

    Private Sub Tlb_Impresion(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles _Tlb_Impresion0.Click, _Tlb_Impresion1.Click, _Tlb_Impresion2.Click, _Tlb_Impresion3.Click, _Tlb_Impresion4.Click, _Tlb_Impresion5.Click, _Tlb_Impresion21.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Cual As ToolStripItem = CType(Sender, ToolStripItem)
        ' Items 0–3 print a report from a fresh run of MiSql, sorted like the grid. Item 1 sets
        ' GoPr to 1, items 2 and 3 set it to -1, and item 0 leaves GoPr unchanged. Item 3 also
        ' emails the result to the current row's cuit.
        Select Case Cual.Owner.Items.IndexOf(Cual)
            Case 0, 1, 2, 3
                If Cual.Owner.Items.IndexOf(Cual) = 1 Then GoPr = 1
                If Cual.Owner.Items.IndexOf(Cual) = 2 Or Cual.Owner.Items.IndexOf(Cual) = 3 Then GoPr = -1
                Dim ds As New DataSet
                Dim da As New OleDb.OleDbDataAdapter(MiSql, StrConexion)
                da.Fill(ds, "Clientes")
                ImprimeRep("Comprobantes no cobrados (" & Usuario & ")", "ReportCxP.rdlc", ds, True, True, "Cliente=" & Trim(Strings.Left(Me.CbProv.Text, 60)) & " | " & StB.Items(0).Text, StB.Items(1).Text, DGV.SortedColumn.DataPropertyName, CByte(DGV.SortOrder), GoPr, Me, "", "", "", "", Usuario, 0, True, "")
                If Cual.Owner.Items.IndexOf(Cual) = 3 Then MandaMailconPDF(Me.DGV.Item("DGVCuit", DGV.CurrentRow.Index).Value, "Comprobantes no cobrados (" & Usuario & ")", "VCuit")
            Case 5 'Excel
                ExpExcel(DGV, ToolTip1)
            Case 7 'Captura de pantalla
                CopiaPantalla(Me, ToolTip1, Tlb)
            Case 8 'Captura e imprime pantalla
                ImprimePantalla(Me, True, True)
        End Select
    End Sub

    Private Sub Tlb_Busqueda(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Tlb_Busqueda0.Click, _Tlb_Busqueda1.Click
        Cursor.Current = Cursors.WaitCursor
        Dim cual As ToolStripItem = CType(sender, ToolStripItem)
        ' Item 0 starts a new search and item 1 repeats the last one. The returned text becomes
        ' MiBusca for highlighting.
        Select Case cual.Owner.Items.IndexOf(cual)
            Case 0, 1
                MiBusca = Buscado(DGV, IIf(cual.Owner.Items.IndexOf(cual) = 0, True, False), _Tlb_Busqueda, ToolTip1)
        End Select
    End Sub

    Private Sub Tlb_Info(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Tlb_Info0.Click, _Tlb_Info1.Click
        Cursor.Current = Cursors.WaitCursor
        Dim cual As ToolStripItem = CType(sender, ToolStripItem)
        Select Case cual.Owner.Items.IndexOf(cual)
            Case 0 'Info
                ' Builds the key that ZInfoVentas is opened with. For anticipo/ajuste rows it is
                ' "OC", then the number after its first 9 characters with spaces removed, then the
                ' day: "Anticipo 12 34" gives "OC1234" plus the day. Other rows join "Co", day,
                ' cuit, type, number and the formatted total.
                If Strings.Left(DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value, 8) = "Anticipo" Or Strings.Left(DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value, 8) = "Ajuste  " Then
                    Principal.Tag = "OC" & Replace(Strings.Right(DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value, Len(DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value) - 9), " ", "", 1, -1, CompareMethod.Binary) + DGV.Item("DGVDia", DGV.CurrentRow.Index).Value
                Else
                    Principal.Tag = "Co" + DGV.Item("DGVDia", DGV.CurrentRow.Index).Value + Strings.Right(CbProv.Text, 13) + DGV.Item("DGVTipoCompr", DGV.CurrentRow.Index).Value + DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value + DGV.Item("DGVTotal", DGV.CurrentRow.Index).FormattedValue
                End If
                ZInfoVentas.ShowDialog()
        End Select
    End Sub

    ''' <summary>
    ''' Enables toolbar items, Pagar and Check1 for the current mode and row count. Anticipo mode
    ''' needs no grid. In ajuste mode Pagar stays enabled on an empty grid because the amount is
    ''' typed. With rows present, info and two print items depend on Liberado.
    ''' </summary>
    Private Sub HabilitaControles()
        If OptionAnticipo.Checked Then
            _Tlb_Info.Enabled = False
            _Tlb_Filtro.Enabled = False
            _Tlb_Busqueda.Enabled = False
            _Tlb_Impresion3.Enabled = False
            _Tlb_Impresion21.Enabled = False
            Pagar.Enabled = True
        Else
            If DGV.Rows.Count = 0 Then
                _Tlb_Info.Enabled = False
                If MiFiltroN.Resultado = "" Then _Tlb_Filtro.Enabled = False
                _Tlb_Busqueda.Enabled = False
                _Tlb_Impresion3.Enabled = False
                _Tlb_Impresion21.Enabled = False
                Pagar.Enabled = OptionAjuste.Checked
                Check1.Enabled = False
            Else
                _Tlb_Info.Enabled = Liberado
                _Tlb_Filtro.Enabled = True
                _Tlb_Busqueda.Enabled = True
                _Tlb_Impresion3.Enabled = Liberado
                _Tlb_Impresion21.Enabled = Liberado
                Pagar.Enabled = True
                Check1.Enabled = True
            End If
        End If
    End Sub

    Sub GetData()
        Cursor.Current = Cursors.WaitCursor

        'mantiene la celda actual luego de la ordenación
        Dim CeldaX, CeldaY, CeldaX2, CeldaY2 As Integer
        ' Saves the first displayed cell and the current cell by index and restores them after the
        ' reload. The Try below ignores positions that no longer exist when fewer rows come back.
        If DGV.CurrentCell IsNot Nothing And DGV.FirstDisplayedCell IsNot Nothing Then
            CeldaX = DGV.FirstDisplayedCell.ColumnIndex
            CeldaY = DGV.FirstDisplayedCell.RowIndex
            CeldaX2 = DGV.CurrentCell.ColumnIndex
            CeldaY2 = DGV.CurrentCell.RowIndex
        End If
        ' The filter text is appended right after the cuit condition, so it must be empty or begin
        ' with a connective such as " and ". The constant and Null columns give the result its
        ' full set of column names.
        MiSql = "Select proveedor, dia, tipo_compr, numero, total, bruto, pago, saldo, cuit, neto, nombre, '' as [memo], Null as TC, Null as días, Null as USS, Null as CodMoneda, Null as suc, Null as Moneda, Null as MonedaRep" & " from " & UID & "OC where cuit='" & Replace(Strings.Right(CbProv.Text, 13), "'", "''") & "' " & MiFiltroN.Resultado & " order by dia, tipo_compr, numero"
        LlenaDGV(StrConexion, MiSql, DGV, False)
        DGV.Sort(Me.DGV.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
        ' The resize handler is reused to make the number column take up the remaining width.
        ZOCCarga_Resize(Nothing, New EventArgs)

        AjustaTx()

        HabilitaControles()

        ' Footer totals come from the bound table "table1". Nulo turns the Null sum of an empty
        ' table into 0.
        Lb1_0.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Bruto)", ""), 0)
        Lb1_1.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Pago)", ""), 0)
        Lb1_2.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Saldo)", ""), 0)
        StB.Items(2).Text = "Total: " & DGV.RowCount & " registros"

        Try
            DGV.FirstDisplayedCell = DGV.Item(CeldaX, CeldaY)
            DGV.CurrentCell = DGV.Item(CeldaX2, CeldaY2)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Aligns each footer label under its column. Check1 spans all three labels.
    ''' </summary>
    Private Sub AjustaTx()
        UbicaTx(DGV, "DGVBruto", Lb1_0)
        UbicaTx(DGV, "DGVPago", Lb1_1)
        UbicaTx(DGV, "DGVSaldo", Lb1_2)

        Check1.Left = Lb1_0.Left
        Check1.Width = Lb1_0.Width + Lb1_1.Width + Lb1_2.Width
    End Sub

    ''' <summary>
    ''' Only the pago total is recomputed, and saldo is derived as the bruto total minus that, since
    ''' edits never change bruto. For example, bruto 300 and pago 120 give "180.00".
    ''' </summary>
    Private Sub TotalizaColumnas()
        Lb1_1.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Pago)", ""), 0)
        Lb1_2.Text = Format(CDbl(Lb1_0.Text) - CDbl(Lb1_1.Text), "Fixed")
    End Sub

    Private Sub CopiarTSM_Click(sender As Object, e As EventArgs) Handles CopiarTSM.Click
        CopiaCeldasDGV(Me.ActiveControl)
    End Sub

    Private Sub CortarTSM_Click(sender As Object, e As EventArgs) Handles CortarTSM.Click
        ' Cut is a copy followed by deleting the same cells.
        CopiaCeldasDGV(Me.ActiveControl)
        BorraCeldasDGV(Me.ActiveControl)
    End Sub

    Private Sub PegarTSM_Click(sender As Object, e As EventArgs) Handles PegarTSM.Click
        PegaExcelaDGV(Me.ActiveControl)
    End Sub

    Private Sub ZOCCarga_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        ' Setting Fill and then NotSet stretches the number column to the free width once, then
        ' leaves it at that width.
        DGV.Columns("DGVNumero").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGV.Columns("DGVNumero").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
    End Sub

    ''' <summary>
    ''' Replaces every work-table row of the current cuit with the rows now in the grid. Rows of
    ''' that cuit not in the grid, such as those left out by an active filter, are not written back
    ''' and so leave the table.
    ''' </summary>
    Private Sub Actualiza()
        Dim Base As DAO.Database = ConectarBD(MiRuta)
        Base.Execute("Delete from " & UID & "OC where cuit='" & Replace(Strings.Right(CbProv.Text, 13), "'", "''") & "'", DAO.RecordsetOptionEnum.dbSeeChanges)
        Dim MiTabla As DAO.Recordset = Base.OpenRecordset("Select * from " & UID & "OC", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
        For Each x As DataGridViewRow In DGV.Rows
            MiTabla.AddNew()
            MiTabla.Fields("total").Value = DGV.Item("DGVTotal", x.Index).Value
            MiTabla.Fields("cuit").Value = DGV.Item("DGVCuit", x.Index).Value
            MiTabla.Fields("proveedor").Value = DGV.Item("DGVProveedor", x.Index).Value
            MiTabla.Fields("dia").Value = DGV.Item("DGVDia", x.Index).Value
            MiTabla.Fields("tipo_compr").Value = DGV.Item("DGVTipoCompr", x.Index).Value
            MiTabla.Fields("numero").Value = DGV.Item("DGVNumero", x.Index).Value
            MiTabla.Fields("bruto").Value = DGV.Item("DGVBruto", x.Index).Value
            MiTabla.Fields("saldo").Value = DGV.Item("DGVSaldo", x.Index).Value
            MiTabla.Fields("pago").Value = DGV.Item("DGVPago", x.Index).Value
            MiTabla.Fields("neto").Value = DGV.Item("DGVNeto", x.Index).Value
            MiTabla.Fields("nombre").Value = DGV.Item("DGVNombre", x.Index).Value
            MiTabla.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
        Next x
        MiTabla.Close()
        Base.Close()
    End Sub

    Public Sub CargaDatos()
        Dim Base As DAO.Database = ConectarBD(MiRuta)
        ' The tables may not exist yet, so errors from these drops are ignored.
        Try : Base.Execute("DROP table " & UID & "OC") : Catch : End Try
        Try : Base.Execute("DROP table " & UID & "OC0") : Catch : End Try
        Try : Base.Execute("DROP table " & UID & "OC1") : Catch : End Try
        Dim Muestra As String
        ' With MNube empty, only the selected cuit is loaded; otherwise every cuit is.
        If MNube = "" Then
            Muestra = " where cuit='" & Replace(Strings.Right(CbProv.Text, 13), "'", "''") & "'"
        Else
            Muestra = ""
        End If
        ' The staging table starts with sale rows, marked MiTipo 1, with bruto copied as bruto2.
        Base.Execute("Select cuit, proveedor, dia, tipo_compr, numero, bruto as bruto2, neto, 1 as MiTipo into [" & UID & "OC0] from " & MNube & "VVentas " & Muestra)
        ' Collection rows are added with their amounts negated and marked MiTipo 0, so summing
        ' bruto2 per document nets sales against collections.
        Base.Execute("Insert into [" & UID & "OC0] Select cuit, proveedor, dia, tipo_compr, numero, -pagos as bruto2, 0 as MiTipo from " & MNube & "VCobros " & Muestra)
        ' Nets each document and keeps those beyond ±0.009, rounded to 2 decimals, with bruto and
        ' saldo both starting at the net. For example, a sale of 100 collected as 40 gives bruto
        ' 60 and saldo 60, while 100 collected as 30 and 70.004 nets -0.004 and is dropped.
        Base.Execute("Select cuit, proveedor, dia, tipo_compr, numero, round(sum(bruto2),2) as bruto, round(sum(bruto2),2) as saldo into [" & UID & "OC1] from " & UID & "OC0 Group by cuit, proveedor, dia, tipo_compr, numero having sum(bruto2)>0.009 or sum(bruto2)<-0.009")
        ' Creates the work table from anticipo/ajuste documents. It keeps only their collection
        ' rows whose pagos sign differs from the document's net. For example, an advance of pagos
        ' 500 with no sale nets -500, and since sgn(500) ≠ sgn(-500) it gives total -500 and bruto
        ' -500. pago and neto start at 0.
        Base.Execute("Select sum(" & UID & "OC0.bruto2) as total, " & UID & "OC1.cuit, " & UID & "OC1.proveedor as nombre, " & UID & "OC1.proveedor as proveedor, " & UID & "OC1.dia, " & UID & "OC1.tipo_compr, " & UID & "OC1.numero, max(" & UID & "OC1.bruto) as bruto, max(" & UID & "OC1.saldo) as saldo, cdbl(0) as pago, cdbl(0) as neto, '' as [memo] into [" & UID & "OC] from " & UID & "OC1 left JOIN " & UID & "OC0 ON " & UID & "OC1.cuit=" & UID & "OC0.cuit and " & UID & "OC1.dia=" & UID & "OC0.dia and " & UID & "OC1.numero=" & UID & "OC0.numero where MiTipo=0 and (left(" & UID & "OC0.numero,8)='Anticipo' or left(" & UID & "OC0.numero,8)='Ajuste  ') and sgn(-" & UID & "OC0.bruto2)<>sgn(" & UID & "OC1.bruto) group by " & UID & "OC1.cuit, " & UID & "OC1.proveedor, " & UID & "OC1.dia, " & UID & "OC1.tipo_compr, " & UID & "OC1.numero")
        ' Adds ordinary documents by joining their sale rows on all five key fields. total carries
        ' the sale's original amount, while bruto and saldo carry the outstanding net.
        Base.Execute("Insert into " & UID & "OC Select " & UID & "OC0.bruto2 as total, " & UID & "OC1.*, cdbl(0) as pago, neto, " & UID & "OC1.proveedor as nombre from " & UID & "OC1 left JOIN " & UID & "OC0 ON " & UID & "OC1.cuit=" & UID & "OC0.cuit and " & UID & "OC1.proveedor=" & UID & "OC0.proveedor and " & UID & "OC1.dia=" & UID & "OC0.dia and " & UID & "OC1.tipo_compr=" & UID & "OC0.tipo_compr and " & UID & "OC1.numero=" & UID & "OC0.numero where MiTipo=1 and left(" & UID & "OC1.numero,8)<>'Anticipo' and left(" & UID & "OC1.numero,8)<>'Ajuste  '")
        ' Only the final work table remains after the staging tables are dropped.
        Base.Execute("Drop table " & UID & "OC0")
        Base.Execute("DROP table " & UID & "OC1")
        Base.Close()
    End Sub
End Class
