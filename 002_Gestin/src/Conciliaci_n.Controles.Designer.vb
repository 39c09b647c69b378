Partial Class Conciliación
    Inherits System.Windows.Forms.Form

    Friend WithEvents SSMovimfondos As Dotnetrix.Controls.TabControl
    Public WithEvents _SSMovimfondos_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents Lbcuenta As System.Windows.Forms.Label
    Public WithEvents Lb1_2 As System.Windows.Forms.TextBox
    Public WithEvents Lb1_1 As System.Windows.Forms.TextBox
    Public WithEvents Lb1_0 As System.Windows.Forms.TextBox
    Public WithEvents _SSMovimfondos_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents Lbcuenta1 As System.Windows.Forms.Label
    Public WithEvents LbSaldoBancoFinal As System.Windows.Forms.Label
    Public WithEvents LbSaldoBancoInicial As System.Windows.Forms.Label
    Public WithEvents TxExtSaldoExtIni As System.Windows.Forms.TextBox
    Public WithEvents LbExtSaldoExtFin As System.Windows.Forms.TextBox
    Public WithEvents _SSMovimfondos_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Lbcuenta3 As System.Windows.Forms.Label
    Public WithEvents Conciliar As System.Windows.Forms.Button
    Public WithEvents Modificar As System.Windows.Forms.Button
    Public WithEvents LbConSaldoExt As System.Windows.Forms.TextBox
    Public WithEvents LbConDferencia As System.Windows.Forms.TextBox
    Public WithEvents LbConSaldoBanco As System.Windows.Forms.TextBox
    Public WithEvents StB As System.Windows.Forms.StatusStrip
    Public WithEvents _StB_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _StB_Panel2 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _StB_Panel3 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents Tlb As System.Windows.Forms.ToolStrip
    Public WithEvents _Tlb_Filtro As System.Windows.Forms.ToolStripButton
    Public WithEvents _Tlb_Button6 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _Tlb_Button10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DbCuentas As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents DGVResC As System.Windows.Forms.DataGridView
    Friend WithEvents DGVExt As System.Windows.Forms.DataGridView
    Friend WithEvents DGVConc As System.Windows.Forms.DataGridView
    Friend WithEvents _Tlb_Info As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents _Tlb_Info0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _Tlb_Info1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _Tlb_Busqueda As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents _Tlb_Busqueda0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _Tlb_Busqueda1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _Tlb_Busqueda2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _Tlb_Impresion As System.Windows.Forms.ToolStripSplitButton
End Class
