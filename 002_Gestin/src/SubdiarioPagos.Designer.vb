<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SubdiarioPagos
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Lb1_0 As System.Windows.Forms.TextBox
    Public WithEvents Lb1_1 As System.Windows.Forms.TextBox
    Public WithEvents Lb1_2 As System.Windows.Forms.TextBox
    Public WithEvents Lb1_3 As System.Windows.Forms.TextBox
    Public WithEvents Lb1_5 As System.Windows.Forms.TextBox
    Public WithEvents Command1 As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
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
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Lb1_0 = New System.Windows.Forms.TextBox()
        Me.Lb1_1 = New System.Windows.Forms.TextBox()
        Me.Lb1_2 = New System.Windows.Forms.TextBox()
        Me.Lb1_3 = New System.Windows.Forms.TextBox()
        Me.Lb1_5 = New System.Windows.Forms.TextBox()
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
        Me._Tlb_Filtro = New System.Windows.Forms.ToolStripSplitButton()
        Me.CbImp = New System.Windows.Forms.ToolStripComboBox()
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
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tlb_Herramientas = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ChAño = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChTodos = New System.Windows.Forms.ToolStripMenuItem()
        Me._Tlb_Button14 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tlb_OP = New System.Windows.Forms.ToolStripButton()
        Me.StB = New System.Windows.Forms.StatusStrip()
        Me._StB_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StB_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StB_Panel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TsbExpande = New System.Windows.Forms.ToolStripDropDownButton()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopiarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.CortarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.PegarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.EliminarFilaTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.Lb1_4 = New System.Windows.Forms.TextBox()
        Me.PicLoading = New System.Windows.Forms.PictureBox()
        Me.DGVNum_op = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVFecha_pago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVProvee = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVCheque = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVRetIva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVRetGcias = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVRetIB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVRetSIJP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVCuit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVImputac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVObsPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        'Lb1_0
        '
        Me.Lb1_0.AcceptsReturn = True
        Me.Lb1_0.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lb1_0.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lb1_0.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1_0.Location = New System.Drawing.Point(380, 402)
        Me.Lb1_0.MaxLength = 0
        Me.Lb1_0.Name = "Lb1_0"
        Me.Lb1_0.ReadOnly = True
        Me.Lb1_0.Size = New System.Drawing.Size(60, 18)
        Me.Lb1_0.TabIndex = 9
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
        Me.Lb1_1.Location = New System.Drawing.Point(440, 402)
        Me.Lb1_1.MaxLength = 0
        Me.Lb1_1.Name = "Lb1_1"
        Me.Lb1_1.ReadOnly = True
        Me.Lb1_1.Size = New System.Drawing.Size(60, 18)
        Me.Lb1_1.TabIndex = 8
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
        Me.Lb1_2.Location = New System.Drawing.Point(500, 402)
        Me.Lb1_2.MaxLength = 0
        Me.Lb1_2.Name = "Lb1_2"
        Me.Lb1_2.ReadOnly = True
        Me.Lb1_2.Size = New System.Drawing.Size(60, 18)
        Me.Lb1_2.TabIndex = 7
        Me.Lb1_2.TabStop = False
        Me.Lb1_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lb1_3
        '
        Me.Lb1_3.AcceptsReturn = True
        Me.Lb1_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lb1_3.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lb1_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1_3.Location = New System.Drawing.Point(560, 402)
        Me.Lb1_3.MaxLength = 0
        Me.Lb1_3.Name = "Lb1_3"
        Me.Lb1_3.ReadOnly = True
        Me.Lb1_3.Size = New System.Drawing.Size(60, 18)
        Me.Lb1_3.TabIndex = 6
        Me.Lb1_3.TabStop = False
        Me.Lb1_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lb1_5
        '
        Me.Lb1_5.AcceptsReturn = True
        Me.Lb1_5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lb1_5.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lb1_5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1_5.Location = New System.Drawing.Point(680, 402)
        Me.Lb1_5.MaxLength = 0
        Me.Lb1_5.Name = "Lb1_5"
        Me.Lb1_5.ReadOnly = True
        Me.Lb1_5.Size = New System.Drawing.Size(60, 18)
        Me.Lb1_5.TabIndex = 5
        Me.Lb1_5.TabStop = False
        Me.Lb1_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(120, 252)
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
        Me.Tlb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._Tlb_A, Me._Tlb_M, Me._Tlb_B, Me._Tlb_Button4, Me._Tlb_Info, Me.ToolStripSeparator1, Me._Tlb_Filtro, Me.ToolStripButton1, Me._Tlb_Busqueda, Me._Tlb_Button10, Me._Tlb_Impresion, Me.ToolStripSeparator2, Me._Tlb_Herramientas, Me._Tlb_Button14, Me._Tlb_OP})
        Me.Tlb.Location = New System.Drawing.Point(0, 0)
        Me.Tlb.Name = "Tlb"
        Me.Tlb.Size = New System.Drawing.Size(757, 25)
        Me.Tlb.TabIndex = 11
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
        Me._Tlb_Filtro.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._Tlb_Filtro.DropDownButtonWidth = 13
        Me._Tlb_Filtro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CbImp})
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
        '
        'ChTodos
        '
        Me.ChTodos.CheckOnClick = True
        Me.ChTodos.Name = "ChTodos"
        Me.ChTodos.Size = New System.Drawing.Size(304, 22)
        Me.ChTodos.Text = "Mostrar movimientos de todos los períodos"
        Me.ChTodos.ToolTipText = "Active esta opción para mostrar todos los movimientos" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "registrados en su" & _
    " sistema, sin importar el período" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "activo e" & _
    "n el que se encuentran." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        '_Tlb_Button14
        '
        Me._Tlb_Button14.AutoSize = False
        Me._Tlb_Button14.Name = "_Tlb_Button14"
        Me._Tlb_Button14.Size = New System.Drawing.Size(6, 25)
        '
        '_Tlb_OP
        '
        Me._Tlb_OP.AutoSize = False
        Me._Tlb_OP.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._Tlb_OP.Image = My.Resources.Resources.VerGrillaRed
        Me._Tlb_OP.Name = "_Tlb_OP"
        Me._Tlb_OP.Size = New System.Drawing.Size(23, 22)
        Me._Tlb_OP.ToolTipText = "Consulta de la Orden de Pago"
        '
        'StB
        '
        Me.StB.AutoSize = False
        Me.StB.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StB.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._StB_Panel1, Me._StB_Panel2, Me._StB_Panel3, Me.TsbExpande})
        Me.StB.Location = New System.Drawing.Point(0, 422)
        Me.StB.Name = "StB"
        Me.StB.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StB.ShowItemToolTips = True
        Me.StB.Size = New System.Drawing.Size(757, 17)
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
        Me.TsbExpande.ToolTipText = "Si el tamaño de pantalla lo permite, expande el formulario para mostrar todas la" & _
    "s columnas de la grilla"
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
        Me.DGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGVNum_op, Me.DGVFecha_pago, Me.DGVProvee, Me.DGVNombre, Me.DGVCheque, Me.DGVImporte, Me.DGVRetIva, Me.DGVRetGcias, Me.DGVRetIB, Me.DGVRetSIJP, Me.DGVTotal, Me.DGVCuit, Me.DGVImputac, Me.DGVME, Me.DGVObsPago})
        Me.DGV.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGV.Location = New System.Drawing.Point(0, 28)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.RowHeadersVisible = False
        Me.DGV.RowHeadersWidth = 25
        Me.DGV.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGV.RowTemplate.Height = 14
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGV.Size = New System.Drawing.Size(757, 374)
        Me.DGV.StandardTab = True
        Me.DGV.TabIndex = 37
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
        'Lb1_4
        '
        Me.Lb1_4.AcceptsReturn = True
        Me.Lb1_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lb1_4.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lb1_4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1_4.Location = New System.Drawing.Point(620, 402)
        Me.Lb1_4.MaxLength = 0
        Me.Lb1_4.Name = "Lb1_4"
        Me.Lb1_4.ReadOnly = True
        Me.Lb1_4.Size = New System.Drawing.Size(60, 18)
        Me.Lb1_4.TabIndex = 38
        Me.Lb1_4.TabStop = False
        Me.Lb1_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PicLoading
        '
        Me.PicLoading.Location = New System.Drawing.Point(340, 151)
        Me.PicLoading.Name = "PicLoading"
        Me.PicLoading.Size = New System.Drawing.Size(57, 47)
        Me.PicLoading.TabIndex = 39
        Me.PicLoading.TabStop = False
        Me.PicLoading.Visible = False
        '
        'DGVNum_op
        '
        Me.DGVNum_op.DataPropertyName = "num_op"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Format = "F0"
        Me.DGVNum_op.DefaultCellStyle = DataGridViewCellStyle3
        Me.DGVNum_op.Frozen = True
        Me.DGVNum_op.HeaderText = "Nº"
        Me.DGVNum_op.Name = "DGVNum_op"
        Me.DGVNum_op.ReadOnly = True
        Me.DGVNum_op.Width = 26
        '
        'DGVFecha_pago
        '
        Me.DGVFecha_pago.DataPropertyName = "fecha_pago"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Format = "d"
        Me.DGVFecha_pago.DefaultCellStyle = DataGridViewCellStyle4
        Me.DGVFecha_pago.Frozen = True
        Me.DGVFecha_pago.HeaderText = "Fecha"
        Me.DGVFecha_pago.Name = "DGVFecha_pago"
        Me.DGVFecha_pago.ReadOnly = True
        Me.DGVFecha_pago.Width = 52
        '
        'DGVProvee
        '
        Me.DGVProvee.DataPropertyName = "provee"
        Me.DGVProvee.Frozen = True
        Me.DGVProvee.HeaderText = "Detalle"
        Me.DGVProvee.Name = "DGVProvee"
        Me.DGVProvee.ReadOnly = True
        Me.DGVProvee.Width = 115
        '
        'DGVNombre
        '
        Me.DGVNombre.DataPropertyName = "nombre"
        Me.DGVNombre.HeaderText = "Forma de pago"
        Me.DGVNombre.Name = "DGVNombre"
        Me.DGVNombre.ReadOnly = True
        '
        'DGVCheque
        '
        Me.DGVCheque.DataPropertyName = "cheque"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVCheque.DefaultCellStyle = DataGridViewCellStyle5
        Me.DGVCheque.HeaderText = " Número de valor"
        Me.DGVCheque.Name = "DGVCheque"
        Me.DGVCheque.ReadOnly = True
        Me.DGVCheque.Width = 46
        '
        'DGVImporte
        '
        Me.DGVImporte.DataPropertyName = "importe"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "F2"
        Me.DGVImporte.DefaultCellStyle = DataGridViewCellStyle6
        Me.DGVImporte.HeaderText = "Importe"
        Me.DGVImporte.Name = "DGVImporte"
        Me.DGVImporte.ReadOnly = True
        Me.DGVImporte.Width = 60
        '
        'DGVRetIva
        '
        Me.DGVRetIva.DataPropertyName = "retiva"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "F2"
        Me.DGVRetIva.DefaultCellStyle = DataGridViewCellStyle7
        Me.DGVRetIva.HeaderText = "Ret. I.V.A."
        Me.DGVRetIva.Name = "DGVRetIva"
        Me.DGVRetIva.ReadOnly = True
        Me.DGVRetIva.Width = 60
        '
        'DGVRetGcias
        '
        Me.DGVRetGcias.DataPropertyName = "retgcias"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "F2"
        Me.DGVRetGcias.DefaultCellStyle = DataGridViewCellStyle8
        Me.DGVRetGcias.HeaderText = "Ret. gcias."
        Me.DGVRetGcias.Name = "DGVRetGcias"
        Me.DGVRetGcias.ReadOnly = True
        Me.DGVRetGcias.Width = 60
        '
        'DGVRetIB
        '
        Me.DGVRetIB.DataPropertyName = "retib"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "F2"
        Me.DGVRetIB.DefaultCellStyle = DataGridViewCellStyle9
        Me.DGVRetIB.HeaderText = "Ret. II.BB."
        Me.DGVRetIB.Name = "DGVRetib"
        Me.DGVRetIB.ReadOnly = True
        Me.DGVRetIB.Width = 60
        '
        'DGVRetSIJP
        '
        Me.DGVRetSIJP.DataPropertyName = "retsijp"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "F2"
        Me.DGVRetSIJP.DefaultCellStyle = DataGridViewCellStyle10
        Me.DGVRetSIJP.HeaderText = "Ret.SICOSS"
        Me.DGVRetSIJP.Name = "DGVRetsijp"
        Me.DGVRetSIJP.ReadOnly = True
        Me.DGVRetSIJP.Width = 60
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
        Me.DGVTotal.Width = 60
        '
        'DGVCuit
        '
        Me.DGVCuit.DataPropertyName = "cuit"
        Me.DGVCuit.HeaderText = "C.U.I.T."
        Me.DGVCuit.Name = "DGVCuit"
        Me.DGVCuit.ReadOnly = True
        Me.DGVCuit.Visible = False
        Me.DGVCuit.Width = 70
        '
        'DGVImputac
        '
        Me.DGVImputac.DataPropertyName = "imputac"
        Me.DGVImputac.HeaderText = "Imputacion"
        Me.DGVImputac.Name = "DGVImputac"
        Me.DGVImputac.ReadOnly = True
        Me.DGVImputac.Visible = False
        '
        'DGVME
        '
        Me.DGVME.DataPropertyName = "ME"
        Me.DGVME.HeaderText = "ME"
        Me.DGVME.Name = "DGVME"
        Me.DGVME.ReadOnly = True
        Me.DGVME.Visible = False
        '
        'DGVObsPago
        '
        Me.DGVObsPago.DataPropertyName = "ObsPago"
        Me.DGVObsPago.HeaderText = "Observaciones"
        Me.DGVObsPago.Name = "DGVObsPago"
        Me.DGVObsPago.ReadOnly = True
        Me.DGVObsPago.Width = 250
        '
        'SubdiarioPagos
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Command1
        Me.ClientSize = New System.Drawing.Size(757, 439)
        Me.Controls.Add(Me.PicLoading)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.Lb1_4)
        Me.Controls.Add(Me.StB)
        Me.Controls.Add(Me.Tlb)
        Me.Controls.Add(Me.Lb1_0)
        Me.Controls.Add(Me.Lb1_1)
        Me.Controls.Add(Me.Lb1_2)
        Me.Controls.Add(Me.Lb1_3)
        Me.Controls.Add(Me.Lb1_5)
        Me.Controls.Add(Me.Command1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 19)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(550, 260)
        Me.Name = "SubdiarioPagos"
        Me.Opacity = 0.99R
        Me.ShowInTaskbar = False
        Me.Text = "Modificación y consulta de pagos"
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
    Friend WithEvents _Tlb_OP As System.Windows.Forms.ToolStripButton
    Public WithEvents StB As System.Windows.Forms.StatusStrip
    Public WithEvents _StB_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _StB_Panel2 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _StB_Panel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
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
    Public WithEvents Lb1_4 As System.Windows.Forms.TextBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopiarTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CortarTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PegarTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EliminarFilaTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsbExpande As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents PicLoading As System.Windows.Forms.PictureBox
    Friend WithEvents _Tlb_Filtro As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents CbImp As System.Windows.Forms.ToolStripComboBox
    Public WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _Tlb_Herramientas As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ChTodos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ChAño As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DGVNum_op As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVFecha_pago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVProvee As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVCheque As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVImporte As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVRetIva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVRetGcias As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVRetIB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVRetSIJP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVCuit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVImputac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVObsPago As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
