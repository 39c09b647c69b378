' Wires the view menu, the account list and four grids (DGV88, DGV89, DGV90, DGVResC) on a partial
' form. Changes to the view check boxes and the account list all call
' SSValores_SelectedIndexChanged again, but only while the form can take focus. The four grids
' share handlers for formatting, highlighting, sort captions, selection sums and focus. Horizontal
' scrolls and column resizes call AjustaTx. Entering a row turns the _Tlb_Info buttons on or off
' according to the length of that row's "modulo" value.
Partial Class Inventario
    Inherits System.Windows.Forms.Form

    Public WithEvents ToolStripSeparator2 As ToolStripSeparator

    Protected Overrides Sub WndProc(ByRef m As Message)
        ' The base handler runs first, so the form finishes its own processing before ClickLikeWeb
        ' is called.
        MyBase.WndProc(m)
        ' A left-button press on a child control reaches the form as WM_PARENTNOTIFY, and the
        ' cursor position is converted to form coordinates before being passed on.
        If m.Msg = WM_PARENTNOTIFY AndAlso m.WParam.ToInt32() = WM_LBUTTONDOWN Then ClickLikeWeb(Me, PointToClient(Cursor.Position))
    End Sub

    '--- CHECK MENÚ VISTA

    Private Sub ChAgrupado_CheckStateChanged(Sender As Object, e As EventArgs) Handles ChTodos.CheckStateChanged, ChAgrupado.CheckStateChanged
        ' CanFocus is False while the form is hidden or disabled, so check changes made at those
        ' times do not cause a reload.
        If Me.CanFocus Then SSValores_SelectedIndexChanged(SSValores, New System.EventArgs)
    End Sub

    Private Sub ChCortes_CheckStateChanged(Sender As Object, e As EventArgs) Handles ChCortes.CheckStateChanged, ChBase.CheckStateChanged
        If Me.CanFocus Then
            ' When ChBase is checked, ChCortes is disabled and cleared. Unchecking ChBase enables
            ' ChCortes again but leaves it unchecked.
            ChCortes.Enabled = Not ChBase.Checked
            If ChBase.Checked Then ChCortes.Checked = False
            SSValores_SelectedIndexChanged(SSValores, New System.EventArgs)
        End If
    End Sub

    Private Sub Cerrar_Click(Sender As Object, e As EventArgs) Handles Cerrar.Click
        ' While the form is disabled, the button does nothing.
        If Me.Enabled Then Me.Close()
    End Sub

    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        Dim Adg As DataGridView = TryCast(ActiveControl, DataGridView)
        ' The menu opens only when a grid is the active control; otherwise the opening is
        ' cancelled.
        If Adg Is Nothing Then e.Cancel = True : Exit Sub
        ManejarContextMenu(ContextMenuStrip1, Adg)
    End Sub

    '--- FIN ContextMenu ---

    Private Sub DBCuentas_SelectedIndexChanged(Sender As Object, e As System.EventArgs) Handles DbCuentas.SelectedIndexChanged
        If Me.CanFocus Then
            SSValores_SelectedIndexChanged(SSValores, New System.EventArgs)
            ' Focus goes back to the account list after the reload.
            DbCuentas.Focus()
            HabilitaControles()
        End If
    End Sub

#Region "DGV"

    Private Sub DGVResC_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGV88.CellFormatting, DGV89.CellFormatting, DGV90.CellFormatting, DGVResC.CellFormatting
        ' All four grids share this formatter. DGV88 and DGV90 also run their own CellFormatting
        ' handlers for their due-date columns.
        PintaDGV(CType(sender, DataGridView), e, True)
    End Sub

    Private Sub DGV_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DGV88.CellPainting, DGV89.CellPainting, DGV90.CellPainting
        ResaltaDGV(e, MiBusca)
    End Sub

    Private Sub DGVResC_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DGVResC.CellPainting
        ' DGVResC highlights with MiBusca1, while the other three grids use MiBusca.
        ResaltaDGV(e, MiBusca1)
    End Sub

    Private Sub DGVResC_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGVResC.ColumnHeaderMouseClick
        If e.ColumnIndex = 0 Then
            ' A click on the first header always sorts by DGVResCSubdiario. If the grid is
            ' descending, 0 (ascending) is passed; otherwise 1 (descending), so the first click on
            ' an unsorted grid sorts descending.
            DGVResC.Sort(DGVResC.Columns("DGVResCSubdiario"), IIf(DGVResC.SortOrder = SortOrder.Descending, 0, 1))
        End If
    End Sub

    Private Sub DGVResC_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles DGVResC.ColumnWidthChanged
        ' The column-count thresholds differ per grid: 8 here, 7 for DGV89 and 11 for DGV90.
        If DGVResC.Columns.Count >= 8 And Me.CanFocus Then AjustaTx()
    End Sub

    Private Sub DGVResC_Scroll(sender As Object, e As ScrollEventArgs) Handles DGVResC.Scroll, DGV90.Scroll, DGV89.Scroll, DGV88.Scroll
        If e.ScrollOrientation = ScrollOrientation.HorizontalScroll Then AjustaTx()
    End Sub

    Private Sub DGVResC_Sorted(sender As Object, e As EventArgs) Handles DGVResC.Sorted, DGV90.Sorted, DGV89.Sorted, DGV88.Sorted
        ' SortOrder 1 is Ascending, which shows the bare header text; any other order adds "
        ' (descendente)".
        StB.Items.Item(1).Text = "Orden: " & sender.SortedColumn.HeaderText & IIf(sender.SortOrder = 1, "", " (descendente)")
    End Sub

    Private Sub DGVResC_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DGVResC.RowEnter
        ' Nothing changes when the grid's first cell has no value.
        If Not IsNothing(sender(0, 0).Value) Then
            ' For example, a seven-character module value enables both buttons. A non-empty value
            ' of six characters or fewer disables _Tlb_Info1. An empty value disables _Tlb_Info
            ' and leaves _Tlb_Info1 unchanged.
            If Len(DGVResC("DGVResCmodulo", e.RowIndex).Value.ToString) > 6 Then
                _Tlb_Info.Enabled = Liberado
                _Tlb_Info1.Enabled = True
            Else
                If DGVResC("DGVResCmodulo", e.RowIndex).Value.ToString <> "" Then
                    _Tlb_Info.Enabled = Liberado
                    _Tlb_Info1.Enabled = False
                Else
                    _Tlb_Info.Enabled = False
                End If
            End If
        End If
    End Sub

    Private Sub DGV88_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGV88.CellFormatting
        If e.ColumnIndex = DGV88.Columns("DGV88vto").Index Then
            Try
                ' If the value compares lower than Controldi, it is drawn red, or gold when
                ' selected. If the comparison throws, the default style is kept.
                If e.Value < Controldi Then
                    e.CellStyle.ForeColor = Color.Red
                    e.CellStyle.SelectionForeColor = Color.Gold
                End If
            Catch
            End Try
        End If
    End Sub

    Private Sub DGV88_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles DGV88.ColumnWidthChanged
        If DGV88.Columns.Count >= 8 And Me.CanFocus Then AjustaTx()
    End Sub

    Private Sub DGV88_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DGV88.RowEnter, DGV89.RowEnter, DGV90.RowEnter
        If Not IsNothing(sender(0, 0).Value) Then
            _Tlb_Info.Enabled = Liberado
            ' The column name is the grid name plus "modulo", for example "DGV89modulo", so each
            ' of the three grids needs a column named that way.
            If Len(sender(sender.name & "modulo", e.RowIndex).Value.ToString) > 6 Then
                _Tlb_Info1.Enabled = True
            Else
                _Tlb_Info1.Enabled = False
            End If
        End If
    End Sub

    Private Sub DGV89_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles DGV89.ColumnWidthChanged
        If DGV89.Columns.Count >= 7 And Me.CanFocus Then AjustaTx()
    End Sub

    Private Sub DGV90_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGV90.CellFormatting
        If e.ColumnIndex = DGV90.Columns("dgv90vto").Index Then
            Try
                If e.Value < Controldi Then
                    e.CellStyle.ForeColor = Color.Red
                    e.CellStyle.SelectionForeColor = Color.Gold
                End If
            Catch
            End Try
        End If
    End Sub

    Private Sub DGV90_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles DGV90.ColumnWidthChanged
        If DGV90.Columns.Count >= 11 And Me.CanFocus Then AjustaTx()
    End Sub

    Private Sub DGV_MouseUp(sender As Object, e As MouseEventArgs) Handles DGV88.MouseUp, DGV89.MouseUp, DGV90.MouseUp, DGVResC.MouseUp
        ' Focusing the grid on mouse up makes it the ActiveControl that ContextMenuStrip1_Opening
        ' looks for.
        sender.focus()
    End Sub

    Private Sub DGV_SelectionChanged(sender As Object, e As EventArgs) Handles DGV88.SelectionChanged, DGV89.SelectionChanged, DGV90.SelectionChanged, DGVResC.SelectionChanged
        ' Each change of selection passes the grid and ToolTip1 to SumaCeldas.
        SumaCeldas(sender, ToolTip1)
    End Sub

#End Region

End Class
