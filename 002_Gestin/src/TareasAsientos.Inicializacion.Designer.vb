Partial Class TareasAsientos
    Inherits System.Windows.Forms.Form

#Region "Código generado por el Diseñador de Windows Forms "
    <System.Diagnostics.DebuggerStepThrough()>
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
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CommandAnterior = New System.Windows.Forms.Button()
        Me.CommandSiguiente = New System.Windows.Forms.Button()
        Me.CommandUltimo = New System.Windows.Forms.Button()
        Me.CommandPrimero = New System.Windows.Forms.Button()
        Me.Cancela = New System.Windows.Forms.Button()
        Me.Registra = New System.Windows.Forms.Button()
        Me.CmValores = New System.Windows.Forms.Button()
        Me.CmCuadrar = New System.Windows.Forms.Button()
        Me.ComboMes = New System.Windows.Forms.ComboBox()
        Me.LbHaber = New System.Windows.Forms.TextBox()
        Me.LbDebe = New System.Windows.Forms.TextBox()
        Me.Maskdia = New System.Windows.Forms.MaskedTextBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.MaskRg = New System.Windows.Forms.MaskedTextBox()
        Me.Frame2 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LbTipoAsiento = New System.Windows.Forms.Label()
        Me.LbDiaSemana = New System.Windows.Forms.Label()
        Me.Lblcontroli = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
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
        Me.ChTodosAct = New System.Windows.Forms.ToolStripMenuItem()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.DGVCuenta = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DGVDetalle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVValor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVDebe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVHaber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVVto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVPlaza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVEndosante = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVTitular = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVEndosable = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVBanco = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DGVGarante = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVTC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVDia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVModulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVTipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVOp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVBaja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVRegistro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopiarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.CortarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.PegarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.EliminarFilaTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.Frame1 = New System.Windows.Forms.Panel()
        Me.LbDif = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LbAsiento = New System.Windows.Forms.Label()
        Me.StB = New System.Windows.Forms.StatusStrip()
        Me._StB_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StB_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StB_Panel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TsbExpande = New System.Windows.Forms.ToolStripDropDownButton()
        Me.LbTipoAsiento2 = New System.Windows.Forms.Label()
        Me.Frame2.SuspendLayout()
        Me.Tlb.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.StB.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'CommandAnterior
        '
        Me.CommandAnterior.BackColor = System.Drawing.SystemColors.Control
        Me.CommandAnterior.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandAnterior.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandAnterior.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandAnterior.Image = My.Resources.Resources.BAnterior
        Me.CommandAnterior.Location = New System.Drawing.Point(0, 0)
        Me.CommandAnterior.Name = "CommandAnterior"
        Me.CommandAnterior.Size = New System.Drawing.Size(53, 23)
        Me.CommandAnterior.TabIndex = 2
        Me.CommandAnterior.TabStop = False
        Me.CommandAnterior.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.CommandAnterior, "Visualiza el registro anterior.")
        Me.CommandAnterior.UseVisualStyleBackColor = True
        '
        'CommandSiguiente
        '
        Me.CommandSiguiente.BackColor = System.Drawing.SystemColors.Control
        Me.CommandSiguiente.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandSiguiente.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandSiguiente.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandSiguiente.Image = My.Resources.Resources.BSiguiente
        Me.CommandSiguiente.Location = New System.Drawing.Point(52, 0)
        Me.CommandSiguiente.Name = "CommandSiguiente"
        Me.CommandSiguiente.Size = New System.Drawing.Size(53, 23)
        Me.CommandSiguiente.TabIndex = 3
        Me.CommandSiguiente.TabStop = False
        Me.CommandSiguiente.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.CommandSiguiente, "Visualiza el registro siguiente.")
        Me.CommandSiguiente.UseVisualStyleBackColor = True
        '
        'CommandUltimo
        '
        Me.CommandUltimo.BackColor = System.Drawing.SystemColors.Control
        Me.CommandUltimo.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandUltimo.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandUltimo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandUltimo.Image = My.Resources.Resources.BÚltimo
        Me.CommandUltimo.Location = New System.Drawing.Point(52, 22)
        Me.CommandUltimo.Name = "CommandUltimo"
        Me.CommandUltimo.Size = New System.Drawing.Size(53, 24)
        Me.CommandUltimo.TabIndex = 5
        Me.CommandUltimo.TabStop = False
        Me.CommandUltimo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.CommandUltimo, "Visualiza el último registro del período.")
        Me.CommandUltimo.UseVisualStyleBackColor = True
        '
        'CommandPrimero
        '
        Me.CommandPrimero.BackColor = System.Drawing.SystemColors.Control
        Me.CommandPrimero.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandPrimero.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandPrimero.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandPrimero.Image = My.Resources.Resources.BPrimero
        Me.CommandPrimero.Location = New System.Drawing.Point(0, 22)
        Me.CommandPrimero.Name = "CommandPrimero"
        Me.CommandPrimero.Size = New System.Drawing.Size(53, 24)
        Me.CommandPrimero.TabIndex = 4
        Me.CommandPrimero.TabStop = False
        Me.CommandPrimero.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.CommandPrimero, "Visualiza el primer registro del período.")
        Me.CommandPrimero.UseVisualStyleBackColor = True
        '
        'Cancela
        '
        Me.Cancela.BackColor = System.Drawing.SystemColors.Control
        Me.Cancela.CausesValidation = False
        Me.Cancela.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cancela.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancela.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cancela.Image = My.Resources.Resources.Cancela
        Me.Cancela.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cancela.Location = New System.Drawing.Point(52, 0)
        Me.Cancela.Name = "Cancela"
        Me.Cancela.Size = New System.Drawing.Size(53, 46)
        Me.Cancela.TabIndex = 2
        Me.Cancela.Text = "Cancela"
        Me.Cancela.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Cancela, "Cancela la registración.")
        Me.Cancela.UseVisualStyleBackColor = True
        '
        'Registra
        '
        Me.Registra.BackColor = System.Drawing.SystemColors.Control
        Me.Registra.Cursor = System.Windows.Forms.Cursors.Default
        Me.Registra.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Registra.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Registra.Image = My.Resources.Resources.Acepta
        Me.Registra.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Registra.Location = New System.Drawing.Point(0, 0)
        Me.Registra.Name = "Registra"
        Me.Registra.Size = New System.Drawing.Size(53, 46)
        Me.Registra.TabIndex = 1
        Me.Registra.Text = "Registra"
        Me.Registra.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Registra, "Incorpora nuevos registros.")
        Me.Registra.UseVisualStyleBackColor = True
        '
        'CmValores
        '
        Me.CmValores.BackColor = System.Drawing.SystemColors.Control
        Me.CmValores.CausesValidation = False
        Me.CmValores.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmValores.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmValores.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmValores.Image = My.Resources.Resources.Agregar
        Me.CmValores.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmValores.Location = New System.Drawing.Point(156, 0)
        Me.CmValores.Name = "CmValores"
        Me.CmValores.Size = New System.Drawing.Size(53, 46)
        Me.CmValores.TabIndex = 7
        Me.CmValores.Text = "Valores"
        Me.CmValores.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.CmValores, "Selecciona los valores a acreditar.")
        Me.CmValores.UseVisualStyleBackColor = True
        '
        'CmCuadrar
        '
        Me.CmCuadrar.BackColor = System.Drawing.SystemColors.Control
        Me.CmCuadrar.CausesValidation = False
        Me.CmCuadrar.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmCuadrar.Enabled = False
        Me.CmCuadrar.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmCuadrar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmCuadrar.Image = My.Resources.Resources.SelectAll
        Me.CmCuadrar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmCuadrar.Location = New System.Drawing.Point(104, 0)
        Me.CmCuadrar.Name = "CmCuadrar"
        Me.CmCuadrar.Size = New System.Drawing.Size(53, 46)
        Me.CmCuadrar.TabIndex = 6
        Me.CmCuadrar.Text = "Cuadrar"
        Me.CmCuadrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.CmCuadrar, "Cuadra el asiento")
        Me.CmCuadrar.UseVisualStyleBackColor = True
        '
        'ComboMes
        '
        Me.ComboMes.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.ComboMes.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboMes.BackColor = System.Drawing.SystemColors.Window
        Me.ComboMes.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboMes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMes.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ComboMes.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboMes.Location = New System.Drawing.Point(70, 29)
        Me.ComboMes.Name = "ComboMes"
        Me.ComboMes.Size = New System.Drawing.Size(57, 20)
        Me.ComboMes.TabIndex = 37
        Me.ComboMes.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ComboMes, "Modifique el período activo al cual se imputó este comprobante.")
        Me.ComboMes.Visible = False
        '
        'LbHaber
        '
        Me.LbHaber.AcceptsReturn = True
        Me.LbHaber.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LbHaber.BackColor = System.Drawing.SystemColors.Control
        Me.LbHaber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LbHaber.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbHaber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LbHaber.Location = New System.Drawing.Point(525, 346)
        Me.LbHaber.MaxLength = 0
        Me.LbHaber.Name = "LbHaber"
        Me.LbHaber.ReadOnly = True
        Me.LbHaber.Size = New System.Drawing.Size(77, 18)
        Me.LbHaber.TabIndex = 9
        Me.LbHaber.TabStop = False
        Me.LbHaber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbDebe
        '
        Me.LbDebe.AcceptsReturn = True
        Me.LbDebe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LbDebe.BackColor = System.Drawing.SystemColors.Control
        Me.LbDebe.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LbDebe.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbDebe.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LbDebe.Location = New System.Drawing.Point(449, 346)
        Me.LbDebe.MaxLength = 0
        Me.LbDebe.Name = "LbDebe"
        Me.LbDebe.ReadOnly = True
        Me.LbDebe.Size = New System.Drawing.Size(77, 18)
        Me.LbDebe.TabIndex = 8
        Me.LbDebe.TabStop = False
        Me.LbDebe.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Maskdia
        '
        Me.Maskdia.AllowPromptAsInput = False
        Me.Maskdia.Enabled = False
        Me.Maskdia.Location = New System.Drawing.Point(41, 30)
        Me.Maskdia.Mask = "99"
        Me.Maskdia.Name = "Maskdia"
        Me.Maskdia.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.Maskdia.Size = New System.Drawing.Size(21, 18)
        Me.Maskdia.TabIndex = 11
        Me.Maskdia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Maskdia.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(12, 70)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(30, 22)
        Me.Command1.TabIndex = 15
        Me.Command1.TabStop = False
        Me.Command1.Text = "Command1"
        Me.Command1.UseVisualStyleBackColor = True
        '
        'MaskRg
        '
        Me.MaskRg.AllowPromptAsInput = False
        Me.MaskRg.Location = New System.Drawing.Point(336, 30)
        Me.MaskRg.Mask = "9999"
        Me.MaskRg.Name = "MaskRg"
        Me.MaskRg.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.MaskRg.Size = New System.Drawing.Size(37, 18)
        Me.MaskRg.TabIndex = 12
        Me.MaskRg.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Frame2
        '
        Me.Frame2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Registra)
        Me.Frame2.Controls.Add(Me.Cancela)
        Me.Frame2.Controls.Add(Me.CmCuadrar)
        Me.Frame2.Controls.Add(Me.CmValores)
        Me.Frame2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(1, 345)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(212, 46)
        Me.Frame2.TabIndex = 1
        Me.Frame2.Text = "Frame2"
        Me.Frame2.Visible = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(291, 33)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 14)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Registro:"
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(212, 345)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(236, 46)
        Me.Label7.TabIndex = 19
        Me.Label7.Visible = False
        '
        'LbTipoAsiento
        '
        Me.LbTipoAsiento.BackColor = System.Drawing.SystemColors.Control
        Me.LbTipoAsiento.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LbTipoAsiento.Cursor = System.Windows.Forms.Cursors.Default
        Me.LbTipoAsiento.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbTipoAsiento.Location = New System.Drawing.Point(246, 28)
        Me.LbTipoAsiento.Name = "LbTipoAsiento"
        Me.LbTipoAsiento.Size = New System.Drawing.Size(19, 21)
        Me.LbTipoAsiento.TabIndex = 18
        Me.LbTipoAsiento.Visible = False
        '
        'LbDiaSemana
        '
        Me.LbDiaSemana.BackColor = System.Drawing.SystemColors.Control
        Me.LbDiaSemana.Cursor = System.Windows.Forms.Cursors.Default
        Me.LbDiaSemana.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbDiaSemana.Location = New System.Drawing.Point(125, 33)
        Me.LbDiaSemana.Name = "LbDiaSemana"
        Me.LbDiaSemana.Size = New System.Drawing.Size(73, 15)
        Me.LbDiaSemana.TabIndex = 10
        '
        'Lblcontroli
        '
        Me.Lblcontroli.BackColor = System.Drawing.SystemColors.Control
        Me.Lblcontroli.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lblcontroli.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lblcontroli.Location = New System.Drawing.Point(62, 33)
        Me.Lblcontroli.Name = "Lblcontroli"
        Me.Lblcontroli.Size = New System.Drawing.Size(73, 14)
        Me.Lblcontroli.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(2, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 14)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Fecha:"
        '
        'Tlb
        '
        Me.Tlb.AutoSize = False
        Me.Tlb.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Tlb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._Tlb_A, Me._Tlb_C, Me._Tlb_M, Me._Tlb_B, Me._Tlb_Button4, Me._Tlb_Info, Me.ToolStripSeparator1, Me._Tlb_Filtro, Me._Tlb_Busqueda, Me._Tlb_Button10, Me._Tlb_Impresion, Me.ToolStripSeparator2, Me._Tlb_Herramientas})
        Me.Tlb.Location = New System.Drawing.Point(0, 0)
        Me.Tlb.Name = "Tlb"
        Me.Tlb.Size = New System.Drawing.Size(630, 25)
        Me.Tlb.TabIndex = 24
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
        Me._Tlb_Herramientas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChTodos, Me.ChTodosAct})
        Me._Tlb_Herramientas.Image = My.Resources.Resources.MoreOptions
        Me._Tlb_Herramientas.Name = "_Tlb_Herramientas"
        Me._Tlb_Herramientas.Size = New System.Drawing.Size(32, 22)
        Me._Tlb_Herramientas.ToolTipText = "Opciones adicionales del proceso"
        '
        'ChTodos
        '
        Me.ChTodos.CheckOnClick = True
        Me.ChTodos.Name = "ChTodos"
        Me.ChTodos.Size = New System.Drawing.Size(323, 22)
        Me.ChTodos.Text = "Mostrar movimientos de todos los períodos"
        Me.ChTodos.ToolTipText = "Active esta opción para mostrar todos los movimientos" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "registrados en su sistema, sin import" &
    "ar el período" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "activo en el que se encuentran." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'ChTodosAct
        '
        Me.ChTodosAct.CheckOnClick = True
        Me.ChTodosAct.Name = "ChTodosAct"
        Me.ChTodosAct.Size = New System.Drawing.Size(323, 22)
        Me.ChTodosAct.Text = "Mostrar todos los movimientos de este período"
        Me.ChTodosAct.ToolTipText = "Active esta opción para mostrar TODOS los movimientos" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "registrados en el período a" &
    "ctivo actualmente seleccionado." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.AllowUserToOrderColumns = True
        Me.DGV.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.DGV.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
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
        Me.DGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGVCuenta, Me.DGVDetalle, Me.DGVValor, Me.DGVDebe, Me.DGVHaber, Me.DGVVto, Me.DGVPlaza, Me.DGVEndosante, Me.DGVTitular, Me.DGVEndosable, Me.DGVBanco, Me.DGVGarante, Me.DGVTC, Me.DGVDia, Me.DGVModulo, Me.DGVTipo, Me.DGVOp, Me.DGVBaja, Me.DGVRegistro})
        Me.DGV.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGV.Location = New System.Drawing.Point(0, 51)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.RowHeadersVisible = False
        Me.DGV.RowHeadersWidth = 25
        Me.DGV.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGV.RowTemplate.Height = 17
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGV.Size = New System.Drawing.Size(630, 293)
        Me.DGV.TabIndex = 0
        '
        'DGVCuenta
        '
        Me.DGVCuenta.DataPropertyName = "cuenta"
        Me.DGVCuenta.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.DGVCuenta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DGVCuenta.HeaderText = "Cuenta"
        Me.DGVCuenta.Name = "DGVCuenta"
        Me.DGVCuenta.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVCuenta.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DGVCuenta.Width = 190
        '
        'DGVDetalle
        '
        Me.DGVDetalle.DataPropertyName = "detalle"
        Me.DGVDetalle.HeaderText = "Detalle"
        Me.DGVDetalle.MaxInputLength = 100
        Me.DGVDetalle.Name = "DGVDetalle"
        Me.DGVDetalle.ReadOnly = True
        Me.DGVDetalle.Width = 205
        '
        'DGVValor
        '
        Me.DGVValor.DataPropertyName = "valor"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Format = "F0"
        Me.DGVValor.DefaultCellStyle = DataGridViewCellStyle3
        Me.DGVValor.HeaderText = "Nº"
        Me.DGVValor.MaxInputLength = 8
        Me.DGVValor.Name = "DGVValor"
        Me.DGVValor.ReadOnly = True
        Me.DGVValor.Width = 50
        '
        'DGVDebe
        '
        Me.DGVDebe.DataPropertyName = "debe"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "F2"
        Me.DGVDebe.DefaultCellStyle = DataGridViewCellStyle4
        Me.DGVDebe.HeaderText = "Debe"
        Me.DGVDebe.Name = "DGVDebe"
        Me.DGVDebe.ReadOnly = True
        Me.DGVDebe.Width = 77
        '
        'DGVHaber
        '
        Me.DGVHaber.DataPropertyName = "haber"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "F2"
        Me.DGVHaber.DefaultCellStyle = DataGridViewCellStyle5
        Me.DGVHaber.HeaderText = "Haber"
        Me.DGVHaber.Name = "DGVHaber"
        Me.DGVHaber.ReadOnly = True
        Me.DGVHaber.Width = 77
        '
        'DGVVto
        '
        Me.DGVVto.DataPropertyName = "vto"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVVto.DefaultCellStyle = DataGridViewCellStyle6
        Me.DGVVto.HeaderText = "Vto."
        Me.DGVVto.Name = "DGVVto"
        Me.DGVVto.ReadOnly = True
        Me.DGVVto.Width = 63
        '
        'DGVPlaza
        '
        Me.DGVPlaza.DataPropertyName = "plaza"
        Me.DGVPlaza.HeaderText = "Plaza"
        Me.DGVPlaza.MaxInputLength = 23
        Me.DGVPlaza.Name = "DGVPlaza"
        Me.DGVPlaza.ReadOnly = True
        '
        'DGVEndosante
        '
        Me.DGVEndosante.DataPropertyName = "endosante"
        Me.DGVEndosante.HeaderText = "Recibido de"
        Me.DGVEndosante.MaxInputLength = 25
        Me.DGVEndosante.Name = "DGVEndosante"
        Me.DGVEndosante.ReadOnly = True
        Me.DGVEndosante.Width = 130
        '
        'DGVTitular
        '
        Me.DGVTitular.DataPropertyName = "titular"
        Me.DGVTitular.HeaderText = "Titular"
        Me.DGVTitular.MaxInputLength = 23
        Me.DGVTitular.Name = "DGVTitular"
        Me.DGVTitular.ReadOnly = True
        Me.DGVTitular.Width = 130
        '
        'DGVEndosable
        '
        Me.DGVEndosable.DataPropertyName = "endosable"
        Me.DGVEndosable.HeaderText = "eº (endosable)"
        Me.DGVEndosable.MaxInputLength = 2
        Me.DGVEndosable.Name = "DGVEndosable"
        Me.DGVEndosable.ReadOnly = True
        Me.DGVEndosable.Width = 17
        '
        'DGVBanco
        '
        Me.DGVBanco.DataPropertyName = "banco"
        Me.DGVBanco.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DGVBanco.HeaderText = "Banco girado"
        Me.DGVBanco.Name = "DGVBanco"
        Me.DGVBanco.ReadOnly = True
        Me.DGVBanco.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVBanco.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DGVBanco.Width = 123
        '
        'DGVGarante
        '
        Me.DGVGarante.DataPropertyName = "garante"
        Me.DGVGarante.HeaderText = "Garante"
        Me.DGVGarante.MaxInputLength = 28
        Me.DGVGarante.Name = "DGVGarante"
        Me.DGVGarante.ReadOnly = True
        Me.DGVGarante.Width = 130
        '
        'DGVTC
        '
        Me.DGVTC.DataPropertyName = "TC"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "F5"
        Me.DGVTC.DefaultCellStyle = DataGridViewCellStyle7
        Me.DGVTC.HeaderText = "Tipo cambio"
        Me.DGVTC.Name = "DGVTC"
        Me.DGVTC.ReadOnly = True
        Me.DGVTC.Width = 62
        '
        'DGVDia
        '
        Me.DGVDia.DataPropertyName = "dia"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVDia.DefaultCellStyle = DataGridViewCellStyle8
        Me.DGVDia.HeaderText = "Dia"
        Me.DGVDia.Name = "DGVDia"
        Me.DGVDia.ReadOnly = True
        Me.DGVDia.Visible = False
        Me.DGVDia.Width = 51
        '
        'DGVModulo
        '
        Me.DGVModulo.DataPropertyName = "modulo"
        Me.DGVModulo.HeaderText = "Modulo"
        Me.DGVModulo.Name = "DGVModulo"
        Me.DGVModulo.ReadOnly = True
        Me.DGVModulo.Visible = False
        '
        'DGVTipo
        '
        Me.DGVTipo.DataPropertyName = "tipo"
        Me.DGVTipo.HeaderText = "Tipo"
        Me.DGVTipo.Name = "DGVTipo"
        Me.DGVTipo.ReadOnly = True
        Me.DGVTipo.Visible = False
        '
        'DGVOp
        '
        Me.DGVOp.DataPropertyName = "op"
        Me.DGVOp.HeaderText = "Op"
        Me.DGVOp.Name = "DGVOp"
        Me.DGVOp.ReadOnly = True
        Me.DGVOp.Visible = False
        '
        'DGVBaja
        '
        Me.DGVBaja.DataPropertyName = "baja"
        Me.DGVBaja.HeaderText = "Baja"
        Me.DGVBaja.Name = "DGVBaja"
        Me.DGVBaja.ReadOnly = True
        Me.DGVBaja.Visible = False
        '
        'DGVRegistro
        '
        Me.DGVRegistro.DataPropertyName = "Registro"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVRegistro.DefaultCellStyle = DataGridViewCellStyle9
        Me.DGVRegistro.HeaderText = "Registro"
        Me.DGVRegistro.Name = "DGVRegistro"
        Me.DGVRegistro.ReadOnly = True
        Me.DGVRegistro.Visible = False
        Me.DGVRegistro.Width = 51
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
        'Frame1
        '
        Me.Frame1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.CommandUltimo)
        Me.Frame1.Controls.Add(Me.CommandSiguiente)
        Me.Frame1.Controls.Add(Me.CommandPrimero)
        Me.Frame1.Controls.Add(Me.CommandAnterior)
        Me.Frame1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(1, 345)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(107, 47)
        Me.Frame1.TabIndex = 25
        Me.Frame1.Text = "Panel1"
        '
        'LbDif
        '
        Me.LbDif.AcceptsReturn = True
        Me.LbDif.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LbDif.BackColor = System.Drawing.SystemColors.Control
        Me.LbDif.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LbDif.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbDif.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LbDif.Location = New System.Drawing.Point(525, 363)
        Me.LbDif.MaxLength = 0
        Me.LbDif.Name = "LbDif"
        Me.LbDif.ReadOnly = True
        Me.LbDif.Size = New System.Drawing.Size(77, 18)
        Me.LbDif.TabIndex = 10
        Me.LbDif.TabStop = False
        Me.LbDif.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.LbDif.Visible = False
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(449, 363)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 18)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "Diferencia:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label4.Visible = False
        '
        'LbAsiento
        '
        Me.LbAsiento.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LbAsiento.BackColor = System.Drawing.SystemColors.Control
        Me.LbAsiento.Cursor = System.Windows.Forms.Cursors.Default
        Me.LbAsiento.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbAsiento.Location = New System.Drawing.Point(386, 33)
        Me.LbAsiento.Name = "LbAsiento"
        Me.LbAsiento.Size = New System.Drawing.Size(244, 14)
        Me.LbAsiento.TabIndex = 28
        Me.LbAsiento.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'StB
        '
        Me.StB.AutoSize = False
        Me.StB.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StB.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._StB_Panel1, Me._StB_Panel2, Me._StB_Panel3, Me.TsbExpande})
        Me.StB.Location = New System.Drawing.Point(0, 392)
        Me.StB.Name = "StB"
        Me.StB.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StB.Size = New System.Drawing.Size(630, 17)
        Me.StB.TabIndex = 36
        '
        '_StB_Panel1
        '
        Me._StB_Panel1.AutoSize = False
        Me._StB_Panel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._StB_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._StB_Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me._StB_Panel1.Name = "_StB_Panel1"
        Me._StB_Panel1.Size = New System.Drawing.Size(504, 17)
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
        Me._StB_Panel2.Size = New System.Drawing.Size(87, 17)
        Me._StB_Panel2.Text = "Orden: Sin ordenar"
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
        Me.TsbExpande.ToolTipText = "Si el tamaño de pantalla lo permite, expande el formulario para mostrar todas la" &
    "s columnas de la grilla"
        '
        'LbTipoAsiento2
        '
        Me.LbTipoAsiento2.BackColor = System.Drawing.SystemColors.Control
        Me.LbTipoAsiento2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LbTipoAsiento2.Cursor = System.Windows.Forms.Cursors.Default
        Me.LbTipoAsiento2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbTipoAsiento2.Location = New System.Drawing.Point(266, 28)
        Me.LbTipoAsiento2.Name = "LbTipoAsiento2"
        Me.LbTipoAsiento2.Size = New System.Drawing.Size(19, 21)
        Me.LbTipoAsiento2.TabIndex = 38
        Me.LbTipoAsiento2.Visible = False
        '
        'TareasAsientos
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Command1
        Me.ClientSize = New System.Drawing.Size(630, 409)
        Me.Controls.Add(Me.LbTipoAsiento2)
        Me.Controls.Add(Me.ComboMes)
        Me.Controls.Add(Me.StB)
        Me.Controls.Add(Me.LbAsiento)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.Tlb)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Maskdia)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.MaskRg)
        Me.Controls.Add(Me.LbTipoAsiento)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.LbDiaSemana)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Lblcontroli)
        Me.Controls.Add(Me.LbDif)
        Me.Controls.Add(Me.LbHaber)
        Me.Controls.Add(Me.LbDebe)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label7)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 19)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(608, 260)
        Me.Name = "TareasAsientos"
        Me.Opacity = 0.99R
        Me.ShowInTaskbar = False
        Me.Text = "Registración y consulta de asientos"
        Me.Frame2.ResumeLayout(False)
        Me.Tlb.ResumeLayout(False)
        Me.Tlb.PerformLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.StB.ResumeLayout(False)
        Me.StB.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
