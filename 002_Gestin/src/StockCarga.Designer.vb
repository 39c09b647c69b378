<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class StockCarga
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
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents Cancela As System.Windows.Forms.Button
	Public WithEvents Registra As System.Windows.Forms.Button
	Public WithEvents LbFact As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
	'Se puede modificar usando el Diseñador de Windows Forms.  
	'No lo modifique con el editor de código.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		components = New System.ComponentModel.Container
		Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StockCarga))
		ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Cancela = New System.Windows.Forms.Button
		Command3_1 = New System.Windows.Forms.Button
		Command8 = New System.Windows.Forms.Button
		CbTipo = New System.Windows.Forms.ComboBox
		CbPresup = New System.Windows.Forms.ComboBox
		MaskFecha = New System.Windows.Forms.MaskedTextBox
		CbDesdeDep = New System.Windows.Forms.ComboBox
		CbHastaDep = New System.Windows.Forms.ComboBox
		Registra = New System.Windows.Forms.Button
		LbFact = New System.Windows.Forms.Label
		Label2 = New System.Windows.Forms.Label
		Label3 = New System.Windows.Forms.Label
		DGV = New System.Windows.Forms.DataGridView
		DGVCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn
		DGVLista = New System.Windows.Forms.DataGridViewButtonColumn
		DGVCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn
		DGVNombre = New System.Windows.Forms.DataGridViewTextBoxColumn
		DGVImporte = New System.Windows.Forms.DataGridViewTextBoxColumn
		DGVTotal = New System.Windows.Forms.DataGridViewTextBoxColumn
		DGVNumero = New System.Windows.Forms.DataGridViewTextBoxColumn
		DGVFecha = New System.Windows.Forms.DataGridViewTextBoxColumn
		DGVValuación = New System.Windows.Forms.DataGridViewTextBoxColumn
		DGVDepósito = New System.Windows.Forms.DataGridViewComboBoxColumn
		DGVIncompleta = New System.Windows.Forms.DataGridViewTextBoxColumn
		ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(components)
		CopiarTSM = New System.Windows.Forms.ToolStripMenuItem
		CortarTSM = New System.Windows.Forms.ToolStripMenuItem
		PegarTSM = New System.Windows.Forms.ToolStripMenuItem
		ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
		EliminarFilaTSM = New System.Windows.Forms.ToolStripMenuItem
		Lb1_1 = New System.Windows.Forms.TextBox
		Lb1_0 = New System.Windows.Forms.TextBox
		List1 = New System.Windows.Forms.ListBox
		Lb1_2 = New System.Windows.Forms.TextBox
		PrintForm1 = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(components)
		Label23 = New System.Windows.Forms.Label
		Label4 = New System.Windows.Forms.Label
		Label5 = New System.Windows.Forms.Label
		Label1 = New System.Windows.Forms.Label
		Label31 = New System.Windows.Forms.Label
		MaskNumero = New System.Windows.Forms.MaskedTextBox
		MaskCuit = New System.Windows.Forms.MaskedTextBox
		LbProveedor = New System.Windows.Forms.Label
		Frame1 = New System.Windows.Forms.Panel
		Label6 = New System.Windows.Forms.Label
		LbABM = New System.Windows.Forms.Label
		CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.ContextMenuStrip1.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.SuspendLayout()
		'
		'ToolTip1
		'
		Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
		'
		'Cancela
		'
		Me.Cancela.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Cancela.BackColor = System.Drawing.SystemColors.Control
		Me.Cancela.CausesValidation = False
		Me.Cancela.Cursor = System.Windows.Forms.Cursors.Default
		Me.Cancela.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.Cancela.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Cancela.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Cancela.Image = My.Resources.Resources.Cancela
		Me.Cancela.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Cancela.Location = New System.Drawing.Point(594, 320)
		Me.Cancela.Name = "Cancela"
		Me.Cancela.Size = New System.Drawing.Size(53, 46)
		Me.Cancela.TabIndex = 7
		Me.Cancela.TabStop = False
		Me.Cancela.Text = "Cancela"
		Me.Cancela.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.Cancela, "Cancela la registración.")
		Me.Cancela.UseVisualStyleBackColor = True
		Me.Cancela.Visible = False
		'
		'Command3_1
		'
		Me.Command3_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Command3_1.BackColor = System.Drawing.SystemColors.Control
		Me.Command3_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command3_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command3_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command3_1.Image = My.Resources.Resources._16_DirectPrint
		Me.Command3_1.Location = New System.Drawing.Point(630, 70)
		Me.Command3_1.Name = "Command3_1"
		Me.Command3_1.Size = New System.Drawing.Size(17, 19)
		Me.Command3_1.TabIndex = 76
		Me.Command3_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.Command3_1, "Impresión directa a la impresora predeterminada.")
		Me.Command3_1.UseVisualStyleBackColor = True
		'
		'Command8
		'
		Me.Command8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Command8.BackColor = System.Drawing.SystemColors.Control
		Me.Command8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command8.Image = My.Resources.Resources.Vista_previa
		Me.Command8.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Command8.Location = New System.Drawing.Point(594, 70)
		Me.Command8.Name = "Command8"
		Me.Command8.Size = New System.Drawing.Size(53, 46)
		Me.Command8.TabIndex = 75
		Me.Command8.Text = "Visualizar"
		Me.Command8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.Command8, "Pre-visualización del reporte en vista previa.")
		Me.Command8.UseVisualStyleBackColor = True
		'
		'CbTipo
		'
		Me.CbTipo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
		Me.CbTipo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
		Me.CbTipo.BackColor = System.Drawing.SystemColors.Window
		Me.CbTipo.Cursor = System.Windows.Forms.Cursors.Default
		Me.CbTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CbTipo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.CbTipo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CbTipo.Items.AddRange(New Object() {"Ajustes manuales", "Remitos por COMPRAS", "Remitos por VENTAS", "Remitos INTERNOS"})
		Me.CbTipo.Location = New System.Drawing.Point(145, 0)
		Me.CbTipo.Name = "CbTipo"
		Me.CbTipo.Size = New System.Drawing.Size(305, 20)
		Me.CbTipo.TabIndex = 0
		Me.ToolTip1.SetToolTip(Me.CbTipo, "Seleccione el tipo de movimiento a procesar.")
		'
		'CbPresup
		'
		Me.CbPresup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.CbPresup.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
		Me.CbPresup.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
		Me.CbPresup.BackColor = System.Drawing.SystemColors.Window
		Me.CbPresup.Cursor = System.Windows.Forms.Cursors.Default
		Me.CbPresup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CbPresup.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.CbPresup.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CbPresup.Items.AddRange(New Object() {"0- No aprobado", "1- Aprobado sin cambios", "2- Aprobado en más", "3- Aprobado en menos"})
		Me.CbPresup.Location = New System.Drawing.Point(484, 19)
		Me.CbPresup.Name = "CbPresup"
		Me.CbPresup.Size = New System.Drawing.Size(162, 20)
		Me.CbPresup.TabIndex = 21
		Me.ToolTip1.SetToolTip(Me.CbPresup, "Modifique el status o estado del presupuesto efectuado.")
		Me.CbPresup.Visible = False
		'
		'MaskFecha
		'
		Me.MaskFecha.AllowPromptAsInput = False
		Me.MaskFecha.Location = New System.Drawing.Point(383, 21)
		Me.MaskFecha.Mask = "99/99/9999"
		Me.MaskFecha.Name = "MaskFecha"
		Me.MaskFecha.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
		Me.MaskFecha.Size = New System.Drawing.Size(67, 18)
		Me.MaskFecha.TabIndex = 2
		'
		'CbDesdeDep
		'
		Me.CbDesdeDep.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
		Me.CbDesdeDep.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
		Me.CbDesdeDep.BackColor = System.Drawing.Color.LightCoral
		Me.CbDesdeDep.Cursor = System.Windows.Forms.Cursors.Default
		Me.CbDesdeDep.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CbDesdeDep.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.CbDesdeDep.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CbDesdeDep.Location = New System.Drawing.Point(145, 39)
		Me.CbDesdeDep.Name = "CbDesdeDep"
		Me.CbDesdeDep.Size = New System.Drawing.Size(162, 20)
		Me.CbDesdeDep.TabIndex = 23
		Me.CbDesdeDep.Visible = False
		'
		'CbHastaDep
		'
		Me.CbHastaDep.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
		Me.CbHastaDep.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
		Me.CbHastaDep.BackColor = System.Drawing.Color.LightCoral
		Me.CbHastaDep.Cursor = System.Windows.Forms.Cursors.Default
		Me.CbHastaDep.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CbHastaDep.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.CbHastaDep.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CbHastaDep.Location = New System.Drawing.Point(383, 39)
		Me.CbHastaDep.Name = "CbHastaDep"
		Me.CbHastaDep.Size = New System.Drawing.Size(162, 20)
		Me.CbHastaDep.TabIndex = 24
		Me.CbHastaDep.Visible = False
		'
		'Registra
		'
		Me.Registra.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Registra.BackColor = System.Drawing.SystemColors.Control
		Me.Registra.Cursor = System.Windows.Forms.Cursors.Default
		Me.Registra.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Registra.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Registra.Image = My.Resources.Resources.Acepta
		Me.Registra.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Registra.Location = New System.Drawing.Point(594, 275)
		Me.Registra.Name = "Registra"
		Me.Registra.Size = New System.Drawing.Size(53, 46)
		Me.Registra.TabIndex = 6
		Me.Registra.Text = "Acepta"
		Me.Registra.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.Registra.UseVisualStyleBackColor = True
		'
		'LbFact
		'
		Me.LbFact.BackColor = System.Drawing.SystemColors.Control
		Me.LbFact.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.LbFact.Cursor = System.Windows.Forms.Cursors.Default
		Me.LbFact.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LbFact.Location = New System.Drawing.Point(526, 52)
		Me.LbFact.Name = "LbFact"
		Me.LbFact.Size = New System.Drawing.Size(49, 21)
		Me.LbFact.TabIndex = 20
		Me.LbFact.Text = "No"
		Me.LbFact.Visible = False
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(1, 8)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(205, 58)
		Me.Label2.TabIndex = 16
		Me.Label2.Text = "Seleccione los remitos y/o comprobantes internos que se afectan a esta operación" & _
			":"
		'
		'Label3
		'
		Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label3.BackColor = System.Drawing.SystemColors.InactiveCaption
		Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(0, 71)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(591, 17)
		Me.Label3.TabIndex = 15
		Me.Label3.Text = "Movimientos de stock"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Label3.UseMnemonic = False
		'
		'DGV
		'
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
		Me.DGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGVCantidad, Me.DGVLista, Me.DGVCodigo, Me.DGVNombre, Me.DGVImporte, Me.DGVTotal, Me.DGVNumero, Me.DGVFecha, Me.DGVValuación, Me.DGVDepósito, Me.DGVIncompleta})
		Me.DGV.ContextMenuStrip = Me.ContextMenuStrip1
		Me.DGV.Location = New System.Drawing.Point(0, 87)
		Me.DGV.Name = "DGV"
		Me.DGV.RowHeadersWidth = 24
		Me.DGV.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DGV.RowTemplate.Height = 17
		Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
		Me.DGV.Size = New System.Drawing.Size(591, 280)
		Me.DGV.TabIndex = 4
		'
		'DGVCantidad
		'
		Me.DGVCantidad.DataPropertyName = "cantidad"
		DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
		DataGridViewCellStyle3.Format = "F3"
		Me.DGVCantidad.DefaultCellStyle = DataGridViewCellStyle3
		Me.DGVCantidad.HeaderText = "Cantidad"
		Me.DGVCantidad.Name = "DGVCantidad"
		Me.DGVCantidad.Width = 60
		'
		'DGVLista
		'
		Me.DGVLista.HeaderText = ""
		Me.DGVLista.Name = "DGVLista"
		Me.DGVLista.Text = "+"
		Me.DGVLista.UseColumnTextForButtonValue = True
		Me.DGVLista.Width = 25
		'
		'DGVCodigo
		'
		Me.DGVCodigo.DataPropertyName = "codigo"
		Me.DGVCodigo.HeaderText = "Artículo"
		Me.DGVCodigo.MaxInputLength = 10
		Me.DGVCodigo.Name = "DGVCodigo"
		Me.DGVCodigo.Width = 60
		'
		'DGVNombre
		'
		Me.DGVNombre.DataPropertyName = "Detalle"
		DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.DGVNombre.DefaultCellStyle = DataGridViewCellStyle4
		Me.DGVNombre.HeaderText = "Descripción"
		Me.DGVNombre.MaxInputLength = 255
		Me.DGVNombre.Name = "DGVNombre"
		Me.DGVNombre.Width = 200
		'
		'DGVImporte
		'
		Me.DGVImporte.DataPropertyName = "importe"
		DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
		DataGridViewCellStyle5.Format = "F4"
		Me.DGVImporte.DefaultCellStyle = DataGridViewCellStyle5
		Me.DGVImporte.HeaderText = "Importe"
		Me.DGVImporte.Name = "DGVImporte"
		Me.DGVImporte.Width = 65
		'
		'DGVTotal
		'
		Me.DGVTotal.DataPropertyName = "total"
		DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
		DataGridViewCellStyle6.Format = "F2"
		Me.DGVTotal.DefaultCellStyle = DataGridViewCellStyle6
		Me.DGVTotal.HeaderText = "Total"
		Me.DGVTotal.Name = "DGVTotal"
		Me.DGVTotal.ReadOnly = True
		Me.DGVTotal.Width = 65
		'
		'DGVNumero
		'
		Me.DGVNumero.DataPropertyName = "numero"
		DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		Me.DGVNumero.DefaultCellStyle = DataGridViewCellStyle7
		Me.DGVNumero.HeaderText = "Remito Nº"
		Me.DGVNumero.Name = "DGVNumero"
		Me.DGVNumero.ReadOnly = True
		Me.DGVNumero.Visible = False
		Me.DGVNumero.Width = 70
		'
		'DGVFecha
		'
		Me.DGVFecha.DataPropertyName = "fecha"
		Me.DGVFecha.HeaderText = "Fecha"
		Me.DGVFecha.Name = "DGVFecha"
		Me.DGVFecha.Visible = False
		'
		'DGVValuación
		'
		Me.DGVValuación.DataPropertyName = "valuacion"
		DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
		DataGridViewCellStyle8.Format = "F2"
		Me.DGVValuación.DefaultCellStyle = DataGridViewCellStyle8
		Me.DGVValuación.HeaderText = "Valuación"
		Me.DGVValuación.Name = "DGVValuación"
		Me.DGVValuación.ReadOnly = True
		Me.DGVValuación.Visible = False
		Me.DGVValuación.Width = 62
		'
		'DGVDepósito
		'
		Me.DGVDepósito.DataPropertyName = "Depósito"
		Me.DGVDepósito.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.DGVDepósito.HeaderText = "Depósito"
		Me.DGVDepósito.Name = "DGVDepósito"
		Me.DGVDepósito.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
		Me.DGVDepósito.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
		'
		'DGVIncompleta
		'
		Me.DGVIncompleta.HeaderText = "Incompleta"
		Me.DGVIncompleta.Name = "DGVIncompleta"
		Me.DGVIncompleta.Visible = False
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
		'Lb1_1
		'
		Me.Lb1_1.AcceptsReturn = True
		Me.Lb1_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.Lb1_1.BackColor = System.Drawing.SystemColors.Control
		Me.Lb1_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Lb1_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Lb1_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Lb1_1.Location = New System.Drawing.Point(26, 367)
		Me.Lb1_1.MaxLength = 0
		Me.Lb1_1.Name = "Lb1_1"
		Me.Lb1_1.ReadOnly = True
		Me.Lb1_1.Size = New System.Drawing.Size(60, 18)
		Me.Lb1_1.TabIndex = 59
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
		Me.Lb1_0.Location = New System.Drawing.Point(420, 367)
		Me.Lb1_0.MaxLength = 0
		Me.Lb1_0.Name = "Lb1_0"
		Me.Lb1_0.ReadOnly = True
		Me.Lb1_0.Size = New System.Drawing.Size(60, 18)
		Me.Lb1_0.TabIndex = 58
		Me.Lb1_0.TabStop = False
		Me.Lb1_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'List1
		'
		Me.List1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.List1.FormattingEnabled = True
		Me.List1.IntegralHeight = False
		Me.List1.ItemHeight = 12
		Me.List1.Location = New System.Drawing.Point(188, 6)
		Me.List1.Name = "List1"
		Me.List1.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
		Me.List1.Size = New System.Drawing.Size(208, 62)
		Me.List1.TabIndex = 60
		Me.List1.TabStop = False
		'
		'Lb1_2
		'
		Me.Lb1_2.AcceptsReturn = True
		Me.Lb1_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.Lb1_2.BackColor = System.Drawing.SystemColors.Control
		Me.Lb1_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Lb1_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Lb1_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Lb1_2.Location = New System.Drawing.Point(478, 367)
		Me.Lb1_2.MaxLength = 0
		Me.Lb1_2.Name = "Lb1_2"
		Me.Lb1_2.ReadOnly = True
		Me.Lb1_2.Size = New System.Drawing.Size(60, 18)
		Me.Lb1_2.TabIndex = 61
		Me.Lb1_2.TabStop = False
		Me.Lb1_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'PrintForm1
		'
		Me.PrintForm1.DocumentName = "document"
		Me.PrintForm1.Form = Me
		Me.PrintForm1.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter
		Me.PrintForm1.PrinterSettings = CType(resources.GetObject("PrintForm1.PrinterSettings"), System.Drawing.Printing.PrinterSettings)
		Me.PrintForm1.PrintFileName = Nothing
		'
		'Label23
		'
		Me.Label23.BackColor = System.Drawing.SystemColors.Control
		Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label23.Location = New System.Drawing.Point(0, 23)
		Me.Label23.Name = "Label23"
		Me.Label23.Size = New System.Drawing.Size(143, 17)
		Me.Label23.TabIndex = 13
		Me.Label23.Text = "Número de comprobante:"
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(0, 42)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(144, 17)
		Me.Label4.TabIndex = 14
		Me.Label4.Text = "CUIT/DNI del proveedor:"
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(0, 4)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(137, 17)
		Me.Label5.TabIndex = 17
		Me.Label5.Text = "Tipo de movimiento:"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(314, 23)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(46, 15)
		Me.Label1.TabIndex = 19
		Me.Label1.Text = "Fecha:"
		'
		'Label31
		'
		Me.Label31.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label31.BackColor = System.Drawing.SystemColors.Control
		Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label31.Location = New System.Drawing.Point(481, 4)
		Me.Label31.Name = "Label31"
		Me.Label31.Size = New System.Drawing.Size(153, 13)
		Me.Label31.TabIndex = 22
		Me.Label31.Text = "Status del presupuesto:"
		Me.Label31.Visible = False
		'
		'MaskNumero
		'
		Me.MaskNumero.AllowPromptAsInput = False
		Me.MaskNumero.BackColor = System.Drawing.Color.LightCoral
		Me.MaskNumero.Location = New System.Drawing.Point(145, 21)
		Me.MaskNumero.Mask = "0000-00000000"
		Me.MaskNumero.Name = "MaskNumero"
		Me.MaskNumero.PromptChar = Global.Microsoft.VisualBasic.ChrW(48)
		Me.MaskNumero.Size = New System.Drawing.Size(83, 18)
		Me.MaskNumero.TabIndex = 1
		Me.MaskNumero.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
		'
		'MaskCuit
		'
		Me.MaskCuit.AllowPromptAsInput = False
		Me.MaskCuit.BackColor = System.Drawing.Color.LightCoral
		Me.MaskCuit.Location = New System.Drawing.Point(145, 38)
		Me.MaskCuit.Mask = "99-99999999-9"
		Me.MaskCuit.Name = "MaskCuit"
		Me.MaskCuit.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
		Me.MaskCuit.Size = New System.Drawing.Size(83, 18)
		Me.MaskCuit.TabIndex = 3
		Me.MaskCuit.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
		'
		'LbProveedor
		'
		Me.LbProveedor.BackColor = System.Drawing.SystemColors.Control
		Me.LbProveedor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.LbProveedor.Cursor = System.Windows.Forms.Cursors.Default
		Me.LbProveedor.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LbProveedor.Location = New System.Drawing.Point(227, 38)
		Me.LbProveedor.Name = "LbProveedor"
		Me.LbProveedor.Size = New System.Drawing.Size(223, 19)
		Me.LbProveedor.TabIndex = 12
		Me.LbProveedor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Frame1
		'
		Me.Frame1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.CbDesdeDep)
		Me.Frame1.Controls.Add(Me.Label6)
		Me.Frame1.Controls.Add(Me.CbHastaDep)
		Me.Frame1.Controls.Add(Me.LbProveedor)
		Me.Frame1.Controls.Add(Me.MaskCuit)
		Me.Frame1.Controls.Add(Me.MaskFecha)
		Me.Frame1.Controls.Add(Me.MaskNumero)
		Me.Frame1.Controls.Add(Me.CbPresup)
		Me.Frame1.Controls.Add(Me.CbTipo)
		Me.Frame1.Controls.Add(Me.Label31)
		Me.Frame1.Controls.Add(Me.Label1)
		Me.Frame1.Controls.Add(Me.Label5)
		Me.Frame1.Controls.Add(Me.Label4)
		Me.Frame1.Controls.Add(Me.Label23)
		Me.Frame1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(1, 6)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Size = New System.Drawing.Size(648, 62)
		Me.Frame1.TabIndex = 0
		Me.Frame1.Text = resources.GetString("Frame1.Text")
		Me.Frame1.Visible = False
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(314, 43)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(68, 17)
		Me.Label6.TabIndex = 25
		Me.Label6.Text = "A depósito:"
		Me.Label6.Visible = False
		'
		'LbABM
		'
		Me.LbABM.Anchor = System.Windows.Forms.AnchorStyles.Top
		Me.LbABM.BackColor = System.Drawing.SystemColors.Control
		Me.LbABM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.LbABM.Cursor = System.Windows.Forms.Cursors.Default
		Me.LbABM.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LbABM.Location = New System.Drawing.Point(596, 119)
		Me.LbABM.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.LbABM.Name = "LbABM"
		Me.LbABM.Size = New System.Drawing.Size(49, 18)
		Me.LbABM.TabIndex = 77
		Me.LbABM.Text = "Carga"
		Me.LbABM.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.LbABM.Visible = False
		'
		'StockCarga
		'
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.Cancela
		Me.ClientSize = New System.Drawing.Size(649, 387)
		Me.Controls.Add(Me.LbABM)
		Me.Controls.Add(Me.Command3_1)
		Me.Controls.Add(Me.Command8)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.List1)
		Me.Controls.Add(Me.DGV)
		Me.Controls.Add(Me.Cancela)
		Me.Controls.Add(Me.Registra)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Lb1_1)
		Me.Controls.Add(Me.Lb1_0)
		Me.Controls.Add(Me.Lb1_2)
		Me.Controls.Add(Me.LbFact)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.DoubleBuffered = True
		Me.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 19)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.MinimumSize = New System.Drawing.Size(600, 270)
		Me.Name = "StockCarga"
		Me.Opacity = 0.99
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Carga de movimientos de stock"
		CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ContextMenuStrip1.ResumeLayout(False)
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents DGV As System.Windows.Forms.DataGridView
	Public WithEvents Lb1_1 As System.Windows.Forms.TextBox
	Public WithEvents Lb1_0 As System.Windows.Forms.TextBox
	Friend WithEvents List1 As System.Windows.Forms.ListBox
	Public WithEvents Lb1_2 As System.Windows.Forms.TextBox
	Public WithEvents Command3_1 As System.Windows.Forms.Button
	Public WithEvents Command8 As System.Windows.Forms.Button
	Public WithEvents PrintForm1 As Microsoft.VisualBasic.PowerPacks.Printing.PrintForm
	Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
	Friend WithEvents CopiarTSM As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents CortarTSM As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents PegarTSM As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Frame1 As System.Windows.Forms.Panel
    Public WithEvents LbProveedor As System.Windows.Forms.Label
    Public WithEvents MaskCuit As System.Windows.Forms.MaskedTextBox
    Public WithEvents MaskFecha As System.Windows.Forms.MaskedTextBox
    Public WithEvents MaskNumero As System.Windows.Forms.MaskedTextBox
    Public WithEvents CbPresup As System.Windows.Forms.ComboBox
    Public WithEvents CbTipo As System.Windows.Forms.ComboBox
    Public WithEvents Label31 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents CbHastaDep As System.Windows.Forms.ComboBox
    Public WithEvents CbDesdeDep As System.Windows.Forms.ComboBox
    Public WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents EliminarFilaTSM As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents DGVCantidad As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DGVLista As System.Windows.Forms.DataGridViewButtonColumn
	Friend WithEvents DGVCodigo As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DGVNombre As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DGVImporte As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DGVTotal As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DGVNumero As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DGVFecha As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DGVValuación As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DGVDepósito As System.Windows.Forms.DataGridViewComboBoxColumn
	Friend WithEvents DGVIncompleta As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents LbABM As System.Windows.Forms.Label
#End Region
End Class
