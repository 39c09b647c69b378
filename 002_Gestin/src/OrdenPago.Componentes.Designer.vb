Partial Class OrdenPago
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar mediante el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OrdenPago))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Command1 = New System.Windows.Forms.Button()
        Me.CmTodo = New System.Windows.Forms.Button()
        Me.CmRetIB = New System.Windows.Forms.Button()
        Me.CmRetSUSS = New System.Windows.Forms.Button()
        Me.CmRetIVA = New System.Windows.Forms.Button()
        Me.CmRetGc = New System.Windows.Forms.Button()
        Me.Cancela = New System.Windows.Forms.Button()
        Me.Registra = New System.Windows.Forms.Button()
        Me.Command6 = New System.Windows.Forms.Button()
        Me.CmFiltro = New System.Windows.Forms.Button()
        Me.BtContinúa = New System.Windows.Forms.Button()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.TxTotal = New System.Windows.Forms.TextBox()
        Me.LbIB = New System.Windows.Forms.Label()
        Me.LbSUSS = New System.Windows.Forms.Label()
        Me.LbIVA = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Lbvalor = New System.Windows.Forms.Label()
        Me.Lbgcias = New System.Windows.Forms.Label()
        Me.CbImppag = New System.Windows.Forms.ComboBox()
        Me.MaskFecha = New System.Windows.Forms.MaskedTextBox()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.Frame89 = New System.Windows.Forms.Panel()
        Me.DGV89 = New System.Windows.Forms.DataGridView()
        Me.DGV89vto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV89banco = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DGV89valor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV89ingreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopiarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.CortarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.PegarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.EliminarFilaTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.LbTotal89 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Frame88 = New System.Windows.Forms.Panel()
        Me.DGV88 = New System.Windows.Forms.DataGridView()
        Me.DGV88modulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV88dia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV88vto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV88valor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV88detalle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV88garante = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV88ingreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV88baja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV88Op = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.LbTotal88 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Frame90 = New System.Windows.Forms.Panel()
        Me.DGV90 = New System.Windows.Forms.DataGridView()
        Me.DGV90modulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV90dia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgv90vto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV90valor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV90detalle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV90plaza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV90endosante = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV90titular = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV90endosable = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV90ingreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV90OP = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DGV90Op2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV90Id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Lb_90 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.FrameValor = New System.Windows.Forms.Panel()
        Me.MaskValor = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxCambio = New System.Windows.Forms.TextBox()
        Me.FrameObs = New System.Windows.Forms.GroupBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.LbCuit = New System.Windows.Forms.Label()
        Me.Frame1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame89.SuspendLayout()
        CType(Me.DGV89, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Frame88.SuspendLayout()
        CType(Me.DGV88, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame90.SuspendLayout()
        CType(Me.DGV90, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameValor.SuspendLayout()
        Me.FrameObs.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'Command1
        '
        Me.Command1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.CausesValidation = False
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Image = My.Resources.Resources.Acepta
        Me.Command1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Command1.Location = New System.Drawing.Point(611, 1)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(58, 46)
        Me.Command1.TabIndex = 35
        Me.Command1.Text = "Selecciona"
        Me.Command1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Command1, "Pre-selecciona los valores a entregar en la Orden de Pago.")
        Me.Command1.UseVisualStyleBackColor = True
        Me.Command1.Visible = False
        '
        'CmTodo
        '
        Me.CmTodo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmTodo.BackColor = System.Drawing.SystemColors.Control
        Me.CmTodo.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmTodo.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmTodo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmTodo.Image = My.Resources.Resources.SelectAll
        Me.CmTodo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmTodo.Location = New System.Drawing.Point(497, 1)
        Me.CmTodo.Name = "CmTodo"
        Me.CmTodo.Size = New System.Drawing.Size(58, 46)
        Me.CmTodo.TabIndex = 36
        Me.CmTodo.Text = "Marca todo"
        Me.CmTodo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.CmTodo, "Marca o desmarca todos los valores susceptibles de ser seleccionados.")
        Me.CmTodo.UseVisualStyleBackColor = True
        Me.CmTodo.Visible = False
        '
        'CmRetIB
        '
        Me.CmRetIB.BackColor = System.Drawing.SystemColors.Control
        Me.CmRetIB.CausesValidation = False
        Me.CmRetIB.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmRetIB.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmRetIB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmRetIB.Location = New System.Drawing.Point(9, 91)
        Me.CmRetIB.Name = "CmRetIB"
        Me.CmRetIB.Size = New System.Drawing.Size(141, 20)
        Me.CmRetIB.TabIndex = 20
        Me.CmRetIB.TabStop = False
        Me.CmRetIB.Text = "Retención Ingresos Brutos"
        Me.CmRetIB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.CmRetIB, "Calcula la retención de Ingresos Brutos que corresponde al pago.")
        Me.CmRetIB.UseVisualStyleBackColor = True
        '
        'CmRetSUSS
        '
        Me.CmRetSUSS.BackColor = System.Drawing.SystemColors.Control
        Me.CmRetSUSS.CausesValidation = False
        Me.CmRetSUSS.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmRetSUSS.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmRetSUSS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmRetSUSS.Location = New System.Drawing.Point(9, 72)
        Me.CmRetSUSS.Name = "CmRetSUSS"
        Me.CmRetSUSS.Size = New System.Drawing.Size(141, 20)
        Me.CmRetSUSS.TabIndex = 19
        Me.CmRetSUSS.TabStop = False
        Me.CmRetSUSS.Text = "Retención SUSS"
        Me.CmRetSUSS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.CmRetSUSS, "Calcula la retención de SUSS que corresponde al pago.")
        Me.CmRetSUSS.UseVisualStyleBackColor = True
        '
        'CmRetIVA
        '
        Me.CmRetIVA.BackColor = System.Drawing.SystemColors.Control
        Me.CmRetIVA.CausesValidation = False
        Me.CmRetIVA.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmRetIVA.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmRetIVA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmRetIVA.Location = New System.Drawing.Point(9, 53)
        Me.CmRetIVA.Name = "CmRetIVA"
        Me.CmRetIVA.Size = New System.Drawing.Size(141, 20)
        Me.CmRetIVA.TabIndex = 18
        Me.CmRetIVA.TabStop = False
        Me.CmRetIVA.Text = "Retención IVA"
        Me.CmRetIVA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.CmRetIVA, "Calcula la retención de IVA que corresponde al pago.")
        Me.CmRetIVA.UseVisualStyleBackColor = True
        '
        'CmRetGc
        '
        Me.CmRetGc.BackColor = System.Drawing.SystemColors.Control
        Me.CmRetGc.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmRetGc.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmRetGc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmRetGc.Location = New System.Drawing.Point(9, 34)
        Me.CmRetGc.Name = "CmRetGc"
        Me.CmRetGc.Size = New System.Drawing.Size(141, 20)
        Me.CmRetGc.TabIndex = 17
        Me.CmRetGc.TabStop = False
        Me.CmRetGc.Text = "Retención Ganancias"
        Me.CmRetGc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.CmRetGc, "Calcula la retención de Ganancias que corresponde al pago.")
        Me.CmRetGc.UseVisualStyleBackColor = True
        '
        'Cancela
        '
        Me.Cancela.BackColor = System.Drawing.SystemColors.Control
        Me.Cancela.CausesValidation = False
        Me.Cancela.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cancela.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancela.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancela.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cancela.Image = My.Resources.Resources.Cancela
        Me.Cancela.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cancela.Location = New System.Drawing.Point(301, 53)
        Me.Cancela.Name = "Cancela"
        Me.Cancela.Size = New System.Drawing.Size(53, 46)
        Me.Cancela.TabIndex = 16
        Me.Cancela.Text = "Cancela"
        Me.Cancela.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Cancela, "Cancela la Orden de Pago.")
        Me.Cancela.UseVisualStyleBackColor = True
        '
        'Registra
        '
        Me.Registra.BackColor = System.Drawing.SystemColors.Control
        Me.Registra.Cursor = System.Windows.Forms.Cursors.Default
        Me.Registra.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Registra.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Registra.Image = My.Resources.Resources.Acepta
        Me.Registra.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Registra.Location = New System.Drawing.Point(301, 8)
        Me.Registra.Name = "Registra"
        Me.Registra.Size = New System.Drawing.Size(53, 46)
        Me.Registra.TabIndex = 14
        Me.Registra.Text = "Registra"
        Me.Registra.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Registra, "Registra la Orden de Pago.")
        Me.Registra.UseVisualStyleBackColor = True
        '
        'Command6
        '
        Me.Command6.BackColor = System.Drawing.SystemColors.Control
        Me.Command6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command6.Image = My.Resources.Resources.Nodedad
        Me.Command6.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Command6.Location = New System.Drawing.Point(301, 98)
        Me.Command6.Name = "Command6"
        Me.Command6.Size = New System.Drawing.Size(53, 46)
        Me.Command6.TabIndex = 0
        Me.Command6.TabStop = False
        Me.Command6.Text = "Consulta"
        Me.Command6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Command6, "La operación ingresada requiere la consulta de la" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "condición del proveedor" &
        " en la página de la AFIP.")
        Me.Command6.UseVisualStyleBackColor = True
        '
        'CmFiltro
        '
        Me.CmFiltro.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmFiltro.BackColor = System.Drawing.SystemColors.Control
        Me.CmFiltro.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmFiltro.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmFiltro.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmFiltro.Image = My.Resources.Resources.Filtrar
        Me.CmFiltro.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmFiltro.Location = New System.Drawing.Point(554, 1)
        Me.CmFiltro.Name = "CmFiltro"
        Me.CmFiltro.Size = New System.Drawing.Size(58, 46)
        Me.CmFiltro.TabIndex = 47
        Me.CmFiltro.Text = "Filtrar"
        Me.CmFiltro.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.CmFiltro, "Filtro de datos.")
        Me.CmFiltro.UseVisualStyleBackColor = True
        Me.CmFiltro.Visible = False
        '
        'BtContinúa
        '
        Me.BtContinúa.BackColor = System.Drawing.SystemColors.Control
        Me.BtContinúa.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtContinúa.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtContinúa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtContinúa.Image = My.Resources.Resources.Agregar
        Me.BtContinúa.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtContinúa.Location = New System.Drawing.Point(301, 143)
        Me.BtContinúa.Name = "BtContinúa"
        Me.BtContinúa.Size = New System.Drawing.Size(53, 46)
        Me.BtContinúa.TabIndex = 49
        Me.BtContinúa.Text = "Agrega"
        Me.BtContinúa.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.BtContinúa, "Permite continuar con la registración de una Orden de Pago, incorporando nuevos v" &
        "alores y/o conceptos a la misma.")
        Me.BtContinúa.UseVisualStyleBackColor = True
        Me.BtContinúa.Visible = False
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(194, 185)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(36, 17)
        Me.Label26.TabIndex = 72
        Me.Label26.Text = "T.C.:"
        Me.ToolTip1.SetToolTip(Me.Label26, "Tipo de cambio.")
        Me.Label26.Visible = False
        '
        'Text1
        '
        Me.Text1.AcceptsReturn = True
        Me.Text1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text1.BackColor = System.Drawing.SystemColors.Window
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.Location = New System.Drawing.Point(0, 14)
        Me.Text1.MaxLength = 0
        Me.Text1.Multiline = True
        Me.Text1.Name = "Text1"
        Me.Text1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Text1.Size = New System.Drawing.Size(290, 171)
        Me.Text1.TabIndex = 73
        Me.Text1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Text1, "Inserte aquí las observaciones que correspondan al pago que se está efectuando.")
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.TxTotal)
        Me.Frame1.Controls.Add(Me.LbIB)
        Me.Frame1.Controls.Add(Me.CmRetIB)
        Me.Frame1.Controls.Add(Me.CmRetSUSS)
        Me.Frame1.Controls.Add(Me.CmRetIVA)
        Me.Frame1.Controls.Add(Me.CmRetGc)
        Me.Frame1.Controls.Add(Me.LbSUSS)
        Me.Frame1.Controls.Add(Me.LbIVA)
        Me.Frame1.Controls.Add(Me.Label12)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.Lbvalor)
        Me.Frame1.Controls.Add(Me.Lbgcias)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 3)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.Size = New System.Drawing.Size(281, 137)
        Me.Frame1.TabIndex = 10
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Detalle del pago "
        '
        'TxTotal
        '
        Me.TxTotal.AcceptsReturn = True
        Me.TxTotal.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.TxTotal.BackColor = System.Drawing.SystemColors.Control
        Me.TxTotal.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxTotal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxTotal.Location = New System.Drawing.Point(170, 110)
        Me.TxTotal.MaxLength = 0
        Me.TxTotal.Name = "TxTotal"
        Me.TxTotal.ReadOnly = True
        Me.TxTotal.Size = New System.Drawing.Size(85, 18)
        Me.TxTotal.TabIndex = 81
        Me.TxTotal.TabStop = False
        Me.TxTotal.Text = "0.00"
        Me.TxTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbIB
        '
        Me.LbIB.BackColor = System.Drawing.SystemColors.Control
        Me.LbIB.Cursor = System.Windows.Forms.Cursors.Default
        Me.LbIB.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbIB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbIB.Location = New System.Drawing.Point(176, 93)
        Me.LbIB.Name = "LbIB"
        Me.LbIB.Size = New System.Drawing.Size(80, 12)
        Me.LbIB.TabIndex = 11
        Me.LbIB.Text = "0.00"
        Me.LbIB.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LbSUSS
        '
        Me.LbSUSS.BackColor = System.Drawing.SystemColors.Control
        Me.LbSUSS.Cursor = System.Windows.Forms.Cursors.Default
        Me.LbSUSS.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbSUSS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbSUSS.Location = New System.Drawing.Point(176, 74)
        Me.LbSUSS.Name = "LbSUSS"
        Me.LbSUSS.Size = New System.Drawing.Size(80, 17)
        Me.LbSUSS.TabIndex = 54
        Me.LbSUSS.Text = "0.00"
        Me.LbSUSS.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LbIVA
        '
        Me.LbIVA.BackColor = System.Drawing.SystemColors.Control
        Me.LbIVA.Cursor = System.Windows.Forms.Cursors.Default
        Me.LbIVA.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbIVA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbIVA.Location = New System.Drawing.Point(176, 55)
        Me.LbIVA.Name = "LbIVA"
        Me.LbIVA.Size = New System.Drawing.Size(80, 17)
        Me.LbIVA.TabIndex = 31
        Me.LbIVA.Text = "0.00"
        Me.LbIVA.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(6, 115)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(121, 17)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "TOTAL DEL PAGO:"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(6, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(158, 17)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Importe de valores entregados:"
        '
        'Lbvalor
        '
        Me.Lbvalor.BackColor = System.Drawing.SystemColors.Control
        Me.Lbvalor.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbvalor.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbvalor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbvalor.Location = New System.Drawing.Point(176, 18)
        Me.Lbvalor.Name = "Lbvalor"
        Me.Lbvalor.Size = New System.Drawing.Size(80, 17)
        Me.Lbvalor.TabIndex = 13
        Me.Lbvalor.Text = "0.00"
        Me.Lbvalor.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Lbgcias
        '
        Me.Lbgcias.BackColor = System.Drawing.SystemColors.Control
        Me.Lbgcias.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbgcias.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbgcias.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbgcias.Location = New System.Drawing.Point(176, 36)
        Me.Lbgcias.Name = "Lbgcias"
        Me.Lbgcias.Size = New System.Drawing.Size(80, 17)
        Me.Lbgcias.TabIndex = 12
        Me.Lbgcias.Text = "0.00"
        Me.Lbgcias.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CbImppag
        '
        Me.CbImppag.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CbImppag.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbImppag.BackColor = System.Drawing.SystemColors.Window
        Me.CbImppag.Cursor = System.Windows.Forms.Cursors.Default
        Me.CbImppag.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbImppag.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CbImppag.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CbImppag.Location = New System.Drawing.Point(88, 164)
        Me.CbImppag.Name = "CbImppag"
        Me.CbImppag.Size = New System.Drawing.Size(201, 20)
        Me.CbImppag.TabIndex = 2
        '
        'MaskFecha
        '
        Me.MaskFecha.AllowPromptAsInput = False
        Me.MaskFecha.Location = New System.Drawing.Point(88, 146)
        Me.MaskFecha.Mask = "99/99/9999"
        Me.MaskFecha.Name = "MaskFecha"
        Me.MaskFecha.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.MaskFecha.Size = New System.Drawing.Size(67, 18)
        Me.MaskFecha.TabIndex = 1
        '
        'Frame3
        '
        Me.Frame3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.RichTextBox2)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Frame3.Location = New System.Drawing.Point(372, 3)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.Size = New System.Drawing.Size(289, 97)
        Me.Frame3.TabIndex = 46
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "MUY IMPORTANTE:"
        Me.Frame3.Visible = False
        '
        'RichTextBox2
        '
        Me.RichTextBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox2.BackColor = System.Drawing.SystemColors.Control
        Me.RichTextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox2.Location = New System.Drawing.Point(6, 16)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.Size = New System.Drawing.Size(285, 78)
        Me.RichTextBox2.TabIndex = 55
        Me.RichTextBox2.TabStop = False
        Me.RichTextBox2.Text = resources.GetString("RichTextBox2.Text")
        '
        'Frame2
        '
        Me.Frame2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.RichTextBox1)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Frame2.Location = New System.Drawing.Point(372, 3)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.Size = New System.Drawing.Size(290, 97)
        Me.Frame2.TabIndex = 38
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Importante: "
        Me.Frame2.Visible = False
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox1.Location = New System.Drawing.Point(6, 16)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(283, 77)
        Me.RichTextBox1.TabIndex = 54
        Me.RichTextBox1.TabStop = False
        Me.RichTextBox1.Text = resources.GetString("RichTextBox1.Text")
        '
        'Frame89
        '
        Me.Frame89.BackColor = System.Drawing.SystemColors.Control
        Me.Frame89.Controls.Add(Me.DGV89)
        Me.Frame89.Controls.Add(Me.LbTotal89)
        Me.Frame89.Controls.Add(Me.Label7)
        Me.Frame89.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame89.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame89.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame89.Location = New System.Drawing.Point(-1, 185)
        Me.Frame89.Name = "Frame89"
        Me.Frame89.Size = New System.Drawing.Size(381, 260)
        Me.Frame89.TabIndex = 3
        Me.Frame89.Text = "Frame2"
        Me.Frame89.Visible = False
        '
        'DGV89
        '
        Me.DGV89.AllowUserToOrderColumns = True
        Me.DGV89.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.DGV89.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV89.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV89.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGV89.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.DGV89.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV89.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DGV89.ColumnHeadersHeight = 19
        Me.DGV89.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGV89.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV89vto, Me.DGV89banco, Me.DGV89valor, Me.DGV89ingreso})
        Me.DGV89.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGV89.Location = New System.Drawing.Point(0, 16)
        Me.DGV89.Name = "DGV89"
        Me.DGV89.RowHeadersWidth = 24
        Me.DGV89.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGV89.RowTemplate.Height = 17
        Me.DGV89.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGV89.Size = New System.Drawing.Size(373, 228)
        Me.DGV89.TabIndex = 3
        '
        'DGV89vto
        '
        Me.DGV89vto.DataPropertyName = "baja"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Format = "d"
        Me.DGV89vto.DefaultCellStyle = DataGridViewCellStyle4
        Me.DGV89vto.HeaderText = "Vto."
        Me.DGV89vto.MaxInputLength = 10
        Me.DGV89vto.Name = "DGV89Vto"
        Me.DGV89vto.Width = 55
        '
        'DGV89banco
        '
        Me.DGV89banco.DataPropertyName = "banco"
        Me.DGV89banco.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DGV89banco.HeaderText = "Banco girado"
        Me.DGV89banco.Name = "DGV89banco"
        Me.DGV89banco.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV89banco.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DGV89banco.Width = 173
        '
        'DGV89valor
        '
        Me.DGV89valor.DataPropertyName = "valor"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGV89valor.DefaultCellStyle = DataGridViewCellStyle8
        Me.DGV89valor.HeaderText = "Nº valor"
        Me.DGV89valor.MaxInputLength = 8
        Me.DGV89valor.Name = "DGV89Valor"
        Me.DGV89valor.Width = 55
        '
        'DGV89ingreso
        '
        Me.DGV89ingreso.DataPropertyName = "ingreso"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "F2"
        Me.DGV89ingreso.DefaultCellStyle = DataGridViewCellStyle6
        Me.DGV89ingreso.HeaderText = "Importe"
        Me.DGV89ingreso.Name = "DGV89ingreso"
        Me.DGV89ingreso.Width = 70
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
        'LbTotal89
        '
        Me.LbTotal89.AcceptsReturn = True
        Me.LbTotal89.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LbTotal89.BackColor = System.Drawing.SystemColors.Control
        Me.LbTotal89.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LbTotal89.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbTotal89.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LbTotal89.Location = New System.Drawing.Point(272, 242)
        Me.LbTotal89.MaxLength = 0
        Me.LbTotal89.Name = "LbTotal89"
        Me.LbTotal89.ReadOnly = True
        Me.LbTotal89.Size = New System.Drawing.Size(75, 18)
        Me.LbTotal89.TabIndex = 57
        Me.LbTotal89.TabStop = False
        Me.LbTotal89.Text = "0,00"
        Me.LbTotal89.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(6, 1)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(249, 13)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "Detalle de los valores que se entregan:"
        '
        'Frame88
        '
        Me.Frame88.BackColor = System.Drawing.SystemColors.Control
        Me.Frame88.Controls.Add(Me.DGV88)
        Me.Frame88.Controls.Add(Me.LbTotal88)
        Me.Frame88.Controls.Add(Me.Label9)
        Me.Frame88.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame88.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame88.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame88.Location = New System.Drawing.Point(-1, 185)
        Me.Frame88.Name = "Frame88"
        Me.Frame88.Size = New System.Drawing.Size(381, 260)
        Me.Frame88.TabIndex = 3
        Me.Frame88.Text = "Frame2"
        Me.Frame88.Visible = False
        '
        'DGV88
        '
        Me.DGV88.AllowUserToOrderColumns = True
        Me.DGV88.AllowUserToResizeRows = False
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.ControlLight
        Me.DGV88.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle12
        Me.DGV88.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV88.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGV88.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.DGV88.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV88.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.DGV88.ColumnHeadersHeight = 19
        Me.DGV88.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGV88.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV88modulo, Me.DGV88dia, Me.DGV88vto, Me.DGV88valor, Me.DGV88detalle, Me.DGV88garante, Me.DGV88ingreso, Me.DGV88baja, Me.DGV88Op})
        Me.DGV88.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGV88.Location = New System.Drawing.Point(0, 16)
        Me.DGV88.Name = "DGV88"
        Me.DGV88.RowHeadersWidth = 24
        Me.DGV88.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGV88.RowTemplate.Height = 17
        Me.DGV88.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGV88.Size = New System.Drawing.Size(373, 228)
        Me.DGV88.TabIndex = 3
        '
        'DGV88modulo
        '
        Me.DGV88modulo.DataPropertyName = "modulo"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGV88modulo.DefaultCellStyle = DataGridViewCellStyle14
        Me.DGV88modulo.HeaderText = "Módulo"
        Me.DGV88modulo.Name = "DGV88Modulo"
        Me.DGV88modulo.Visible = False
        Me.DGV88modulo.Width = 55
        '
        'DGV88dia
        '
        Me.DGV88dia.DataPropertyName = "dia"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.Format = "d"
        Me.DGV88dia.DefaultCellStyle = DataGridViewCellStyle7
        Me.DGV88dia.HeaderText = "Entregado"
        Me.DGV88dia.Name = "DGV88Dia"
        Me.DGV88dia.Visible = False
        Me.DGV88dia.Width = 55
        '
        'DGV88vto
        '
        Me.DGV88vto.DataPropertyName = "vto"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.Format = "d"
        Me.DGV88vto.DefaultCellStyle = DataGridViewCellStyle9
        Me.DGV88vto.HeaderText = "Vto."
        Me.DGV88vto.MaxInputLength = 10
        Me.DGV88vto.Name = "DGV88Vto"
        Me.DGV88vto.Width = 55
        '
        'DGV88valor
        '
        Me.DGV88valor.DataPropertyName = "valor"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGV88valor.DefaultCellStyle = DataGridViewCellStyle10
        Me.DGV88valor.HeaderText = "Nº valor"
        Me.DGV88valor.MaxInputLength = 8
        Me.DGV88valor.Name = "DGV88Valor"
        Me.DGV88valor.Width = 55
        '
        'DGV88detalle
        '
        Me.DGV88detalle.DataPropertyName = "detalle"
        Me.DGV88detalle.HeaderText = "Descripción"
        Me.DGV88detalle.MaxInputLength = 100
        Me.DGV88detalle.Name = "DGV88Detalle"
        Me.DGV88detalle.Visible = False
        Me.DGV88detalle.Width = 200
        '
        'DGV88garante
        '
        Me.DGV88garante.DataPropertyName = "garante"
        Me.DGV88garante.HeaderText = "Garante"
        Me.DGV88garante.MaxInputLength = 28
        Me.DGV88garante.Name = "DGV88garante"
        Me.DGV88garante.Width = 173
        '
        'DGV88ingreso
        '
        Me.DGV88ingreso.DataPropertyName = "ingreso"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "F2"
        Me.DGV88ingreso.DefaultCellStyle = DataGridViewCellStyle11
        Me.DGV88ingreso.HeaderText = "Importe"
        Me.DGV88ingreso.Name = "DGV88ingreso"
        Me.DGV88ingreso.Width = 70
        '
        'DGV88baja
        '
        Me.DGV88baja.DataPropertyName = "baja"
        Me.DGV88baja.HeaderText = "Cancelado"
        Me.DGV88baja.Name = "DGV88baja"
        Me.DGV88baja.Visible = False
        Me.DGV88baja.Width = 56
        '
        'DGV88Op
        '
        Me.DGV88Op.DataPropertyName = "op"
        Me.DGV88Op.FalseValue = "0"
        Me.DGV88Op.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DGV88Op.HeaderText = ""
        Me.DGV88Op.Name = "DGV88OP"
        Me.DGV88Op.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV88Op.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DGV88Op.TrueValue = "1"
        Me.DGV88Op.Visible = False
        Me.DGV88Op.Width = 30
        '
        'LbTotal88
        '
        Me.LbTotal88.AcceptsReturn = True
        Me.LbTotal88.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LbTotal88.BackColor = System.Drawing.SystemColors.Control
        Me.LbTotal88.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LbTotal88.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbTotal88.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LbTotal88.Location = New System.Drawing.Point(257, 242)
        Me.LbTotal88.MaxLength = 0
        Me.LbTotal88.Name = "LbTotal88"
        Me.LbTotal88.ReadOnly = True
        Me.LbTotal88.Size = New System.Drawing.Size(75, 18)
        Me.LbTotal88.TabIndex = 57
        Me.LbTotal88.TabStop = False
        Me.LbTotal88.Text = "0,00"
        Me.LbTotal88.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(6, 1)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(249, 13)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "Detalle de los valores que se entregan:"
        '
        'Frame90
        '
        Me.Frame90.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Frame90.BackColor = System.Drawing.SystemColors.Control
        Me.Frame90.Controls.Add(Me.DGV90)
        Me.Frame90.Controls.Add(Me.Lb_90)
        Me.Frame90.Controls.Add(Me.Label8)
        Me.Frame90.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame90.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame90.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame90.Location = New System.Drawing.Point(-1, 185)
        Me.Frame90.Name = "Frame90"
        Me.Frame90.Size = New System.Drawing.Size(669, 260)
        Me.Frame90.TabIndex = 3
        Me.Frame90.Text = "Frame2"
        Me.Frame90.Visible = False
        '
        'DGV90
        '
        Me.DGV90.AllowUserToAddRows = False
        Me.DGV90.AllowUserToDeleteRows = False
        Me.DGV90.AllowUserToOrderColumns = True
        Me.DGV90.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.DGV90.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.DGV90.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV90.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGV90.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.DGV90.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV90.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.DGV90.ColumnHeadersHeight = 19
        Me.DGV90.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGV90.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV90modulo, Me.DGV90dia, Me.dgv90vto, Me.DGV90valor, Me.DGV90detalle, Me.DGV90plaza, Me.DGV90endosante, Me.DGV90titular, Me.DGV90endosable, Me.DGV90ingreso, Me.DGV90OP, Me.DGV90Op2, Me.DGV90Id})
        Me.DGV90.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGV90.Location = New System.Drawing.Point(0, 16)
        Me.DGV90.Name = "DGV90"
        Me.DGV90.RowHeadersVisible = False
        Me.DGV90.RowHeadersWidth = 25
        Me.DGV90.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGV90.RowTemplate.Height = 15
        Me.DGV90.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGV90.Size = New System.Drawing.Size(669, 226)
        Me.DGV90.StandardTab = True
        Me.DGV90.TabIndex = 3
        '
        'DGV90modulo
        '
        Me.DGV90modulo.DataPropertyName = "modulo"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGV90modulo.DefaultCellStyle = DataGridViewCellStyle15
        Me.DGV90modulo.HeaderText = "Módulo"
        Me.DGV90modulo.Name = "DGV90Modulo"
        Me.DGV90modulo.ReadOnly = True
        Me.DGV90modulo.Width = 43
        '
        'DGV90dia
        '
        Me.DGV90dia.DataPropertyName = "dia"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.Format = "d"
        Me.DGV90dia.DefaultCellStyle = DataGridViewCellStyle16
        Me.DGV90dia.HeaderText = "Recepción"
        Me.DGV90dia.Name = "DGV90Dia"
        Me.DGV90dia.ReadOnly = True
        Me.DGV90dia.Width = 54
        '
        'dgv90vto
        '
        Me.dgv90vto.DataPropertyName = "vto"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.Format = "d"
        Me.dgv90vto.DefaultCellStyle = DataGridViewCellStyle17
        Me.dgv90vto.HeaderText = "Vencimiento"
        Me.dgv90vto.Name = "dgv90vto"
        Me.dgv90vto.ReadOnly = True
        Me.dgv90vto.Width = 58
        '
        'DGV90valor
        '
        Me.DGV90valor.DataPropertyName = "valor"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.Format = "F0"
        Me.DGV90valor.DefaultCellStyle = DataGridViewCellStyle18
        Me.DGV90valor.HeaderText = "Nº valor"
        Me.DGV90valor.Name = "DGV90Valor"
        Me.DGV90valor.ReadOnly = True
        Me.DGV90valor.Width = 47
        '
        'DGV90detalle
        '
        Me.DGV90detalle.DataPropertyName = "detalle"
        Me.DGV90detalle.HeaderText = "Descripción"
        Me.DGV90detalle.Name = "DGV90detalle"
        Me.DGV90detalle.ReadOnly = True
        Me.DGV90detalle.Width = 85
        '
        'DGV90plaza
        '
        Me.DGV90plaza.DataPropertyName = "plaza"
        Me.DGV90plaza.HeaderText = "Plaza"
        Me.DGV90plaza.Name = "DGV90plaza"
        Me.DGV90plaza.ReadOnly = True
        Me.DGV90plaza.Width = 85
        '
        'DGV90endosante
        '
        Me.DGV90endosante.DataPropertyName = "endosante"
        Me.DGV90endosante.HeaderText = "Recibido de"
        Me.DGV90endosante.Name = "DGV90endosante"
        Me.DGV90endosante.ReadOnly = True
        Me.DGV90endosante.Width = 85
        '
        'DGV90titular
        '
        Me.DGV90titular.DataPropertyName = "titular"
        Me.DGV90titular.HeaderText = "Titular"
        Me.DGV90titular.Name = "DGV90titular"
        Me.DGV90titular.ReadOnly = True
        Me.DGV90titular.Width = 85
        '
        'DGV90endosable
        '
        Me.DGV90endosable.DataPropertyName = "endosable"
        Me.DGV90endosable.HeaderText = "Eº"
        Me.DGV90endosable.Name = "DGV90endosable"
        Me.DGV90endosable.ReadOnly = True
        Me.DGV90endosable.Width = 17
        '
        'DGV90ingreso
        '
        Me.DGV90ingreso.DataPropertyName = "ingreso"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "F2"
        Me.DGV90ingreso.DefaultCellStyle = DataGridViewCellStyle19
        Me.DGV90ingreso.HeaderText = "Importe"
        Me.DGV90ingreso.Name = "DGV90ingreso"
        Me.DGV90ingreso.ReadOnly = True
        Me.DGV90ingreso.Width = 60
        '
        'DGV90OP
        '
        Me.DGV90OP.DataPropertyName = "op"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle20.NullValue = False
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.Color.LimeGreen
        Me.DGV90OP.DefaultCellStyle = DataGridViewCellStyle20
        Me.DGV90OP.FalseValue = ""
        Me.DGV90OP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DGV90OP.HeaderText = "Entr."
        Me.DGV90OP.Name = "DGV90OP"
        Me.DGV90OP.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DGV90OP.TrueValue = "1"
        Me.DGV90OP.Width = 30
        '
        'DGV90Op2
        '
        Me.DGV90Op2.DataPropertyName = "Op"
        Me.DGV90Op2.HeaderText = "Entregado"
        Me.DGV90Op2.Name = "DGV90Op2"
        Me.DGV90Op2.Visible = False
        Me.DGV90Op2.Width = 90
        '
        'DGV90Id
        '
        Me.DGV90Id.DataPropertyName = "Id"
        Me.DGV90Id.HeaderText = "Id"
        Me.DGV90Id.Name = "DGV90Id"
        Me.DGV90Id.Visible = False
        '
        'Lb_90
        '
        Me.Lb_90.AcceptsReturn = True
        Me.Lb_90.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lb_90.BackColor = System.Drawing.SystemColors.Control
        Me.Lb_90.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lb_90.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb_90.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb_90.Location = New System.Drawing.Point(554, 242)
        Me.Lb_90.MaxLength = 0
        Me.Lb_90.Name = "Lb_90"
        Me.Lb_90.ReadOnly = True
        Me.Lb_90.Size = New System.Drawing.Size(75, 18)
        Me.Lb_90.TabIndex = 56
        Me.Lb_90.TabStop = False
        Me.Lb_90.Text = "0,00"
        Me.Lb_90.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(6, 1)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(249, 13)
        Me.Label8.TabIndex = 28
        Me.Label8.Text = "Detalle de los valores que se entregan:"
        '
        'FrameValor
        '
        Me.FrameValor.BackColor = System.Drawing.SystemColors.Control
        Me.FrameValor.Controls.Add(Me.MaskValor)
        Me.FrameValor.Controls.Add(Me.Label1)
        Me.FrameValor.Cursor = System.Windows.Forms.Cursors.Default
        Me.FrameValor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameValor.Location = New System.Drawing.Point(7, 183)
        Me.FrameValor.Name = "FrameValor"
        Me.FrameValor.Size = New System.Drawing.Size(147, 21)
        Me.FrameValor.TabIndex = 3
        Me.FrameValor.Text = "Frame2"
        '
        'MaskValor
        '
        Me.MaskValor.AllowPromptAsInput = False
        Me.MaskValor.Location = New System.Drawing.Point(80, 0)
        Me.MaskValor.Mask = "########"
        Me.MaskValor.Name = "MaskValor"
        Me.MaskValor.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.MaskValor.Size = New System.Drawing.Size(67, 18)
        Me.MaskValor.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(-2, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 17)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Nº de valor:"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(5, 167)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 17)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Forma de pago:"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(5, 149)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(83, 17)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Fecha de pago:"
        '
        'TxCambio
        '
        Me.TxCambio.AcceptsReturn = True
        Me.TxCambio.BackColor = System.Drawing.SystemColors.Window
        Me.TxCambio.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxCambio.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxCambio.Location = New System.Drawing.Point(222, 183)
        Me.TxCambio.MaxLength = 0
        Me.TxCambio.Name = "TxCambio"
        Me.TxCambio.Size = New System.Drawing.Size(67, 18)
        Me.TxCambio.TabIndex = 4
        Me.TxCambio.Text = "0.00"
        Me.TxCambio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxCambio.Visible = False
        '
        'FrameObs
        '
        Me.FrameObs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FrameObs.Controls.Add(Me.Text1)
        Me.FrameObs.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameObs.Location = New System.Drawing.Point(372, 3)
        Me.FrameObs.Name = "FrameObs"
        Me.FrameObs.Size = New System.Drawing.Size(290, 185)
        Me.FrameObs.TabIndex = 74
        Me.FrameObs.TabStop = False
        Me.FrameObs.Text = "Observaciones "
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'LbCuit
        '
        Me.LbCuit.BackColor = System.Drawing.SystemColors.Control
        Me.LbCuit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LbCuit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbCuit.Location = New System.Drawing.Point(222, 149)
        Me.LbCuit.Name = "LbCuit"
        Me.LbCuit.Size = New System.Drawing.Size(67, 15)
        Me.LbCuit.TabIndex = 45
        Me.LbCuit.Text = "30-00000000-0"
        Me.LbCuit.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'OrdenPago
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Cancela
        Me.ClientSize = New System.Drawing.Size(669, 446)
        Me.Controls.Add(Me.LbCuit)
        Me.Controls.Add(Me.FrameObs)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.TxCambio)
        Me.Controls.Add(Me.FrameValor)
        Me.Controls.Add(Me.MaskFecha)
        Me.Controls.Add(Me.CbImppag)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.BtContinúa)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Frame90)
        Me.Controls.Add(Me.Frame88)
        Me.Controls.Add(Me.Frame89)
        Me.Controls.Add(Me.CmFiltro)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.CmTodo)
        Me.Controls.Add(Me.Command6)
        Me.Controls.Add(Me.Registra)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Cancela)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(56, 92)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OrdenPago"
        Me.Opacity = 0.99R
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Form1"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame89.ResumeLayout(False)
        Me.Frame89.PerformLayout()
        CType(Me.DGV89, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Frame88.ResumeLayout(False)
        Me.Frame88.PerformLayout()
        CType(Me.DGV88, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame90.ResumeLayout(False)
        Me.Frame90.PerformLayout()
        CType(Me.DGV90, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameValor.ResumeLayout(False)
        Me.FrameValor.PerformLayout()
        Me.FrameObs.ResumeLayout(False)
        Me.FrameObs.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
