Partial Class ZListas
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.StB = New System.Windows.Forms.StatusStrip()
        Me._StB_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StB_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StB_Panel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TsbExpande = New System.Windows.Forms.ToolStripDropDownButton()
        Me.SSTab1 = New Dotnetrix.Controls.TabControl()
        Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.DGVL = New System.Windows.Forms.DataGridView()
        Me.DGVLCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVLNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVLFormula = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVLUsa = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopiarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.CortarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.PegarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.EliminarFilaTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me._SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.DGVG = New System.Windows.Forms.DataGridView()
        Me.DGVGCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVGNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVGUso = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me._SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
        Me.DGVA = New System.Windows.Forms.DataGridView()
        Me.DGVACodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVANombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVACosto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVAMargen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVAPrecio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVAIVA = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DGVAIIBB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVACostoAd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVACostoPorc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVAUsa = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DGVAObs = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVAGrupo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVAID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVA2 = New System.Windows.Forms.DataGridView()
        Me.DGVA2Detalle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVA2Formula = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVA2Neto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVA2Iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVA2Total = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LbNavega = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._Tlb_A = New System.Windows.Forms.ToolStripButton()
        Me._Tlb_M = New System.Windows.Forms.ToolStripButton()
        Me._Tlb_B = New System.Windows.Forms.ToolStripButton()
        Me._Tlb_Button4 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tlb_Filtro = New System.Windows.Forms.ToolStripButton()
        Me._Tlb_Button8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tlb_ListaR = New System.Windows.Forms.ToolStripButton()
        Me._Tlb_Lista = New System.Windows.Forms.ToolStripButton()
        Me.Tlb = New System.Windows.Forms.ToolStrip()
        Me._Tlb_Busqueda = New System.Windows.Forms.ToolStripSplitButton()
        Me._Tlb_Busqueda0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._Tlb_Busqueda1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tlb_Busqueda2 = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.ChEnUso = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tlb_AjustaValores = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tlb_Selecciona = New System.Windows.Forms.ToolStripButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TxBuscaArts = New System.Windows.Forms.TextBox()
        Me.LbBuscaArts = New System.Windows.Forms.Label()
        Me.StB.SuspendLayout()
        Me.SSTab1.SuspendLayout()
        Me._SSTab1_TabPage0.SuspendLayout()
        CType(Me.DGVL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me._SSTab1_TabPage1.SuspendLayout()
        CType(Me.DGVG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._SSTab1_TabPage2.SuspendLayout()
        CType(Me.DGVA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGVA2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tlb.SuspendLayout()
        Me.SuspendLayout()
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(258, 352)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(29, 17)
        Me.Command1.TabIndex = 4
        Me.Command1.TabStop = False
        Me.Command1.Text = "Command1"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'StB
        '
        Me.StB.AutoSize = False
        Me.StB.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StB.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._StB_Panel1, Me._StB_Panel2, Me._StB_Panel3, Me.TsbExpande})
        Me.StB.Location = New System.Drawing.Point(0, 411)
        Me.StB.Name = "StB"
        Me.StB.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StB.ShowItemToolTips = True
        Me.StB.Size = New System.Drawing.Size(706, 17)
        Me.StB.TabIndex = 37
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
        Me._StB_Panel1.Size = New System.Drawing.Size(507, 17)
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
        'TsbExpande
        '
        Me.TsbExpande.AutoToolTip = False
        Me.TsbExpande.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsbExpande.Image = My.Resources.Resources.BÚltimo
        Me.TsbExpande.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbExpande.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.TsbExpande.Name = "TsbExpande"
        Me.TsbExpande.ShowDropDownArrow = False
        Me.TsbExpande.Size = New System.Drawing.Size(20, 16)
        Me.TsbExpande.Text = "ToolStripDropDownButton1"
        Me.TsbExpande.ToolTipText = "Si el tamaño de pantalla lo permite, expande el formulario para mostrar todas las" &
    " columnas de la grilla"
        '
        'SSTab1
        '
        Me.SSTab1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage2)
        Me.SSTab1.Location = New System.Drawing.Point(0, 28)
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.Size = New System.Drawing.Size(707, 383)
        Me.SSTab1.TabIndex = 38
        Me.SSTab1.TabStop = False
        '
        '_SSTab1_TabPage0
        '
        Me._SSTab1_TabPage0.Controls.Add(Me.DGVL)
        Me._SSTab1_TabPage0.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._SSTab1_TabPage0.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage0.Name = "_SSTab1_TabPage0"
        Me._SSTab1_TabPage0.Size = New System.Drawing.Size(699, 357)
        Me._SSTab1_TabPage0.TabIndex = 2
        Me._SSTab1_TabPage0.Text = "Listas de precios"
        '
        'DGVL
        '
        Me.DGVL.AllowUserToAddRows = False
        Me.DGVL.AllowUserToDeleteRows = False
        Me.DGVL.AllowUserToOrderColumns = True
        Me.DGVL.AllowUserToResizeRows = False
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.ControlLight
        Me.DGVL.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle15
        Me.DGVL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DGVL.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVL.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.DGVL.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVL.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.DGVL.ColumnHeadersHeight = 19
        Me.DGVL.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGVL.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGVLCodigo, Me.DGVLNombre, Me.DGVLFormula, Me.DGVLUsa})
        Me.DGVL.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGVL.Location = New System.Drawing.Point(0, 4)
        Me.DGVL.Name = "DGVL"
        Me.DGVL.ReadOnly = True
        Me.DGVL.RowHeadersVisible = False
        Me.DGVL.RowHeadersWidth = 25
        Me.DGVL.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGVL.RowTemplate.Height = 14
        Me.DGVL.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGVL.Size = New System.Drawing.Size(416, 353)
        Me.DGVL.StandardTab = True
        Me.DGVL.TabIndex = 0
        '
        'DGVLCodigo
        '
        Me.DGVLCodigo.DataPropertyName = "codigo"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVLCodigo.DefaultCellStyle = DataGridViewCellStyle17
        Me.DGVLCodigo.HeaderText = "Código"
        Me.DGVLCodigo.Name = "DGVLCodigo"
        Me.DGVLCodigo.ReadOnly = True
        Me.DGVLCodigo.Width = 38
        '
        'DGVLNombre
        '
        Me.DGVLNombre.DataPropertyName = "nombre"
        Me.DGVLNombre.HeaderText = "Descripción"
        Me.DGVLNombre.Name = "DGVLNombre"
        Me.DGVLNombre.ReadOnly = True
        Me.DGVLNombre.Width = 200
        '
        'DGVLFormula
        '
        Me.DGVLFormula.DataPropertyName = "formula"
        Me.DGVLFormula.HeaderText = "Fórmula"
        Me.DGVLFormula.Name = "DGVLFormula"
        Me.DGVLFormula.ReadOnly = True
        Me.DGVLFormula.Width = 130
        '
        'DGVLUsa
        '
        Me.DGVLUsa.DataPropertyName = "usa"
        Me.DGVLUsa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DGVLUsa.HeaderText = "Uso"
        Me.DGVLUsa.Name = "DGVLUsa"
        Me.DGVLUsa.ReadOnly = True
        Me.DGVLUsa.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVLUsa.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DGVLUsa.Width = 30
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
        '_SSTab1_TabPage1
        '
        Me._SSTab1_TabPage1.Controls.Add(Me.DGVG)
        Me._SSTab1_TabPage1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._SSTab1_TabPage1.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage1.Name = "_SSTab1_TabPage1"
        Me._SSTab1_TabPage1.Size = New System.Drawing.Size(699, 357)
        Me._SSTab1_TabPage1.TabIndex = 3
        Me._SSTab1_TabPage1.Text = "Grupos de artículos"
        '
        'DGVG
        '
        Me.DGVG.AllowUserToAddRows = False
        Me.DGVG.AllowUserToDeleteRows = False
        Me.DGVG.AllowUserToOrderColumns = True
        Me.DGVG.AllowUserToResizeRows = False
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.ControlLight
        Me.DGVG.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle18
        Me.DGVG.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DGVG.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVG.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.DGVG.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVG.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.DGVG.ColumnHeadersHeight = 19
        Me.DGVG.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGVG.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGVGCodigo, Me.DGVGNombre, Me.DGVGUso})
        Me.DGVG.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGVG.Location = New System.Drawing.Point(0, 4)
        Me.DGVG.Name = "DGVG"
        Me.DGVG.ReadOnly = True
        Me.DGVG.RowHeadersVisible = False
        Me.DGVG.RowHeadersWidth = 25
        Me.DGVG.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGVG.RowTemplate.Height = 14
        Me.DGVG.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGVG.Size = New System.Drawing.Size(416, 353)
        Me.DGVG.StandardTab = True
        Me.DGVG.TabIndex = 38
        '
        'DGVGCodigo
        '
        Me.DGVGCodigo.DataPropertyName = "codigo"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVGCodigo.DefaultCellStyle = DataGridViewCellStyle20
        Me.DGVGCodigo.HeaderText = "Código"
        Me.DGVGCodigo.Name = "DGVGCodigo"
        Me.DGVGCodigo.ReadOnly = True
        Me.DGVGCodigo.Width = 38
        '
        'DGVGNombre
        '
        Me.DGVGNombre.DataPropertyName = "nombre"
        Me.DGVGNombre.HeaderText = "Descripción"
        Me.DGVGNombre.Name = "DGVGNombre"
        Me.DGVGNombre.ReadOnly = True
        Me.DGVGNombre.Width = 330
        '
        'DGVGUso
        '
        Me.DGVGUso.DataPropertyName = "usa"
        Me.DGVGUso.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DGVGUso.HeaderText = "Uso"
        Me.DGVGUso.Name = "DGVGUso"
        Me.DGVGUso.ReadOnly = True
        Me.DGVGUso.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVGUso.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DGVGUso.Width = 30
        '
        '_SSTab1_TabPage2
        '
        Me._SSTab1_TabPage2.Controls.Add(Me.DGVA)
        Me._SSTab1_TabPage2.Controls.Add(Me.DGVA2)
        Me._SSTab1_TabPage2.Controls.Add(Me.Label4)
        Me._SSTab1_TabPage2.Controls.Add(Me.Label3)
        Me._SSTab1_TabPage2.Controls.Add(Me.LbNavega)
        Me._SSTab1_TabPage2.Controls.Add(Me.Label2)
        Me._SSTab1_TabPage2.Controls.Add(Me.Label1)
        Me._SSTab1_TabPage2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._SSTab1_TabPage2.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage2.Name = "_SSTab1_TabPage2"
        Me._SSTab1_TabPage2.Size = New System.Drawing.Size(699, 357)
        Me._SSTab1_TabPage2.TabIndex = 4
        Me._SSTab1_TabPage2.Text = "Listado de artículos"
        '
        'DGVA
        '
        Me.DGVA.AllowUserToOrderColumns = True
        Me.DGVA.AllowUserToResizeRows = False
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.ControlLight
        Me.DGVA.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.DGVA.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGVA.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVA.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.DGVA.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVA.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.DGVA.ColumnHeadersHeight = 19
        Me.DGVA.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGVA.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGVACodigo, Me.DGVANombre, Me.DGVACosto, Me.DGVAMargen, Me.DGVAPrecio, Me.DGVAIVA, Me.DGVAIIBB, Me.DGVACostoAd, Me.DGVACostoPorc, Me.DGVAUsa, Me.DGVAObs, Me.DGVAGrupo, Me.DGVAID})
        Me.DGVA.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGVA.Location = New System.Drawing.Point(0, 4)
        Me.DGVA.Name = "DGVA"
        Me.DGVA.RowHeadersWidth = 25
        Me.DGVA.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGVA.RowTemplate.Height = 17
        Me.DGVA.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGVA.Size = New System.Drawing.Size(698, 324)
        Me.DGVA.TabIndex = 38
        '
        'DGVACodigo
        '
        Me.DGVACodigo.DataPropertyName = "codigo"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVACodigo.DefaultCellStyle = DataGridViewCellStyle1
        Me.DGVACodigo.Frozen = True
        Me.DGVACodigo.HeaderText = "Código"
        Me.DGVACodigo.MaxInputLength = 8
        Me.DGVACodigo.Name = "DGVACodigo"
        Me.DGVACodigo.Width = 50
        '
        'DGVANombre
        '
        Me.DGVANombre.DataPropertyName = "nombre"
        Me.DGVANombre.Frozen = True
        Me.DGVANombre.HeaderText = "Descripción"
        Me.DGVANombre.MaxInputLength = 255
        Me.DGVANombre.Name = "DGVANombre"
        Me.DGVANombre.Width = 200
        '
        'DGVACosto
        '
        Me.DGVACosto.DataPropertyName = "costo"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "F2"
        Me.DGVACosto.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGVACosto.HeaderText = "Costo"
        Me.DGVACosto.Name = "DGVACosto"
        Me.DGVACosto.Width = 52
        '
        'DGVAMargen
        '
        Me.DGVAMargen.DataPropertyName = "margen"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "F2"
        Me.DGVAMargen.DefaultCellStyle = DataGridViewCellStyle3
        Me.DGVAMargen.HeaderText = "Margen"
        Me.DGVAMargen.Name = "DGVAMargen"
        Me.DGVAMargen.Width = 52
        '
        'DGVAPrecio
        '
        Me.DGVAPrecio.DataPropertyName = "precio"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "F2"
        Me.DGVAPrecio.DefaultCellStyle = DataGridViewCellStyle4
        Me.DGVAPrecio.HeaderText = "Px. Neto"
        Me.DGVAPrecio.Name = "DGVAPrecio"
        Me.DGVAPrecio.Width = 52
        '
        'DGVAIVA
        '
        Me.DGVAIVA.DataPropertyName = "iva"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "F2"
        Me.DGVAIVA.DefaultCellStyle = DataGridViewCellStyle5
        Me.DGVAIVA.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.DGVAIVA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DGVAIVA.HeaderText = "% Iva"
        Me.DGVAIVA.Name = "DGVAIVA"
        Me.DGVAIVA.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVAIVA.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DGVAIVA.Width = 50
        '
        'DGVAIIBB
        '
        Me.DGVAIIBB.DataPropertyName = "iibb"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "F2"
        Me.DGVAIIBB.DefaultCellStyle = DataGridViewCellStyle6
        Me.DGVAIIBB.HeaderText = "% IB"
        Me.DGVAIIBB.Name = "DGVAIIBB"
        Me.DGVAIIBB.Width = 36
        '
        'DGVACostoAd
        '
        Me.DGVACostoAd.DataPropertyName = "costoad"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "F2"
        Me.DGVACostoAd.DefaultCellStyle = DataGridViewCellStyle7
        Me.DGVACostoAd.HeaderText = "Ad. $"
        Me.DGVACostoAd.Name = "DGVACostoAd"
        Me.DGVACostoAd.Width = 52
        '
        'DGVACostoPorc
        '
        Me.DGVACostoPorc.DataPropertyName = "costoporc"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "p"
        Me.DGVACostoPorc.DefaultCellStyle = DataGridViewCellStyle8
        Me.DGVACostoPorc.HeaderText = "Ad. %"
        Me.DGVACostoPorc.Name = "DGVACostoPorc"
        Me.DGVACostoPorc.Width = 52
        '
        'DGVAUsa
        '
        Me.DGVAUsa.DataPropertyName = "usa"
        Me.DGVAUsa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DGVAUsa.HeaderText = "Uso"
        Me.DGVAUsa.Name = "DGVAUsa"
        Me.DGVAUsa.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVAUsa.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DGVAUsa.Width = 25
        '
        'DGVAObs
        '
        Me.DGVAObs.DataPropertyName = "obs"
        Me.DGVAObs.HeaderText = "Observaciones"
        Me.DGVAObs.MaxInputLength = 255
        Me.DGVAObs.Name = "DGVAObs"
        Me.DGVAObs.Width = 180
        '
        'DGVAGrupo
        '
        Me.DGVAGrupo.DataPropertyName = "grupo"
        Me.DGVAGrupo.HeaderText = "Grupo"
        Me.DGVAGrupo.Name = "DGVAGrupo"
        Me.DGVAGrupo.Visible = False
        '
        'DGVAID
        '
        Me.DGVAID.DataPropertyName = "ID"
        Me.DGVAID.HeaderText = "ID"
        Me.DGVAID.Name = "DGVAID"
        Me.DGVAID.Visible = False
        '
        'DGVA2
        '
        Me.DGVA2.AllowUserToAddRows = False
        Me.DGVA2.AllowUserToDeleteRows = False
        Me.DGVA2.AllowUserToOrderColumns = True
        Me.DGVA2.AllowUserToResizeRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.ControlLight
        Me.DGVA2.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.DGVA2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGVA2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVA2.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.DGVA2.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVA2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.DGVA2.ColumnHeadersHeight = 17
        Me.DGVA2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGVA2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGVA2Detalle, Me.DGVA2Formula, Me.DGVA2Neto, Me.DGVA2Iva, Me.DGVA2Total})
        Me.DGVA2.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGVA2.Location = New System.Drawing.Point(344, 252)
        Me.DGVA2.Name = "DGVA2"
        Me.DGVA2.ReadOnly = True
        Me.DGVA2.RowHeadersVisible = False
        Me.DGVA2.RowHeadersWidth = 25
        Me.DGVA2.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGVA2.RowTemplate.Height = 12
        Me.DGVA2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGVA2.Size = New System.Drawing.Size(355, 105)
        Me.DGVA2.StandardTab = True
        Me.DGVA2.TabIndex = 41
        Me.DGVA2.Visible = False
        '
        'DGVA2Detalle
        '
        Me.DGVA2Detalle.DataPropertyName = "nombre"
        Me.DGVA2Detalle.HeaderText = "Detalle"
        Me.DGVA2Detalle.Name = "DGVA2Detalle"
        Me.DGVA2Detalle.ReadOnly = True
        Me.DGVA2Detalle.Width = 140
        '
        'DGVA2Formula
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DGVA2Formula.DefaultCellStyle = DataGridViewCellStyle11
        Me.DGVA2Formula.HeaderText = "%"
        Me.DGVA2Formula.Name = "DGVA2Formula"
        Me.DGVA2Formula.ReadOnly = True
        Me.DGVA2Formula.Width = 40
        '
        'DGVA2Neto
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "F2"
        Me.DGVA2Neto.DefaultCellStyle = DataGridViewCellStyle12
        Me.DGVA2Neto.HeaderText = "Neto"
        Me.DGVA2Neto.Name = "DGVA2Neto"
        Me.DGVA2Neto.ReadOnly = True
        Me.DGVA2Neto.Width = 58
        '
        'DGVA2Iva
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Format = "F2"
        Me.DGVA2Iva.DefaultCellStyle = DataGridViewCellStyle21
        Me.DGVA2Iva.HeaderText = "Iva"
        Me.DGVA2Iva.Name = "DGVA2Iva"
        Me.DGVA2Iva.ReadOnly = True
        Me.DGVA2Iva.Width = 58
        '
        'DGVA2Total
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.Format = "F2"
        Me.DGVA2Total.DefaultCellStyle = DataGridViewCellStyle22
        Me.DGVA2Total.HeaderText = "Total"
        Me.DGVA2Total.Name = "DGVA2Total"
        Me.DGVA2Total.ReadOnly = True
        Me.DGVA2Total.Width = 58
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(0, 315)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(351, 13)
        Me.Label4.TabIndex = 42
        Me.Label4.Text = "Label4"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(0, 252)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(344, 53)
        Me.Label3.TabIndex = 40
        Me.Label3.Text = "MODO NAVEGACIÓN:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Esta pantalla está abierta en modo navegación." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Presione F2 si" &
    " desea modificar alguna celda de la grilla."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LbNavega
        '
        Me.LbNavega.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LbNavega.BackColor = System.Drawing.SystemColors.Control
        Me.LbNavega.Cursor = System.Windows.Forms.Cursors.Default
        Me.LbNavega.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbNavega.ForeColor = System.Drawing.Color.Red
        Me.LbNavega.Location = New System.Drawing.Point(343, 330)
        Me.LbNavega.Name = "LbNavega"
        Me.LbNavega.Size = New System.Drawing.Size(353, 28)
        Me.LbNavega.TabIndex = 39
        Me.LbNavega.Text = "MODO NAVEGACIÓN: Esta pantalla está abierta en modo navegación." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Presione F2 si desea modificar" &
    " alguna celda de la grilla."
        Me.LbNavega.Visible = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(0, 343)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(351, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Grupo: ..."
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(0, 329)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(351, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Lista:  ..."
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
        '_Tlb_Filtro
        '
        Me._Tlb_Filtro.AutoSize = False
        Me._Tlb_Filtro.Image = My.Resources.Resources.Filtrar
        Me._Tlb_Filtro.Name = "_Tlb_Filtro"
        Me._Tlb_Filtro.Size = New System.Drawing.Size(23, 22)
        Me._Tlb_Filtro.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._Tlb_Filtro.ToolTipText = "Filtro de datos"
        '
        '_Tlb_Button8
        '
        Me._Tlb_Button8.AutoSize = False
        Me._Tlb_Button8.Name = "_Tlb_Button8"
        Me._Tlb_Button8.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.AutoSize = False
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        '_Tlb_ListaR
        '
        Me._Tlb_ListaR.AutoSize = False
        Me._Tlb_ListaR.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._Tlb_ListaR.Enabled = False
        Me._Tlb_ListaR.Image = My.Resources.Resources.Printer_Red
        Me._Tlb_ListaR.Name = "_Tlb_ListaR"
        Me._Tlb_ListaR.Size = New System.Drawing.Size(23, 22)
        Me._Tlb_ListaR.ToolTipText = "Vista previa de la lista de px. resumida"
        '
        '_Tlb_Lista
        '
        Me._Tlb_Lista.AutoSize = False
        Me._Tlb_Lista.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._Tlb_Lista.Enabled = False
        Me._Tlb_Lista.Image = My.Resources.Resources.Printer_Red
        Me._Tlb_Lista.Name = "_Tlb_Lista"
        Me._Tlb_Lista.Size = New System.Drawing.Size(23, 22)
        Me._Tlb_Lista.ToolTipText = "Vista previa de la lista de px. "
        '
        'Tlb
        '
        Me.Tlb.AutoSize = False
        Me.Tlb.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Tlb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._Tlb_A, Me._Tlb_M, Me._Tlb_B, Me._Tlb_Button4, Me._Tlb_Filtro, Me._Tlb_Busqueda, Me._Tlb_Button8, Me._Tlb_Impresion, Me.ToolStripSeparator2, Me._Tlb_Herramientas, Me.ToolStripSeparator1, Me.Tlb_AjustaValores, Me.ToolStripSeparator4, Me._Tlb_ListaR, Me._Tlb_Lista, Me.ToolStripSeparator3, Me._Tlb_Selecciona})
        Me.Tlb.Location = New System.Drawing.Point(0, 0)
        Me.Tlb.Name = "Tlb"
        Me.Tlb.Size = New System.Drawing.Size(706, 25)
        Me.Tlb.TabIndex = 36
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
        Me._Tlb_Herramientas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChEnUso})
        Me._Tlb_Herramientas.Image = My.Resources.Resources.MoreOptions
        Me._Tlb_Herramientas.Name = "_Tlb_Herramientas"
        Me._Tlb_Herramientas.Size = New System.Drawing.Size(32, 22)
        Me._Tlb_Herramientas.ToolTipText = "Opciones adicionales del proceso"
        '
        'ChEnUso
        '
        Me.ChEnUso.CheckOnClick = True
        Me.ChEnUso.Name = "ChEnUso"
        Me.ChEnUso.Size = New System.Drawing.Size(280, 22)
        Me.ChEnUso.Text = "Mostrar sólo registros que están en uso"
        Me.ChEnUso.ToolTipText = "Active esta opción para mostrar únicamente los" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "registros que están define" &
    "dos como ""en uso""." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Tlb_AjustaValores
        '
        Me.Tlb_AjustaValores.AutoSize = False
        Me.Tlb_AjustaValores.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tlb_AjustaValores.Enabled = False
        Me.Tlb_AjustaValores.Image = My.Resources.Resources.Agregar
        Me.Tlb_AjustaValores.Name = "Tlb_AjustaValores"
        Me.Tlb_AjustaValores.Size = New System.Drawing.Size(23, 22)
        Me.Tlb_AjustaValores.ToolTipText = "Actualiza los registros mostrados en función de un parámetro de ajuste."
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.AutoSize = False
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.AutoSize = False
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        '_Tlb_Selecciona
        '
        Me._Tlb_Selecciona.AutoSize = False
        Me._Tlb_Selecciona.Enabled = False
        Me._Tlb_Selecciona.Image = My.Resources.Resources.Acepta
        Me._Tlb_Selecciona.Name = "_Tlb_Selecciona"
        Me._Tlb_Selecciona.Size = New System.Drawing.Size(23, 22)
        Me._Tlb_Selecciona.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._Tlb_Selecciona.ToolTipText = "Selecciona el artículo"
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'TxBuscaArts
        '
        Me.TxBuscaArts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxBuscaArts.Location = New System.Drawing.Point(428, 29)
        Me.TxBuscaArts.Name = "TxBuscaArts"
        Me.TxBuscaArts.Size = New System.Drawing.Size(275, 18)
        Me.TxBuscaArts.TabIndex = 37
        Me.TxBuscaArts.Visible = False
        '
        'LbBuscaArts
        '
        Me.LbBuscaArts.Location = New System.Drawing.Point(348, 31)
        Me.LbBuscaArts.Name = "LbBuscaArts"
        Me.LbBuscaArts.Size = New System.Drawing.Size(79, 14)
        Me.LbBuscaArts.TabIndex = 44
        Me.LbBuscaArts.Text = "Búsqueda rápida:"
        Me.LbBuscaArts.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LbBuscaArts.Visible = False
        '
        'ZListas
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Command1
        Me.ClientSize = New System.Drawing.Size(706, 428)
        Me.Controls.Add(Me.TxBuscaArts)
        Me.Controls.Add(Me.LbBuscaArts)
        Me.Controls.Add(Me.StB)
        Me.Controls.Add(Me.Tlb)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.Command1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 19)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(430, 260)
        Me.Name = "ZListas"
        Me.Opacity = 0R
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Listas de precios"
        Me.StB.ResumeLayout(False)
        Me.StB.PerformLayout()
        Me.SSTab1.ResumeLayout(False)
        Me._SSTab1_TabPage0.ResumeLayout(False)
        CType(Me.DGVL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me._SSTab1_TabPage1.ResumeLayout(False)
        CType(Me.DGVG, System.ComponentModel.ISupportInitialize).EndInit()
        Me._SSTab1_TabPage2.ResumeLayout(False)
        CType(Me.DGVA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGVA2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tlb.ResumeLayout(False)
        Me.Tlb.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
