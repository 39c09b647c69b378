Partial Class SueldosNovedades
    Inherits System.Windows.Forms.Form

#Region "Código generado por el Diseñador de Windows Forms "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SueldosNovedades))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Command6 = New System.Windows.Forms.Button()
        Me.Command3_1 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Filtrar = New System.Windows.Forms.Button()
        Me.Command4 = New System.Windows.Forms.Button()
        Me.CommandExporta_0 = New System.Windows.Forms.Button()
        Me.PrintForm1 = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(Me.components)
        Me.SSTab1 = New System.Windows.Forms.TabControl()
        Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.Combo4 = New System.Windows.Forms.ComboBox()
        Me.TxDomicilio = New System.Windows.Forms.TextBox()
        Me.TxSueldo = New System.Windows.Forms.TextBox()
        Me.TxCategoria = New System.Windows.Forms.TextBox()
        Me.Frame3 = New System.Windows.Forms.Panel()
        Me.TxLT = New System.Windows.Forms.TextBox()
        Me._Option2_0 = New System.Windows.Forms.RadioButton()
        Me._Option2_1 = New System.Windows.Forms.RadioButton()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.Frame2 = New System.Windows.Forms.Panel()
        Me.TextOS = New System.Windows.Forms.TextBox()
        Me._Option1_1 = New System.Windows.Forms.RadioButton()
        Me._Option1_0 = New System.Windows.Forms.RadioButton()
        Me._Option1_2 = New System.Windows.Forms.RadioButton()
        Me.TextNombre = New System.Windows.Forms.TextBox()
        Me.MaskFecha = New System.Windows.Forms.MaskedTextBox()
        Me.MaskCuit = New System.Windows.Forms.MaskedTextBox()
        Me.MaskNacimiento = New System.Windows.Forms.MaskedTextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.Frame9 = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me._SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me.Combo3 = New System.Windows.Forms.ComboBox()
        Me._Option3_1 = New System.Windows.Forms.RadioButton()
        Me._Option3_0 = New System.Windows.Forms.RadioButton()
        Me._TxVac_0 = New System.Windows.Forms.TextBox()
        Me._TxVac_1 = New System.Windows.Forms.TextBox()
        Me.Combo2 = New System.Windows.Forms.ComboBox()
        Me.MaskBaja = New System.Windows.Forms.MaskedTextBox()
        Me.MaskPreaviso = New System.Windows.Forms.MaskedTextBox()
        Me.MaskTelegrama = New System.Windows.Forms.MaskedTextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me._LbAño_1 = New System.Windows.Forms.Label()
        Me._LbAño_0 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Frame10 = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Command2 = New System.Windows.Forms.Button()
        Me._SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
        Me._Option5_0 = New System.Windows.Forms.RadioButton()
        Me._Option5_1 = New System.Windows.Forms.RadioButton()
        Me.DGVN = New System.Windows.Forms.DataGridView()
        Me.DGVNNombre = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DGVNNovedad = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DGVNDesde = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVNHasta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVNDías = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVNImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVNObs = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVNID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopiarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.CortarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.PegarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.EliminarFilaTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me._Option5_2 = New System.Windows.Forms.RadioButton()
        Me._SSTab1_TabPage3 = New System.Windows.Forms.TabPage()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.DGVLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVCUIL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVIngreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVEgreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVDomicilio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVSucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVObs = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Frame7 = New System.Windows.Forms.GroupBox()
        Me._Option4_0 = New System.Windows.Forms.RadioButton()
        Me._Option4_1 = New System.Windows.Forms.RadioButton()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.SSTab1.SuspendLayout()
        Me._SSTab1_TabPage0.SuspendLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame9.SuspendLayout()
        Me._SSTab1_TabPage1.SuspendLayout()
        Me.Frame10.SuspendLayout()
        Me._SSTab1_TabPage2.SuspendLayout()
        CType(Me.DGVN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me._SSTab1_TabPage3.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame7.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'Command6
        '
        Me.Command6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Command6.BackColor = System.Drawing.SystemColors.Control
        Me.Command6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command6.Image = My.Resources.Resources.Exporta
        Me.Command6.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Command6.Location = New System.Drawing.Point(435, 327)
        Me.Command6.Name = "Command6"
        Me.Command6.Size = New System.Drawing.Size(54, 46)
        Me.Command6.TabIndex = 79
        Me.Command6.Text = "Importar"
        Me.Command6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Command6, "Importa datos de legajos suministrados por su Estudio Contable.")
        Me.Command6.UseVisualStyleBackColor = True
        '
        'Command3_1
        '
        Me.Command3_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Command3_1.BackColor = System.Drawing.SystemColors.Control
        Me.Command3_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command3_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3_1.Image = My.Resources.Resources._16_DirectPrint
        Me.Command3_1.Location = New System.Drawing.Point(529, 352)
        Me.Command3_1.Name = "Command3_1"
        Me.Command3_1.Size = New System.Drawing.Size(16, 18)
        Me.Command3_1.TabIndex = 76
        Me.Command3_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Command3_1, "Impresión directa a la impresora predeterminada.")
        Me.Command3_1.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button8.BackColor = System.Drawing.SystemColors.Control
        Me.Button8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button8.Image = My.Resources.Resources.Edita_Factura
        Me.Button8.Location = New System.Drawing.Point(502, -1)
        Me.Button8.Name = "Button8"
        Me.Button8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button8.Size = New System.Drawing.Size(24, 24)
        Me.Button8.TabIndex = 235
        Me.Button8.TabStop = False
        Me.Button8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Button8, "Pre-visualización de la pantalla.")
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.BackColor = System.Drawing.SystemColors.Control
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button2.Image = My.Resources.Resources.Camera
        Me.Button2.Location = New System.Drawing.Point(525, -1)
        Me.Button2.Name = "Button2"
        Me.Button2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button2.Size = New System.Drawing.Size(24, 24)
        Me.Button2.TabIndex = 234
        Me.Button2.TabStop = False
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Button2, "Copia la pantalla en el portapapeles.")
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Filtrar
        '
        Me.Filtrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Filtrar.BackColor = System.Drawing.SystemColors.Control
        Me.Filtrar.Cursor = System.Windows.Forms.Cursors.Default
        Me.Filtrar.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Filtrar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Filtrar.Image = My.Resources.Resources.Filtrar
        Me.Filtrar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Filtrar.Location = New System.Drawing.Point(388, 352)
        Me.Filtrar.Name = "Filtrar"
        Me.Filtrar.Size = New System.Drawing.Size(53, 46)
        Me.Filtrar.TabIndex = 65
        Me.Filtrar.Text = "Filtrar"
        Me.Filtrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Filtrar, "Filtra datos según el criterio deseado.")
        Me.Filtrar.UseVisualStyleBackColor = True
        '
        'Command4
        '
        Me.Command4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Command4.BackColor = System.Drawing.SystemColors.Control
        Me.Command4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command4.Image = My.Resources.Resources.Vista_previa
        Me.Command4.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Command4.Location = New System.Drawing.Point(492, 352)
        Me.Command4.Name = "Command4"
        Me.Command4.Size = New System.Drawing.Size(53, 46)
        Me.Command4.TabIndex = 54
        Me.Command4.TabStop = False
        Me.Command4.Text = "Visualiza"
        Me.Command4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Command4, "Pre-visualización del reporte en vista previa.")
        Me.Command4.UseVisualStyleBackColor = True
        '
        'CommandExporta_0
        '
        Me.CommandExporta_0.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CommandExporta_0.BackColor = System.Drawing.SystemColors.Control
        Me.CommandExporta_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandExporta_0.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandExporta_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandExporta_0.Image = My.Resources.Resources.E_Mail
        Me.CommandExporta_0.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CommandExporta_0.Location = New System.Drawing.Point(440, 352)
        Me.CommandExporta_0.Name = "CommandExporta_0"
        Me.CommandExporta_0.Size = New System.Drawing.Size(53, 46)
        Me.CommandExporta_0.TabIndex = 53
        Me.CommandExporta_0.Text = "Enviar"
        Me.CommandExporta_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.CommandExporta_0, "Envía la información por e-mail a su estudio.")
        Me.CommandExporta_0.UseVisualStyleBackColor = True
        '
        'PrintForm1
        '
        Me.PrintForm1.DocumentName = "document"
        Me.PrintForm1.Form = Me
        Me.PrintForm1.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter
        Me.PrintForm1.PrinterSettings = CType(resources.GetObject("PrintForm1.PrinterSettings"), System.Drawing.Printing.PrinterSettings)
        Me.PrintForm1.PrintFileName = Nothing
        '
        'SSTab1
        '
        Me.SSTab1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage2)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage3)
        Me.SSTab1.ItemSize = New System.Drawing.Size(42, 18)
        Me.SSTab1.Location = New System.Drawing.Point(0, 2)
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 2
        Me.SSTab1.Size = New System.Drawing.Size(552, 402)
        Me.SSTab1.TabIndex = 19
        Me.SSTab1.TabStop = False
        '
        '_SSTab1_TabPage0
        '
        Me._SSTab1_TabPage0.Controls.Add(Me.picIcon)
        Me._SSTab1_TabPage0.Controls.Add(Me.Combo4)
        Me._SSTab1_TabPage0.Controls.Add(Me.TxDomicilio)
        Me._SSTab1_TabPage0.Controls.Add(Me.TxSueldo)
        Me._SSTab1_TabPage0.Controls.Add(Me.TxCategoria)
        Me._SSTab1_TabPage0.Controls.Add(Me.Frame3)
        Me._SSTab1_TabPage0.Controls.Add(Me.Combo1)
        Me._SSTab1_TabPage0.Controls.Add(Me.Frame2)
        Me._SSTab1_TabPage0.Controls.Add(Me.TextNombre)
        Me._SSTab1_TabPage0.Controls.Add(Me.MaskFecha)
        Me._SSTab1_TabPage0.Controls.Add(Me.MaskCuit)
        Me._SSTab1_TabPage0.Controls.Add(Me.MaskNacimiento)
        Me._SSTab1_TabPage0.Controls.Add(Me.Label17)
        Me._SSTab1_TabPage0.Controls.Add(Me.Label12)
        Me._SSTab1_TabPage0.Controls.Add(Me.Label9)
        Me._SSTab1_TabPage0.Controls.Add(Me.Label8)
        Me._SSTab1_TabPage0.Controls.Add(Me.Label6)
        Me._SSTab1_TabPage0.Controls.Add(Me.Label5)
        Me._SSTab1_TabPage0.Controls.Add(Me.Label4)
        Me._SSTab1_TabPage0.Controls.Add(Me.Label3)
        Me._SSTab1_TabPage0.Controls.Add(Me.Label2)
        Me._SSTab1_TabPage0.Controls.Add(Me.Label1)
        Me._SSTab1_TabPage0.Controls.Add(Me.Command3)
        Me._SSTab1_TabPage0.Controls.Add(Me.Frame9)
        Me._SSTab1_TabPage0.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage0.Name = "_SSTab1_TabPage0"
        Me._SSTab1_TabPage0.Size = New System.Drawing.Size(544, 376)
        Me._SSTab1_TabPage0.TabIndex = 0
        Me._SSTab1_TabPage0.Text = "Altas"
        '
        'picIcon
        '
        Me.picIcon.BackColor = System.Drawing.SystemColors.Control
        Me.picIcon.Cursor = System.Windows.Forms.Cursors.Default
        Me.picIcon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picIcon.Image = My.Resources.Resources.Sueldos
        Me.picIcon.Location = New System.Drawing.Point(18, 15)
        Me.picIcon.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picIcon.TabIndex = 97
        Me.picIcon.TabStop = False
        '
        'Combo4
        '
        Me.Combo4.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.Combo4.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo4.BackColor = System.Drawing.SystemColors.Window
        Me.Combo4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Combo4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo4.Items.AddRange(New Object() {"Semana completa", "1,0 día x semana", "1,5 días x semana", "2,0 días x semana", "2,5 días x semana", "3,0 días x semana", "3,5 días x semana"})
        Me.Combo4.Location = New System.Drawing.Point(331, 152)
        Me.Combo4.Name = "Combo4"
        Me.Combo4.Size = New System.Drawing.Size(118, 20)
        Me.Combo4.TabIndex = 78
        '
        'TxDomicilio
        '
        Me.TxDomicilio.AcceptsReturn = True
        Me.TxDomicilio.BackColor = System.Drawing.Color.LightCoral
        Me.TxDomicilio.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxDomicilio.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxDomicilio.Location = New System.Drawing.Point(180, 81)
        Me.TxDomicilio.MaxLength = 37
        Me.TxDomicilio.Name = "TxDomicilio"
        Me.TxDomicilio.Size = New System.Drawing.Size(269, 18)
        Me.TxDomicilio.TabIndex = 76
        '
        'TxSueldo
        '
        Me.TxSueldo.AcceptsReturn = True
        Me.TxSueldo.BackColor = System.Drawing.SystemColors.Window
        Me.TxSueldo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxSueldo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxSueldo.Location = New System.Drawing.Point(180, 228)
        Me.TxSueldo.MaxLength = 37
        Me.TxSueldo.Name = "TxSueldo"
        Me.TxSueldo.Size = New System.Drawing.Size(269, 18)
        Me.TxSueldo.TabIndex = 80
        Me.TxSueldo.Text = "Mínimo de convenio"
        '
        'TxCategoria
        '
        Me.TxCategoria.AcceptsReturn = True
        Me.TxCategoria.BackColor = System.Drawing.Color.LightCoral
        Me.TxCategoria.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxCategoria.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxCategoria.Location = New System.Drawing.Point(180, 211)
        Me.TxCategoria.MaxLength = 37
        Me.TxCategoria.Name = "TxCategoria"
        Me.TxCategoria.Size = New System.Drawing.Size(269, 18)
        Me.TxCategoria.TabIndex = 79
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.TxLT)
        Me.Frame3.Controls.Add(Me._Option2_0)
        Me.Frame3.Controls.Add(Me._Option2_1)
        Me.Frame3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(180, 175)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(269, 34)
        Me.Frame3.TabIndex = 89
        '
        'TxLT
        '
        Me.TxLT.AcceptsReturn = True
        Me.TxLT.BackColor = System.Drawing.SystemColors.Window
        Me.TxLT.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxLT.Enabled = False
        Me.TxLT.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxLT.Location = New System.Drawing.Point(91, 15)
        Me.TxLT.MaxLength = 25
        Me.TxLT.Name = "TxLT"
        Me.TxLT.Size = New System.Drawing.Size(178, 18)
        Me.TxLT.TabIndex = 14
        '
        '_Option2_0
        '
        Me._Option2_0.BackColor = System.Drawing.SystemColors.Control
        Me._Option2_0.Checked = True
        Me._Option2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option2_0.Location = New System.Drawing.Point(0, 1)
        Me._Option2_0.Name = "_Option2_0"
        Me._Option2_0.Size = New System.Drawing.Size(177, 17)
        Me._Option2_0.TabIndex = 12
        Me._Option2_0.TabStop = True
        Me._Option2_0.Text = "En casa central."
        Me._Option2_0.UseVisualStyleBackColor = True
        '
        '_Option2_1
        '
        Me._Option2_1.BackColor = System.Drawing.SystemColors.Control
        Me._Option2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option2_1.Location = New System.Drawing.Point(0, 16)
        Me._Option2_1.Name = "_Option2_1"
        Me._Option2_1.Size = New System.Drawing.Size(235, 17)
        Me._Option2_1.TabIndex = 13
        Me._Option2_1.TabStop = True
        Me._Option2_1.Text = "En otro lado:"
        Me._Option2_1.UseVisualStyleBackColor = True
        '
        'Combo1
        '
        Me.Combo1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.Combo1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo1.BackColor = System.Drawing.SystemColors.Window
        Me.Combo1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Combo1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo1.Items.AddRange(New Object() {"Día completo (8 hs. diarias)", "2/3 jornada (5 hs. diarias)", "1/2 jornada (4 hs. diarias)", "1/4 jornada (2 hs. diarias)"})
        Me.Combo1.Location = New System.Drawing.Point(180, 152)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.Size = New System.Drawing.Size(151, 20)
        Me.Combo1.TabIndex = 77
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.TextOS)
        Me.Frame2.Controls.Add(Me._Option1_1)
        Me.Frame2.Controls.Add(Me._Option1_0)
        Me.Frame2.Controls.Add(Me._Option1_2)
        Me.Frame2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(180, 101)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(271, 50)
        Me.Frame2.TabIndex = 87
        '
        'TextOS
        '
        Me.TextOS.AcceptsReturn = True
        Me.TextOS.BackColor = System.Drawing.SystemColors.Window
        Me.TextOS.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextOS.Enabled = False
        Me.TextOS.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextOS.Location = New System.Drawing.Point(91, 15)
        Me.TextOS.MaxLength = 25
        Me.TextOS.Name = "TextOS"
        Me.TextOS.Size = New System.Drawing.Size(178, 18)
        Me.TextOS.TabIndex = 9
        '
        '_Option1_1
        '
        Me._Option1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Option1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option1_1.Location = New System.Drawing.Point(0, 16)
        Me._Option1_1.Name = "_Option1_1"
        Me._Option1_1.Size = New System.Drawing.Size(235, 17)
        Me._Option1_1.TabIndex = 7
        Me._Option1_1.TabStop = True
        Me._Option1_1.Text = "Optó por:"
        Me._Option1_1.UseVisualStyleBackColor = True
        '
        '_Option1_0
        '
        Me._Option1_0.BackColor = System.Drawing.SystemColors.Control
        Me._Option1_0.Checked = True
        Me._Option1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option1_0.Location = New System.Drawing.Point(0, 1)
        Me._Option1_0.Name = "_Option1_0"
        Me._Option1_0.Size = New System.Drawing.Size(177, 17)
        Me._Option1_0.TabIndex = 6
        Me._Option1_0.TabStop = True
        Me._Option1_0.Text = "Nunca optó por una obra social."
        Me._Option1_0.UseVisualStyleBackColor = True
        '
        '_Option1_2
        '
        Me._Option1_2.BackColor = System.Drawing.SystemColors.Control
        Me._Option1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option1_2.Location = New System.Drawing.Point(0, 31)
        Me._Option1_2.Name = "_Option1_2"
        Me._Option1_2.Size = New System.Drawing.Size(237, 17)
        Me._Option1_2.TabIndex = 8
        Me._Option1_2.TabStop = True
        Me._Option1_2.Text = "No recuerda si efectuó alguna opción."
        Me._Option1_2.UseVisualStyleBackColor = True
        '
        'TextNombre
        '
        Me.TextNombre.AcceptsReturn = True
        Me.TextNombre.BackColor = System.Drawing.Color.LightCoral
        Me.TextNombre.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextNombre.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextNombre.Location = New System.Drawing.Point(180, 13)
        Me.TextNombre.MaxLength = 37
        Me.TextNombre.Name = "TextNombre"
        Me.TextNombre.Size = New System.Drawing.Size(269, 18)
        Me.TextNombre.TabIndex = 72
        '
        'MaskFecha
        '
        Me.MaskFecha.AllowPromptAsInput = False
        Me.MaskFecha.BackColor = System.Drawing.Color.LightCoral
        Me.MaskFecha.Location = New System.Drawing.Point(180, 47)
        Me.MaskFecha.Mask = "99/99/9999"
        Me.MaskFecha.Name = "MaskFecha"
        Me.MaskFecha.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.MaskFecha.Size = New System.Drawing.Size(65, 18)
        Me.MaskFecha.TabIndex = 74
        Me.MaskFecha.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'MaskCuit
        '
        Me.MaskCuit.AllowPromptAsInput = False
        Me.MaskCuit.BackColor = System.Drawing.Color.LightCoral
        Me.MaskCuit.Location = New System.Drawing.Point(180, 30)
        Me.MaskCuit.Mask = "99-99999999-9"
        Me.MaskCuit.Name = "MaskCuit"
        Me.MaskCuit.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.MaskCuit.Size = New System.Drawing.Size(65, 18)
        Me.MaskCuit.TabIndex = 73
        Me.MaskCuit.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'MaskNacimiento
        '
        Me.MaskNacimiento.AllowPromptAsInput = False
        Me.MaskNacimiento.Location = New System.Drawing.Point(180, 64)
        Me.MaskNacimiento.Mask = "99/99/9999"
        Me.MaskNacimiento.Name = "MaskNacimiento"
        Me.MaskNacimiento.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.MaskNacimiento.Size = New System.Drawing.Size(65, 18)
        Me.MaskNacimiento.TabIndex = 75
        Me.MaskNacimiento.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(74, 84)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(101, 14)
        Me.Label17.TabIndex = 94
        Me.Label17.Text = "Domicilio completo:"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(74, 231)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(95, 17)
        Me.Label12.TabIndex = 93
        Me.Label12.Text = "Sueldo pactado:"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(74, 214)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(101, 17)
        Me.Label9.TabIndex = 92
        Me.Label9.Text = "Categoría (puesto):"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(74, 67)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(91, 19)
        Me.Label8.TabIndex = 91
        Me.Label8.Text = "Nacimiento:"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(74, 178)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(101, 19)
        Me.Label6.TabIndex = 90
        Me.Label6.Text = "Lugar de trabajo:"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(74, 155)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(101, 19)
        Me.Label5.TabIndex = 88
        Me.Label5.Text = "Jornada de trabajo:"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(74, 102)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 19)
        Me.Label4.TabIndex = 86
        Me.Label4.Text = "Obra Social:"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(74, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(101, 19)
        Me.Label3.TabIndex = 85
        Me.Label3.Text = "Fecha de ingreso:"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(74, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 19)
        Me.Label2.TabIndex = 84
        Me.Label2.Text = "C.U.I.L. o D.N.I.:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(74, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 21)
        Me.Label1.TabIndex = 83
        Me.Label1.Text = "Nombre y apellido:"
        '
        'Command3
        '
        Me.Command3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Command3.BackColor = System.Drawing.SystemColors.Control
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3.Image = My.Resources.Resources.Limpiar
        Me.Command3.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Command3.Location = New System.Drawing.Point(384, 327)
        Me.Command3.Name = "Command3"
        Me.Command3.Size = New System.Drawing.Size(53, 46)
        Me.Command3.TabIndex = 31
        Me.Command3.TabStop = False
        Me.Command3.Text = "Limpiar"
        Me.Command3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Command3.UseVisualStyleBackColor = True
        '
        'Frame9
        '
        Me.Frame9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Frame9.BackColor = System.Drawing.SystemColors.Control
        Me.Frame9.Controls.Add(Me.Label20)
        Me.Frame9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame9.Location = New System.Drawing.Point(3, 323)
        Me.Frame9.Name = "Frame9"
        Me.Frame9.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame9.Size = New System.Drawing.Size(380, 50)
        Me.Frame9.TabIndex = 71
        Me.Frame9.TabStop = False
        Me.Frame9.Text = "IMPORTANTE: "
        '
        'Label20
        '
        Me.Label20.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(9, 15)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(367, 33)
        Me.Label20.TabIndex = 72
        Me.Label20.Text = "Efectuar UN ENVÍO POR CADA ALTA, en forma previa al inicio efectivo en el cargo."
        '
        '_SSTab1_TabPage1
        '
        Me._SSTab1_TabPage1.Controls.Add(Me.Check2)
        Me._SSTab1_TabPage1.Controls.Add(Me.Combo3)
        Me._SSTab1_TabPage1.Controls.Add(Me._Option3_1)
        Me._SSTab1_TabPage1.Controls.Add(Me._Option3_0)
        Me._SSTab1_TabPage1.Controls.Add(Me._TxVac_0)
        Me._SSTab1_TabPage1.Controls.Add(Me._TxVac_1)
        Me._SSTab1_TabPage1.Controls.Add(Me.Combo2)
        Me._SSTab1_TabPage1.Controls.Add(Me.MaskBaja)
        Me._SSTab1_TabPage1.Controls.Add(Me.MaskPreaviso)
        Me._SSTab1_TabPage1.Controls.Add(Me.MaskTelegrama)
        Me._SSTab1_TabPage1.Controls.Add(Me.Label15)
        Me._SSTab1_TabPage1.Controls.Add(Me.Label13)
        Me._SSTab1_TabPage1.Controls.Add(Me._LbAño_1)
        Me._SSTab1_TabPage1.Controls.Add(Me._LbAño_0)
        Me._SSTab1_TabPage1.Controls.Add(Me.Label11)
        Me._SSTab1_TabPage1.Controls.Add(Me.Label10)
        Me._SSTab1_TabPage1.Controls.Add(Me.Label18)
        Me._SSTab1_TabPage1.Controls.Add(Me.Label16)
        Me._SSTab1_TabPage1.Controls.Add(Me.Label14)
        Me._SSTab1_TabPage1.Controls.Add(Me.Frame10)
        Me._SSTab1_TabPage1.Controls.Add(Me.Command2)
        Me._SSTab1_TabPage1.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage1.Name = "_SSTab1_TabPage1"
        Me._SSTab1_TabPage1.Size = New System.Drawing.Size(544, 376)
        Me._SSTab1_TabPage1.TabIndex = 1
        Me._SSTab1_TabPage1.Text = "Bajas"
        '
        'Check2
        '
        Me.Check2.BackColor = System.Drawing.SystemColors.Control
        Me.Check2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Check2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check2.Location = New System.Drawing.Point(63, 91)
        Me.Check2.Name = "Check2"
        Me.Check2.Size = New System.Drawing.Size(121, 16)
        Me.Check2.TabIndex = 92
        Me.Check2.Text = "Pre-avisado:"
        Me.Check2.UseVisualStyleBackColor = True
        '
        'Combo3
        '
        Me.Combo3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.Combo3.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo3.BackColor = System.Drawing.Color.LightCoral
        Me.Combo3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Combo3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo3.Location = New System.Drawing.Point(170, 30)
        Me.Combo3.Name = "Combo3"
        Me.Combo3.Size = New System.Drawing.Size(269, 20)
        Me.Combo3.TabIndex = 74
        '
        '_Option3_1
        '
        Me._Option3_1.BackColor = System.Drawing.SystemColors.Control
        Me._Option3_1.Checked = True
        Me._Option3_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option3_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option3_1.Location = New System.Drawing.Point(169, 197)
        Me._Option3_1.Name = "_Option3_1"
        Me._Option3_1.Size = New System.Drawing.Size(270, 17)
        Me._Option3_1.TabIndex = 82
        Me._Option3_1.TabStop = True
        Me._Option3_1.Text = "Definitiva. Proceder con todo trámite de baja."
        Me._Option3_1.UseVisualStyleBackColor = True
        '
        '_Option3_0
        '
        Me._Option3_0.BackColor = System.Drawing.SystemColors.Control
        Me._Option3_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option3_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option3_0.Location = New System.Drawing.Point(169, 182)
        Me._Option3_0.Name = "_Option3_0"
        Me._Option3_0.Size = New System.Drawing.Size(270, 17)
        Me._Option3_0.TabIndex = 81
        Me._Option3_0.TabStop = True
        Me._Option3_0.Text = "Provisoria. Sólo necesito una liquidación ""ejemplo""."
        Me._Option3_0.UseVisualStyleBackColor = True
        '
        '_TxVac_0
        '
        Me._TxVac_0.AcceptsReturn = True
        Me._TxVac_0.BackColor = System.Drawing.SystemColors.Window
        Me._TxVac_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxVac_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxVac_0.Location = New System.Drawing.Point(170, 142)
        Me._TxVac_0.MaxLength = 25
        Me._TxVac_0.Name = "_TxVac_0"
        Me._TxVac_0.Size = New System.Drawing.Size(269, 18)
        Me._TxVac_0.TabIndex = 79
        Me._TxVac_0.Text = "Ninguno"
        '
        '_TxVac_1
        '
        Me._TxVac_1.AcceptsReturn = True
        Me._TxVac_1.BackColor = System.Drawing.SystemColors.Window
        Me._TxVac_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxVac_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxVac_1.Location = New System.Drawing.Point(170, 159)
        Me._TxVac_1.MaxLength = 25
        Me._TxVac_1.Name = "_TxVac_1"
        Me._TxVac_1.Size = New System.Drawing.Size(269, 18)
        Me._TxVac_1.TabIndex = 80
        Me._TxVac_1.Text = "Todos"
        '
        'Combo2
        '
        Me.Combo2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.Combo2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combo2.BackColor = System.Drawing.SystemColors.Window
        Me.Combo2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Combo2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo2.Items.AddRange(New Object() {"Renuncia ", "Despido con justa causa ", "Despido sin justa causa", "Jubilación del trabajador ", "Fallecimiento del trabajador ", "Fallecimiento del empleador ", "Quiebra o concurso del empleador ", "Transferencia del contrato de trabajo "})
        Me.Combo2.Location = New System.Drawing.Point(170, 69)
        Me.Combo2.Name = "Combo2"
        Me.Combo2.Size = New System.Drawing.Size(269, 20)
        Me.Combo2.TabIndex = 76
        '
        'MaskBaja
        '
        Me.MaskBaja.AllowPromptAsInput = False
        Me.MaskBaja.BackColor = System.Drawing.Color.LightCoral
        Me.MaskBaja.Location = New System.Drawing.Point(170, 50)
        Me.MaskBaja.Mask = "99/99/9999"
        Me.MaskBaja.Name = "MaskBaja"
        Me.MaskBaja.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.MaskBaja.Size = New System.Drawing.Size(60, 18)
        Me.MaskBaja.TabIndex = 75
        Me.MaskBaja.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'MaskPreaviso
        '
        Me.MaskPreaviso.AllowPromptAsInput = False
        Me.MaskPreaviso.Enabled = False
        Me.MaskPreaviso.Location = New System.Drawing.Point(379, 89)
        Me.MaskPreaviso.Mask = "99/99/9999"
        Me.MaskPreaviso.Name = "MaskPreaviso"
        Me.MaskPreaviso.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.MaskPreaviso.Size = New System.Drawing.Size(60, 18)
        Me.MaskPreaviso.TabIndex = 77
        Me.MaskPreaviso.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'MaskTelegrama
        '
        Me.MaskTelegrama.AllowPromptAsInput = False
        Me.MaskTelegrama.Location = New System.Drawing.Point(170, 107)
        Me.MaskTelegrama.Mask = "99/99/9999"
        Me.MaskTelegrama.Name = "MaskTelegrama"
        Me.MaskTelegrama.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.MaskTelegrama.Size = New System.Drawing.Size(60, 18)
        Me.MaskTelegrama.TabIndex = 78
        Me.MaskTelegrama.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(64, 110)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(107, 19)
        Me.Label15.TabIndex = 91
        Me.Label15.Text = "Fecha de telegrama:"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(64, 183)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(175, 19)
        Me.Label13.TabIndex = 90
        Me.Label13.Text = "Tipo de liquidación:"
        '
        '_LbAño_1
        '
        Me._LbAño_1.BackColor = System.Drawing.SystemColors.Control
        Me._LbAño_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LbAño_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LbAño_1.Location = New System.Drawing.Point(94, 162)
        Me._LbAño_1.Name = "_LbAño_1"
        Me._LbAño_1.Size = New System.Drawing.Size(69, 19)
        Me._LbAño_1.TabIndex = 89
        Me._LbAño_1.Text = "2006"
        Me._LbAño_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LbAño_0
        '
        Me._LbAño_0.BackColor = System.Drawing.SystemColors.Control
        Me._LbAño_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LbAño_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LbAño_0.Location = New System.Drawing.Point(94, 145)
        Me._LbAño_0.Name = "_LbAño_0"
        Me._LbAño_0.Size = New System.Drawing.Size(69, 19)
        Me._LbAño_0.TabIndex = 88
        Me._LbAño_0.Text = "2005"
        Me._LbAño_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(64, 129)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(175, 19)
        Me.Label11.TabIndex = 87
        Me.Label11.Text = "Días de vacaciones adeudados:"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Enabled = False
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(225, 92)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(121, 19)
        Me.Label10.TabIndex = 86
        Me.Label10.Text = "Fecha del preaviso:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(64, 33)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(95, 21)
        Me.Label18.TabIndex = 85
        Me.Label18.Text = "Nombre y apellido:"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(64, 53)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(91, 19)
        Me.Label16.TabIndex = 84
        Me.Label16.Text = "Fecha de baja:"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(64, 72)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(101, 19)
        Me.Label14.TabIndex = 83
        Me.Label14.Text = "Motivo de la baja:"
        '
        'Frame10
        '
        Me.Frame10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Frame10.BackColor = System.Drawing.SystemColors.Control
        Me.Frame10.Controls.Add(Me.Label21)
        Me.Frame10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame10.Location = New System.Drawing.Point(3, 323)
        Me.Frame10.Name = "Frame10"
        Me.Frame10.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame10.Size = New System.Drawing.Size(380, 50)
        Me.Frame10.TabIndex = 73
        Me.Frame10.TabStop = False
        Me.Frame10.Text = "IMPORTANTE: "
        '
        'Label21
        '
        Me.Label21.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(9, 15)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(368, 33)
        Me.Label21.TabIndex = 74
        Me.Label21.Text = "Efectuar UN ENVÍO POR CADA BAJA, al momento de la finalización en el cargo."
        '
        'Command2
        '
        Me.Command2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Command2.BackColor = System.Drawing.SystemColors.Control
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Image = My.Resources.Resources.Limpiar
        Me.Command2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Command2.Location = New System.Drawing.Point(384, 327)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(53, 46)
        Me.Command2.TabIndex = 51
        Me.Command2.TabStop = False
        Me.Command2.Text = "Limpiar"
        Me.Command2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Command2.UseVisualStyleBackColor = True
        '
        '_SSTab1_TabPage2
        '
        Me._SSTab1_TabPage2.Controls.Add(Me._Option5_0)
        Me._SSTab1_TabPage2.Controls.Add(Me._Option5_1)
        Me._SSTab1_TabPage2.Controls.Add(Me.DGVN)
        Me._SSTab1_TabPage2.Controls.Add(Me.Frame5)
        Me._SSTab1_TabPage2.Controls.Add(Me._Option5_2)
        Me._SSTab1_TabPage2.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage2.Name = "_SSTab1_TabPage2"
        Me._SSTab1_TabPage2.Size = New System.Drawing.Size(544, 376)
        Me._SSTab1_TabPage2.TabIndex = 2
        Me._SSTab1_TabPage2.Text = "Novedades"
        '
        '_Option5_0
        '
        Me._Option5_0.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._Option5_0.Appearance = System.Windows.Forms.Appearance.Button
        Me._Option5_0.BackColor = System.Drawing.SystemColors.Control
        Me._Option5_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option5_0.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Option5_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option5_0.Location = New System.Drawing.Point(321, 327)
        Me._Option5_0.Name = "_Option5_0"
        Me._Option5_0.Size = New System.Drawing.Size(64, 17)
        Me._Option5_0.TabIndex = 76
        Me._Option5_0.Text = "1º quincena"
        Me._Option5_0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._Option5_0.UseVisualStyleBackColor = True
        '
        '_Option5_1
        '
        Me._Option5_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._Option5_1.Appearance = System.Windows.Forms.Appearance.Button
        Me._Option5_1.BackColor = System.Drawing.SystemColors.Control
        Me._Option5_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option5_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Option5_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option5_1.Location = New System.Drawing.Point(321, 342)
        Me._Option5_1.Name = "_Option5_1"
        Me._Option5_1.Size = New System.Drawing.Size(64, 17)
        Me._Option5_1.TabIndex = 77
        Me._Option5_1.Text = "2º quincena"
        Me._Option5_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._Option5_1.UseVisualStyleBackColor = True
        '
        'DGVN
        '
        Me.DGVN.AllowUserToOrderColumns = True
        Me.DGVN.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.DGVN.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DGVN.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGVN.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVN.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.DGVN.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVN.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DGVN.ColumnHeadersHeight = 19
        Me.DGVN.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGVN.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGVNNombre, Me.DGVNNovedad, Me.DGVNDesde, Me.DGVNHasta, Me.DGVNDías, Me.DGVNImporte, Me.DGVNObs, Me.DGVNID})
        Me.DGVN.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGVN.Location = New System.Drawing.Point(0, 8)
        Me.DGVN.Name = "DGVN"
        Me.DGVN.RowHeadersWidth = 24
        Me.DGVN.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGVN.RowTemplate.Height = 17
        Me.DGVN.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGVN.Size = New System.Drawing.Size(544, 306)
        Me.DGVN.TabIndex = 81
        '
        'DGVNNombre
        '
        Me.DGVNNombre.DataPropertyName = "nombre"
        Me.DGVNNombre.DropDownWidth = 200
        Me.DGVNNombre.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DGVNNombre.HeaderText = "Empleado"
        Me.DGVNNombre.Name = "DGVNNombre"
        Me.DGVNNombre.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVNNombre.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DGVNNombre.Width = 120
        '
        'DGVNNovedad
        '
        Me.DGVNNovedad.DataPropertyName = "novedad"
        Me.DGVNNovedad.DropDownWidth = 200
        Me.DGVNNovedad.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DGVNNovedad.HeaderText = "Novedad"
        Me.DGVNNovedad.Items.AddRange(New Object() {"Vacaciones (DIAVA)", "Enfermedad (DIENF)", "Accidente (DIACC)", "Faltas injustificadas (FAINJ)", "Faltas justificadas (FAJUS)", "Suspensión (FASUS)", "Feriado trabajado (DIFES)", "Feriano no trabajado (DIFEN)", "Lic. nacimiento, 2d. (DILIC)", "Lic. maternidad, 3m. (DILIM)", "Lic. matrimonio, 10d. (DILIC)", "Lic. fallecim., 3d. (DILIC)", "Lic. examen, 2d. (DILIE)", "Otras licencias pagas (DILIC)", "Licencia sin sueldo (LICSS)", "Jornales trabajados (JORNA)", "Anticipo (ANTIC) ", "Comisión (COMI3) ", "Horas complementarias (HE000) ", "Horas extras al 50% (HE050) ", "Horas extras al 50% (HE050) ", "Horas extras al 100% (HE100) ", "Horas nocturnas (HE013) ", "Tardanzas (TARDA) ", "Embargo a descontar (EMBAR) ", "Préstamo a descontar (PREST) ", "Farmacia a descontar (FARMA) ", "Gratificación (GRATI) ", "Tachos cosechados (TACHU) ", "Gcias.- Primas de seguros (ZTOP2) ", "Gcias.- Ss. doméstico (ZTOP8) "})
        Me.DGVNNovedad.Name = "DGVNNovedad"
        Me.DGVNNovedad.Width = 120
        '
        'DGVNDesde
        '
        Me.DGVNDesde.DataPropertyName = "desde"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Format = "d"
        Me.DGVNDesde.DefaultCellStyle = DataGridViewCellStyle3
        Me.DGVNDesde.HeaderText = "Desde"
        Me.DGVNDesde.MaxInputLength = 10
        Me.DGVNDesde.Name = "DGVNDesde"
        Me.DGVNDesde.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVNDesde.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DGVNDesde.Width = 54
        '
        'DGVNHasta
        '
        Me.DGVNHasta.DataPropertyName = "hasta"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Format = "d"
        Me.DGVNHasta.DefaultCellStyle = DataGridViewCellStyle4
        Me.DGVNHasta.HeaderText = "Hasta"
        Me.DGVNHasta.MaxInputLength = 10
        Me.DGVNHasta.Name = "DGVNHasta"
        Me.DGVNHasta.Width = 54
        '
        'DGVNDías
        '
        Me.DGVNDías.DataPropertyName = "días"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVNDías.DefaultCellStyle = DataGridViewCellStyle5
        Me.DGVNDías.HeaderText = "Días"
        Me.DGVNDías.Name = "DGVNDías"
        Me.DGVNDías.ReadOnly = True
        Me.DGVNDías.Width = 27
        '
        'DGVNImporte
        '
        Me.DGVNImporte.DataPropertyName = "importe"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "F2"
        Me.DGVNImporte.DefaultCellStyle = DataGridViewCellStyle6
        Me.DGVNImporte.HeaderText = "Cantidad"
        Me.DGVNImporte.Name = "DGVNImporte"
        Me.DGVNImporte.Width = 52
        '
        'DGVNObs
        '
        Me.DGVNObs.DataPropertyName = "obs"
        Me.DGVNObs.HeaderText = "Observaciones"
        Me.DGVNObs.MaxInputLength = 255
        Me.DGVNObs.Name = "DGVNObs"
        Me.DGVNObs.Width = 80
        '
        'DGVNID
        '
        Me.DGVNID.DataPropertyName = "ID"
        Me.DGVNID.HeaderText = "ID"
        Me.DGVNID.Name = "DGVNID"
        Me.DGVNID.Visible = False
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
        'Frame5
        '
        Me.Frame5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.Label7)
        Me.Frame5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(3, 323)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame5.Size = New System.Drawing.Size(317, 50)
        Me.Frame5.TabIndex = 66
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "IMPORTANTE: "
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(9, 15)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(305, 33)
        Me.Label7.TabIndex = 67
        Me.Label7.Text = "Enviar SÓLO cuando solicite la liquidación del período deseado."
        '
        '_Option5_2
        '
        Me._Option5_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._Option5_2.Appearance = System.Windows.Forms.Appearance.Button
        Me._Option5_2.BackColor = System.Drawing.SystemColors.Control
        Me._Option5_2.Checked = True
        Me._Option5_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option5_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Option5_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option5_2.Location = New System.Drawing.Point(321, 356)
        Me._Option5_2.Name = "_Option5_2"
        Me._Option5_2.Size = New System.Drawing.Size(64, 17)
        Me._Option5_2.TabIndex = 78
        Me._Option5_2.TabStop = True
        Me._Option5_2.Text = "Todo el mes"
        Me._Option5_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._Option5_2.UseVisualStyleBackColor = True
        '
        '_SSTab1_TabPage3
        '
        Me._SSTab1_TabPage3.Controls.Add(Me.Command6)
        Me._SSTab1_TabPage3.Controls.Add(Me.DGV)
        Me._SSTab1_TabPage3.Controls.Add(Me.Frame7)
        Me._SSTab1_TabPage3.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage3.Name = "_SSTab1_TabPage3"
        Me._SSTab1_TabPage3.Size = New System.Drawing.Size(544, 376)
        Me._SSTab1_TabPage3.TabIndex = 3
        Me._SSTab1_TabPage3.Text = "Legajos"
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.AllowUserToOrderColumns = True
        Me.DGV.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.ControlLight
        Me.DGV.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.DGV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGV.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.DGV.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.DGV.ColumnHeadersHeight = 19
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGVLegajo, Me.DGVNombre, Me.DGVCUIL, Me.DGVIngreso, Me.DGVEgreso, Me.DGVDomicilio, Me.DGVSucursal, Me.DGVObs, Me.DGVID})
        Me.DGV.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGV.Location = New System.Drawing.Point(0, 8)
        Me.DGV.Name = "DGV"
        Me.DGV.RowHeadersWidth = 24
        Me.DGV.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGV.RowTemplate.Height = 17
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGV.Size = New System.Drawing.Size(544, 312)
        Me.DGV.TabIndex = 80
        '
        'DGVLegajo
        '
        Me.DGVLegajo.DataPropertyName = "legajo"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVLegajo.DefaultCellStyle = DataGridViewCellStyle9
        Me.DGVLegajo.HeaderText = "Nº"
        Me.DGVLegajo.MaxInputLength = 4
        Me.DGVLegajo.Name = "DGVLegajo"
        Me.DGVLegajo.Width = 28
        '
        'DGVNombre
        '
        Me.DGVNombre.DataPropertyName = "nombre"
        Me.DGVNombre.HeaderText = "Nombre"
        Me.DGVNombre.MaxInputLength = 40
        Me.DGVNombre.Name = "DGVNombre"
        Me.DGVNombre.Width = 127
        '
        'DGVCUIL
        '
        Me.DGVCUIL.DataPropertyName = "cuil"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVCUIL.DefaultCellStyle = DataGridViewCellStyle10
        Me.DGVCUIL.HeaderText = "C.U.I.L."
        Me.DGVCUIL.MaxInputLength = 13
        Me.DGVCUIL.Name = "DGVCUIL"
        Me.DGVCUIL.Width = 67
        '
        'DGVIngreso
        '
        Me.DGVIngreso.DataPropertyName = "ingreso"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.Format = "d"
        Me.DGVIngreso.DefaultCellStyle = DataGridViewCellStyle11
        Me.DGVIngreso.HeaderText = "Ingreso"
        Me.DGVIngreso.MaxInputLength = 10
        Me.DGVIngreso.Name = "DGVIngreso"
        Me.DGVIngreso.ReadOnly = True
        Me.DGVIngreso.Width = 55
        '
        'DGVEgreso
        '
        Me.DGVEgreso.DataPropertyName = "egreso"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.Format = "d"
        Me.DGVEgreso.DefaultCellStyle = DataGridViewCellStyle12
        Me.DGVEgreso.HeaderText = "Egreso"
        Me.DGVEgreso.MaxInputLength = 10
        Me.DGVEgreso.Name = "DGVEgreso"
        Me.DGVEgreso.ReadOnly = True
        Me.DGVEgreso.Width = 55
        '
        'DGVDomicilio
        '
        Me.DGVDomicilio.DataPropertyName = "domicilio"
        Me.DGVDomicilio.HeaderText = "Domicilio"
        Me.DGVDomicilio.MaxInputLength = 100
        Me.DGVDomicilio.Name = "DGVDomicilio"
        Me.DGVDomicilio.Width = 120
        '
        'DGVSucursal
        '
        Me.DGVSucursal.DataPropertyName = "sucursal"
        Me.DGVSucursal.HeaderText = "Sucursal"
        Me.DGVSucursal.MaxInputLength = 50
        Me.DGVSucursal.Name = "DGVSucursal"
        Me.DGVSucursal.Width = 120
        '
        'DGVObs
        '
        Me.DGVObs.DataPropertyName = "obs"
        Me.DGVObs.HeaderText = "Observaciones"
        Me.DGVObs.MaxInputLength = 100
        Me.DGVObs.Name = "DGVObs"
        Me.DGVObs.Width = 200
        '
        'DGVID
        '
        Me.DGVID.DataPropertyName = "ID"
        Me.DGVID.HeaderText = "ID"
        Me.DGVID.Name = "DGVID"
        Me.DGVID.Visible = False
        '
        'Frame7
        '
        Me.Frame7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me._Option4_0)
        Me.Frame7.Controls.Add(Me._Option4_1)
        Me.Frame7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(3, 323)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame7.Size = New System.Drawing.Size(380, 49)
        Me.Frame7.TabIndex = 68
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Filtros "
        '
        '_Option4_0
        '
        Me._Option4_0.BackColor = System.Drawing.SystemColors.Control
        Me._Option4_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option4_0.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Option4_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option4_0.Location = New System.Drawing.Point(8, 13)
        Me._Option4_0.Name = "_Option4_0"
        Me._Option4_0.Size = New System.Drawing.Size(239, 17)
        Me._Option4_0.TabIndex = 70
        Me._Option4_0.TabStop = True
        Me._Option4_0.Text = "Legajo: Todos"
        Me._Option4_0.UseVisualStyleBackColor = True
        '
        '_Option4_1
        '
        Me._Option4_1.BackColor = System.Drawing.SystemColors.Control
        Me._Option4_1.Checked = True
        Me._Option4_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option4_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Option4_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option4_1.Location = New System.Drawing.Point(8, 28)
        Me._Option4_1.Name = "_Option4_1"
        Me._Option4_1.Size = New System.Drawing.Size(239, 17)
        Me._Option4_1.TabIndex = 69
        Me._Option4_1.TabStop = True
        Me._Option4_1.Text = "Sólo legajos activos en este período"
        Me._Option4_1.UseVisualStyleBackColor = True
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(12, 8)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(37, 23)
        Me.Command1.TabIndex = 32
        Me.Command1.TabStop = False
        Me.Command1.Text = "Command1"
        Me.Command1.UseVisualStyleBackColor = True
        '
        'SueldosNovedades
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Command1
        Me.ClientSize = New System.Drawing.Size(549, 404)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Command3_1)
        Me.Controls.Add(Me.CommandExporta_0)
        Me.Controls.Add(Me.Command4)
        Me.Controls.Add(Me.Filtrar)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.Command1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 19)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(465, 410)
        Me.Name = "SueldosNovedades"
        Me.Opacity = 0.99R
        Me.ShowInTaskbar = False
        Me.Text = "Novedades de sueldos"
        Me.SSTab1.ResumeLayout(False)
        Me._SSTab1_TabPage0.ResumeLayout(False)
        Me._SSTab1_TabPage0.PerformLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame9.ResumeLayout(False)
        Me._SSTab1_TabPage1.ResumeLayout(False)
        Me._SSTab1_TabPage1.PerformLayout()
        Me.Frame10.ResumeLayout(False)
        Me._SSTab1_TabPage2.ResumeLayout(False)
        CType(Me.DGVN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me._SSTab1_TabPage3.ResumeLayout(False)
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame7.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
