<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Cuentascompras
    Inherits System.Windows.Forms.Form
#Region "Código generado por el Diseñador de Windows Forms "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'El Diseñador de Windows Forms requiere esta llamada.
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
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Command1 As Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.StB = New System.Windows.Forms.StatusStrip()
        Me._StB_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StB_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StB_Panel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Tlb = New System.Windows.Forms.ToolStrip()
        Me._Tlb_A = New System.Windows.Forms.ToolStripButton()
        Me._Tlb_M = New System.Windows.Forms.ToolStripButton()
        Me._Tlb_B = New System.Windows.Forms.ToolStripButton()
        Me._Tlb_Button4 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tlb_Filtro = New System.Windows.Forms.ToolStripButton()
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
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopiarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.CortarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.PegarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.EliminarFilaTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.DGVCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVTasa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVValor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVUsa = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DGVME = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DGVDepósito = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DGVChDif = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DGVTipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVCodAFIP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVCnWeb = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVClave1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVClave2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVClave3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StB.SuspendLayout()
        Me.Tlb.SuspendLayout()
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
        Me.Command1.Location = New System.Drawing.Point(96, 88)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(37, 23)
        Me.Command1.TabIndex = 1
        Me.Command1.TabStop = False
        Me.Command1.UseVisualStyleBackColor = False
        '
        'StB
        '
        Me.StB.AutoSize = False
        Me.StB.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StB.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._StB_Panel1, Me._StB_Panel2, Me._StB_Panel3})
        Me.StB.Location = New System.Drawing.Point(0, 366)
        Me.StB.Name = "StB"
        Me.StB.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StB.ShowItemToolTips = True
        Me.StB.Size = New System.Drawing.Size(528, 17)
        Me.StB.TabIndex = 34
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
        Me._StB_Panel1.Size = New System.Drawing.Size(349, 17)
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
        'Tlb
        '
        Me.Tlb.AutoSize = False
        Me.Tlb.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Tlb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._Tlb_A, Me._Tlb_M, Me._Tlb_B, Me._Tlb_Button4, Me._Tlb_Filtro, Me._Tlb_Busqueda, Me._Tlb_Button8, Me._Tlb_Impresion})
        Me.Tlb.Location = New System.Drawing.Point(0, 0)
        Me.Tlb.Name = "Tlb"
        Me.Tlb.Size = New System.Drawing.Size(528, 25)
        Me.Tlb.TabIndex = 35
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
        Me.DGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGVCodigo, Me.DGVTasa, Me.DGVNombre, Me.DGVValor, Me.DGVUsa, Me.DGVME, Me.DGVDepósito, Me.DGVChDif, Me.DGVTipo, Me.DGVCodAFIP, Me.DGVMemo, Me.DGVCnWeb, Me.DGVClave1, Me.DGVClave2, Me.DGVClave3})
        Me.DGV.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGV.Location = New System.Drawing.Point(0, 28)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.RowHeadersVisible = False
        Me.DGV.RowHeadersWidth = 25
        Me.DGV.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGV.RowTemplate.Height = 14
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGV.Size = New System.Drawing.Size(529, 335)
        Me.DGV.StandardTab = True
        Me.DGV.TabIndex = 36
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
        'DGVCodigo
        '
        Me.DGVCodigo.DataPropertyName = "codigo"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVCodigo.DefaultCellStyle = DataGridViewCellStyle3
        Me.DGVCodigo.HeaderText = "Cº (Código)"
        Me.DGVCodigo.Name = "DGVCodigo"
        Me.DGVCodigo.ReadOnly = True
        Me.DGVCodigo.Width = 38
        '
        'DGVTasa
        '
        Me.DGVTasa.DataPropertyName = "Tasa"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "F2"
        Me.DGVTasa.DefaultCellStyle = DataGridViewCellStyle4
        Me.DGVTasa.HeaderText = "Tasa"
        Me.DGVTasa.Name = "DGVTasa"
        Me.DGVTasa.ReadOnly = True
        Me.DGVTasa.Visible = False
        Me.DGVTasa.Width = 45
        '
        'DGVNombre
        '
        Me.DGVNombre.DataPropertyName = "nombre"
        Me.DGVNombre.HeaderText = "Descripción"
        Me.DGVNombre.Name = "DGVNombre"
        Me.DGVNombre.ReadOnly = True
        Me.DGVNombre.Width = 183
        '
        'DGVValor
        '
        Me.DGVValor.DataPropertyName = "valor"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVValor.DefaultCellStyle = DataGridViewCellStyle5
        Me.DGVValor.HeaderText = "Tº de cbio."
        Me.DGVValor.Name = "DGVValor"
        Me.DGVValor.ReadOnly = True
        Me.DGVValor.Visible = False
        Me.DGVValor.Width = 65
        '
        'DGVUsa
        '
        Me.DGVUsa.DataPropertyName = "usa"
        Me.DGVUsa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DGVUsa.HeaderText = "Uso"
        Me.DGVUsa.Name = "DGVUsa"
        Me.DGVUsa.ReadOnly = True
        Me.DGVUsa.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVUsa.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DGVUsa.Width = 30
        '
        'DGVME
        '
        Me.DGVME.DataPropertyName = "ME"
        Me.DGVME.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DGVME.HeaderText = "M.E."
        Me.DGVME.Name = "DGVME"
        Me.DGVME.ReadOnly = True
        Me.DGVME.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVME.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DGVME.Visible = False
        Me.DGVME.Width = 30
        '
        'DGVDepósito
        '
        Me.DGVDepósito.DataPropertyName = "Depósito"
        Me.DGVDepósito.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DGVDepósito.HeaderText = "Depósito"
        Me.DGVDepósito.Name = "DGVDepósito"
        Me.DGVDepósito.ReadOnly = True
        Me.DGVDepósito.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DGVDepósito.Visible = False
        Me.DGVDepósito.Width = 40
        '
        'DGVChDif
        '
        Me.DGVChDif.DataPropertyName = "ChDiferido"
        Me.DGVChDif.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DGVChDif.HeaderText = "Ch. Diferidos"
        Me.DGVChDif.Name = "DGVChDif"
        Me.DGVChDif.ReadOnly = True
        Me.DGVChDif.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DGVChDif.Visible = False
        Me.DGVChDif.Width = 40
        '
        'DGVTipo
        '
        Me.DGVTipo.DataPropertyName = "Tipo"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVTipo.DefaultCellStyle = DataGridViewCellStyle6
        Me.DGVTipo.HeaderText = "Tº (tipo de cuenta)"
        Me.DGVTipo.Name = "DGVTipo"
        Me.DGVTipo.ReadOnly = True
        Me.DGVTipo.Visible = False
        Me.DGVTipo.Width = 30
        '
        'DGVCodAFIP
        '
        Me.DGVCodAFIP.DataPropertyName = "CodAFIP"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVCodAFIP.DefaultCellStyle = DataGridViewCellStyle7
        Me.DGVCodAFIP.HeaderText = "Cº AFIP"
        Me.DGVCodAFIP.Name = "DGVCodAFIP"
        Me.DGVCodAFIP.ReadOnly = True
        Me.DGVCodAFIP.Visible = False
        Me.DGVCodAFIP.Width = 55
        '
        'DGVMemo
        '
        Me.DGVMemo.DataPropertyName = "memo"
        Me.DGVMemo.HeaderText = "Observaciones"
        Me.DGVMemo.Name = "DGVMemo"
        Me.DGVMemo.ReadOnly = True
        Me.DGVMemo.Width = 265
        '
        'DGVCnWeb
        '
        Me.DGVCnWeb.DataPropertyName = "CnWeb"
        Me.DGVCnWeb.HeaderText = "CnWeb"
        Me.DGVCnWeb.Name = "DGVCnWeb"
        Me.DGVCnWeb.ReadOnly = True
        Me.DGVCnWeb.Visible = False
        '
        'DGVClave1
        '
        Me.DGVClave1.DataPropertyName = "Clave1"
        Me.DGVClave1.HeaderText = "Clave1"
        Me.DGVClave1.Name = "DGVClave1"
        Me.DGVClave1.ReadOnly = True
        Me.DGVClave1.Visible = False
        '
        'DGVClave2
        '
        Me.DGVClave2.DataPropertyName = "Clave2"
        Me.DGVClave2.HeaderText = "Clave2"
        Me.DGVClave2.Name = "DGVClave2"
        Me.DGVClave2.ReadOnly = True
        Me.DGVClave2.Visible = False
        '
        'DGVClave3
        '
        Me.DGVClave3.DataPropertyName = "Clave3"
        Me.DGVClave3.HeaderText = "Clave3"
        Me.DGVClave3.Name = "DGVClave3"
        Me.DGVClave3.ReadOnly = True
        Me.DGVClave3.Visible = False
        '
        'Cuentascompras
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Command1
        Me.ClientSize = New System.Drawing.Size(528, 383)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.Tlb)
        Me.Controls.Add(Me.StB)
        Me.Controls.Add(Me.Command1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 19)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(400, 260)
        Me.Name = "Cuentascompras"
        Me.Opacity = 0.99R
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Cuentas de compras y gastos"
        Me.StB.ResumeLayout(False)
        Me.StB.PerformLayout()
        Me.Tlb.ResumeLayout(False)
        Me.Tlb.PerformLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents StB As StatusStrip
    Public WithEvents _StB_Panel1 As ToolStripStatusLabel
    Public WithEvents _StB_Panel2 As ToolStripStatusLabel
    Public WithEvents _StB_Panel3 As ToolStripStatusLabel
    Public WithEvents Tlb As ToolStrip
    Public WithEvents _Tlb_A As ToolStripButton
    Public WithEvents _Tlb_M As ToolStripButton
    Public WithEvents _Tlb_B As ToolStripButton
    Public WithEvents _Tlb_Button4 As ToolStripSeparator
    Public WithEvents _Tlb_Filtro As ToolStripButton
    Public WithEvents _Tlb_Button8 As ToolStripSeparator
    Friend WithEvents DGV As DataGridView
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
    Friend WithEvents DGVCodigo As DataGridViewTextBoxColumn
    Friend WithEvents DGVTasa As DataGridViewTextBoxColumn
    Friend WithEvents DGVNombre As DataGridViewTextBoxColumn
    Friend WithEvents DGVValor As DataGridViewTextBoxColumn
    Friend WithEvents DGVUsa As DataGridViewCheckBoxColumn
    Friend WithEvents DGVME As DataGridViewCheckBoxColumn
    Friend WithEvents DGVDepósito As DataGridViewCheckBoxColumn
    Friend WithEvents DGVChDif As DataGridViewCheckBoxColumn
    Friend WithEvents DGVTipo As DataGridViewTextBoxColumn
    Friend WithEvents DGVCodAFIP As DataGridViewTextBoxColumn
    Friend WithEvents DGVMemo As DataGridViewTextBoxColumn
    Friend WithEvents DGVCnWeb As DataGridViewTextBoxColumn
    Friend WithEvents DGVClave1 As DataGridViewTextBoxColumn
    Friend WithEvents DGVClave2 As DataGridViewTextBoxColumn
    Friend WithEvents DGVClave3 As DataGridViewTextBoxColumn
#End Region
End Class
