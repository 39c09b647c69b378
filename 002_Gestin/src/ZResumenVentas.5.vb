Partial Class ZResumenVentas
    Inherits System.Windows.Forms.Form

    Private Sub AjustaTx()
        ' Indices follow the tab page order, so reordering the tabs means changing these branches.
        ' Any index above 3 is treated as product detail.
        If SSTab1.SelectedIndex = 0 Then 'VENTAS
            ' Column names are passed as strings and must match the column Name set in the
            ' designer.
            UbicaTx(DGV, "DGVNeto", Lb1_0)
            UbicaTx(DGV, "DGVTotal", Lb1_1)
        ElseIf SSTab1.SelectedIndex = 1 Then 'ALICUOTAS VENTAS
            UbicaTx(DGVA, "DGVAVcantidad", Lb1_4)
            UbicaTx(DGVA, "DGVAVimporte", Lb1_5)
        ElseIf SSTab1.SelectedIndex = 2 Then 'COMPRAS
            UbicaTx(DGVComp, "DGVCompNeto", Lb1_8)
            UbicaTx(DGVComp, "DGVCompTotal", Lb1_9)
        ElseIf SSTab1.SelectedIndex = 3 Then 'PERCEPCIONES
            UbicaTx(DGVPerc, "DGVPercTotal", Lb1_10)
        Else 'PRODUCTOS DETALLE
            UbicaTx(DGVP, "DGVPNeto", Lb1_6)
            UbicaTx(DGVP, "DGVPTotal", Lb1_7)
        End If
    End Sub

    Private Sub CopiarTSM_Click(sender As Object, e As EventArgs) Handles CopiarTSM.Click
        ' ActiveControl is whichever control holds focus on the form, which is not always a grid.
        CopiaCeldasDGV(Me.ActiveControl)
    End Sub
    Private Sub ZResumenVentas_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        ' Switching to Fill and straight back to NotSet sizes the column once to the grid's free
        ' width, then keeps that width fixed until the next resize.
        DGV.Columns("DGVNombreimp").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGV.Columns("DGVNombreimp").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet

        DGVP.Columns("DGVPNombreimp").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGVP.Columns("DGVPNombreimp").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet

        ' The width is reset first so the fills below start from the same layout on every resize.
        DGVComp.Columns("DGVCompNombreimp").Width = 173
        ' Order matters here: each Fill takes only the free width left after the columns already
        ' fixed above it.
        DGVComp.Columns("DGVCompNombre").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGVComp.Columns("DGVCompNombre").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        DGVComp.Columns("DGVCompProveedor").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGVComp.Columns("DGVCompProveedor").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        DGVComp.Columns("DGVCompNombreimp").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGVComp.Columns("DGVCompNombreimp").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet

        DGVA.Columns("DGVARubro").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGVA.Columns("DGVARubro").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet

        DGVPerc.Columns("DGVPercSucursal").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGVPerc.Columns("DGVPercSucursal").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
    End Sub

End Class
