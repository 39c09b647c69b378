' Declares the controls and working fields of one part of the ZIvaventas form, which all its
' members share: toolbar buttons and menu items, a set of text columns for a data grid, filter and
' sort holders, a fixed string array, four integers, a cancel flag and a background worker.
Imports System.Net.Mail
Imports System.Drawing.Bitmap
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Security.Cryptography
Imports System.Data.SqlClient.SqlConnection
Imports System.Data.Common

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class ZIvaventas
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' This field is Public, unlike the Friend controls below, so any code holding a reference to
    ''' the form can reach it, not only code in the same assembly.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Because these fields are declared WithEvents, methods can attach to their events with
    ''' Handles clauses, and assigning a new object to one of these fields moves those handlers to
    ''' it.
    ''' </summary>
    Friend WithEvents ChTodos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TlbRemitir As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbFacturar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Each grid column is its own field, so code can refer to a column by name instead of by its
    ''' position in the grid.
    ''' </summary>
    Friend WithEvents DGVDia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVProveedor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVTipoCompr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVNumero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVImputacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVSucursal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVVende As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVNeto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVIvaRI As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVIvaPerc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVIBPerc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVGcPerc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVOtrosPerc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVBruto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVCuotas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVGracia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVLapso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVMoneda As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVC1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVNetoME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVBrutoME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVCuit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVCAE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVVTOCAE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVFactura As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVSubdiario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVDescCl As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVDescOp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ChAño As System.Windows.Forms.ToolStripMenuItem
    '
    'BASE DE DATOS MDB CON DAO
    Private ReadOnly Mdb As DAO.DBEngine
    '
    Dim MiFiltroN As New Declaraciones.DatosFiltrado
    '
    Dim MiBusca As String
    ''' <summary>
    ''' Dim at class level makes these fields Private, and each String starts as Nothing, not as an
    ''' empty string, until something assigns it.
    ''' </summary>
    Dim Filtros As String
    Dim MiSql As String
    Dim Columna As Integer
    ''' <summary>
    ''' As a Byte, this field only holds values from 0 to 255, and like Columna it starts at 0.
    ''' </summary>
    Dim Direccion As Byte
    '
    Private ReadOnly MiMatrizRECE(99) As String
    Dim y1 As Integer
    Dim x1 As Integer
    Dim y2 As Integer
    Dim x2 As Integer
    ''' <summary>
    ''' Starts as False.
    ''' </summary>
    Dim Cancelled As Boolean
    ''' <summary>
    ''' This field has no WithEvents, so its events cannot use Handles clauses and need AddHandler;
    ''' it stays Nothing until an instance is assigned.
    ''' </summary>
    Dim BGWData As System.ComponentModel.BackgroundWorker
    '
End Class
