Partial Class ResumenCompras
    Inherits System.Windows.Forms.Form

    'NOTE: La posterior declaración es exigida por el Diseñador de Windows Forms
    'Puede modificarse utilizando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.StB = New System.Windows.Forms.StatusStrip()
        Me._StB_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StB_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StB_Panel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Tlb = New System.Windows.Forms.ToolStrip()
        Me._Tlb_Info = New System.Windows.Forms.ToolStripSplitButton()
        Me._Tlb_Info0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._Tlb_Info1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tlb_Filtro = New System.Windows.Forms.ToolStripSplitButton()
        Me.CbImp = New System.Windows.Forms.ToolStripComboBox()
        Me.CbSuc = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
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
        Me.ChAño = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ChAgrupaImp = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChAgrupaSuc = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ChAgrupaTipo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChAgrupaNro = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChAgrupaAlícuota = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChAgrupaAlícuotaDDJJ = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ChAgrupaJur = New System.Windows.Forms.ToolStripMenuItem()
        Me.SSTab1 = New Dotnetrix.Controls.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.DGVImputacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVNombreimp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVSucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVNombresuc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVNeto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopiarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.CortarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.PegarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.EliminarFilaTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.Lb1_1 = New System.Windows.Forms.TextBox()
        Me.Lb1_0 = New System.Windows.Forms.TextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.DGVComp = New System.Windows.Forms.DataGridView()
        Me.DGVCompDia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVCompImputacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVCompProveedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVCompImputacion2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVCompNombreImp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVCompNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVCompNumero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVCompSucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVCompNeto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVCompTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Lb1_5 = New System.Windows.Forms.TextBox()
        Me.Lb1_4 = New System.Windows.Forms.TextBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.DGVPerc = New System.Windows.Forms.DataGridView()
        Me.DGVPercDia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVPercProveedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVPercImputacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVPercNumero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVPercSucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVPercTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVPerCCuit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVPercBruto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Lb1_9 = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.DGVP = New System.Windows.Forms.DataGridView()
        Me.DGVPImputacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVPNombreimp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVPNeto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVPTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVPSucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVPNombresuc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Lb1_3 = New System.Windows.Forms.TextBox()
        Me.Lb1_2 = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StB.SuspendLayout()
        Me.Tlb.SuspendLayout()
        Me.SSTab1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.DGVComp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.DGVPerc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.DGVP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(208, 280)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(45, 21)
        Me.Command1.TabIndex = 1
        Me.Command1.TabStop = False
        Me.Command1.Text = "Command1"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'StB
        '
        Me.StB.AutoSize = False
        Me.StB.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StB.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._StB_Panel1, Me._StB_Panel2, Me._StB_Panel3})
        Me.StB.Location = New System.Drawing.Point(0, 380)
        Me.StB.Name = "StB"
        Me.StB.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StB.ShowItemToolTips = True
        Me.StB.Size = New System.Drawing.Size(549, 17)
        Me.StB.TabIndex = 39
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
        Me._StB_Panel1.Size = New System.Drawing.Size(370, 17)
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
        'Tlb
        '
        Me.Tlb.AutoSize = False
        Me.Tlb.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Tlb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._Tlb_Info, Me.ToolStripSeparator2, Me._Tlb_Filtro, Me.ToolStripButton1, Me._Tlb_Busqueda, Me._Tlb_Button6, Me._Tlb_Impresion, Me._Tlb_Button10, Me._Tlb_Herramientas})
        Me.Tlb.Location = New System.Drawing.Point(0, 0)
        Me.Tlb.Name = "Tlb"
        Me.Tlb.Size = New System.Drawing.Size(549, 25)
        Me.Tlb.TabIndex = 40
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
        Me._Tlb_Info1.Enabled = False
        Me._Tlb_Info1.Image = My.Resources.Resources.Info2
        Me._Tlb_Info1.Name = "_Tlb_Info1"
        Me._Tlb_Info1.Size = New System.Drawing.Size(226, 22)
        Me._Tlb_Info1.Text = "Otra información vinculada"
        Me._Tlb_Info1.ToolTipText = "Información complementaria del movimiento seleccionado"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.AutoSize = False
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        '_Tlb_Filtro
        '
        Me._Tlb_Filtro.AutoSize = False
        Me._Tlb_Filtro.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._Tlb_Filtro.DropDownButtonWidth = 13
        Me._Tlb_Filtro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CbImp, Me.CbSuc})
        Me._Tlb_Filtro.Image = My.Resources.Resources.Filtrar
        Me._Tlb_Filtro.Name = "_Tlb_Filtro"
        Me._Tlb_Filtro.Size = New System.Drawing.Size(34, 22)
        Me._Tlb_Filtro.ToolTipText = "Filtro de datos"
        '
        'CbImp
        '
        Me.CbImp.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CbImp.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbImp.AutoSize = False
        Me.CbImp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbImp.DropDownWidth = 200
        Me.CbImp.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbImp.Name = "CbImp"
        Me.CbImp.Size = New System.Drawing.Size(185, 20)
        '
        'CbSuc
        '
        Me.CbSuc.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CbSuc.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbSuc.AutoSize = False
        Me.CbSuc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbSuc.DropDownWidth = 200
        Me.CbSuc.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbSuc.Name = "CbSuc"
        Me.CbSuc.Size = New System.Drawing.Size(185, 20)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.AutoSize = False
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Enabled = False
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(6, 22)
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
        Me._Tlb_Herramientas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChAño, Me.TsSep3, Me.ChAgrupaImp, Me.ChAgrupaSuc, Me.TsSep1, Me.ChAgrupaTipo, Me.ChAgrupaNro, Me.ChAgrupaAlícuota, Me.ChAgrupaAlícuotaDDJJ, Me.TsSep2, Me.ChAgrupaJur})
        Me._Tlb_Herramientas.Image = My.Resources.Resources.MoreOptions
        Me._Tlb_Herramientas.Name = "_Tlb_Herramientas"
        Me._Tlb_Herramientas.Size = New System.Drawing.Size(32, 22)
        Me._Tlb_Herramientas.ToolTipText = "Opciones adicionales del proceso"
        '
        'ChAño
        '
        Me.ChAño.CheckOnClick = True
        Me.ChAño.Image = My.Resources.Resources.AñoCompleto
        Me.ChAño.Name = "ChAño"
        Me.ChAño.Size = New System.Drawing.Size(270, 22)
        Me.ChAño.Text = "Procesar el año calendario completo"
        Me.ChAño.ToolTipText = "Active para visualizar las operaciones registradas" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "en el año calendario actualmente seleccionad" &
    "o."
        '
        'TsSep3
        '
        Me.TsSep3.Name = "TsSep3"
        Me.TsSep3.Size = New System.Drawing.Size(267, 6)
        '
        'ChAgrupaImp
        '
        Me.ChAgrupaImp.CheckOnClick = True
        Me.ChAgrupaImp.Name = "ChAgrupaImp"
        Me.ChAgrupaImp.Size = New System.Drawing.Size(270, 22)
        Me.ChAgrupaImp.Text = "Agrupar por imputación"
        Me.ChAgrupaImp.ToolTipText = "Active para mostrar sólo una línea totalizada" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "por cada imputación."
        '
        'ChAgrupaSuc
        '
        Me.ChAgrupaSuc.CheckOnClick = True
        Me.ChAgrupaSuc.Name = "ChAgrupaSuc"
        Me.ChAgrupaSuc.Size = New System.Drawing.Size(270, 22)
        Me.ChAgrupaSuc.Text = "Agrupar por sucursal"
        Me.ChAgrupaSuc.ToolTipText = "Active para mostrar sólo una línea totalizada" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "por cada sucursal."
        '
        'TsSep1
        '
        Me.TsSep1.Name = "TsSep1"
        Me.TsSep1.Size = New System.Drawing.Size(267, 6)
        Me.TsSep1.Visible = False
        '
        'ChAgrupaTipo
        '
        Me.ChAgrupaTipo.Checked = True
        Me.ChAgrupaTipo.CheckOnClick = True
        Me.ChAgrupaTipo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChAgrupaTipo.Name = "ChAgrupaTipo"
        Me.ChAgrupaTipo.Size = New System.Drawing.Size(270, 22)
        Me.ChAgrupaTipo.Text = "Agrupar por tipo de comprobante"
        Me.ChAgrupaTipo.ToolTipText = "Active para mostrar sólo una línea totalizada" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "por cada tipo de comprobante."
        Me.ChAgrupaTipo.Visible = False
        '
        'ChAgrupaNro
        '
        Me.ChAgrupaNro.CheckOnClick = True
        Me.ChAgrupaNro.Name = "ChAgrupaNro"
        Me.ChAgrupaNro.Size = New System.Drawing.Size(270, 22)
        Me.ChAgrupaNro.Text = "Agrupar por comprobante"
        Me.ChAgrupaNro.ToolTipText = "Active para mostrar una línea" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "por cada comprobante."
        Me.ChAgrupaNro.Visible = False
        '
        'ChAgrupaAlícuota
        '
        Me.ChAgrupaAlícuota.CheckOnClick = True
        Me.ChAgrupaAlícuota.Name = "ChAgrupaAlícuota"
        Me.ChAgrupaAlícuota.Size = New System.Drawing.Size(270, 22)
        Me.ChAgrupaAlícuota.Text = "Agrupar por alícuota"
        Me.ChAgrupaAlícuota.ToolTipText = "Active para mostrar sólo una línea totalizada"
        Me.ChAgrupaAlícuota.Visible = False
        '
        'ChAgrupaAlícuotaDDJJ
        '
        Me.ChAgrupaAlícuotaDDJJ.CheckOnClick = True
        Me.ChAgrupaAlícuotaDDJJ.Name = "ChAgrupaAlícuotaDDJJ"
        Me.ChAgrupaAlícuotaDDJJ.Size = New System.Drawing.Size(270, 22)
        Me.ChAgrupaAlícuotaDDJJ.Text = "Agrupar por alícuota (para DD.JJ. IVA)"
        Me.ChAgrupaAlícuotaDDJJ.ToolTipText = "Active para mostrar sólo una línea totalizada" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "por cada alícuota válida para la DD.JJ. de IV" &
    "A."
        Me.ChAgrupaAlícuotaDDJJ.Visible = False
        '
        'TsSep2
        '
        Me.TsSep2.Name = "TsSep2"
        Me.TsSep2.Size = New System.Drawing.Size(267, 6)
        Me.TsSep2.Visible = False
        '
        'ChAgrupaJur
        '
        Me.ChAgrupaJur.CheckOnClick = True
        Me.ChAgrupaJur.Name = "ChAgrupaJur"
        Me.ChAgrupaJur.Size = New System.Drawing.Size(270, 22)
        Me.ChAgrupaJur.Text = "Agrupar por jurisdicción"
        Me.ChAgrupaJur.ToolTipText = "Active para mostrar sólo una línea totalizada" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "por cada jurisdicción."
        Me.ChAgrupaJur.Visible = False
        '
        'SSTab1
        '
        Me.SSTab1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SSTab1.Controls.Add(Me.TabPage1)
        Me.SSTab1.Controls.Add(Me.TabPage3)
        Me.SSTab1.Controls.Add(Me.TabPage4)
        Me.SSTab1.Controls.Add(Me.TabPage2)
        Me.SSTab1.Location = New System.Drawing.Point(0, 28)
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.Size = New System.Drawing.Size(550, 352)
        Me.SSTab1.TabIndex = 42
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.DGV)
        Me.TabPage1.Controls.Add(Me.Lb1_1)
        Me.TabPage1.Controls.Add(Me.Lb1_0)
        Me.TabPage1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(542, 326)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Imputaciones"
        '
        'DGV
        '
        Me.DGV.AccessibleName = "c"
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
        Me.DGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGVImputacion, Me.DGVNombreimp, Me.DGVSucursal, Me.DGVNombresuc, Me.DGVNeto, Me.DGVTotal})
        Me.DGV.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGV.Location = New System.Drawing.Point(0, 4)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.RowHeadersVisible = False
        Me.DGV.RowHeadersWidth = 25
        Me.DGV.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGV.RowTemplate.Height = 14
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGV.Size = New System.Drawing.Size(542, 303)
        Me.DGV.StandardTab = True
        Me.DGV.TabIndex = 0
        '
        'DGVImputacion
        '
        Me.DGVImputacion.DataPropertyName = "imputacion"
        Me.DGVImputacion.HeaderText = "iº (código de imputación)"
        Me.DGVImputacion.Name = "DGVImputacion"
        Me.DGVImputacion.ReadOnly = True
        Me.DGVImputacion.Width = 17
        '
        'DGVNombreimp
        '
        Me.DGVNombreimp.DataPropertyName = "nombreimp"
        Me.DGVNombreimp.HeaderText = "Imputación"
        Me.DGVNombreimp.Name = "DGVNombreimp"
        Me.DGVNombreimp.ReadOnly = True
        Me.DGVNombreimp.Width = 173
        '
        'DGVSucursal
        '
        Me.DGVSucursal.DataPropertyName = "sucursal"
        Me.DGVSucursal.HeaderText = "sº (código de sucursal)"
        Me.DGVSucursal.Name = "DGVSucursal"
        Me.DGVSucursal.ReadOnly = True
        Me.DGVSucursal.Width = 17
        '
        'DGVNombresuc
        '
        Me.DGVNombresuc.DataPropertyName = "nombresuc"
        Me.DGVNombresuc.HeaderText = "Sucursal"
        Me.DGVNombresuc.Name = "DGVNombresuc"
        Me.DGVNombresuc.ReadOnly = True
        Me.DGVNombresuc.Width = 173
        '
        'DGVNeto
        '
        Me.DGVNeto.DataPropertyName = "neto"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "F2"
        Me.DGVNeto.DefaultCellStyle = DataGridViewCellStyle10
        Me.DGVNeto.HeaderText = "Neto I.V.A."
        Me.DGVNeto.Name = "DGVNeto"
        Me.DGVNeto.ReadOnly = True
        Me.DGVNeto.Width = 80
        '
        'DGVTotal
        '
        Me.DGVTotal.DataPropertyName = "total"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "F2"
        Me.DGVTotal.DefaultCellStyle = DataGridViewCellStyle11
        Me.DGVTotal.HeaderText = "Total"
        Me.DGVTotal.Name = "DGVTotal"
        Me.DGVTotal.ReadOnly = True
        Me.DGVTotal.Width = 80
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
        'Lb1_1
        '
        Me.Lb1_1.AcceptsReturn = True
        Me.Lb1_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lb1_1.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lb1_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1_1.Location = New System.Drawing.Point(469, 307)
        Me.Lb1_1.MaxLength = 0
        Me.Lb1_1.Name = "Lb1_1"
        Me.Lb1_1.ReadOnly = True
        Me.Lb1_1.Size = New System.Drawing.Size(60, 18)
        Me.Lb1_1.TabIndex = 43
        Me.Lb1_1.TabStop = False
        Me.Lb1_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lb1_0
        '
        Me.Lb1_0.AcceptsReturn = True
        Me.Lb1_0.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lb1_0.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lb1_0.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1_0.Location = New System.Drawing.Point(410, 307)
        Me.Lb1_0.MaxLength = 0
        Me.Lb1_0.Name = "Lb1_0"
        Me.Lb1_0.ReadOnly = True
        Me.Lb1_0.Size = New System.Drawing.Size(60, 18)
        Me.Lb1_0.TabIndex = 42
        Me.Lb1_0.TabStop = False
        Me.Lb1_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.DGVComp)
        Me.TabPage3.Controls.Add(Me.Lb1_5)
        Me.TabPage3.Controls.Add(Me.Lb1_4)
        Me.TabPage3.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(542, 326)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Alícuotas IVA"
        '
        'DGVComp
        '
        Me.DGVComp.AllowUserToAddRows = False
        Me.DGVComp.AllowUserToDeleteRows = False
        Me.DGVComp.AllowUserToOrderColumns = True
        Me.DGVComp.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.DGVComp.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.DGVComp.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGVComp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVComp.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.DGVComp.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 6.75!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVComp.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DGVComp.ColumnHeadersHeight = 19
        Me.DGVComp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGVComp.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGVCompDia, Me.DGVCompImputacion, Me.DGVCompProveedor, Me.DGVCompImputacion2, Me.DGVCompNombreImp, Me.DGVCompNombre, Me.DGVCompNumero, Me.DGVCompSucursal, Me.DGVCompNeto, Me.DGVCompTotal})
        Me.DGVComp.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGVComp.Location = New System.Drawing.Point(0, 4)
        Me.DGVComp.Name = "DGVComp"
        Me.DGVComp.ReadOnly = True
        Me.DGVComp.RowHeadersVisible = False
        Me.DGVComp.RowHeadersWidth = 25
        Me.DGVComp.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGVComp.RowTemplate.Height = 14
        Me.DGVComp.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGVComp.Size = New System.Drawing.Size(542, 303)
        Me.DGVComp.StandardTab = True
        Me.DGVComp.TabIndex = 54
        '
        'DGVCompDia
        '
        Me.DGVCompDia.DataPropertyName = "DIA"
        Me.DGVCompDia.HeaderText = "Fecha"
        Me.DGVCompDia.Name = "DGVCompDIA"
        Me.DGVCompDia.ReadOnly = True
        Me.DGVCompDia.Width = 55
        '
        'DGVCompImputacion
        '
        Me.DGVCompImputacion.DataPropertyName = "imputacion"
        Me.DGVCompImputacion.HeaderText = "Tº (tipo de comprobante)"
        Me.DGVCompImputacion.Name = "DGVCompImputacion"
        Me.DGVCompImputacion.ReadOnly = True
        Me.DGVCompImputacion.Width = 21
        '
        'DGVCompProveedor
        '
        Me.DGVCompProveedor.DataPropertyName = "nombresuc"
        Me.DGVCompProveedor.HeaderText = "Proveedor"
        Me.DGVCompProveedor.Name = "DGVCompProveedor"
        Me.DGVCompProveedor.ReadOnly = True
        '
        'DGVCompImputacion2
        '
        Me.DGVCompImputacion2.DataPropertyName = "imputacion"
        Me.DGVCompImputacion2.HeaderText = "Tº (tipo de comprobante)"
        Me.DGVCompImputacion2.Name = "DGVCompImputacion2"
        Me.DGVCompImputacion2.ReadOnly = True
        Me.DGVCompImputacion2.Width = 21
        '
        'DGVCompNombreImp
        '
        Me.DGVCompNombreImp.DataPropertyName = "nombreimp"
        Me.DGVCompNombreImp.HeaderText = "Tipo de comprobante"
        Me.DGVCompNombreImp.Name = "DGVCompNombreImp"
        Me.DGVCompNombreImp.ReadOnly = True
        Me.DGVCompNombreImp.Width = 173
        '
        'DGVCompNombre
        '
        Me.DGVCompNombre.DataPropertyName = "NOMBRESUC"
        Me.DGVCompNombre.HeaderText = "Descripción"
        Me.DGVCompNombre.Name = "DGVCompNombre"
        Me.DGVCompNombre.ReadOnly = True
        '
        'DGVCompNumero
        '
        Me.DGVCompNumero.DataPropertyName = "NOMBREIMP"
        Me.DGVCompNumero.HeaderText = "Número"
        Me.DGVCompNumero.Name = "DGVCompNumero"
        Me.DGVCompNumero.ReadOnly = True
        Me.DGVCompNumero.Width = 70
        '
        'DGVCompSucursal
        '
        Me.DGVCompSucursal.DataPropertyName = "SUCURSAL"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "F2"
        Me.DGVCompSucursal.DefaultCellStyle = DataGridViewCellStyle5
        Me.DGVCompSucursal.HeaderText = "%"
        Me.DGVCompSucursal.Name = "DGVCompSucursal"
        Me.DGVCompSucursal.ReadOnly = True
        Me.DGVCompSucursal.Width = 40
        '
        'DGVCompNeto
        '
        Me.DGVCompNeto.DataPropertyName = "neto"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "F2"
        Me.DGVCompNeto.DefaultCellStyle = DataGridViewCellStyle6
        Me.DGVCompNeto.HeaderText = "Neto I.V.A."
        Me.DGVCompNeto.Name = "DGVCompNeto"
        Me.DGVCompNeto.ReadOnly = True
        Me.DGVCompNeto.Width = 80
        '
        'DGVCompTotal
        '
        Me.DGVCompTotal.DataPropertyName = "total"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "F2"
        Me.DGVCompTotal.DefaultCellStyle = DataGridViewCellStyle7
        Me.DGVCompTotal.HeaderText = "I.V.A."
        Me.DGVCompTotal.Name = "DGVCompTotal"
        Me.DGVCompTotal.ReadOnly = True
        Me.DGVCompTotal.Width = 80
        '
        'Lb1_5
        '
        Me.Lb1_5.AcceptsReturn = True
        Me.Lb1_5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lb1_5.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lb1_5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1_5.Location = New System.Drawing.Point(470, 307)
        Me.Lb1_5.MaxLength = 0
        Me.Lb1_5.Name = "Lb1_5"
        Me.Lb1_5.ReadOnly = True
        Me.Lb1_5.Size = New System.Drawing.Size(60, 18)
        Me.Lb1_5.TabIndex = 48
        Me.Lb1_5.TabStop = False
        Me.Lb1_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lb1_4
        '
        Me.Lb1_4.AcceptsReturn = True
        Me.Lb1_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lb1_4.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lb1_4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1_4.Location = New System.Drawing.Point(411, 307)
        Me.Lb1_4.MaxLength = 0
        Me.Lb1_4.Name = "Lb1_4"
        Me.Lb1_4.ReadOnly = True
        Me.Lb1_4.Size = New System.Drawing.Size(60, 18)
        Me.Lb1_4.TabIndex = 47
        Me.Lb1_4.TabStop = False
        Me.Lb1_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage4.Controls.Add(Me.DGVPerc)
        Me.TabPage4.Controls.Add(Me.Lb1_9)
        Me.TabPage4.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(542, 326)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Percepciones II.BB."
        '
        'DGVPerc
        '
        Me.DGVPerc.AllowUserToAddRows = False
        Me.DGVPerc.AllowUserToDeleteRows = False
        Me.DGVPerc.AllowUserToOrderColumns = True
        Me.DGVPerc.AllowUserToResizeRows = False
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.ControlLight
        Me.DGVPerc.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle8
        Me.DGVPerc.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGVPerc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVPerc.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.DGVPerc.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Arial", 6.75!)
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVPerc.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.DGVPerc.ColumnHeadersHeight = 19
        Me.DGVPerc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGVPerc.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGVPercDia, Me.DGVPercProveedor, Me.DGVPercImputacion, Me.DGVPercNumero, Me.DGVPercSucursal, Me.DGVPercTotal, Me.DGVPerCCuit, Me.DGVPercBruto})
        Me.DGVPerc.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGVPerc.Location = New System.Drawing.Point(0, 4)
        Me.DGVPerc.Name = "DGVPerc"
        Me.DGVPerc.ReadOnly = True
        Me.DGVPerc.RowHeadersVisible = False
        Me.DGVPerc.RowHeadersWidth = 25
        Me.DGVPerc.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGVPerc.RowTemplate.Height = 14
        Me.DGVPerc.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGVPerc.Size = New System.Drawing.Size(542, 303)
        Me.DGVPerc.StandardTab = True
        Me.DGVPerc.TabIndex = 55
        '
        'DGVPercDia
        '
        Me.DGVPercDia.DataPropertyName = "DIA"
        Me.DGVPercDia.HeaderText = "Fecha"
        Me.DGVPercDia.Name = "DGVPercDia"
        Me.DGVPercDia.ReadOnly = True
        Me.DGVPercDia.Width = 55
        '
        'DGVPercProveedor
        '
        Me.DGVPercProveedor.DataPropertyName = "nombresuc"
        Me.DGVPercProveedor.HeaderText = "Proveedor"
        Me.DGVPercProveedor.Name = "DGVPercProveedor"
        Me.DGVPercProveedor.ReadOnly = True
        Me.DGVPercProveedor.Width = 150
        '
        'DGVPercImputacion
        '
        Me.DGVPercImputacion.DataPropertyName = "imputacion"
        Me.DGVPercImputacion.HeaderText = "Tº (tipo de comprobante)"
        Me.DGVPercImputacion.Name = "DGVPercImputacion"
        Me.DGVPercImputacion.ReadOnly = True
        Me.DGVPercImputacion.Width = 21
        '
        'DGVPercNumero
        '
        Me.DGVPercNumero.DataPropertyName = "NOMBREIMP"
        Me.DGVPercNumero.HeaderText = "Número"
        Me.DGVPercNumero.Name = "DGVPercNumero"
        Me.DGVPercNumero.ReadOnly = True
        Me.DGVPercNumero.Width = 70
        '
        'DGVPercSucursal
        '
        Me.DGVPercSucursal.DataPropertyName = "SUCURSAL"
        Me.DGVPercSucursal.HeaderText = "Jurisdicción"
        Me.DGVPercSucursal.Name = "DGVPercSucursal"
        Me.DGVPercSucursal.ReadOnly = True
        Me.DGVPercSucursal.Width = 150
        '
        'DGVPercTotal
        '
        Me.DGVPercTotal.DataPropertyName = "total"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "F2"
        Me.DGVPercTotal.DefaultCellStyle = DataGridViewCellStyle12
        Me.DGVPercTotal.HeaderText = "Importe"
        Me.DGVPercTotal.Name = "DGVPercTotal"
        Me.DGVPercTotal.ReadOnly = True
        Me.DGVPercTotal.Width = 80
        '
        'DGVPerCCuit
        '
        Me.DGVPerCCuit.DataPropertyName = "cuit"
        Me.DGVPerCCuit.HeaderText = "CUIT"
        Me.DGVPerCCuit.Name = "DGVPerCCuit"
        Me.DGVPerCCuit.ReadOnly = True
        Me.DGVPerCCuit.Visible = False
        '
        'DGVPercBruto
        '
        Me.DGVPercBruto.DataPropertyName = "bruto"
        Me.DGVPercBruto.HeaderText = "Bruto"
        Me.DGVPercBruto.Name = "DGVPercBruto"
        Me.DGVPercBruto.ReadOnly = True
        Me.DGVPercBruto.Visible = False
        '
        'Lb1_9
        '
        Me.Lb1_9.AcceptsReturn = True
        Me.Lb1_9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lb1_9.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lb1_9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1_9.Location = New System.Drawing.Point(391, 307)
        Me.Lb1_9.MaxLength = 0
        Me.Lb1_9.Name = "Lb1_9"
        Me.Lb1_9.ReadOnly = True
        Me.Lb1_9.Size = New System.Drawing.Size(60, 18)
        Me.Lb1_9.TabIndex = 57
        Me.Lb1_9.TabStop = False
        Me.Lb1_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.DGVP)
        Me.TabPage2.Controls.Add(Me.Lb1_3)
        Me.TabPage2.Controls.Add(Me.Lb1_2)
        Me.TabPage2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(542, 326)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Pagos"
        '
        'DGVP
        '
        Me.DGVP.AllowUserToAddRows = False
        Me.DGVP.AllowUserToDeleteRows = False
        Me.DGVP.AllowUserToOrderColumns = True
        Me.DGVP.AllowUserToResizeRows = False
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.ControlLight
        Me.DGVP.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.DGVP.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGVP.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVP.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.DGVP.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVP.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.DGVP.ColumnHeadersHeight = 19
        Me.DGVP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGVP.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGVPImputacion, Me.DGVPNombreimp, Me.DGVPNeto, Me.DGVPTotal, Me.DGVPSucursal, Me.DGVPNombresuc})
        Me.DGVP.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGVP.Location = New System.Drawing.Point(0, 4)
        Me.DGVP.Name = "DGVP"
        Me.DGVP.ReadOnly = True
        Me.DGVP.RowHeadersVisible = False
        Me.DGVP.RowHeadersWidth = 25
        Me.DGVP.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGVP.RowTemplate.Height = 14
        Me.DGVP.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGVP.Size = New System.Drawing.Size(542, 303)
        Me.DGVP.StandardTab = True
        Me.DGVP.TabIndex = 45
        '
        'DGVPImputacion
        '
        Me.DGVPImputacion.DataPropertyName = "imputacion"
        Me.DGVPImputacion.HeaderText = "iº (código de imputación)"
        Me.DGVPImputacion.Name = "DGVPImputacion"
        Me.DGVPImputacion.ReadOnly = True
        Me.DGVPImputacion.Width = 17
        '
        'DGVPNombreimp
        '
        Me.DGVPNombreimp.DataPropertyName = "nombreimp"
        Me.DGVPNombreimp.HeaderText = "Imputación"
        Me.DGVPNombreimp.Name = "DGVPNombreimp"
        Me.DGVPNombreimp.ReadOnly = True
        Me.DGVPNombreimp.Width = 173
        '
        'DGVPNeto
        '
        Me.DGVPNeto.DataPropertyName = "neto"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "F2"
        Me.DGVPNeto.DefaultCellStyle = DataGridViewCellStyle15
        Me.DGVPNeto.HeaderText = "Pago neto"
        Me.DGVPNeto.Name = "DGVPNeto"
        Me.DGVPNeto.ReadOnly = True
        Me.DGVPNeto.Width = 80
        '
        'DGVPTotal
        '
        Me.DGVPTotal.DataPropertyName = "total"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "F2"
        Me.DGVPTotal.DefaultCellStyle = DataGridViewCellStyle16
        Me.DGVPTotal.HeaderText = "Pago total"
        Me.DGVPTotal.Name = "DGVPTotal"
        Me.DGVPTotal.ReadOnly = True
        Me.DGVPTotal.Width = 80
        '
        'DGVPSucursal
        '
        Me.DGVPSucursal.DataPropertyName = "sucursal"
        Me.DGVPSucursal.HeaderText = "Sucursal"
        Me.DGVPSucursal.Name = "DGVPSucursal"
        Me.DGVPSucursal.ReadOnly = True
        Me.DGVPSucursal.Visible = False
        '
        'DGVPNombresuc
        '
        Me.DGVPNombresuc.DataPropertyName = "nombresuc"
        Me.DGVPNombresuc.HeaderText = "Nombresuc"
        Me.DGVPNombresuc.Name = "DGVPNombresuc"
        Me.DGVPNombresuc.ReadOnly = True
        Me.DGVPNombresuc.Visible = False
        '
        'Lb1_3
        '
        Me.Lb1_3.AcceptsReturn = True
        Me.Lb1_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lb1_3.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lb1_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1_3.Location = New System.Drawing.Point(462, 307)
        Me.Lb1_3.MaxLength = 0
        Me.Lb1_3.Name = "Lb1_3"
        Me.Lb1_3.ReadOnly = True
        Me.Lb1_3.Size = New System.Drawing.Size(60, 18)
        Me.Lb1_3.TabIndex = 47
        Me.Lb1_3.TabStop = False
        Me.Lb1_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lb1_2
        '
        Me.Lb1_2.AcceptsReturn = True
        Me.Lb1_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lb1_2.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lb1_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1_2.Location = New System.Drawing.Point(403, 307)
        Me.Lb1_2.MaxLength = 0
        Me.Lb1_2.Name = "Lb1_2"
        Me.Lb1_2.ReadOnly = True
        Me.Lb1_2.Size = New System.Drawing.Size(60, 18)
        Me.Lb1_2.TabIndex = 46
        Me.Lb1_2.TabStop = False
        Me.Lb1_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'ResumenCompras
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Command1
        Me.ClientSize = New System.Drawing.Size(549, 397)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.Tlb)
        Me.Controls.Add(Me.StB)
        Me.Controls.Add(Me.Command1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 19)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(400, 260)
        Me.Name = "ResumenCompras"
        Me.Opacity = 0.99R
        Me.ShowInTaskbar = False
        Me.Text = "Resumen de imputaciones de compras y/o pagos"
        Me.StB.ResumeLayout(False)
        Me.StB.PerformLayout()
        Me.Tlb.ResumeLayout(False)
        Me.Tlb.PerformLayout()
        Me.SSTab1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.DGVComp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.DGVPerc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.DGVP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
