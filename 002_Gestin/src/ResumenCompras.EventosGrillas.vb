' Handles the user events of the form's four grids (DGV, DGVP, DGVComp, DGVPerc) and of its filter
' and grouping controls. The combo and checkbox handlers rebuild the Filtros clause or change
' grouping and then call GetData to reload. The grid handlers pass formatting, highlight painting,
' selection sums and AjustaTx to shared helpers. Sorting stores the column and direction in the
' form fields Columna and Direccion and shows them in the status bar. The four grouping checkboxes
' share the ControlOption flag so that exactly one of them stays checked.
Partial Friend Class ResumenCompras
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)

        ' Normal message processing runs first, and the click check comes after it.
        MyBase.WndProc(m)

        ' WM_PARENTNOTIFY reaches the form when a child control is clicked. Only a left-button
        ' press is passed on, with the cursor converted to the form's client coordinates.
        If m.Msg = WM_PARENTNOTIFY Then
            If m.WParam.ToInt32 = WM_LBUTTONDOWN Then
                ClickLikeWeb(Me, Me.PointToClient(System.Windows.Forms.Cursor.Position))
            End If
        End If
    End Sub

    Private Sub CbImp_SelectedIndexChanged(Sender As Object, e As EventArgs) _
    Handles CbImp.SelectedIndexChanged, CbSuc.SelectedIndexChanged
        ' CanFocus is false while the form cannot take focus, so combo changes made then do not
        ' trigger a reload.
        If CanFocus Then
            ' The clause is rebuilt from both combos on every change, so changing one keeps the
            ' other's condition. Index 0 adds no condition.
            Filtros = ""
            If CbImp.SelectedIndex > 0 Then
                ' Only the first two characters of the text are used as the code, with quotes
                ' doubled. For example, the text "AB Varios" gives " and imputacion='AB'".
                Filtros &= " and imputacion='" & Replace(Microsoft.VisualBasic.Left(CbImp.Text, 2), "'", "''") & "'"
            End If
            If CbSuc.SelectedIndex > 0 Then
                Filtros &= " and sucursal='" & Replace(Microsoft.VisualBasic.Left(CbSuc.Text, 2), "'", "''") & "'"
            End If
            ' Sender is late-bound here, and its tooltip shows the full selected text.
            Sender.tooltiptext = Sender.text
            GetData()
        End If
    End Sub

    Private Sub Command1_Click(Sender As Object, e As EventArgs) Handles Command1.Click

        Me.Close()

    End Sub

    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' The active grid is used; otherwise the grid the menu was opened on. With neither, the menu does not open.
        Dim dgv As DataGridView = TryCast(Me.ActiveControl, DataGridView)
        If dgv Is Nothing Then dgv = TryCast(ContextMenuStrip1.SourceControl, DataGridView)
        If dgv Is Nothing Then
            e.Cancel = True
            Exit Sub
        End If
        ManejarContextMenu(ContextMenuStrip1, dgv)
    End Sub

    Private Sub DGV_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DGV.CellFormatting, DGVP.CellFormatting, DGVComp.CellFormatting, DGVPerc.CellFormatting

        ' One formatting routine serves all four grids.
        PintaDGV(CType(sender, DataGridView), e, True)

    End Sub

    ''' <summary>
    ''' Each grid highlights against its own search value: DGV uses MiBusca, DGVComp uses MiBusca1,
    ''' DGVPerc uses MiBusca2 and DGVP uses MiBusca3.
    ''' </summary>
    Private Sub DGV_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DGV.CellPainting
        ResaltaDGV(e, MiBusca)
    End Sub

    Private Sub DGVComp_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DGVComp.CellPainting
        ResaltaDGV(e, MiBusca1)
    End Sub

    Private Sub DGVPerc_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DGVPerc.CellPainting
        ResaltaDGV(e, MiBusca2)
    End Sub

    Private Sub DGVP_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DGVP.CellPainting
        ResaltaDGV(e, MiBusca3)
    End Sub

    Private Sub DGV_ColumnWidthChanged(sender As Object, e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles _
    DGV.ColumnWidthChanged, DGVP.ColumnWidthChanged, DGVComp.ColumnWidthChanged, DGVPerc.ColumnWidthChanged
        ' Width changes on grids with fewer than six columns, or made while CanFocus is false,
        ' skip AjustaTx.
        If sender.Columns.Count >= 6 And CanFocus Then
            AjustaTx()
        End If
    End Sub

    Private Sub DGV_Scroll(sender As Object, e As ScrollEventArgs) Handles _
    DGV.Scroll, DGVP.Scroll, DGVComp.Scroll, DGVPerc.Scroll
        ' Vertical scrolling does not call AjustaTx.
        If e.ScrollOrientation = ScrollOrientation.HorizontalScroll Then
            AjustaTx()
        End If
    End Sub

    Private Sub DGV_Sorted(sender As Object, e As EventArgs) Handles _
    DGV.Sorted, DGVP.Sorted, DGVComp.Sorted, DGVPerc.Sorted
        ' SortOrder 1 is ascending, so only a descending sort adds the suffix.
        StB.Items(1).Text = "Orden: " & sender.SortedColumn.HeaderText & IIf(sender.SortOrder = 1, "", " (descendente)")
        StB.Items(2).Text = "Total: " & sender.RowCount & " registros"
        Columna = sender.SortedColumn.Index
        ' Direccion becomes 0 for ascending (1-1) and 1 for descending (2-1). All four grids write
        ' these shared fields, so the grid sorted last decides their values.
        Direccion = sender.SortOrder - 1
    End Sub

    Private Sub DGV_SelectionChanged(sender As Object, e As EventArgs) Handles _
    DGV.SelectionChanged, DGVP.SelectionChanged, DGVComp.SelectionChanged, DGVPerc.SelectionChanged
        SumaCeldas(CType(sender, DataGridView), ToolTip1)
    End Sub

    Private Sub ChAgrupaTipo_CheckedChanged(Sender As Object, e As EventArgs) _
    Handles ChAgrupaTipo.CheckedChanged, ChAgrupaNro.CheckedChanged,
    ChAgrupaAlícuotaDDJJ.CheckedChanged, ChAgrupaAlícuota.CheckedChanged

        If CanFocus Then
            If ControlOption Then
                ' Unchecking the active box checks it again. The nested event sees ControlOption
                ' False and Checked True, so it skips GetData and sets ControlOption back to True.
                If Not Sender.Checked Then
                    ControlOption = False
                    Sender.Checked = True
                    Exit Sub
                ElseIf Sender.name = "ChAgrupaTipo" Then
                    If ChAgrupaTipo.Checked = True Then
                        ControlOption = False
                        ChAgrupaNro.Checked = False
                        ChAgrupaAlícuota.Checked = False
                        ChAgrupaAlícuotaDDJJ.Checked = False
                        Exit Sub
                    End If
                ElseIf Sender.name = "ChAgrupaNro" Then
                    If ChAgrupaNro.Checked = True Then
                        ControlOption = False
                        ChAgrupaTipo.Checked = False
                        ChAgrupaAlícuota.Checked = False
                        ChAgrupaAlícuotaDDJJ.Checked = False
                        Exit Sub
                    End If
                ElseIf Sender.name = "ChAgrupaAlícuota" Then
                    If ChAgrupaAlícuota.Checked = True Then
                        ControlOption = False
                        ChAgrupaTipo.Checked = False
                        ChAgrupaAlícuotaDDJJ.Checked = False
                        ChAgrupaNro.Checked = False
                        Exit Sub
                    End If
                Else
                    If ChAgrupaAlícuotaDDJJ.Checked = True Then
                        ControlOption = False
                        ChAgrupaTipo.Checked = False
                        ChAgrupaAlícuota.Checked = False
                        ChAgrupaNro.Checked = False
                        Exit Sub
                    End If
                End If
            Else
                ' This branch runs from the nested calls above. Only the box being cleared
                ' reloads, so switching boxes calls GetData once.
                If Not Sender.checked Then
                    GetData()
                End If
            End If

            ControlOption = True
            ' Focus moves to the grid that shows the grouped result.
            DGVComp.Focus()
        End If

    End Sub

    Private Sub ChAño_CheckedChanged(sender As Object, e As EventArgs) Handles ChAño.CheckedChanged
        ' Every change of the year option reloads the data.
        GetData()
    End Sub

    Private Sub ChAgrupaJur_CheckedChanged(Sender As Object, e As EventArgs) Handles ChAgrupaJur.CheckedChanged
        If CanFocus Then
            GetData()
            ' Focus moves to DGVPerc after the reload.
            DGVPerc.Focus()
        End If
    End Sub

End Class
