Partial Class Conciliación
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Conciliación))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle75 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle76 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle77 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LbConDferencia = New System.Windows.Forms.TextBox()
        Me.Conciliar = New System.Windows.Forms.Button()
        Me.Modificar = New System.Windows.Forms.Button()
        Me.ChOcultaRef = New System.Windows.Forms.CheckBox()
        Me.TxDif = New System.Windows.Forms.TextBox()
        Me.TxDifT = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Cerrar = New System.Windows.Forms.Button()
        Me.SSMovimfondos = New Dotnetrix.Controls.TabControl()
        Me._SSMovimfondos_TabPage0 = New System.Windows.Forms.TabPage()
        Me.PicLoading = New System.Windows.Forms.PictureBox()
        Me.DGVResC = New System.Windows.Forms.DataGridView()
        Me.DGVCFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVCVto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVResCModulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVResCDetalle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVCDebe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVCHaber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVCSaldo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVResCCuit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVResCSubdiario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Orden = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Obs = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Op = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopiarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.CortarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.PegarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.EliminarFilaTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.Lbcuenta = New System.Windows.Forms.Label()
        Me.Lb1_2 = New System.Windows.Forms.TextBox()
        Me.Lb1_1 = New System.Windows.Forms.TextBox()
        Me.Lb1_0 = New System.Windows.Forms.TextBox()
        Me._SSMovimfondos_TabPage1 = New System.Windows.Forms.TabPage()
        Me.DGVExt = New System.Windows.Forms.DataGridView()
        Me.Detalle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVExtDebe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVExtHaber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVExtFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVExtBanco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVExtID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.TxExtSaldoExtIni = New System.Windows.Forms.TextBox()
        Me.LbExtSaldoExtFin = New System.Windows.Forms.TextBox()
        Me.Lbcuenta1 = New System.Windows.Forms.Label()
        Me.LbSaldoBancoFinal = New System.Windows.Forms.Label()
        Me.LbSaldoBancoInicial = New System.Windows.Forms.Label()
        Me._SSMovimfondos_TabPage2 = New System.Windows.Forms.TabPage()
        Me.LbDifT = New System.Windows.Forms.Label()
        Me.LbDif = New System.Windows.Forms.Label()
        Me.Lbcuenta3 = New System.Windows.Forms.Label()
        Me.DGVConc = New System.Windows.Forms.DataGridView()
        Me.DGVCFecha1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVCDia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVCDetalle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVCPL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVCPE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVCReferencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVCStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVCBanco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BindingSource2 = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.LbConSaldoExt = New System.Windows.Forms.TextBox()
        Me.LbConSaldoBanco = New System.Windows.Forms.TextBox()
        Me.StB = New System.Windows.Forms.StatusStrip()
        Me._StB_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StB_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StB_Panel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Tlb = New System.Windows.Forms.ToolStrip()
        Me._Tlb_Info = New System.Windows.Forms.ToolStripSplitButton()
        Me._Tlb_Info0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._Tlb_Info1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tlb_Filtro = New System.Windows.Forms.ToolStripButton()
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
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tlb_Herramientas = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ChTodos = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChAgrupado = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChDiferidos = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChMonedaE = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tlb_Link = New System.Windows.Forms.ToolStripButton()
        Me._Tlb_Button10 = New System.Windows.Forms.ToolStripSeparator()
        Me.DbCuentas = New System.Windows.Forms.ToolStripComboBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSMovimfondos.SuspendLayout()
        Me._SSMovimfondos_TabPage0.SuspendLayout()
        CType(Me.PicLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGVResC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me._SSMovimfondos_TabPage1.SuspendLayout()
        CType(Me.DGVExt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._SSMovimfondos_TabPage2.SuspendLayout()
        CType(Me.DGVConc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StB.SuspendLayout()
        Me.Tlb.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'LbConDferencia
        '
        Me.LbConDferencia.AcceptsReturn = True
        Me.LbConDferencia.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LbConDferencia.BackColor = System.Drawing.SystemColors.Control
        Me.LbConDferencia.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LbConDferencia.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbConDferencia.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LbConDferencia.Location = New System.Drawing.Point(410, 332)
        Me.LbConDferencia.MaxLength = 0
        Me.LbConDferencia.Name = "LbConDferencia"
        Me.LbConDferencia.ReadOnly = True
        Me.LbConDferencia.Size = New System.Drawing.Size(97, 18)
        Me.LbConDferencia.TabIndex = 30
        Me.LbConDferencia.TabStop = False
        Me.LbConDferencia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.LbConDferencia, "Debe ser cero. Un monto positivo o negativo indica" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "fallas en el proceso de conciliación. Se debe re-" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "conciliar, o verificar la diferencia inicial en la conciliación.")
        '
        'Conciliar
        '
        Me.Conciliar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Conciliar.BackColor = System.Drawing.SystemColors.Control
        Me.Conciliar.Cursor = System.Windows.Forms.Cursors.Default
        Me.Conciliar.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Conciliar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Conciliar.Image = My.Resources.Resources.Conciliar
        Me.Conciliar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Conciliar.Location = New System.Drawing.Point(510, 40)
        Me.Conciliar.Name = "Conciliar"
        Me.Conciliar.Size = New System.Drawing.Size(53, 46)
        Me.Conciliar.TabIndex = 22
        Me.Conciliar.Text = "Conciliar"
        Me.Conciliar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Conciliar, "Cruza los movimientos registrados en su sistema con" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "los informados por el extracto bancario, informando" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "en la grilla las partidas que no han podido ser cruzadas.")
        Me.Conciliar.UseVisualStyleBackColor = True
        '
        'Modificar
        '
        Me.Modificar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Modificar.BackColor = System.Drawing.SystemColors.Control
        Me.Modificar.Cursor = System.Windows.Forms.Cursors.Default
        Me.Modificar.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Modificar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Modificar.Image = My.Resources.Resources.Conciliar2
        Me.Modificar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Modificar.Location = New System.Drawing.Point(510, 287)
        Me.Modificar.Name = "Modificar"
        Me.Modificar.Size = New System.Drawing.Size(53, 46)
        Me.Modificar.TabIndex = 23
        Me.Modificar.Text = "Modificar"
        Me.Modificar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Modificar, "Permite introducir ajustes avanzados en una" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "conciliación. Se requiere una clave para el uso" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "de esta opción.")
        Me.Modificar.UseVisualStyleBackColor = True
        '
        'ChOcultaRef
        '
        Me.ChOcultaRef.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChOcultaRef.Appearance = System.Windows.Forms.Appearance.Button
        Me.ChOcultaRef.Checked = True
        Me.ChOcultaRef.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChOcultaRef.Image = My.Resources.Resources.Row_
        Me.ChOcultaRef.Location = New System.Drawing.Point(510, 85)
        Me.ChOcultaRef.Name = "ChOcultaRef"
        Me.ChOcultaRef.Size = New System.Drawing.Size(53, 24)
        Me.ChOcultaRef.TabIndex = 47
        Me.ChOcultaRef.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.ChOcultaRef, "Muestra u oculta las filas que contienen un tilde o una referencia a otra partida" &
        ".")
        Me.ChOcultaRef.UseVisualStyleBackColor = True
        '
        'TxDif
        '
        Me.TxDif.AcceptsReturn = True
        Me.TxDif.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxDif.BackColor = System.Drawing.SystemColors.Control
        Me.TxDif.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxDif.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxDif.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxDif.Location = New System.Drawing.Point(506, 126)
        Me.TxDif.MaxLength = 0
        Me.TxDif.Name = "TxDif"
        Me.TxDif.ReadOnly = True
        Me.TxDif.Size = New System.Drawing.Size(59, 18)
        Me.TxDif.TabIndex = 48
        Me.TxDif.TabStop = False
        Me.TxDif.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TxDif, "Debe ser cero. Un monto positivo o negativo indica" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "fallas en el proceso de conciliación.")
        Me.TxDif.Visible = False
        '
        'TxDifT
        '
        Me.TxDifT.AcceptsReturn = True
        Me.TxDifT.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxDifT.BackColor = System.Drawing.SystemColors.Control
        Me.TxDifT.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxDifT.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxDifT.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxDifT.Location = New System.Drawing.Point(506, 159)
        Me.TxDifT.MaxLength = 0
        Me.TxDifT.Name = "TxDifT"
        Me.TxDifT.ReadOnly = True
        Me.TxDifT.Size = New System.Drawing.Size(59, 18)
        Me.TxDifT.TabIndex = 51
        Me.TxDifT.TabStop = False
        Me.TxDifT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TxDifT, "Debe ser cero. Un monto positivo o negativo indica" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "fallas en el proceso de conciliación.")
        Me.TxDifT.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(510, 22)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(53, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 203
        Me.PictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, resources.GetString("PictureBox1.ToolTip"))
        '
        'Cerrar
        '
        Me.Cerrar.BackColor = System.Drawing.SystemColors.Control
        Me.Cerrar.CausesValidation = False
        Me.Cerrar.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cerrar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cerrar.Location = New System.Drawing.Point(486, 8)
        Me.Cerrar.Name = "Cerrar"
        Me.Cerrar.Size = New System.Drawing.Size(59, 13)
        Me.Cerrar.TabIndex = 1
        Me.Cerrar.Text = "Cancela"
        Me.Cerrar.UseVisualStyleBackColor = False
        '
        'SSMovimfondos
        '
        Me.SSMovimfondos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SSMovimfondos.Controls.Add(Me._SSMovimfondos_TabPage0)
        Me.SSMovimfondos.Controls.Add(Me._SSMovimfondos_TabPage1)
        Me.SSMovimfondos.Controls.Add(Me._SSMovimfondos_TabPage2)
        Me.SSMovimfondos.HotTrack = True
        Me.SSMovimfondos.Location = New System.Drawing.Point(0, 27)
        Me.SSMovimfondos.Name = "SSMovimfondos"
        Me.SSMovimfondos.SelectedIndex = 0
        Me.SSMovimfondos.Size = New System.Drawing.Size(573, 394)
        Me.SSMovimfondos.TabIndex = 5
        '
        '_SSMovimfondos_TabPage0
        '
        Me._SSMovimfondos_TabPage0.Controls.Add(Me.PicLoading)
        Me._SSMovimfondos_TabPage0.Controls.Add(Me.DGVResC)
        Me._SSMovimfondos_TabPage0.Controls.Add(Me.Lbcuenta)
        Me._SSMovimfondos_TabPage0.Controls.Add(Me.Lb1_2)
        Me._SSMovimfondos_TabPage0.Controls.Add(Me.Lb1_1)
        Me._SSMovimfondos_TabPage0.Controls.Add(Me.Lb1_0)
        Me._SSMovimfondos_TabPage0.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._SSMovimfondos_TabPage0.Location = New System.Drawing.Point(4, 22)
        Me._SSMovimfondos_TabPage0.Name = "_SSMovimfondos_TabPage0"
        Me._SSMovimfondos_TabPage0.Size = New System.Drawing.Size(565, 368)
        Me._SSMovimfondos_TabPage0.TabIndex = 2
        Me._SSMovimfondos_TabPage0.Text = "Resumen cuenta "
        '
        'PicLoading
        '
        Me.PicLoading.Location = New System.Drawing.Point(242, 100)
        Me.PicLoading.Name = "PicLoading"
        Me.PicLoading.Size = New System.Drawing.Size(57, 47)
        Me.PicLoading.TabIndex = 45
        Me.PicLoading.TabStop = False
        Me.PicLoading.Visible = False
        '
        'DGVResC
        '
        Me.DGVResC.AllowUserToAddRows = False
        Me.DGVResC.AllowUserToDeleteRows = False
        Me.DGVResC.AllowUserToOrderColumns = True
        Me.DGVResC.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.DGVResC.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DGVResC.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGVResC.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVResC.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.DGVResC.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVResC.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.DGVResC.ColumnHeadersHeight = 19
        Me.DGVResC.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGVResC.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGVCFecha, Me.DGVCVto, Me.DGVResCModulo, Me.DataGridViewTextBoxColumn4, Me.DGVResCDetalle, Me.DGVCDebe, Me.DGVCHaber, Me.DGVCSaldo, Me.DGVResCCuit, Me.DGVResCSubdiario, Me.Orden, Me.Obs, Me.Op})
        Me.DGVResC.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGVResC.Location = New System.Drawing.Point(0, 21)
        Me.DGVResC.Name = "DGVResC"
        Me.DGVResC.ReadOnly = True
        Me.DGVResC.RowHeadersVisible = False
        Me.DGVResC.RowHeadersWidth = 25
        Me.DGVResC.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGVResC.RowTemplate.Height = 14
        Me.DGVResC.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGVResC.Size = New System.Drawing.Size(565, 328)
        Me.DGVResC.StandardTab = True
        Me.DGVResC.TabIndex = 43
        '
        'DGVCFecha
        '
        Me.DGVCFecha.DataPropertyName = "fecha"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.Format = "d"
        Me.DGVCFecha.DefaultCellStyle = DataGridViewCellStyle12
        Me.DGVCFecha.HeaderText = "Fecha"
        Me.DGVCFecha.Name = "DGVCFecha"
        Me.DGVCFecha.ReadOnly = True
        Me.DGVCFecha.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.DGVCFecha.Width = 52
        '
        'DGVCVto
        '
        Me.DGVCVto.DataPropertyName = "vto"
        Me.DGVCVto.HeaderText = "Vto."
        Me.DGVCVto.Name = "DGVCVto"
        Me.DGVCVto.ReadOnly = True
        Me.DGVCVto.Visible = False
        Me.DGVCVto.Width = 52
        '
        'DGVResCModulo
        '
        Me.DGVResCModulo.DataPropertyName = "modulo"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVResCModulo.DefaultCellStyle = DataGridViewCellStyle13
        Me.DGVResCModulo.HeaderText = "Módulo"
        Me.DGVResCModulo.Name = "DGVResCModulo"
        Me.DGVResCModulo.ReadOnly = True
        Me.DGVResCModulo.Width = 45
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "valor"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridViewTextBoxColumn4.HeaderText = "Nº"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 47
        '
        'DGVResCDetalle
        '
        Me.DGVResCDetalle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DGVResCDetalle.DataPropertyName = "detalle"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DGVResCDetalle.DefaultCellStyle = DataGridViewCellStyle15
        Me.DGVResCDetalle.HeaderText = "Detalle"
        Me.DGVResCDetalle.Name = "DGVResCDetalle"
        Me.DGVResCDetalle.ReadOnly = True
        '
        'DGVCDebe
        '
        Me.DGVCDebe.DataPropertyName = "debe"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "F2"
        Me.DGVCDebe.DefaultCellStyle = DataGridViewCellStyle16
        Me.DGVCDebe.HeaderText = "Debe"
        Me.DGVCDebe.Name = "DGVCDebe"
        Me.DGVCDebe.ReadOnly = True
        Me.DGVCDebe.Width = 72
        '
        'DGVCHaber
        '
        Me.DGVCHaber.DataPropertyName = "haber"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Format = "F2"
        Me.DGVCHaber.DefaultCellStyle = DataGridViewCellStyle17
        Me.DGVCHaber.HeaderText = "Haber"
        Me.DGVCHaber.Name = "DGVCHaber"
        Me.DGVCHaber.ReadOnly = True
        Me.DGVCHaber.Width = 72
        '
        'DGVCSaldo
        '
        Me.DGVCSaldo.DataPropertyName = "saldo"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "F2"
        Me.DGVCSaldo.DefaultCellStyle = DataGridViewCellStyle18
        Me.DGVCSaldo.HeaderText = "Saldo"
        Me.DGVCSaldo.Name = "DGVCSaldo"
        Me.DGVCSaldo.ReadOnly = True
        Me.DGVCSaldo.Width = 72
        '
        'DGVResCCuit
        '
        Me.DGVResCCuit.DataPropertyName = "cuit"
        Me.DGVResCCuit.HeaderText = "CUIT"
        Me.DGVResCCuit.Name = "DGVResCCuit"
        Me.DGVResCCuit.ReadOnly = True
        Me.DGVResCCuit.Visible = False
        '
        'DGVResCSubdiario
        '
        Me.DGVResCSubdiario.DataPropertyName = "subdiario"
        Me.DGVResCSubdiario.HeaderText = "Fecha"
        Me.DGVResCSubdiario.Name = "DGVResCSubdiario"
        Me.DGVResCSubdiario.ReadOnly = True
        Me.DGVResCSubdiario.Visible = False
        '
        'Orden
        '
        Me.Orden.DataPropertyName = "orden"
        Me.Orden.HeaderText = "Orden"
        Me.Orden.Name = "Orden"
        Me.Orden.ReadOnly = True
        Me.Orden.Visible = False
        '
        'Obs
        '
        Me.Obs.DataPropertyName = "obs"
        Me.Obs.HeaderText = "Obs"
        Me.Obs.Name = "Obs"
        Me.Obs.ReadOnly = True
        Me.Obs.Visible = False
        '
        'Op
        '
        Me.Op.DataPropertyName = "op"
        Me.Op.HeaderText = "Op"
        Me.Op.Name = "Op"
        Me.Op.ReadOnly = True
        Me.Op.Visible = False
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
        'Lbcuenta
        '
        Me.Lbcuenta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbcuenta.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Lbcuenta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbcuenta.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbcuenta.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbcuenta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbcuenta.Location = New System.Drawing.Point(0, 5)
        Me.Lbcuenta.Name = "Lbcuenta"
        Me.Lbcuenta.Size = New System.Drawing.Size(565, 17)
        Me.Lbcuenta.TabIndex = 8
        Me.Lbcuenta.Text = "Label2"
        Me.Lbcuenta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lbcuenta.UseMnemonic = False
        '
        'Lb1_2
        '
        Me.Lb1_2.AcceptsReturn = True
        Me.Lb1_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lb1_2.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lb1_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1_2.Location = New System.Drawing.Point(479, 349)
        Me.Lb1_2.MaxLength = 0
        Me.Lb1_2.Name = "Lb1_2"
        Me.Lb1_2.ReadOnly = True
        Me.Lb1_2.Size = New System.Drawing.Size(75, 18)
        Me.Lb1_2.TabIndex = 25
        Me.Lb1_2.TabStop = False
        Me.Lb1_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lb1_1
        '
        Me.Lb1_1.AcceptsReturn = True
        Me.Lb1_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lb1_1.BackColor = System.Drawing.SystemColors.Control
        Me.Lb1_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Lb1_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lb1_1.Location = New System.Drawing.Point(403, 349)
        Me.Lb1_1.MaxLength = 0
        Me.Lb1_1.Name = "Lb1_1"
        Me.Lb1_1.ReadOnly = True
        Me.Lb1_1.Size = New System.Drawing.Size(75, 18)
        Me.Lb1_1.TabIndex = 26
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
        Me.Lb1_0.Location = New System.Drawing.Point(327, 349)
        Me.Lb1_0.MaxLength = 0
        Me.Lb1_0.Name = "Lb1_0"
        Me.Lb1_0.ReadOnly = True
        Me.Lb1_0.Size = New System.Drawing.Size(75, 18)
        Me.Lb1_0.TabIndex = 27
        Me.Lb1_0.TabStop = False
        Me.Lb1_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_SSMovimfondos_TabPage1
        '
        Me._SSMovimfondos_TabPage1.Controls.Add(Me.DGVExt)
        Me._SSMovimfondos_TabPage1.Controls.Add(Me.TxExtSaldoExtIni)
        Me._SSMovimfondos_TabPage1.Controls.Add(Me.LbExtSaldoExtFin)
        Me._SSMovimfondos_TabPage1.Controls.Add(Me.Lbcuenta1)
        Me._SSMovimfondos_TabPage1.Controls.Add(Me.LbSaldoBancoFinal)
        Me._SSMovimfondos_TabPage1.Controls.Add(Me.LbSaldoBancoInicial)
        Me._SSMovimfondos_TabPage1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._SSMovimfondos_TabPage1.Location = New System.Drawing.Point(4, 22)
        Me._SSMovimfondos_TabPage1.Name = "_SSMovimfondos_TabPage1"
        Me._SSMovimfondos_TabPage1.Size = New System.Drawing.Size(565, 368)
        Me._SSMovimfondos_TabPage1.TabIndex = 3
        Me._SSMovimfondos_TabPage1.Text = "Extracto bancario "
        '
        'DGVExt
        '
        Me.DGVExt.AllowUserToResizeRows = False
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.ControlLight
        Me.DGVExt.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle19
        Me.DGVExt.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGVExt.AutoGenerateColumns = False
        Me.DGVExt.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVExt.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.DGVExt.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle40.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle40.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle40.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle40.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle40.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle40.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVExt.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle40
        Me.DGVExt.ColumnHeadersHeight = 19
        Me.DGVExt.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGVExt.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Detalle, Me.DGVExtDebe, Me.DGVExtHaber, Me.DGVExtFecha, Me.DGVExtBanco, Me.DGVExtID})
        Me.DGVExt.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGVExt.DataSource = Me.BindingSource1
        Me.DGVExt.Location = New System.Drawing.Point(71, 39)
        Me.DGVExt.Name = "DGVExt"
        Me.DGVExt.RowHeadersWidth = 25
        Me.DGVExt.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGVExt.RowTemplate.Height = 14
        Me.DGVExt.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGVExt.Size = New System.Drawing.Size(424, 310)
        Me.DGVExt.TabIndex = 44
        '
        'Detalle
        '
        Me.Detalle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Detalle.DataPropertyName = "detalle"
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Detalle.DefaultCellStyle = DataGridViewCellStyle41
        Me.Detalle.HeaderText = "Detalle"
        Me.Detalle.MaxInputLength = 100
        Me.Detalle.Name = "Detalle"
        Me.Detalle.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DGVExtDebe
        '
        Me.DGVExtDebe.DataPropertyName = "debe"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "F2"
        Me.DGVExtDebe.DefaultCellStyle = DataGridViewCellStyle20
        Me.DGVExtDebe.HeaderText = "Debe"
        Me.DGVExtDebe.Name = "DGVExtDebe"
        Me.DGVExtDebe.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DGVExtDebe.Width = 72
        '
        'DGVExtHaber
        '
        Me.DGVExtHaber.DataPropertyName = "haber"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Format = "F2"
        Me.DGVExtHaber.DefaultCellStyle = DataGridViewCellStyle21
        Me.DGVExtHaber.HeaderText = "Haber"
        Me.DGVExtHaber.Name = "DGVExtHaber"
        Me.DGVExtHaber.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DGVExtHaber.Width = 72
        '
        'DGVExtFecha
        '
        Me.DGVExtFecha.DataPropertyName = "fecha"
        Me.DGVExtFecha.HeaderText = "Fecha"
        Me.DGVExtFecha.Name = "DGVExtFecha"
        Me.DGVExtFecha.Visible = False
        '
        'DGVExtBanco
        '
        Me.DGVExtBanco.DataPropertyName = "banco"
        Me.DGVExtBanco.HeaderText = "Banco"
        Me.DGVExtBanco.Name = "DGVExtBanco"
        Me.DGVExtBanco.Visible = False
        '
        'DGVExtID
        '
        Me.DGVExtID.DataPropertyName = "ID"
        Me.DGVExtID.HeaderText = "Orden de carga"
        Me.DGVExtID.Name = "DGVExtID"
        Me.DGVExtID.Visible = False
        Me.DGVExtID.Width = 40
        '
        'TxExtSaldoExtIni
        '
        Me.TxExtSaldoExtIni.AcceptsReturn = True
        Me.TxExtSaldoExtIni.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxExtSaldoExtIni.BackColor = System.Drawing.SystemColors.Window
        Me.TxExtSaldoExtIni.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxExtSaldoExtIni.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxExtSaldoExtIni.Location = New System.Drawing.Point(413, 21)
        Me.TxExtSaldoExtIni.MaxLength = 0
        Me.TxExtSaldoExtIni.Name = "TxExtSaldoExtIni"
        Me.TxExtSaldoExtIni.Size = New System.Drawing.Size(81, 18)
        Me.TxExtSaldoExtIni.TabIndex = 9
        Me.TxExtSaldoExtIni.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbExtSaldoExtFin
        '
        Me.LbExtSaldoExtFin.AcceptsReturn = True
        Me.LbExtSaldoExtFin.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LbExtSaldoExtFin.BackColor = System.Drawing.SystemColors.Control
        Me.LbExtSaldoExtFin.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LbExtSaldoExtFin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LbExtSaldoExtFin.Location = New System.Drawing.Point(413, 349)
        Me.LbExtSaldoExtFin.MaxLength = 0
        Me.LbExtSaldoExtFin.Name = "LbExtSaldoExtFin"
        Me.LbExtSaldoExtFin.ReadOnly = True
        Me.LbExtSaldoExtFin.Size = New System.Drawing.Size(81, 18)
        Me.LbExtSaldoExtFin.TabIndex = 28
        Me.LbExtSaldoExtFin.TabStop = False
        Me.LbExtSaldoExtFin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lbcuenta1
        '
        Me.Lbcuenta1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbcuenta1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Lbcuenta1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbcuenta1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbcuenta1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbcuenta1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbcuenta1.Location = New System.Drawing.Point(71, 5)
        Me.Lbcuenta1.Name = "Lbcuenta1"
        Me.Lbcuenta1.Size = New System.Drawing.Size(424, 17)
        Me.Lbcuenta1.TabIndex = 11
        Me.Lbcuenta1.Text = "Label2"
        Me.Lbcuenta1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lbcuenta1.UseMnemonic = False
        '
        'LbSaldoBancoFinal
        '
        Me.LbSaldoBancoFinal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LbSaldoBancoFinal.BackColor = System.Drawing.SystemColors.Control
        Me.LbSaldoBancoFinal.Cursor = System.Windows.Forms.Cursors.Default
        Me.LbSaldoBancoFinal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbSaldoBancoFinal.Location = New System.Drawing.Point(69, 351)
        Me.LbSaldoBancoFinal.Name = "LbSaldoBancoFinal"
        Me.LbSaldoBancoFinal.Size = New System.Drawing.Size(272, 15)
        Me.LbSaldoBancoFinal.TabIndex = 12
        Me.LbSaldoBancoFinal.Text = "Saldo según extracto bancario al cierre:"
        '
        'LbSaldoBancoInicial
        '
        Me.LbSaldoBancoInicial.BackColor = System.Drawing.SystemColors.Control
        Me.LbSaldoBancoInicial.Cursor = System.Windows.Forms.Cursors.Default
        Me.LbSaldoBancoInicial.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbSaldoBancoInicial.Location = New System.Drawing.Point(69, 24)
        Me.LbSaldoBancoInicial.Name = "LbSaldoBancoInicial"
        Me.LbSaldoBancoInicial.Size = New System.Drawing.Size(272, 17)
        Me.LbSaldoBancoInicial.TabIndex = 13
        Me.LbSaldoBancoInicial.Text = "Saldo según extracto bancario al inicio:"
        '
        '_SSMovimfondos_TabPage2
        '
        Me._SSMovimfondos_TabPage2.Controls.Add(Me.PictureBox1)
        Me._SSMovimfondos_TabPage2.Controls.Add(Me.TxDifT)
        Me._SSMovimfondos_TabPage2.Controls.Add(Me.LbDifT)
        Me._SSMovimfondos_TabPage2.Controls.Add(Me.TxDif)
        Me._SSMovimfondos_TabPage2.Controls.Add(Me.LbDif)
        Me._SSMovimfondos_TabPage2.Controls.Add(Me.ChOcultaRef)
        Me._SSMovimfondos_TabPage2.Controls.Add(Me.Lbcuenta3)
        Me._SSMovimfondos_TabPage2.Controls.Add(Me.DGVConc)
        Me._SSMovimfondos_TabPage2.Controls.Add(Me.Label17)
        Me._SSMovimfondos_TabPage2.Controls.Add(Me.Label13)
        Me._SSMovimfondos_TabPage2.Controls.Add(Me.Label14)
        Me._SSMovimfondos_TabPage2.Controls.Add(Me.LbConSaldoExt)
        Me._SSMovimfondos_TabPage2.Controls.Add(Me.LbConDferencia)
        Me._SSMovimfondos_TabPage2.Controls.Add(Me.LbConSaldoBanco)
        Me._SSMovimfondos_TabPage2.Controls.Add(Me.Conciliar)
        Me._SSMovimfondos_TabPage2.Controls.Add(Me.Modificar)
        Me._SSMovimfondos_TabPage2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._SSMovimfondos_TabPage2.Location = New System.Drawing.Point(4, 22)
        Me._SSMovimfondos_TabPage2.Name = "_SSMovimfondos_TabPage2"
        Me._SSMovimfondos_TabPage2.Size = New System.Drawing.Size(565, 368)
        Me._SSMovimfondos_TabPage2.TabIndex = 4
        Me._SSMovimfondos_TabPage2.Text = "Conciliación"
        '
        'LbDifT
        '
        Me.LbDifT.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LbDifT.Location = New System.Drawing.Point(508, 147)
        Me.LbDifT.Name = "LbDifT"
        Me.LbDifT.Size = New System.Drawing.Size(52, 13)
        Me.LbDifT.TabIndex = 52
        Me.LbDifT.Text = "Total Refs."
        Me.LbDifT.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LbDifT.Visible = False
        '
        'LbDif
        '
        Me.LbDif.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LbDif.Location = New System.Drawing.Point(508, 114)
        Me.LbDif.Name = "LbDif"
        Me.LbDif.Size = New System.Drawing.Size(52, 13)
        Me.LbDif.TabIndex = 50
        Me.LbDif.Text = "Ref. "
        Me.LbDif.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LbDif.Visible = False
        '
        'Lbcuenta3
        '
        Me.Lbcuenta3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbcuenta3.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Lbcuenta3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbcuenta3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbcuenta3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbcuenta3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbcuenta3.Location = New System.Drawing.Point(0, 5)
        Me.Lbcuenta3.Name = "Lbcuenta3"
        Me.Lbcuenta3.Size = New System.Drawing.Size(566, 17)
        Me.Lbcuenta3.TabIndex = 20
        Me.Lbcuenta3.Text = "Label2"
        Me.Lbcuenta3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lbcuenta3.UseMnemonic = False
        '
        'DGVConc
        '
        Me.DGVConc.AllowUserToAddRows = False
        Me.DGVConc.AllowUserToOrderColumns = True
        Me.DGVConc.AllowUserToResizeRows = False
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.ControlLight
        Me.DGVConc.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle22
        Me.DGVConc.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGVConc.AutoGenerateColumns = False
        Me.DGVConc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVConc.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.DGVConc.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle23.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle23.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVConc.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle23
        Me.DGVConc.ColumnHeadersHeight = 19
        Me.DGVConc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGVConc.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGVCFecha1, Me.DGVCDia, Me.DGVCDetalle, Me.DGVCPL, Me.DGVCPE, Me.DGVCReferencia, Me.DGVCStatus, Me.DGVCBanco})
        Me.DGVConc.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGVConc.DataSource = Me.BindingSource2
        Me.DGVConc.Location = New System.Drawing.Point(0, 40)
        Me.DGVConc.Name = "DGVConc"
        Me.DGVConc.RowHeadersWidth = 25
        Me.DGVConc.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGVConc.RowTemplate.Height = 14
        Me.DGVConc.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGVConc.Size = New System.Drawing.Size(507, 291)
        Me.DGVConc.TabIndex = 45
        '
        'DGVCFecha1
        '
        Me.DGVCFecha1.DataPropertyName = "Fecha"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle24.Format = "d"
        Me.DGVCFecha1.DefaultCellStyle = DataGridViewCellStyle24
        Me.DGVCFecha1.HeaderText = "Fecha"
        Me.DGVCFecha1.MaxInputLength = 10
        Me.DGVCFecha1.Name = "DGVCFecha1"
        Me.DGVCFecha1.ReadOnly = True
        Me.DGVCFecha1.Width = 52
        '
        'DGVCDia
        '
        Me.DGVCDia.DataPropertyName = "dia"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVCDia.DefaultCellStyle = DataGridViewCellStyle25
        Me.DGVCDia.HeaderText = "Mes origen"
        Me.DGVCDia.MaxInputLength = 10
        Me.DGVCDia.Name = "DGVCDia"
        Me.DGVCDia.Visible = False
        Me.DGVCDia.Width = 52
        '
        'DGVCDetalle
        '
        Me.DGVCDetalle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DGVCDetalle.DataPropertyName = "detalle"
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DGVCDetalle.DefaultCellStyle = DataGridViewCellStyle35
        Me.DGVCDetalle.HeaderText = "Detalle"
        Me.DGVCDetalle.MaxInputLength = 100
        Me.DGVCDetalle.Name = "DGVCDetalle"
        '
        'DGVCPL
        '
        Me.DGVCPL.DataPropertyName = "debe"
        DataGridViewCellStyle75.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle75.Format = "F2"
        Me.DGVCPL.DefaultCellStyle = DataGridViewCellStyle75
        Me.DGVCPL.HeaderText = "Pend. Libro"
        Me.DGVCPL.Name = "DGVCPL"
        Me.DGVCPL.ReadOnly = True
        Me.DGVCPL.Width = 73
        '
        'DGVCPE
        '
        Me.DGVCPE.DataPropertyName = "haber"
        DataGridViewCellStyle76.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle76.Format = "F2"
        Me.DGVCPE.DefaultCellStyle = DataGridViewCellStyle76
        Me.DGVCPE.HeaderText = "Pend. extracto"
        Me.DGVCPE.Name = "DGVCPE"
        Me.DGVCPE.ReadOnly = True
        Me.DGVCPE.Width = 73
        '
        'DGVCReferencia
        '
        Me.DGVCReferencia.DataPropertyName = "Referencia"
        DataGridViewCellStyle77.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVCReferencia.DefaultCellStyle = DataGridViewCellStyle77
        Me.DGVCReferencia.HeaderText = "Ref."
        Me.DGVCReferencia.MaxInputLength = 2
        Me.DGVCReferencia.Name = "DGVCReferencia"
        Me.DGVCReferencia.Width = 27
        '
        'DGVCStatus
        '
        Me.DGVCStatus.DataPropertyName = "Status"
        Me.DGVCStatus.HeaderText = "Status"
        Me.DGVCStatus.Name = "DGVCStatus"
        Me.DGVCStatus.ReadOnly = True
        Me.DGVCStatus.Width = 69
        '
        'DGVCBanco
        '
        Me.DGVCBanco.DataPropertyName = "banco"
        Me.DGVCBanco.HeaderText = "Banco"
        Me.DGVCBanco.Name = "DGVCBanco"
        Me.DGVCBanco.Visible = False
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(135, 335)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(269, 13)
        Me.Label17.TabIndex = 17
        Me.Label17.Text = "Diferencias del proceso de conciliación:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(135, 352)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(269, 13)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "Saldo según libro banco:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(135, 25)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(269, 13)
        Me.Label14.TabIndex = 19
        Me.Label14.Text = "Saldo según extracto:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LbConSaldoExt
        '
        Me.LbConSaldoExt.AcceptsReturn = True
        Me.LbConSaldoExt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LbConSaldoExt.BackColor = System.Drawing.SystemColors.Control
        Me.LbConSaldoExt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LbConSaldoExt.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbConSaldoExt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LbConSaldoExt.Location = New System.Drawing.Point(410, 22)
        Me.LbConSaldoExt.MaxLength = 0
        Me.LbConSaldoExt.Name = "LbConSaldoExt"
        Me.LbConSaldoExt.ReadOnly = True
        Me.LbConSaldoExt.Size = New System.Drawing.Size(97, 18)
        Me.LbConSaldoExt.TabIndex = 29
        Me.LbConSaldoExt.TabStop = False
        Me.LbConSaldoExt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbConSaldoBanco
        '
        Me.LbConSaldoBanco.AcceptsReturn = True
        Me.LbConSaldoBanco.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LbConSaldoBanco.BackColor = System.Drawing.SystemColors.Control
        Me.LbConSaldoBanco.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LbConSaldoBanco.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbConSaldoBanco.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LbConSaldoBanco.Location = New System.Drawing.Point(410, 349)
        Me.LbConSaldoBanco.MaxLength = 0
        Me.LbConSaldoBanco.Name = "LbConSaldoBanco"
        Me.LbConSaldoBanco.ReadOnly = True
        Me.LbConSaldoBanco.Size = New System.Drawing.Size(97, 18)
        Me.LbConSaldoBanco.TabIndex = 31
        Me.LbConSaldoBanco.TabStop = False
        Me.LbConSaldoBanco.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'StB
        '
        Me.StB.AutoSize = False
        Me.StB.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StB.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._StB_Panel1, Me._StB_Panel2, Me._StB_Panel3})
        Me.StB.Location = New System.Drawing.Point(0, 421)
        Me.StB.Name = "StB"
        Me.StB.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StB.ShowItemToolTips = True
        Me.StB.Size = New System.Drawing.Size(572, 17)
        Me.StB.TabIndex = 31
        '
        '_StB_Panel1
        '
        Me._StB_Panel1.AutoSize = False
        Me._StB_Panel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._StB_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._StB_Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me._StB_Panel1.Name = "_StB_Panel1"
        Me._StB_Panel1.Size = New System.Drawing.Size(393, 17)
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
        'Tlb
        '
        Me.Tlb.AutoSize = False
        Me.Tlb.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Tlb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._Tlb_Info, Me.ToolStripSeparator1, Me._Tlb_Filtro, Me._Tlb_Busqueda, Me._Tlb_Button6, Me._Tlb_Impresion, Me.ToolStripSeparator2, Me._Tlb_Herramientas, Me.ToolStripSeparator3, Me._Tlb_Link, Me._Tlb_Button10, Me.DbCuentas})
        Me.Tlb.Location = New System.Drawing.Point(0, 0)
        Me.Tlb.Name = "Tlb"
        Me.Tlb.Size = New System.Drawing.Size(572, 25)
        Me.Tlb.TabIndex = 0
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
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.AutoSize = False
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        '_Tlb_Herramientas
        '
        Me._Tlb_Herramientas.AutoSize = False
        Me._Tlb_Herramientas.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._Tlb_Herramientas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChTodos, Me.ChAgrupado, Me.ChDiferidos, Me.ChMonedaE})
        Me._Tlb_Herramientas.Image = My.Resources.Resources.MoreOptions
        Me._Tlb_Herramientas.Name = "_Tlb_Herramientas"
        Me._Tlb_Herramientas.Size = New System.Drawing.Size(32, 22)
        Me._Tlb_Herramientas.ToolTipText = "Opciones adicionales del proceso"
        '
        'ChTodos
        '
        Me.ChTodos.CheckOnClick = True
        Me.ChTodos.Name = "ChTodos"
        Me.ChTodos.Size = New System.Drawing.Size(364, 22)
        Me.ChTodos.Text = "Mostrar movimientos de todos los períodos"
        Me.ChTodos.ToolTipText = "Active esta opción para mostrar todos los movimientos" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "registrados en su " &
    "sistema, sin importar el período" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "activo en el que se encuentran." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'ChAgrupado
        '
        Me.ChAgrupado.Checked = True
        Me.ChAgrupado.CheckOnClick = True
        Me.ChAgrupado.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChAgrupado.Name = "ChAgrupado"
        Me.ChAgrupado.Size = New System.Drawing.Size(364, 22)
        Me.ChAgrupado.Text = "Mostrar movimientos agrupados por 'numero de valor'"
        Me.ChAgrupado.ToolTipText = resources.GetString("ChAgrupado.ToolTipText")
        '
        'ChDiferidos
        '
        Me.ChDiferidos.CheckOnClick = True
        Me.ChDiferidos.Name = "ChDiferidos"
        Me.ChDiferidos.Size = New System.Drawing.Size(364, 22)
        Me.ChDiferidos.Text = "Mostrar cheques diferidos según su fecha de emisión"
        Me.ChDiferidos.ToolTipText = "Active para mostrar el resumen de cuenta considerando" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "los cheques diferidos en el" &
    " momento en que se emiten," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "en vez de consignarlos el día de su vencimiento."
        '
        'ChMonedaE
        '
        Me.ChMonedaE.CheckOnClick = True
        Me.ChMonedaE.Name = "ChMonedaE"
        Me.ChMonedaE.Size = New System.Drawing.Size(364, 22)
        Me.ChMonedaE.Text = "Mostrar movimientos en moneda extranjera"
        Me.ChMonedaE.ToolTipText = "Active esta opción para mostrar los movimientos" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "registrados en su sistema en la" &
    " moneda extranjera" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "original en que se registró cada ope" &
    "ración." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.AutoSize = False
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        '_Tlb_Link
        '
        Me._Tlb_Link.AutoSize = False
        Me._Tlb_Link.Image = My.Resources.Resources.Link
        Me._Tlb_Link.Name = "_Tlb_Link"
        Me._Tlb_Link.Size = New System.Drawing.Size(23, 22)
        Me._Tlb_Link.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._Tlb_Link.ToolTipText = "Conexión a una página web bancaria con claves y contraseñas"
        '
        '_Tlb_Button10
        '
        Me._Tlb_Button10.AutoSize = False
        Me._Tlb_Button10.Name = "_Tlb_Button10"
        Me._Tlb_Button10.Size = New System.Drawing.Size(6, 25)
        '
        'DbCuentas
        '
        Me.DbCuentas.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.DbCuentas.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.DbCuentas.AutoSize = False
        Me.DbCuentas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DbCuentas.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DbCuentas.Name = "DbCuentas"
        Me.DbCuentas.Size = New System.Drawing.Size(200, 20)
        '
        'Conciliación
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Cerrar
        Me.ClientSize = New System.Drawing.Size(572, 438)
        Me.Controls.Add(Me.Tlb)
        Me.Controls.Add(Me.Cerrar)
        Me.Controls.Add(Me.StB)
        Me.Controls.Add(Me.SSMovimfondos)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 19)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(500, 265)
        Me.Name = "Conciliación"
        Me.Opacity = 0.99R
        Me.ShowInTaskbar = False
        Me.Text = "Cuentas de bancos y similares"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSMovimfondos.ResumeLayout(False)
        Me._SSMovimfondos_TabPage0.ResumeLayout(False)
        Me._SSMovimfondos_TabPage0.PerformLayout()
        CType(Me.PicLoading, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGVResC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me._SSMovimfondos_TabPage1.ResumeLayout(False)
        Me._SSMovimfondos_TabPage1.PerformLayout()
        CType(Me.DGVExt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me._SSMovimfondos_TabPage2.ResumeLayout(False)
        Me._SSMovimfondos_TabPage2.PerformLayout()
        CType(Me.DGVConc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StB.ResumeLayout(False)
        Me.StB.PerformLayout()
        Me.Tlb.ResumeLayout(False)
        Me.Tlb.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
