Imports DAO
Imports Gestión.Modulo
Imports DAO.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class Conciliación
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' This field is declared without WithEvents, so its events cannot be wired with Handles.
    ''' Because the class is Friend, Public still keeps the field visible only inside the assembly.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents fields are properties under the hood, so assigning a new item to one moves every
    ''' Handles clause bound to it onto the new item and off the old one.
    ''' </summary>
    Friend WithEvents _Tlb_Impresion0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _Tlb_Impresion1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _Tlb_Impresion2 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Despite its name, this field holds a ToolStripSeparator, which cannot be selected or
    ''' clicked, so it only divides the menu items on either side of it.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _Tlb_Impresion3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _Tlb_Impresion4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _Tlb_Impresion5 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The grid column fields are text box columns, so each cell is edited as text and is converted
    ''' to the column's ValueType only when one is set.
    ''' </summary>
    Friend WithEvents DGVCFecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVCVto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVResCModulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVResCDetalle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVCDebe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVCHaber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVCSaldo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVResCCuit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVResCSubdiario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Orden As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Obs As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Op As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The copy, cut, paste and delete-row items below only appear on controls whose
    ''' ContextMenuStrip property points to this strip.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopiarTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CortarTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PegarTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EliminarFilaTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Each BindingSource keeps its own current position and list, so two grids or sets of controls
    ''' bound to the two sources can move through separate data independently.
    ''' </summary>
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents BindingSource2 As System.Windows.Forms.BindingSource
    Friend WithEvents ChOcultaRef As System.Windows.Forms.CheckBox
    Friend WithEvents LbDif As System.Windows.Forms.Label
    Friend WithEvents DGVCFecha1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVCDia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVCDetalle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVCPL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVCPE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVCReferencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVCStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVCBanco As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LbDifT As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Detalle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVExtDebe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVExtHaber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVExtFecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVExtBanco As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVExtID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _Tlb_Herramientas As System.Windows.Forms.ToolStripDropDownButton
    ''' <summary>
    ''' These are ToolStripMenuItem objects, not CheckBox controls, so any on/off state lives in
    ''' their Checked property, which toggles by itself on click only when CheckOnClick is set.
    ''' </summary>
    Friend WithEvents ChTodos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChAgrupado As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChDiferidos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChMonedaE As System.Windows.Forms.ToolStripMenuItem

#Region "Prosverbos"
    Private TipoCta As String
    Private CuentaPago As String
    ''' <summary>
    ''' Double stores amounts in binary floating point, so a running balance built from it can
    ''' differ from the exact decimal total in its last digits, and an exact comparison with zero
    ''' can miss small leftovers.
    ''' </summary>
    Private SaldoInicial As Double
    ''' <summary>
    ''' In VB.NET the single As String at the end of the line types every name before it, so
    ''' MiBusca, MiBusca1, MiBusca2 and MiSql are all Strings rather than Object.
    ''' </summary>
    Private MiBusca, MiBusca1, MiBusca2, MiSql As String
    ''' <summary>
    ''' Byte holds values from 0 to 255, and assigning a value outside that range raises an
    ''' OverflowException unless integer overflow checks are turned off for the project.
    ''' </summary>
    Private Avisar As Byte 'Aviza de cambios
    ''' <summary>
    ''' These come in matching sets suffixed 0, 1 and 2, so a change to one suffix usually needs the
    ''' same change to the other two.
    ''' </summary>
    Private UltimasCondiciones0, UltimasCondiciones1, UltimasCondiciones2, UltimoSql0, UltimoSql1, UltimoSql2 As String
    ''' <summary>
    ''' Integers start at zero, so code reading these before assigning them gets 0, not an error.
    ''' </summary>
    Private y1, x1, y2, x2, C5 As Integer
    ''' <summary>
    ''' Strings start as Nothing, not as an empty string, until first assigned.
    ''' </summary>
    Private C1, C2, C3, C4 As String
    ''' <summary>
    ''' Starts as False when the form is created and keeps that value until code assigns it.
    ''' </summary>
    Private Cancelled As Boolean
    ''' <summary>
    ''' Declared without WithEvents, so its events cannot use Handles and must be attached with
    ''' AddHandler. DoWork runs off the UI thread, so controls must only be touched from
    ''' ProgressChanged or RunWorkerCompleted.
    ''' </summary>
    Private BGWData As System.ComponentModel.BackgroundWorker
#End Region

End Class
