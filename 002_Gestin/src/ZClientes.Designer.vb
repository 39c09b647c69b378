<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ZClientes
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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Tlb = New System.Windows.Forms.ToolStrip()
        Me._Tlb_A = New System.Windows.Forms.ToolStripButton()
        Me._Tlb_M = New System.Windows.Forms.ToolStripButton()
        Me._Tlb_B = New System.Windows.Forms.ToolStripButton()
        Me._Tlb_Button4 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tlb_Filtro = New System.Windows.Forms.ToolStripSplitButton()
        Me.CbIVA = New System.Windows.Forms.ToolStripComboBox()
        Me.CbListas = New System.Windows.Forms.ToolStripComboBox()
        Me.CbVende = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me._Tlb_Busqueda = New System.Windows.Forms.ToolStripSplitButton()
        Me._Tlb_Busqueda0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._Tlb_Busqueda1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tlb_Busqueda2 = New System.Windows.Forms.ToolStripMenuItem()
        Me._Tlb_Button8 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tlb_Impresion = New System.Windows.Forms.ToolStripSplitButton()
        Me._Tlb_Impresion0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._Tlb_Impresion1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._Tlb_Impresion2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tlb_Impresion3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tlb_Impresion4 = New System.Windows.Forms.ToolStripMenuItem()
        Me._Tlb_Impresion5 = New System.Windows.Forms.ToolStripMenuItem()
        Me._Tlb_Button12 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tlb_Selecciona = New System.Windows.Forms.ToolStripButton()
        Me.StB = New System.Windows.Forms.StatusStrip()
        Me._StB_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StB_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StB_Panel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TsbExpande = New System.Windows.Forms.ToolStripDropDownButton()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.DGVCuit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVProveedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVTipoProve = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVLista = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVVende = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVDomicilio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVCiudad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVEmail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVTelefono = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVContacto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVConstancia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVRecargo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVPercIB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopiarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.CortarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.PegarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.EliminarFilaTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Tlb.SuspendLayout()
        Me.StB.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(84, 84)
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
        Me.Tlb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._Tlb_A, Me._Tlb_M, Me._Tlb_B, Me._Tlb_Button4, Me._Tlb_Filtro, Me.ToolStripButton1, Me._Tlb_Busqueda, Me._Tlb_Button8, Me._Tlb_Impresion, Me._Tlb_Button12, Me._Tlb_Selecciona})
        Me.Tlb.Location = New System.Drawing.Point(0, 0)
        Me.Tlb.Name = "Tlb"
        Me.Tlb.Size = New System.Drawing.Size(662, 25)
        Me.Tlb.TabIndex = 4
        Me.Tlb.TabStop = True
        '
        '_Tlb_A
        '
        Me._Tlb_A.AutoSize = False
        Me._Tlb_A.Image = My.Resources.Add
        Me._Tlb_A.Name = "_Tlb_A"
        Me._Tlb_A.Size = New System.Drawing.Size(23, 22)
        Me._Tlb_A.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._Tlb_A.ToolTipText = "Incorpora un registro"
        '
        '_Tlb_M
        '
        Me._Tlb_M.AutoSize = False
        Me._Tlb_M.Image = My.Resources.Modificar
        Me._Tlb_M.Name = "_Tlb_M"
        Me._Tlb_M.Size = New System.Drawing.Size(23, 22)
        Me._Tlb_M.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._Tlb_M.ToolTipText = "Modifica un registro"
        '
        '_Tlb_B
        '
        Me._Tlb_B.AutoSize = False
        Me._Tlb_B.Image = My.Resources.Eliminar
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
        Me._Tlb_Filtro.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._Tlb_Filtro.DropDownButtonWidth = 13
        Me._Tlb_Filtro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CbIVA, Me.CbListas, Me.CbVende})
        Me._Tlb_Filtro.Image = My.Resources.Filtrar
        Me._Tlb_Filtro.Name = "_Tlb_Filtro"
        Me._Tlb_Filtro.Size = New System.Drawing.Size(34, 22)
        Me._Tlb_Filtro.ToolTipText = "Filtro de datos"
        '
        'CbIVA
        '
        Me.CbIVA.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CbIVA.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbIVA.AutoSize = False
        Me.CbIVA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbIVA.DropDownWidth = 200
        Me.CbIVA.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbIVA.Name = "CbIVA"
        Me.CbIVA.Size = New System.Drawing.Size(185, 20)
        '
        'CbListas
        '
        Me.CbListas.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CbListas.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbListas.AutoSize = False
        Me.CbListas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbListas.DropDownWidth = 200
        Me.CbListas.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbListas.Name = "CbListas"
        Me.CbListas.Size = New System.Drawing.Size(185, 20)
        '
        'CbVende
        '
        Me.CbVende.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CbVende.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbVende.AutoSize = False
        Me.CbVende.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbVende.DropDownWidth = 200
        Me.CbVende.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbVende.Name = "CbVende"
        Me.CbVende.Size = New System.Drawing.Size(185, 20)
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
        '_Tlb_Button8
        '
        Me._Tlb_Button8.AutoSize = False
        Me._Tlb_Button8.Name = "_Tlb_Button8"
        Me._Tlb_Button8.Size = New System.Drawing.Size(6, 25)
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
        '_Tlb_Button12
        '
        Me._Tlb_Button12.AutoSize = False
        Me._Tlb_Button12.Name = "_Tlb_Button12"
        Me._Tlb_Button12.Size = New System.Drawing.Size(6, 25)
        '
        '_Tlb_Selecciona
        '
        Me._Tlb_Selecciona.AutoSize = False
        Me._Tlb_Selecciona.Enabled = False
        Me._Tlb_Selecciona.Image = My.Resources.Acepta
        Me._Tlb_Selecciona.Name = "_Tlb_Selecciona"
        Me._Tlb_Selecciona.Size = New System.Drawing.Size(23, 22)
        Me._Tlb_Selecciona.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._Tlb_Selecciona.ToolTipText = "Selecciona el cliente"
        '
        'StB
        '
        Me.StB.AutoSize = False
        Me.StB.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StB.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._StB_Panel1, Me._StB_Panel2, Me._StB_Panel3, Me.TsbExpande})
        Me.StB.Location = New System.Drawing.Point(0, 413)
        Me.StB.Name = "StB"
        Me.StB.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StB.ShowItemToolTips = True
        Me.StB.Size = New System.Drawing.Size(662, 17)
        Me.StB.TabIndex = 34
        '
        '_StB_Panel1
        '
        Me._StB_Panel1.AutoSize = False
        Me._StB_Panel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._StB_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._StB_Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me._StB_Panel1.Name = "_StB_Panel1"
        Me._StB_Panel1.Size = New System.Drawing.Size(463, 17)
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
        Me.DGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGVCuit, Me.DGVProveedor, Me.DGVTipoProve, Me.DGVLista, Me.DGVVende, Me.DGVDomicilio, Me.DGVCiudad, Me.DGVEmail, Me.DGVTelefono, Me.DGVContacto, Me.DGVConstancia, Me.DGVRecargo, Me.DGVPercIB, Me.DGVMemo})
        Me.DGV.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGV.Location = New System.Drawing.Point(0, 28)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.RowHeadersVisible = False
        Me.DGV.RowHeadersWidth = 25
        Me.DGV.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGV.RowTemplate.Height = 14
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGV.Size = New System.Drawing.Size(662, 382)
        Me.DGV.StandardTab = True
        Me.DGV.TabIndex = 0
        '
        'DGVCuit
        '
        Me.DGVCuit.DataPropertyName = "CUIT"
        Me.DGVCuit.Frozen = True
        Me.DGVCuit.HeaderText = "C.U.I.T."
        Me.DGVCuit.Name = "DGVCuit"
        Me.DGVCuit.ReadOnly = True
        Me.DGVCuit.Width = 68
        '
        'DGVProveedor
        '
        Me.DGVProveedor.DataPropertyName = "PROVEEDOR"
        Me.DGVProveedor.Frozen = True
        Me.DGVProveedor.HeaderText = "Nombre o razón social"
        Me.DGVProveedor.Name = "DGVProveedor"
        Me.DGVProveedor.ReadOnly = True
        Me.DGVProveedor.Width = 160
        '
        'DGVTipoProve
        '
        Me.DGVTipoProve.DataPropertyName = "TIPO_PROVE"
        Me.DGVTipoProve.HeaderText = " Categoría en I.V.A."
        Me.DGVTipoProve.Name = "DGVTipoProve"
        Me.DGVTipoProve.ReadOnly = True
        Me.DGVTipoProve.Width = 19
        '
        'DGVLista
        '
        Me.DGVLista.DataPropertyName = "LISTA"
        Me.DGVLista.HeaderText = " Lista de precios"
        Me.DGVLista.Name = "DGVLista"
        Me.DGVLista.ReadOnly = True
        Me.DGVLista.Width = 16
        '
        'DGVVende
        '
        Me.DGVVende.DataPropertyName = "Vende"
        Me.DGVVende.HeaderText = " Vendedor"
        Me.DGVVende.Name = "DGVVende"
        Me.DGVVende.ReadOnly = True
        Me.DGVVende.Width = 16
        '
        'DGVDomicilio
        '
        Me.DGVDomicilio.DataPropertyName = "DOMICILIO"
        Me.DGVDomicilio.HeaderText = "Domicilio"
        Me.DGVDomicilio.Name = "DGVDomicilio"
        Me.DGVDomicilio.ReadOnly = True
        Me.DGVDomicilio.Width = 147
        '
        'DGVCiudad
        '
        Me.DGVCiudad.DataPropertyName = "CIUDAD"
        Me.DGVCiudad.HeaderText = "Localidad"
        Me.DGVCiudad.Name = "DGVCiudad"
        Me.DGVCiudad.ReadOnly = True
        Me.DGVCiudad.Width = 120
        '
        'DGVEmail
        '
        Me.DGVEmail.DataPropertyName = "EMAIL"
        Me.DGVEmail.HeaderText = "E-mail"
        Me.DGVEmail.Name = "DGVEmail"
        Me.DGVEmail.ReadOnly = True
        Me.DGVEmail.Width = 120
        '
        'DGVTelefono
        '
        Me.DGVTelefono.DataPropertyName = "TELEFONOS"
        Me.DGVTelefono.HeaderText = "Teléfonos"
        Me.DGVTelefono.Name = "DGVTelefono"
        Me.DGVTelefono.ReadOnly = True
        Me.DGVTelefono.Width = 120
        '
        'DGVContacto
        '
        Me.DGVContacto.DataPropertyName = "CONTACTO"
        Me.DGVContacto.HeaderText = "Contacto"
        Me.DGVContacto.Name = "DGVContacto"
        Me.DGVContacto.ReadOnly = True
        Me.DGVContacto.Width = 120
        '
        'DGVConstancia
        '
        Me.DGVConstancia.DataPropertyName = "vto_ci"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVConstancia.DefaultCellStyle = DataGridViewCellStyle3
        Me.DGVConstancia.HeaderText = "Constancia"
        Me.DGVConstancia.Name = "DGVConstancia"
        Me.DGVConstancia.ReadOnly = True
        Me.DGVConstancia.Width = 63
        '
        'DGVRecargo
        '
        Me.DGVRecargo.DataPropertyName = "Recargo"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Format = "F2"
        Me.DGVRecargo.DefaultCellStyle = DataGridViewCellStyle4
        Me.DGVRecargo.HeaderText = "% Recargo"
        Me.DGVRecargo.Name = "DGVRecargo"
        Me.DGVRecargo.ReadOnly = True
        Me.DGVRecargo.Width = 57
        '
        'DGVPercIB
        '
        Me.DGVPercIB.DataPropertyName = "PercIB"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.Format = "F2"
        Me.DGVPercIB.DefaultCellStyle = DataGridViewCellStyle5
        Me.DGVPercIB.HeaderText = "Perc. IB Mza"
        Me.DGVPercIB.Name = "DGVPercIB"
        Me.DGVPercIB.ReadOnly = True
        Me.DGVPercIB.Width = 57
        '
        'DGVMemo
        '
        Me.DGVMemo.DataPropertyName = "CMEMO"
        Me.DGVMemo.HeaderText = "Observaciones"
        Me.DGVMemo.Name = "DGVMemo"
        Me.DGVMemo.ReadOnly = True
        Me.DGVMemo.Width = 120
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
        'ToolTip1
        '
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'ZClientes
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Command1
        Me.ClientSize = New System.Drawing.Size(662, 430)
        Me.Controls.Add(Me.DGV)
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
        Me.MinimumSize = New System.Drawing.Size(626, 260)
        Me.Name = "ZClientes"
        Me.Opacity = 0.99R
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Datos de clientes"
        Me.Tlb.ResumeLayout(False)
        Me.Tlb.PerformLayout()
        Me.StB.ResumeLayout(False)
        Me.StB.PerformLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Tlb As System.Windows.Forms.ToolStrip
    Public WithEvents _Tlb_A As System.Windows.Forms.ToolStripButton
    Public WithEvents _Tlb_M As System.Windows.Forms.ToolStripButton
    Public WithEvents _Tlb_B As System.Windows.Forms.ToolStripButton
    Public WithEvents _Tlb_Button4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _Tlb_Button8 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _Tlb_Button12 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _Tlb_Selecciona As System.Windows.Forms.ToolStripButton
    Public WithEvents StB As System.Windows.Forms.StatusStrip
    Public WithEvents _StB_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _StB_Panel2 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _StB_Panel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents DGVCuit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVProveedor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVTipoProve As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVLista As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVVende As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVDomicilio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVCiudad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVEmail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVTelefono As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVContacto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVConstancia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVRecargo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVPercIB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVMemo As System.Windows.Forms.DataGridViewTextBoxColumn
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
    Friend WithEvents TsbExpande As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents _Tlb_Filtro As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents CbIVA As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents CbListas As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents CbVende As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
End Class
