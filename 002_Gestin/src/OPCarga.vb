Imports System.ComponentModel
Imports DAO.OleDb

Friend Class OPCarga
	Inherits Form
	Private ReadOnly Mdb As DAO.DBEngine = New DAO.DBEngine
    ''' <summary>
    ''' Filter state kept between runs of FiltradoN; its Resultado text is appended to the WHERE
    ''' clause in GetData, and HabilitaControles reads it to tell whether a filter is active.
    ''' </summary>
    Dim MiFiltroN As New DatosFiltrado
    ''' <summary>
    ''' MiBusca holds the last search text, which DGV_CellPainting passes on for highlighting. MiSql
    ''' holds the last grid query, which the report printing reruns so the report matches what the
    ''' grid shows.
    ''' </summary>
    Dim MiBusca, MiSql As String

    ''' <summary>
    ''' The base handler runs first. After that, a left-button press on any child control arrives
    ''' here as WM_PARENTNOTIFY and is forwarded to ClickLikeWeb in form coordinates.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)
        If m.Msg = WM_PARENTNOTIFY Then
            If m.WParam.ToInt32 = WM_LBUTTONDOWN Then ClickLikeWeb(Me, Me.PointToClient(Cursor.Position))
        End If
    End Sub

    ''' <summary>
    ''' Swaps the decimal key for the separator in use. With Sep "." the comma key sends ".";
    ''' otherwise the keypad decimal key and the period key send ",". Returning True swallows the
    ''' original key. False lets every other key reach the focused control as usual.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        Dim Verif As Boolean = False
        If Sep = "." Then
            If keyData = Keys.Oemcomma Then
                Verif = True
                EnviaSeparador(Me, ".")
            End If
        Else
            If keyData = Keys.Decimal Or keyData = Keys.OemPeriod Then
                Verif = True
                EnviaSeparador(Me, ",")
            End If
        End If
        Return Verif
    End Function

    Private Sub Cerrar_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Cerrar.Click
        ' Under Mono the button's result runs the closing before its click, which asked already: the form is gone, or it stays on a No.
        If IsDisposed Or DialogResult = DialogResult.None Then Exit Sub
        Me.Close()
    End Sub

    ''' <summary>
    ''' Marks every row of the current provider in the working table as fully paid (pago=bruto,
    ''' saldo=0) or fully unpaid (pago=0, saldo=bruto). Then it reloads the grid, because the edit
    ''' goes straight to the table and not through the grid.
    ''' </summary>
    Private Sub Check1_CheckStateChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Check1.CheckStateChanged
        Dim Cta1 As DAO.Database = ConectarBD(MiRuta)
        If Check1.Checked = True Then
            ' Strings.Right(CbProv.Text, 13) is the cuit: combo items are the provider name padded
            ' to 240 characters with the cuit appended, so the last 13 characters are always that
            ' code.
            Cta1.Execute("Update " & UID & "OP set pago=bruto where cuit='" & Strings.Right(CbProv.Text, 13) & "'")
            Cta1.Execute("Update " & UID & "OP set saldo=0 where cuit='" & Strings.Right(CbProv.Text, 13) & "'")
            ' The labels are set directly so they match the bulk update. For example, with a bruto
            ' total of 1000, checking shows Pago 1000 and Saldo 0.00.
            Lb1_1.Text = Lb1_0.Text
            Lb1_2.Text = Format(0, "Fixed")
        Else
            Cta1.Execute("Update " & UID & "OP set pago=0 where cuit='" & Strings.Right(CbProv.Text, 13) & "'")
            Cta1.Execute("Update " & UID & "OP set saldo=bruto where cuit='" & Strings.Right(CbProv.Text, 13) & "'")
            Lb1_1.Text = Format(0, "Fixed")
            Lb1_2.Text = Lb1_0.Text
        End If
        Cta1.Close()
        GetData()
        ' Puts the cursor back on the Pago column of the row GetData restored, so typing goes
        ' straight into an amount.
        If Not IsNothing(DGV.CurrentRow) Then DGV.CurrentCell = DGV("DGVPago", DGV.CurrentRow.Index)
        DGV.Focus()
    End Sub

    Private Sub Command1_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        ' The tag is set before the modal dialog opens, so it is already in place when OrdenPago
        ' starts.
        Principal.Tag = "x PreSelValore"
        OrdenPago.ShowDialog()
        DGV.Focus()
    End Sub

    ''' <summary>
    ''' Finds the grid behind the menu. It is either the active control itself or, while a cell is
    ''' being edited, the grid that owns the editing control. If there is no grid, the menu is
    ''' cancelled and not shown empty.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As CancelEventArgs) Handles ContextMenuStrip1.Opening
        Dim ctl As DataGridView = TryCast(Me.ActiveControl, DataGridView)
        If ctl Is Nothing AndAlso TypeOf Me.ActiveControl Is IDataGridViewEditingControl Then
            ctl = CType(Me.ActiveControl, IDataGridViewEditingControl).EditingControlDataGridView
        End If
        If ctl Is Nothing Then
            e.Cancel = True
            Exit Sub
        End If
        ManejarContextMenu(ContextMenuStrip1, ctl)
    End Sub

    Private Sub DGV_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DGV.ColumnWidthChanged
        If CanFocus Then AjustaTx() 'le aplica restricción de visibilidad al enfocar
    End Sub

    ''' <summary>
    ''' Only horizontal scrolling moves the columns under the total labels, so vertical scrolling
    ''' does not realign them.
    ''' </summary>
    Private Sub DGV_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DGV.Scroll
        If e.ScrollOrientation = ScrollOrientation.HorizontalScroll Then
            AjustaTx()
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking any column except Pago toggles the clicked row between unpaid and fully
    ''' paid. The test and the bruto copied are read from the current row. The Pago column is
    ''' excluded so that a double-click there starts normal editing.
    ''' </summary>
    Private Sub DGV_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellDoubleClick
        If DGV.Rows.Count > 0 AndAlso e.RowIndex >= 0 Then
            If e.ColumnIndex <> DGV.Columns("DGVPago").Index Then
                If DGV("DGVPago", DGV.CurrentRow.Index).Value <> 0 Then
                    DGV("DGVPago", e.RowIndex).Value = 0
                Else
                    DGV("DGVPago", e.RowIndex).Value = DGV("DGVBruto", DGV.CurrentRow.Index).Value
                End If
                ' Saldo is kept as bruto minus pago. For example, bruto 150 and pago 150 gives
                ' saldo 0.
                DGV("DGVSaldo", e.RowIndex).Value = DGV("DGVBruto", e.RowIndex).Value - DGV("DGVPago", e.RowIndex).Value
                TotalizaColumnas()
                DGV.CurrentCell = DGV("DGVPago", DGV.CurrentRow.Index)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs nothing, PintaDGV included, while the grid has no current cell, as during loading.
    ''' </summary>
    Private Sub DGV_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DGV.CellFormatting
        If DGV.CurrentCell Is Nothing Then Exit Sub
        If e.ColumnIndex = DGV.Columns("DGVNumero").Index Then
            Try
                ' Advance and adjustment rows are recognised by the first eight characters of
                ' Numero: "Anticipo" or "Ajuste" followed by two spaces. The Try skips values that
                ' are not text, such as DBNull.
                If Strings.Left(e.Value, 8) = "Anticipo" Or Strings.Left(e.Value, 8) = "Ajuste  " Then
                    e.CellStyle.ForeColor = Color.Red
                    e.CellStyle.SelectionForeColor = Color.Gold
                End If
            Catch
            End Try
        End If
        PintaDGV(sender, e, True)
    End Sub

    Private Sub DGV_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DGV.CellPainting
        ResaltaDGV(e, MiBusca)
    End Sub

    ''' <summary>
    ''' Only Pago is checked. The typed text is first normalised by Convierte and written back, and
    ''' the comparisons below use that value. Setting e.Cancel keeps focus in the cell and shows the
    ''' reason as a tooltip.
    ''' </summary>
    Private Sub DGV_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGV.CellValidating
        If e.ColumnIndex = DGV.Columns("DGVPago").Index Then
            DGV("DGVPago", e.RowIndex).Value = Convierte(e.FormattedValue, 0)
            ' For the special cuit "00-00000000-0", a document can only be left at zero or paid in
            ' full. Any partial amount is refused.
            If Strings.Right(CbProv.Text, 13) = "00-00000000-0" Then
                If DGV("DGVPago", e.RowIndex).FormattedValue <> 0 And DGV("DGVBruto", e.RowIndex).FormattedValue <> DGV("DGVPago", e.RowIndex).FormattedValue Then
                    e.Cancel = True
                    MuestraTooltip("Este comprobante solamente puede ser pagado por su importe total.", sender, 1)
                    Exit Sub
                End If
            Else
                ' A positive bruto accepts pago from 0 up to bruto. For example, with bruto 200,
                ' 250 and -10 are refused.
                If DGV("DGVBruto", e.RowIndex).FormattedValue > 0 Then
                    If DGV("DGVBruto", e.RowIndex).Value < DGV("DGVPago", e.RowIndex).Value Then
                        e.Cancel = True
                        MuestraTooltip("No se puede pagar un comprobante por un importe mayor al registrado.", sender, 1)
                        Exit Sub
                    ElseIf DGV("DGVPago", e.RowIndex).FormattedValue < 0 Then
                        e.Cancel = True
                        MuestraTooltip("El importe es incorrecto.", sender, 1)
                        Exit Sub
                    End If
                Else
                    ' A zero or negative bruto accepts pago between bruto and 0. For example, with
                    ' bruto -50, -20 passes while -60 and 10 are refused. With bruto 0, only 0
                    ' passes.
                    If DGV("DGVBruto", e.RowIndex).Value > DGV("DGVPago", e.RowIndex).Value Then
                        e.Cancel = True
                        MuestraTooltip("No se puede pagar un comprobante por un importe mayor al registrado.", sender, 1)
                        Exit Sub
                    ElseIf DGV("DGVPago", e.RowIndex).FormattedValue > 0 Then
                        e.Cancel = True
                        MuestraTooltip("El importe es incorrecto.", sender, 1)
                        Exit Sub
                    End If
                End If
            End If
            ' Calls CellValidated directly while the cell is still in edit mode, so saldo and the
            ' totals are updated at once with the value just accepted.
            DGV_CellValidated(sender, New DataGridViewCellEventArgs(DGV.CurrentCell.ColumnIndex, DGV.CurrentCell.RowIndex))
        End If
    End Sub

    Private Sub DGV_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellValidated
        ' The edit-mode check limits the recalculation to a real edit or to the direct call from
        ' CellValidating. Plain cell moves do not trigger it.
        If sender.IsCurrentCellInEditMode Then
            If e.ColumnIndex = DGV.Columns("DGVPago").Index Then
                DGV("DGVPago", e.RowIndex).Value = Convierte(DGV("DGVPago", e.RowIndex).Value, 0)
                DGV("DGVSaldo", e.RowIndex).Value = DGV("DGVBruto", e.RowIndex).Value - DGV("DGVPago", e.RowIndex).Value
                TotalizaColumnas()
            End If
        End If
    End Sub

    Private Sub DGV_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGV.DataError
        ' Handling the event keeps the grid from showing its default error dialog when a value
        ' does not fit a column.
        e.Cancel = False
    End Sub

    Private Sub DGV_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV.Enter
        ' Whenever the grid gains focus, the cursor moves to the Pago cell of the current row.
        If Not IsNothing(DGV.CurrentRow) Then DGV.CurrentCell = DGV("DGVPago", DGV.CurrentRow.Index)
    End Sub

    Private Sub DGV_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.RowEnter
        ' The memo of the row being entered is shown in Text1. The check on cell (0,0) skips the
        ' call while the grid is empty.
        If Not IsNothing(sender(0, 0).Value) Then Text1.Text = DGV("DGVMemo", e.RowIndex).Value.ToString
    End Sub

    Private Sub DGV_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV.Sorted
        ' Status item 1 shows the sort column, with " (descendente)" added for a descending sort.
        ' The printed report reuses this text.
        StB.Items(1).Text = "Orden: " & DGV.SortedColumn.HeaderText & IIf(DGV.SortOrder = SortOrder.Ascending, "", " (descendente)")
    End Sub

    Private Sub DGV_SelectionChanged(sender As Object, e As EventArgs) Handles DGV.SelectionChanged
        SumaCeldas(sender, ToolTip1)
    End Sub

    ''' <summary>
    ''' Shows the Proveedor column and hides Tipocompr and Total for the special cuit, and the
    ''' reverse for any other provider.
    ''' </summary>
    Sub CbProv_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CbProv.SelectedIndexChanged
        Cursor.Current = Cursors.WaitCursor
        If Strings.Right(CbProv.Text, 13) = "00-00000000-0" Then
            DGV.Columns("DGVProveedor").Visible = True
            DGV.Columns("DGVTipocompr").Visible = False
            DGV.Columns("DGVTotal").Visible = False
        Else
            DGV.Columns("DGVProveedor").Visible = False
            DGV.Columns("DGVTipocompr").Visible = True
            DGV.Columns("DGVTotal").Visible = True
        End If
        ' Unchecking fires Check1_CheckStateChanged only when the box was checked. In that case
        ' the new provider's rows are reset to unpaid first.
        Check1.CheckState = CheckState.Unchecked
        ' With MNube empty, the working table holds only one provider, so it is rebuilt for the
        ' new selection. Any pago edits for the previous provider are lost, because Actualiza has
        ' not written them. Otherwise the table already holds every provider.
        If MNube = "" Then CargaDatos()
        GetData()
        If Not IsNothing(DGV.CurrentRow) Then DGV.CurrentCell = DGV("DGVPago", DGV.CurrentRow.Index)
        ' Keeps the advance combo on the same provider. CbAnt_SelectedIndexChanged copies it back
        ' the other way.
        CbAnt.Text = CbProv.Text
        Barra(100)
    End Sub

    Private Sub CbAnt_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbAnt.SelectedIndexChanged
        CbProv.Text = CbAnt.Text
    End Sub

    ''' <summary>
    ''' F4 opens the calculator and F1 opens help topic 3020. Ctrl+C, Ctrl+V and Delete go to the
    ''' grid helpers, which return True when they handled the key. Ctrl+F starts a new search when
    ''' searching is enabled, and Ctrl+G repeats the last one.
    ''' </summary>
    Private Sub OPCarga_KeyDown(ByVal Sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F4 Then
            Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me.ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3020")
        ElseIf e.KeyCode = Keys.C And e.Control Then    'permite copiar selección
            If CopiaCeldasDGV(Me.ActiveControl) Then e.Handled = True : Exit Sub
        ElseIf e.KeyValue = Keys.V And e.Control Then    'Ctrl+V (pegar)
            If PegaExcelaDGV(Me.ActiveControl) Then e.Handled = True : Exit Sub
        ElseIf e.KeyValue = Keys.Delete Then    'permite borrar
            If BorraCeldasDGV(Me.ActiveControl) Then e.Handled = True : Exit Sub
        ElseIf e.KeyCode = Keys.F And e.Control Then
            If _Tlb_Busqueda.Enabled Then _Tlb_Busqueda0.PerformClick()
        ElseIf e.KeyCode = Keys.G And e.Control Then
            _Tlb_Busqueda1.PerformClick()
        End If
    End Sub

    Private Sub OPCarga_Load(ByVal Sender As Object, ByVal e As EventArgs) Handles Me.Load
        Cursor.Current = Cursors.WaitCursor
        Icon = IconoDe(Principal.TSBOP.Image)
        ' Without Liberado, the info button and the printing items are passed to NoLiberado.
        If Not Liberado Then
            NoLiberado(_Tlb_Info, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion1, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion2, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion21, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion3, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion4, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion5, Me, ToolTip1, 0)
        End If
        Owner = Principal
        AjustaFondo(Me, LetraGrande, True)
        ' CbAnt lists every provider except the special cuit. CbAj lists only providers that also
        ' appear in VCuit.
        LlenaCombo(StrConexion, "Select left(proveedor+'                                                                                                                                                                                                        ',240)+cuit from " & MNube & "CCuit where cuit<>'00-00000000-0' order by proveedor", CbAnt, 1, False)
        LlenaCombo(StrConexion, "Select left(" & MNube & "CCuit.proveedor+'                                                                                                                                                                                                        ',240)+" & MNube & "CCuit.cuit from " & MNube & "CCuit, " & MNube & "VCuit where " & MNube & "CCuit.cuit=" & MNube & "VCuit.cuit and " & MNube & "CCuit.cuit<>'00-00000000-0' order by " & MNube & "CCuit.proveedor", CbAj, 1, False)
        If MNube = "" Then
            ' With MNube empty, CbProv lists only providers with an open document. Purchases and
            ' negated payments are summed per cuit, dia, tipo_compr and numero, and only sums
            ' beyond plus or minus 0.009 are kept. For example, 100 purchased and 100 paid drops
            ' out. Otherwise CargaDatos builds the full working table first, and the combo is
            ' filled from it.
            LlenaCombo(StrConexion, "Select left(proveedor+'                                                                                                                                                                                                        ',240)+" & MNube & "CCuit.cuit from (Select cuit, sum(bruto) from (Select cuit, dia, tipo_compr, numero, bruto from " & MNube & "CCompras UNION ALL Select cuit, dia, tipo_compr, numero, -pagos as bruto from " & MNube & "CPagos) group by cuit, dia, tipo_compr, numero having sum(bruto)>0.009 or sum(bruto)<-0.009) as T0, " & MNube & "CCuit where T0.cuit=" & MNube & "CCuit.cuit group by " & MNube & "CCuit.cuit, proveedor order by proveedor", CbProv, 1, False)
        Else
            CargaDatos()
            LlenaCombo(StrConexion, "Select left(proveedor+'                                                                                                                                                                                                        ',240)+cuit from " & UID & "OP group by cuit, proveedor order by proveedor", CbProv, 1, False)
        End If
        CbAnt.Text = CbProv.Text
        CbAj.Text = CbProv.Text
        ' With no open documents, the payment-order option is disabled and the form starts in
        ' advance mode. OPCarga_Shown then applies that layout.
        If CbProv.Items.Count = 0 Then
            OptionOP.Enabled = False
            OptionAnticipo.Checked = True
        End If
        If CbAnt.Items.Count = 0 Then CbAnt.Enabled = False
        If CbAj.Items.Count = 0 Then CbAj.Enabled = False
        ' The amount box is only useful if at least one of the advance or adjustment combos has
        ' entries.
        If CbAnt.Items.Count = 0 And CbAj.Items.Count = 0 Then TextAnticipo.Enabled = False
    End Sub

    Private Sub OPCarga_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' ContinúaOP marks a payment order with several concepts still in progress. Leaving needs
        ' confirmation, and on No the close is cancelled.
        If ContinúaOP Then
            If MsgBox("Ud. se encuentra efectuando una 'Orden de Pago' que incluye múltiples conceptos. Al cerrar esta pantalla, no será posible incorporar nuevos conceptos a la última Orden de Pago emitida." & vbCrLf & vbCrLf & "¿Desea realmente salir?", vbQuestion + MsgBoxStyle.YesNo) = vbNo Then
                e.Cancel = True
                Exit Sub
            Else
                Cursor.Current = Cursors.WaitCursor
                Dim R0 As DAO.Database = ConectarBD(MiRuta)
                ' Moves to the next order number, wrapping from 9999 to 1 (for example 41 becomes
                ' 42, 9999 becomes 1), and clears the continuation flags.
                R0.Execute("Update " & MNube & "FEmpres set num_op=iif(num_op=9999,1,num_op+1)")
                R0.Close()
                ContinúaOP = False
                ContinúaOPImputaciones = ""
            End If
        End If
    End Sub

    Private Sub OPCarga_FormClosed(ByVal Sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Dim Cta As DAO.Database = ConectarBD(MiRuta)
        ' The working tables may not exist, so drop errors are ignored only for these three
        ' statements.
        On Error Resume Next
        Cta.Execute("Drop table " & UID & "OP")
        Cta.Execute("Drop table " & UID & "OP0")
        Cta.Execute("Drop table " & UID & "OP1")
        On Error GoTo 0
        ' Releases the VValore rows not marked baja whose op holds characters 3 to 8 of UID, which
        ' is the mark this session uses.
        Cta.Execute("Update " & MNube & "VValore set op=Null where isnull(baja) and op='" & Mid(UID, 3, 6) & "'")
        Cta.Close()
        If OptionOP.Checked = True Then CbAnt.Text = CbProv.Text
        ' Stored as index plus one, so no selection (-1) gives 0.
        PunteProve = CbAnt.SelectedIndex + 1
        SaleForm(Me, False)
    End Sub

    Private Sub OPCarga_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' During Load the form cannot take focus, so OptionOP_CheckedChanged exits early. Once the
        ' form is shown it is called again to lay out advance mode when there are no documents.
        If CbProv.Items.Count = 0 Then
            OptionOP_CheckedChanged(Me, New EventArgs)
        Else
            CbProv.Focus()
        End If
    End Sub

    Private Sub OPCarga_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 1)
    End Sub

    Private Sub OPCarga_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove, Frame1.MouseMove
        TooltipOnDisabled(sender, e, ToolTip1, Me)
    End Sub

    Private Sub OPCarga_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        AjustaTx()
    End Sub

    ''' <summary>
    ''' Handles all three option buttons. Each switch fires it twice, once for the button cleared
    ''' and once for the button set, and both calls end in the same state.
    ''' </summary>
    Private Sub OptionOP_CheckedChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles OptionOP.CheckedChanged, OptionAnticipo.CheckedChanged, OptionAjuste.CheckedChanged
        If Not CanFocus Then Exit Sub
        If OptionOP.Checked Then
            ' Height minus ClientRectangle.Height is the border and title overhead. The client
            ' area is made to end at the bottom of LbAjuste plus the status bar.
            Height = LbAjuste.Top + LbAjuste.Height + StB.Height + Height - ClientRectangle.Height
            CbProv.Focus()
        Else
            ' Without the grid, the form shrinks to 10 pixels below the Pagar button.
            Height = Pagar.Top + Pagar.Height + 10 + Height - ClientRectangle.Height
            If OptionAnticipo.Checked Then
                Label4.Text = "Anticipo a proveedor"
                Label3.Text = "Monto del anticipo:"
                CbAnt.Focus()
            Else
                Label4.Text = "Ajuste proveedor/cliente"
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
    End Sub

    Private Sub Pagar_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Pagar.Click
        ' Writes the grid into the working table first, because all the checks below read pago
        ' from the table and not from the grid.
        If DGV.Visible Then Actualiza()
        If OptionOP.Checked Then
            ' The sum of absolute pagos tells whether anything is selected; the count is compared
            ' with the per-list counts below.
            Dim Cta As DAO.Database = ConectarBD(MiRuta), Rt As DAO.Recordset = Cta.OpenRecordset("Select sum(abs(pago)), count(pago) from " & UID & "OP where pago<>0 and cuit='" & Strings.Right(CbProv.Text, 13) & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
            Dim PagosTodos As Long, PagosTipoA, PagosTipoM As Long
            PagosTodos = Rt.Fields(1).Value
            If Nulo(Rt.Fields(0).Value, 0) > 0 Then
                Rt.Close()
                Rt = Cta.OpenRecordset("Select count(pago) from " & UID & "OP where tipo_compr IN ('051','052','053','054','057','058','059','118','119','120') and pago<>0 and cuit='" & Strings.Right(CbProv.Text, 13) & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                PagosTipoA = Nulo(Rt.Fields(0).Value, 0)
                ' The first list of tipo_compr codes must cover either all paid rows or none of
                ' them. Mixing them with other types is refused.
                If PagosTipoA = PagosTodos Or Nulo(Rt.Fields(0).Value, 0) = 0 Then
                    Rt.Close()
                    Rt = Cta.OpenRecordset("Select count(pago) from " & UID & "OP where tipo_compr IN ('075','076','077') and pago<>0 and cuit='" & Strings.Right(CbProv.Text, 13) & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                    PagosTipoM = Nulo(Rt.Fields(0).Value, 0)
                    ' The same all-or-none rule applies to the second list of codes.
                    If PagosTipoM = PagosTodos Or Nulo(Rt.Fields(0).Value, 0) = 0 Then
                        ' RG1575 becomes 1 if paid rows from the first list exist and 2 if neto
                        ' from the second list exists. Because the second test runs last, it wins.
                        RG1575 = 0
                        Rt = Cta.OpenRecordset("Select sum(abs(pago)) from " & UID & "OP where tipo_compr IN ('051','052','053','054','057','058','059','118','119','120') and pago<>0 and cuit='" & Strings.Right(CbProv.Text, 13) & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                        If Nulo(Rt.Fields(0).Value, 0) <> 0 Then
                            RG1575 = 1 'Hay pagos tipo A
                        End If
                        Rt.Close()
                        Rt = Cta.OpenRecordset("Select sum(neto) from " & UID & "OP where tipo_compr IN ('075','076','077') and pago<>0 and cuit='" & Strings.Right(CbProv.Text, 13) & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                        If Nulo(Rt.Fields(0).Value, 0) <> 0 Then
                            RG1575 = 2
                        End If
                        Rt.Close()
                        ' RG2616 becomes 1 when paid rows of the third code list have neto and the
                        ' provider's iva is "RS" or empty. It becomes 2, overriding 1, when
                        ' tipo_prove is "C" and inscripto is "N". Both provider lookups use the
                        ' cuit in the grid's current row.
                        RG2616 = 0
                        Rt = Cta.OpenRecordset("Select sum(neto) from " & UID & "OP where tipo_compr IN ('011','012','013','015','041','111','114','117','211','212','213') and pago<>0 and cuit='" & Strings.Right(CbProv.Text, 13) & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                        Dim Rt2 As DAO.Recordset = Cta.OpenRecordset("Select iva from " & MNube & "CCuit where cuit='" & DGV("DGVCuit", DGV.CurrentRow.Index).Value & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                        If Nulo(Rt.Fields(0).Value, 0) <> 0 And (Rt2.Fields("Iva").Value.ToString = "RS" Or Rt2.Fields("Iva").Value.ToString = "") Then
                            RG2616 = 1
                        End If
                        Rt2.Close()
                        Rt.Close()
                        Rt = Cta.OpenRecordset("Select tipo_prove, inscripto from " & MNube & "CCuit where cuit='" & DGV("DGVCuit", DGV.CurrentRow.Index).Value & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                        If Rt.Fields("tipo_prove").Value = "C" And Rt.Fields("inscripto").Value = "N" Then
                            RG2616 = 2
                        End If
                        Rt.Close()
                        Cta.Close()
                        ' The tag, lbTipoPago and LbProveedor are all set before OrdenPago is
                        ' shown.
                        Principal.Tag = "x OPCarga"
                        lbTipoPago.Text = "Facturas"
                        LbProveedor.Text = CbProv.Text
                        OrdenPago.ShowDialog()
                        If DGV.Rows.Count = 0 Then
                            CbProv.Focus()
                        Else
                            DGV.Focus()
                        End If
                    Else
                        Rt.Close()
                        Cta.Close()
                        MuestraTooltip("No se pueden pagar comprobantes tipo 'M' junto con otro tipo de comprobantes (afecta el cálculo de retenciones).", Sender, 1)
                        DGV.Focus()
                    End If
                Else
                    Rt.Close()
                    Cta.Close()
                    MuestraTooltip("No se pueden pagar comprobantes tipo 'A' (sujetos a retención) junto con otro tipo de comprobantes (afecta el cálculo de retenciones).", Sender, 1)
                    DGV.Focus()
                End If
            Else
                Rt.Close()
                Cta.Close()
                MuestraTooltip("No hay comprobantes seleccionados para pagar.", Sender, 1)
                DGV.Focus()
            End If
        Else
            ' In advance or adjustment mode, zero is refused. The adjustment label keeps two
            ' trailing spaces so it is eight characters, the same prefix width tested elsewhere
            ' for "Anticipo".
            If TextAnticipo.Text <> 0 Then
                Principal.Tag = "x OPCarga"
                If OptionAnticipo.Checked Then
                    LbProveedor.Text = CbAnt.Text
                    lbTipoPago.Text = "Anticipo"
                Else
                    LbProveedor.Text = CbAj.Text
                    lbTipoPago.Text = "Ajuste  "
                End If
                OrdenPago.ShowDialog()
                TextAnticipo.Focus()
            Else
                MuestraTooltip("Imposible generar un anticipo/ajuste de $ 0.00 (cero).", Sender, 0)
                TextAnticipo.Focus()
            End If
        End If
    End Sub

    Private Sub TextAnticipo_Enter(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles TextAnticipo.Enter
        Resaltar(TextAnticipo)
    End Sub

    Private Sub TextAnticipo_Validating(ByVal Sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextAnticipo.Validating
        ' Normalises the text through Convierte before the numeric comparison.
        Sender.text = Convierte(TextAnticipo.Text, 1)
        ' A negative advance needs confirmation. On Yes it goes straight to Pagar_Click; on No
        ' focus stays in the box with its text selected.
        If TextAnticipo.Text < 0 Then
            If MsgBox("La generación de un anticipo negativo implica una cobranza dentro del circuito de pagos." & Chr(13) & "¿Desea realmente continuar?", vbQuestion + vbYesNo) = vbYes Then
                Pagar_Click(Pagar, New EventArgs)
            Else
                e.Cancel = True
                Resaltar(TextAnticipo)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Dispatches on the clicked item's position in its owning strip: 0 info, 2 filter, 3 search, 5
    ''' print. A search button tagged "Repite" repeats the last search instead of starting a new
    ''' one.
    ''' </summary>
    Private Sub Tlb_ButtonClick(ByVal Sender As Object, ByVal e As EventArgs) Handles _Tlb_Filtro.Click, _Tlb_Info.ButtonClick, _Tlb_Busqueda.ButtonClick, _Tlb_Impresion.ButtonClick
        Cursor.Current = Cursors.WaitCursor
        Dim mnu As ToolStripItem = Sender
        DGV.Focus()
        Select Case mnu.Owner.Items.IndexOf(mnu)
            Case 0
                _Tlb_Info0.PerformClick()
            Case 2
                ' FiltradoN returns True when the filter changed. Only then is the grid reloaded
                ' and the cursor put on the filtered column of the first row.
                If FiltradoN(DGV, StB.Items(0), 1, MiBusca, MiFiltroN) Then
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

    Private Sub Tlb_Impresion(ByVal Sender As Object, ByVal e As EventArgs) Handles _Tlb_Impresion0.Click, _Tlb_Impresion1.Click, _Tlb_Impresion2.Click, _Tlb_Impresion21.Click, _Tlb_Impresion3.Click, _Tlb_Impresion4.Click, _Tlb_Impresion5.Click
        Cursor.Current = Cursors.WaitCursor
        Dim mnu As ToolStripItem = Sender
        Select Case mnu.Owner.Items.IndexOf(mnu)
            Case 0, 1, 2, 3
                ' Item 1 sets GoPr to 1, and items 2 and 3 set it to -1. Item 0 leaves GoPr as it
                ' was.
                If mnu.Owner.Items.IndexOf(mnu) = 1 Then GoPr = 1
                If mnu.Owner.Items.IndexOf(mnu) = 2 Or mnu.Owner.Items.IndexOf(mnu) = 3 Then GoPr = -1
                ' Reruns MiSql into a fresh DataSet, so the report shows the same rows, filter and
                ' order as the grid.
                Dim oDs As New DataSet, Rt As New OleDbDataAdapter(MiSql, StrConexion)
                Rt.Fill(oDs, "Clientes")
                ImprimeRep("Comprobantes impagos (" & Usuario & ")", "ReportCxP.rdlc", oDs, True, True, "Cliente=" & Trim(Strings.Left(CbProv.Text, 60)) & " | " & StB.Items(0).Text, StB.Items(1).Text, DGV.SortedColumn.DataPropertyName, DGV.SortOrder, GoPr, Me, "", "", "", "", Usuario, 0, True, "")
                ' Item 3 also sends the report by mail to the cuit of the current row.
                If mnu.Owner.Items.IndexOf(mnu) = 3 Then MandaMailconPDF(DGV("DGVCuit", DGV.CurrentRow.Index).Value, "Comprobantes impagos (" & Usuario & ")", "CCuit")
            Case 5
                ExpExcel(DGV, ToolTip1)
            Case 7
                CopiaPantalla(Me, ToolTip1, Tlb)
            Case 8
                ImprimePantalla(Me, True, True)
        End Select
    End Sub

    Private Sub Tlb_Busqueda(sender As Object, e As EventArgs) Handles _Tlb_Busqueda0.Click, _Tlb_Busqueda1.Click
        Cursor.Current = Cursors.WaitCursor
        Dim mnu As ToolStripItem = sender
        Select Case mnu.Owner.Items.IndexOf(mnu)
            ' Item 0 starts a new search and item 1 repeats the last one. The returned text is
            ' kept for cell highlighting.
            Case 0 To 1
                MiBusca = Buscado(DGV, IIf(mnu.Owner.Items.IndexOf(mnu) = 0, True, False), _Tlb_Busqueda, ToolTip1)
        End Select
    End Sub

    Private Sub Tlb_Info(sender As Object, e As EventArgs) Handles _Tlb_Info0.Click, _Tlb_Info1.Click
        Cursor.Current = Cursors.WaitCursor
        Dim mnu As ToolStripItem = sender
        Select Case mnu.Owner.Items.IndexOf(mnu)
            Case 0
                ' For advance and adjustment rows, the tag is "OP" plus Numero after its first
                ' nine characters, with spaces removed, plus dia. For example, "Anticipo 0001-5"
                ' gives "OP0001-5" followed by the day. Other rows concatenate the document's
                ' fields after "Co".
                If Strings.Left(DGV("DGVNumero", DGV.CurrentRow.Index).Value, 8) = "Anticipo" Or Strings.Left(DGV("DGVNumero", DGV.CurrentRow.Index).Value, 8) = "Ajuste  " Then
                    Principal.Tag = "OP" & (Replace(Strings.Right(DGV("DGVNumero", DGV.CurrentRow.Index).Value, Strings.Len(DGV("DGVNumero", DGV.CurrentRow.Index).Value) - 9), " ", "") + DGV("DGVDia", DGV.CurrentRow.Index).Value)
                Else
                    Principal.Tag = "Co" + DGV("DGVDia", DGV.CurrentRow.Index).Value + Strings.Right(CbProv.Text, 13) + DGV("DGVProveedor", DGV.CurrentRow.Index).Value + DGV("DGVTipocompr", DGV.CurrentRow.Index).Value + DGV("DGVNumero", DGV.CurrentRow.Index).Value + DGV("DGVTotal", DGV.CurrentRow.Index).FormattedValue
                End If
                InfoCompras.ShowDialog()
        End Select
    End Sub

    ''' <summary>
    ''' Advance mode has no grid, so its tools are disabled and Pagar is always enabled. In
    ''' payment-order and adjustment modes, the state follows whether the grid has rows.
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
                ' With no rows, the filter button stays enabled if a filter is active, so the user
                ' can clear a filter that left nothing.
                If MiFiltroN.Resultado = "" Then _Tlb_Filtro.Enabled = False
                _Tlb_Busqueda.Enabled = False
                _Tlb_Impresion3.Enabled = False
                _Tlb_Impresion21.Enabled = False
                Pagar.Enabled = False
                Check1.Enabled = False
            Else
                ' Info and the two printing items depend on Liberado, matching the NoLiberado
                ' calls in Load.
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

    ''' <summary>
    ''' Saves the first visible cell and the current cell, reloads the provider's rows through the
    ''' filter, then restores both positions. The Try covers positions that no longer exist after
    ''' the reload, such as when rows were filtered out.
    ''' </summary>
    Sub GetData()
        Cursor.Current = Cursors.WaitCursor
        Dim varCol1, varCol2, varRow, varRow2 As Integer
        If DGV.CurrentCell IsNot Nothing And DGV.FirstDisplayedCell IsNot Nothing Then
            varCol1 = DGV.FirstDisplayedCell.ColumnIndex
            varRow = DGV.FirstDisplayedCell.RowIndex
            varCol2 = DGV.CurrentCell.ColumnIndex
            varRow2 = DGV.CurrentCell.RowIndex
        End If
        MiSql = "Select proveedor, dia, tipo_compr, numero, total, bruto, pago, saldo, cuit, neto, memo, nombre, iva_ri, Null as TC, Null as días, Null as USS, Null as CodMoneda, Null as suc, Null as Moneda, Null as MonedaRep from " & UID & "OP where cuit='" & Strings.Right(CbProv.Text, 13) & "' " & MiFiltroN.Resultado & " order by dia, tipo_compr, numero"
        LlenaDGV(StrConexion, MiSql, DGV, False)
        ' Sorting by column 1 resets any header sort the user had chosen.
        DGV.Sort(DGV.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
        OPCarga_Resize(Nothing, New EventArgs)
        AjustaTx()
        HabilitaControles()
        ' Totals are computed from the DataTable bound to the grid, named "table1". An empty table
        ' gives Null, which becomes 0.
        Lb1_0.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Bruto)", ""), 0)
        Lb1_1.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Pago)", ""), 0)
        Lb1_2.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Saldo)", ""), 0)
        StB.Items(2).Text = "Total: " & DGV.RowCount & " registros"
        Try
            DGV.FirstDisplayedCell = DGV(varCol1, varRow)
            DGV.CurrentCell = DGV(varCol2, varRow2)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Moves the three total labels under the Bruto, Pago and Saldo columns. Text1 fills the space
    ''' to their left, Command1 spans the Bruto and Pago labels, and Check1 sits under Saldo.
    ''' </summary>
    Private Sub AjustaTx()
        UbicaTx(DGV, "DGVBruto", Lb1_0)
        UbicaTx(DGV, "DGVPago", Lb1_1)
        UbicaTx(DGV, "DGVSaldo", Lb1_2)
        Text1.Width = Lb1_0.Left - 1
        Command1.Left = Lb1_0.Left
        Command1.Width = Lb1_0.Width + Lb1_1.Width - 1
        Check1.Left = Lb1_2.Left
        Check1.Width = Lb1_2.Width
    End Sub

    ''' <summary>
    ''' Only pago changes, so the bruto total label is reused. For example, 1000 minus 250 paid
    ''' shows 750.00.
    ''' </summary>
    Private Sub TotalizaColumnas()
        Lb1_1.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Pago)", ""), 0)
        Lb1_2.Text = Format(Lb1_0.Text - Lb1_1.Text, "Fixed")
    End Sub

    Private Sub CopiarTSM_Click(sender As Object, e As EventArgs) Handles CopiarTSM.Click
        CopiaCeldasDGV(Me.ActiveControl)
    End Sub

    ''' <summary>
    ''' Cutting is a copy followed by clearing the same cells.
    ''' </summary>
    Private Sub CortarTSM_Click(sender As Object, e As EventArgs) Handles CortarTSM.Click
        CopiaCeldasDGV(Me.ActiveControl)
        BorraCeldasDGV(Me.ActiveControl)
    End Sub

    Private Sub PegarTSM_Click(sender As Object, e As EventArgs) Handles PegarTSM.Click
        PegaExcelaDGV(Me.ActiveControl)
    End Sub

    ''' <summary>
    ''' Setting Fill lets Numero take up the spare width, and setting NotSet right after keeps that
    ''' width fixed.
    ''' </summary>
    Private Sub OPCarga_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        DGV.Columns("DGVNumero").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGV.Columns("DGVNumero").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
    End Sub

    ''' <summary>
    ''' Replaces the current provider's rows in the working table with every grid row, edits
    ''' included. Other providers' rows are left untouched. An insert failure leaves the provider's
    ''' rows deleted.
    ''' </summary>
    Private Sub Actualiza()
        Dim PagosRS As DAO.Recordset, Cta As DAO.Database = ConectarBD(MiRuta)
        Cta.Execute("Delete from " & UID & "OP where cuit='" & Strings.Right(CbProv.Text, 13) & "'", DAO.RecordsetOptionEnum.dbSeeChanges)
        PagosRS = Cta.OpenRecordset("Select * from " & UID & "OP", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
        For Each RowR As DataGridViewRow In DGV.Rows
            PagosRS.AddNew()
            PagosRS.Fields("total").Value = DGV("DGVTotal", RowR.Index).Value
            PagosRS.Fields("cuit").Value = DGV("DGVCuit", RowR.Index).Value
            PagosRS.Fields("proveedor").Value = DGV("DGVProveedor", RowR.Index).Value
            PagosRS.Fields("dia").Value = DGV("DGVDia", RowR.Index).Value
            PagosRS.Fields("tipo_compr").Value = DGV("DGVTipocompr", RowR.Index).Value
            PagosRS.Fields("numero").Value = DGV("DGVNumero", RowR.Index).Value
            PagosRS.Fields("bruto").Value = DGV("DGVBruto", RowR.Index).Value
            PagosRS.Fields("saldo").Value = DGV("DGVSaldo", RowR.Index).Value
            PagosRS.Fields("pago").Value = DGV("DGVPago", RowR.Index).Value
            PagosRS.Fields("neto").Value = DGV("DGVNeto", RowR.Index).Value
            PagosRS.Fields("memo").Value = DGV("DGVMemo", RowR.Index).Value
            PagosRS.Fields("nombre").Value = DGV("DGVNombre", RowR.Index).Value
            PagosRS.Fields("iva_ri").Value = DGV("DGVIva_RI", RowR.Index).Value
            PagosRS.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
        Next
        PagosRS.Close()
        Cta.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the working table. Payments are subtracted from purchases per document, and each
    ''' document left with an open balance gets a row with pago 0.
    ''' </summary>
    Public Sub CargaDatos()
        Dim Fac As String, Cta As DAO.Database = ConectarBD(MiRuta)
        ' Each drop has its own Try because any of the tables may not exist yet.
        Try
            Cta.Execute("DROP table " & UID & "OP")
        Catch ex As Exception
        End Try
        Try
            Cta.Execute("DROP table " & UID & "OP0")
        Catch ex As Exception
        End Try
        Try
            Cta.Execute("DROP table " & UID & "OP1")
        Catch ex As Exception
        End Try
        ' With MNube empty, only the selected provider is loaded; otherwise every provider is
        ' loaded.
        If MNube = "" Then Fac = " where cuit='" & Strings.Right(CbProv.Text, 13) & "'" Else Fac = ""
        ' OP0 stacks purchases (MiTipo 1) and negated payments (MiTipo 0) so that grouping sums
        ' them.
        Cta.Execute("Select cuit, proveedor, dia, tipo_compr, numero, bruto as bruto2, neto, iva_ri, memo, 1 as MiTipo into [" & UID & "OP0] from " & MNube & "CCompras " & Fac)
        Cta.Execute("Insert into [" & UID & "OP0] Select cuit, proveedor, dia, tipo_compr, numero, -pagos as bruto2, 0 as MiTipo from " & MNube & "CPagos " & Fac)
        ' OP1 keeps one row per document with its net balance rounded to two decimals, as both
        ' bruto and saldo. Balances within plus or minus 0.009 are dropped.
        Cta.Execute("Select cuit, proveedor, dia, tipo_compr, numero, round(sum(bruto2),2) as bruto, round(sum(bruto2),2) as saldo into [" & UID & "OP1] from " & UID & "OP0 Group by cuit, proveedor, dia, tipo_compr, numero having sum(bruto2)>0.009 or sum(bruto2)<-0.009")
        ' Creates OP from advance and adjustment documents, joined to their payment rows and
        ' limited to payments whose sign differs from the open balance.
        Cta.Execute("Select sum(" & UID & "OP0.bruto2) as total, " & UID & "OP1.cuit, " & UID & "OP1.proveedor as nombre, " & UID & "OP1.proveedor as proveedor, " & UID & "OP1.dia, " & UID & "OP1.tipo_compr, " & UID & "OP1.numero, max(" & UID & "OP1.bruto) as bruto, max(" & UID & "OP1.saldo) as saldo, cdbl(0) as pago, sum(" & UID & "OP0.bruto2) as neto, '' as [memo], cdbl(0) as iva_ri into [" & UID & "OP] from " & UID & "OP1 left JOIN " & UID & "OP0 ON " & UID & "OP1.cuit=" & UID & "OP0.cuit and " & UID & "OP1.dia=" & UID & "OP0.dia and " & UID & "OP1.numero=" & UID & "OP0.numero where MiTipo=0 and (left(" & UID & "OP0.numero,8)='Anticipo' or left(" & UID & "OP0.numero,8)='Ajuste  ') and sgn(-" & UID & "OP0.bruto2)<>sgn(" & UID & "OP1.bruto) group by " & UID & "OP1.cuit, " & UID & "OP1.proveedor, " & UID & "OP1.dia, " & UID & "OP1.tipo_compr, " & UID & "OP1.numero")
        ' Adds the ordinary purchase documents. Neto is the document's neto multiplied by the open
        ' bruto divided by total.
        Cta.Execute("Insert into " & UID & "OP Select " & UID & "OP0.bruto2 as total, " & UID & "OP1.*, cdbl(0) as pago, " & UID & "OP1.bruto/total*" & UID & "OP0.neto as neto, memo, " & UID & "OP1.proveedor as nombre, " & UID & "OP1.bruto-neto as iva_ri from " & UID & "OP1 left JOIN " & UID & "OP0 On " & UID & "OP1.cuit=" & UID & "OP0.cuit And " & UID & "OP1.proveedor=" & UID & "OP0.proveedor and " & UID & "OP1.dia=" & UID & "OP0.dia and " & UID & "OP1.tipo_compr=" & UID & "OP0.tipo_compr and " & UID & "OP1.numero=" & UID & "OP0.numero where MiTipo=1 and left(" & UID & "OP1.numero,8)<>'Anticipo' and left(" & UID & "OP1.numero,8)<>'Ajuste  '")
        ' Rows of type '099' whose memo starts with "Por rechazo del valor " get neto 0.
        Cta.Execute("Update " & UID & "OP set neto=0 where tipo_compr='099' and left(memo,22)='Por rechazo del valor '")
        Cta.Execute("Drop table " & UID & "OP0")
        Cta.Execute("DROP table " & UID & "OP1")
        Cta.Close()
    End Sub

End Class
