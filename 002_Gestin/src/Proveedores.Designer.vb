<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Proveedores
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Public WithEvents Command1 As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Command1 = New System.Windows.Forms.Button()
        Me._Tlb_Button4 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tlb_Button8 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tlb_Button12 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tlb = New System.Windows.Forms.ToolStrip()
        Me._Tlb_A = New System.Windows.Forms.ToolStripButton()
        Me._Tlb_M = New System.Windows.Forms.ToolStripButton()
        Me._Tlb_B = New System.Windows.Forms.ToolStripButton()
        Me._Tlb_Filtro = New System.Windows.Forms.ToolStripSplitButton()
        Me.CbCuentas = New System.Windows.Forms.ToolStripComboBox()
        Me.CbGanancias = New System.Windows.Forms.ToolStripComboBox()
        Me.CbIVA = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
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
        Me._Tlb_Selecciona = New System.Windows.Forms.ToolStripButton()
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
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.DGVCuit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVProveedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVTipoProve = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVInscripto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVIVA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVDomicilio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVCiudad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVEmail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVTelefono = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVContacto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVImputacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVIB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVConstancia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.Command1.Size = New System.Drawing.Size(49, 18)
        Me.Command1.TabIndex = 1
        Me.Command1.TabStop = False
        Me.Command1.Text = "Command1"
        Me.Command1.UseVisualStyleBackColor = False
        '
        '_Tlb_Button4
        '
        Me._Tlb_Button4.AutoSize = False
        Me._Tlb_Button4.Name = "_Tlb_Button4"
        Me._Tlb_Button4.Size = New System.Drawing.Size(6, 25)
        '
        '_Tlb_Button8
        '
        Me._Tlb_Button8.AutoSize = False
        Me._Tlb_Button8.Name = "_Tlb_Button8"
        Me._Tlb_Button8.Size = New System.Drawing.Size(6, 25)
        '
        '_Tlb_Button12
        '
        Me._Tlb_Button12.AutoSize = False
        Me._Tlb_Button12.Name = "_Tlb_Button12"
        Me._Tlb_Button12.Size = New System.Drawing.Size(6, 25)
        '
        'Tlb
        '
        Me.Tlb.AutoSize = False
        Me.Tlb.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Tlb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._Tlb_A, Me._Tlb_M, Me._Tlb_B, Me._Tlb_Button4, Me._Tlb_Filtro, Me.ToolStripButton1, Me._Tlb_Busqueda, Me._Tlb_Button8, Me._Tlb_Impresion, Me._Tlb_Button12, Me._Tlb_Selecciona})
        Me.Tlb.Location = New System.Drawing.Point(0, 0)
        Me.Tlb.Name = "Tlb"
        Me.Tlb.Size = New System.Drawing.Size(656, 25)
        Me.Tlb.TabIndex = 3
        Me.Tlb.TabStop = True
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
        '_Tlb_Filtro
        '
        Me._Tlb_Filtro.AutoSize = False
        Me._Tlb_Filtro.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._Tlb_Filtro.DropDownButtonWidth = 13
        Me._Tlb_Filtro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CbCuentas, Me.CbGanancias, Me.CbIVA})
        Me._Tlb_Filtro.Image = My.Resources.Resources.Filtrar
        Me._Tlb_Filtro.Name = "_Tlb_Filtro"
        Me._Tlb_Filtro.Size = New System.Drawing.Size(34, 22)
        Me._Tlb_Filtro.ToolTipText = "Filtro de datos"
        '
        'CbCuentas
        '
        Me.CbCuentas.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CbCuentas.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbCuentas.AutoSize = False
        Me.CbCuentas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbCuentas.DropDownWidth = 200
        Me.CbCuentas.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbCuentas.Name = "CbCuentas"
        Me.CbCuentas.Size = New System.Drawing.Size(185, 20)
        '
        'CbGanancias
        '
        Me.CbGanancias.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CbGanancias.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbGanancias.AutoSize = False
        Me.CbGanancias.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbGanancias.DropDownWidth = 200
        Me.CbGanancias.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbGanancias.Name = "CbGanancias"
        Me.CbGanancias.Size = New System.Drawing.Size(185, 20)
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
        '_Tlb_Selecciona
        '
        Me._Tlb_Selecciona.AutoSize = False
        Me._Tlb_Selecciona.Enabled = False
        Me._Tlb_Selecciona.Image = My.Resources.Resources.Acepta
        Me._Tlb_Selecciona.Name = "_Tlb_Selecciona"
        Me._Tlb_Selecciona.Size = New System.Drawing.Size(23, 22)
        Me._Tlb_Selecciona.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._Tlb_Selecciona.ToolTipText = "Selecciona el proveedor"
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
        Me.StB.Size = New System.Drawing.Size(656, 17)
        Me.StB.TabIndex = 33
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
        Me._StB_Panel1.Size = New System.Drawing.Size(477, 17)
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
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.AllowUserToOrderColumns = True
        Me.DGV.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.DGV.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.DGV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGV.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.DGV.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DGV.ColumnHeadersHeight = 19
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGVCuit, Me.DGVProveedor, Me.DGVTipoProve, Me.DGVInscripto, Me.DGVIVA, Me.DGVDomicilio, Me.DGVCiudad, Me.DGVEmail, Me.DGVTelefono, Me.DGVContacto, Me.DGVImputacion, Me.DGVIB, Me.DGVConstancia, Me.DGVMemo})
        Me.DGV.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGV.Location = New System.Drawing.Point(0, 28)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.RowHeadersVisible = False
        Me.DGV.RowHeadersWidth = 25
        Me.DGV.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGV.RowTemplate.Height = 14
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGV.Size = New System.Drawing.Size(657, 382)
        Me.DGV.StandardTab = True
        Me.DGV.TabIndex = 0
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
        'ToolTip1
        '
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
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
        Me.DGVTipoProve.HeaderText = " Tipo de retención Ganancias"
        Me.DGVTipoProve.Name = "DGVTipoProve"
        Me.DGVTipoProve.ReadOnly = True
        Me.DGVTipoProve.Width = 14
        '
        'DGVInscripto
        '
        Me.DGVInscripto.DataPropertyName = "INSCRIPTO"
        Me.DGVInscripto.HeaderText = " Inscripto en Ganancias"
        Me.DGVInscripto.Name = "DGVInscripto"
        Me.DGVInscripto.ReadOnly = True
        Me.DGVInscripto.Width = 14
        '
        'DGVIVA
        '
        Me.DGVIVA.DataPropertyName = "IVA"
        Me.DGVIVA.HeaderText = " I.V.A."
        Me.DGVIVA.Name = "DGVIVA"
        Me.DGVIVA.ReadOnly = True
        Me.DGVIVA.Width = 18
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
        'DGVImputacion
        '
        Me.DGVImputacion.DataPropertyName = "IMPUTACION"
        Me.DGVImputacion.HeaderText = "iº (imputación sugerida)"
        Me.DGVImputacion.Name = "DGVImputacion"
        Me.DGVImputacion.ReadOnly = True
        Me.DGVImputacion.Width = 23
        '
        'DGVIB
        '
        Me.DGVIB.DataPropertyName = "IB"
        Me.DGVIB.HeaderText = "Actividad II.BB."
        Me.DGVIB.Name = "DGVIB"
        Me.DGVIB.ReadOnly = True
        Me.DGVIB.Width = 70
        '
        'DGVConstancia
        '
        Me.DGVConstancia.DataPropertyName = "vto_ci"
        Me.DGVConstancia.HeaderText = "Constancia"
        Me.DGVConstancia.Name = "DGVConstancia"
        Me.DGVConstancia.ReadOnly = True
        Me.DGVConstancia.Width = 63
        '
        'DGVMemo
        '
        Me.DGVMemo.DataPropertyName = "CMEMO"
        Me.DGVMemo.HeaderText = "Observaciones"
        Me.DGVMemo.Name = "DGVMemo"
        Me.DGVMemo.ReadOnly = True
        Me.DGVMemo.Width = 120
        '
        'Proveedores
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Command1
        Me.ClientSize = New System.Drawing.Size(656, 430)
        Me.Controls.Add(Me.StB)
        Me.Controls.Add(Me.Tlb)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.Command1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 19)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(626, 260)
        Me.Name = "Proveedores"
        Me.Opacity = 0.99R
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Datos de proveedores"
        Me.Tlb.ResumeLayout(False)
        Me.Tlb.PerformLayout()
        Me.StB.ResumeLayout(False)
        Me.StB.PerformLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents _Tlb_A As ToolStripButton
    Public WithEvents _Tlb_M As ToolStripButton
    Public WithEvents _Tlb_B As ToolStripButton
    Public WithEvents _Tlb_Button4 As ToolStripSeparator
    Public WithEvents _Tlb_Button8 As ToolStripSeparator
    Public WithEvents _Tlb_Button12 As ToolStripSeparator
    Public WithEvents _Tlb_Selecciona As ToolStripButton
    Public WithEvents Tlb As ToolStrip
    Public WithEvents StB As StatusStrip
    Public WithEvents _StB_Panel1 As ToolStripStatusLabel
    Public WithEvents _StB_Panel2 As ToolStripStatusLabel
    Public WithEvents _StB_Panel3 As ToolStripStatusLabel
    Friend WithEvents DGV As DataGridView
    Public WithEvents ToolTip1 As ToolTip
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
    Friend WithEvents TsbExpande As ToolStripDropDownButton
    Friend WithEvents _Tlb_Filtro As ToolStripSplitButton
    Friend WithEvents CbCuentas As ToolStripComboBox
    Friend WithEvents CbGanancias As ToolStripComboBox
    Friend WithEvents CbIVA As ToolStripComboBox
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents DGVCuit As DataGridViewTextBoxColumn
    Friend WithEvents DGVProveedor As DataGridViewTextBoxColumn
    Friend WithEvents DGVTipoProve As DataGridViewTextBoxColumn
    Friend WithEvents DGVInscripto As DataGridViewTextBoxColumn
    Friend WithEvents DGVIVA As DataGridViewTextBoxColumn
    Friend WithEvents DGVDomicilio As DataGridViewTextBoxColumn
    Friend WithEvents DGVCiudad As DataGridViewTextBoxColumn
    Friend WithEvents DGVEmail As DataGridViewTextBoxColumn
    Friend WithEvents DGVTelefono As DataGridViewTextBoxColumn
    Friend WithEvents DGVContacto As DataGridViewTextBoxColumn
    Friend WithEvents DGVImputacion As DataGridViewTextBoxColumn
    Friend WithEvents DGVIB As DataGridViewTextBoxColumn
    Friend WithEvents DGVConstancia As DataGridViewTextBoxColumn
    Friend WithEvents DGVMemo As DataGridViewTextBoxColumn
End Class
