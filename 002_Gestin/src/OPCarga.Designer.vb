<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OPCarga
#Region "Aporte del asistente para Windows Forms de tipo Dispose, anulando el Dispose del método Dispose"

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

#End Region

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents OptionOP As System.Windows.Forms.RadioButton
    Public WithEvents OptionAnticipo As System.Windows.Forms.RadioButton
    Public WithEvents TextAnticipo As System.Windows.Forms.TextBox
    Public WithEvents Cerrar As System.Windows.Forms.Button
    Public WithEvents Pagar As System.Windows.Forms.Button
    Public WithEvents LbProveedor As System.Windows.Forms.Label
    Public WithEvents lbTipoPago As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Pagar = New System.Windows.Forms.Button()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.Cerrar = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopiarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.CortarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.PegarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.EliminarFilaTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionOP = New System.Windows.Forms.RadioButton()
        Me.OptionAnticipo = New System.Windows.Forms.RadioButton()
        Me.TextAnticipo = New System.Windows.Forms.TextBox()
        Me.LbProveedor = New System.Windows.Forms.Label()
        Me.lbTipoPago = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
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
        Me.StB = New System.Windows.Forms.StatusStrip()
        Me._StB_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StB_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StB_Panel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.CbAnt = New System.Windows.Forms.ComboBox()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.DGVProveedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVDia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVTipoCompr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVNumero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVBruto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVSaldo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVCuit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVNeto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVIVA_RI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Lb1_2 = New System.Windows.Forms.TextBox()
        Me.Lb1_1 = New System.Windows.Forms.TextBox()
        Me.Lb1_0 = New System.Windows.Forms.TextBox()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.Panel()
        Me.CbProv = New System.Windows.Forms.ComboBox()
        Me.LbAjuste = New System.Windows.Forms.Label()
        Me.OptionAjuste = New System.Windows.Forms.RadioButton()
        Me.CbAj = New System.Windows.Forms.ComboBox()
        Me._Tlb_Impresion21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Tlb.SuspendLayout()
        Me.StB.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'Pagar
        '
        Me.Pagar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pagar.BackColor = System.Drawing.SystemColors.Control
        Me.Pagar.Cursor = System.Windows.Forms.Cursors.Default
        Me.Pagar.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pagar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Pagar.Image = My.Resources.Resources.Acepta
        Me.Pagar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Pagar.Location = New System.Drawing.Point(491, 60)
        Me.Pagar.Name = "Pagar"
        Me.Pagar.Size = New System.Drawing.Size(54, 46)
        Me.Pagar.TabIndex = 6
        Me.Pagar.Text = "Emitir OP"
        Me.Pagar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Pagar, "Emite la Orden de Pago de los comprobantes" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "seleccionados.")
        Me.Pagar.UseVisualStyleBackColor = True
        '
        'Command1
        '
        Me.Command1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(251, 286)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(150, 18)
        Me.Command1.TabIndex = 2
        Me.Command1.TabStop = False
        Me.Command1.Text = "Selección de valores"
        Me.ToolTip1.SetToolTip(Me.Command1, "Pre-selecciona los valores a entregar en la Orden de Pago.")
        Me.Command1.UseVisualStyleBackColor = True
        '
        'Check1
        '
        Me.Check1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Check1.Appearance = System.Windows.Forms.Appearance.Button
        Me.Check1.BackColor = System.Drawing.SystemColors.Control
        Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.Location = New System.Drawing.Point(400, 286)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(76, 18)
        Me.Check1.TabIndex = 3
        Me.Check1.TabStop = False
        Me.Check1.Text = "Marcar todo"
        Me.Check1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Check1, "Marca o desmarca la totalidad de los comprobantes a pagar.")
        Me.Check1.UseVisualStyleBackColor = True
        '
        'Cerrar
        '
        Me.Cerrar.BackColor = System.Drawing.SystemColors.Control
        Me.Cerrar.CausesValidation = False
        Me.Cerrar.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cerrar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cerrar.Location = New System.Drawing.Point(494, 4)
        Me.Cerrar.Name = "Cerrar"
        Me.Cerrar.Size = New System.Drawing.Size(31, 16)
        Me.Cerrar.TabIndex = 10
        Me.Cerrar.TabStop = False
        Me.Cerrar.Text = "Cancela"
        Me.Cerrar.UseVisualStyleBackColor = False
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
        'OptionOP
        '
        Me.OptionOP.BackColor = System.Drawing.SystemColors.Control
        Me.OptionOP.Checked = True
        Me.OptionOP.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionOP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionOP.Location = New System.Drawing.Point(4, 29)
        Me.OptionOP.Name = "OptionOP"
        Me.OptionOP.Size = New System.Drawing.Size(224, 15)
        Me.OptionOP.TabIndex = 20
        Me.OptionOP.TabStop = True
        Me.OptionOP.Text = "Generar una orden por pago de comprobantes"
        Me.OptionOP.UseVisualStyleBackColor = True
        '
        'OptionAnticipo
        '
        Me.OptionAnticipo.BackColor = System.Drawing.SystemColors.Control
        Me.OptionAnticipo.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionAnticipo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionAnticipo.Location = New System.Drawing.Point(4, 43)
        Me.OptionAnticipo.Name = "OptionAnticipo"
        Me.OptionAnticipo.Size = New System.Drawing.Size(224, 15)
        Me.OptionAnticipo.TabIndex = 19
        Me.OptionAnticipo.TabStop = True
        Me.OptionAnticipo.Text = "Generar un anticipo entregado al proveedor"
        Me.OptionAnticipo.UseVisualStyleBackColor = True
        '
        'TextAnticipo
        '
        Me.TextAnticipo.AcceptsReturn = True
        Me.TextAnticipo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextAnticipo.BackColor = System.Drawing.SystemColors.Window
        Me.TextAnticipo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextAnticipo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextAnticipo.Location = New System.Drawing.Point(410, 82)
        Me.TextAnticipo.MaxLength = 0
        Me.TextAnticipo.Name = "TextAnticipo"
        Me.TextAnticipo.Size = New System.Drawing.Size(77, 18)
        Me.TextAnticipo.TabIndex = 5
        Me.TextAnticipo.Text = "0.00"
        Me.TextAnticipo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextAnticipo.Visible = False
        '
        'LbProveedor
        '
        Me.LbProveedor.BackColor = System.Drawing.SystemColors.Control
        Me.LbProveedor.Cursor = System.Windows.Forms.Cursors.Default
        Me.LbProveedor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbProveedor.Location = New System.Drawing.Point(490, 126)
        Me.LbProveedor.Name = "LbProveedor"
        Me.LbProveedor.Size = New System.Drawing.Size(57, 15)
        Me.LbProveedor.TabIndex = 21
        Me.LbProveedor.Visible = False
        '
        'lbTipoPago
        '
        Me.lbTipoPago.BackColor = System.Drawing.SystemColors.Control
        Me.lbTipoPago.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbTipoPago.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbTipoPago.Location = New System.Drawing.Point(490, 112)
        Me.lbTipoPago.Name = "lbTipoPago"
        Me.lbTipoPago.Size = New System.Drawing.Size(57, 13)
        Me.lbTipoPago.TabIndex = 12
        Me.lbTipoPago.Visible = False
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(263, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(148, 17)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Monto del anticipo:"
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
        Me.Label4.Location = New System.Drawing.Point(0, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(262, 19)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Anticipo a proveedor"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.UseMnemonic = False
        '
        'Tlb
        '
        Me.Tlb.AutoSize = False
        Me.Tlb.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Tlb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._Tlb_Info, Me.ToolStripSeparator1, Me._Tlb_Filtro, Me._Tlb_Busqueda, Me._Tlb_Button6, Me._Tlb_Impresion})
        Me.Tlb.Location = New System.Drawing.Point(0, 0)
        Me.Tlb.Name = "Tlb"
        Me.Tlb.Size = New System.Drawing.Size(548, 25)
        Me.Tlb.TabIndex = 22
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
        Me._Tlb_Info1.Enabled = False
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
        Me._Tlb_Impresion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._Tlb_Impresion0, Me._Tlb_Impresion1, Me._Tlb_Impresion2, Me._Tlb_Impresion21, Me.ToolStripMenuItem2, Me._Tlb_Impresion3, Me.ToolStripMenuItem3, Me._Tlb_Impresion4, Me._Tlb_Impresion5})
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
        'StB
        '
        Me.StB.AutoSize = False
        Me.StB.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StB.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._StB_Panel1, Me._StB_Panel2, Me._StB_Panel3})
        Me.StB.Location = New System.Drawing.Point(0, 367)
        Me.StB.Name = "StB"
        Me.StB.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StB.ShowItemToolTips = True
        Me.StB.Size = New System.Drawing.Size(548, 17)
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
        Me._StB_Panel1.Size = New System.Drawing.Size(369, 17)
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
        'CbAnt
        '
        Me.CbAnt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbAnt.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CbAnt.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbAnt.BackColor = System.Drawing.SystemColors.Window
        Me.CbAnt.Cursor = System.Windows.Forms.Cursors.Default
        Me.CbAnt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbAnt.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CbAnt.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbAnt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CbAnt.Location = New System.Drawing.Point(263, 60)
        Me.CbAnt.Name = "CbAnt"
        Me.CbAnt.Size = New System.Drawing.Size(224, 20)
        Me.CbAnt.TabIndex = 33
        '
        'DGV
        '
        Me.DGV.AccessibleDescription = ""
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.AllowUserToOrderColumns = True
        Me.DGV.AllowUserToResizeRows = False
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.ControlLight
        Me.DGV.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle10
        Me.DGV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGV.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.DGV.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV.ColumnHeadersHeight = 19
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGVProveedor, Me.DGVDia, Me.DGVTipoCompr, Me.DGVNumero, Me.DGVTotal, Me.DGVBruto, Me.DGVPago, Me.DGVSaldo, Me.DGVCuit, Me.DGVNeto, Me.DGVMemo, Me.DGVNombre, Me.DGVIVA_RI})
        Me.DGV.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGV.Location = New System.Drawing.Point(2, 19)
        Me.DGV.Name = "DGV"
        Me.DGV.RowHeadersVisible = False
        Me.DGV.RowHeadersWidth = 25
        Me.DGV.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGV.RowTemplate.Height = 14
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGV.Size = New System.Drawing.Size(488, 250)
        Me.DGV.StandardTab = True
        Me.DGV.TabIndex = 0
        '
        'DGVProveedor
        '
        Me.DGVProveedor.DataPropertyName = "Proveedor"
        Me.DGVProveedor.Frozen = True
        Me.DGVProveedor.HeaderText = "Detalle"
        Me.DGVProveedor.Name = "DGVProveedor"
        Me.DGVProveedor.ReadOnly = True
        Me.DGVProveedor.Width = 118
        '
        'DGVDia
        '
        Me.DGVDia.DataPropertyName = "dia"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVDia.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGVDia.Frozen = True
        Me.DGVDia.HeaderText = "Fecha"
        Me.DGVDia.Name = "DGVDia"
        Me.DGVDia.ReadOnly = True
        Me.DGVDia.Width = 60
        '
        'DGVTipoCompr
        '
        Me.DGVTipoCompr.DataPropertyName = "tipo_compr"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVTipoCompr.DefaultCellStyle = DataGridViewCellStyle3
        Me.DGVTipoCompr.HeaderText = "Tº (tipo de comprobante)"
        Me.DGVTipoCompr.Name = "DGVTipocompr"
        Me.DGVTipoCompr.ReadOnly = True
        Me.DGVTipoCompr.Visible = False
        Me.DGVTipoCompr.Width = 32
        '
        'DGVNumero
        '
        Me.DGVNumero.DataPropertyName = "numero"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVNumero.DefaultCellStyle = DataGridViewCellStyle4
        Me.DGVNumero.HeaderText = "Numero"
        Me.DGVNumero.Name = "DGVNumero"
        Me.DGVNumero.ReadOnly = True
        Me.DGVNumero.Width = 75
        '
        'DGVTotal
        '
        Me.DGVTotal.DataPropertyName = "total"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "F2"
        Me.DGVTotal.DefaultCellStyle = DataGridViewCellStyle5
        Me.DGVTotal.HeaderText = "Importe"
        Me.DGVTotal.Name = "DGVTotal"
        Me.DGVTotal.ReadOnly = True
        Me.DGVTotal.Visible = False
        Me.DGVTotal.Width = 84
        '
        'DGVBruto
        '
        Me.DGVBruto.DataPropertyName = "Bruto"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "F2"
        Me.DGVBruto.DefaultCellStyle = DataGridViewCellStyle6
        Me.DGVBruto.HeaderText = "Saldo impago"
        Me.DGVBruto.Name = "DGVBruto"
        Me.DGVBruto.ReadOnly = True
        Me.DGVBruto.Width = 73
        '
        'DGVPago
        '
        Me.DGVPago.DataPropertyName = "pago"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "F2"
        DataGridViewCellStyle7.NullValue = "0"
        Me.DGVPago.DefaultCellStyle = DataGridViewCellStyle7
        Me.DGVPago.HeaderText = "Pago a efect."
        Me.DGVPago.Name = "DGVPago"
        Me.DGVPago.Width = 73
        '
        'DGVSaldo
        '
        Me.DGVSaldo.DataPropertyName = "saldo"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "F2"
        Me.DGVSaldo.DefaultCellStyle = DataGridViewCellStyle8
        Me.DGVSaldo.HeaderText = "Remanente"
        Me.DGVSaldo.Name = "DGVSaldo"
        Me.DGVSaldo.ReadOnly = True
        Me.DGVSaldo.Width = 73
        '
        'DGVCuit
        '
        Me.DGVCuit.DataPropertyName = "cuit"
        Me.DGVCuit.HeaderText = "Cuit"
        Me.DGVCuit.Name = "DGVCuit"
        Me.DGVCuit.Visible = False
        '
        'DGVNeto
        '
        Me.DGVNeto.DataPropertyName = "neto"
        Me.DGVNeto.HeaderText = "Neto"
        Me.DGVNeto.Name = "DGVNeto"
        Me.DGVNeto.Visible = False
        '
        'DGVMemo
        '
        Me.DGVMemo.DataPropertyName = "memo"
        Me.DGVMemo.HeaderText = "Memo"
        Me.DGVMemo.Name = "DGVMemo"
        Me.DGVMemo.Visible = False
        '
        'DGVNombre
        '
        Me.DGVNombre.DataPropertyName = "nombre"
        Me.DGVNombre.HeaderText = "Nombre"
        Me.DGVNombre.Name = "DGVNombre"
        Me.DGVNombre.Visible = False
        '
        'DGVIVA_RI
        '
        Me.DGVIVA_RI.DataPropertyName = "iva_ri"
        Me.DGVIVA_RI.HeaderText = "IVA"
        Me.DGVIVA_RI.Name = "DGVIva_RI"
        Me.DGVIVA_RI.Visible = False
        '
        'Lb1_2
        '
        Me.Lb1_2.AcceptsReturn = True
        Me.Lb1_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lb1_2.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lb1_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1_2.Location = New System.Drawing.Point(400, 268)
        Me.Lb1_2.MaxLength = 0
        Me.Lb1_2.Name = "Lb1_2"
        Me.Lb1_2.ReadOnly = True
        Me.Lb1_2.Size = New System.Drawing.Size(75, 18)
        Me.Lb1_2.TabIndex = 14
        Me.Lb1_2.TabStop = False
        Me.Lb1_2.Text = "0"
        Me.Lb1_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lb1_1
        '
        Me.Lb1_1.AcceptsReturn = True
        Me.Lb1_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lb1_1.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lb1_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1_1.Location = New System.Drawing.Point(326, 268)
        Me.Lb1_1.MaxLength = 0
        Me.Lb1_1.Name = "Lb1_1"
        Me.Lb1_1.ReadOnly = True
        Me.Lb1_1.Size = New System.Drawing.Size(75, 18)
        Me.Lb1_1.TabIndex = 15
        Me.Lb1_1.TabStop = False
        Me.Lb1_1.Text = "0"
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
        Me.Lb1_0.Location = New System.Drawing.Point(252, 268)
        Me.Lb1_0.MaxLength = 0
        Me.Lb1_0.Name = "Lb1_0"
        Me.Lb1_0.ReadOnly = True
        Me.Lb1_0.Size = New System.Drawing.Size(75, 18)
        Me.Lb1_0.TabIndex = 16
        Me.Lb1_0.TabStop = False
        Me.Lb1_0.Text = "0"
        Me.Lb1_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text1
        '
        Me.Text1.AcceptsReturn = True
        Me.Text1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Text1.BackColor = System.Drawing.SystemColors.Control
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.Location = New System.Drawing.Point(2, 268)
        Me.Text1.MaxLength = 0
        Me.Text1.Multiline = True
        Me.Text1.Name = "Text1"
        Me.Text1.ReadOnly = True
        Me.Text1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Text1.Size = New System.Drawing.Size(251, 35)
        Me.Text1.TabIndex = 17
        Me.Text1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(262, 19)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Comprobantes impagos"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.UseMnemonic = False
        '
        'Frame1
        '
        Me.Frame1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Check1)
        Me.Frame1.Controls.Add(Me.Command1)
        Me.Frame1.Controls.Add(Me.CbProv)
        Me.Frame1.Controls.Add(Me.Text1)
        Me.Frame1.Controls.Add(Me.Lb1_0)
        Me.Frame1.Controls.Add(Me.Lb1_1)
        Me.Frame1.Controls.Add(Me.Lb1_2)
        Me.Frame1.Controls.Add(Me.DGV)
        Me.Frame1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(-2, 60)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(489, 305)
        Me.Frame1.TabIndex = 0
        Me.Frame1.Text = "Frame1"
        '
        'CbProv
        '
        Me.CbProv.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbProv.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CbProv.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbProv.BackColor = System.Drawing.SystemColors.Window
        Me.CbProv.Cursor = System.Windows.Forms.Cursors.Default
        Me.CbProv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbProv.DropDownWidth = 300
        Me.CbProv.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CbProv.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CbProv.Location = New System.Drawing.Point(265, 0)
        Me.CbProv.Name = "CbProv"
        Me.CbProv.Size = New System.Drawing.Size(224, 20)
        Me.CbProv.TabIndex = 0
        '
        'LbAjuste
        '
        Me.LbAjuste.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbAjuste.Location = New System.Drawing.Point(493, 353)
        Me.LbAjuste.Name = "LbAjuste"
        Me.LbAjuste.Size = New System.Drawing.Size(51, 14)
        Me.LbAjuste.TabIndex = 34
        Me.LbAjuste.Text = "No borrar"
        Me.LbAjuste.Visible = False
        '
        'OptionAjuste
        '
        Me.OptionAjuste.BackColor = System.Drawing.SystemColors.Control
        Me.OptionAjuste.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionAjuste.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionAjuste.Location = New System.Drawing.Point(263, 29)
        Me.OptionAjuste.Name = "OptionAjuste"
        Me.OptionAjuste.Size = New System.Drawing.Size(281, 15)
        Me.OptionAjuste.TabIndex = 35
        Me.OptionAjuste.TabStop = True
        Me.OptionAjuste.Text = "Generar un ajuste entre proveedor/cliente"
        Me.OptionAjuste.UseVisualStyleBackColor = True
        '
        'CbAj
        '
        Me.CbAj.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbAj.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CbAj.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbAj.BackColor = System.Drawing.SystemColors.Window
        Me.CbAj.Cursor = System.Windows.Forms.Cursors.Default
        Me.CbAj.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbAj.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CbAj.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbAj.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CbAj.Location = New System.Drawing.Point(263, 60)
        Me.CbAj.Name = "CbAj"
        Me.CbAj.Size = New System.Drawing.Size(224, 20)
        Me.CbAj.TabIndex = 36
        Me.CbAj.Visible = False
        '
        '_Tlb_Impresion21
        '
        Me._Tlb_Impresion21.Enabled = False
        Me._Tlb_Impresion21.Image = My.Resources.Resources.E_Mail
        Me._Tlb_Impresion21.Name = "_Tlb_Impresion21"
        Me._Tlb_Impresion21.Size = New System.Drawing.Size(208, 22)
        Me._Tlb_Impresion21.Text = "Reporte a e-mail (PDF)"
        Me._Tlb_Impresion21.ToolTipText = "Envía el reporte en PDF por e-mail." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sólo habilitado si selecciona un cliente o pro" & _
            "veedor en los filtros rápidos."
        '
        'OPCarga
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Cerrar
        Me.ClientSize = New System.Drawing.Size(548, 384)
        Me.Controls.Add(Me.CbAj)
        Me.Controls.Add(Me.OptionAjuste)
        Me.Controls.Add(Me.LbAjuste)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.OptionAnticipo)
        Me.Controls.Add(Me.OptionOP)
        Me.Controls.Add(Me.CbAnt)
        Me.Controls.Add(Me.StB)
        Me.Controls.Add(Me.Tlb)
        Me.Controls.Add(Me.Cerrar)
        Me.Controls.Add(Me.TextAnticipo)
        Me.Controls.Add(Me.Pagar)
        Me.Controls.Add(Me.LbProveedor)
        Me.Controls.Add(Me.lbTipoPago)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 19)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(505, 195)
        Me.Name = "OPCarga"
        Me.Opacity = 0.99R
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Emisión de Orden de Pago"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Tlb.ResumeLayout(False)
        Me.Tlb.PerformLayout()
        Me.StB.ResumeLayout(False)
        Me.StB.PerformLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Tlb As ToolStrip
    Public WithEvents _Tlb_Filtro As ToolStripButton
    Public WithEvents _Tlb_Button6 As ToolStripSeparator
    Public WithEvents StB As StatusStrip
    Public WithEvents _StB_Panel1 As ToolStripStatusLabel
    Public WithEvents _StB_Panel2 As ToolStripStatusLabel
    Public WithEvents _StB_Panel3 As ToolStripStatusLabel
    Public WithEvents CbAnt As ComboBox
    Friend WithEvents _Tlb_Info As ToolStripSplitButton
    Friend WithEvents _Tlb_Info0 As ToolStripMenuItem
    Friend WithEvents _Tlb_Info1 As ToolStripMenuItem
    Public WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents _Tlb_Busqueda As ToolStripSplitButton
    Friend WithEvents _Tlb_Busqueda0 As ToolStripMenuItem
    Friend WithEvents _Tlb_Busqueda1 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As ToolStripSeparator
    Friend WithEvents _Tlb_Busqueda2 As ToolStripMenuItem
    Friend WithEvents _Tlb_Impresion As ToolStripSplitButton
    Friend WithEvents _Tlb_Impresion0 As ToolStripMenuItem
    Friend WithEvents _Tlb_Impresion1 As ToolStripMenuItem
    Friend WithEvents _Tlb_Impresion2 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripSeparator
    Friend WithEvents _Tlb_Impresion3 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As ToolStripSeparator
    Friend WithEvents _Tlb_Impresion4 As ToolStripMenuItem
    Friend WithEvents _Tlb_Impresion5 As ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents CopiarTSM As ToolStripMenuItem
    Friend WithEvents CortarTSM As ToolStripMenuItem
    Friend WithEvents PegarTSM As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents EliminarFilaTSM As ToolStripMenuItem
    Friend WithEvents DGV As DataGridView
    Public WithEvents Lb1_2 As TextBox
    Public WithEvents Lb1_1 As TextBox
    Public WithEvents Lb1_0 As TextBox
    Public WithEvents Text1 As TextBox
    Public WithEvents Label1 As Label
    Public WithEvents Command1 As Button
    Public WithEvents Check1 As CheckBox
    Public WithEvents Frame1 As Panel
    Friend WithEvents LbAjuste As Label
    Friend WithEvents DGVProveedor As DataGridViewTextBoxColumn
    Friend WithEvents DGVDia As DataGridViewTextBoxColumn
    Friend WithEvents DGVTipoCompr As DataGridViewTextBoxColumn
    Friend WithEvents DGVNumero As DataGridViewTextBoxColumn
    Friend WithEvents DGVTotal As DataGridViewTextBoxColumn
    Friend WithEvents DGVBruto As DataGridViewTextBoxColumn
    Friend WithEvents DGVPago As DataGridViewTextBoxColumn
    Friend WithEvents DGVSaldo As DataGridViewTextBoxColumn
    Friend WithEvents DGVCuit As DataGridViewTextBoxColumn
    Friend WithEvents DGVNeto As DataGridViewTextBoxColumn
    Friend WithEvents DGVMemo As DataGridViewTextBoxColumn
    Friend WithEvents DGVNombre As DataGridViewTextBoxColumn
    Friend WithEvents DGVIVA_RI As DataGridViewTextBoxColumn
    Public WithEvents CbProv As ComboBox
    Public WithEvents OptionAjuste As RadioButton
    Public WithEvents CbAj As ComboBox
    Friend WithEvents _Tlb_Impresion21 As ToolStripMenuItem
End Class
