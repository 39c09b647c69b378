<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GastoDiferido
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
    Public ToolTip1 As ToolTip
    Public WithEvents Lb1_2 As TextBox
    Public WithEvents Lb1_3 As TextBox
    Public WithEvents Lb1_1 As TextBox
    Public WithEvents Lb1_0 As TextBox
    Public WithEvents Text1 As TextBox
    Public WithEvents Command1 As Button
    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Lb1_2 = New System.Windows.Forms.TextBox()
        Me.Lb1_3 = New System.Windows.Forms.TextBox()
        Me.Lb1_1 = New System.Windows.Forms.TextBox()
        Me.Lb1_0 = New System.Windows.Forms.TextBox()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Tlb = New System.Windows.Forms.ToolStrip()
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
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.DGVSubdiario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVDia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVProveedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVTipoCompr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVNumero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVImputacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVSucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVDifiere = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVVto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVNeto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVAnterior = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVActual = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVFuturo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVNombreimp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVNombreSuc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVCuit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopiarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.CortarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.PegarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.EliminarFilaTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tlb.SuspendLayout()
        Me.StB.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'Lb1_2
        '
        Me.Lb1_2.AcceptsReturn = True
        Me.Lb1_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lb1_2.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lb1_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1_2.Location = New System.Drawing.Point(530, 382)
        Me.Lb1_2.MaxLength = 0
        Me.Lb1_2.Name = "Lb1_2"
        Me.Lb1_2.ReadOnly = True
        Me.Lb1_2.Size = New System.Drawing.Size(65, 18)
        Me.Lb1_2.TabIndex = 10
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
        Me.Lb1_3.Location = New System.Drawing.Point(594, 382)
        Me.Lb1_3.MaxLength = 0
        Me.Lb1_3.Name = "Lb1_3"
        Me.Lb1_3.ReadOnly = True
        Me.Lb1_3.Size = New System.Drawing.Size(65, 18)
        Me.Lb1_3.TabIndex = 9
        Me.Lb1_3.TabStop = False
        Me.Lb1_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lb1_1
        '
        Me.Lb1_1.AcceptsReturn = True
        Me.Lb1_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lb1_1.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lb1_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1_1.Location = New System.Drawing.Point(463, 382)
        Me.Lb1_1.MaxLength = 0
        Me.Lb1_1.Name = "Lb1_1"
        Me.Lb1_1.ReadOnly = True
        Me.Lb1_1.Size = New System.Drawing.Size(66, 18)
        Me.Lb1_1.TabIndex = 7
        Me.Lb1_1.TabStop = False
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
        Me.Lb1_0.Location = New System.Drawing.Point(402, 382)
        Me.Lb1_0.MaxLength = 0
        Me.Lb1_0.Name = "Lb1_0"
        Me.Lb1_0.ReadOnly = True
        Me.Lb1_0.Size = New System.Drawing.Size(64, 18)
        Me.Lb1_0.TabIndex = 6
        Me.Lb1_0.TabStop = False
        Me.Lb1_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text1
        '
        Me.Text1.AcceptsReturn = True
        Me.Text1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text1.BackColor = System.Drawing.SystemColors.Control
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.Location = New System.Drawing.Point(0, 382)
        Me.Text1.MaxLength = 0
        Me.Text1.Multiline = True
        Me.Text1.Name = "Text1"
        Me.Text1.ReadOnly = True
        Me.Text1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Text1.Size = New System.Drawing.Size(444, 35)
        Me.Text1.TabIndex = 5
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(116, 252)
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
        Me.Tlb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._Tlb_Info, Me.ToolStripSeparator1, Me._Tlb_Filtro, Me.ToolStripButton1, Me._Tlb_Busqueda, Me._Tlb_Button6, Me._Tlb_Impresion})
        Me.Tlb.Location = New System.Drawing.Point(0, 0)
        Me.Tlb.Name = "Tlb"
        Me.Tlb.Size = New System.Drawing.Size(708, 25)
        Me.Tlb.TabIndex = 12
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
        'StB
        '
        Me.StB.AutoSize = False
        Me.StB.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StB.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._StB_Panel1, Me._StB_Panel2, Me._StB_Panel3})
        Me.StB.Location = New System.Drawing.Point(0, 417)
        Me.StB.Name = "StB"
        Me.StB.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StB.ShowItemToolTips = True
        Me.StB.Size = New System.Drawing.Size(708, 17)
        Me.StB.TabIndex = 37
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
        Me._StB_Panel1.Size = New System.Drawing.Size(529, 17)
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
        Me.DGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGVSubdiario, Me.DGVDia, Me.DGVProveedor, Me.DGVTipoCompr, Me.DGVNumero, Me.DGVImputacion, Me.DGVSucursal, Me.DGVDifiere, Me.DGVVto, Me.DGVNeto, Me.DGVAnterior, Me.DGVActual, Me.DGVFuturo, Me.DGVMemo, Me.DGVNombreimp, Me.DGVNombreSuc, Me.DGVCuit, Me.DGVTotal})
        Me.DGV.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGV.Location = New System.Drawing.Point(0, 28)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.RowHeadersVisible = False
        Me.DGV.RowHeadersWidth = 25
        Me.DGV.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGV.RowTemplate.Height = 14
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGV.Size = New System.Drawing.Size(708, 354)
        Me.DGV.StandardTab = True
        Me.DGV.TabIndex = 0
        '
        'DGVSubdiario
        '
        Me.DGVSubdiario.DataPropertyName = "Origen"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVSubdiario.DefaultCellStyle = DataGridViewCellStyle3
        Me.DGVSubdiario.HeaderText = "Imputado"
        Me.DGVSubdiario.Name = "DGVSubdiario"
        Me.DGVSubdiario.ReadOnly = True
        Me.DGVSubdiario.Width = 50
        '
        'DGVDia
        '
        Me.DGVDia.DataPropertyName = "dia"
        DataGridViewCellStyle4.Format = "d"
        Me.DGVDia.DefaultCellStyle = DataGridViewCellStyle4
        Me.DGVDia.HeaderText = "Fecha"
        Me.DGVDia.Name = "DGVDia"
        Me.DGVDia.ReadOnly = True
        Me.DGVDia.Width = 52
        '
        'DGVProveedor
        '
        Me.DGVProveedor.DataPropertyName = "Proveedor"
        Me.DGVProveedor.HeaderText = "Nombre o razón social"
        Me.DGVProveedor.Name = "DGVProveedor"
        Me.DGVProveedor.ReadOnly = True
        Me.DGVProveedor.Width = 150
        '
        'DGVTipoCompr
        '
        Me.DGVTipoCompr.DataPropertyName = "tipo_compr"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVTipoCompr.DefaultCellStyle = DataGridViewCellStyle5
        Me.DGVTipoCompr.HeaderText = "Tº (tipo de comprobante)"
        Me.DGVTipoCompr.Name = "DGVTipocompr"
        Me.DGVTipoCompr.ReadOnly = True
        Me.DGVTipoCompr.Width = 21
        '
        'DGVNumero
        '
        Me.DGVNumero.DataPropertyName = "numero"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVNumero.DefaultCellStyle = DataGridViewCellStyle6
        Me.DGVNumero.HeaderText = "Numero"
        Me.DGVNumero.Name = "DGVNumero"
        Me.DGVNumero.ReadOnly = True
        Me.DGVNumero.Width = 72
        '
        'DGVImputacion
        '
        Me.DGVImputacion.DataPropertyName = "imputacion"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVImputacion.DefaultCellStyle = DataGridViewCellStyle7
        Me.DGVImputacion.HeaderText = "iº (imputación)"
        Me.DGVImputacion.Name = "DGVImputacion"
        Me.DGVImputacion.ReadOnly = True
        Me.DGVImputacion.Width = 17
        '
        'DGVSucursal
        '
        Me.DGVSucursal.DataPropertyName = "sucursal"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVSucursal.DefaultCellStyle = DataGridViewCellStyle8
        Me.DGVSucursal.HeaderText = "sº (sucursal)"
        Me.DGVSucursal.Name = "DGVSucursal"
        Me.DGVSucursal.ReadOnly = True
        Me.DGVSucursal.Width = 17
        '
        'DGVDifiere
        '
        Me.DGVDifiere.DataPropertyName = "difiere"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVDifiere.DefaultCellStyle = DataGridViewCellStyle9
        Me.DGVDifiere.HeaderText = "dº (días de diferimiento)"
        Me.DGVDifiere.Name = "DGVDifiere"
        Me.DGVDifiere.ReadOnly = True
        Me.DGVDifiere.Width = 21
        '
        'DGVVto
        '
        Me.DGVVto.DataPropertyName = "vto"
        DataGridViewCellStyle10.Format = "d"
        Me.DGVVto.DefaultCellStyle = DataGridViewCellStyle10
        Me.DGVVto.HeaderText = "Vto."
        Me.DGVVto.Name = "DGVVto"
        Me.DGVVto.ReadOnly = True
        Me.DGVVto.Width = 52
        '
        'DGVNeto
        '
        Me.DGVNeto.DataPropertyName = "neto"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "F2"
        Me.DGVNeto.DefaultCellStyle = DataGridViewCellStyle11
        Me.DGVNeto.HeaderText = "Importe"
        Me.DGVNeto.Name = "DGVNeto"
        Me.DGVNeto.ReadOnly = True
        Me.DGVNeto.Width = 63
        '
        'DGVAnterior
        '
        Me.DGVAnterior.DataPropertyName = "anterior"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "F2"
        Me.DGVAnterior.DefaultCellStyle = DataGridViewCellStyle12
        Me.DGVAnterior.HeaderText = "Anterior"
        Me.DGVAnterior.Name = "DGVAnterior"
        Me.DGVAnterior.ReadOnly = True
        Me.DGVAnterior.Width = 63
        '
        'DGVActual
        '
        Me.DGVActual.DataPropertyName = "actual"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "F2"
        Me.DGVActual.DefaultCellStyle = DataGridViewCellStyle13
        Me.DGVActual.HeaderText = "Actual"
        Me.DGVActual.Name = "DGVActual"
        Me.DGVActual.ReadOnly = True
        Me.DGVActual.Width = 60
        '
        'DGVFuturo
        '
        Me.DGVFuturo.DataPropertyName = "futuro"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "F2"
        Me.DGVFuturo.DefaultCellStyle = DataGridViewCellStyle14
        Me.DGVFuturo.HeaderText = "Futuro"
        Me.DGVFuturo.Name = "DGVFuturo"
        Me.DGVFuturo.ReadOnly = True
        Me.DGVFuturo.Width = 60
        '
        'DGVMemo
        '
        Me.DGVMemo.DataPropertyName = "Memo"
        Me.DGVMemo.HeaderText = "Memo"
        Me.DGVMemo.Name = "DGVMemo"
        Me.DGVMemo.ReadOnly = True
        Me.DGVMemo.Visible = False
        '
        'DGVNombreimp
        '
        Me.DGVNombreimp.DataPropertyName = "nombreimp"
        Me.DGVNombreimp.HeaderText = "Nombreimp"
        Me.DGVNombreimp.Name = "DGVNombreimp"
        Me.DGVNombreimp.ReadOnly = True
        Me.DGVNombreimp.Visible = False
        '
        'DGVNombreSuc
        '
        Me.DGVNombreSuc.DataPropertyName = "nombresuc"
        Me.DGVNombreSuc.HeaderText = "NombreSuc"
        Me.DGVNombreSuc.Name = "DGVNombreSuc"
        Me.DGVNombreSuc.ReadOnly = True
        Me.DGVNombreSuc.Visible = False
        '
        'DGVCuit
        '
        Me.DGVCuit.DataPropertyName = "cuit"
        Me.DGVCuit.HeaderText = "Cuit"
        Me.DGVCuit.Name = "DGVCuit"
        Me.DGVCuit.ReadOnly = True
        Me.DGVCuit.Visible = False
        '
        'DGVTotal
        '
        Me.DGVTotal.DataPropertyName = "bruto"
        Me.DGVTotal.HeaderText = "Total"
        Me.DGVTotal.Name = "DGVTotal"
        Me.DGVTotal.ReadOnly = True
        Me.DGVTotal.Visible = False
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
        'GastoDiferido
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Command1
        Me.ClientSize = New System.Drawing.Size(708, 434)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.StB)
        Me.Controls.Add(Me.Tlb)
        Me.Controls.Add(Me.Lb1_0)
        Me.Controls.Add(Me.Lb1_2)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Lb1_3)
        Me.Controls.Add(Me.Lb1_1)
        Me.Controls.Add(Me.Command1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 19)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(550, 260)
        Me.Name = "GastoDiferido"
        Me.Opacity = 0.99R
        Me.ShowInTaskbar = False
        Me.Text = "Gastos diferidos"
        Me.Tlb.ResumeLayout(False)
        Me.Tlb.PerformLayout()
        Me.StB.ResumeLayout(False)
        Me.StB.PerformLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Tlb As ToolStrip
    Public WithEvents _Tlb_Button6 As ToolStripSeparator
    Public WithEvents StB As StatusStrip
    Public WithEvents _StB_Panel1 As ToolStripStatusLabel
    Public WithEvents _StB_Panel2 As ToolStripStatusLabel
    Public WithEvents _StB_Panel3 As ToolStripStatusLabel
    Friend WithEvents DGV As DataGridView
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
    Friend WithEvents DGVSubdiario As DataGridViewTextBoxColumn
    Friend WithEvents DGVDia As DataGridViewTextBoxColumn
    Friend WithEvents DGVProveedor As DataGridViewTextBoxColumn
    Friend WithEvents DGVTipoCompr As DataGridViewTextBoxColumn
    Friend WithEvents DGVNumero As DataGridViewTextBoxColumn
    Friend WithEvents DGVImputacion As DataGridViewTextBoxColumn
    Friend WithEvents DGVSucursal As DataGridViewTextBoxColumn
    Friend WithEvents DGVDifiere As DataGridViewTextBoxColumn
    Friend WithEvents DGVVto As DataGridViewTextBoxColumn
    Friend WithEvents DGVNeto As DataGridViewTextBoxColumn
    Friend WithEvents DGVAnterior As DataGridViewTextBoxColumn
    Friend WithEvents DGVActual As DataGridViewTextBoxColumn
    Friend WithEvents DGVFuturo As DataGridViewTextBoxColumn
    Friend WithEvents DGVMemo As DataGridViewTextBoxColumn
    Friend WithEvents DGVNombreimp As DataGridViewTextBoxColumn
    Friend WithEvents DGVNombreSuc As DataGridViewTextBoxColumn
    Friend WithEvents DGVCuit As DataGridViewTextBoxColumn
    Friend WithEvents DGVTotal As DataGridViewTextBoxColumn
    Friend WithEvents _Tlb_Filtro As ToolStripSplitButton
    Friend WithEvents CbImp As ToolStripComboBox
    Friend WithEvents CbSuc As ToolStripComboBox
    Friend WithEvents CbMon As ToolStripComboBox
    Friend WithEvents ToolStripButton1 As ToolStripButton
End Class
