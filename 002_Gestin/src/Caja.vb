' Declares the controls and private state for a Windows Forms form, as one part of a partial
' class: toolbar search and print entries, a copy, cut, paste and delete-row context menu, a tools
' dropdown with a check item, and fields for amounts, filter and query text, a date, coordinates
' and a background worker. The Imports lets the unqualified BackgroundWorker type resolve.
Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class Caja
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring these WithEvents lets other parts of the class wire event handlers with Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents _Tlb_Busqueda1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _Tlb_Busqueda2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _Tlb_Impresion As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents _Tlb_Impresion0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _Tlb_Impresion1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _Tlb_Impresion2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _Tlb_Impresion3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _Tlb_Impresion4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _Tlb_Impresion5 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Its four menu entries are split by a separator before the row-delete entry.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopiarTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CortarTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PegarTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EliminarFilaTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _Tlb_Herramientas As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ChTodos As System.Windows.Forms.ToolStripMenuItem

    Private SaldoInicial As Double
    Private Ingresos, Egresos, Parcial As Double
    Private CuentaPago As String
    ''' <summary>
    ''' As a Byte, this field can only hold values from 0 to 255.
    ''' </summary>
    Private TipoCta As Byte
    Private MiBusca, MiBusca1 As String
    Private MiSql As String
    Private FiltroValores, FiltroValores1, FiltroValores2 As String
    Private FechaPlanilla As Date
    Private UltimasCondiciones0, UltimasCondiciones1 As String
    Private PreviousTab As Integer
    Private y1, x1, y2, x2 As Integer
    Private Cancelled As Boolean
    ''' <summary>
    ''' Events on this field can't use Handles because it isn't declared WithEvents, so handlers
    ''' need AddHandler.
    ''' </summary>
    Private BGWData As BackgroundWorker
End Class
