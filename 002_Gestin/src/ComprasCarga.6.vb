Imports System.Data.OleDb

Partial Friend Class ComprasCarga
    Inherits System.Windows.Forms.Form

    Private Sub CmDetalleNeto_Click(sender As Object, e As EventArgs) Handles CmDetalleNeto.Click
        Dim controler As Control

        controler = DirectCast(sender, Button).Parent
        ' Moving focus off the field being edited raises its Leave and Validating events before
        ' the dialog opens. The search covers only the button's container and wraps around.
        controler.SelectNextControl(ActiveControl, True, True, True, True)
        'Cambio 22/08/2011 para que no me habrá dos veces la misma ventana

        Comprascarga_Neto.Owner = Me
        Comprascarga_Neto.ShowDialog(Me)

    End Sub


    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        CopiaPantalla(Me, ToolTip1, Nothing)

    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        ImprimePantalla(Me, True, True)
    End Sub

    Private Sub CmDetalleIIBB_Click(sender As Object, e As EventArgs) Handles CmDetalleIIBB.Click
        Dim controler As Control

        controler = DirectCast(sender, Button).Parent
        ' Same focus move as the net-amount button, for the same reason.
        controler.SelectNextControl(ActiveControl, True, True, True, True)
        'Cambio 22/08/2011 para que no me habrá dos veces la misma ventana

        Comprascarga_IIBB.Owner = Me
        Comprascarga_IIBB.ShowDialog(Me)

    End Sub

End Class
