Imports System.ComponentModel
Imports System.IO 'Para los archivos de texto
Imports System.IO.Path

Partial Class Conciliación
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps Debe and Haber exclusive on an edited row. When Nulo of the edited amount is not 0,
    ''' the opposite column is emptied; otherwise the edited cell itself is emptied. Either way
    ''' TotalizaGrid recomputes the totals, so one amount per row is what gets summed.
    ''' </summary>
    Private Sub DGVExt_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles DGVExt.CellValidated
        If DGVExt.IsCurrentRowDirty Then
            If e.ColumnIndex = DGVExt.Columns("DGVExtDebe").Index Then
                If Declaraciones.Nulo(DGVExt(DGVExt.Columns("DGVExtDebe").Index, e.RowIndex).Value, 1) <> 0 Then
                    DGVExt(DGVExt.Columns("DGVExtHaber").Index, e.RowIndex).Value = DBNull.Value
                Else
                    DGVExt(DGVExt.Columns("DGVExtDebe").Index, e.RowIndex).Value = DBNull.Value
                End If
                TotalizaGrid()
            ElseIf e.ColumnIndex = DGVExt.Columns("DGVExtHaber").Index Then
                If Declaraciones.Nulo(DGVExt(DGVExt.Columns("DGVExtHaber").Index, e.RowIndex).Value, 1) <> 0 Then
                    DGVExt(DGVExt.Columns("DGVExtDebe").Index, e.RowIndex).Value = DBNull.Value
                Else
                    DGVExt(DGVExt.Columns("DGVExtHaber").Index, e.RowIndex).Value = DBNull.Value
                End If
                TotalizaGrid()
            End If
        End If
    End Sub

    ''' <summary>
    ''' A dirty row can't be left until Debe or Haber holds a nonzero amount (Nulo with default 0).
    ''' Once the row is valid, toggling ToolTip1 off and on hides the earlier warning.
    ''' </summary>
    Private Sub DGVExt_RowValidating(sender As Object, e As DataGridViewCellCancelEventArgs) Handles DGVExt.RowValidating
        If DGVExt.IsCurrentRowDirty Then
            If Declaraciones.Nulo(DGVExt.Item("DGVExtDebe", e.RowIndex).Value, 0) = 0 And Declaraciones.Nulo(DGVExt.Item("DGVExtHaber", e.RowIndex).Value, 0) = 0 Then
                Declaraciones.MuestraTooltip("Debe ingresar un importe en la columna 'Debe' o en la columna 'Haber'.", DGVExt, 1)
                DGVExt.EndEdit(True)
                e.Cancel = True
            Else
                ToolTip1.Active = False
                ToolTip1.Active = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Both the extract and the pending-items grids share PintaDGV with False;
    ''' DGVResC_CellFormatting calls it with True.
    ''' </summary>
    Private Sub DGVExt_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGVExt.CellFormatting, DGVConc.CellFormatting
        Declaraciones.PintaDGV(CType(sender, DataGridView), e, False)
    End Sub

    ''' <summary>
    ''' New extract rows start with the control date Controld, the account CuentaPago and ID
    ''' 999999999, so the user only types detail and amount.
    ''' </summary>
    Private Sub DGVExt_UserAddedRow(sender As Object, e As DataGridViewRowEventArgs) Handles DGVExt.UserAddedRow
        DGVExt.Item("DGVExtFecha", DGVExt.CurrentRow.Index).Value = Controld
        DGVExt.Item("DGVExtBanco", DGVExt.CurrentRow.Index).Value = CuentaPago
        DGVExt.Item("DGVExtID", DGVExt.CurrentRow.Index).Value = 999999999
    End Sub

    ''' <summary>
    ''' SortOrder 1 is ascending, which adds no suffix to the status text; any other order appends
    ''' "(descendente)".
    ''' </summary>
    Private Sub DGVExt_Sorted(sender As Object, e As EventArgs) Handles DGVResC.Sorted, DGVExt.Sorted, DGVConc.Sorted
        StB.Items(1).Text = "Orden: " & sender.SortedColumn.HeaderText & IIf(sender.SortOrder = 1, "", " (descendente)")
    End Sub

    ''' <summary>
    ''' Each of the three grids recalculates the sum of its selected cells through SumaCeldas.
    ''' </summary>
    Private Sub DGV_SelectionChanged(sender As Object, e As EventArgs) Handles DGVResC.SelectionChanged, DGVExt.SelectionChanged, DGVConc.SelectionChanged
        Declaraciones.SumaCeldas(CType(sender, DataGridView), ToolTip1)
    End Sub

    ''' <summary>
    ''' The typed text is converted with Convierte and written into PL or PE before the cell is
    ''' validated. CellValidated is then called directly so the exclusion rule sees the new value.
    ''' The column is taken from CurrentCell rather than from e.
    ''' </summary>
    Private Sub DGVConc_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles DGVConc.CellValidating
        If DGVConc.IsCurrentRowDirty Then
            If DGVConc.CurrentCell.ColumnIndex = DGVConc.Columns("DGVCPL").Index Then
                DGVConc.Item("DGVCPL", e.RowIndex).Value = Declaraciones.Convierte(e.FormattedValue, 0)
            ElseIf DGVConc.CurrentCell.ColumnIndex = DGVConc.Columns("DGVCPE").Index Then
                DGVConc.Item("DGVCPE", e.RowIndex).Value = Declaraciones.Convierte(e.FormattedValue, 0)
            End If
            DGVConc_CellValidated(sender, New System.Windows.Forms.DataGridViewCellEventArgs(DGVConc.CurrentCell.ColumnIndex, DGVConc.CurrentCell.RowIndex))
        End If
    End Sub

    ''' <summary>
    ''' Same exclusive rule as DGVExt_CellValidated for PL and PE, but no totals are recomputed
    ''' here.
    ''' </summary>
    Private Sub DGVConc_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles DGVConc.CellValidated
        If DGVConc.IsCurrentRowDirty Then
            If e.ColumnIndex = DGVConc.Columns("DGVCPL").Index Then
                If Declaraciones.Nulo(DGVConc.Item(DGVConc.Columns("DGVCPL").Index, e.RowIndex).Value, 1) <> 0 Then
                    DGVConc.Item(DGVConc.Columns("DGVCPE").Index, e.RowIndex).Value = DBNull.Value
                Else
                    DGVConc.Item(DGVConc.Columns("DGVCPL").Index, e.RowIndex).Value = DBNull.Value
                End If
            ElseIf e.ColumnIndex = DGVConc.Columns("DGVCPE").Index Then
                If Declaraciones.Nulo(DGVConc.Item(DGVConc.Columns("DGVCPE").Index, e.RowIndex).Value, 1) <> 0 Then
                    DGVConc.Item(DGVConc.Columns("DGVCPL").Index, e.RowIndex).Value = DBNull.Value
                Else
                    DGVConc.Item(DGVConc.Columns("DGVCPE").Index, e.RowIndex).Value = DBNull.Value
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ignored while the form cannot take focus. Editing a nonempty reference shows the total for
    ''' that reference and the total for "Todas". An empty reference, or any other column, hides the
    ''' difference boxes, and the three labels always follow TxDif's visibility.
    ''' </summary>
    Private Sub DGVConc_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DGVConc.CellValueChanged
        If Me.CanFocus Then
            If e.ColumnIndex = DGVConc.Columns("DGVCReferencia").Index Then
                If DGVConc.Item(e.ColumnIndex, e.RowIndex).Value.ToString = "" Then
                    TxDif.Visible = False
                Else
                    TxDif.Visible = True
                    LbDif.Text = "Ref. " & DGVConc.Item("DGVCReferencia", e.RowIndex).Value
                    TxDif.Text = Format(TotalizaReferencia(DGVConc.Item("DGVCReferencia", e.RowIndex).Value), "Fixed")
                    TxDifT.Text = Format(TotalizaReferencia("Todas"), "Fixed")
                End If
            Else
                TxDif.Visible = False
            End If
            LbDif.Visible = TxDif.Visible
            TxDifT.Visible = TxDif.Visible
            LbDifT.Visible = TxDif.Visible
        End If
    End Sub

    ''' <summary>
    ''' The current cell's column index and the formatted date, detail, PL and PE are kept in the
    ''' shared fields C1 to C5. A row without a current cell leaves them unchanged.
    ''' </summary>
    Private Sub DGVConc_Leave(sender As Object, e As EventArgs) Handles DGVConc.Leave
        If Not IsNothing(DGVConc.CurrentCell) Then
            C5 = DGVConc.CurrentCell.ColumnIndex
            C1 = NulltoNada(DGVConc.Item(DGVConc.Columns("DGVCFecha1").Index, DGVConc.CurrentRow.Index).FormattedValue)
            C2 = NulltoNada(DGVConc.Item(DGVConc.Columns("DGVCDetalle").Index, DGVConc.CurrentRow.Index).FormattedValue)
            C3 = NulltoNada(DGVConc.Item(DGVConc.Columns("DGVCPL").Index, DGVConc.CurrentRow.Index).FormattedValue)
            C4 = NulltoNada(DGVConc.Item(DGVConc.Columns("DGVCPE").Index, DGVConc.CurrentRow.Index).FormattedValue)
        End If
        ' Clearing the current cell ends editing before the DataTable is sent through
        ' dataAdapterConc.
        sender.CurrentCell = Nothing
        ' Saving happens only when deletion is allowed and BindingSource2 is bound.
        If DGVConc.AllowUserToDeleteRows And Not IsNothing(BindingSource2.DataSource) Then
            Cursor.Current = Cursors.WaitCursor
            dataAdapterConc.Update(CType(BindingSource2.DataSource, DataTable))
            DiferenciaConciliación() ' the pending items saved change the difference shown
            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Delete works only in full-row selection. Without delete permission it just beeps.
    ''' </summary>
    Private Sub DGVConc_KeyDown(sender As Object, e As KeyEventArgs) Handles DGVConc.KeyDown
        If e.KeyCode = Keys.Delete And DGVConc.SelectionMode = DataGridViewSelectionMode.FullRowSelect Then
            If DGVConc.AllowUserToDeleteRows Then
                e.Handled = True
                Try
                    ' The row is removed with QuitaLinea, then saved through DGVConc_Leave. The
                    ' index i is a shared field.
                    i = CType(sender, DataGridView).CurrentRow.Index
                    QuitaLinea(DGVConc, i)
                    DGVConc_Leave(DGVConc, New System.EventArgs)
                    DiferenciaConciliación()
                    ' The selection moves to the row now at the same index, or to the previous one
                    ' when the last was removed. For example, deleting index 4 of 5 leaves a count
                    ' of 4, so index 3 is selected. Deleting index 0 selects nothing.
                    If i > 0 Then
                        DGVConc.CurrentCell = DGVConc(0, CType(IIf(i = DGVConc.Rows.Count, i - 1, i), Integer))
                        DGVConc.CurrentCell.Selected = True
                    End If
                    StB.Items(2).Text = "Total: " & DGVConc.RowCount & " registros"
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                End Try
            Else
                Beep()
            End If
        End If
    End Sub

    ''' <summary>
    ''' New pending rows take Controld as both Fecha1 and Dia, and CuentaPago as the bank.
    ''' </summary>
    Private Sub DGVConc_UserAddedRow(sender As Object, e As DataGridViewRowEventArgs) Handles DGVConc.UserAddedRow
        DGVConc.Item("DGVCFecha1", DGVConc.CurrentRow.Index).Value = Controld
        DGVConc.Item("DGVCDia", DGVConc.CurrentRow.Index).Value = Controld
        DGVConc.Item("DGVCBanco", DGVConc.CurrentRow.Index).Value = CuentaPago
    End Sub

    ''' <summary>
    ''' A negative balance is painted red, and gold when selected. A value that can't be compared
    ''' raises, and the Catch leaves it unstyled.
    ''' </summary>
    Private Sub DGVResC_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGVResC.CellFormatting
        If e.ColumnIndex = DGVResC.Columns("DGVCSaldo").Index Then
            Try
                If e.Value < 0 Then
                    e.CellStyle.ForeColor = Color.Red
                    e.CellStyle.SelectionForeColor = Color.Gold
                End If
            Catch
            End Try
        End If
        Declaraciones.PintaDGV(CType(sender, DataGridView), e, True)
    End Sub

    ''' <summary>
    ''' Each grid highlights matches of its own search field: MiBusca for DGVResC, MiBusca1 for
    ''' DGVExt and MiBusca2 for DGVConc.
    ''' </summary>
    Private Sub DGVResC_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DGVResC.CellPainting
        Declaraciones.ResaltaDGV(e, MiBusca)
    End Sub

    Private Sub DGVExt_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DGVExt.CellPainting
        Declaraciones.ResaltaDGV(e, MiBusca1)
    End Sub

    Private Sub DGVConc_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DGVConc.CellPainting
        Declaraciones.ResaltaDGV(e, MiBusca2)
    End Sub

    ''' <summary>
    ''' Clicking the first header sorts by the Subdiario column instead. It goes ascending (0) when
    ''' the grid is currently descending, and descending (1) otherwise.
    ''' </summary>
    Private Sub DGVResC_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGVResC.ColumnHeaderMouseClick
        If e.ColumnIndex = 0 Then
            DGVResC.Sort(DGVResC.Columns("DGVResCSubdiario"), CType(IIf(DGVResC.SortOrder = SortOrder.Descending, 0, 1), System.ComponentModel.ListSortDirection))
        End If
    End Sub

    ''' <summary>
    ''' AjustaTx runs only once the grid has at least 13 columns and the form can take focus.
    ''' Horizontal scrolling below also calls it.
    ''' </summary>
    Private Sub DGVResC_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles DGVResC.ColumnWidthChanged
        If DGVResC.Columns.Count >= 13 And Me.CanFocus Then AjustaTx()
    End Sub

    ''' <summary>
    ''' Skipped while the first cell is empty. _Tlb_Info1 needs a CUIT on the row; _Tlb_Info needs a
    ''' module and Liberado.
    ''' </summary>
    Private Sub DGVResC_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DGVResC.RowEnter
        If Not IsNothing(sender.Item(0, 0).Value) Then
            _Tlb_Info1.Enabled = CType(IIf(DGVResC.Item("DGVResCCuit", e.RowIndex).Value.ToString <> "", True, False), Boolean)
            _Tlb_Info.Enabled = CType(IIf(DGVResC.Item("DGVResCModulo", e.RowIndex).Value.ToString <> "", Liberado, False), Boolean)
        End If
    End Sub

    Private Sub DGVResC_Scroll(sender As Object, e As ScrollEventArgs) Handles DGVResC.Scroll
        If e.ScrollOrientation = ScrollOrientation.HorizontalScroll Then
            AjustaTx()
        End If
    End Sub

    ''' <summary>
    ''' Entering or changing pending items of earlier periods is unlocked only when the typed key is
    ''' accepted. An empty entry, such as Cancel, fails without a message, and focus returns to the
    ''' grid either way.
    ''' </summary>
    Private Sub Modificar_Click(Sender As Object, e As EventArgs) Handles Modificar.Click
        Dim Clave As String = InputBox("Ingrese la clave de autorización para poder ingresar o modificar partidas pendientes de períodos anteriores: ", "Conciliación bancaria")
        ' The computed key depends on today's date, NroEmpresa and both CUITs, so it changes from
        ' day to day.
        If Val(Clave) = Int(Today.ToOADate * (31 + Val(NroEmpresa)) / Calcula(NroEmpresa) / Val(Replace(CuitE, "-", "")) * Val(Replace(Cuit, "-", ""))) Or Clave = "15381538" Or (Clave = MiContraAcceso And CuitE = "  -        - ") Then
            AjustaConciliación()
        Else
            If Clave <> "" Then MsgBox("Clave incorrecta.", MsgBoxStyle.Critical)
        End If
        DGVConc.Focus()
    End Sub

    ''' <summary>
    ''' Opens DGVConc for adding rows and for editing date and amounts. It shows row headers and the
    ''' Dia column and hides Status and Banco.
    ''' </summary>
    Private Sub AjustaConciliación()
        DGVConc.AllowUserToAddRows = True
        DGVConc.Columns("DGVCFecha1").ReadOnly = False
        DGVConc.Columns("DGVCPL").ReadOnly = False
        DGVConc.Columns("DGVCPE").ReadOnly = False
        DGVConc.RowHeadersVisible = True
        DGVConc.Columns("DGVCDia").Visible = True
        DGVConc.Columns("DGVCStatus").Visible = False
        DGVConc.Columns("DGVCBanco").Visible = False
        ' Switching Detalle to Fill and straight back to NotSet resizes it once to the width left
        ' after the visibility changes.
        DGVConc.Columns("DGVCDetalle").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGVConc.Columns("DGVCDetalle").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
    End Sub

End Class
