Partial Class TareasAsientos
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Public WithEvents LbHaber As System.Windows.Forms.TextBox
    Public WithEvents LbDebe As System.Windows.Forms.TextBox
    Public WithEvents Maskdia As System.Windows.Forms.MaskedTextBox
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents MaskRg As System.Windows.Forms.MaskedTextBox
    Public WithEvents Cancela As System.Windows.Forms.Button
    Public WithEvents Registra As System.Windows.Forms.Button
    Public WithEvents CmValores As System.Windows.Forms.Button
    Public WithEvents Frame2 As System.Windows.Forms.Panel
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents LbTipoAsiento As System.Windows.Forms.Label
    Public WithEvents LbDiaSemana As System.Windows.Forms.Label
    Public WithEvents Lblcontroli As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
End Class
