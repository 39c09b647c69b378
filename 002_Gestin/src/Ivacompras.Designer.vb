<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ivacompras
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
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Lb1_6 = New System.Windows.Forms.TextBox()
        Me.Lb1_4 = New System.Windows.Forms.TextBox()
        Me.Lb1_2 = New System.Windows.Forms.TextBox()
        Me.Lb1_1 = New System.Windows.Forms.TextBox()
        Me.Lb1_0 = New System.Windows.Forms.TextBox()
        Me.Tlb = New System.Windows.Forms.ToolStrip()
        Me._Tlb_A = New System.Windows.Forms.ToolStripButton()
        Me._Tlb_C = New System.Windows.Forms.ToolStripButton()
        Me._Tlb_M = New System.Windows.Forms.ToolStripButton()
        Me._Tlb_B = New System.Windows.Forms.ToolStripButton()
        Me._Tlb_Button4 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tlb_Info = New System.Windows.Forms.ToolStripSplitButton()
        Me._Tlb_Info0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._Tlb_Info1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tlb_Filtro = New System.Windows.Forms.ToolStripSplitButton()
        Me.CbImp = New System.Windows.Forms.ToolStripComboBox()
        Me.CbSuc = New System.Windows.Forms.ToolStripComboBox()
        Me.CbMon = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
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
        Me._Tlb_Button14 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tlb_Herramientas = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ChAño = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChTodos = New System.Windows.Forms.ToolStripMenuItem()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.DGVDia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVProveedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVTipoCompr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVNumero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVImputacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVSucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVNeto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVIvaRI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVIvaPerc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVIBPerc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVGciaPerc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVOtrosPerc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVBruto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVCuotas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVGracia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVLapso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVDifiere = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVMoneda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVC1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVNetoME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVBrutoME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVCUIT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVCAI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVVTO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVSubdiario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVLitros = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopiarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.CortarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.PegarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.EliminarFilaTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.Lb1_3 = New System.Windows.Forms.TextBox()
        Me.StB = New System.Windows.Forms.StatusStrip()
        Me._StB_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StB_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StB_Panel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TsbExpande = New System.Windows.Forms.ToolStripDropDownButton()
        Me.Lb1_5 = New System.Windows.Forms.TextBox()
        Me.PicLoading = New System.Windows.Forms.PictureBox()
        Me.Tlb.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.StB.SuspendLayout()
        CType(Me.PicLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'Lb1_6
        '
        Me.Lb1_6.AcceptsReturn = True
        Me.Lb1_6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lb1_6.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1_6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1_6.Location = New System.Drawing.Point(681, 402)
        Me.Lb1_6.MaxLength = 0
        Me.Lb1_6.Name = "Lb1_6"
        Me.Lb1_6.ReadOnly = True
        Me.Lb1_6.Size = New System.Drawing.Size(60, 18)
        Me.Lb1_6.TabIndex = 11
        Me.Lb1_6.TabStop = False
        Me.Lb1_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lb1_4
        '
        Me.Lb1_4.AcceptsReturn = True
        Me.Lb1_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lb1_4.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1_4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1_4.Location = New System.Drawing.Point(563, 402)
        Me.Lb1_4.MaxLength = 0
        Me.Lb1_4.Name = "Lb1_4"
        Me.Lb1_4.ReadOnly = True
        Me.Lb1_4.Size = New System.Drawing.Size(60, 18)
        Me.Lb1_4.TabIndex = 10
        Me.Lb1_4.TabStop = False
        Me.Lb1_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lb1_2
        '
        Me.Lb1_2.AcceptsReturn = True
        Me.Lb1_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lb1_2.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1_2.Location = New System.Drawing.Point(443, 402)
        Me.Lb1_2.MaxLength = 0
        Me.Lb1_2.Name = "Lb1_2"
        Me.Lb1_2.ReadOnly = True
        Me.Lb1_2.Size = New System.Drawing.Size(60, 18)
        Me.Lb1_2.TabIndex = 8
        Me.Lb1_2.TabStop = False
        Me.Lb1_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lb1_1
        '
        Me.Lb1_1.AcceptsReturn = True
        Me.Lb1_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lb1_1.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1_1.Location = New System.Drawing.Point(383, 402)
        Me.Lb1_1.MaxLength = 0
        Me.Lb1_1.Name = "Lb1_1"
        Me.Lb1_1.ReadOnly = True
        Me.Lb1_1.Size = New System.Drawing.Size(60, 18)
        Me.Lb1_1.TabIndex = 7
        Me.Lb1_1.TabStop = False
        Me.Lb1_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lb1_0
        '
        Me.Lb1_0.AcceptsReturn = True
        Me.Lb1_0.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lb1_0.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1_0.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1_0.Location = New System.Drawing.Point(323, 402)
        Me.Lb1_0.MaxLength = 0
        Me.Lb1_0.Name = "Lb1_0"
        Me.Lb1_0.ReadOnly = True
        Me.Lb1_0.Size = New System.Drawing.Size(60, 18)
        Me.Lb1_0.TabIndex = 6
        Me.Lb1_0.TabStop = False
        Me.Lb1_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Tlb
        '
        Me.Tlb.AutoSize = False
        Me.Tlb.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Tlb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._Tlb_A, Me._Tlb_C, Me._Tlb_M, Me._Tlb_B, Me._Tlb_Button4, Me._Tlb_Info, Me.ToolStripSeparator1, Me._Tlb_Filtro, Me.ToolStripButton1, Me._Tlb_Busqueda, Me._Tlb_Button10, Me._Tlb_Impresion, Me._Tlb_Button14, Me._Tlb_Herramientas})
        Me.Tlb.Location = New System.Drawing.Point(0, 0)
        Me.Tlb.Name = "Tlb"
        Me.Tlb.Size = New System.Drawing.Size(762, 25)
        Me.Tlb.TabIndex = 2
        '
        '_Tlb_A
        '
        Me._Tlb_A.AutoSize = False
        Me._Tlb_A.Image = My.Resources.Resources.AddRed
        Me._Tlb_A.Name = "_Tlb_A"
        Me._Tlb_A.Size = New System.Drawing.Size(23, 22)
        Me._Tlb_A.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._Tlb_A.ToolTipText = "Incorpora un registro"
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
        Me._Tlb_Filtro.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._Tlb_Filtro.DropDownButtonWidth = 13
        Me._Tlb_Filtro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CbImp, Me.CbSuc, Me.CbMon})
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
        Me.CbImp.Font = New System.Drawing.Font("Arial", 6.75!)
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
        'CbMon
        '
        Me.CbMon.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CbMon.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbMon.AutoSize = False
        Me.CbMon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbMon.DropDownWidth = 200
        Me.CbMon.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbMon.Name = "CbMon"
        Me.CbMon.Size = New System.Drawing.Size(185, 20)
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
        '_Tlb_Button14
        '
        Me._Tlb_Button14.AutoSize = False
        Me._Tlb_Button14.Name = "_Tlb_Button14"
        Me._Tlb_Button14.Size = New System.Drawing.Size(6, 25)
        '
        '_Tlb_Herramientas
        '
        Me._Tlb_Herramientas.AutoSize = False
        Me._Tlb_Herramientas.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._Tlb_Herramientas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChAño, Me.ChTodos})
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
        Me.ChAño.Size = New System.Drawing.Size(304, 22)
        Me.ChAño.Text = "Procesar el año calendario completo"
        Me.ChAño.ToolTipText = "Active para visualizar las operaciones registradas" & vbCrLf & "en el año calendario actualmente seleccionado."
        '
        'ChTodos
        '
        Me.ChTodos.CheckOnClick = True
        Me.ChTodos.Name = "ChTodos"
        Me.ChTodos.Size = New System.Drawing.Size(304, 22)
        Me.ChTodos.Text = "Mostrar movimientos de todos los períodos"
        Me.ChTodos.ToolTipText = "Active esta opción para mostrar todos los movimientos" & vbCrLf & "registrados en su sistema, sin importar el período" & vbCrLf & "activo en el que se encuentran." & vbCrLf
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(120, 256)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(29, 17)
        Me.Command1.TabIndex = 1
        Me.Command1.TabStop = False
        Me.Command1.Text = "Command1"
        Me.Command1.UseVisualStyleBackColor = False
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
        Me.DGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGVDia, Me.DGVProveedor, Me.DGVTipoCompr, Me.DGVNumero, Me.DGVImputacion, Me.DGVSucursal, Me.DGVNeto, Me.DGVIvaRI, Me.DGVIvaPerc, Me.DGVIBPerc, Me.DGVGciaPerc, Me.DGVOtrosPerc, Me.DGVBruto, Me.DGVCuotas, Me.DGVGracia, Me.DGVLapso, Me.DGVDifiere, Me.DGVMoneda, Me.DGVC1, Me.DGVNetoME, Me.DGVBrutoME, Me.DGVMemo, Me.DGVCUIT, Me.DGVCAI, Me.DGVVTO, Me.DGVSubdiario, Me.DGVLitros})
        Me.DGV.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGV.Location = New System.Drawing.Point(0, 28)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.RowHeadersVisible = False
        Me.DGV.RowHeadersWidth = 25
        Me.DGV.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGV.RowTemplate.Height = 14
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGV.Size = New System.Drawing.Size(762, 374)
        Me.DGV.StandardTab = True
        Me.DGV.TabIndex = 13
        '
        'DGVDia
        '
        Me.DGVDia.DataPropertyName = "dia"
        DataGridViewCellStyle3.Format = "d"
        Me.DGVDia.DefaultCellStyle = DataGridViewCellStyle3
        Me.DGVDia.Frozen = True
        Me.DGVDia.HeaderText = "Fecha"
        Me.DGVDia.Name = "DGVDia"
        Me.DGVDia.ReadOnly = True
        Me.DGVDia.Width = 51
        '
        'DGVProveedor
        '
        Me.DGVProveedor.DataPropertyName = "proveedor"
        Me.DGVProveedor.Frozen = True
        Me.DGVProveedor.HeaderText = "Nombre o razón social"
        Me.DGVProveedor.Name = "DGVProveedor"
        Me.DGVProveedor.ReadOnly = True
        Me.DGVProveedor.Width = 130
        '
        'DGVTipoCompr
        '
        Me.DGVTipoCompr.DataPropertyName = "tipo_compr"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVTipoCompr.DefaultCellStyle = DataGridViewCellStyle4
        Me.DGVTipoCompr.HeaderText = "Tº (tipo de comprobante)"
        Me.DGVTipoCompr.Name = "DGVTipocompr"
        Me.DGVTipoCompr.ReadOnly = True
        Me.DGVTipoCompr.Width = 21
        '
        'DGVNumero
        '
        Me.DGVNumero.DataPropertyName = "numero"
        Me.DGVNumero.HeaderText = "Numero"
        Me.DGVNumero.Name = "DGVNumero"
        Me.DGVNumero.ReadOnly = True
        Me.DGVNumero.Width = 68
        '
        'DGVImputacion
        '
        Me.DGVImputacion.DataPropertyName = "imputacion"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVImputacion.DefaultCellStyle = DataGridViewCellStyle5
        Me.DGVImputacion.HeaderText = "iº (imputación)"
        Me.DGVImputacion.Name = "DGVImputacion"
        Me.DGVImputacion.ReadOnly = True
        Me.DGVImputacion.Width = 17
        '
        'DGVSucursal
        '
        Me.DGVSucursal.DataPropertyName = "sucursal"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVSucursal.DefaultCellStyle = DataGridViewCellStyle6
        Me.DGVSucursal.HeaderText = "sº (sucursal)"
        Me.DGVSucursal.Name = "DGVSucursal"
        Me.DGVSucursal.ReadOnly = True
        Me.DGVSucursal.Width = 17
        '
        'DGVNeto
        '
        Me.DGVNeto.DataPropertyName = "neto"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "F2"
        Me.DGVNeto.DefaultCellStyle = DataGridViewCellStyle7
        Me.DGVNeto.HeaderText = "Neto"
        Me.DGVNeto.Name = "DGVNeto"
        Me.DGVNeto.ReadOnly = True
        Me.DGVNeto.Width = 58
        '
        'DGVIvaRI
        '
        Me.DGVIvaRI.DataPropertyName = "iva_ri"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "F2"
        Me.DGVIvaRI.DefaultCellStyle = DataGridViewCellStyle8
        Me.DGVIvaRI.HeaderText = "IVA"
        Me.DGVIvaRI.Name = "DGVIvaRI"
        Me.DGVIvaRI.ReadOnly = True
        Me.DGVIvaRI.Width = 58
        '
        'DGVIvaPerc
        '
        Me.DGVIvaPerc.DataPropertyName = "iva_perc"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "F2"
        Me.DGVIvaPerc.DefaultCellStyle = DataGridViewCellStyle9
        Me.DGVIvaPerc.HeaderText = "Perc.IVA"
        Me.DGVIvaPerc.Name = "DGVIvaPerc"
        Me.DGVIvaPerc.ReadOnly = True
        Me.DGVIvaPerc.Width = 58
        '
        'DGVIBPerc
        '
        Me.DGVIBPerc.DataPropertyName = "ib_perc"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "F2"
        Me.DGVIBPerc.DefaultCellStyle = DataGridViewCellStyle10
        Me.DGVIBPerc.HeaderText = "Perc.IIBB"
        Me.DGVIBPerc.Name = "DGVIBPerc"
        Me.DGVIBPerc.ReadOnly = True
        Me.DGVIBPerc.Width = 58
        '
        'DGVGciaPerc
        '
        Me.DGVGciaPerc.DataPropertyName = "Gcia_perc"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "F2"
        Me.DGVGciaPerc.DefaultCellStyle = DataGridViewCellStyle11
        Me.DGVGciaPerc.HeaderText = "Perc.Gcias."
        Me.DGVGciaPerc.Name = "DGVGciaPerc"
        Me.DGVGciaPerc.ReadOnly = True
        Me.DGVGciaPerc.Width = 58
        '
        'DGVOtrosPerc
        '
        Me.DGVOtrosPerc.DataPropertyName = "Otros_Perc"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "F2"
        Me.DGVOtrosPerc.DefaultCellStyle = DataGridViewCellStyle12
        Me.DGVOtrosPerc.HeaderText = "Perc.Otros"
        Me.DGVOtrosPerc.Name = "DGVOtrosPerc"
        Me.DGVOtrosPerc.ReadOnly = True
        Me.DGVOtrosPerc.Width = 58
        '
        'DGVBruto
        '
        Me.DGVBruto.DataPropertyName = "bruto"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "F2"
        Me.DGVBruto.DefaultCellStyle = DataGridViewCellStyle13
        Me.DGVBruto.HeaderText = "Total"
        Me.DGVBruto.Name = "DGVBruto"
        Me.DGVBruto.ReadOnly = True
        Me.DGVBruto.Width = 58
        '
        'DGVCuotas
        '
        Me.DGVCuotas.DataPropertyName = "cuotas"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.Format = "F0"
        Me.DGVCuotas.DefaultCellStyle = DataGridViewCellStyle14
        Me.DGVCuotas.HeaderText = "cº (cantidad de cuotas)"
        Me.DGVCuotas.Name = "DGVCuotas"
        Me.DGVCuotas.ReadOnly = True
        Me.DGVCuotas.Width = 17
        '
        'DGVGracia
        '
        Me.DGVGracia.DataPropertyName = "gracia"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.Format = "F0"
        Me.DGVGracia.DefaultCellStyle = DataGridViewCellStyle15
        Me.DGVGracia.HeaderText = "gº (días de gracia)"
        Me.DGVGracia.Name = "DGVGracia"
        Me.DGVGracia.ReadOnly = True
        Me.DGVGracia.Width = 21
        '
        'DGVLapso
        '
        Me.DGVLapso.DataPropertyName = "lapso"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.Format = "F0"
        Me.DGVLapso.DefaultCellStyle = DataGridViewCellStyle16
        Me.DGVLapso.HeaderText = "lº (lapso en días entre cuotas)"
        Me.DGVLapso.Name = "DGVLapso"
        Me.DGVLapso.ReadOnly = True
        Me.DGVLapso.Width = 17
        '
        'DGVDifiere
        '
        Me.DGVDifiere.DataPropertyName = "difiere"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.Format = "F0"
        Me.DGVDifiere.DefaultCellStyle = DataGridViewCellStyle17
        Me.DGVDifiere.HeaderText = "dº (diferimiento del gasto en días)"
        Me.DGVDifiere.Name = "DGVDifiere"
        Me.DGVDifiere.ReadOnly = True
        Me.DGVDifiere.Width = 21
        '
        'DGVMoneda
        '
        Me.DGVMoneda.DataPropertyName = "moneda"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVMoneda.DefaultCellStyle = DataGridViewCellStyle18
        Me.DGVMoneda.HeaderText = "mº (moneda)"
        Me.DGVMoneda.Name = "DGVMoneda"
        Me.DGVMoneda.ReadOnly = True
        Me.DGVMoneda.Width = 17
        '
        'DGVC1
        '
        Me.DGVC1.DataPropertyName = "C1"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "F4"
        Me.DGVC1.DefaultCellStyle = DataGridViewCellStyle19
        Me.DGVC1.HeaderText = "T.C."
        Me.DGVC1.Name = "DGVC1"
        Me.DGVC1.ReadOnly = True
        Me.DGVC1.Width = 36
        '
        'DGVNetoME
        '
        Me.DGVNetoME.DataPropertyName = "NetoME"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "F2"
        Me.DGVNetoME.DefaultCellStyle = DataGridViewCellStyle20
        Me.DGVNetoME.HeaderText = "Neto M.E."
        Me.DGVNetoME.Name = "DGVNetoME"
        Me.DGVNetoME.ReadOnly = True
        Me.DGVNetoME.Width = 60
        '
        'DGVBrutoME
        '
        Me.DGVBrutoME.DataPropertyName = "BrutoME"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Format = "F2"
        Me.DGVBrutoME.DefaultCellStyle = DataGridViewCellStyle21
        Me.DGVBrutoME.HeaderText = "Bruto M.E."
        Me.DGVBrutoME.Name = "DGVBrutoME"
        Me.DGVBrutoME.ReadOnly = True
        Me.DGVBrutoME.Width = 60
        '
        'DGVMemo
        '
        Me.DGVMemo.DataPropertyName = "memo"
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVMemo.DefaultCellStyle = DataGridViewCellStyle22
        Me.DGVMemo.HeaderText = "Observaciones"
        Me.DGVMemo.Name = "DGVMemo"
        Me.DGVMemo.ReadOnly = True
        Me.DGVMemo.Width = 250
        '
        'DGVCUIT
        '
        Me.DGVCUIT.DataPropertyName = "CUIT"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVCUIT.DefaultCellStyle = DataGridViewCellStyle23
        Me.DGVCUIT.HeaderText = "C.U.I.T."
        Me.DGVCUIT.Name = "DGVCuit"
        Me.DGVCUIT.ReadOnly = True
        Me.DGVCUIT.Width = 70
        '
        'DGVCAI
        '
        Me.DGVCAI.DataPropertyName = "CAI"
        Me.DGVCAI.HeaderText = "CAI"
        Me.DGVCAI.Name = "DGVCAI"
        Me.DGVCAI.ReadOnly = True
        Me.DGVCAI.Visible = False
        Me.DGVCAI.Width = 133
        '
        'DGVVTO
        '
        Me.DGVVTO.DataPropertyName = "VTO"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVVTO.DefaultCellStyle = DataGridViewCellStyle24
        Me.DGVVTO.HeaderText = "VtoCAI"
        Me.DGVVTO.Name = "DGVVTO"
        Me.DGVVTO.ReadOnly = True
        Me.DGVVTO.Visible = False
        Me.DGVVTO.Width = 55
        '
        'DGVSubdiario
        '
        Me.DGVSubdiario.DataPropertyName = "subdiario"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle25.Format = "F0"
        Me.DGVSubdiario.DefaultCellStyle = DataGridViewCellStyle25
        Me.DGVSubdiario.HeaderText = "Período imputado"
        Me.DGVSubdiario.Name = "DGVSubdiario"
        Me.DGVSubdiario.ReadOnly = True
        Me.DGVSubdiario.Visible = False
        Me.DGVSubdiario.Width = 45
        '
        'DGVLitros
        '
        Me.DGVLitros.DataPropertyName = "Litros"
        DataGridViewCellStyle26.Format = "F2"
        Me.DGVLitros.DefaultCellStyle = DataGridViewCellStyle26
        Me.DGVLitros.HeaderText = "Litros"
        Me.DGVLitros.Name = "DGVLitros"
        Me.DGVLitros.ReadOnly = True
        Me.DGVLitros.Visible = False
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
        'Lb1_3
        '
        Me.Lb1_3.AcceptsReturn = True
        Me.Lb1_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lb1_3.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1_3.Location = New System.Drawing.Point(503, 402)
        Me.Lb1_3.MaxLength = 0
        Me.Lb1_3.Name = "Lb1_3"
        Me.Lb1_3.ReadOnly = True
        Me.Lb1_3.Size = New System.Drawing.Size(60, 18)
        Me.Lb1_3.TabIndex = 9
        Me.Lb1_3.TabStop = False
        Me.Lb1_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'StB
        '
        Me.StB.AutoSize = False
        Me.StB.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StB.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._StB_Panel1, Me._StB_Panel2, Me._StB_Panel3, Me.TsbExpande})
        Me.StB.Location = New System.Drawing.Point(0, 422)
        Me.StB.Name = "StB"
        Me.StB.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StB.Size = New System.Drawing.Size(762, 17)
        Me.StB.TabIndex = 35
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
        '_StB_Panel2
        '
        Me._StB_Panel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._StB_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._StB_Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me._StB_Panel2.Name = "_StB_Panel2"
        Me._StB_Panel2.Size = New System.Drawing.Size(160, 17)
        Me._StB_Panel2.Text = "Orden: Periodo - Plan (desdendente)"
        '
        '_StB_Panel3
        '
        Me._StB_Panel3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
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
        Me.TsbExpande.ToolTipText = "Si el tamaño de pantalla lo permite, expande el formulario para mostrar todas las columnas de la grilla"
        '
        'Lb1_5
        '
        Me.Lb1_5.AcceptsReturn = True
        Me.Lb1_5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lb1_5.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1_5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1_5.Location = New System.Drawing.Point(622, 402)
        Me.Lb1_5.MaxLength = 0
        Me.Lb1_5.Name = "Lb1_5"
        Me.Lb1_5.ReadOnly = True
        Me.Lb1_5.Size = New System.Drawing.Size(60, 18)
        Me.Lb1_5.TabIndex = 37
        Me.Lb1_5.TabStop = False
        Me.Lb1_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PicLoading
        '
        Me.PicLoading.Location = New System.Drawing.Point(348, 173)
        Me.PicLoading.Name = "PicLoading"
        Me.PicLoading.Size = New System.Drawing.Size(57, 47)
        Me.PicLoading.TabIndex = 36
        Me.PicLoading.TabStop = False
        Me.PicLoading.Visible = False
        '
        'Ivacompras
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Command1
        Me.ClientSize = New System.Drawing.Size(762, 439)
        Me.Controls.Add(Me.Lb1_5)
        Me.Controls.Add(Me.PicLoading)
        Me.Controls.Add(Me.StB)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.Lb1_6)
        Me.Controls.Add(Me.Lb1_4)
        Me.Controls.Add(Me.Lb1_3)
        Me.Controls.Add(Me.Lb1_2)
        Me.Controls.Add(Me.Lb1_1)
        Me.Controls.Add(Me.Lb1_0)
        Me.Controls.Add(Me.Tlb)
        Me.Controls.Add(Me.Command1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 19)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(600, 260)
        Me.Name = "Ivacompras"
        Me.Opacity = 0.99R
        Me.ShowInTaskbar = False
        Me.Text = "Modificación y consulta de comprobantes de compras"
        Me.Tlb.ResumeLayout(False)
        Me.Tlb.PerformLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.StB.ResumeLayout(False)
        Me.StB.PerformLayout()
        CType(Me.PicLoading, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Lb1_6 As System.Windows.Forms.TextBox
    Public WithEvents Lb1_4 As System.Windows.Forms.TextBox
    Public WithEvents Lb1_2 As System.Windows.Forms.TextBox
    Public WithEvents Lb1_1 As System.Windows.Forms.TextBox
    Public WithEvents Lb1_0 As System.Windows.Forms.TextBox
    Public WithEvents _Tlb_A As System.Windows.Forms.ToolStripButton
    Public WithEvents _Tlb_M As System.Windows.Forms.ToolStripButton
    Public WithEvents _Tlb_B As System.Windows.Forms.ToolStripButton
    Public WithEvents _Tlb_Button4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _Tlb_Button10 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _Tlb_Button14 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents Tlb As System.Windows.Forms.ToolStrip
    Public WithEvents Command1 As System.Windows.Forms.Button
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Public WithEvents Lb1_3 As System.Windows.Forms.TextBox
    Public WithEvents StB As System.Windows.Forms.StatusStrip
    Public WithEvents _StB_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _StB_Panel2 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _StB_Panel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents _Tlb_Impresion As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents _Tlb_Impresion1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _Tlb_Impresion2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _Tlb_Impresion4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _Tlb_Impresion5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _Tlb_Impresion3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _Tlb_Impresion0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _Tlb_Busqueda As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents _Tlb_Busqueda0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _Tlb_Busqueda1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _Tlb_Info As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents _Tlb_Info0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _Tlb_Info1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _Tlb_Busqueda2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopiarTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CortarTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PegarTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EliminarFilaTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsbExpande As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents PicLoading As PictureBox
    Public WithEvents Lb1_5 As TextBox
    Friend WithEvents _Tlb_Filtro As ToolStripSplitButton
    Friend WithEvents CbImp As ToolStripComboBox
    Friend WithEvents CbSuc As ToolStripComboBox
    Friend WithEvents CbMon As ToolStripComboBox
    Friend WithEvents _Tlb_Herramientas As ToolStripDropDownButton
    Friend WithEvents ChTodos As ToolStripMenuItem
    Friend WithEvents DGVDia As DataGridViewTextBoxColumn
    Friend WithEvents DGVProveedor As DataGridViewTextBoxColumn
    Friend WithEvents DGVTipoCompr As DataGridViewTextBoxColumn
    Friend WithEvents DGVNumero As DataGridViewTextBoxColumn
    Friend WithEvents DGVImputacion As DataGridViewTextBoxColumn
    Friend WithEvents DGVSucursal As DataGridViewTextBoxColumn
    Friend WithEvents DGVNeto As DataGridViewTextBoxColumn
    Friend WithEvents DGVIvaRI As DataGridViewTextBoxColumn
    Friend WithEvents DGVIvaPerc As DataGridViewTextBoxColumn
    Friend WithEvents DGVIBPerc As DataGridViewTextBoxColumn
    Friend WithEvents DGVGciaPerc As DataGridViewTextBoxColumn
    Friend WithEvents DGVOtrosPerc As DataGridViewTextBoxColumn
    Friend WithEvents DGVBruto As DataGridViewTextBoxColumn
    Friend WithEvents DGVCuotas As DataGridViewTextBoxColumn
    Friend WithEvents DGVGracia As DataGridViewTextBoxColumn
    Friend WithEvents DGVLapso As DataGridViewTextBoxColumn
    Friend WithEvents DGVDifiere As DataGridViewTextBoxColumn
    Friend WithEvents DGVMoneda As DataGridViewTextBoxColumn
    Friend WithEvents DGVC1 As DataGridViewTextBoxColumn
    Friend WithEvents DGVNetoME As DataGridViewTextBoxColumn
    Friend WithEvents DGVBrutoME As DataGridViewTextBoxColumn
    Friend WithEvents DGVMemo As DataGridViewTextBoxColumn
    Friend WithEvents DGVCUIT As DataGridViewTextBoxColumn
    Friend WithEvents DGVCAI As DataGridViewTextBoxColumn
    Friend WithEvents DGVVTO As DataGridViewTextBoxColumn
    Friend WithEvents DGVSubdiario As DataGridViewTextBoxColumn
    Friend WithEvents DGVLitros As DataGridViewTextBoxColumn
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents ChAño As ToolStripMenuItem
    Public WithEvents _Tlb_C As ToolStripButton
End Class
