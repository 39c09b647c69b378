' Declares the controls of a Windows Forms form as fields and changes how the Enter key behaves on
' it. The fields include labels, check boxes, text and masked boxes, a combo box, a picture box
' and buttons. There are also data grids with their typed columns and a context menu whose items
' are named for copy, cut, paste and delete row. The override of ProcessCmdKey sees each command
' key before the focused control does. It turns a plain Enter into a Tab keystroke, so focus moves
' to the next control, unless a button has focus.
Partial Class Datosempresa
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets methods in other parts of this partial class attach to these controls'
    ''' events through Handles clauses. Public fields can also be read and changed from code outside
    ''' the form.
    ''' </summary>
    Public WithEvents Label42 As System.Windows.Forms.Label
    Public WithEvents ChDetalles As System.Windows.Forms.CheckBox
    Public WithEvents TxPresup As System.Windows.Forms.TextBox
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Button5 As System.Windows.Forms.Button
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents CbTipoFE As System.Windows.Forms.ComboBox
    Public WithEvents TxLeyendaME As System.Windows.Forms.TextBox
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Check17 As System.Windows.Forms.CheckBox
    Public WithEvents Check9 As System.Windows.Forms.CheckBox
    Public WithEvents ChDesc As System.Windows.Forms.CheckBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents MaskCBU As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents DGVPermisos As System.Windows.Forms.DataGridView
    Friend WithEvents DGVUsuarios As System.Windows.Forms.DataGridView
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents LbPermisos As System.Windows.Forms.Label
    Public WithEvents CmModifica As System.Windows.Forms.Button
    Public WithEvents CmElimina As System.Windows.Forms.Button
    Public WithEvents CmAgrega As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopiarTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CortarTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PegarTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EliminarFilaTSM As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents LbABM As System.Windows.Forms.Label
    Public WithEvents CmPermisos As System.Windows.Forms.Button
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DGVPermisosPUsuario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVPermisosPModulo As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A combo box column, so cells in it are filled by picking from the column's item list rather
    ''' than by typing free text.
    ''' </summary>
    Friend WithEvents DGVPermisosPTipo As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DGVPermisosPObsNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVPermisosPObsDetalle As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents TxSqlPassword As System.Windows.Forms.TextBox
    Public WithEvents TxSqlUsuario As System.Windows.Forms.TextBox
    Public WithEvents TxSqlDatabase As System.Windows.Forms.TextBox
    Public WithEvents TxSqlServer As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents picIcon As System.Windows.Forms.PictureBox
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents MaskNumero As System.Windows.Forms.MaskedTextBox
    Friend WithEvents DGVUsuariosUsuario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVUsuariosContraseña As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVUsuariosViejoUsuario As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents LbContra As System.Windows.Forms.Label
    Public WithEvents Button8 As System.Windows.Forms.Button
    Public WithEvents Button2 As Button
    Public WithEvents ChRegistroFuturo As CheckBox
    Public WithEvents Label20 As Label
    Friend WithEvents DGVRutas As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Public WithEvents TxTelefono As TextBox
    Public WithEvents Label21 As Label

    ''' <summary>
    ''' The form calls this before the focused control handles a command key. Returning True
    ''' consumes the key, and returning False lets the control receive it as usual.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, keyData As System.Windows.Forms.Keys) As Boolean
        Dim procesado As Boolean = False
        ' keyData carries modifier flags too, so Shift+Enter or Ctrl+Enter do not equal
        ' Keys.Return and pass through unchanged.
        If keyData = Keys.Return Then
            ' A focused button is left alone so that Enter still presses it.
            If Not TypeOf Me.ActiveControl Is Button Then
                procesado = True
                ' The queued Tab goes through normal focus handling, moving to the next control in
                ' tab order. Because the original Enter is consumed, for example a multiline text
                ' box gets no new line.
                SendKeys.Send("{TAB}")
            End If
        End If
        ' For every key other than a bare Enter on a non-button control, this returns False, so
        ' the key reaches the control unchanged.
        Return procesado
    End Function
End Class
