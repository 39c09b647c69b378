' Holds the designer-managed half of a Windows Forms window. The constructor builds its controls
' through InitializeComponent, and Dispose releases the designer's component container. The fields
' declare the grid columns, a copy, cut, paste and delete-row context menu, toolbar items and an
' article search box; declaring them WithEvents lets handlers attach through Handles clauses. The
' last fields hold form-wide state: a DAO engine, three filter objects, search strings and three
' column-and-direction pairs.
Imports Gestión.Declaraciones

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class ZListas
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' InitializeComponent must run before any control field is used, because until then every
  ''' WithEvents field above is Nothing.
  ''' </summary>
  <System.Diagnostics.DebuggerNonUserCode()> _
  Public Sub New()
    InitializeComponent()
  End Sub

  'Form overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
    ' Components are released only on an explicit Dispose; when the finalizer passes False they
    ' are left alone.
    If Disposing Then
      ' components stays Nothing when the designer created no container-owned components, so this
      ' check avoids a null reference.
      If Not (components Is Nothing) Then
        components.Dispose()
      End If
    End If
    ' The base call runs in both paths, so the form still frees its own resources.
    MyBase.Dispose(Disposing)
  End Sub

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  Public WithEvents Command1 As System.Windows.Forms.Button
  Friend WithEvents DGVGUso As System.Windows.Forms.DataGridViewCheckBoxColumn
  Friend WithEvents DGVA2Detalle As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DGVA2Formula As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DGVA2Neto As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DGVA2Iva As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DGVA2Total As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
  Friend WithEvents CopiarTSM As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents CortarTSM As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents PegarTSM As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents EliminarFilaTSM As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents TsbExpande As System.Windows.Forms.ToolStripDropDownButton
  Friend WithEvents DGVACodigo As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DGVANombre As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DGVACosto As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DGVAMargen As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DGVAPrecio As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DGVAIVA As System.Windows.Forms.DataGridViewComboBoxColumn
  Friend WithEvents DGVAIIBB As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DGVACostoAd As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DGVACostoPorc As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DGVAUsa As System.Windows.Forms.DataGridViewCheckBoxColumn
  Friend WithEvents DGVAObs As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DGVAGrupo As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DGVAID As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents _Tlb_Herramientas As System.Windows.Forms.ToolStripDropDownButton
  Friend WithEvents ChEnUso As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents Tlb_AjustaValores As System.Windows.Forms.ToolStripButton
  Friend WithEvents TxBuscaArts As System.Windows.Forms.TextBox
  Friend WithEvents LbBuscaArts As System.Windows.Forms.Label

  ''' <summary>
  ''' ReadOnly keeps this one engine instance for the whole life of the form.
  ''' </summary>
  ReadOnly Mdb As New DAO.DBEngine
  Dim MiFiltroN As New DatosFiltrado, MiFiltroN1 As New DatosFiltrado, MiFiltroN2 As New DatosFiltrado
  Dim MiBusca As String, MiBusca1 As String, MiBusca2 As String
  Dim Filtros As String, FiltrosArt As String
  ''' <summary>
  ''' Each column-and-direction pair starts at 0 and 0, and a Byte direction can only hold 0 to 255.
  ''' </summary>
  Dim ColumnaL As Integer = 0, DireccionL As Byte = 0
  Dim ColumnaG As Integer = 0, DireccionG As Byte = 0
  Dim ColumnaA As Integer = 0, DireccionA As Byte = 0
End Class
