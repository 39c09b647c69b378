''' <summary>
''' The report viewer form that ImprimeRep (Declaraciones.9.vb) fills, then shows, prints or exports.
''' </summary>
Public Class FrmReport
    ' Mono centres a CenterParent form on its owner after the Load handlers, with no clamping to the screen as .NET does; the
    ' form is centred and put inside the screen here, then left Manual (as AjustaFondo does with the forms it places).
    Private Sub FrmReport_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Type.GetType("Mono.Runtime") IsNot Nothing Then CenterToParent() : MetoEnPantalla(Me) : StartPosition = FormStartPosition.Manual
    End Sub
End Class
