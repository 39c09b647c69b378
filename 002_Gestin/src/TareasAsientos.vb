' Declares the form's toolbar button, menu items and grid columns, together with the per-instance
' state it keeps, such as a DAO engine, autocomplete lists and a stored register number, and
' builds its controls through InitializeComponent when constructed.
Imports DAO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class TareasAsientos
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets Handles clauses on this form attach to each of these controls as soon as the
    ''' field is assigned; every one stays Nothing until InitializeComponent sets it.
    ''' </summary>
    Friend WithEvents _Tlb_Herramientas As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ChTodos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChTodosAct As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DGVCuenta As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DGVDetalle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVValor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVDebe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVHaber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVVto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVPlaza As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVEndosante As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVTitular As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVEndosable As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVBanco As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DGVGarante As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVTC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVDia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVModulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVTipo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVOp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVBaja As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVRegistro As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' A DAO engine is created once per form instance, and ReadOnly keeps the reference fixed after
    ''' construction.
    ''' </summary>
    ReadOnly Mdb As DBEngine = New DBEngineClass
    ''' <summary>
    ''' It is created at field initialization, so the field is never Nothing when the form's code
    ''' first reads it.
    ''' </summary>
    Dim MiFiltroN As New Declaraciones.DatosFiltrado
    Dim MiBusca As String
    Dim Columna As Integer = 0
    Dim Direccion As Byte = 0
    Dim Puntero As Short
    Dim Detalle As String
    Dim FechaPago As String
    Dim A As String
    Dim AnchoCol As Integer
    Dim NroRg As String
    Dim OldNroRg As String = "" ' MaskRg takes it back: Mono's masked box throws on Nothing, .NET's clears itself
    ''' <summary>
    ''' Each form instance starts with its own empty AutoCompleteStringCollection, and entries added
    ''' to one form's lists never appear in another form's lists.
    ''' </summary>
    Dim AutoCompleteGarante As New AutoCompleteStringCollection
    Dim AutoCompletePlaza As New AutoCompleteStringCollection
    Dim AutoCompleteEndosante As New AutoCompleteStringCollection
    Dim AutoCompleteDetalle As New AutoCompleteStringCollection
    ''' <summary>
    ''' Starts as True for every new form.
    ''' </summary>
    Dim ControlOption As Boolean = True

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this constructor, and no control field is
    ''' usable until InitializeComponent has returned.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
