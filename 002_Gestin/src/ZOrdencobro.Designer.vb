Partial Class ZOrdencobro
    Inherits System.Windows.Forms.Form

    Public WithEvents FrameValor As Panel
    Public WithEvents CbImppag As ComboBox
    Public WithEvents Registra As Button
    Public WithEvents MaskFecha As MaskedTextBox
    Public WithEvents MaskRecibo As MaskedTextBox
    Public WithEvents LbCliente As Label
    Public WithEvents Label13 As Label
    Public WithEvents Label11 As Label
    Public WithEvents Label2 As Label
    Public WithEvents Label3 As Label
End Class
