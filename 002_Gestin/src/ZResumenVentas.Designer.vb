Partial Friend Class ZResumenVentas
    Inherits System.Windows.Forms.Form
#Region "Código generado por el Diseñador de Windows Forms "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
        'Se puede modificar usando el Diseñador de Windows Forms.  
        'No lo modifique con el editor de código.
        components = New System.ComponentModel.Container()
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
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Tlb = New System.Windows.Forms.ToolStrip()
        Me._Tlb_Info = New System.Windows.Forms.ToolStripSplitButton()
        Me._Tlb_Info0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._Tlb_Info1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tlb_Filtro = New System.Windows.Forms.ToolStripSplitButton()
        Me.CbImp = New System.Windows.Forms.ToolStripComboBox()
        Me.CbSuc = New System.Windows.Forms.ToolStripComboBox()
        Me.CbVen = New System.Windows.Forms.ToolStripComboBox()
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
        Me.ChAgrupaVen = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ChAgrupaTipo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChAgrupaNro = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChAgrupaAlícuota = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChAgrupaAlícuotaActividad = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChAgrupaActividadIIBB = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ChAgrupaJur = New System.Windows.Forms.ToolStripMenuItem()
        Me.StB = New System.Windows.Forms.StatusStrip()
        Me._StB_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StB_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StB_Panel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SSTab1 = New Dotnetrix.Controls.TabControl()
        Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.DGVImputacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVNombreimp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVSucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVNombresuc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVVende = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVNombreVen = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me._SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
        Me.DGVA = New System.Windows.Forms.DataGridView()
        Me.DGVACodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVARubro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVADetalle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVATipocompr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVANumero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVAIva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVASucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVAVende = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVAVCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVAVImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Lb1_5 = New System.Windows.Forms.TextBox()
        Me.Lb1_4 = New System.Windows.Forms.TextBox()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.Option7_1 = New System.Windows.Forms.RadioButton()
        Me.Option7_0 = New System.Windows.Forms.RadioButton()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Option1 = New System.Windows.Forms.RadioButton()
        Me.Option3 = New System.Windows.Forms.RadioButton()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.CbGru = New System.Windows.Forms.ComboBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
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
        Me.DGVCompCUIT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVCompBruto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Lb1_9 = New System.Windows.Forms.TextBox()
        Me.Lb1_8 = New System.Windows.Forms.TextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.DGVPerc = New System.Windows.Forms.DataGridView()
        Me.DGVPercOP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVPercDia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVPercProveedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVPercSucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVPercTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Lb1_10 = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.DGVP = New System.Windows.Forms.DataGridView()
        Me.DGVPImputacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVPNombreimp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVPNeto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVPTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVPSucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVPNombresuc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Lb1_7 = New System.Windows.Forms.TextBox()
        Me.Lb1_6 = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Tlb.SuspendLayout()
        Me.StB.SuspendLayout()
        Me.SSTab1.SuspendLayout()
        Me._SSTab1_TabPage0.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me._SSTab1_TabPage2.SuspendLayout()
        CType(Me.DGVA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame3.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.DGVComp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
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
        Me.Command1.Location = New System.Drawing.Point(382, 320)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(45, 21)
        Me.Command1.TabIndex = 8
        Me.Command1.TabStop = False
        Me.Command1.Text = "Command1"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'Tlb
        '
        Me.Tlb.AutoSize = False
        Me.Tlb.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Tlb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._Tlb_Info, Me.ToolStripSeparator2, Me._Tlb_Filtro, Me.ToolStripButton1, Me._Tlb_Busqueda, Me._Tlb_Button6, Me._Tlb_Impresion, Me._Tlb_Button10, Me._Tlb_Herramientas})
        Me.Tlb.Location = New System.Drawing.Point(0, 0)
        Me.Tlb.Name = "Tlb"
        Me.Tlb.Size = New System.Drawing.Size(577, 25)
        Me.Tlb.TabIndex = 41
        '
        '_Tlb_Info
        '
        Me._Tlb_Info.AutoSize = False
        Me._Tlb_Info.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._Tlb_Info.DropDownButtonWidth = 13
        Me._Tlb_Info.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._Tlb_Info0, Me._Tlb_Info1})
        Me._Tlb_Info.Image = Global.Gestión.My.Resources.Resources.Info
        Me._Tlb_Info.Name = "_Tlb_Info"
        Me._Tlb_Info.Size = New System.Drawing.Size(34, 22)
        Me._Tlb_Info.Text = "ToolStripSplitButton1"
        Me._Tlb_Info.ToolTipText = "Información del movimiento seleccionado"
        '
        '_Tlb_Info0
        '
        Me._Tlb_Info0.Image = Global.Gestión.My.Resources.Resources.Info
        Me._Tlb_Info0.Name = "_Tlb_Info0"
        Me._Tlb_Info0.Size = New System.Drawing.Size(226, 22)
        Me._Tlb_Info0.Text = "Información del movimiento"
        Me._Tlb_Info0.ToolTipText = "Información del movimiento seleccionado"
        '
        '_Tlb_Info1
        '
        Me._Tlb_Info1.Enabled = False
        Me._Tlb_Info1.Image = Global.Gestión.My.Resources.Resources.Info2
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
        Me._Tlb_Filtro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CbImp, Me.CbSuc, Me.CbVen})
        Me._Tlb_Filtro.Image = Global.Gestión.My.Resources.Resources.Filtrar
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
        'CbVen
        '
        Me.CbVen.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CbVen.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbVen.AutoSize = False
        Me.CbVen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbVen.DropDownWidth = 200
        Me.CbVen.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbVen.Name = "CbVen"
        Me.CbVen.Size = New System.Drawing.Size(185, 20)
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
        Me._Tlb_Busqueda.Image = Global.Gestión.My.Resources.Resources.Buscar
        Me._Tlb_Busqueda.Name = "_Tlb_Busqueda"
        Me._Tlb_Busqueda.Size = New System.Drawing.Size(34, 22)
        Me._Tlb_Busqueda.ToolTipText = "Búsqueda de registros (Ctrl+F)"
        '
        '_Tlb_Busqueda0
        '
        Me._Tlb_Busqueda0.Image = Global.Gestión.My.Resources.Resources.Buscar
        Me._Tlb_Busqueda0.Name = "_Tlb_Busqueda0"
        Me._Tlb_Busqueda0.Size = New System.Drawing.Size(203, 22)
        Me._Tlb_Busqueda0.Text = "Búsqueda de datos"
        Me._Tlb_Busqueda0.ToolTipText = "Búsqueda de registros (Ctrl+F)"
        '
        '_Tlb_Busqueda1
        '
        Me._Tlb_Busqueda1.Enabled = False
        Me._Tlb_Busqueda1.Image = Global.Gestión.My.Resources.Resources.Buscar2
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
        Me._Tlb_Impresion.Image = Global.Gestión.My.Resources.Resources.Vista_previa
        Me._Tlb_Impresion.Name = "_Tlb_Impresion"
        Me._Tlb_Impresion.Size = New System.Drawing.Size(34, 22)
        Me._Tlb_Impresion.ToolTipText = "Vista previa del reporte"
        '
        '_Tlb_Impresion0
        '
        Me._Tlb_Impresion0.Image = Global.Gestión.My.Resources.Resources.Vista_previa
        Me._Tlb_Impresion0.Name = "_Tlb_Impresion0"
        Me._Tlb_Impresion0.Size = New System.Drawing.Size(208, 22)
        Me._Tlb_Impresion0.Text = "Reporte a vista preliminar"
        Me._Tlb_Impresion0.ToolTipText = "Vista previa del reporte"
        '
        '_Tlb_Impresion1
        '
        Me._Tlb_Impresion1.Image = Global.Gestión.My.Resources.Resources.Imprimir
        Me._Tlb_Impresion1.Name = "_Tlb_Impresion1"
        Me._Tlb_Impresion1.Size = New System.Drawing.Size(208, 22)
        Me._Tlb_Impresion1.Text = "Reporte a impresora"
        Me._Tlb_Impresion1.ToolTipText = "Impresión directa en impresora predeterminada"
        '
        '_Tlb_Impresion2
        '
        Me._Tlb_Impresion2.Image = Global.Gestión.My.Resources.Resources.Acrobat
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
        Me._Tlb_Impresion3.Image = Global.Gestión.My.Resources.Resources.Excel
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
        Me._Tlb_Impresion4.Image = Global.Gestión.My.Resources.Resources.Camera
        Me._Tlb_Impresion4.Name = "_Tlb_Impresion4"
        Me._Tlb_Impresion4.Size = New System.Drawing.Size(208, 22)
        Me._Tlb_Impresion4.Text = "Pantalla a portapapeles"
        Me._Tlb_Impresion4.ToolTipText = "Copia la pantalla en el portapapeles"
        '
        '_Tlb_Impresion5
        '
        Me._Tlb_Impresion5.Image = Global.Gestión.My.Resources.Resources.Edita_Factura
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
        Me._Tlb_Herramientas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChAño, Me.TsSep3, Me.ChAgrupaImp, Me.ChAgrupaSuc, Me.ChAgrupaVen, Me.TsSep1, Me.ChAgrupaTipo, Me.ChAgrupaNro, Me.ChAgrupaAlícuota, Me.ChAgrupaAlícuotaActividad, Me.ChAgrupaActividadIIBB, Me.TsSep2, Me.ChAgrupaJur})
        Me._Tlb_Herramientas.Image = Global.Gestión.My.Resources.Resources.MoreOptions
        Me._Tlb_Herramientas.Name = "_Tlb_Herramientas"
        Me._Tlb_Herramientas.Size = New System.Drawing.Size(32, 22)
        Me._Tlb_Herramientas.ToolTipText = "Opciones adicionales del proceso"
        '
        'ChAño
        '
        Me.ChAño.CheckOnClick = True
        Me.ChAño.Image = Global.Gestión.My.Resources.Resources.AñoCompleto
        Me.ChAño.Name = "ChAño"
        Me.ChAño.Size = New System.Drawing.Size(330, 22)
        Me.ChAño.Text = "Procesar el año calendario completo"
        Me.ChAño.ToolTipText = "Active para visualizar las operaciones registradas" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "en el año calendario actualmente seleccionado."
        '
        'TsSep3
        '
        Me.TsSep3.Name = "TsSep3"
        Me.TsSep3.Size = New System.Drawing.Size(327, 6)
        '
        'ChAgrupaImp
        '
        Me.ChAgrupaImp.CheckOnClick = True
        Me.ChAgrupaImp.Name = "ChAgrupaImp"
        Me.ChAgrupaImp.Size = New System.Drawing.Size(330, 22)
        Me.ChAgrupaImp.Text = "Agrupar por imputación"
        Me.ChAgrupaImp.ToolTipText = "Active para mostrar sólo una línea totalizada" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "por cada imputación."
        '
        'ChAgrupaSuc
        '
        Me.ChAgrupaSuc.CheckOnClick = True
        Me.ChAgrupaSuc.Name = "ChAgrupaSuc"
        Me.ChAgrupaSuc.Size = New System.Drawing.Size(330, 22)
        Me.ChAgrupaSuc.Text = "Agrupar por sucursal"
        Me.ChAgrupaSuc.ToolTipText = "Active para mostrar sólo una línea totalizada" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "por cada sucursal."
        '
        'ChAgrupaVen
        '
        Me.ChAgrupaVen.CheckOnClick = True
        Me.ChAgrupaVen.Name = "ChAgrupaVen"
        Me.ChAgrupaVen.Size = New System.Drawing.Size(330, 22)
        Me.ChAgrupaVen.Text = "Agrupar por vendedor"
        Me.ChAgrupaVen.ToolTipText = "Active para mostrar sólo una línea totalizada" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "por cada vendedor." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'TsSep1
        '
        Me.TsSep1.Name = "TsSep1"
        Me.TsSep1.Size = New System.Drawing.Size(327, 6)
        Me.TsSep1.Visible = False
        '
        'ChAgrupaTipo
        '
        Me.ChAgrupaTipo.Checked = True
        Me.ChAgrupaTipo.CheckOnClick = True
        Me.ChAgrupaTipo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChAgrupaTipo.Name = "ChAgrupaTipo"
        Me.ChAgrupaTipo.Size = New System.Drawing.Size(330, 22)
        Me.ChAgrupaTipo.Text = "Agrupar por tipo de comprobante"
        Me.ChAgrupaTipo.ToolTipText = "Active para mostrar sólo una línea totalizada" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "por cada tipo de comprobante."
        Me.ChAgrupaTipo.Visible = False
        '
        'ChAgrupaNro
        '
        Me.ChAgrupaNro.CheckOnClick = True
        Me.ChAgrupaNro.Name = "ChAgrupaNro"
        Me.ChAgrupaNro.Size = New System.Drawing.Size(330, 22)
        Me.ChAgrupaNro.Text = "Agrupar por comprobante"
        Me.ChAgrupaNro.ToolTipText = "Active para mostrar una línea" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "por cada comprobante."
        Me.ChAgrupaNro.Visible = False
        '
        'ChAgrupaAlícuota
        '
        Me.ChAgrupaAlícuota.CheckOnClick = True
        Me.ChAgrupaAlícuota.Name = "ChAgrupaAlícuota"
        Me.ChAgrupaAlícuota.Size = New System.Drawing.Size(330, 22)
        Me.ChAgrupaAlícuota.Text = "Agrupar por alícuota"
        Me.ChAgrupaAlícuota.ToolTipText = "Active para mostrar sólo una línea totalizada" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "por cada alícuota de IVA."
        Me.ChAgrupaAlícuota.Visible = False
        '
        'ChAgrupaAlícuotaActividad
        '
        Me.ChAgrupaAlícuotaActividad.CheckOnClick = True
        Me.ChAgrupaAlícuotaActividad.Name = "ChAgrupaAlícuotaActividad"
        Me.ChAgrupaAlícuotaActividad.Size = New System.Drawing.Size(330, 22)
        Me.ChAgrupaAlícuotaActividad.Text = "Agrupar por alícuota y actividad (para DD.JJ. IVA)"
        Me.ChAgrupaAlícuotaActividad.Visible = False
        '
        'ChAgrupaActividadIIBB
        '
        Me.ChAgrupaActividadIIBB.CheckOnClick = True
        Me.ChAgrupaActividadIIBB.Name = "ChAgrupaActividadIIBB"
        Me.ChAgrupaActividadIIBB.Size = New System.Drawing.Size(330, 22)
        Me.ChAgrupaActividadIIBB.Text = "Agrupar por actividad (para DD.JJ. II.BB.)"
        Me.ChAgrupaActividadIIBB.Visible = False
        '
        'TsSep2
        '
        Me.TsSep2.Name = "TsSep2"
        Me.TsSep2.Size = New System.Drawing.Size(327, 6)
        Me.TsSep2.Visible = False
        '
        'ChAgrupaJur
        '
        Me.ChAgrupaJur.CheckOnClick = True
        Me.ChAgrupaJur.Name = "ChAgrupaJur"
        Me.ChAgrupaJur.Size = New System.Drawing.Size(330, 22)
        Me.ChAgrupaJur.Text = "Agrupar por jurisdicción"
        Me.ChAgrupaJur.ToolTipText = "Active para mostrar sólo una línea totalizada" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "por cada jurisdicción."
        Me.ChAgrupaJur.Visible = False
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
        Me.StB.Size = New System.Drawing.Size(577, 17)
        Me.StB.TabIndex = 42
        '
        '_StB_Panel1
        '
        Me._StB_Panel1.AutoSize = False
        Me._StB_Panel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._StB_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._StB_Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me._StB_Panel1.Name = "_StB_Panel1"
        Me._StB_Panel1.Size = New System.Drawing.Size(398, 17)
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
        'SSTab1
        '
        Me.SSTab1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage2)
        Me.SSTab1.Controls.Add(Me.TabPage1)
        Me.SSTab1.Controls.Add(Me.TabPage3)
        Me.SSTab1.Controls.Add(Me.TabPage2)
        Me.SSTab1.Location = New System.Drawing.Point(0, 28)
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.Size = New System.Drawing.Size(578, 352)
        Me.SSTab1.TabIndex = 43
        '
        '_SSTab1_TabPage0
        '
        Me._SSTab1_TabPage0.Controls.Add(Me.DGV)
        Me._SSTab1_TabPage0.Controls.Add(Me.Lb1_1)
        Me._SSTab1_TabPage0.Controls.Add(Me.Lb1_0)
        Me._SSTab1_TabPage0.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._SSTab1_TabPage0.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage0.Name = "_SSTab1_TabPage0"
        Me._SSTab1_TabPage0.Size = New System.Drawing.Size(570, 326)
        Me._SSTab1_TabPage0.TabIndex = 1
        Me._SSTab1_TabPage0.Text = "Imputaciones"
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
        Me.DGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGVImputacion, Me.DGVNombreimp, Me.DGVSucursal, Me.DGVNombresuc, Me.DGVVende, Me.DGVNombreVen, Me.DGVNeto, Me.DGVTotal})
        Me.DGV.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGV.Location = New System.Drawing.Point(0, 4)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.RowHeadersVisible = False
        Me.DGV.RowHeadersWidth = 25
        Me.DGV.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGV.RowTemplate.Height = 14
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGV.Size = New System.Drawing.Size(570, 303)
        Me.DGV.StandardTab = True
        Me.DGV.TabIndex = 0
        '
        'DGVImputacion
        '
        Me.DGVImputacion.DataPropertyName = "imputacion"
        Me.DGVImputacion.HeaderText = "iº (imputación)"
        Me.DGVImputacion.Name = "DGVImputacion"
        Me.DGVImputacion.ReadOnly = True
        Me.DGVImputacion.Width = 17
        '
        'DGVNombreimp
        '
        Me.DGVNombreimp.DataPropertyName = "NombreImp"
        Me.DGVNombreimp.HeaderText = "Imputación"
        Me.DGVNombreimp.Name = "DGVNombreimp"
        Me.DGVNombreimp.ReadOnly = True
        Me.DGVNombreimp.Width = 125
        '
        'DGVSucursal
        '
        Me.DGVSucursal.DataPropertyName = "sucursal"
        Me.DGVSucursal.HeaderText = "sº (sucursal)"
        Me.DGVSucursal.Name = "DGVSucursal"
        Me.DGVSucursal.ReadOnly = True
        Me.DGVSucursal.Width = 17
        '
        'DGVNombresuc
        '
        Me.DGVNombresuc.DataPropertyName = "NombreSuc"
        Me.DGVNombresuc.HeaderText = "Sucursal"
        Me.DGVNombresuc.Name = "DGVNombresuc"
        Me.DGVNombresuc.ReadOnly = True
        Me.DGVNombresuc.Width = 125
        '
        'DGVVende
        '
        Me.DGVVende.DataPropertyName = "vende"
        Me.DGVVende.HeaderText = "vº (vendedor)"
        Me.DGVVende.Name = "DGVVende"
        Me.DGVVende.ReadOnly = True
        Me.DGVVende.Width = 17
        '
        'DGVNombreVen
        '
        Me.DGVNombreVen.DataPropertyName = "NombreVen"
        Me.DGVNombreVen.HeaderText = "Vendedor"
        Me.DGVNombreVen.Name = "DGVNombreVen"
        Me.DGVNombreVen.ReadOnly = True
        Me.DGVNombreVen.Width = 125
        '
        'DGVNeto
        '
        Me.DGVNeto.DataPropertyName = "Neto"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "F2"
        Me.DGVNeto.DefaultCellStyle = DataGridViewCellStyle3
        Me.DGVNeto.HeaderText = "Neto I.V.A."
        Me.DGVNeto.Name = "DGVNeto"
        Me.DGVNeto.ReadOnly = True
        Me.DGVNeto.Width = 80
        '
        'DGVTotal
        '
        Me.DGVTotal.DataPropertyName = "Total"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "F2"
        Me.DGVTotal.DefaultCellStyle = DataGridViewCellStyle4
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
        Me.CopiarTSM.Image = Global.Gestión.My.Resources.Resources.Copiar
        Me.CopiarTSM.Name = "CopiarTSM"
        Me.CopiarTSM.Size = New System.Drawing.Size(136, 22)
        Me.CopiarTSM.Text = "Copiar"
        '
        'CortarTSM
        '
        Me.CortarTSM.Image = Global.Gestión.My.Resources.Resources.Cut
        Me.CortarTSM.Name = "CortarTSM"
        Me.CortarTSM.Size = New System.Drawing.Size(136, 22)
        Me.CortarTSM.Text = "Cortar"
        '
        'PegarTSM
        '
        Me.PegarTSM.Image = Global.Gestión.My.Resources.Resources.Paste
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
        Me.EliminarFilaTSM.Image = Global.Gestión.My.Resources.Resources.Row_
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
        Me.Lb1_1.Location = New System.Drawing.Point(463, 307)
        Me.Lb1_1.MaxLength = 0
        Me.Lb1_1.Name = "Lb1_1"
        Me.Lb1_1.ReadOnly = True
        Me.Lb1_1.Size = New System.Drawing.Size(68, 18)
        Me.Lb1_1.TabIndex = 19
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
        Me.Lb1_0.Location = New System.Drawing.Point(398, 307)
        Me.Lb1_0.MaxLength = 0
        Me.Lb1_0.Name = "Lb1_0"
        Me.Lb1_0.ReadOnly = True
        Me.Lb1_0.Size = New System.Drawing.Size(68, 18)
        Me.Lb1_0.TabIndex = 20
        Me.Lb1_0.TabStop = False
        Me.Lb1_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_SSTab1_TabPage2
        '
        Me._SSTab1_TabPage2.Controls.Add(Me.DGVA)
        Me._SSTab1_TabPage2.Controls.Add(Me.Lb1_5)
        Me._SSTab1_TabPage2.Controls.Add(Me.Lb1_4)
        Me._SSTab1_TabPage2.Controls.Add(Me.Frame3)
        Me._SSTab1_TabPage2.Controls.Add(Me.Frame1)
        Me._SSTab1_TabPage2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._SSTab1_TabPage2.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage2.Name = "_SSTab1_TabPage2"
        Me._SSTab1_TabPage2.Size = New System.Drawing.Size(570, 326)
        Me._SSTab1_TabPage2.TabIndex = 3
        Me._SSTab1_TabPage2.Text = "Artículos"
        '
        'DGVA
        '
        Me.DGVA.AllowUserToAddRows = False
        Me.DGVA.AllowUserToDeleteRows = False
        Me.DGVA.AllowUserToOrderColumns = True
        Me.DGVA.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.ControlLight
        Me.DGVA.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.DGVA.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGVA.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVA.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.DGVA.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVA.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DGVA.ColumnHeadersHeight = 19
        Me.DGVA.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGVA.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGVACodigo, Me.DGVARubro, Me.DGVADetalle, Me.DGVATipocompr, Me.DGVANumero, Me.DGVAIva, Me.DGVASucursal, Me.DGVAVende, Me.DGVAVCantidad, Me.DGVAVImporte})
        Me.DGVA.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGVA.Location = New System.Drawing.Point(0, 4)
        Me.DGVA.Name = "DGVA"
        Me.DGVA.ReadOnly = True
        Me.DGVA.RowHeadersVisible = False
        Me.DGVA.RowHeadersWidth = 25
        Me.DGVA.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGVA.RowTemplate.Height = 14
        Me.DGVA.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGVA.Size = New System.Drawing.Size(570, 267)
        Me.DGVA.StandardTab = True
        Me.DGVA.TabIndex = 46
        '
        'DGVACodigo
        '
        Me.DGVACodigo.DataPropertyName = "codigo"
        Me.DGVACodigo.HeaderText = "Código"
        Me.DGVACodigo.Name = "DGVACodigo"
        Me.DGVACodigo.ReadOnly = True
        Me.DGVACodigo.Width = 56
        '
        'DGVARubro
        '
        Me.DGVARubro.DataPropertyName = "rubro"
        Me.DGVARubro.HeaderText = "Grupo"
        Me.DGVARubro.Name = "DGVARubro"
        Me.DGVARubro.ReadOnly = True
        Me.DGVARubro.Width = 133
        '
        'DGVADetalle
        '
        Me.DGVADetalle.DataPropertyName = "detalle"
        Me.DGVADetalle.HeaderText = "Artículo"
        Me.DGVADetalle.Name = "DGVADetalle"
        Me.DGVADetalle.ReadOnly = True
        Me.DGVADetalle.Width = 160
        '
        'DGVATipocompr
        '
        Me.DGVATipocompr.DataPropertyName = "tipo_compr"
        Me.DGVATipocompr.HeaderText = "Tº (tipo de comprobante)"
        Me.DGVATipocompr.Name = "DGVATipocompr"
        Me.DGVATipocompr.ReadOnly = True
        Me.DGVATipocompr.Visible = False
        Me.DGVATipocompr.Width = 21
        '
        'DGVANumero
        '
        Me.DGVANumero.DataPropertyName = "numero"
        Me.DGVANumero.HeaderText = "Nº comp."
        Me.DGVANumero.Name = "DGVANumero"
        Me.DGVANumero.ReadOnly = True
        Me.DGVANumero.Visible = False
        Me.DGVANumero.Width = 69
        '
        'DGVAIva
        '
        Me.DGVAIva.DataPropertyName = "iva"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N2"
        Me.DGVAIva.DefaultCellStyle = DataGridViewCellStyle7
        Me.DGVAIva.HeaderText = "IVA %"
        Me.DGVAIva.Name = "DGVAIva"
        Me.DGVAIva.ReadOnly = True
        Me.DGVAIva.Visible = False
        Me.DGVAIva.Width = 35
        '
        'DGVASucursal
        '
        Me.DGVASucursal.DataPropertyName = "sucursal"
        Me.DGVASucursal.HeaderText = "sº (sucursal)"
        Me.DGVASucursal.Name = "DGVASucursal"
        Me.DGVASucursal.ReadOnly = True
        Me.DGVASucursal.Visible = False
        Me.DGVASucursal.Width = 17
        '
        'DGVAVende
        '
        Me.DGVAVende.DataPropertyName = "vende"
        Me.DGVAVende.HeaderText = "vº (vendedor)"
        Me.DGVAVende.Name = "DGVAVende"
        Me.DGVAVende.ReadOnly = True
        Me.DGVAVende.Visible = False
        Me.DGVAVende.Width = 17
        '
        'DGVAVCantidad
        '
        Me.DGVAVCantidad.DataPropertyName = "vcantidad"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        Me.DGVAVCantidad.DefaultCellStyle = DataGridViewCellStyle8
        Me.DGVAVCantidad.HeaderText = "Cantidad"
        Me.DGVAVCantidad.Name = "DGVAVCantidad"
        Me.DGVAVCantidad.ReadOnly = True
        Me.DGVAVCantidad.Width = 49
        '
        'DGVAVImporte
        '
        Me.DGVAVImporte.DataPropertyName = "vimporte"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N2"
        Me.DGVAVImporte.DefaultCellStyle = DataGridViewCellStyle9
        Me.DGVAVImporte.HeaderText = "Neto I.V.A."
        Me.DGVAVImporte.Name = "DGVAVImporte"
        Me.DGVAVImporte.ReadOnly = True
        Me.DGVAVImporte.Width = 60
        '
        'Lb1_5
        '
        Me.Lb1_5.AcceptsReturn = True
        Me.Lb1_5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lb1_5.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lb1_5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1_5.Location = New System.Drawing.Point(484, 271)
        Me.Lb1_5.MaxLength = 0
        Me.Lb1_5.Name = "Lb1_5"
        Me.Lb1_5.ReadOnly = True
        Me.Lb1_5.Size = New System.Drawing.Size(68, 18)
        Me.Lb1_5.TabIndex = 24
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
        Me.Lb1_4.Location = New System.Drawing.Point(416, 271)
        Me.Lb1_4.MaxLength = 0
        Me.Lb1_4.Name = "Lb1_4"
        Me.Lb1_4.ReadOnly = True
        Me.Lb1_4.Size = New System.Drawing.Size(68, 18)
        Me.Lb1_4.TabIndex = 23
        Me.Lb1_4.TabStop = False
        Me.Lb1_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Frame3
        '
        Me.Frame3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.Option7_1)
        Me.Frame3.Controls.Add(Me.Option7_0)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(259, 272)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.Size = New System.Drawing.Size(101, 52)
        Me.Frame3.TabIndex = 11
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Artículos"
        '
        'Option7_1
        '
        Me.Option7_1.Appearance = System.Windows.Forms.Appearance.Button
        Me.Option7_1.BackColor = System.Drawing.SystemColors.Control
        Me.Option7_1.Checked = True
        Me.Option7_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option7_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Option7_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option7_1.Location = New System.Drawing.Point(5, 30)
        Me.Option7_1.Name = "Option7_1"
        Me.Option7_1.Size = New System.Drawing.Size(91, 19)
        Me.Option7_1.TabIndex = 12
        Me.Option7_1.TabStop = True
        Me.Option7_1.Text = "Agrupados"
        Me.Option7_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Option7_1.UseVisualStyleBackColor = True
        '
        'Option7_0
        '
        Me.Option7_0.Appearance = System.Windows.Forms.Appearance.Button
        Me.Option7_0.BackColor = System.Drawing.SystemColors.Control
        Me.Option7_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option7_0.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Option7_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option7_0.Location = New System.Drawing.Point(5, 12)
        Me.Option7_0.Name = "Option7_0"
        Me.Option7_0.Size = New System.Drawing.Size(91, 19)
        Me.Option7_0.TabIndex = 13
        Me.Option7_0.TabStop = True
        Me.Option7_0.Text = "Por comprobante"
        Me.Option7_0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Option7_0.UseVisualStyleBackColor = True
        '
        'Frame1
        '
        Me.Frame1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Panel1)
        Me.Frame1.Controls.Add(Me.Check1)
        Me.Frame1.Controls.Add(Me.CbGru)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(2, 272)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.Size = New System.Drawing.Size(256, 52)
        Me.Frame1.TabIndex = 7
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Grupos"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Option1)
        Me.Panel1.Controls.Add(Me.Option3)
        Me.Panel1.Location = New System.Drawing.Point(159, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(95, 36)
        Me.Panel1.TabIndex = 47
        '
        'Option1
        '
        Me.Option1.Appearance = System.Windows.Forms.Appearance.Button
        Me.Option1.BackColor = System.Drawing.SystemColors.Control
        Me.Option1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Option1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option1.Location = New System.Drawing.Point(3, 18)
        Me.Option1.Name = "Option1"
        Me.Option1.Size = New System.Drawing.Size(89, 19)
        Me.Option1.TabIndex = 4
        Me.Option1.TabStop = True
        Me.Option1.Text = "Agrupados"
        Me.Option1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Option1.UseVisualStyleBackColor = True
        '
        'Option3
        '
        Me.Option3.Appearance = System.Windows.Forms.Appearance.Button
        Me.Option3.BackColor = System.Drawing.SystemColors.Control
        Me.Option3.Checked = True
        Me.Option3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Option3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option3.Location = New System.Drawing.Point(3, 0)
        Me.Option3.Name = "Option3"
        Me.Option3.Size = New System.Drawing.Size(89, 19)
        Me.Option3.TabIndex = 3
        Me.Option3.TabStop = True
        Me.Option3.Text = "Desagregados"
        Me.Option3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Option3.UseVisualStyleBackColor = True
        '
        'Check1
        '
        Me.Check1.Appearance = System.Windows.Forms.Appearance.Button
        Me.Check1.BackColor = System.Drawing.SystemColors.Control
        Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.Location = New System.Drawing.Point(5, 12)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(153, 19)
        Me.Check1.TabIndex = 26
        Me.Check1.Text = "No considerar grupo 99 (manual)"
        Me.Check1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Check1.UseVisualStyleBackColor = True
        '
        'CbGru
        '
        Me.CbGru.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CbGru.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbGru.BackColor = System.Drawing.SystemColors.Window
        Me.CbGru.Cursor = System.Windows.Forms.Cursors.Default
        Me.CbGru.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbGru.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CbGru.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbGru.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CbGru.Location = New System.Drawing.Point(5, 29)
        Me.CbGru.Name = "CbGru"
        Me.CbGru.Size = New System.Drawing.Size(153, 20)
        Me.CbGru.TabIndex = 25
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.DGVComp)
        Me.TabPage1.Controls.Add(Me.Lb1_9)
        Me.TabPage1.Controls.Add(Me.Lb1_8)
        Me.TabPage1.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(570, 326)
        Me.TabPage1.TabIndex = 5
        Me.TabPage1.Text = "Alícuotas IVA"
        '
        'DGVComp
        '
        Me.DGVComp.AllowUserToAddRows = False
        Me.DGVComp.AllowUserToDeleteRows = False
        Me.DGVComp.AllowUserToOrderColumns = True
        Me.DGVComp.AllowUserToResizeRows = False
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.ControlLight
        Me.DGVComp.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle10
        Me.DGVComp.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGVComp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVComp.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.DGVComp.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Arial", 6.75!)
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVComp.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.DGVComp.ColumnHeadersHeight = 19
        Me.DGVComp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGVComp.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGVCompDia, Me.DGVCompImputacion, Me.DGVCompProveedor, Me.DGVCompImputacion2, Me.DGVCompNombreImp, Me.DGVCompNombre, Me.DGVCompNumero, Me.DGVCompSucursal, Me.DGVCompNeto, Me.DGVCompTotal, Me.DGVCompCUIT, Me.DGVCompBruto})
        Me.DGVComp.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGVComp.Location = New System.Drawing.Point(0, 4)
        Me.DGVComp.Name = "DGVComp"
        Me.DGVComp.ReadOnly = True
        Me.DGVComp.RowHeadersVisible = False
        Me.DGVComp.RowHeadersWidth = 25
        Me.DGVComp.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGVComp.RowTemplate.Height = 14
        Me.DGVComp.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGVComp.Size = New System.Drawing.Size(570, 303)
        Me.DGVComp.StandardTab = True
        Me.DGVComp.TabIndex = 47
        '
        'DGVCompDia
        '
        Me.DGVCompDia.DataPropertyName = "DIA"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVCompDia.DefaultCellStyle = DataGridViewCellStyle12
        Me.DGVCompDia.HeaderText = "Fecha"
        Me.DGVCompDia.Name = "DGVCompDia"
        Me.DGVCompDia.ReadOnly = True
        Me.DGVCompDia.Width = 52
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
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "F2"
        Me.DGVCompSucursal.DefaultCellStyle = DataGridViewCellStyle13
        Me.DGVCompSucursal.HeaderText = "%"
        Me.DGVCompSucursal.Name = "DGVCompSucursal"
        Me.DGVCompSucursal.ReadOnly = True
        Me.DGVCompSucursal.Width = 40
        '
        'DGVCompNeto
        '
        Me.DGVCompNeto.DataPropertyName = "neto"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "F2"
        Me.DGVCompNeto.DefaultCellStyle = DataGridViewCellStyle14
        Me.DGVCompNeto.HeaderText = "Neto"
        Me.DGVCompNeto.Name = "DGVCompNeto"
        Me.DGVCompNeto.ReadOnly = True
        Me.DGVCompNeto.Width = 80
        '
        'DGVCompTotal
        '
        Me.DGVCompTotal.DataPropertyName = "total"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "F2"
        Me.DGVCompTotal.DefaultCellStyle = DataGridViewCellStyle15
        Me.DGVCompTotal.HeaderText = "I.V.A."
        Me.DGVCompTotal.Name = "DGVCompTotal"
        Me.DGVCompTotal.ReadOnly = True
        Me.DGVCompTotal.Width = 80
        '
        'DGVCompCUIT
        '
        Me.DGVCompCUIT.DataPropertyName = "CUIT"
        Me.DGVCompCUIT.HeaderText = "CUIT"
        Me.DGVCompCUIT.Name = "DGVCompCUIT"
        Me.DGVCompCUIT.ReadOnly = True
        Me.DGVCompCUIT.Visible = False
        '
        'DGVCompBruto
        '
        Me.DGVCompBruto.DataPropertyName = "Bruto"
        DataGridViewCellStyle16.Format = "F2"
        Me.DGVCompBruto.DefaultCellStyle = DataGridViewCellStyle16
        Me.DGVCompBruto.HeaderText = "Bruto"
        Me.DGVCompBruto.Name = "DGVCompBruto"
        Me.DGVCompBruto.ReadOnly = True
        Me.DGVCompBruto.Visible = False
        '
        'Lb1_9
        '
        Me.Lb1_9.AcceptsReturn = True
        Me.Lb1_9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lb1_9.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lb1_9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1_9.Location = New System.Drawing.Point(482, 307)
        Me.Lb1_9.MaxLength = 0
        Me.Lb1_9.Name = "Lb1_9"
        Me.Lb1_9.ReadOnly = True
        Me.Lb1_9.Size = New System.Drawing.Size(68, 18)
        Me.Lb1_9.TabIndex = 49
        Me.Lb1_9.TabStop = False
        Me.Lb1_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lb1_8
        '
        Me.Lb1_8.AcceptsReturn = True
        Me.Lb1_8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lb1_8.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lb1_8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1_8.Location = New System.Drawing.Point(419, 307)
        Me.Lb1_8.MaxLength = 0
        Me.Lb1_8.Name = "Lb1_8"
        Me.Lb1_8.ReadOnly = True
        Me.Lb1_8.Size = New System.Drawing.Size(68, 18)
        Me.Lb1_8.TabIndex = 48
        Me.Lb1_8.TabStop = False
        Me.Lb1_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.DGVPerc)
        Me.TabPage3.Controls.Add(Me.Lb1_10)
        Me.TabPage3.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(570, 326)
        Me.TabPage3.TabIndex = 6
        Me.TabPage3.Text = "Retenciones II.BB."
        '
        'DGVPerc
        '
        Me.DGVPerc.AllowUserToAddRows = False
        Me.DGVPerc.AllowUserToDeleteRows = False
        Me.DGVPerc.AllowUserToOrderColumns = True
        Me.DGVPerc.AllowUserToResizeRows = False
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.ControlLight
        Me.DGVPerc.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle17
        Me.DGVPerc.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGVPerc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVPerc.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.DGVPerc.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Arial", 6.75!)
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVPerc.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.DGVPerc.ColumnHeadersHeight = 19
        Me.DGVPerc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGVPerc.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGVPercOP, Me.DGVPercDia, Me.DGVPercProveedor, Me.DGVPercSucursal, Me.DGVPercTotal})
        Me.DGVPerc.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGVPerc.Location = New System.Drawing.Point(0, 4)
        Me.DGVPerc.Name = "DGVPerc"
        Me.DGVPerc.ReadOnly = True
        Me.DGVPerc.RowHeadersVisible = False
        Me.DGVPerc.RowHeadersWidth = 25
        Me.DGVPerc.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGVPerc.RowTemplate.Height = 14
        Me.DGVPerc.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGVPerc.Size = New System.Drawing.Size(570, 303)
        Me.DGVPerc.StandardTab = True
        Me.DGVPerc.TabIndex = 56
        '
        'DGVPercOP
        '
        Me.DGVPercOP.DataPropertyName = "IMPUTACION"
        Me.DGVPercOP.HeaderText = "Nº"
        Me.DGVPercOP.Name = "DGVPercOP"
        Me.DGVPercOP.ReadOnly = True
        Me.DGVPercOP.Width = 32
        '
        'DGVPercDia
        '
        Me.DGVPercDia.DataPropertyName = "NOMBREIMP"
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
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "F2"
        Me.DGVPercTotal.DefaultCellStyle = DataGridViewCellStyle19
        Me.DGVPercTotal.HeaderText = "Importe"
        Me.DGVPercTotal.Name = "DGVPercTotal"
        Me.DGVPercTotal.ReadOnly = True
        Me.DGVPercTotal.Width = 80
        '
        'Lb1_10
        '
        Me.Lb1_10.AcceptsReturn = True
        Me.Lb1_10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lb1_10.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lb1_10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1_10.Location = New System.Drawing.Point(500, 307)
        Me.Lb1_10.MaxLength = 0
        Me.Lb1_10.Name = "Lb1_10"
        Me.Lb1_10.ReadOnly = True
        Me.Lb1_10.Size = New System.Drawing.Size(60, 18)
        Me.Lb1_10.TabIndex = 58
        Me.Lb1_10.TabStop = False
        Me.Lb1_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.DGVP)
        Me.TabPage2.Controls.Add(Me.Lb1_7)
        Me.TabPage2.Controls.Add(Me.Lb1_6)
        Me.TabPage2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(570, 326)
        Me.TabPage2.TabIndex = 4
        Me.TabPage2.Text = "Cobranzas"
        '
        'DGVP
        '
        Me.DGVP.AllowUserToAddRows = False
        Me.DGVP.AllowUserToDeleteRows = False
        Me.DGVP.AllowUserToOrderColumns = True
        Me.DGVP.AllowUserToResizeRows = False
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.ControlLight
        Me.DGVP.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle20
        Me.DGVP.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGVP.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVP.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.DGVP.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVP.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle21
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
        Me.DGVP.Size = New System.Drawing.Size(570, 302)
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
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.Format = "F2"
        Me.DGVPNeto.DefaultCellStyle = DataGridViewCellStyle22
        Me.DGVPNeto.HeaderText = "Cobro neto"
        Me.DGVPNeto.Name = "DGVPNeto"
        Me.DGVPNeto.ReadOnly = True
        Me.DGVPNeto.Width = 80
        '
        'DGVPTotal
        '
        Me.DGVPTotal.DataPropertyName = "total"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle23.Format = "F2"
        Me.DGVPTotal.DefaultCellStyle = DataGridViewCellStyle23
        Me.DGVPTotal.HeaderText = "Cobro total"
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
        'Lb1_7
        '
        Me.Lb1_7.AcceptsReturn = True
        Me.Lb1_7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lb1_7.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lb1_7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1_7.Location = New System.Drawing.Point(366, 306)
        Me.Lb1_7.MaxLength = 0
        Me.Lb1_7.Name = "Lb1_7"
        Me.Lb1_7.ReadOnly = True
        Me.Lb1_7.Size = New System.Drawing.Size(60, 18)
        Me.Lb1_7.TabIndex = 47
        Me.Lb1_7.TabStop = False
        Me.Lb1_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lb1_6
        '
        Me.Lb1_6.AcceptsReturn = True
        Me.Lb1_6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lb1_6.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lb1_6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1_6.Location = New System.Drawing.Point(309, 306)
        Me.Lb1_6.MaxLength = 0
        Me.Lb1_6.Name = "Lb1_6"
        Me.Lb1_6.ReadOnly = True
        Me.Lb1_6.Size = New System.Drawing.Size(60, 18)
        Me.Lb1_6.TabIndex = 46
        Me.Lb1_6.TabStop = False
        Me.Lb1_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'ZResumenVentas
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Command1
        Me.ClientSize = New System.Drawing.Size(577, 397)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.StB)
        Me.Controls.Add(Me.Tlb)
        Me.Controls.Add(Me.Command1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 19)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(490, 260)
        Me.Name = "ZResumenVentas"
        Me.Opacity = 0.99R
        Me.ShowInTaskbar = False
        Me.Text = "Resumen de imputaciones de ventas y/o cobranzas"
        Me.Tlb.ResumeLayout(False)
        Me.Tlb.PerformLayout()
        Me.StB.ResumeLayout(False)
        Me.StB.PerformLayout()
        Me.SSTab1.ResumeLayout(False)
        Me._SSTab1_TabPage0.ResumeLayout(False)
        Me._SSTab1_TabPage0.PerformLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me._SSTab1_TabPage2.ResumeLayout(False)
        Me._SSTab1_TabPage2.PerformLayout()
        CType(Me.DGVA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame3.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.DGVComp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.DGVPerc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.DGVP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
