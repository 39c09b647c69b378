Partial Class ZOrdencobro
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Cancela = New System.Windows.Forms.Button()
        Me.BtContinúa = New System.Windows.Forms.Button()
        Me.Registra = New System.Windows.Forms.Button()
        Me.CmDetalleIIBB = New System.Windows.Forms.Button()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Frame90 = New System.Windows.Forms.Panel()
        Me.DGV90 = New System.Windows.Forms.DataGridView()
        Me.dgv90vto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV90valor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV90detalle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV90plaza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV90endosante = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV90titular = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV90endosable = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV90ingreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV90Imputacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopiarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.CortarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.PegarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.EliminarFilaTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.Lbtotal90 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CbCobrador = New System.Windows.Forms.ComboBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.CbImppagEf = New System.Windows.Forms.ComboBox()
        Me.TxTotal = New System.Windows.Forms.TextBox()
        Me.LbValor = New System.Windows.Forms.TextBox()
        Me.TxRetIva_0 = New System.Windows.Forms.TextBox()
        Me.TxRetIva_3 = New System.Windows.Forms.TextBox()
        Me.TxRetIva_2 = New System.Windows.Forms.TextBox()
        Me.TxRetIva_1 = New System.Windows.Forms.TextBox()
        Me.LbVuelto = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.FrameValor = New System.Windows.Forms.Panel()
        Me.MaskValor = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CbImppag = New System.Windows.Forms.ComboBox()
        Me.MaskFecha = New System.Windows.Forms.MaskedTextBox()
        Me.MaskRecibo = New System.Windows.Forms.MaskedTextBox()
        Me.LbCliente = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LbCuit = New System.Windows.Forms.Label()
        Me.TxCambio = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Frame90.SuspendLayout()
        CType(Me.DGV90, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.FrameValor.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'Cancela
        '
        Me.Cancela.BackColor = System.Drawing.SystemColors.Control
        Me.Cancela.CausesValidation = False
        Me.Cancela.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cancela.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancela.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancela.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cancela.Image = Global.Gestión.My.Resources.Resources.Cancela
        Me.Cancela.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cancela.Location = New System.Drawing.Point(559, 53)
        Me.Cancela.Name = "Cancela"
        Me.Cancela.Size = New System.Drawing.Size(53, 46)
        Me.Cancela.TabIndex = 16
        Me.Cancela.Text = "Cancela"
        Me.Cancela.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Cancela, "Cancela la Orden de Cobro (recibo).")
        Me.Cancela.UseVisualStyleBackColor = True
        '
        'BtContinúa
        '
        Me.BtContinúa.BackColor = System.Drawing.SystemColors.Control
        Me.BtContinúa.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtContinúa.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtContinúa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtContinúa.Image = Global.Gestión.My.Resources.Resources.Agregar
        Me.BtContinúa.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtContinúa.Location = New System.Drawing.Point(559, 102)
        Me.BtContinúa.Name = "BtContinúa"
        Me.BtContinúa.Size = New System.Drawing.Size(52, 46)
        Me.BtContinúa.TabIndex = 47
        Me.BtContinúa.Text = "Agrega"
        Me.BtContinúa.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.BtContinúa, "Permite continuar con la registración de una Orden de Cobro (recibo), incorporand" &
        "o nuevos valores y/o conceptos a la misma.")
        Me.BtContinúa.UseVisualStyleBackColor = True
        Me.BtContinúa.Visible = False
        '
        'Registra
        '
        Me.Registra.BackColor = System.Drawing.SystemColors.Control
        Me.Registra.Cursor = System.Windows.Forms.Cursors.Default
        Me.Registra.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Registra.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Registra.Image = Global.Gestión.My.Resources.Resources.Acepta
        Me.Registra.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Registra.Location = New System.Drawing.Point(559, 8)
        Me.Registra.Name = "Registra"
        Me.Registra.Size = New System.Drawing.Size(53, 46)
        Me.Registra.TabIndex = 14
        Me.Registra.Text = "Registra"
        Me.Registra.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Registra, "Registra la Orden de Cobro (recibo).")
        Me.Registra.UseVisualStyleBackColor = True
        '
        'CmDetalleIIBB
        '
        Me.CmDetalleIIBB.BackColor = System.Drawing.SystemColors.Control
        Me.CmDetalleIIBB.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmDetalleIIBB.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CmDetalleIIBB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmDetalleIIBB.Image = Global.Gestión.My.Resources.Resources.Agregar
        Me.CmDetalleIIBB.Location = New System.Drawing.Point(210, 69)
        Me.CmDetalleIIBB.Name = "CmDetalleIIBB"
        Me.CmDetalleIIBB.Size = New System.Drawing.Size(21, 18)
        Me.CmDetalleIIBB.TabIndex = 8
        Me.CmDetalleIIBB.TabStop = False
        Me.CmDetalleIIBB.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.CmDetalleIIBB, "Detalle de percepciones de Ingresos Brutos.")
        Me.CmDetalleIIBB.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(219, 87)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(34, 17)
        Me.Label26.TabIndex = 74
        Me.Label26.Text = "T.C.:"
        Me.ToolTip1.SetToolTip(Me.Label26, "Tipo de cambio.")
        Me.Label26.Visible = False
        '
        'Text1
        '
        Me.Text1.AcceptsReturn = True
        Me.Text1.BackColor = System.Drawing.SystemColors.Window
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.Location = New System.Drawing.Point(93, 100)
        Me.Text1.MaxLength = 0
        Me.Text1.Multiline = True
        Me.Text1.Name = "Text1"
        Me.Text1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Text1.Size = New System.Drawing.Size(219, 48)
        Me.Text1.TabIndex = 75
        Me.Text1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Text1, "Inserte aquí las observaciones que correspondan al pago que se está efectuando.")
        Me.Text1.Visible = False
        '
        'Frame90
        '
        Me.Frame90.BackColor = System.Drawing.SystemColors.Control
        Me.Frame90.Controls.Add(Me.DGV90)
        Me.Frame90.Controls.Add(Me.Lbtotal90)
        Me.Frame90.Controls.Add(Me.Label8)
        Me.Frame90.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame90.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame90.Location = New System.Drawing.Point(0, 151)
        Me.Frame90.Name = "Frame90"
        Me.Frame90.Size = New System.Drawing.Size(621, 223)
        Me.Frame90.TabIndex = 5
        Me.Frame90.Text = "Frame2"
        Me.Frame90.Visible = False
        '
        'DGV90
        '
        Me.DGV90.AllowUserToOrderColumns = True
        Me.DGV90.AllowUserToResizeRows = False
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.ControlLight
        Me.DGV90.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle19
        Me.DGV90.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGV90.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.DGV90.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV90.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.DGV90.ColumnHeadersHeight = 19
        Me.DGV90.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGV90.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgv90vto, Me.DGV90valor, Me.DGV90detalle, Me.DGV90plaza, Me.DGV90endosante, Me.DGV90titular, Me.DGV90endosable, Me.DGV90ingreso, Me.DGV90Imputacion})
        Me.DGV90.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGV90.Location = New System.Drawing.Point(0, 14)
        Me.DGV90.Name = "DGV90"
        Me.DGV90.RowHeadersWidth = 25
        Me.DGV90.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGV90.RowTemplate.Height = 17
        Me.DGV90.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGV90.Size = New System.Drawing.Size(617, 189)
        Me.DGV90.TabIndex = 5
        '
        'dgv90vto
        '
        Me.dgv90vto.DataPropertyName = "vto"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.Format = "d"
        Me.dgv90vto.DefaultCellStyle = DataGridViewCellStyle21
        Me.dgv90vto.HeaderText = "Vto."
        Me.dgv90vto.MaxInputLength = 10
        Me.dgv90vto.Name = "dgv90vto"
        Me.dgv90vto.Width = 55
        '
        'DGV90valor
        '
        Me.DGV90valor.DataPropertyName = "valor"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGV90valor.DefaultCellStyle = DataGridViewCellStyle22
        Me.DGV90valor.HeaderText = "Nº valor"
        Me.DGV90valor.MaxInputLength = 8
        Me.DGV90valor.Name = "DGV90valor"
        Me.DGV90valor.Width = 55
        '
        'DGV90detalle
        '
        Me.DGV90detalle.DataPropertyName = "detalle"
        Me.DGV90detalle.HeaderText = "Descripción"
        Me.DGV90detalle.MaxInputLength = 100
        Me.DGV90detalle.Name = "DGV90detalle"
        Me.DGV90detalle.Width = 87
        '
        'DGV90plaza
        '
        Me.DGV90plaza.DataPropertyName = "plaza"
        Me.DGV90plaza.HeaderText = "Plaza"
        Me.DGV90plaza.MaxInputLength = 23
        Me.DGV90plaza.Name = "DGV90plaza"
        Me.DGV90plaza.Width = 87
        '
        'DGV90endosante
        '
        Me.DGV90endosante.DataPropertyName = "endosante"
        Me.DGV90endosante.HeaderText = "Recibido de"
        Me.DGV90endosante.MaxInputLength = 25
        Me.DGV90endosante.Name = "DGV90endosante"
        Me.DGV90endosante.Width = 87
        '
        'DGV90titular
        '
        Me.DGV90titular.DataPropertyName = "titular"
        Me.DGV90titular.HeaderText = "Titular"
        Me.DGV90titular.MaxInputLength = 23
        Me.DGV90titular.Name = "DGV90titular"
        Me.DGV90titular.Width = 90
        '
        'DGV90endosable
        '
        Me.DGV90endosable.DataPropertyName = "endosable"
        Me.DGV90endosable.HeaderText = "Eº"
        Me.DGV90endosable.MaxInputLength = 2
        Me.DGV90endosable.Name = "DGV90endosable"
        Me.DGV90endosable.Width = 20
        '
        'DGV90ingreso
        '
        Me.DGV90ingreso.DataPropertyName = "ingreso"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle23.Format = "F2"
        Me.DGV90ingreso.DefaultCellStyle = DataGridViewCellStyle23
        Me.DGV90ingreso.HeaderText = "Importe"
        Me.DGV90ingreso.Name = "DGV90ingreso"
        Me.DGV90ingreso.Width = 67
        '
        'DGV90Imputacion
        '
        Me.DGV90Imputacion.DataPropertyName = "imputacion"
        Me.DGV90Imputacion.HeaderText = "Imputacion"
        Me.DGV90Imputacion.Name = "DGV90Imputacion"
        Me.DGV90Imputacion.Visible = False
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
        'Lbtotal90
        '
        Me.Lbtotal90.AcceptsReturn = True
        Me.Lbtotal90.BackColor = System.Drawing.SystemColors.Control
        Me.Lbtotal90.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lbtotal90.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbtotal90.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lbtotal90.Location = New System.Drawing.Point(500, 203)
        Me.Lbtotal90.MaxLength = 0
        Me.Lbtotal90.Name = "Lbtotal90"
        Me.Lbtotal90.ReadOnly = True
        Me.Lbtotal90.Size = New System.Drawing.Size(71, 18)
        Me.Lbtotal90.TabIndex = 57
        Me.Lbtotal90.TabStop = False
        Me.Lbtotal90.Text = "0"
        Me.Lbtotal90.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(5, 1)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(249, 13)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "Detalle de valores recibidos:"
        '
        'CbCobrador
        '
        Me.CbCobrador.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CbCobrador.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbCobrador.BackColor = System.Drawing.Color.LightCoral
        Me.CbCobrador.Cursor = System.Windows.Forms.Cursors.Default
        Me.CbCobrador.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbCobrador.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CbCobrador.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CbCobrador.Location = New System.Drawing.Point(93, 63)
        Me.CbCobrador.Name = "CbCobrador"
        Me.CbCobrador.Size = New System.Drawing.Size(219, 20)
        Me.CbCobrador.TabIndex = 3
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.CbImppagEf)
        Me.Frame1.Controls.Add(Me.TxTotal)
        Me.Frame1.Controls.Add(Me.CmDetalleIIBB)
        Me.Frame1.Controls.Add(Me.LbValor)
        Me.Frame1.Controls.Add(Me.TxRetIva_0)
        Me.Frame1.Controls.Add(Me.TxRetIva_3)
        Me.Frame1.Controls.Add(Me.TxRetIva_2)
        Me.Frame1.Controls.Add(Me.TxRetIva_1)
        Me.Frame1.Controls.Add(Me.LbVuelto)
        Me.Frame1.Controls.Add(Me.Label10)
        Me.Frame1.Controls.Add(Me.Label9)
        Me.Frame1.Controls.Add(Me.Label7)
        Me.Frame1.Controls.Add(Me.Label12)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(320, 4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.Size = New System.Drawing.Size(234, 144)
        Me.Frame1.TabIndex = 12
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Detalle de la cobranza"
        '
        'CbImppagEf
        '
        Me.CbImppagEf.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CbImppagEf.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbImppagEf.Cursor = System.Windows.Forms.Cursors.Default
        Me.CbImppagEf.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbImppagEf.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CbImppagEf.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CbImppagEf.Location = New System.Drawing.Point(40, 121)
        Me.CbImppagEf.Name = "CbImppagEf"
        Me.CbImppagEf.Size = New System.Drawing.Size(92, 19)
        Me.CbImppagEf.TabIndex = 77
        '
        'TxTotal
        '
        Me.TxTotal.AcceptsReturn = True
        Me.TxTotal.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.TxTotal.BackColor = System.Drawing.SystemColors.Control
        Me.TxTotal.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxTotal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxTotal.Location = New System.Drawing.Point(132, 103)
        Me.TxTotal.MaxLength = 0
        Me.TxTotal.Name = "TxTotal"
        Me.TxTotal.ReadOnly = True
        Me.TxTotal.Size = New System.Drawing.Size(79, 18)
        Me.TxTotal.TabIndex = 82
        Me.TxTotal.TabStop = False
        Me.TxTotal.Text = "0.00"
        Me.TxTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbValor
        '
        Me.LbValor.AcceptsReturn = True
        Me.LbValor.BackColor = System.Drawing.SystemColors.Window
        Me.LbValor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LbValor.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbValor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LbValor.Location = New System.Drawing.Point(132, 18)
        Me.LbValor.MaxLength = 0
        Me.LbValor.Name = "LbValor"
        Me.LbValor.Size = New System.Drawing.Size(79, 18)
        Me.LbValor.TabIndex = 5
        Me.LbValor.TabStop = False
        Me.LbValor.Text = "0.00"
        Me.LbValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxRetIva_0
        '
        Me.TxRetIva_0.AcceptsReturn = True
        Me.TxRetIva_0.BackColor = System.Drawing.SystemColors.Window
        Me.TxRetIva_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxRetIva_0.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxRetIva_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxRetIva_0.Location = New System.Drawing.Point(132, 35)
        Me.TxRetIva_0.MaxLength = 0
        Me.TxRetIva_0.Name = "TxRetIva_0"
        Me.TxRetIva_0.Size = New System.Drawing.Size(79, 18)
        Me.TxRetIva_0.TabIndex = 6
        Me.TxRetIva_0.TabStop = False
        Me.TxRetIva_0.Text = "0.00"
        Me.TxRetIva_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxRetIva_3
        '
        Me.TxRetIva_3.AcceptsReturn = True
        Me.TxRetIva_3.BackColor = System.Drawing.SystemColors.Window
        Me.TxRetIva_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxRetIva_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxRetIva_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxRetIva_3.Location = New System.Drawing.Point(132, 86)
        Me.TxRetIva_3.MaxLength = 0
        Me.TxRetIva_3.Name = "TxRetIva_3"
        Me.TxRetIva_3.Size = New System.Drawing.Size(79, 18)
        Me.TxRetIva_3.TabIndex = 9
        Me.TxRetIva_3.TabStop = False
        Me.TxRetIva_3.Text = "0.00"
        Me.TxRetIva_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxRetIva_2
        '
        Me.TxRetIva_2.AcceptsReturn = True
        Me.TxRetIva_2.BackColor = System.Drawing.SystemColors.Window
        Me.TxRetIva_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxRetIva_2.Enabled = False
        Me.TxRetIva_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxRetIva_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxRetIva_2.Location = New System.Drawing.Point(132, 69)
        Me.TxRetIva_2.MaxLength = 0
        Me.TxRetIva_2.Name = "TxRetIva_2"
        Me.TxRetIva_2.Size = New System.Drawing.Size(79, 18)
        Me.TxRetIva_2.TabIndex = 8
        Me.TxRetIva_2.TabStop = False
        Me.TxRetIva_2.Text = "0.00"
        Me.TxRetIva_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxRetIva_1
        '
        Me.TxRetIva_1.AcceptsReturn = True
        Me.TxRetIva_1.BackColor = System.Drawing.SystemColors.Window
        Me.TxRetIva_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxRetIva_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxRetIva_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxRetIva_1.Location = New System.Drawing.Point(132, 52)
        Me.TxRetIva_1.MaxLength = 0
        Me.TxRetIva_1.Name = "TxRetIva_1"
        Me.TxRetIva_1.Size = New System.Drawing.Size(79, 18)
        Me.TxRetIva_1.TabIndex = 7
        Me.TxRetIva_1.TabStop = False
        Me.TxRetIva_1.Text = "0.00"
        Me.TxRetIva_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbVuelto
        '
        Me.LbVuelto.BackColor = System.Drawing.SystemColors.Control
        Me.LbVuelto.Cursor = System.Windows.Forms.Cursors.Default
        Me.LbVuelto.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbVuelto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbVuelto.Location = New System.Drawing.Point(138, 125)
        Me.LbVuelto.Name = "LbVuelto"
        Me.LbVuelto.Size = New System.Drawing.Size(74, 16)
        Me.LbVuelto.TabIndex = 30
        Me.LbVuelto.Text = "0.00"
        Me.LbVuelto.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(5, 125)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(141, 16)
        Me.Label10.TabIndex = 29
        Me.Label10.Text = "Vuelto:"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(5, 89)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(125, 17)
        Me.Label9.TabIndex = 28
        Me.Label9.Text = "Retención SUSS:"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(5, 38)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(125, 17)
        Me.Label7.TabIndex = 27
        Me.Label7.Text = "Retención IVA:"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(5, 107)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(141, 17)
        Me.Label12.TabIndex = 19
        Me.Label12.Text = "TOTAL COBRADO:"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(5, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(153, 17)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Retención II.BB.:"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(5, 55)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(125, 17)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Retención Ganancias:"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(5, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(137, 17)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Importe neto recibido:"
        '
        'FrameValor
        '
        Me.FrameValor.BackColor = System.Drawing.SystemColors.Control
        Me.FrameValor.Controls.Add(Me.MaskValor)
        Me.FrameValor.Controls.Add(Me.Label1)
        Me.FrameValor.Cursor = System.Windows.Forms.Cursors.Default
        Me.FrameValor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameValor.Location = New System.Drawing.Point(5, 83)
        Me.FrameValor.Name = "FrameValor"
        Me.FrameValor.Size = New System.Drawing.Size(157, 21)
        Me.FrameValor.TabIndex = 4
        Me.FrameValor.Text = "Frame2"
        '
        'MaskValor
        '
        Me.MaskValor.AllowPromptAsInput = False
        Me.MaskValor.Location = New System.Drawing.Point(88, 0)
        Me.MaskValor.Mask = "########"
        Me.MaskValor.Name = "MaskValor"
        Me.MaskValor.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.MaskValor.Size = New System.Drawing.Size(69, 18)
        Me.MaskValor.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(0, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 17)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Nº de valor:"
        '
        'CbImppag
        '
        Me.CbImppag.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CbImppag.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbImppag.BackColor = System.Drawing.Color.LightCoral
        Me.CbImppag.Cursor = System.Windows.Forms.Cursors.Default
        Me.CbImppag.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbImppag.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CbImppag.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CbImppag.Location = New System.Drawing.Point(93, 44)
        Me.CbImppag.Name = "CbImppag"
        Me.CbImppag.Size = New System.Drawing.Size(219, 20)
        Me.CbImppag.TabIndex = 2
        '
        'MaskFecha
        '
        Me.MaskFecha.AllowPromptAsInput = False
        Me.MaskFecha.Location = New System.Drawing.Point(93, 9)
        Me.MaskFecha.Mask = "99/99/9999"
        Me.MaskFecha.Name = "MaskFecha"
        Me.MaskFecha.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.MaskFecha.Size = New System.Drawing.Size(69, 18)
        Me.MaskFecha.TabIndex = 0
        '
        'MaskRecibo
        '
        Me.MaskRecibo.AllowPromptAsInput = False
        Me.MaskRecibo.Location = New System.Drawing.Point(93, 26)
        Me.MaskRecibo.Mask = "########"
        Me.MaskRecibo.Name = "MaskRecibo"
        Me.MaskRecibo.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.MaskRecibo.Size = New System.Drawing.Size(69, 18)
        Me.MaskRecibo.TabIndex = 1
        '
        'LbCliente
        '
        Me.LbCliente.BackColor = System.Drawing.SystemColors.Control
        Me.LbCliente.Cursor = System.Windows.Forms.Cursors.Default
        Me.LbCliente.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbCliente.Location = New System.Drawing.Point(168, 29)
        Me.LbCliente.Name = "LbCliente"
        Me.LbCliente.Size = New System.Drawing.Size(144, 21)
        Me.LbCliente.TabIndex = 33
        Me.LbCliente.Text = "Nombre del cliente"
        Me.LbCliente.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LbCliente.Visible = False
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(5, 29)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(77, 17)
        Me.Label13.TabIndex = 32
        Me.Label13.Text = "Nº de recibo:"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(5, 66)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(77, 17)
        Me.Label11.TabIndex = 31
        Me.Label11.Text = "Cobrador:"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(5, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 17)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Forma de cobro:"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(5, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 17)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Fecha de cobro:"
        '
        'LbCuit
        '
        Me.LbCuit.BackColor = System.Drawing.SystemColors.Control
        Me.LbCuit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LbCuit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbCuit.Location = New System.Drawing.Point(225, 12)
        Me.LbCuit.Name = "LbCuit"
        Me.LbCuit.Size = New System.Drawing.Size(87, 15)
        Me.LbCuit.TabIndex = 46
        Me.LbCuit.Text = "CUIT"
        Me.LbCuit.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxCambio
        '
        Me.TxCambio.AcceptsReturn = True
        Me.TxCambio.BackColor = System.Drawing.SystemColors.Window
        Me.TxCambio.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxCambio.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxCambio.Location = New System.Drawing.Point(249, 83)
        Me.TxCambio.MaxLength = 0
        Me.TxCambio.Name = "TxCambio"
        Me.TxCambio.Size = New System.Drawing.Size(63, 18)
        Me.TxCambio.TabIndex = 5
        Me.TxCambio.Text = "0.00"
        Me.TxCambio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxCambio.Visible = False
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(5, 102)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(86, 17)
        Me.Label14.TabIndex = 76
        Me.Label14.Text = "Observaciones:"
        '
        'ZOrdencobro
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Cancela
        Me.ClientSize = New System.Drawing.Size(617, 152)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.FrameValor)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.TxCambio)
        Me.Controls.Add(Me.BtContinúa)
        Me.Controls.Add(Me.LbCuit)
        Me.Controls.Add(Me.Cancela)
        Me.Controls.Add(Me.Frame90)
        Me.Controls.Add(Me.CbCobrador)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.CbImppag)
        Me.Controls.Add(Me.Registra)
        Me.Controls.Add(Me.MaskFecha)
        Me.Controls.Add(Me.MaskRecibo)
        Me.Controls.Add(Me.LbCliente)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label26)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(70, 92)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ZOrdencobro"
        Me.Opacity = 0.99R
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Form1"
        Me.Frame90.ResumeLayout(False)
        Me.Frame90.PerformLayout()
        CType(Me.DGV90, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.FrameValor.ResumeLayout(False)
        Me.FrameValor.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
