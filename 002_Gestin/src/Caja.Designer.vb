Partial Class Caja
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Tlb = New System.Windows.Forms.ToolStrip()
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
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tlb_Impresion = New System.Windows.Forms.ToolStripSplitButton()
        Me._Tlb_Impresion0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._Tlb_Impresion1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._Tlb_Impresion2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tlb_Impresion3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tlb_Impresion4 = New System.Windows.Forms.ToolStripMenuItem()
        Me._Tlb_Impresion5 = New System.Windows.Forms.ToolStripMenuItem()
        Me._Tlb_Button10 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tlb_Herramientas = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ChTodos = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tlb_Todas = New System.Windows.Forms.ToolStripButton()
        Me._Tlb_Button12 = New System.Windows.Forms.ToolStripSeparator()
        Me.CbDia = New System.Windows.Forms.ToolStripComboBox()
        Me.DbCuentas = New System.Windows.Forms.ToolStripComboBox()
        Me.SSResumen = New Dotnetrix.Controls.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.PicLoading = New System.Windows.Forms.PictureBox()
        Me.DGVResC = New System.Windows.Forms.DataGridView()
        Me.DGVResCFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVResCModulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DetalleC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVResCDebe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVResCHaber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVResCSaldo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVResCCuit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVResOrden = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVResCSubdiario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopiarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.CortarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.PegarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.EliminarFilaTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.LbT_2 = New System.Windows.Forms.TextBox()
        Me.LbT_1 = New System.Windows.Forms.TextBox()
        Me.LbT_0 = New System.Windows.Forms.TextBox()
        Me.Lbcuenta_1 = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.IDetalle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IValor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IModulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ingreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EDetalle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EValor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EModulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Egreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVT = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Lbcuenta_0 = New System.Windows.Forms.Label()
        Me.List1 = New System.Windows.Forms.ListBox()
        Me.StB = New System.Windows.Forms.StatusStrip()
        Me._StB_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StB_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StB_Panel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Cerrar = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Tlb.SuspendLayout()
        Me.SSResumen.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.PicLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGVResC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGVT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StB.SuspendLayout()
        Me.SuspendLayout()
        '
        'Tlb
        '
        Me.Tlb.AutoSize = False
        Me.Tlb.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Tlb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._Tlb_Info, Me.ToolStripSeparator1, Me._Tlb_Filtro, Me._Tlb_Busqueda, Me.ToolStripSeparator2, Me._Tlb_Impresion, Me._Tlb_Button10, Me._Tlb_Herramientas, Me.ToolStripSeparator3, Me._Tlb_Todas, Me._Tlb_Button12, Me.CbDia, Me.DbCuentas})
        Me.Tlb.Location = New System.Drawing.Point(0, 0)
        Me.Tlb.Name = "Tlb"
        Me.Tlb.Size = New System.Drawing.Size(721, 25)
        Me.Tlb.TabIndex = 15
        Me.Tlb.TabStop = True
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
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.AutoSize = False
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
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
        '_Tlb_Button10
        '
        Me._Tlb_Button10.AutoSize = False
        Me._Tlb_Button10.Name = "_Tlb_Button10"
        Me._Tlb_Button10.Size = New System.Drawing.Size(6, 25)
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
        Me.ChTodos.ToolTipText = "Active esta opción para mostrar todos los movimientos" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "registrados en su sistema, sin importar el período" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "activo en el que se encuentran."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.AutoSize = False
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        '_Tlb_Todas
        '
        Me._Tlb_Todas.AutoSize = False
        Me._Tlb_Todas.Image = My.Resources.Resources.Printer_Red
        Me._Tlb_Todas.Name = "_Tlb_Todas"
        Me._Tlb_Todas.Size = New System.Drawing.Size(23, 22)
        Me._Tlb_Todas.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._Tlb_Todas.ToolTipText = "Imprime todas las planillas del mes activo"
        '
        '_Tlb_Button12
        '
        Me._Tlb_Button12.AutoSize = False
        Me._Tlb_Button12.Name = "_Tlb_Button12"
        Me._Tlb_Button12.Size = New System.Drawing.Size(6, 25)
        '
        'CbDia
        '
        Me.CbDia.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CbDia.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbDia.AutoSize = False
        Me.CbDia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbDia.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbDia.Name = "CbDia"
        Me.CbDia.Size = New System.Drawing.Size(120, 20)
        '
        'DbCuentas
        '
        Me.DbCuentas.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.DbCuentas.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.DbCuentas.AutoSize = False
        Me.DbCuentas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DbCuentas.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DbCuentas.Name = "DbCuentas"
        Me.DbCuentas.Size = New System.Drawing.Size(160, 20)
        '
        'SSResumen
        '
        Me.SSResumen.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SSResumen.Controls.Add(Me.TabPage2)
        Me.SSResumen.Controls.Add(Me.TabPage1)
        Me.SSResumen.HotTrack = True
        Me.SSResumen.Location = New System.Drawing.Point(0, 27)
        Me.SSResumen.Name = "SSResumen"
        Me.SSResumen.SelectedIndex = 0
        Me.SSResumen.Size = New System.Drawing.Size(722, 403)
        Me.SSResumen.TabIndex = 4
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.PicLoading)
        Me.TabPage2.Controls.Add(Me.DGVResC)
        Me.TabPage2.Controls.Add(Me.LbT_2)
        Me.TabPage2.Controls.Add(Me.LbT_1)
        Me.TabPage2.Controls.Add(Me.LbT_0)
        Me.TabPage2.Controls.Add(Me.Lbcuenta_1)
        Me.TabPage2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(714, 377)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Resumen de cuenta"
        '
        'PicLoading
        '
        Me.PicLoading.Location = New System.Drawing.Point(301, 97)
        Me.PicLoading.Name = "PicLoading"
        Me.PicLoading.Size = New System.Drawing.Size(57, 47)
        Me.PicLoading.TabIndex = 58
        Me.PicLoading.TabStop = False
        Me.PicLoading.Visible = False
        '
        'DGVResC
        '
        Me.DGVResC.AllowUserToAddRows = False
        Me.DGVResC.AllowUserToDeleteRows = False
        Me.DGVResC.AllowUserToOrderColumns = True
        Me.DGVResC.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.DGVResC.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DGVResC.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGVResC.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVResC.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.DGVResC.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVResC.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DGVResC.ColumnHeadersHeight = 19
        Me.DGVResC.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGVResC.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGVResCFecha, Me.DataGridViewTextBoxColumn2, Me.DGVResCModulo, Me.DataGridViewTextBoxColumn4, Me.DetalleC, Me.DGVResCDebe, Me.DGVResCHaber, Me.DGVResCSaldo, Me.DGVResCCuit, Me.DGVResOrden, Me.DGVResCSubdiario})
        Me.DGVResC.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGVResC.Location = New System.Drawing.Point(0, 21)
        Me.DGVResC.Name = "DGVResC"
        Me.DGVResC.ReadOnly = True
        Me.DGVResC.RowHeadersVisible = False
        Me.DGVResC.RowHeadersWidth = 25
        Me.DGVResC.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGVResC.RowTemplate.Height = 14
        Me.DGVResC.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGVResC.Size = New System.Drawing.Size(714, 338)
        Me.DGVResC.StandardTab = True
        Me.DGVResC.TabIndex = 0
        '
        'DGVResCFecha
        '
        Me.DGVResCFecha.DataPropertyName = "fecha"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Format = "d"
        Me.DGVResCFecha.DefaultCellStyle = DataGridViewCellStyle3
        Me.DGVResCFecha.HeaderText = "Fecha"
        Me.DGVResCFecha.Name = "DGVResCFecha"
        Me.DGVResCFecha.ReadOnly = True
        Me.DGVResCFecha.Width = 70
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "vto"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Vto."
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Visible = False
        '
        'DGVResCModulo
        '
        Me.DGVResCModulo.DataPropertyName = "modulo"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVResCModulo.DefaultCellStyle = DataGridViewCellStyle4
        Me.DGVResCModulo.HeaderText = "Módulo"
        Me.DGVResCModulo.Name = "DGVResCModulo"
        Me.DGVResCModulo.ReadOnly = True
        Me.DGVResCModulo.Width = 60
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "valor"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn4.HeaderText = "Nº"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 60
        '
        'DetalleC
        '
        Me.DetalleC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DetalleC.DataPropertyName = "detalle"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DetalleC.DefaultCellStyle = DataGridViewCellStyle6
        Me.DetalleC.HeaderText = "Detalle"
        Me.DetalleC.Name = "DetalleC"
        Me.DetalleC.ReadOnly = True
        '
        'DGVResCDebe
        '
        Me.DGVResCDebe.DataPropertyName = "debe"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "F2"
        Me.DGVResCDebe.DefaultCellStyle = DataGridViewCellStyle7
        Me.DGVResCDebe.HeaderText = "Debe"
        Me.DGVResCDebe.Name = "DGVResCDebe"
        Me.DGVResCDebe.ReadOnly = True
        Me.DGVResCDebe.Width = 83
        '
        'DGVResCHaber
        '
        Me.DGVResCHaber.DataPropertyName = "haber"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "F2"
        Me.DGVResCHaber.DefaultCellStyle = DataGridViewCellStyle8
        Me.DGVResCHaber.HeaderText = "Haber"
        Me.DGVResCHaber.Name = "DGVResCHaber"
        Me.DGVResCHaber.ReadOnly = True
        Me.DGVResCHaber.Width = 83
        '
        'DGVResCSaldo
        '
        Me.DGVResCSaldo.DataPropertyName = "saldo"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "F2"
        Me.DGVResCSaldo.DefaultCellStyle = DataGridViewCellStyle9
        Me.DGVResCSaldo.HeaderText = "Saldo"
        Me.DGVResCSaldo.Name = "DGVResCSaldo"
        Me.DGVResCSaldo.ReadOnly = True
        Me.DGVResCSaldo.Width = 83
        '
        'DGVResCCuit
        '
        Me.DGVResCCuit.DataPropertyName = "cuit"
        Me.DGVResCCuit.HeaderText = "CUIT"
        Me.DGVResCCuit.Name = "DGVResCCuit"
        Me.DGVResCCuit.ReadOnly = True
        Me.DGVResCCuit.Visible = False
        '
        'DGVResOrden
        '
        Me.DGVResOrden.DataPropertyName = "orden"
        Me.DGVResOrden.HeaderText = "Orden"
        Me.DGVResOrden.Name = "DGVResOrden"
        Me.DGVResOrden.ReadOnly = True
        Me.DGVResOrden.Visible = False
        '
        'DGVResCSubdiario
        '
        Me.DGVResCSubdiario.DataPropertyName = "subdiario"
        Me.DGVResCSubdiario.HeaderText = "Fecha"
        Me.DGVResCSubdiario.Name = "DGVResCSubdiario"
        Me.DGVResCSubdiario.ReadOnly = True
        Me.DGVResCSubdiario.Visible = False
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
        Me.CortarTSM.Image = My.Resources.Resources.[Cut]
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
        'LbT_2
        '
        Me.LbT_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LbT_2.BackColor = System.Drawing.SystemColors.Control
        Me.LbT_2.Location = New System.Drawing.Point(628, 359)
        Me.LbT_2.Margin = New System.Windows.Forms.Padding(1)
        Me.LbT_2.Name = "LbT_2"
        Me.LbT_2.Size = New System.Drawing.Size(84, 18)
        Me.LbT_2.TabIndex = 46
        Me.LbT_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbT_1
        '
        Me.LbT_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LbT_1.BackColor = System.Drawing.SystemColors.Control
        Me.LbT_1.Location = New System.Drawing.Point(545, 359)
        Me.LbT_1.Margin = New System.Windows.Forms.Padding(1)
        Me.LbT_1.Name = "LbT_1"
        Me.LbT_1.Size = New System.Drawing.Size(84, 18)
        Me.LbT_1.TabIndex = 45
        Me.LbT_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbT_0
        '
        Me.LbT_0.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LbT_0.BackColor = System.Drawing.SystemColors.Control
        Me.LbT_0.Location = New System.Drawing.Point(461, 359)
        Me.LbT_0.Margin = New System.Windows.Forms.Padding(1)
        Me.LbT_0.Name = "LbT_0"
        Me.LbT_0.Size = New System.Drawing.Size(85, 18)
        Me.LbT_0.TabIndex = 44
        Me.LbT_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lbcuenta_1
        '
        Me.Lbcuenta_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbcuenta_1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Lbcuenta_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbcuenta_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbcuenta_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbcuenta_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbcuenta_1.Location = New System.Drawing.Point(0, 5)
        Me.Lbcuenta_1.Name = "Lbcuenta_1"
        Me.Lbcuenta_1.Size = New System.Drawing.Size(716, 17)
        Me.Lbcuenta_1.TabIndex = 12
        Me.Lbcuenta_1.Text = "Label2"
        Me.Lbcuenta_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lbcuenta_1.UseMnemonic = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.DGV)
        Me.TabPage1.Controls.Add(Me.DGVT)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Lbcuenta_0)
        Me.TabPage1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(714, 377)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Planilla de movimientos de fondos "
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.AllowUserToResizeRows = False
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.ControlLight
        Me.DGV.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle10
        Me.DGV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DGV.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGV.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.DGV.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.DGV.ColumnHeadersHeight = 19
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDetalle, Me.IValor, Me.IModulo, Me.Ingreso, Me.EDetalle, Me.EValor, Me.EModulo, Me.Egreso, Me.Tipo, Me.ID})
        Me.DGV.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGV.Location = New System.Drawing.Point(0, 38)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.RowHeadersVisible = False
        Me.DGV.RowHeadersWidth = 25
        Me.DGV.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGV.RowTemplate.Height = 14
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGV.Size = New System.Drawing.Size(714, 310)
        Me.DGV.StandardTab = True
        Me.DGV.TabIndex = 41
        '
        'IDetalle
        '
        Me.IDetalle.DataPropertyName = "idetalle"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.IDetalle.DefaultCellStyle = DataGridViewCellStyle12
        Me.IDetalle.HeaderText = "Detalle"
        Me.IDetalle.Name = "IDetalle"
        Me.IDetalle.ReadOnly = True
        Me.IDetalle.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.IDetalle.Width = 173
        '
        'IValor
        '
        Me.IValor.DataPropertyName = "ivalor"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.IValor.DefaultCellStyle = DataGridViewCellStyle13
        Me.IValor.HeaderText = "Nº"
        Me.IValor.Name = "IValor"
        Me.IValor.ReadOnly = True
        Me.IValor.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.IValor.Width = 43
        '
        'IModulo
        '
        Me.IModulo.DataPropertyName = "imodulo"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.IModulo.DefaultCellStyle = DataGridViewCellStyle14
        Me.IModulo.HeaderText = "Módulo"
        Me.IModulo.Name = "IModulo"
        Me.IModulo.ReadOnly = True
        Me.IModulo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.IModulo.Width = 73
        '
        'Ingreso
        '
        Me.Ingreso.DataPropertyName = "ingreso"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "F2"
        Me.Ingreso.DefaultCellStyle = DataGridViewCellStyle15
        Me.Ingreso.HeaderText = "Ingreso"
        Me.Ingreso.Name = "Ingreso"
        Me.Ingreso.ReadOnly = True
        Me.Ingreso.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ingreso.Width = 60
        '
        'EDetalle
        '
        Me.EDetalle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.EDetalle.DataPropertyName = "edetalle"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.EDetalle.DefaultCellStyle = DataGridViewCellStyle16
        Me.EDetalle.HeaderText = "Detalle"
        Me.EDetalle.Name = "EDetalle"
        Me.EDetalle.ReadOnly = True
        Me.EDetalle.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'EValor
        '
        Me.EValor.DataPropertyName = "evalor"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.EValor.DefaultCellStyle = DataGridViewCellStyle17
        Me.EValor.HeaderText = "Nº"
        Me.EValor.Name = "EValor"
        Me.EValor.ReadOnly = True
        Me.EValor.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.EValor.Width = 43
        '
        'EModulo
        '
        Me.EModulo.DataPropertyName = "emodulo"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.EModulo.DefaultCellStyle = DataGridViewCellStyle18
        Me.EModulo.HeaderText = "Módulo"
        Me.EModulo.Name = "EModulo"
        Me.EModulo.ReadOnly = True
        Me.EModulo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.EModulo.Width = 73
        '
        'Egreso
        '
        Me.Egreso.DataPropertyName = "egreso"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "F2"
        Me.Egreso.DefaultCellStyle = DataGridViewCellStyle19
        Me.Egreso.HeaderText = "Egreso"
        Me.Egreso.Name = "Egreso"
        Me.Egreso.ReadOnly = True
        Me.Egreso.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Egreso.Width = 60
        '
        'Tipo
        '
        Me.Tipo.DataPropertyName = "tipo"
        Me.Tipo.HeaderText = "Tipo"
        Me.Tipo.Name = "Tipo"
        Me.Tipo.ReadOnly = True
        Me.Tipo.Visible = False
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Visible = False
        '
        'DGVT
        '
        Me.DGVT.AllowUserToAddRows = False
        Me.DGVT.AllowUserToDeleteRows = False
        Me.DGVT.AllowUserToOrderColumns = True
        Me.DGVT.AllowUserToResizeColumns = False
        Me.DGVT.AllowUserToResizeRows = False
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.ControlLight
        Me.DGVT.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle20
        Me.DGVT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGVT.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DGVT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVT.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.DGVT.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVT.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.DGVT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVT.ColumnHeadersVisible = False
        Me.DGVT.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn17, Me.DataGridViewTextBoxColumn18, Me.ID2})
        Me.DGVT.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGVT.Location = New System.Drawing.Point(0, 348)
        Me.DGVT.Name = "DGVT"
        Me.DGVT.ReadOnly = True
        Me.DGVT.RowHeadersVisible = False
        Me.DGVT.RowHeadersWidth = 25
        Me.DGVT.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGVT.RowTemplate.Height = 14
        Me.DGVT.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGVT.Size = New System.Drawing.Size(714, 29)
        Me.DGVT.StandardTab = True
        Me.DGVT.TabIndex = 42
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "idetalle"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle22
        Me.DataGridViewTextBoxColumn10.HeaderText = "Detalle"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Width = 173
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "ivalor"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle23
        Me.DataGridViewTextBoxColumn11.HeaderText = "Nº"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Width = 42
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "imodulo"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle24
        Me.DataGridViewTextBoxColumn12.HeaderText = "Módulo"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.Width = 72
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "ingreso"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle25.Format = "F2"
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle25
        Me.DataGridViewTextBoxColumn13.HeaderText = "Ingreso"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.Width = 62
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "edetalle"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn14.DefaultCellStyle = DataGridViewCellStyle26
        Me.DataGridViewTextBoxColumn14.HeaderText = "Detalle"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.Width = 173
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "evalor"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn15.DefaultCellStyle = DataGridViewCellStyle27
        Me.DataGridViewTextBoxColumn15.HeaderText = "Nº"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.Width = 42
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.DataPropertyName = "emodulo"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn16.DefaultCellStyle = DataGridViewCellStyle28
        Me.DataGridViewTextBoxColumn16.HeaderText = "Módulo"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        Me.DataGridViewTextBoxColumn16.Width = 72
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.DataPropertyName = "egreso"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle29.Format = "F2"
        Me.DataGridViewTextBoxColumn17.DefaultCellStyle = DataGridViewCellStyle29
        Me.DataGridViewTextBoxColumn17.HeaderText = "Egreso"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.Width = 62
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.DataPropertyName = "tipo"
        Me.DataGridViewTextBoxColumn18.HeaderText = "Tipo"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        Me.DataGridViewTextBoxColumn18.Visible = False
        '
        'ID2
        '
        Me.ID2.DataPropertyName = "ID"
        Me.ID2.HeaderText = "ID2"
        Me.ID2.Name = "ID2"
        Me.ID2.ReadOnly = True
        Me.ID2.Visible = False
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(0, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(348, 17)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Ingresos"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(349, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(365, 17)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Egresos"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbcuenta_0
        '
        Me.Lbcuenta_0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbcuenta_0.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Lbcuenta_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbcuenta_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbcuenta_0.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbcuenta_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbcuenta_0.Location = New System.Drawing.Point(0, 5)
        Me.Lbcuenta_0.Name = "Lbcuenta_0"
        Me.Lbcuenta_0.Size = New System.Drawing.Size(714, 17)
        Me.Lbcuenta_0.TabIndex = 16
        Me.Lbcuenta_0.Text = "Label2"
        Me.Lbcuenta_0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lbcuenta_0.UseMnemonic = False
        '
        'List1
        '
        Me.List1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.List1.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List1.FormattingEnabled = True
        Me.List1.IntegralHeight = False
        Me.List1.ItemHeight = 10
        Me.List1.Location = New System.Drawing.Point(490, -1)
        Me.List1.Name = "List1"
        Me.List1.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.List1.Size = New System.Drawing.Size(232, 26)
        Me.List1.TabIndex = 5
        Me.List1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.List1, "Active las cuentas de 'valores' que desee que sean" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "consideradas como movimientos de 'caja'.")
        '
        'StB
        '
        Me.StB.AutoSize = False
        Me.StB.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StB.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._StB_Panel1, Me._StB_Panel2, Me._StB_Panel3})
        Me.StB.Location = New System.Drawing.Point(0, 430)
        Me.StB.Name = "StB"
        Me.StB.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StB.ShowItemToolTips = True
        Me.StB.Size = New System.Drawing.Size(721, 17)
        Me.StB.TabIndex = 30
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
        Me._StB_Panel1.Size = New System.Drawing.Size(542, 17)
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
        'Cerrar
        '
        Me.Cerrar.BackColor = System.Drawing.SystemColors.Control
        Me.Cerrar.CausesValidation = False
        Me.Cerrar.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cerrar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cerrar.Location = New System.Drawing.Point(275, 4)
        Me.Cerrar.Name = "Cerrar"
        Me.Cerrar.Size = New System.Drawing.Size(59, 17)
        Me.Cerrar.TabIndex = 0
        Me.Cerrar.Text = "Cancela"
        Me.Cerrar.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'Caja
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Cerrar
        Me.ClientSize = New System.Drawing.Size(721, 447)
        Me.Controls.Add(Me.StB)
        Me.Controls.Add(Me.List1)
        Me.Controls.Add(Me.SSResumen)
        Me.Controls.Add(Me.Tlb)
        Me.Controls.Add(Me.Cerrar)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 19)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(600, 260)
        Me.Name = "Caja"
        Me.Opacity = 0.99R
        Me.ShowInTaskbar = False
        Me.Text = "Cuentas de caja y similares"
        Me.Tlb.ResumeLayout(False)
        Me.Tlb.PerformLayout()
        Me.SSResumen.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.PicLoading, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGVResC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGVT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StB.ResumeLayout(False)
        Me.StB.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
