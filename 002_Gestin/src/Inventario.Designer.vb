Partial Class Inventario
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()

        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Inventario))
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
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Cerrar = New System.Windows.Forms.Button()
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
        Me._Tlb_Button6 = New System.Windows.Forms.ToolStripSeparator()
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
        Me.ChCortes = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChBase = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ChAgrupado = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChTodos = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.DbCuentas = New System.Windows.Forms.ToolStripComboBox()
        Me.SSValores = New Dotnetrix.Controls.TabControl()
        Me._SSValores_TabPage0 = New System.Windows.Forms.TabPage()
        Me.DGV88 = New System.Windows.Forms.DataGridView()
        Me.DGV88modulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV88dia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV88vto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV88valor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV88detalle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV88garante = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV88ingreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV88baja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OBS1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopiarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.CortarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.PegarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.EliminarFilaTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.DGV90 = New System.Windows.Forms.DataGridView()
        Me.DGV90modulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV90dia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgv90vto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV90valor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV90detalle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV90plaza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV90endosante = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV90titular = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV90endosable = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV90ingreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV90baja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV90OBS1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV89 = New System.Windows.Forms.DataGridView()
        Me.DGV89modulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV89dia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV89vto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV89banco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV89valor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV89detalle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV89ingreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV89OBS1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Lbcuenta = New System.Windows.Forms.Label()
        Me.Lb1 = New System.Windows.Forms.TextBox()
        Me._SSValores_TabPage1 = New System.Windows.Forms.TabPage()
        Me.DGVResC = New System.Windows.Forms.DataGridView()
        Me.DGVResCfecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVResCmodulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVResCvalor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVResCDetalle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVResCobs = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVResCdebe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVResChaber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVResCsaldo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVResCSubdiario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVResCOP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Lb2_2 = New System.Windows.Forms.TextBox()
        Me.Lb2_1 = New System.Windows.Forms.TextBox()
        Me.Lb2_0 = New System.Windows.Forms.TextBox()
        Me.Lbcuenta2 = New System.Windows.Forms.Label()
        Me.StB = New System.Windows.Forms.StatusStrip()
        Me._StB_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StB_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StB_Panel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Tlb.SuspendLayout()
        Me.SSValores.SuspendLayout()
        Me._SSValores_TabPage0.SuspendLayout()
        CType(Me.DGV88, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.DGV90, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV89, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._SSValores_TabPage1.SuspendLayout()
        CType(Me.DGVResC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StB.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'Cerrar
        '
        Me.Cerrar.BackColor = System.Drawing.SystemColors.Control
        Me.Cerrar.CausesValidation = False
        Me.Cerrar.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cerrar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cerrar.Location = New System.Drawing.Point(608, 4)
        Me.Cerrar.Name = "Cerrar"
        Me.Cerrar.Size = New System.Drawing.Size(59, 16)
        Me.Cerrar.TabIndex = 3
        Me.Cerrar.Text = "Cancela"
        Me.Cerrar.UseVisualStyleBackColor = False
        '
        'Tlb
        '
        Me.Tlb.AutoSize = False
        Me.Tlb.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Tlb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._Tlb_Info, Me.ToolStripSeparator1, Me._Tlb_Filtro, Me._Tlb_Busqueda, Me._Tlb_Button6, Me._Tlb_Impresion, Me._Tlb_Button10, Me._Tlb_Herramientas, Me.ToolStripSeparator2, Me.DbCuentas})
        Me.Tlb.Location = New System.Drawing.Point(0, 0)
        Me.Tlb.Name = "Tlb"
        Me.Tlb.Size = New System.Drawing.Size(737, 25)
        Me.Tlb.TabIndex = 18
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
        '_Tlb_Button6
        '
        Me._Tlb_Button6.AutoSize = False
        Me._Tlb_Button6.Name = "_Tlb_Button6"
        Me._Tlb_Button6.Size = New System.Drawing.Size(6, 25)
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
        Me._Tlb_Herramientas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChCortes, Me.ChBase, Me.ToolStripMenuItem5, Me.ChAgrupado, Me.ChTodos})
        Me._Tlb_Herramientas.Image = My.Resources.Resources.MoreOptions
        Me._Tlb_Herramientas.Name = "_Tlb_Herramientas"
        Me._Tlb_Herramientas.Size = New System.Drawing.Size(32, 22)
        Me._Tlb_Herramientas.ToolTipText = "Opciones adicionales del proceso"
        '
        'ChCortes
        '
        Me.ChCortes.Checked = True
        Me.ChCortes.CheckOnClick = True
        Me.ChCortes.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChCortes.Name = "ChCortes"
        Me.ChCortes.Size = New System.Drawing.Size(364, 22)
        Me.ChCortes.Text = "Procesar cortes por períodos"
        Me.ChCortes.ToolTipText = resources.GetString("ChCortes.ToolTipText")
        '
        'ChBase
        '
        Me.ChBase.CheckOnClick = True
        Me.ChBase.Name = "ChBase"
        Me.ChBase.Size = New System.Drawing.Size(364, 22)
        Me.ChBase.Text = "Mostrar toda la base de datos de valores"
        Me.ChBase.ToolTipText = "Permite ver la totalidad de los valores registrados" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "en su sistema. No se" &
    " procesan cortes ni se eliminan" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "valores ya cancelados." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(361, 6)
        Me.ToolStripMenuItem5.Visible = False
        '
        'ChAgrupado
        '
        Me.ChAgrupado.CheckOnClick = True
        Me.ChAgrupado.Name = "ChAgrupado"
        Me.ChAgrupado.Size = New System.Drawing.Size(364, 22)
        Me.ChAgrupado.Text = "Mostrar movimientos agrupados por 'numero de valor'"
        Me.ChAgrupado.ToolTipText = resources.GetString("ChAgrupado.ToolTipText")
        Me.ChAgrupado.Visible = False
        '
        'ChTodos
        '
        Me.ChTodos.CheckOnClick = True
        Me.ChTodos.Name = "ChTodos"
        Me.ChTodos.Size = New System.Drawing.Size(364, 22)
        Me.ChTodos.Text = "Mostrar movimientos de todos los períodos"
        Me.ChTodos.ToolTipText = "Active esta opción para mostrar todos los movimientos" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "registrad" &
    "os en su sistema, sin importar el período" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "activo en el que se encuentran." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.ChTodos.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.AutoSize = False
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'DbCuentas
        '
        Me.DbCuentas.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.DbCuentas.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.DbCuentas.AutoSize = False
        Me.DbCuentas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DbCuentas.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DbCuentas.Name = "DbCuentas"
        Me.DbCuentas.Size = New System.Drawing.Size(200, 20)
        '
        'SSValores
        '
        Me.SSValores.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SSValores.Controls.Add(Me._SSValores_TabPage0)
        Me.SSValores.Controls.Add(Me._SSValores_TabPage1)
        Me.SSValores.Location = New System.Drawing.Point(0, 27)
        Me.SSValores.Name = "SSValores"
        Me.SSValores.SelectedIndex = 0
        Me.SSValores.Size = New System.Drawing.Size(738, 395)
        Me.SSValores.TabIndex = 1
        '
        '_SSValores_TabPage0
        '
        Me._SSValores_TabPage0.Controls.Add(Me.DGV88)
        Me._SSValores_TabPage0.Controls.Add(Me.DGV90)
        Me._SSValores_TabPage0.Controls.Add(Me.DGV89)
        Me._SSValores_TabPage0.Controls.Add(Me.Lbcuenta)
        Me._SSValores_TabPage0.Controls.Add(Me.Lb1)
        Me._SSValores_TabPage0.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._SSValores_TabPage0.Location = New System.Drawing.Point(4, 22)
        Me._SSValores_TabPage0.Name = "_SSValores_TabPage0"
        Me._SSValores_TabPage0.Size = New System.Drawing.Size(730, 369)
        Me._SSValores_TabPage0.TabIndex = 2
        Me._SSValores_TabPage0.Text = "Inventario de los valores "
        '
        'DGV88
        '
        Me.DGV88.AllowUserToAddRows = False
        Me.DGV88.AllowUserToDeleteRows = False
        Me.DGV88.AllowUserToOrderColumns = True
        Me.DGV88.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.DGV88.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV88.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV88.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGV88.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.DGV88.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV88.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DGV88.ColumnHeadersHeight = 19
        Me.DGV88.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGV88.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV88modulo, Me.DGV88dia, Me.DGV88vto, Me.DGV88valor, Me.DGV88detalle, Me.DGV88garante, Me.DGV88ingreso, Me.DGV88baja, Me.OBS1})
        Me.DGV88.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGV88.Location = New System.Drawing.Point(0, 21)
        Me.DGV88.Name = "DGV88"
        Me.DGV88.ReadOnly = True
        Me.DGV88.RowHeadersVisible = False
        Me.DGV88.RowHeadersWidth = 25
        Me.DGV88.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGV88.RowTemplate.Height = 14
        Me.DGV88.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGV88.Size = New System.Drawing.Size(730, 329)
        Me.DGV88.StandardTab = True
        Me.DGV88.TabIndex = 0
        '
        'DGV88modulo
        '
        Me.DGV88modulo.DataPropertyName = "modulo"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGV88modulo.DefaultCellStyle = DataGridViewCellStyle3
        Me.DGV88modulo.HeaderText = "Módulo"
        Me.DGV88modulo.Name = "DGV88modulo"
        Me.DGV88modulo.ReadOnly = True
        Me.DGV88modulo.Width = 72
        '
        'DGV88dia
        '
        Me.DGV88dia.DataPropertyName = "dia"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Format = "d"
        Me.DGV88dia.DefaultCellStyle = DataGridViewCellStyle4
        Me.DGV88dia.HeaderText = "Entregado"
        Me.DGV88dia.Name = "DGV88dia"
        Me.DGV88dia.ReadOnly = True
        Me.DGV88dia.Width = 70
        '
        'DGV88vto
        '
        Me.DGV88vto.DataPropertyName = "VTO"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.Format = "d"
        Me.DGV88vto.DefaultCellStyle = DataGridViewCellStyle5
        Me.DGV88vto.HeaderText = "Vencimiento"
        Me.DGV88vto.Name = "DGV88vto"
        Me.DGV88vto.ReadOnly = True
        Me.DGV88vto.Width = 70
        '
        'DGV88valor
        '
        Me.DGV88valor.DataPropertyName = "valor"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.Format = "F0"
        Me.DGV88valor.DefaultCellStyle = DataGridViewCellStyle6
        Me.DGV88valor.HeaderText = "Nº valor"
        Me.DGV88valor.Name = "DGV88valor"
        Me.DGV88valor.ReadOnly = True
        Me.DGV88valor.Width = 57
        '
        'DGV88detalle
        '
        Me.DGV88detalle.DataPropertyName = "detalle"
        Me.DGV88detalle.HeaderText = "Descripción"
        Me.DGV88detalle.Name = "DGV88detalle"
        Me.DGV88detalle.ReadOnly = True
        Me.DGV88detalle.Width = 170
        '
        'DGV88garante
        '
        Me.DGV88garante.DataPropertyName = "garante"
        Me.DGV88garante.HeaderText = "Garante"
        Me.DGV88garante.Name = "DGV88garante"
        Me.DGV88garante.ReadOnly = True
        Me.DGV88garante.Width = 167
        '
        'DGV88ingreso
        '
        Me.DGV88ingreso.DataPropertyName = "ingreso"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "F2"
        Me.DGV88ingreso.DefaultCellStyle = DataGridViewCellStyle7
        Me.DGV88ingreso.HeaderText = "Importe"
        Me.DGV88ingreso.Name = "DGV88ingreso"
        Me.DGV88ingreso.ReadOnly = True
        Me.DGV88ingreso.Width = 63
        '
        'DGV88baja
        '
        Me.DGV88baja.DataPropertyName = "baja"
        Me.DGV88baja.HeaderText = "Cancelado"
        Me.DGV88baja.Name = "DGV88baja"
        Me.DGV88baja.ReadOnly = True
        Me.DGV88baja.Width = 56
        '
        'OBS1
        '
        Me.OBS1.DataPropertyName = "OBS1"
        Me.OBS1.HeaderText = "OBS1"
        Me.OBS1.Name = "OBS1"
        Me.OBS1.ReadOnly = True
        Me.OBS1.Visible = False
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
        'DGV90
        '
        Me.DGV90.AllowUserToAddRows = False
        Me.DGV90.AllowUserToDeleteRows = False
        Me.DGV90.AllowUserToOrderColumns = True
        Me.DGV90.AllowUserToResizeRows = False
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.ControlLight
        Me.DGV90.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle8
        Me.DGV90.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV90.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGV90.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.DGV90.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV90.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.DGV90.ColumnHeadersHeight = 19
        Me.DGV90.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGV90.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV90modulo, Me.DGV90dia, Me.dgv90vto, Me.DGV90valor, Me.DGV90detalle, Me.DGV90plaza, Me.DGV90endosante, Me.DGV90titular, Me.DGV90endosable, Me.DGV90ingreso, Me.DGV90baja, Me.DGV90OBS1})
        Me.DGV90.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGV90.Location = New System.Drawing.Point(0, 21)
        Me.DGV90.Name = "DGV90"
        Me.DGV90.ReadOnly = True
        Me.DGV90.RowHeadersVisible = False
        Me.DGV90.RowHeadersWidth = 25
        Me.DGV90.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGV90.RowTemplate.Height = 14
        Me.DGV90.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGV90.Size = New System.Drawing.Size(730, 329)
        Me.DGV90.StandardTab = True
        Me.DGV90.TabIndex = 50
        '
        'DGV90modulo
        '
        Me.DGV90modulo.DataPropertyName = "modulo"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGV90modulo.DefaultCellStyle = DataGridViewCellStyle10
        Me.DGV90modulo.HeaderText = "Módulo"
        Me.DGV90modulo.Name = "DGV90modulo"
        Me.DGV90modulo.ReadOnly = True
        Me.DGV90modulo.Width = 52
        '
        'DGV90dia
        '
        Me.DGV90dia.DataPropertyName = "dia"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.Format = "d"
        Me.DGV90dia.DefaultCellStyle = DataGridViewCellStyle11
        Me.DGV90dia.HeaderText = "Recepción"
        Me.DGV90dia.Name = "DGV90dia"
        Me.DGV90dia.ReadOnly = True
        Me.DGV90dia.Width = 55
        '
        'dgv90vto
        '
        Me.dgv90vto.DataPropertyName = "VTO"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.Format = "d"
        Me.dgv90vto.DefaultCellStyle = DataGridViewCellStyle12
        Me.dgv90vto.HeaderText = "Vencimiento"
        Me.dgv90vto.Name = "dgv90vto"
        Me.dgv90vto.ReadOnly = True
        Me.dgv90vto.Width = 55
        '
        'DGV90valor
        '
        Me.DGV90valor.DataPropertyName = "valor"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.Format = "F0"
        Me.DGV90valor.DefaultCellStyle = DataGridViewCellStyle13
        Me.DGV90valor.HeaderText = "Nº valor"
        Me.DGV90valor.Name = "DGV90valor"
        Me.DGV90valor.ReadOnly = True
        Me.DGV90valor.Width = 55
        '
        'DGV90detalle
        '
        Me.DGV90detalle.DataPropertyName = "detalle"
        Me.DGV90detalle.HeaderText = "Descripción"
        Me.DGV90detalle.Name = "DGV90detalle"
        Me.DGV90detalle.ReadOnly = True
        Me.DGV90detalle.Width = 87
        '
        'DGV90plaza
        '
        Me.DGV90plaza.DataPropertyName = "plaza"
        Me.DGV90plaza.HeaderText = "Plaza"
        Me.DGV90plaza.Name = "DGV90plaza"
        Me.DGV90plaza.ReadOnly = True
        Me.DGV90plaza.Width = 87
        '
        'DGV90endosante
        '
        Me.DGV90endosante.DataPropertyName = "endosante"
        Me.DGV90endosante.HeaderText = "Recibido de"
        Me.DGV90endosante.Name = "DGV90endosante"
        Me.DGV90endosante.ReadOnly = True
        Me.DGV90endosante.Width = 87
        '
        'DGV90titular
        '
        Me.DGV90titular.DataPropertyName = "titular"
        Me.DGV90titular.HeaderText = "Titular"
        Me.DGV90titular.Name = "DGV90titular"
        Me.DGV90titular.ReadOnly = True
        Me.DGV90titular.Width = 90
        '
        'DGV90endosable
        '
        Me.DGV90endosable.DataPropertyName = "endosable"
        Me.DGV90endosable.HeaderText = "Eº"
        Me.DGV90endosable.Name = "DGV90endosable"
        Me.DGV90endosable.ReadOnly = True
        Me.DGV90endosable.Width = 20
        '
        'DGV90ingreso
        '
        Me.DGV90ingreso.DataPropertyName = "ingreso"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "F2"
        Me.DGV90ingreso.DefaultCellStyle = DataGridViewCellStyle14
        Me.DGV90ingreso.HeaderText = "Importe"
        Me.DGV90ingreso.Name = "DGV90ingreso"
        Me.DGV90ingreso.ReadOnly = True
        Me.DGV90ingreso.Width = 67
        '
        'DGV90baja
        '
        Me.DGV90baja.DataPropertyName = "baja"
        Me.DGV90baja.HeaderText = "Entregado"
        Me.DGV90baja.Name = "DGV90baja"
        Me.DGV90baja.ReadOnly = True
        Me.DGV90baja.Width = 56
        '
        'DGV90OBS1
        '
        Me.DGV90OBS1.DataPropertyName = "OBS1"
        Me.DGV90OBS1.HeaderText = "OBS1"
        Me.DGV90OBS1.Name = "DGV90OBS1"
        Me.DGV90OBS1.ReadOnly = True
        Me.DGV90OBS1.Visible = False
        '
        'DGV89
        '
        Me.DGV89.AllowUserToAddRows = False
        Me.DGV89.AllowUserToDeleteRows = False
        Me.DGV89.AllowUserToOrderColumns = True
        Me.DGV89.AllowUserToResizeRows = False
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.ControlLight
        Me.DGV89.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle15
        Me.DGV89.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV89.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGV89.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.DGV89.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV89.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.DGV89.ColumnHeadersHeight = 19
        Me.DGV89.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGV89.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV89modulo, Me.DGV89dia, Me.DGV89vto, Me.DGV89banco, Me.DGV89valor, Me.DGV89detalle, Me.DGV89ingreso, Me.DGV89OBS1})
        Me.DGV89.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGV89.Location = New System.Drawing.Point(0, 21)
        Me.DGV89.Name = "DGV89"
        Me.DGV89.ReadOnly = True
        Me.DGV89.RowHeadersVisible = False
        Me.DGV89.RowHeadersWidth = 25
        Me.DGV89.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGV89.RowTemplate.Height = 14
        Me.DGV89.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGV89.Size = New System.Drawing.Size(730, 329)
        Me.DGV89.StandardTab = True
        Me.DGV89.TabIndex = 44
        '
        'DGV89modulo
        '
        Me.DGV89modulo.DataPropertyName = "modulo"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGV89modulo.DefaultCellStyle = DataGridViewCellStyle17
        Me.DGV89modulo.HeaderText = "Módulo"
        Me.DGV89modulo.Name = "DGV89modulo"
        Me.DGV89modulo.ReadOnly = True
        Me.DGV89modulo.Width = 57
        '
        'DGV89dia
        '
        Me.DGV89dia.DataPropertyName = "dia"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.Format = "d"
        Me.DGV89dia.DefaultCellStyle = DataGridViewCellStyle18
        Me.DGV89dia.HeaderText = "Emisión"
        Me.DGV89dia.Name = "DGV89dia"
        Me.DGV89dia.ReadOnly = True
        Me.DGV89dia.Width = 70
        '
        'DGV89vto
        '
        Me.DGV89vto.DataPropertyName = "VTO"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.Format = "d"
        Me.DGV89vto.DefaultCellStyle = DataGridViewCellStyle19
        Me.DGV89vto.HeaderText = "Vencimiento"
        Me.DGV89vto.Name = "DGV89vto"
        Me.DGV89vto.ReadOnly = True
        Me.DGV89vto.Width = 70
        '
        'DGV89banco
        '
        Me.DGV89banco.DataPropertyName = "nombre"
        Me.DGV89banco.HeaderText = "Banco girado"
        Me.DGV89banco.Name = "DGV89banco"
        Me.DGV89banco.ReadOnly = True
        Me.DGV89banco.Width = 173
        '
        'DGV89valor
        '
        Me.DGV89valor.DataPropertyName = "valor"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle20.Format = "F0"
        Me.DGV89valor.DefaultCellStyle = DataGridViewCellStyle20
        Me.DGV89valor.HeaderText = "Nº valor"
        Me.DGV89valor.Name = "DGV89valor"
        Me.DGV89valor.ReadOnly = True
        Me.DGV89valor.Width = 57
        '
        'DGV89detalle
        '
        Me.DGV89detalle.DataPropertyName = "detalle"
        Me.DGV89detalle.HeaderText = "Descripción"
        Me.DGV89detalle.Name = "DGV89detalle"
        Me.DGV89detalle.ReadOnly = True
        Me.DGV89detalle.Width = 200
        '
        'DGV89ingreso
        '
        Me.DGV89ingreso.DataPropertyName = "ingreso"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Format = "F2"
        Me.DGV89ingreso.DefaultCellStyle = DataGridViewCellStyle21
        Me.DGV89ingreso.HeaderText = "Importe"
        Me.DGV89ingreso.Name = "DGV89ingreso"
        Me.DGV89ingreso.ReadOnly = True
        Me.DGV89ingreso.Width = 90
        '
        'DGV89OBS1
        '
        Me.DGV89OBS1.DataPropertyName = "OBS1"
        Me.DGV89OBS1.HeaderText = "OBS1"
        Me.DGV89OBS1.Name = "DGV89OBS1"
        Me.DGV89OBS1.ReadOnly = True
        Me.DGV89OBS1.Visible = False
        '
        'Lbcuenta
        '
        Me.Lbcuenta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbcuenta.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Lbcuenta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbcuenta.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbcuenta.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbcuenta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbcuenta.Location = New System.Drawing.Point(0, 5)
        Me.Lbcuenta.Name = "Lbcuenta"
        Me.Lbcuenta.Size = New System.Drawing.Size(731, 17)
        Me.Lbcuenta.TabIndex = 5
        Me.Lbcuenta.Text = "Label2"
        Me.Lbcuenta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lbcuenta.UseMnemonic = False
        '
        'Lb1
        '
        Me.Lb1.AcceptsReturn = True
        Me.Lb1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lb1.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lb1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1.Location = New System.Drawing.Point(602, 350)
        Me.Lb1.MaxLength = 0
        Me.Lb1.Name = "Lb1"
        Me.Lb1.ReadOnly = True
        Me.Lb1.Size = New System.Drawing.Size(73, 18)
        Me.Lb1.TabIndex = 21
        Me.Lb1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_SSValores_TabPage1
        '
        Me._SSValores_TabPage1.Controls.Add(Me.DGVResC)
        Me._SSValores_TabPage1.Controls.Add(Me.Lb2_2)
        Me._SSValores_TabPage1.Controls.Add(Me.Lb2_1)
        Me._SSValores_TabPage1.Controls.Add(Me.Lb2_0)
        Me._SSValores_TabPage1.Controls.Add(Me.Lbcuenta2)
        Me._SSValores_TabPage1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._SSValores_TabPage1.Location = New System.Drawing.Point(4, 22)
        Me._SSValores_TabPage1.Name = "_SSValores_TabPage1"
        Me._SSValores_TabPage1.Size = New System.Drawing.Size(730, 369)
        Me._SSValores_TabPage1.TabIndex = 3
        Me._SSValores_TabPage1.Text = "Resumen de cuenta"
        '
        'DGVResC
        '
        Me.DGVResC.AllowUserToAddRows = False
        Me.DGVResC.AllowUserToDeleteRows = False
        Me.DGVResC.AllowUserToOrderColumns = True
        Me.DGVResC.AllowUserToResizeRows = False
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.ControlLight
        Me.DGVResC.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle22
        Me.DGVResC.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGVResC.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVResC.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.DGVResC.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle23.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle23.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVResC.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle23
        Me.DGVResC.ColumnHeadersHeight = 19
        Me.DGVResC.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGVResC.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGVResCfecha, Me.DGVResCmodulo, Me.DGVResCvalor, Me.DGVResCDetalle, Me.DGVResCobs, Me.DGVResCdebe, Me.DGVResChaber, Me.DGVResCsaldo, Me.DGVResCSubdiario, Me.DGVResCOP})
        Me.DGVResC.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGVResC.Location = New System.Drawing.Point(0, 21)
        Me.DGVResC.Name = "DGVResC"
        Me.DGVResC.ReadOnly = True
        Me.DGVResC.RowHeadersVisible = False
        Me.DGVResC.RowHeadersWidth = 25
        Me.DGVResC.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGVResC.RowTemplate.Height = 14
        Me.DGVResC.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGVResC.Size = New System.Drawing.Size(730, 329)
        Me.DGVResC.StandardTab = True
        Me.DGVResC.TabIndex = 44
        '
        'DGVResCfecha
        '
        Me.DGVResCfecha.DataPropertyName = "fecha"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle24.Format = "d"
        Me.DGVResCfecha.DefaultCellStyle = DataGridViewCellStyle24
        Me.DGVResCfecha.HeaderText = "Fecha"
        Me.DGVResCfecha.Name = "DGVResCfecha"
        Me.DGVResCfecha.ReadOnly = True
        Me.DGVResCfecha.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.DGVResCfecha.Width = 52
        '
        'DGVResCmodulo
        '
        Me.DGVResCmodulo.DataPropertyName = "modulo"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVResCmodulo.DefaultCellStyle = DataGridViewCellStyle25
        Me.DGVResCmodulo.HeaderText = "Módulo"
        Me.DGVResCmodulo.Name = "DGVResCmodulo"
        Me.DGVResCmodulo.ReadOnly = True
        Me.DGVResCmodulo.Width = 45
        '
        'DGVResCvalor
        '
        Me.DGVResCvalor.DataPropertyName = "valor"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVResCvalor.DefaultCellStyle = DataGridViewCellStyle26
        Me.DGVResCvalor.HeaderText = "Nº"
        Me.DGVResCvalor.Name = "DGVResCvalor"
        Me.DGVResCvalor.ReadOnly = True
        Me.DGVResCvalor.Width = 47
        '
        'DGVResCDetalle
        '
        Me.DGVResCDetalle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DGVResCDetalle.DataPropertyName = "detalle"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DGVResCDetalle.DefaultCellStyle = DataGridViewCellStyle27
        Me.DGVResCDetalle.HeaderText = "Detalle"
        Me.DGVResCDetalle.Name = "DGVResCDetalle"
        Me.DGVResCDetalle.ReadOnly = True
        '
        'DGVResCobs
        '
        Me.DGVResCobs.DataPropertyName = "Obs"
        Me.DGVResCobs.HeaderText = "Observaciones"
        Me.DGVResCobs.Name = "DGVResCobs"
        Me.DGVResCobs.ReadOnly = True
        Me.DGVResCobs.Width = 155
        '
        'DGVResCdebe
        '
        Me.DGVResCdebe.DataPropertyName = "debe"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle28.Format = "F2"
        Me.DGVResCdebe.DefaultCellStyle = DataGridViewCellStyle28
        Me.DGVResCdebe.HeaderText = "Debe"
        Me.DGVResCdebe.Name = "DGVResCdebe"
        Me.DGVResCdebe.ReadOnly = True
        Me.DGVResCdebe.Width = 72
        '
        'DGVResChaber
        '
        Me.DGVResChaber.DataPropertyName = "haber"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle29.Format = "F2"
        Me.DGVResChaber.DefaultCellStyle = DataGridViewCellStyle29
        Me.DGVResChaber.HeaderText = "Haber"
        Me.DGVResChaber.Name = "DGVResChaber"
        Me.DGVResChaber.ReadOnly = True
        Me.DGVResChaber.Width = 72
        '
        'DGVResCsaldo
        '
        Me.DGVResCsaldo.DataPropertyName = "saldo"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle30.Format = "F2"
        Me.DGVResCsaldo.DefaultCellStyle = DataGridViewCellStyle30
        Me.DGVResCsaldo.HeaderText = "Saldo"
        Me.DGVResCsaldo.Name = "DGVResCsaldo"
        Me.DGVResCsaldo.ReadOnly = True
        Me.DGVResCsaldo.Width = 72
        '
        'DGVResCSubdiario
        '
        Me.DGVResCSubdiario.DataPropertyName = "subdiario"
        Me.DGVResCSubdiario.HeaderText = "Fecha"
        Me.DGVResCSubdiario.Name = "DGVResCSubdiario"
        Me.DGVResCSubdiario.ReadOnly = True
        Me.DGVResCSubdiario.Visible = False
        '
        'DGVResCOP
        '
        Me.DGVResCOP.DataPropertyName = "op"
        Me.DGVResCOP.HeaderText = "OP"
        Me.DGVResCOP.Name = "DGVResCOP"
        Me.DGVResCOP.ReadOnly = True
        Me.DGVResCOP.Visible = False
        '
        'Lb2_2
        '
        Me.Lb2_2.AcceptsReturn = True
        Me.Lb2_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lb2_2.BackColor = System.Drawing.SystemColors.Control
        Me.Lb2_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lb2_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb2_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb2_2.Location = New System.Drawing.Point(652, 350)
        Me.Lb2_2.MaxLength = 0
        Me.Lb2_2.Name = "Lb2_2"
        Me.Lb2_2.ReadOnly = True
        Me.Lb2_2.Size = New System.Drawing.Size(77, 18)
        Me.Lb2_2.TabIndex = 20
        Me.Lb2_2.TabStop = False
        Me.Lb2_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lb2_1
        '
        Me.Lb2_1.AcceptsReturn = True
        Me.Lb2_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lb2_1.BackColor = System.Drawing.SystemColors.Control
        Me.Lb2_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lb2_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb2_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb2_1.Location = New System.Drawing.Point(575, 350)
        Me.Lb2_1.MaxLength = 0
        Me.Lb2_1.Name = "Lb2_1"
        Me.Lb2_1.ReadOnly = True
        Me.Lb2_1.Size = New System.Drawing.Size(77, 18)
        Me.Lb2_1.TabIndex = 19
        Me.Lb2_1.TabStop = False
        Me.Lb2_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lb2_0
        '
        Me.Lb2_0.AcceptsReturn = True
        Me.Lb2_0.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lb2_0.BackColor = System.Drawing.SystemColors.Control
        Me.Lb2_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lb2_0.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb2_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb2_0.Location = New System.Drawing.Point(498, 350)
        Me.Lb2_0.MaxLength = 0
        Me.Lb2_0.Name = "Lb2_0"
        Me.Lb2_0.ReadOnly = True
        Me.Lb2_0.Size = New System.Drawing.Size(77, 18)
        Me.Lb2_0.TabIndex = 18
        Me.Lb2_0.TabStop = False
        Me.Lb2_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lbcuenta2
        '
        Me.Lbcuenta2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbcuenta2.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Lbcuenta2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbcuenta2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbcuenta2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbcuenta2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbcuenta2.Location = New System.Drawing.Point(0, 5)
        Me.Lbcuenta2.Name = "Lbcuenta2"
        Me.Lbcuenta2.Size = New System.Drawing.Size(731, 17)
        Me.Lbcuenta2.TabIndex = 9
        Me.Lbcuenta2.Text = "Label2"
        Me.Lbcuenta2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lbcuenta2.UseMnemonic = False
        '
        'StB
        '
        Me.StB.AutoSize = False
        Me.StB.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StB.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._StB_Panel1, Me._StB_Panel2, Me._StB_Panel3})
        Me.StB.Location = New System.Drawing.Point(0, 422)
        Me.StB.Name = "StB"
        Me.StB.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StB.ShowItemToolTips = True
        Me.StB.Size = New System.Drawing.Size(737, 17)
        Me.StB.TabIndex = 32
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
        Me._StB_Panel1.Size = New System.Drawing.Size(558, 17)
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
        'Inventario
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Cerrar
        Me.ClientSize = New System.Drawing.Size(737, 439)
        Me.Controls.Add(Me.StB)
        Me.Controls.Add(Me.SSValores)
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
        Me.Name = "Inventario"
        Me.Opacity = 0.99R
        Me.ShowInTaskbar = False
        Me.Text = "Cuentas de valores"
        Me.Tlb.ResumeLayout(False)
        Me.Tlb.PerformLayout()
        Me.SSValores.ResumeLayout(False)
        Me._SSValores_TabPage0.ResumeLayout(False)
        Me._SSValores_TabPage0.PerformLayout()
        CType(Me.DGV88, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.DGV90, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV89, System.ComponentModel.ISupportInitialize).EndInit()
        Me._SSValores_TabPage1.ResumeLayout(False)
        Me._SSValores_TabPage1.PerformLayout()
        CType(Me.DGVResC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StB.ResumeLayout(False)
        Me.StB.PerformLayout()
        Me.ResumeLayout(False)

    End Sub


End Class
