' Declares the controls of a Windows Forms dialog: a cobrador combo box, a value box, a masked
' value box, four numbered retention text boxes, and a grid of nine text columns with a copy, cut,
' paste and delete-row context menu. The form also holds a DAO database engine and two
' autocomplete string collections, all created as the form is constructed. Dispose releases the
' component container and then lets the base form release the rest.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class ZOrdencobro
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Managed components are released only on explicit disposal (Disposing True), not on the
        ' finalizer path.
        If Disposing Then
            ' The container can be Nothing, and this check keeps Dispose from throwing in that
            ' case.
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        ' This runs on both paths, so the base form always releases its handle and child controls.
        MyBase.Dispose(Disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Without WithEvents, no Handles clause can bind to this tooltip's events.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Cancela As System.Windows.Forms.Button
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Frame90 As System.Windows.Forms.Panel
    Public WithEvents CbCobrador As System.Windows.Forms.ComboBox
    Public WithEvents LbValor As System.Windows.Forms.TextBox
    Public WithEvents TxRetIva_0 As System.Windows.Forms.TextBox
    Public WithEvents TxRetIva_3 As System.Windows.Forms.TextBox
    Public WithEvents TxRetIva_2 As System.Windows.Forms.TextBox
    Public WithEvents TxRetIva_1 As System.Windows.Forms.TextBox
    Public WithEvents LbVuelto As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents MaskValor As System.Windows.Forms.MaskedTextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DGV90 As System.Windows.Forms.DataGridView
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopiarTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CortarTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PegarTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EliminarFilaTSM As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Each grid column has its own field, so code can reach a column directly rather than by
    ''' index.
    ''' </summary>
    Friend WithEvents dgv90vto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV90valor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV90detalle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV90plaza As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV90endosante As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV90titular As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV90endosable As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV90ingreso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV90Imputacion As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Field initializers run before the constructor body, so this engine exists before
    ''' InitializeComponent. ReadOnly keeps the reference from being replaced afterwards.
    ''' </summary>
    Private ReadOnly Mdb As New DAO.DBEngine
    ''' <summary>
    ''' These collections start empty. One takes effect only after it is assigned as a text box's
    ''' AutoCompleteCustomSource.
    ''' </summary>
    Private AutoCompleteDetalle As New System.Windows.Forms.AutoCompleteStringCollection
    Private AutoCompletePlaza As New System.Windows.Forms.AutoCompleteStringCollection

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
