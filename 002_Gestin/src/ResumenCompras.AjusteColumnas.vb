' Keeps the purchase-summary form's four grids and their total labels in step with the layout: it
' places labels against the net and total columns of the grid on the selected tab, reloads data
' when a grouping checkbox changes, copies cells from the focused control, and re-fits columns on
' resize.
Partial Class ResumenCompras
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each tab index picks its own grid and labels, and only the visible tab's labels are placed.
    ''' </summary>
    Private Sub AjustaTx()
        If SSTab1.SelectedIndex = 0 Then
            UbicaTx(DGV, "DGVNeto", Lb1_0)
            UbicaTx(DGV, "DGVTotal", Lb1_1)
        ElseIf SSTab1.SelectedIndex = 1 Then
            UbicaTx(DGVComp, "DGVCompNeto", Lb1_4)
            UbicaTx(DGVComp, "DGVCompTotal", Lb1_5)
        ElseIf SSTab1.SelectedIndex = 2 Then
            UbicaTx(DGVPerc, "DGVPercTotal", Lb1_9)
        Else
            ' Any index other than 0, 1 or 2 falls through to the DGVP grid.
            UbicaTx(DGVP, "DGVPNeto", Lb1_2)
            UbicaTx(DGVP, "DGVPTotal", Lb1_3)
        End If
    End Sub

    Private Sub ChAgrupaImp_CheckedChanged(sender As Object, e As EventArgs) Handles ChAgrupaImp.CheckedChanged, ChAgrupaSuc.CheckedChanged
        ' CanFocus is False while the form is hidden or disabled, so checkbox changes made during
        ' setup don't trigger GetData.
        If Me.CanFocus Then
            GetData()
        End If
    End Sub
    Private Sub CopiarTSM_Click(sender As Object, e As EventArgs) Handles CopiarTSM.Click
        CopiaCeldasDGV(Me.ActiveControl)
    End Sub
    Private Sub ResumenCompras_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Setting Fill then NotSet makes the column take the free width once, then freezes it so
        ' users can resize it.
        DGV.Columns("DGVNombreimp").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGV.Columns("DGVNombreimp").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        DGVP.Columns("DGVPNombreimp").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGVP.Columns("DGVPNombreimp").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        ' This fixed width is set before the fill passes below run.
        DGVComp.Columns("DGVCompNombreImp").Width = 173
        DGVComp.Columns("DGVCompNombre").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGVComp.Columns("DGVCompNombre").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        DGVComp.Columns("DGVCompProveedor").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGVComp.Columns("DGVCompProveedor").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        DGVComp.Columns("DGVCompNombreImp").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGVComp.Columns("DGVCompNombreImp").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        DGVPerc.Columns("DGVPercSucursal").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGVPerc.Columns("DGVPercSucursal").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
    End Sub
End Class
