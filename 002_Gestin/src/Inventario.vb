' Declares the controls and private state of a Windows Forms window, as one part of a partial
' class that inherits from Form. Its grid columns form three sets, told apart by the prefixes 88,
' 89 and 90. They sit beside a context menu with copy, cut, paste and delete-row items, print menu
' items, and a drop-down of further menu items. The private fields at the end hold a DAO engine,
' two filter objects, and paired search, SQL and condition strings.
Imports DAO
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class Inventario
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Fields marked WithEvents connect any handler with a Handles clause when a control is
    ''' assigned to them, and they move that handler whenever the field is reassigned.
    ''' </summary>
    Friend WithEvents Cerrar As System.Windows.Forms.Button
    Friend WithEvents _Tlb_Impresion3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _Tlb_Impresion4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _Tlb_Impresion5 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' These are declared as separate column fields, so code can reach each column by name instead
    ''' of by index; OBS1 has no prefix but is declared within the 88 set.
    ''' </summary>
    Friend WithEvents DGV88modulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV88dia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV88vto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV88valor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV88detalle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV88garante As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV88ingreso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV88baja As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OBS1 As System.Windows.Forms.DataGridViewTextBoxColumn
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
    Friend WithEvents DGV90baja As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV90OBS1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV89modulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV89dia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV89vto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV89banco As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV89valor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV89detalle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV89ingreso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV89OBS1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    ''' <summary>
    ''' These four items, from copy through delete row, belong to ContextMenuStrip1, and the
    ''' separator field sits between them in declaration order.
    ''' </summary>
    Friend WithEvents CopiarTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CortarTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PegarTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EliminarFilaTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _Tlb_Herramientas As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ChBase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChCortes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChAgrupado As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChTodos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator

    ''' <summary>
    ''' Because it is ReadOnly, this DAO engine can be assigned only in its declaration or in a
    ''' constructor of this class, and never afterwards.
    ''' </summary>
    ReadOnly Mdb As DBEngine ' DAO
    ''' <summary>
    ''' Each form instance creates its own pair of filter objects when it is constructed, so one
    ''' open window never shares filter state with another.
    ''' </summary>
    Private MiFiltroN As New Declaraciones.DatosFiltrado, MiFiltroN1 As New Declaraciones.DatosFiltrado
    Private MiBusca As String, MiBusca1 As String, MiSql As String, MiSql1 As String
    ''' <summary>
    ''' Until code assigns them, FechaCorte holds Date's default of January 1 of year 1 and
    ''' SaldoInicial holds 0.
    ''' </summary>
    Private FechaCorte As Date, CuentaPago As String, SaldoInicial As Double
    ''' <summary>
    ''' Both strings start as Nothing, so code that reads them before the first assignment gets
    ''' Nothing.
    ''' </summary>
    Private UltimasCondiciones0 As String, UltimasCondiciones1 As String
End Class
