' Declares the fields of a Windows Forms form: its component container, tooltip and print
' component, an edit context menu, two sets of DataGridView columns, two OleDb data adapters with
' command builders, and a string field.
Imports DAO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class SueldosNovedades
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Components added to this IContainer are disposed together when the container is disposed.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As ToolTip
    Public PrintForm1 As Microsoft.VisualBasic.PowerPacks.Printing.PrintForm
    ''' <summary>
    ''' WithEvents lets handlers elsewhere in this partial class attach to these menu items through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents CopiarTSM As ToolStripMenuItem
    Friend WithEvents CortarTSM As ToolStripMenuItem
    Friend WithEvents PegarTSM As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents EliminarFilaTSM As ToolStripMenuItem
    ''' <summary>
    ''' The DGVN-prefixed columns form one column set, with name and novedad chosen from combo-box
    ''' lists. The DGV-prefixed columns below form a second set.
    ''' </summary>
    Friend WithEvents DGVNNombre As DataGridViewComboBoxColumn
    Friend WithEvents DGVNNovedad As DataGridViewComboBoxColumn
    Friend WithEvents DGVNDesde As DataGridViewTextBoxColumn
    Friend WithEvents DGVNHasta As DataGridViewTextBoxColumn
    Friend WithEvents DGVNDías As DataGridViewTextBoxColumn
    Friend WithEvents DGVNImporte As DataGridViewTextBoxColumn
    Friend WithEvents DGVNObs As DataGridViewTextBoxColumn
    Friend WithEvents DGVNID As DataGridViewTextBoxColumn
    Friend WithEvents DGVLegajo As DataGridViewTextBoxColumn
    Friend WithEvents DGVNombre As DataGridViewTextBoxColumn
    Friend WithEvents DGVCUIL As DataGridViewTextBoxColumn
    Friend WithEvents DGVIngreso As DataGridViewTextBoxColumn
    Friend WithEvents DGVEgreso As DataGridViewTextBoxColumn
    Friend WithEvents DGVDomicilio As DataGridViewTextBoxColumn
    Friend WithEvents DGVSucursal As DataGridViewTextBoxColumn
    Friend WithEvents DGVObs As DataGridViewTextBoxColumn
    Friend WithEvents DGVID As DataGridViewTextBoxColumn

    Dim Novedad As String
    ''' <summary>
    ''' An OleDbCommandBuilder generates insert, update and delete commands from the select command
    ''' of the adapter it is attached to.
    ''' </summary>
    Dim adaptador As OleDb.OleDbDataAdapter
    Dim constructor As OleDb.OleDbCommandBuilder
    Dim adaptadorL As OleDb.OleDbDataAdapter
    Dim constructorL As OleDb.OleDbCommandBuilder

End Class
