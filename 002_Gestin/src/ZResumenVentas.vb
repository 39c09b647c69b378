' Declares part of a Windows Forms class, giving the other parts of the class shared access to a
' button, grid text columns, a menu item, a DAO engine, five filter objects, and search, condition
' and SQL strings.
Imports Gestión.Declaraciones
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.String
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class ZResumenVentas
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the class attach event handlers to these
    ''' controls and columns.
    ''' </summary>
    Friend WithEvents Command1 As System.Windows.Forms.Button
    Friend WithEvents DGVCompImputacion2 As DataGridViewTextBoxColumn
    Friend WithEvents DGVCompNombreImp As DataGridViewTextBoxColumn
    Friend WithEvents DGVCompNombre As DataGridViewTextBoxColumn
    Friend WithEvents DGVCompNumero As DataGridViewTextBoxColumn
    Friend WithEvents DGVCompSucursal As DataGridViewTextBoxColumn
    Friend WithEvents DGVCompNeto As DataGridViewTextBoxColumn
    Friend WithEvents DGVCompTotal As DataGridViewTextBoxColumn
    Friend WithEvents DGVCompCUIT As DataGridViewTextBoxColumn
    Friend WithEvents DGVCompBruto As DataGridViewTextBoxColumn
    Friend WithEvents ChAgrupaActividadIIBB As ToolStripMenuItem

    ''' <summary>
    ''' ReadOnly means it can be set only in an initializer or constructor, so it cannot be
    ''' reassigned after construction.
    ''' </summary>
    Private ReadOnly Mdb As DAO.DBEngine
    ''' <summary>
    ''' As New with several names gives each variable its own DatosFiltrado instance, not one shared
    ''' object.
    ''' </summary>
    Private MiFiltroN, MiFiltroN1, MiFiltroN2, MiFiltroN3, MiFiltroN4 As New DatosFiltrado
    ''' <summary>
    ''' Strings left unassigned start as Nothing, not as empty strings.
    ''' </summary>
    Private MiBusca, MiBusca1, MiBusca2, MiBusca3, MiBusca4 As String
    Private Filtros, Filtro1, UltimasCondiciones0, UltimasCondiciones1, UltimasCondiciones2, UltimasCondiciones3, UltimasCondiciones4 As String
    Private MiSql, TxAux As String
    Private Columna As Integer
    ''' <summary>
    ''' Byte holds only 0 to 255, so assigning a value outside that range throws an
    ''' OverflowException.
    ''' </summary>
    Private Direccion As Byte
    ''' <summary>
    ''' Starts True, so the first grouping option chosen already regroups the grid.
    ''' </summary>
    Private ControlOption As Boolean = True
End Class
