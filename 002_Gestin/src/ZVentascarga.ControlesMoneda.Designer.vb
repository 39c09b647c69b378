Partial Friend Class ZVentascarga
    Inherits System.Windows.Forms.Form

    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents LbDescCl As System.Windows.Forms.Label
    Public WithEvents TxCambio As System.Windows.Forms.TextBox
    Public WithEvents CbMoneda As System.Windows.Forms.ComboBox
    Public WithEvents CmVuelve As System.Windows.Forms.Button
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents _SSTab1_TabPage1 As TabPage
End Class
