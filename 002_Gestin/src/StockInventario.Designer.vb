<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StockInventario
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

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
        Me.Lb1_9 = New System.Windows.Forms.TextBox()
        Me.Lb1_8 = New System.Windows.Forms.TextBox()
        Me.Lb1_7 = New System.Windows.Forms.TextBox()
        Me.Lb1_4 = New System.Windows.Forms.TextBox()
        Me.Lb1_3 = New System.Windows.Forms.TextBox()
        Me.Lb1_0 = New System.Windows.Forms.TextBox()
        Me.Lb1_1 = New System.Windows.Forms.TextBox()
        Me.Lb1_2 = New System.Windows.Forms.TextBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Tlb = New System.Windows.Forms.ToolStrip()
        Me._Tlb_Info = New System.Windows.Forms.ToolStripSplitButton()
        Me._Tlb_Info0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._Tlb_Info1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tlb_Filtro = New System.Windows.Forms.ToolStripSplitButton()
        Me.CbGrupo = New System.Windows.Forms.ToolStripComboBox()
        Me.CbDepósito = New System.Windows.Forms.ToolStripComboBox()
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
        Me.StB = New System.Windows.Forms.StatusStrip()
        Me._StB_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StB_Panel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StB_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TsbExpande = New System.Windows.Forms.ToolStripDropDownButton()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.DGVCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVIT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVCT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVOT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVVT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVFinal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVPx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVUnitAd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVCV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVRxT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVValAjMan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVDepósito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVGrupo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVNroGrupo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVTotalAd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVCVAd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopiarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.CortarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.PegarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.EliminarFilaTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.Lb1_10 = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CbTipo = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tlb.SuspendLayout()
        Me.StB.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Lb1_9
        '
        Me.Lb1_9.AcceptsReturn = True
        Me.Lb1_9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lb1_9.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lb1_9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1_9.Location = New System.Drawing.Point(657, 400)
        Me.Lb1_9.MaxLength = 0
        Me.Lb1_9.Name = "Lb1_9"
        Me.Lb1_9.ReadOnly = True
        Me.Lb1_9.Size = New System.Drawing.Size(56, 18)
        Me.Lb1_9.TabIndex = 14
        Me.Lb1_9.TabStop = False
        Me.Lb1_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lb1_8
        '
        Me.Lb1_8.AcceptsReturn = True
        Me.Lb1_8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lb1_8.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lb1_8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1_8.Location = New System.Drawing.Point(602, 400)
        Me.Lb1_8.MaxLength = 0
        Me.Lb1_8.Name = "Lb1_8"
        Me.Lb1_8.ReadOnly = True
        Me.Lb1_8.Size = New System.Drawing.Size(56, 18)
        Me.Lb1_8.TabIndex = 12
        Me.Lb1_8.TabStop = False
        Me.Lb1_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lb1_7
        '
        Me.Lb1_7.AcceptsReturn = True
        Me.Lb1_7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lb1_7.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lb1_7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1_7.Location = New System.Drawing.Point(547, 400)
        Me.Lb1_7.MaxLength = 0
        Me.Lb1_7.Name = "Lb1_7"
        Me.Lb1_7.ReadOnly = True
        Me.Lb1_7.Size = New System.Drawing.Size(56, 18)
        Me.Lb1_7.TabIndex = 10
        Me.Lb1_7.TabStop = False
        Me.Lb1_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lb1_4
        '
        Me.Lb1_4.AcceptsReturn = True
        Me.Lb1_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lb1_4.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lb1_4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1_4.Location = New System.Drawing.Point(406, 400)
        Me.Lb1_4.MaxLength = 0
        Me.Lb1_4.Name = "Lb1_4"
        Me.Lb1_4.ReadOnly = True
        Me.Lb1_4.Size = New System.Drawing.Size(49, 18)
        Me.Lb1_4.TabIndex = 9
        Me.Lb1_4.TabStop = False
        Me.Lb1_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lb1_3
        '
        Me.Lb1_3.AcceptsReturn = True
        Me.Lb1_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lb1_3.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lb1_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1_3.Location = New System.Drawing.Point(359, 400)
        Me.Lb1_3.MaxLength = 0
        Me.Lb1_3.Name = "Lb1_3"
        Me.Lb1_3.ReadOnly = True
        Me.Lb1_3.Size = New System.Drawing.Size(49, 18)
        Me.Lb1_3.TabIndex = 8
        Me.Lb1_3.TabStop = False
        Me.Lb1_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lb1_0
        '
        Me.Lb1_0.AcceptsReturn = True
        Me.Lb1_0.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lb1_0.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lb1_0.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1_0.Location = New System.Drawing.Point(218, 400)
        Me.Lb1_0.MaxLength = 0
        Me.Lb1_0.Name = "Lb1_0"
        Me.Lb1_0.ReadOnly = True
        Me.Lb1_0.Size = New System.Drawing.Size(49, 18)
        Me.Lb1_0.TabIndex = 7
        Me.Lb1_0.TabStop = False
        Me.Lb1_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lb1_1
        '
        Me.Lb1_1.AcceptsReturn = True
        Me.Lb1_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lb1_1.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lb1_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1_1.Location = New System.Drawing.Point(265, 400)
        Me.Lb1_1.MaxLength = 0
        Me.Lb1_1.Name = "Lb1_1"
        Me.Lb1_1.ReadOnly = True
        Me.Lb1_1.Size = New System.Drawing.Size(49, 18)
        Me.Lb1_1.TabIndex = 6
        Me.Lb1_1.TabStop = False
        Me.Lb1_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lb1_2
        '
        Me.Lb1_2.AcceptsReturn = True
        Me.Lb1_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lb1_2.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lb1_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1_2.Location = New System.Drawing.Point(312, 400)
        Me.Lb1_2.MaxLength = 0
        Me.Lb1_2.Name = "Lb1_2"
        Me.Lb1_2.ReadOnly = True
        Me.Lb1_2.Size = New System.Drawing.Size(49, 18)
        Me.Lb1_2.TabIndex = 5
        Me.Lb1_2.TabStop = False
        Me.Lb1_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(116, 252)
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
        Me.Tlb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._Tlb_Info, Me.ToolStripSeparator2, Me._Tlb_Filtro, Me.ToolStripButton1, Me._Tlb_Busqueda, Me._Tlb_Button6, Me._Tlb_Impresion, Me.ToolStripSeparator1, Me.CbTipo})
        Me.Tlb.Location = New System.Drawing.Point(0, 0)
        Me.Tlb.Name = "Tlb"
        Me.Tlb.Size = New System.Drawing.Size(762, 25)
        Me.Tlb.TabIndex = 19
        '
        '_Tlb_Info
        '
        Me._Tlb_Info.AutoSize = False
        Me._Tlb_Info.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._Tlb_Info.DropDownButtonWidth = 13
        Me._Tlb_Info.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._Tlb_Info0, Me._Tlb_Info1})
        Me._Tlb_Info.Image = My.Resources.Info
        Me._Tlb_Info.Name = "_Tlb_Info"
        Me._Tlb_Info.Size = New System.Drawing.Size(34, 22)
        Me._Tlb_Info.Text = "ToolStripSplitButton1"
        Me._Tlb_Info.ToolTipText = "Información del movimiento seleccionado"
        '
        '_Tlb_Info0
        '
        Me._Tlb_Info0.Image = My.Resources.Info
        Me._Tlb_Info0.Name = "_Tlb_Info0"
        Me._Tlb_Info0.Size = New System.Drawing.Size(226, 22)
        Me._Tlb_Info0.Text = "Información del movimiento"
        Me._Tlb_Info0.ToolTipText = "Información del movimiento seleccionado"
        '
        '_Tlb_Info1
        '
        Me._Tlb_Info1.Enabled = False
        Me._Tlb_Info1.Image = My.Resources.Info2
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
        Me._Tlb_Filtro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CbGrupo, Me.CbDepósito})
        Me._Tlb_Filtro.Image = My.Resources.Filtrar
        Me._Tlb_Filtro.Name = "_Tlb_Filtro"
        Me._Tlb_Filtro.Size = New System.Drawing.Size(34, 22)
        Me._Tlb_Filtro.ToolTipText = "Filtro de datos"
        '
        'CbGrupo
        '
        Me.CbGrupo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CbGrupo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbGrupo.AutoSize = False
        Me.CbGrupo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbGrupo.DropDownWidth = 200
        Me.CbGrupo.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbGrupo.Name = "CbGrupo"
        Me.CbGrupo.Size = New System.Drawing.Size(185, 20)
        '
        'CbDepósito
        '
        Me.CbDepósito.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CbDepósito.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbDepósito.AutoSize = False
        Me.CbDepósito.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbDepósito.DropDownWidth = 200
        Me.CbDepósito.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbDepósito.Name = "CbDepósito"
        Me.CbDepósito.Size = New System.Drawing.Size(185, 20)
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
        Me._Tlb_Busqueda.Image = My.Resources.Buscar
        Me._Tlb_Busqueda.Name = "_Tlb_Busqueda"
        Me._Tlb_Busqueda.Size = New System.Drawing.Size(34, 22)
        Me._Tlb_Busqueda.ToolTipText = "Búsqueda de registros (Ctrl+F)"
        '
        '_Tlb_Busqueda0
        '
        Me._Tlb_Busqueda0.Image = My.Resources.Buscar
        Me._Tlb_Busqueda0.Name = "_Tlb_Busqueda0"
        Me._Tlb_Busqueda0.Size = New System.Drawing.Size(203, 22)
        Me._Tlb_Busqueda0.Text = "Búsqueda de datos"
        Me._Tlb_Busqueda0.ToolTipText = "Búsqueda de registros (Ctrl+F)"
        '
        '_Tlb_Busqueda1
        '
        Me._Tlb_Busqueda1.Enabled = False
        Me._Tlb_Busqueda1.Image = My.Resources.Buscar2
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
        Me._Tlb_Impresion.Image = My.Resources.Vista_previa
        Me._Tlb_Impresion.Name = "_Tlb_Impresion"
        Me._Tlb_Impresion.Size = New System.Drawing.Size(34, 22)
        Me._Tlb_Impresion.ToolTipText = "Vista previa del reporte"
        '
        '_Tlb_Impresion0
        '
        Me._Tlb_Impresion0.Image = My.Resources.Vista_previa
        Me._Tlb_Impresion0.Name = "_Tlb_Impresion0"
        Me._Tlb_Impresion0.Size = New System.Drawing.Size(208, 22)
        Me._Tlb_Impresion0.Text = "Reporte a vista preliminar"
        Me._Tlb_Impresion0.ToolTipText = "Vista previa del reporte"
        '
        '_Tlb_Impresion1
        '
        Me._Tlb_Impresion1.Image = My.Resources.Imprimir
        Me._Tlb_Impresion1.Name = "_Tlb_Impresion1"
        Me._Tlb_Impresion1.Size = New System.Drawing.Size(208, 22)
        Me._Tlb_Impresion1.Text = "Reporte a impresora"
        Me._Tlb_Impresion1.ToolTipText = "Impresión directa en impresora predeterminada"
        '
        '_Tlb_Impresion2
        '
        Me._Tlb_Impresion2.Image = My.Resources.Acrobat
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
        Me._Tlb_Impresion3.Image = My.Resources.Excel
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
        Me._Tlb_Impresion4.Image = My.Resources.Camera
        Me._Tlb_Impresion4.Name = "_Tlb_Impresion4"
        Me._Tlb_Impresion4.Size = New System.Drawing.Size(208, 22)
        Me._Tlb_Impresion4.Text = "Pantalla a portapapeles"
        Me._Tlb_Impresion4.ToolTipText = "Copia la pantalla en el portapapeles"
        '
        '_Tlb_Impresion5
        '
        Me._Tlb_Impresion5.Image = My.Resources.Edita_Factura
        Me._Tlb_Impresion5.Name = "_Tlb_Impresion5"
        Me._Tlb_Impresion5.Size = New System.Drawing.Size(208, 22)
        Me._Tlb_Impresion5.Text = "Pantalla a impresora"
        Me._Tlb_Impresion5.ToolTipText = "Imprime la pantalla"
        '
        'StB
        '
        Me.StB.AutoSize = False
        Me.StB.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StB.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._StB_Panel1, Me._StB_Panel3, Me._StB_Panel2, Me.TsbExpande})
        Me.StB.Location = New System.Drawing.Point(0, 419)
        Me.StB.Name = "StB"
        Me.StB.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StB.ShowItemToolTips = True
        Me.StB.Size = New System.Drawing.Size(762, 17)
        Me.StB.TabIndex = 33
        '
        '_StB_Panel1
        '
        Me._StB_Panel1.AutoSize = False
        Me._StB_Panel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._StB_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._StB_Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me._StB_Panel1.Name = "_StB_Panel1"
        Me._StB_Panel1.Size = New System.Drawing.Size(563, 17)
        Me._StB_Panel1.Spring = True
        Me._StB_Panel1.Text = "Filtro: Todos los registros"
        Me._StB_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_StB_Panel3
        '
        Me._StB_Panel3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._StB_Panel3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._StB_Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me._StB_Panel3.Name = "_StB_Panel3"
        Me._StB_Panel3.Size = New System.Drawing.Size(4, 17)
        '
        '_StB_Panel2
        '
        Me._StB_Panel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._StB_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._StB_Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me._StB_Panel2.Name = "_StB_Panel2"
        Me._StB_Panel2.Size = New System.Drawing.Size(160, 17)
        Me._StB_Panel2.Text = "Orden: Periodo - Plan (desdendente)"
        '
        'TsbExpande
        '
        Me.TsbExpande.AutoToolTip = False
        Me.TsbExpande.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsbExpande.Image = My.Resources.BÚltimo
        Me.TsbExpande.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbExpande.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.TsbExpande.Name = "TsbExpande"
        Me.TsbExpande.ShowDropDownArrow = False
        Me.TsbExpande.Size = New System.Drawing.Size(20, 16)
        Me.TsbExpande.Text = "ToolStripDropDownButton1"
        Me.TsbExpande.ToolTipText = "Si el tamaño de pantalla lo permite, expande el formulario para mostrar todas las columnas de la grilla"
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
        Me.DGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGVCodigo, Me.DGVNombre, Me.DGVIT, Me.DGVCT, Me.DGVOT, Me.DGVVT, Me.DGVFinal, Me.DGVPx, Me.DGVUnitAd, Me.DGVTotal, Me.DGVCV, Me.DGVRxT, Me.DGVValAjMan, Me.DGVDepósito, Me.DGVGrupo, Me.DGVNroGrupo, Me.DGVTotalAd, Me.DGVCVAd})
        Me.DGV.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGV.Location = New System.Drawing.Point(0, 28)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.RowHeadersVisible = False
        Me.DGV.RowHeadersWidth = 25
        Me.DGV.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGV.RowTemplate.Height = 14
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGV.Size = New System.Drawing.Size(762, 372)
        Me.DGV.StandardTab = True
        Me.DGV.TabIndex = 0
        '
        'DGVCodigo
        '
        Me.DGVCodigo.DataPropertyName = "Codigo"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVCodigo.DefaultCellStyle = DataGridViewCellStyle3
        Me.DGVCodigo.Frozen = True
        Me.DGVCodigo.HeaderText = "Código"
        Me.DGVCodigo.Name = "DGVCodigo"
        Me.DGVCodigo.ReadOnly = True
        Me.DGVCodigo.Width = 58
        '
        'DGVNombre
        '
        Me.DGVNombre.DataPropertyName = "Nombre"
        Me.DGVNombre.Frozen = True
        Me.DGVNombre.HeaderText = "Descripción"
        Me.DGVNombre.Name = "DGVNombre"
        Me.DGVNombre.ReadOnly = True
        Me.DGVNombre.Width = 152
        '
        'DGVIT
        '
        Me.DGVIT.DataPropertyName = "it"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "F3"
        Me.DGVIT.DefaultCellStyle = DataGridViewCellStyle4
        Me.DGVIT.HeaderText = "Inicial"
        Me.DGVIT.Name = "DGVIT"
        Me.DGVIT.ReadOnly = True
        Me.DGVIT.Width = 45
        '
        'DGVCT
        '
        Me.DGVCT.DataPropertyName = "ct"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "F3"
        Me.DGVCT.DefaultCellStyle = DataGridViewCellStyle5
        Me.DGVCT.HeaderText = "Compra"
        Me.DGVCT.Name = "DGVCT"
        Me.DGVCT.ReadOnly = True
        Me.DGVCT.Width = 45
        '
        'DGVOT
        '
        Me.DGVOT.DataPropertyName = "ot"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "F3"
        Me.DGVOT.DefaultCellStyle = DataGridViewCellStyle6
        Me.DGVOT.HeaderText = "Otros"
        Me.DGVOT.Name = "DGVOT"
        Me.DGVOT.ReadOnly = True
        Me.DGVOT.Width = 45
        '
        'DGVVT
        '
        Me.DGVVT.DataPropertyName = "vt"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "F3"
        Me.DGVVT.DefaultCellStyle = DataGridViewCellStyle7
        Me.DGVVT.HeaderText = "Venta"
        Me.DGVVT.Name = "DGVVT"
        Me.DGVVT.ReadOnly = True
        Me.DGVVT.Width = 45
        '
        'DGVFinal
        '
        Me.DGVFinal.DataPropertyName = "final"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "F3"
        Me.DGVFinal.DefaultCellStyle = DataGridViewCellStyle8
        Me.DGVFinal.HeaderText = "Final"
        Me.DGVFinal.Name = "DGVFinal"
        Me.DGVFinal.ReadOnly = True
        Me.DGVFinal.Width = 45
        '
        'DGVPx
        '
        Me.DGVPx.DataPropertyName = "px"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "F2"
        Me.DGVPx.DefaultCellStyle = DataGridViewCellStyle9
        Me.DGVPx.HeaderText = "Costo unit"
        Me.DGVPx.Name = "DGVPx"
        Me.DGVPx.ReadOnly = True
        Me.DGVPx.Width = 54
        '
        'DGVUnitAd
        '
        Me.DGVUnitAd.DataPropertyName = "unitad"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "F2"
        Me.DGVUnitAd.DefaultCellStyle = DataGridViewCellStyle10
        Me.DGVUnitAd.HeaderText = "Ad. unit"
        Me.DGVUnitAd.Name = "DGVUnitAd"
        Me.DGVUnitAd.ReadOnly = True
        Me.DGVUnitAd.Width = 52
        '
        'DGVTotal
        '
        Me.DGVTotal.DataPropertyName = "total"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "F2"
        Me.DGVTotal.DefaultCellStyle = DataGridViewCellStyle11
        Me.DGVTotal.HeaderText = "Valuación"
        Me.DGVTotal.Name = "DGVTotal"
        Me.DGVTotal.ReadOnly = True
        Me.DGVTotal.Width = 52
        '
        'DGVCV
        '
        Me.DGVCV.DataPropertyName = "cv"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "F2"
        Me.DGVCV.DefaultCellStyle = DataGridViewCellStyle12
        Me.DGVCV.HeaderText = "Costo vta."
        Me.DGVCV.Name = "DGVCV"
        Me.DGVCV.ReadOnly = True
        Me.DGVCV.Width = 52
        '
        'DGVRxT
        '
        Me.DGVRxT.DataPropertyName = "rxt"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "F2"
        Me.DGVRxT.DefaultCellStyle = DataGridViewCellStyle13
        Me.DGVRxT.HeaderText = "RxT"
        Me.DGVRxT.Name = "DGVRxT"
        Me.DGVRxT.ReadOnly = True
        Me.DGVRxT.Width = 50
        '
        'DGVValAjMan
        '
        Me.DGVValAjMan.DataPropertyName = "valajman"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "F2"
        Me.DGVValAjMan.DefaultCellStyle = DataGridViewCellStyle14
        Me.DGVValAjMan.HeaderText = "Aj.manual"
        Me.DGVValAjMan.Name = "DGVValAjMan"
        Me.DGVValAjMan.ReadOnly = True
        Me.DGVValAjMan.Width = 50
        '
        'DGVDepósito
        '
        Me.DGVDepósito.DataPropertyName = "Depósito"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVDepósito.DefaultCellStyle = DataGridViewCellStyle15
        Me.DGVDepósito.HeaderText = "dº (depósito)"
        Me.DGVDepósito.Name = "DGVDepósito"
        Me.DGVDepósito.ReadOnly = True
        Me.DGVDepósito.Width = 22
        '
        'DGVGrupo
        '
        Me.DGVGrupo.DataPropertyName = "grupo"
        Me.DGVGrupo.HeaderText = "Grupo"
        Me.DGVGrupo.Name = "DGVGrupo"
        Me.DGVGrupo.ReadOnly = True
        Me.DGVGrupo.Width = 150
        '
        'DGVNroGrupo
        '
        Me.DGVNroGrupo.DataPropertyName = "nrogrupo"
        Me.DGVNroGrupo.HeaderText = "NroGrupo"
        Me.DGVNroGrupo.Name = "DGVNroGrupo"
        Me.DGVNroGrupo.ReadOnly = True
        Me.DGVNroGrupo.Visible = False
        '
        'DGVTotalAd
        '
        Me.DGVTotalAd.DataPropertyName = "totalad"
        Me.DGVTotalAd.HeaderText = "TotalAd"
        Me.DGVTotalAd.Name = "DGVTotalAd"
        Me.DGVTotalAd.ReadOnly = True
        Me.DGVTotalAd.Visible = False
        '
        'DGVCVAd
        '
        Me.DGVCVAd.DataPropertyName = "cvad"
        Me.DGVCVAd.HeaderText = "CVAd"
        Me.DGVCVAd.Name = "DGVCVAd"
        Me.DGVCVAd.ReadOnly = True
        Me.DGVCVAd.Visible = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopiarTSM, Me.CortarTSM, Me.PegarTSM, Me.ToolStripMenuItem1, Me.EliminarFilaTSM})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(137, 98)
        '
        'CopiarTSM
        '
        Me.CopiarTSM.Image = My.Resources.Copiar
        Me.CopiarTSM.Name = "CopiarTSM"
        Me.CopiarTSM.Size = New System.Drawing.Size(136, 22)
        Me.CopiarTSM.Text = "Copiar"
        '
        'CortarTSM
        '
        Me.CortarTSM.Image = My.Resources.Cut
        Me.CortarTSM.Name = "CortarTSM"
        Me.CortarTSM.Size = New System.Drawing.Size(136, 22)
        Me.CortarTSM.Text = "Cortar"
        '
        'PegarTSM
        '
        Me.PegarTSM.Image = My.Resources.Paste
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
        Me.EliminarFilaTSM.Image = My.Resources.Row_
        Me.EliminarFilaTSM.Name = "EliminarFilaTSM"
        Me.EliminarFilaTSM.Size = New System.Drawing.Size(136, 22)
        Me.EliminarFilaTSM.Text = "Eliminar fila"
        '
        'Lb1_10
        '
        Me.Lb1_10.AcceptsReturn = True
        Me.Lb1_10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lb1_10.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lb1_10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1_10.Location = New System.Drawing.Point(712, 400)
        Me.Lb1_10.MaxLength = 0
        Me.Lb1_10.Name = "Lb1_10"
        Me.Lb1_10.ReadOnly = True
        Me.Lb1_10.Size = New System.Drawing.Size(56, 18)
        Me.Lb1_10.TabIndex = 53
        Me.Lb1_10.TabStop = False
        Me.Lb1_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'CbTipo
        '
        Me.CbTipo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CbTipo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbTipo.AutoSize = False
        Me.CbTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbTipo.DropDownWidth = 200
        Me.CbTipo.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbTipo.Items.AddRange(New Object() {"Todos los movimientos", "Movimientos facturados", "Movimientos no facturados"})
        Me.CbTipo.Name = "CbTipo"
        Me.CbTipo.Size = New System.Drawing.Size(185, 20)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.AutoSize = False
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'StockInventario
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Command1
        Me.ClientSize = New System.Drawing.Size(762, 436)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.StB)
        Me.Controls.Add(Me.Tlb)
        Me.Controls.Add(Me.Lb1_9)
        Me.Controls.Add(Me.Lb1_8)
        Me.Controls.Add(Me.Lb1_7)
        Me.Controls.Add(Me.Lb1_4)
        Me.Controls.Add(Me.Lb1_3)
        Me.Controls.Add(Me.Lb1_0)
        Me.Controls.Add(Me.Lb1_1)
        Me.Controls.Add(Me.Lb1_2)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.Lb1_10)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 19)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(570, 260)
        Me.Name = "StockInventario"
        Me.Opacity = 0.99R
        Me.ShowInTaskbar = False
        Me.Text = "Inventario de stock"
        Me.Tlb.ResumeLayout(False)
        Me.Tlb.PerformLayout()
        Me.StB.ResumeLayout(False)
        Me.StB.PerformLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents Lb1_9 As System.Windows.Forms.TextBox
    Public WithEvents Lb1_8 As System.Windows.Forms.TextBox
    Public WithEvents Lb1_7 As System.Windows.Forms.TextBox
    Public WithEvents Lb1_4 As System.Windows.Forms.TextBox
    Public WithEvents Lb1_3 As System.Windows.Forms.TextBox
    Public WithEvents Lb1_0 As System.Windows.Forms.TextBox
    Public WithEvents Lb1_1 As System.Windows.Forms.TextBox
    Public WithEvents Lb1_2 As System.Windows.Forms.TextBox
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Tlb As System.Windows.Forms.ToolStrip
    Public WithEvents _Tlb_Button6 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents StB As System.Windows.Forms.StatusStrip
    Public WithEvents _StB_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _StB_Panel2 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _StB_Panel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Public WithEvents Lb1_10 As System.Windows.Forms.TextBox
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents _Tlb_Info As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents _Tlb_Info0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _Tlb_Info1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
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
    Friend WithEvents DGVCodigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVIT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVCT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVOT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVVT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVFinal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVPx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVUnitAd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVCV As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVRxT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVValAjMan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVDepósito As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVGrupo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVNroGrupo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVTotalAd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVCVAd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TsbExpande As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents _Tlb_Filtro As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents CbGrupo As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents CbDepósito As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Public WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CbTipo As System.Windows.Forms.ToolStripComboBox
End Class
