<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Obs
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart

    Private Sub InitializeComponent()
        Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart With {.Name = "Chart1", .Dock = DockStyle.Fill}
        Chart1.ChartAreas.Add("Area1")
        Chart1.Legends.Add("Leyenda1")
        Chart1.Series.Add("Ventas")
        Chart1.Series.Add("Compras")
        Controls.Add(Chart1)
        Name = "Obs"
        Text = "Gráficos: ventas y compras por período"
        ClientSize = New Size(640, 360)
        StartPosition = FormStartPosition.CenterScreen
    End Sub
End Class
