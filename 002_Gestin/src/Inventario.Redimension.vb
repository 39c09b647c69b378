' On every form resize, widens the detail column of four grids to fill their spare width, then
' fixes it at that size.
Partial Friend Class Inventario
    Inherits System.Windows.Forms.Form

    Private Sub Inventario_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Fill sizes the column to the free space, and switching back to NotSet keeps that
        ' computed width.
        DGVResC.Columns("DGVResCDetalle").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGVResC.Columns("DGVResCDetalle").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        ' The same pair follows for each grid. A misspelled column name makes the lookup return
        ' Nothing, so the assignment throws.
        DGV88.Columns("DGV88detalle").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGV88.Columns("DGV88detalle").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        DGV89.Columns("DGV89detalle").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGV89.Columns("DGV89detalle").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        DGV90.Columns("DGV90detalle").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGV90.Columns("DGV90detalle").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
    End Sub
End Class
