<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StockCargaConsulta
    Inherits System.Windows.Forms.Form
#Region "Código generado por el Diseñador de Windows Forms "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()
    End Sub
    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Lb1_1 As System.Windows.Forms.TextBox
    Public WithEvents Lb1_0 As System.Windows.Forms.TextBox
    Public WithEvents Command1 As System.Windows.Forms.Button
    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse utilizando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Lb1_1 = New System.Windows.Forms.TextBox()
        Me.Lb1_0 = New System.Windows.Forms.TextBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Tlb = New System.Windows.Forms.ToolStrip()
        Me._Tlb_A = New System.Windows.Forms.ToolStripButton()
        Me._Tlb_M = New System.Windows.Forms.ToolStripButton()
        Me._Tlb_B = New System.Windows.Forms.ToolStripButton()
        Me._Tlb_Button4 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tlb_Info = New System.Windows.Forms.ToolStripSplitButton()
        Me._Tlb_Info0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._Tlb_Info1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tlb_Filtro = New System.Windows.Forms.ToolStripButton()
        Me._Tlb_Busqueda = New System.Windows.Forms.ToolStripSplitButton()
        Me._Tlb_Busqueda0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._Tlb_Busqueda1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tlb_Busqueda2 = New System.Windows.Forms.ToolStripMenuItem()
        Me._Tlb_Button10 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tlb_Impresion = New System.Windows.Forms.ToolStripSplitButton()
        Me._Tlb_Impresion0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._Tlb_Impresion1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._Tlb_Impresion2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tlb_Impresion3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tlb_Impresion4 = New System.Windows.Forms.ToolStripMenuItem()
        Me._Tlb_Impresion5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tlb_Herramientas = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ChTodos = New System.Windows.Forms.ToolStripMenuItem()
        Me._Tlb_Button14 = New System.Windows.Forms.ToolStripSeparator()
        Me.CbTipo = New System.Windows.Forms.ToolStripComboBox()
        Me.StB = New System.Windows.Forms.StatusStrip()
        Me._StB_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StB_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StB_Panel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.DGVCuit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVProveedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVNumero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVArts = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVControl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVTipo_compr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVNroFact = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVFechaFact = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopiarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.CortarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.PegarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.EliminarFilaTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.PicLoading = New System.Windows.Forms.PictureBox()
        Me._Tlb_C = New System.Windows.Forms.ToolStripButton()
        Me.Tlb.SuspendLayout()
        Me.StB.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.PicLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'Lb1_1
        '
        Me.Lb1_1.AcceptsReturn = True
        Me.Lb1_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lb1_1.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lb1_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1_1.Location = New System.Drawing.Point(418, 401)
        Me.Lb1_1.MaxLength = 0
        Me.Lb1_1.Name = "Lb1_1"
        Me.Lb1_1.ReadOnly = True
        Me.Lb1_1.Size = New System.Drawing.Size(55, 18)
        Me.Lb1_1.TabIndex = 7
        Me.Lb1_1.TabStop = False
        Me.Lb1_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lb1_0
        '
        Me.Lb1_0.AcceptsReturn = True
        Me.Lb1_0.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lb1_0.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lb1_0.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1_0.Location = New System.Drawing.Point(388, 401)
        Me.Lb1_0.MaxLength = 0
        Me.Lb1_0.Name = "Lb1_0"
        Me.Lb1_0.ReadOnly = True
        Me.Lb1_0.Size = New System.Drawing.Size(30, 18)
        Me.Lb1_0.TabIndex = 6
        Me.Lb1_0.TabStop = False
        Me.Lb1_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(110, 148)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(29, 17)
        Me.Command1.TabIndex = 1
        Me.Command1.TabStop = False
        Me.Command1.Text = "Command1"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'Tlb
        '
        Me.Tlb.AutoSize = False
        Me.Tlb.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Tlb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._Tlb_A, Me._Tlb_C, Me._Tlb_M, Me._Tlb_B, Me._Tlb_Button4, Me._Tlb_Info, Me.ToolStripSeparator1, Me._Tlb_Filtro, Me._Tlb_Busqueda, Me._Tlb_Button10, Me._Tlb_Impresion, Me.ToolStripSeparator2, Me._Tlb_Herramientas, Me._Tlb_Button14, Me.CbTipo})
        Me.Tlb.Location = New System.Drawing.Point(0, 0)
        Me.Tlb.Name = "Tlb"
        Me.Tlb.Size = New System.Drawing.Size(578, 25)
        Me.Tlb.TabIndex = 8
        '
        '_Tlb_A
        '
        Me._Tlb_A.AutoSize = False
        Me._Tlb_A.Image = My.Resources.Resources.Add
        Me._Tlb_A.Name = "_Tlb_A"
        Me._Tlb_A.Size = New System.Drawing.Size(23, 22)
        Me._Tlb_A.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._Tlb_A.ToolTipText = "Incorpora un registro"
        '
        '_Tlb_M
        '
        Me._Tlb_M.AutoSize = False
        Me._Tlb_M.Image = My.Resources.Resources.Modificar
        Me._Tlb_M.Name = "_Tlb_M"
        Me._Tlb_M.Size = New System.Drawing.Size(23, 22)
        Me._Tlb_M.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._Tlb_M.ToolTipText = "Modifica un registro"
        '
        '_Tlb_B
        '
        Me._Tlb_B.AutoSize = False
        Me._Tlb_B.Image = My.Resources.Resources.Eliminar
        Me._Tlb_B.Name = "_Tlb_B"
        Me._Tlb_B.Size = New System.Drawing.Size(23, 22)
        Me._Tlb_B.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._Tlb_B.ToolTipText = "Elimina un registro"
        '
        '_Tlb_Button4
        '
        Me._Tlb_Button4.AutoSize = False
        Me._Tlb_Button4.Name = "_Tlb_Button4"
        Me._Tlb_Button4.Size = New System.Drawing.Size(6, 25)
        '
        '_Tlb_Info
        '
        Me._Tlb_Info.AutoSize = False
        Me._Tlb_Info.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._Tlb_Info.DropDownButtonWidth = 13
        Me._Tlb_Info.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._Tlb_Info0, Me._Tlb_Info1})
        Me._Tlb_Info.Image = My.Resources.Resources.Info
        Me._Tlb_Info.Name = "_Tlb_Info"
        Me._Tlb_Info.Size = New System.Drawing.Size(34, 22)
        Me._Tlb_Info.Text = "ToolStripSplitButton1"
        Me._Tlb_Info.ToolTipText = "Información del movimiento seleccionado"
        '
        '_Tlb_Info0
        '
        Me._Tlb_Info0.Image = My.Resources.Resources.Info
        Me._Tlb_Info0.Name = "_Tlb_Info0"
        Me._Tlb_Info0.Size = New System.Drawing.Size(226, 22)
        Me._Tlb_Info0.Text = "Información del movimiento"
        Me._Tlb_Info0.ToolTipText = "Información del movimiento seleccionado"
        '
        '_Tlb_Info1
        '
        Me._Tlb_Info1.Image = My.Resources.Resources.Info2
        Me._Tlb_Info1.Name = "_Tlb_Info1"
        Me._Tlb_Info1.Size = New System.Drawing.Size(226, 22)
        Me._Tlb_Info1.Text = "Otra información vinculada"
        Me._Tlb_Info1.ToolTipText = "Información complementaria del movimiento seleccionado"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.AutoSize = False
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        '_Tlb_Filtro
        '
        Me._Tlb_Filtro.AutoSize = False
        Me._Tlb_Filtro.Image = My.Resources.Resources.Filtrar
        Me._Tlb_Filtro.Name = "_Tlb_Filtro"
        Me._Tlb_Filtro.Size = New System.Drawing.Size(23, 22)
        Me._Tlb_Filtro.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._Tlb_Filtro.ToolTipText = "Filtro de datos"
        '
        '_Tlb_Busqueda
        '
        Me._Tlb_Busqueda.AutoSize = False
        Me._Tlb_Busqueda.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._Tlb_Busqueda.DropDownButtonWidth = 13
        Me._Tlb_Busqueda.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._Tlb_Busqueda0, Me._Tlb_Busqueda1, Me.ToolStripMenuItem4, Me._Tlb_Busqueda2})
        Me._Tlb_Busqueda.Image = My.Resources.Resources.Buscar
        Me._Tlb_Busqueda.Name = "_Tlb_Busqueda"
        Me._Tlb_Busqueda.Size = New System.Drawing.Size(34, 22)
        Me._Tlb_Busqueda.ToolTipText = "Búsqueda de registros (Ctrl+F)"
        '
        '_Tlb_Busqueda0
        '
        Me._Tlb_Busqueda0.Image = My.Resources.Resources.Buscar
        Me._Tlb_Busqueda0.Name = "_Tlb_Busqueda0"
        Me._Tlb_Busqueda0.Size = New System.Drawing.Size(203, 22)
        Me._Tlb_Busqueda0.Text = "Búsqueda de datos"
        Me._Tlb_Busqueda0.ToolTipText = "Búsqueda de registros (Ctrl+F)"
        '
        '_Tlb_Busqueda1
        '
        Me._Tlb_Busqueda1.Enabled = False
        Me._Tlb_Busqueda1.Image = My.Resources.Resources.Buscar2
        Me._Tlb_Busqueda1.Name = "_Tlb_Busqueda1"
        Me._Tlb_Busqueda1.Size = New System.Drawing.Size(203, 22)
        Me._Tlb_Busqueda1.Text = "Repetir última búsqueda"
        Me._Tlb_Busqueda1.ToolTipText = "Repite la última búsqueda (Ctrl+G)"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(200, 6)
        Me.ToolStripMenuItem4.Visible = False
        '
        '_Tlb_Busqueda2
        '
        Me._Tlb_Busqueda2.Enabled = False
        Me._Tlb_Busqueda2.Name = "_Tlb_Busqueda2"
        Me._Tlb_Busqueda2.Size = New System.Drawing.Size(203, 22)
        Me._Tlb_Busqueda2.Text = "Busqueda activa"
        Me._Tlb_Busqueda2.Visible = False
        '
        '_Tlb_Button10
        '
        Me._Tlb_Button10.AutoSize = False
        Me._Tlb_Button10.Name = "_Tlb_Button10"
        Me._Tlb_Button10.Size = New System.Drawing.Size(6, 25)
        '
        '_Tlb_Impresion
        '
        Me._Tlb_Impresion.AutoSize = False
        Me._Tlb_Impresion.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._Tlb_Impresion.DropDownButtonWidth = 13
        Me._Tlb_Impresion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._Tlb_Impresion0, Me._Tlb_Impresion1, Me._Tlb_Impresion2, Me.ToolStripMenuItem2, Me._Tlb_Impresion3, Me.ToolStripMenuItem3, Me._Tlb_Impresion4, Me._Tlb_Impresion5})
        Me._Tlb_Impresion.Image = My.Resources.Resources.Vista_previa
        Me._Tlb_Impresion.Name = "_Tlb_Impresion"
        Me._Tlb_Impresion.Size = New System.Drawing.Size(34, 22)
        Me._Tlb_Impresion.ToolTipText = "Vista previa del reporte"
        '
        '_Tlb_Impresion0
        '
        Me._Tlb_Impresion0.Image = My.Resources.Resources.Vista_previa
        Me._Tlb_Impresion0.Name = "_Tlb_Impresion0"
        Me._Tlb_Impresion0.Size = New System.Drawing.Size(208, 22)
        Me._Tlb_Impresion0.Text = "Reporte a vista preliminar"
        Me._Tlb_Impresion0.ToolTipText = "Vista previa del reporte"
        '
        '_Tlb_Impresion1
        '
        Me._Tlb_Impresion1.Image = My.Resources.Resources.Imprimir
        Me._Tlb_Impresion1.Name = "_Tlb_Impresion1"
        Me._Tlb_Impresion1.Size = New System.Drawing.Size(208, 22)
        Me._Tlb_Impresion1.Text = "Reporte a impresora"
        Me._Tlb_Impresion1.ToolTipText = "Impresión directa en impresora predeterminada"
        '
        '_Tlb_Impresion2
        '
        Me._Tlb_Impresion2.Image = My.Resources.Resources.Acrobat
        Me._Tlb_Impresion2.Name = "_Tlb_Impresion2"
        Me._Tlb_Impresion2.Size = New System.Drawing.Size(208, 22)
        Me._Tlb_Impresion2.Text = "Reporte a escritorio (PDF)"
        Me._Tlb_Impresion2.ToolTipText = "Exporta el reporte al escritorio (formato PDF)"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(205, 6)
        '
        '_Tlb_Impresion3
        '
        Me._Tlb_Impresion3.Image = My.Resources.Resources.Excel
        Me._Tlb_Impresion3.Name = "_Tlb_Impresion3"
        Me._Tlb_Impresion3.Size = New System.Drawing.Size(208, 22)
        Me._Tlb_Impresion3.Text = "Grilla a Excel"
        Me._Tlb_Impresion3.ToolTipText = "Exporta la grilla al portapapeles (formato Excel)"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(205, 6)
        '
        '_Tlb_Impresion4
        '
        Me._Tlb_Impresion4.Image = My.Resources.Resources.Camera
        Me._Tlb_Impresion4.Name = "_Tlb_Impresion4"
        Me._Tlb_Impresion4.Size = New System.Drawing.Size(208, 22)
        Me._Tlb_Impresion4.Text = "Pantalla a portapapeles"
        Me._Tlb_Impresion4.ToolTipText = "Copia la pantalla en el portapapeles"
        '
        '_Tlb_Impresion5
        '
        Me._Tlb_Impresion5.Image = My.Resources.Resources.Edita_Factura
        Me._Tlb_Impresion5.Name = "_Tlb_Impresion5"
        Me._Tlb_Impresion5.Size = New System.Drawing.Size(208, 22)
        Me._Tlb_Impresion5.Text = "Pantalla a impresora"
        Me._Tlb_Impresion5.ToolTipText = "Imprime la pantalla"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.AutoSize = False
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        '_Tlb_Herramientas
        '
        Me._Tlb_Herramientas.AutoSize = False
        Me._Tlb_Herramientas.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._Tlb_Herramientas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChTodos})
        Me._Tlb_Herramientas.Image = My.Resources.Resources.MoreOptions
        Me._Tlb_Herramientas.Name = "_Tlb_Herramientas"
        Me._Tlb_Herramientas.Size = New System.Drawing.Size(32, 22)
        Me._Tlb_Herramientas.ToolTipText = "Opciones adicionales del proceso"
        '
        'ChTodos
        '
        Me.ChTodos.CheckOnClick = True
        Me.ChTodos.Name = "ChTodos"
        Me.ChTodos.Size = New System.Drawing.Size(304, 22)
        Me.ChTodos.Text = "Mostrar movimientos de todos los períodos"
        Me.ChTodos.ToolTipText = "Active esta opción para mostrar todos los movimientos" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "registrados en su sistema, sin import" & _
            "ar el período" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "activo en el que se encuentran." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        '_Tlb_Button14
        '
        Me._Tlb_Button14.AutoSize = False
        Me._Tlb_Button14.Name = "_Tlb_Button14"
        Me._Tlb_Button14.Size = New System.Drawing.Size(6, 25)
        '
        'CbTipo
        '
        Me.CbTipo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CbTipo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbTipo.AutoSize = False
        Me.CbTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbTipo.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbTipo.Items.AddRange(New Object() {"Ajustes manuales", "Remitos por COMPRAS", "Remitos por VENTAS", "Remitos INTERNOS"})
        Me.CbTipo.Name = "CbTipo"
        Me.CbTipo.Size = New System.Drawing.Size(200, 20)
        '
        'StB
        '
        Me.StB.AutoSize = False
        Me.StB.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StB.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._StB_Panel1, Me._StB_Panel2, Me._StB_Panel3})
        Me.StB.Location = New System.Drawing.Point(0, 421)
        Me.StB.Name = "StB"
        Me.StB.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StB.ShowItemToolTips = True
        Me.StB.Size = New System.Drawing.Size(578, 17)
        Me.StB.TabIndex = 36
        '
        '_StB_Panel1
        '
        Me._StB_Panel1.AutoSize = False
        Me._StB_Panel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._StB_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._StB_Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me._StB_Panel1.Name = "_StB_Panel1"
        Me._StB_Panel1.Size = New System.Drawing.Size(399, 17)
        Me._StB_Panel1.Spring = True
        Me._StB_Panel1.Text = "Filtro: Todos los registros"
        Me._StB_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_StB_Panel2
        '
        Me._StB_Panel2.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._StB_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._StB_Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me._StB_Panel2.Name = "_StB_Panel2"
        Me._StB_Panel2.Size = New System.Drawing.Size(160, 17)
        Me._StB_Panel2.Text = "Orden: Periodo - Plan (desdendente)"
        '
        '_StB_Panel3
        '
        Me._StB_Panel3.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._StB_Panel3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._StB_Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me._StB_Panel3.Name = "_StB_Panel3"
        Me._StB_Panel3.Size = New System.Drawing.Size(4, 17)
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.AllowUserToOrderColumns = True
        Me.DGV.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.DGV.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGV.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.DGV.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DGV.ColumnHeadersHeight = 19
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGVCuit, Me.DGVProveedor, Me.DGVNumero, Me.DGVFecha, Me.DGVArts, Me.DGVControl, Me.DGVTipo_compr, Me.DGVNroFact, Me.DGVFechaFact})
        Me.DGV.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGV.Location = New System.Drawing.Point(0, 28)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.RowHeadersVisible = False
        Me.DGV.RowHeadersWidth = 25
        Me.DGV.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGV.RowTemplate.Height = 14
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGV.Size = New System.Drawing.Size(578, 373)
        Me.DGV.StandardTab = True
        Me.DGV.TabIndex = 56
        '
        'DGVCuit
        '
        Me.DGVCuit.DataPropertyName = "cuit"
        Me.DGVCuit.HeaderText = "C.U.I.T."
        Me.DGVCuit.Name = "DGVCuit"
        Me.DGVCuit.ReadOnly = True
        Me.DGVCuit.Visible = False
        Me.DGVCuit.Width = 73
        '
        'DGVProveedor
        '
        Me.DGVProveedor.DataPropertyName = "proveedor"
        Me.DGVProveedor.HeaderText = "Nombre o razón social"
        Me.DGVProveedor.Name = "DGVProveedor"
        Me.DGVProveedor.ReadOnly = True
        Me.DGVProveedor.Width = 180
        '
        'DGVNumero
        '
        Me.DGVNumero.DataPropertyName = "numero"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVNumero.DefaultCellStyle = DataGridViewCellStyle3
        Me.DGVNumero.HeaderText = "Nº Remito"
        Me.DGVNumero.Name = "DGVNumero"
        Me.DGVNumero.ReadOnly = True
        Me.DGVNumero.Width = 78
        '
        'DGVFecha
        '
        Me.DGVFecha.DataPropertyName = "fecha"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Format = "d"
        Me.DGVFecha.DefaultCellStyle = DataGridViewCellStyle4
        Me.DGVFecha.HeaderText = "Fecha"
        Me.DGVFecha.Name = "DGVFecha"
        Me.DGVFecha.ReadOnly = True
        Me.DGVFecha.Width = 60
        '
        'DGVArts
        '
        Me.DGVArts.DataPropertyName = "arts"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVArts.DefaultCellStyle = DataGridViewCellStyle5
        Me.DGVArts.HeaderText = "Arts."
        Me.DGVArts.Name = "DGVArts"
        Me.DGVArts.ReadOnly = True
        Me.DGVArts.Width = 33
        '
        'DGVControl
        '
        Me.DGVControl.DataPropertyName = "control"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "F3"
        Me.DGVControl.DefaultCellStyle = DataGridViewCellStyle6
        Me.DGVControl.HeaderText = "Control"
        Me.DGVControl.Name = "DGVControl"
        Me.DGVControl.ReadOnly = True
        Me.DGVControl.Width = 55
        '
        'DGVTipo_compr
        '
        Me.DGVTipo_compr.DataPropertyName = "tipo_compr"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVTipo_compr.DefaultCellStyle = DataGridViewCellStyle7
        Me.DGVTipo_compr.HeaderText = "Tº (tipo de comprobante)"
        Me.DGVTipo_compr.Name = "DGVTipo_compr"
        Me.DGVTipo_compr.ReadOnly = True
        Me.DGVTipo_compr.Width = 21
        '
        'DGVNroFact
        '
        Me.DGVNroFact.DataPropertyName = "nrofact"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVNroFact.DefaultCellStyle = DataGridViewCellStyle8
        Me.DGVNroFact.HeaderText = "Nº Factura"
        Me.DGVNroFact.Name = "DGVNroFact"
        Me.DGVNroFact.ReadOnly = True
        Me.DGVNroFact.Width = 73
        '
        'DGVFechaFact
        '
        Me.DGVFechaFact.DataPropertyName = "fechafact"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVFechaFact.DefaultCellStyle = DataGridViewCellStyle9
        Me.DGVFechaFact.HeaderText = "Fecha F/."
        Me.DGVFechaFact.Name = "DGVFechaFact"
        Me.DGVFechaFact.ReadOnly = True
        Me.DGVFechaFact.Width = 60
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopiarTSM, Me.CortarTSM, Me.PegarTSM, Me.ToolStripMenuItem1, Me.EliminarFilaTSM})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(137, 98)
        '
        'CopiarTSM
        '
        Me.CopiarTSM.Image = My.Resources.Resources.Copiar
        Me.CopiarTSM.Name = "CopiarTSM"
        Me.CopiarTSM.Size = New System.Drawing.Size(136, 22)
        Me.CopiarTSM.Text = "Copiar"
        '
        'CortarTSM
        '
        Me.CortarTSM.Image = My.Resources.Resources.Cut
        Me.CortarTSM.Name = "CortarTSM"
        Me.CortarTSM.Size = New System.Drawing.Size(136, 22)
        Me.CortarTSM.Text = "Cortar"
        '
        'PegarTSM
        '
        Me.PegarTSM.Image = My.Resources.Resources.Paste
        Me.PegarTSM.Name = "PegarTSM"
        Me.PegarTSM.Size = New System.Drawing.Size(136, 22)
        Me.PegarTSM.Text = "Pegar"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(133, 6)
        '
        'EliminarFilaTSM
        '
        Me.EliminarFilaTSM.Image = My.Resources.Resources.Row_
        Me.EliminarFilaTSM.Name = "EliminarFilaTSM"
        Me.EliminarFilaTSM.Size = New System.Drawing.Size(136, 22)
        Me.EliminarFilaTSM.Text = "Eliminar fila"
        '
        'PicLoading
        '
        Me.PicLoading.Location = New System.Drawing.Point(251, 132)
        Me.PicLoading.Name = "PicLoading"
        Me.PicLoading.Size = New System.Drawing.Size(57, 47)
        Me.PicLoading.TabIndex = 57
        Me.PicLoading.TabStop = False
        Me.PicLoading.Visible = False
        '
        '_Tlb_C
        '
        Me._Tlb_C.AutoSize = False
        Me._Tlb_C.Image = My.Resources.Resources.Copiar
        Me._Tlb_C.Name = "_Tlb_C"
        Me._Tlb_C.Size = New System.Drawing.Size(23, 22)
        Me._Tlb_C.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._Tlb_C.ToolTipText = "Copia un registro"
        '
        'StockCargaConsulta
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Command1
        Me.ClientSize = New System.Drawing.Size(578, 438)
        Me.Controls.Add(Me.PicLoading)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.StB)
        Me.Controls.Add(Me.Tlb)
        Me.Controls.Add(Me.Lb1_1)
        Me.Controls.Add(Me.Lb1_0)
        Me.Controls.Add(Me.Command1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 19)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(470, 260)
        Me.Name = "StockCargaConsulta"
        Me.Opacity = 0.99R
        Me.ShowInTaskbar = False
        Me.Text = "Modificación y consulta de movimientos de stock"
        Me.Tlb.ResumeLayout(False)
        Me.Tlb.PerformLayout()
        Me.StB.ResumeLayout(False)
        Me.StB.PerformLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.PicLoading, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Tlb As System.Windows.Forms.ToolStrip
    Public WithEvents _Tlb_A As System.Windows.Forms.ToolStripButton
    Public WithEvents _Tlb_M As System.Windows.Forms.ToolStripButton
    Public WithEvents _Tlb_B As System.Windows.Forms.ToolStripButton
    Public WithEvents _Tlb_Button4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _Tlb_Button10 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _Tlb_Button14 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents StB As System.Windows.Forms.StatusStrip
    Public WithEvents _StB_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _StB_Panel2 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _StB_Panel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents DGVCuit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVProveedor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVNumero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVFecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVArts As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVControl As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVTipo_compr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVNroFact As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVFechaFact As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _Tlb_Info As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents _Tlb_Info0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _Tlb_Info1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _Tlb_Busqueda As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents _Tlb_Busqueda0 As System.Windows.Forms.ToolStripMenuItem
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
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopiarTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CortarTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PegarTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EliminarFilaTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PicLoading As System.Windows.Forms.PictureBox
    Public WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _Tlb_Herramientas As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ChTodos As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _Tlb_Filtro As System.Windows.Forms.ToolStripButton
    Friend WithEvents CbTipo As System.Windows.Forms.ToolStripComboBox
    Public WithEvents _Tlb_C As System.Windows.Forms.ToolStripButton
#End Region
End Class
