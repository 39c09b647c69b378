Partial Class OrdenPago
    Inherits System.Windows.Forms.Form

    Friend WithEvents DGV89 As System.Windows.Forms.DataGridView
    Friend WithEvents DGV88 As System.Windows.Forms.DataGridView
    Friend WithEvents DGV90 As System.Windows.Forms.DataGridView
    Public WithEvents Lb_90 As System.Windows.Forms.TextBox
    Public WithEvents LbTotal89 As System.Windows.Forms.TextBox
    Public WithEvents LbTotal88 As System.Windows.Forms.TextBox
    Friend WithEvents DGV89vto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV89banco As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DGV89valor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV89ingreso As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents CmFiltro As System.Windows.Forms.Button
    Public WithEvents BtContinúa As System.Windows.Forms.Button
    Public WithEvents TxCambio As System.Windows.Forms.TextBox
    Public WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Friend WithEvents FrameObs As System.Windows.Forms.GroupBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopiarTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CortarTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PegarTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EliminarFilaTSM As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TxTotal As System.Windows.Forms.TextBox
    Friend WithEvents DGV90modulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV90dia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgv90vto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV90valor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV90detalle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV90plaza As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV90endosante As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV90titular As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV90endosable As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV90ingreso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV90OP As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DGV90Op2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV90Id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents DGV88modulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV88dia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV88vto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV88valor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV88detalle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV88garante As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV88ingreso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV88baja As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV88Op As System.Windows.Forms.DataGridViewCheckBoxColumn

End Class
