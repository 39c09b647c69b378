<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Obs
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        Name = "Obs"
        Text = "Gráficos: ventas y compras netas por período"
        ClientSize = New Size(640, 360)
        BackColor = Color.White
        DoubleBuffered = True
        StartPosition = FormStartPosition.CenterScreen
    End Sub
End Class
