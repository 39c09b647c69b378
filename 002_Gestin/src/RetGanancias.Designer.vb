<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RetGanancias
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Cancela As System.Windows.Forms.Button
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents CheckTipo As System.Windows.Forms.CheckBox
    Public WithEvents TxRetencion As System.Windows.Forms.TextBox
    Public WithEvents ComboGc As System.Windows.Forms.ComboBox
    Public WithEvents Registra As System.Windows.Forms.Button
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Lbretminima As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents LbRetAnt As System.Windows.Forms.Label
    Public WithEvents LbSubtotal3 As System.Windows.Forms.Label
    Public WithEvents LbFijo As System.Windows.Forms.Label
    Public WithEvents LbSubtotal2 As System.Windows.Forms.Label
    Public WithEvents Lbtasa As System.Windows.Forms.Label
    Public WithEvents LbSubtotal1 As System.Windows.Forms.Label
    Public WithEvents LbMinimo As System.Windows.Forms.Label
    Public WithEvents LbPagoAct As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RetGanancias))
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
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Cancela = New System.Windows.Forms.Button()
        Me.Registra = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.CheckTipo = New System.Windows.Forms.CheckBox()
        Me.TxRetencion = New System.Windows.Forms.TextBox()
        Me.ComboGc = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Lbretminima = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.LbRetAnt = New System.Windows.Forms.Label()
        Me.LbSubtotal3 = New System.Windows.Forms.Label()
        Me.LbFijo = New System.Windows.Forms.Label()
        Me.LbSubtotal2 = New System.Windows.Forms.Label()
        Me.Lbtasa = New System.Windows.Forms.Label()
        Me.LbSubtotal1 = New System.Windows.Forms.Label()
        Me.LbMinimo = New System.Windows.Forms.Label()
        Me.LbPagoAct = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.DGVFecha_pago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVNum_op = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVGcias = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVDia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVTipo_compr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVNumero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVNeto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVPagos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopiarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.CortarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.PegarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.EliminarFilaTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.LbPagoAnt = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.CmAFIP = New System.Windows.Forms.Button()
        Me.CmATM = New System.Windows.Forms.Button()
        Me.Frame1.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Cancela.Image = My.Resources.Cancela
        Me.Cancela.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cancela.Location = New System.Drawing.Point(555, 364)
        Me.Cancela.Name = "Cancela"
        Me.Cancela.Size = New System.Drawing.Size(53, 46)
        Me.Cancela.TabIndex = 5
        Me.Cancela.Text = "Cancelar"
        Me.Cancela.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Cancela, "No practica retención.")
        Me.Cancela.UseVisualStyleBackColor = True
        '
        'Registra
        '
        Me.Registra.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Registra.BackColor = System.Drawing.SystemColors.Control
        Me.Registra.Cursor = System.Windows.Forms.Cursors.Default
        Me.Registra.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Registra.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Registra.Image = My.Resources.Acepta
        Me.Registra.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Registra.Location = New System.Drawing.Point(555, 319)
        Me.Registra.Name = "Registra"
        Me.Registra.Size = New System.Drawing.Size(53, 46)
        Me.Registra.TabIndex = 4
        Me.Registra.Text = "Aceptar"
        Me.Registra.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Registra, "Practica la retención.")
        Me.Registra.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button8.BackColor = System.Drawing.SystemColors.Control
        Me.Button8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button8.Image = My.Resources.Edita_Factura
        Me.Button8.Location = New System.Drawing.Point(584, 31)
        Me.Button8.Name = "Button8"
        Me.Button8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button8.Size = New System.Drawing.Size(24, 24)
        Me.Button8.TabIndex = 248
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
        Me.Button2.Image = My.Resources.Camera
        Me.Button2.Location = New System.Drawing.Point(584, 8)
        Me.Button2.Name = "Button2"
        Me.Button2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button2.Size = New System.Drawing.Size(24, 24)
        Me.Button2.TabIndex = 247
        Me.Button2.TabStop = False
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Button2, "Copia la pantalla en el portapapeles.")
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Frame1
        '
        Me.Frame1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Label15)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(352, 230)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.Size = New System.Drawing.Size(196, 124)
        Me.Frame1.TabIndex = 31
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Locaciones de inmuebles"
        Me.Frame1.Visible = False
        '
        'Label15
        '
        Me.Label15.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(6, 14)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(188, 106)
        Me.Label15.TabIndex = 32
        Me.Label15.Text = resources.GetString("Label15.Text")
        '
        'CheckTipo
        '
        Me.CheckTipo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckTipo.BackColor = System.Drawing.SystemColors.Control
        Me.CheckTipo.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckTipo.Checked = True
        Me.CheckTipo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckTipo.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckTipo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckTipo.Location = New System.Drawing.Point(49, 219)
        Me.CheckTipo.Name = "CheckTipo"
        Me.CheckTipo.Size = New System.Drawing.Size(226, 18)
        Me.CheckTipo.TabIndex = 2
        Me.CheckTipo.Text = " Inscripto en Ganancias:"
        Me.CheckTipo.UseVisualStyleBackColor = True
        '
        'TxRetencion
        '
        Me.TxRetencion.AcceptsReturn = True
        Me.TxRetencion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TxRetencion.BackColor = System.Drawing.SystemColors.Window
        Me.TxRetencion.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxRetencion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxRetencion.Location = New System.Drawing.Point(261, 392)
        Me.TxRetencion.MaxLength = 0
        Me.TxRetencion.Name = "TxRetencion"
        Me.TxRetencion.Size = New System.Drawing.Size(85, 18)
        Me.TxRetencion.TabIndex = 3
        Me.TxRetencion.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ComboGc
        '
        Me.ComboGc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboGc.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.ComboGc.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboGc.BackColor = System.Drawing.SystemColors.Window
        Me.ComboGc.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboGc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboGc.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ComboGc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboGc.Location = New System.Drawing.Point(261, 200)
        Me.ComboGc.Name = "ComboGc"
        Me.ComboGc.Size = New System.Drawing.Size(287, 20)
        Me.ComboGc.TabIndex = 1
        '
        'Label18
        '
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(356, 396)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(111, 13)
        Me.Label18.TabIndex = 27
        Me.Label18.Text = "Retención mínima = $"
        '
        'Lbretminima
        '
        Me.Lbretminima.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbretminima.BackColor = System.Drawing.SystemColors.Control
        Me.Lbretminima.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbretminima.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbretminima.Location = New System.Drawing.Point(478, 396)
        Me.Lbretminima.Name = "Lbretminima"
        Me.Lbretminima.Size = New System.Drawing.Size(53, 13)
        Me.Lbretminima.TabIndex = 26
        Me.Lbretminima.Text = "0.00"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(255, 192, 192)
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(55, 78)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(168, 15)
        Me.Label14.TabIndex = 25
        Me.Label14.Text = "Orden de Pago"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(223, 78)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(325, 15)
        Me.Label13.TabIndex = 24
        Me.Label13.Text = "Comprobantes incluidos"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(52, 203)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(217, 14)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "Tipo de retención aplicable:"
        '
        'LbRetAnt
        '
        Me.LbRetAnt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LbRetAnt.BackColor = System.Drawing.SystemColors.Control
        Me.LbRetAnt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LbRetAnt.Cursor = System.Windows.Forms.Cursors.Default
        Me.LbRetAnt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbRetAnt.Location = New System.Drawing.Point(261, 373)
        Me.LbRetAnt.Name = "LbRetAnt"
        Me.LbRetAnt.Size = New System.Drawing.Size(85, 16)
        Me.LbRetAnt.TabIndex = 22
        Me.LbRetAnt.Text = "0.00"
        Me.LbRetAnt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LbSubtotal3
        '
        Me.LbSubtotal3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LbSubtotal3.BackColor = System.Drawing.SystemColors.Control
        Me.LbSubtotal3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LbSubtotal3.Cursor = System.Windows.Forms.Cursors.Default
        Me.LbSubtotal3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbSubtotal3.Location = New System.Drawing.Point(261, 357)
        Me.LbSubtotal3.Name = "LbSubtotal3"
        Me.LbSubtotal3.Size = New System.Drawing.Size(85, 16)
        Me.LbSubtotal3.TabIndex = 21
        Me.LbSubtotal3.Text = "0.00"
        Me.LbSubtotal3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LbFijo
        '
        Me.LbFijo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LbFijo.BackColor = System.Drawing.SystemColors.Control
        Me.LbFijo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LbFijo.Cursor = System.Windows.Forms.Cursors.Default
        Me.LbFijo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbFijo.Location = New System.Drawing.Point(261, 338)
        Me.LbFijo.Name = "LbFijo"
        Me.LbFijo.Size = New System.Drawing.Size(85, 16)
        Me.LbFijo.TabIndex = 20
        Me.LbFijo.Text = "0.00"
        Me.LbFijo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LbSubtotal2
        '
        Me.LbSubtotal2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LbSubtotal2.BackColor = System.Drawing.SystemColors.Control
        Me.LbSubtotal2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LbSubtotal2.Cursor = System.Windows.Forms.Cursors.Default
        Me.LbSubtotal2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbSubtotal2.Location = New System.Drawing.Point(261, 322)
        Me.LbSubtotal2.Name = "LbSubtotal2"
        Me.LbSubtotal2.Size = New System.Drawing.Size(85, 16)
        Me.LbSubtotal2.TabIndex = 19
        Me.LbSubtotal2.Text = "0.00"
        Me.LbSubtotal2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbtasa
        '
        Me.Lbtasa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbtasa.BackColor = System.Drawing.SystemColors.Control
        Me.Lbtasa.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbtasa.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbtasa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbtasa.Location = New System.Drawing.Point(261, 303)
        Me.Lbtasa.Name = "Lbtasa"
        Me.Lbtasa.Size = New System.Drawing.Size(85, 16)
        Me.Lbtasa.TabIndex = 18
        Me.Lbtasa.Text = "0.00"
        Me.Lbtasa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LbSubtotal1
        '
        Me.LbSubtotal1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LbSubtotal1.BackColor = System.Drawing.SystemColors.Control
        Me.LbSubtotal1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LbSubtotal1.Cursor = System.Windows.Forms.Cursors.Default
        Me.LbSubtotal1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbSubtotal1.Location = New System.Drawing.Point(261, 287)
        Me.LbSubtotal1.Name = "LbSubtotal1"
        Me.LbSubtotal1.Size = New System.Drawing.Size(85, 16)
        Me.LbSubtotal1.TabIndex = 17
        Me.LbSubtotal1.Text = "0.00"
        Me.LbSubtotal1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LbMinimo
        '
        Me.LbMinimo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LbMinimo.BackColor = System.Drawing.SystemColors.Control
        Me.LbMinimo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LbMinimo.Cursor = System.Windows.Forms.Cursors.Default
        Me.LbMinimo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbMinimo.Location = New System.Drawing.Point(261, 268)
        Me.LbMinimo.Name = "LbMinimo"
        Me.LbMinimo.Size = New System.Drawing.Size(85, 16)
        Me.LbMinimo.TabIndex = 16
        Me.LbMinimo.Text = "0.00"
        Me.LbMinimo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LbPagoAct
        '
        Me.LbPagoAct.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LbPagoAct.BackColor = System.Drawing.SystemColors.Control
        Me.LbPagoAct.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LbPagoAct.Cursor = System.Windows.Forms.Cursors.Default
        Me.LbPagoAct.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbPagoAct.Location = New System.Drawing.Point(261, 252)
        Me.LbPagoAct.Name = "LbPagoAct"
        Me.LbPagoAct.Size = New System.Drawing.Size(85, 16)
        Me.LbPagoAct.TabIndex = 15
        Me.LbPagoAct.Text = "0.00"
        Me.LbPagoAct.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(52, 395)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(217, 14)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "RETENCIÓN TOTAL:"
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(52, 376)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(217, 14)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "Menos: Retenciones efectuadas:"
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(52, 360)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(221, 14)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Subtotal:"
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(52, 325)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(221, 14)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Subtotal:"
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(52, 255)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(203, 14)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Más: Orden de pago actual (neta de Iva):"
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(52, 290)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(204, 14)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Subtotal:"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(52, 341)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(189, 14)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Más: Importe fijo (de corresponder):"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(52, 306)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(189, 14)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Tasa de retención aplicable:"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(52, 271)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(203, 14)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Menos: Importe no sujeto a retención:"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(52, 239)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(205, 14)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Otros pagos del período (netos de Iva):"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(52, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(337, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Detalle de pagos anteriores en este período activo:"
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
        Me.DGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGVFecha_pago, Me.DGVNum_op, Me.DGVGcias, Me.DGVDia, Me.DGVTipo_compr, Me.DGVNumero, Me.DGVNeto, Me.DGVPagos})
        Me.DGV.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGV.Location = New System.Drawing.Point(55, 92)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.RowHeadersVisible = False
        Me.DGV.RowHeadersWidth = 25
        Me.DGV.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGV.RowTemplate.Height = 14
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGV.Size = New System.Drawing.Size(493, 105)
        Me.DGV.StandardTab = True
        Me.DGV.TabIndex = 0
        '
        'DGVFecha_pago
        '
        Me.DGVFecha_pago.DataPropertyName = "fecha_pago"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVFecha_pago.DefaultCellStyle = DataGridViewCellStyle3
        Me.DGVFecha_pago.HeaderText = "Fecha pago"
        Me.DGVFecha_pago.Name = "DGVFecha_pago"
        Me.DGVFecha_pago.ReadOnly = True
        Me.DGVFecha_pago.Width = 62
        '
        'DGVNum_op
        '
        Me.DGVNum_op.DataPropertyName = "num_op"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVNum_op.DefaultCellStyle = DataGridViewCellStyle4
        Me.DGVNum_op.HeaderText = "OP Nº"
        Me.DGVNum_op.Name = "DGVNum_op"
        Me.DGVNum_op.ReadOnly = True
        Me.DGVNum_op.Width = 37
        '
        'DGVGcias
        '
        Me.DGVGcias.DataPropertyName = "gcias"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "F2"
        Me.DGVGcias.DefaultCellStyle = DataGridViewCellStyle5
        Me.DGVGcias.HeaderText = "Ret. Gcias."
        Me.DGVGcias.Name = "DGVGcias"
        Me.DGVGcias.ReadOnly = True
        Me.DGVGcias.Width = 67
        '
        'DGVDia
        '
        Me.DGVDia.DataPropertyName = "dia"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVDia.DefaultCellStyle = DataGridViewCellStyle6
        Me.DGVDia.HeaderText = "Fecha compr."
        Me.DGVDia.Name = "DGVDia"
        Me.DGVDia.ReadOnly = True
        Me.DGVDia.Width = 63
        '
        'DGVTipo_compr
        '
        Me.DGVTipo_compr.DataPropertyName = "tipo_compr"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVTipo_compr.DefaultCellStyle = DataGridViewCellStyle7
        Me.DGVTipo_compr.HeaderText = "Tº (tipo de comprobante)"
        Me.DGVTipo_compr.Name = "DGVTipo_compr"
        Me.DGVTipo_compr.ReadOnly = True
        Me.DGVTipo_compr.Width = 25
        '
        'DGVNumero
        '
        Me.DGVNumero.DataPropertyName = "numero"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVNumero.DefaultCellStyle = DataGridViewCellStyle8
        Me.DGVNumero.HeaderText = "Número"
        Me.DGVNumero.Name = "DGVNumero"
        Me.DGVNumero.ReadOnly = True
        Me.DGVNumero.Width = 79
        '
        'DGVNeto
        '
        Me.DGVNeto.DataPropertyName = "neto"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "F2"
        Me.DGVNeto.DefaultCellStyle = DataGridViewCellStyle9
        Me.DGVNeto.HeaderText = "Neto I.V.A."
        Me.DGVNeto.Name = "DGVNeto"
        Me.DGVNeto.ReadOnly = True
        Me.DGVNeto.Width = 67
        '
        'DGVPagos
        '
        Me.DGVPagos.DataPropertyName = "pagos"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "F2"
        Me.DGVPagos.DefaultCellStyle = DataGridViewCellStyle10
        Me.DGVPagos.HeaderText = "Total"
        Me.DGVPagos.Name = "DGVPagos"
        Me.DGVPagos.ReadOnly = True
        Me.DGVPagos.Width = 67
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
        'LbPagoAnt
        '
        Me.LbPagoAnt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LbPagoAnt.BackColor = System.Drawing.SystemColors.Control
        Me.LbPagoAnt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LbPagoAnt.Cursor = System.Windows.Forms.Cursors.Default
        Me.LbPagoAnt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbPagoAnt.Location = New System.Drawing.Point(261, 236)
        Me.LbPagoAnt.Name = "LbPagoAnt"
        Me.LbPagoAnt.Size = New System.Drawing.Size(85, 16)
        Me.LbPagoAnt.TabIndex = 54
        Me.LbPagoAnt.Text = "0.00"
        Me.LbPagoAnt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(231, 273)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(122, 17)
        Me.Label26.TabIndex = 100
        Me.Label26.Text = "_________________"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(231, 308)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(122, 17)
        Me.Label17.TabIndex = 101
        Me.Label17.Text = "_________________"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label19
        '
        Me.Label19.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(231, 343)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(122, 17)
        Me.Label19.TabIndex = 102
        Me.Label19.Text = "_________________"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label20
        '
        Me.Label20.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(231, 378)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(122, 17)
        Me.Label20.TabIndex = 103
        Me.Label20.Text = "_________________"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'picIcon
        '
        Me.picIcon.BackColor = System.Drawing.SystemColors.Control
        Me.picIcon.Cursor = System.Windows.Forms.Cursors.Default
        Me.picIcon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picIcon.Image = My.Resources.SignDollarRed
        Me.picIcon.Location = New System.Drawing.Point(11, 12)
        Me.picIcon.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picIcon.TabIndex = 104
        Me.picIcon.TabStop = False
        '
        'Label16
        '
        Me.Label16.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(55, 9)
        Me.Label16.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(529, 45)
        Me.Label16.TabIndex = 246
        Me.Label16.Text = "Retención semi-automática. Puede calcularla manualmente y modificar la retención final."
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CmAFIP
        '
        Me.CmAFIP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmAFIP.BackColor = System.Drawing.SystemColors.Control
        Me.CmAFIP.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmAFIP.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmAFIP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmAFIP.Location = New System.Drawing.Point(555, 77)
        Me.CmAFIP.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.CmAFIP.Name = "CmAFIP"
        Me.CmAFIP.Size = New System.Drawing.Size(53, 33)
        Me.CmAFIP.TabIndex = 250
        Me.CmAFIP.TabStop = False
        Me.CmAFIP.Text = "Consulta AFIP"
        Me.CmAFIP.UseVisualStyleBackColor = True
        '
        'CmATM
        '
        Me.CmATM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmATM.BackColor = System.Drawing.SystemColors.Control
        Me.CmATM.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmATM.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmATM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmATM.Location = New System.Drawing.Point(555, 109)
        Me.CmATM.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.CmATM.Name = "CmATM"
        Me.CmATM.Size = New System.Drawing.Size(53, 33)
        Me.CmATM.TabIndex = 249
        Me.CmATM.TabStop = False
        Me.CmATM.Text = "Consulta ATM"
        Me.CmATM.UseVisualStyleBackColor = True
        '
        'RetGanancias
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Cancela
        Me.ClientSize = New System.Drawing.Size(616, 418)
        Me.Controls.Add(Me.CmAFIP)
        Me.Controls.Add(Me.CmATM)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.picIcon)
        Me.Controls.Add(Me.TxRetencion)
        Me.Controls.Add(Me.LbSubtotal3)
        Me.Controls.Add(Me.LbSubtotal2)
        Me.Controls.Add(Me.LbSubtotal1)
        Me.Controls.Add(Me.LbRetAnt)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.LbFijo)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Lbtasa)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.LbMinimo)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.LbPagoAnt)
        Me.Controls.Add(Me.Lbretminima)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.Cancela)
        Me.Controls.Add(Me.CheckTipo)
        Me.Controls.Add(Me.ComboGc)
        Me.Controls.Add(Me.Registra)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.LbPagoAct)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 19)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(475, 405)
        Me.Name = "RetGanancias"
        Me.Opacity = 0.99R
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Retención Impuesto a las Ganancias"
        Me.Frame1.ResumeLayout(False)
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents DGVFecha_pago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVNum_op As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVGcias As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVDia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVTipo_compr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVNumero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVNeto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVPagos As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents LbPagoAnt As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopiarTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CortarTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PegarTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EliminarFilaTSM As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Label26 As Label
    Public WithEvents Label17 As Label
    Public WithEvents Label19 As Label
    Public WithEvents Label20 As Label
    Public WithEvents picIcon As PictureBox
    Public WithEvents Button8 As Button
    Public WithEvents Button2 As Button
    Public WithEvents Label16 As Label
    Public WithEvents CmAFIP As Button
    Public WithEvents CmATM As Button
End Class
