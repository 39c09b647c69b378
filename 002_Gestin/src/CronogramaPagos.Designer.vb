<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CronogramaPagos
    Inherits System.Windows.Forms.Form
#Region "Código generado por el Diseñador de Windows Forms "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Lb1 As System.Windows.Forms.TextBox
    Public WithEvents Command1 As System.Windows.Forms.Button
    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CronogramaPagos))
        Dim Style1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim Style5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim Style8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim Style2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim Style3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim Style4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim Style6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim Style7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim Style10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Lb1 = New System.Windows.Forms.TextBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Tlb = New System.Windows.Forms.ToolStrip()
        Me._Tlb_Info = New System.Windows.Forms.ToolStripSplitButton()
        Me._Tlb_Info0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._Tlb_Info1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tlb_Filtro = New System.Windows.Forms.ToolStripSplitButton()
        Me.CbProv = New System.Windows.Forms.ToolStripComboBox()
        Me.CbImp = New System.Windows.Forms.ToolStripComboBox()
        Me.CbSuc = New System.Windows.Forms.ToolStripComboBox()
        Me.CbMon = New System.Windows.Forms.ToolStripComboBox()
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
        Me._Tlb_Impresion21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tlb_Impresion3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tlb_Impresion4 = New System.Windows.Forms.ToolStripMenuItem()
        Me._Tlb_Impresion5 = New System.Windows.Forms.ToolStripMenuItem()
        Me._Tlb_Button10 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tlb_Herramientas = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ChVtos = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChCortes = New System.Windows.Forms.ToolStripMenuItem()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.DGVDia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVProveedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVTipoCompr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVNumero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVCuotas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVGracia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVLapso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVMontocuota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVSaldocuota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVVencimiento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVDetalle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVMoneda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVUssrep = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVImput = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVSuc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVCuit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopiarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.CortarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.PegarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.EliminarFilaTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.StB = New System.Windows.Forms.StatusStrip()
        Me._StB_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StB_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StB_Panel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TsbExpande = New System.Windows.Forms.ToolStripDropDownButton()
        Me.Tlb.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.StB.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'Lb1
        '
        Me.Lb1.AcceptsReturn = True
        Me.Lb1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lb1.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lb1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1.Location = New System.Drawing.Point(502, 402)
        Me.Lb1.MaxLength = 0
        Me.Lb1.Name = "Lb1"
        Me.Lb1.ReadOnly = True
        Me.Lb1.Size = New System.Drawing.Size(73, 18)
        Me.Lb1.TabIndex = 7
        Me.Lb1.TabStop = False
        Me.Lb1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(122, 256)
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
        Me.Tlb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._Tlb_Info, Me.ToolStripSeparator1, Me._Tlb_Filtro, Me.ToolStripButton1, Me._Tlb_Busqueda, Me._Tlb_Button6, Me._Tlb_Impresion, Me._Tlb_Button10, Me._Tlb_Herramientas})
        Me.Tlb.Location = New System.Drawing.Point(0, 0)
        Me.Tlb.Name = "Tlb"
        Me.Tlb.Size = New System.Drawing.Size(757, 25)
        Me.Tlb.TabIndex = 8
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
        Me._Tlb_Filtro.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._Tlb_Filtro.DropDownButtonWidth = 13
        Me._Tlb_Filtro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CbProv, Me.CbImp, Me.CbSuc, Me.CbMon})
        Me._Tlb_Filtro.Image = My.Resources.Resources.Filtrar
        Me._Tlb_Filtro.Name = "_Tlb_Filtro"
        Me._Tlb_Filtro.Size = New System.Drawing.Size(34, 22)
        Me._Tlb_Filtro.ToolTipText = "Filtro de datos"
        '
        'CbProv
        '
        Me.CbProv.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CbProv.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbProv.AutoSize = False
        Me.CbProv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbProv.DropDownWidth = 300
        Me.CbProv.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbProv.Name = "CbProv"
        Me.CbProv.Size = New System.Drawing.Size(185, 20)
        '
        'CbImp
        '
        Me.CbImp.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CbImp.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbImp.AutoSize = False
        Me.CbImp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbImp.DropDownWidth = 220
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
        Me.CbSuc.DropDownWidth = 220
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
        Me.CbMon.DropDownWidth = 220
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
        '_Tlb_Impresion21
        '
        Me._Tlb_Impresion21.Enabled = False
        Me._Tlb_Impresion21.Image = My.Resources.Resources.E_Mail
        Me._Tlb_Impresion21.Name = "_Tlb_Impresion21"
        Me._Tlb_Impresion21.Size = New System.Drawing.Size(208, 22)
        Me._Tlb_Impresion21.Text = "Reporte a e-mail (PDF)"
        Me._Tlb_Impresion21.ToolTipText = "Envía el reporte en PDF por e-mail." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sólo habilitado s" &
            "i selecciona un cliente o proveedor en los filtros rápidos."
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
        Me._Tlb_Herramientas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChVtos, Me.ChCortes})
        Me._Tlb_Herramientas.Image = My.Resources.Resources.MoreOptions
        Me._Tlb_Herramientas.Name = "_Tlb_Herramientas"
        Me._Tlb_Herramientas.Size = New System.Drawing.Size(32, 22)
        Me._Tlb_Herramientas.ToolTipText = "Opciones adicionales del proceso"
        '
        'ChVtos
        '
        Me.ChVtos.Checked = True
        Me.ChVtos.CheckOnClick = True
        Me.ChVtos.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChVtos.Name = "ChVtos"
        Me.ChVtos.Size = New System.Drawing.Size(308, 22)
        Me.ChVtos.Text = "Mostrar solamente vencimientos agendados"
        Me.ChVtos.ToolTipText = resources.GetString("ChVtos.ToolTipText")
        '
        'ChCortes
        '
        Me.ChCortes.CheckOnClick = True
        Me.ChCortes.Name = "ChCortes"
        Me.ChCortes.Size = New System.Drawing.Size(308, 22)
        Me.ChCortes.Text = "Procesar cortes por períodos"
        Me.ChCortes.ToolTipText = resources.GetString("ChCortes.ToolTipText")
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.AllowUserToOrderColumns = True
        Me.DGV.AllowUserToResizeRows = False
        Style1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.DGV.AlternatingRowsDefaultCellStyle = Style1
        Me.DGV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGV.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.DGV.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Style5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Style5.BackColor = System.Drawing.SystemColors.Control
        Style5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Style5.ForeColor = System.Drawing.SystemColors.WindowText
        Style5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        Style5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Style5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV.ColumnHeadersDefaultCellStyle = Style5
        Me.DGV.ColumnHeadersHeight = 19
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGVDia, Me.DGVProveedor, Me.DGVTipoCompr, Me.DGVNumero, Me.DGVTotal, Me.DGVCuotas, Me.DGVGracia, Me.DGVLapso, Me.DGVMontocuota, Me.DGVSaldocuota, Me.DGVVencimiento, Me.DGVDetalle, Me.DGVMoneda, Me.DGVUssrep, Me.DGVImput, Me.DGVSuc, Me.DGVCuit})
        Me.DGV.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGV.Location = New System.Drawing.Point(0, 28)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.RowHeadersVisible = False
        Me.DGV.RowHeadersWidth = 25
        Me.DGV.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGV.RowTemplate.Height = 14
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGV.Size = New System.Drawing.Size(758, 374)
        Me.DGV.StandardTab = True
        Me.DGV.TabIndex = 0
        '
        'DGVDia
        '
        Me.DGVDia.DataPropertyName = "dia"
        Style2.Format = "d"
        Me.DGVDia.DefaultCellStyle = Style2
        Me.DGVDia.Frozen = True
        Me.DGVDia.HeaderText = "Fecha"
        Me.DGVDia.Name = "DGVDia"
        Me.DGVDia.ReadOnly = True
        Me.DGVDia.Width = 52
        '
        'DGVProveedor
        '
        Me.DGVProveedor.DataPropertyName = "Proveedor"
        Me.DGVProveedor.Frozen = True
        Me.DGVProveedor.HeaderText = "Nombre o razón social"
        Me.DGVProveedor.Name = "DGVProveedor"
        Me.DGVProveedor.ReadOnly = True
        Me.DGVProveedor.Width = 152
        '
        'DGVTipoCompr
        '
        Me.DGVTipoCompr.DataPropertyName = "tipo_compr"
        Style3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVTipoCompr.DefaultCellStyle = Style3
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
        Me.DGVNumero.Width = 72
        '
        'DGVTotal
        '
        Me.DGVTotal.DataPropertyName = "Total"
        Style4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Style4.Format = "F2"
        Me.DGVTotal.DefaultCellStyle = Style4
        Me.DGVTotal.HeaderText = "Saldo impago"
        Me.DGVTotal.Name = "DGVTotal"
        Me.DGVTotal.ReadOnly = True
        Me.DGVTotal.Width = 60
        '
        'DGVCuotas
        '
        Me.DGVCuotas.DataPropertyName = "cuotas"
        Style6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVCuotas.DefaultCellStyle = Style6
        Me.DGVCuotas.HeaderText = "cº (cantidad de cuotas)"
        Me.DGVCuotas.Name = "DGVCuotas"
        Me.DGVCuotas.ReadOnly = True
        Me.DGVCuotas.Width = 17
        '
        'DGVGracia
        '
        Me.DGVGracia.DataPropertyName = "gracia"
        Style7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVGracia.DefaultCellStyle = Style7
        Me.DGVGracia.HeaderText = "gº (días de gracia)"
        Me.DGVGracia.Name = "DGVGracia"
        Me.DGVGracia.ReadOnly = True
        Me.DGVGracia.Width = 21
        '
        'DGVLapso
        '
        Me.DGVLapso.DataPropertyName = "lapso"
        Style10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVLapso.DefaultCellStyle = Style10
        Me.DGVLapso.HeaderText = "lº (lapso en días entre cuotas)"
        Me.DGVLapso.Name = "DGVLapso"
        Me.DGVLapso.ReadOnly = True
        Me.DGVLapso.Width = 17
        '
        'DGVMontocuota
        '
        Me.DGVMontocuota.DataPropertyName = "montocuota"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "F2"
        Me.DGVMontocuota.DefaultCellStyle = DataGridViewCellStyle1
        Me.DGVMontocuota.HeaderText = "Cuota total"
        Me.DGVMontocuota.Name = "DGVMontocuota"
        Me.DGVMontocuota.ReadOnly = True
        Me.DGVMontocuota.Width = 60
        '
        'DGVSaldocuota
        '
        Me.DGVSaldocuota.DataPropertyName = "saldocuota"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "F2"
        Me.DGVSaldocuota.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGVSaldocuota.HeaderText = "Saldo cuota"
        Me.DGVSaldocuota.Name = "DGVSaldocuota"
        Me.DGVSaldocuota.ReadOnly = True
        Me.DGVSaldocuota.Width = 60
        '
        'DGVVencimiento
        '
        Me.DGVVencimiento.DataPropertyName = "vencimiento"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "d"
        Me.DGVVencimiento.DefaultCellStyle = DataGridViewCellStyle3
        Me.DGVVencimiento.HeaderText = "Vto."
        Me.DGVVencimiento.Name = "DGVVencimiento"
        Me.DGVVencimiento.ReadOnly = True
        Me.DGVVencimiento.Width = 52
        '
        'DGVDetalle
        '
        Me.DGVDetalle.DataPropertyName = "detalle"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DGVDetalle.DefaultCellStyle = DataGridViewCellStyle4
        Me.DGVDetalle.HeaderText = "Nº cuota"
        Me.DGVDetalle.Name = "DGVDetalle"
        Me.DGVDetalle.ReadOnly = True
        Me.DGVDetalle.Width = 72
        '
        'DGVMoneda
        '
        Me.DGVMoneda.DataPropertyName = "monedarep"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DGVMoneda.DefaultCellStyle = DataGridViewCellStyle5
        Me.DGVMoneda.HeaderText = "Moneda"
        Me.DGVMoneda.Name = "DGVMoneda"
        Me.DGVMoneda.ReadOnly = True
        Me.DGVMoneda.Width = 52
        '
        'DGVUssrep
        '
        Me.DGVUssrep.DataPropertyName = "ussrep"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "F2"
        Me.DGVUssrep.DefaultCellStyle = DataGridViewCellStyle6
        Me.DGVUssrep.HeaderText = "Cuota M.E."
        Me.DGVUssrep.Name = "DGVUssrep"
        Me.DGVUssrep.ReadOnly = True
        Me.DGVUssrep.Width = 60
        '
        'DGVImput
        '
        Me.DGVImput.DataPropertyName = "Imput"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVImput.DefaultCellStyle = DataGridViewCellStyle7
        Me.DGVImput.HeaderText = "iº (imputación)"
        Me.DGVImput.Name = "DGVImput"
        Me.DGVImput.ReadOnly = True
        Me.DGVImput.Width = 17
        '
        'DGVSuc
        '
        Me.DGVSuc.DataPropertyName = "suc"
        Style8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVSuc.DefaultCellStyle = Style8
        Me.DGVSuc.HeaderText = "sº (sucursal)"
        Me.DGVSuc.Name = "DGVSuc"
        Me.DGVSuc.ReadOnly = True
        Me.DGVSuc.Width = 17
        '
        'DGVCuit
        '
        Me.DGVCuit.DataPropertyName = "cuit"
        Me.DGVCuit.HeaderText = "CUIT"
        Me.DGVCuit.Name = "DGVCuit"
        Me.DGVCuit.ReadOnly = True
        Me.DGVCuit.Visible = False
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
        Me.StB.TabIndex = 40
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
        Me.TsbExpande.ToolTipText = "Si el tamaño de pantalla lo permite, expande el formulario para mostrar todas la" &
    "s columnas de la grilla"
        '
        'CronogramaPagos
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Command1
        Me.ClientSize = New System.Drawing.Size(757, 439)
        Me.Controls.Add(Me.StB)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.Tlb)
        Me.Controls.Add(Me.Lb1)
        Me.Controls.Add(Me.Command1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 19)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(568, 260)
        Me.Name = "CronogramaPagos"
        Me.Opacity = 0.99R
        Me.ShowInTaskbar = False
        Me.Text = "Cronograma de pagos"
        Me.Tlb.ResumeLayout(False)
        Me.Tlb.PerformLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.StB.ResumeLayout(False)
        Me.StB.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
    Public WithEvents Tlb As System.Windows.Forms.ToolStrip
    Public WithEvents _Tlb_Button6 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _Tlb_Button10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DGV As DataGridView
    Friend WithEvents _Tlb_Info As ToolStripSplitButton
    Friend WithEvents _Tlb_Info0 As ToolStripMenuItem
    Friend WithEvents _Tlb_Info1 As ToolStripMenuItem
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
    Public WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents CopiarTSM As ToolStripMenuItem
    Friend WithEvents CortarTSM As ToolStripMenuItem
    Friend WithEvents PegarTSM As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents EliminarFilaTSM As ToolStripMenuItem
    Public WithEvents StB As StatusStrip
    Public WithEvents _StB_Panel1 As ToolStripStatusLabel
    Public WithEvents _StB_Panel2 As ToolStripStatusLabel
    Public WithEvents _StB_Panel3 As ToolStripStatusLabel
    Friend WithEvents TsbExpande As ToolStripDropDownButton
    Friend WithEvents _Tlb_Filtro As ToolStripSplitButton
    Friend WithEvents CbProv As ToolStripComboBox
    Friend WithEvents CbImp As ToolStripComboBox
    Friend WithEvents CbSuc As ToolStripComboBox
    Friend WithEvents CbMon As ToolStripComboBox
    Friend WithEvents _Tlb_Herramientas As ToolStripDropDownButton
    Friend WithEvents ChVtos As ToolStripMenuItem
    Friend WithEvents ChCortes As ToolStripMenuItem
    Friend WithEvents DGVDia As DataGridViewTextBoxColumn
    Friend WithEvents DGVProveedor As DataGridViewTextBoxColumn
    Friend WithEvents DGVTipoCompr As DataGridViewTextBoxColumn
    Friend WithEvents DGVNumero As DataGridViewTextBoxColumn
    Friend WithEvents DGVTotal As DataGridViewTextBoxColumn
    Friend WithEvents DGVCuotas As DataGridViewTextBoxColumn
    Friend WithEvents DGVGracia As DataGridViewTextBoxColumn
    Friend WithEvents DGVLapso As DataGridViewTextBoxColumn
    Friend WithEvents DGVMontocuota As DataGridViewTextBoxColumn
    Friend WithEvents DGVSaldocuota As DataGridViewTextBoxColumn
    Friend WithEvents DGVVencimiento As DataGridViewTextBoxColumn
    Friend WithEvents DGVDetalle As DataGridViewTextBoxColumn
    Friend WithEvents DGVMoneda As DataGridViewTextBoxColumn
    Friend WithEvents DGVUssrep As DataGridViewTextBoxColumn
    Friend WithEvents DGVImput As DataGridViewTextBoxColumn
    Friend WithEvents DGVSuc As DataGridViewTextBoxColumn
    Friend WithEvents DGVCuit As DataGridViewTextBoxColumn
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents _Tlb_Impresion21 As ToolStripMenuItem
End Class
