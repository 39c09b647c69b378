''' <summary>Control de Resumen de Compras</summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ResumenCompras
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every Friend WithEvents field here is reachable from any code in the same assembly.
    ''' Assigning a new object to one moves its Handles-clause event handlers to that object, and
    ''' assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents _Tlb_Impresion5 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' DGVComp columns are only references to column objects. A cell can hold any value type, but
    ''' it is edited as text, and its display follows the column's DefaultCellStyle.Format.
    ''' </summary>
    Friend WithEvents DGVCompDia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVCompImputacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVCompProveedor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVCompImputacion2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVCompNombreImp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVCompNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVCompNumero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVCompSucursal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVCompNeto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVCompTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' DGVPerc columns are a second, separate set of column references, distinct from the DGVComp
    ''' set.
    ''' </summary>
    Friend WithEvents DGVPercDia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVPercProveedor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVPercImputacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVPercNumero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVPercSucursal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVPercTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVPerCCuit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVPercBruto As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' This menu only opens for a control whose ContextMenuStrip property refers to it.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopiarTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CortarTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PegarTSM As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ToolStripMenuItem1 is a separator despite its name, so it raises no click events.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EliminarFilaTSM As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripSplitButton raises ButtonClick for its main face, while its arrow opens the
    ''' dropdown, so those two actions are handled separately.
    ''' </summary>
    Friend WithEvents _Tlb_Filtro As System.Windows.Forms.ToolStripSplitButton
    ''' <summary>
    ''' A ToolStripComboBox wraps a ComboBox, which its ComboBox property exposes for list and
    ''' selection work.
    ''' </summary>
    Friend WithEvents CbImp As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents CbSuc As System.Windows.Forms.ToolStripComboBox
    ''' <summary>
    ''' Unlike the split button, a ToolStripDropDownButton opens its dropdown on any click.
    ''' </summary>
    Friend WithEvents _Tlb_Herramientas As System.Windows.Forms.ToolStripDropDownButton
    ''' <summary>
    ''' A menu item's Checked state changes on click only when CheckOnClick is set; otherwise code
    ''' must set it.
    ''' </summary>
    Friend WithEvents ChAgrupaImp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChAgrupaSuc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ChAgrupaTipo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChAgrupaNro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChAgrupaAlícuotaDDJJ As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ChAgrupaJur As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ChAño As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ChAgrupaAlícuota As System.Windows.Forms.ToolStripMenuItem

    'Variables Para conectarnos a otras BD
    'Variables
    ''' <summary>
    ''' These start as Nothing. VB's = operator and Len treat Nothing as an empty string, but
    ''' calling a method such as .Length or .Trim on it throws.
    ''' </summary>
    Private MiBusca As String 'Variable de Busqueda
    ''' <summary>
    ''' Each form instance keeps its own copy of these strings, so two open forms do not share
    ''' search text.
    ''' </summary>
    Private MiBusca1 As String 'Variable de Busqueda
    Private MiBusca2 As String 'Variable de Busqueda
    Private MiBusca3 As String 'Variable de Busqueda
    Private Filtros As String 'Variable Filtros
    Private MiSql As String
    ''' <summary>
    ''' These four condition strings are separate fields, not an array, so code that picks one by
    ''' number must map each suffix itself.
    ''' </summary>
    Private UltimasCondiciones0 As String
    Private UltimasCondiciones1 As String
    Private UltimasCondiciones2 As String
    Private UltimasCondiciones3 As String
    'Variables Propias
End Class
