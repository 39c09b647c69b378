Partial Class OrdenPago
    Inherits System.Windows.Forms.Form

    Public WithEvents CmRetIVA As System.Windows.Forms.Button
    Public WithEvents CmRetGc As System.Windows.Forms.Button
    Public WithEvents LbSUSS As System.Windows.Forms.Label
    Public WithEvents LbIVA As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Lbvalor As System.Windows.Forms.Label
    Public WithEvents Lbgcias As System.Windows.Forms.Label
    Public WithEvents LbIB As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents CbImppag As System.Windows.Forms.ComboBox
    Public WithEvents MaskFecha As System.Windows.Forms.MaskedTextBox
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Frame89 As System.Windows.Forms.Panel
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Frame88 As System.Windows.Forms.Panel
    Public WithEvents Frame90 As System.Windows.Forms.Panel
    Public WithEvents Cancela As System.Windows.Forms.Button
    Public WithEvents Registra As System.Windows.Forms.Button
    Public WithEvents MaskValor As System.Windows.Forms.MaskedTextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents FrameValor As System.Windows.Forms.Panel
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label

End Class
