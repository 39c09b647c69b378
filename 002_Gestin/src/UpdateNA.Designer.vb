<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UpdateNA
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
    Public WithEvents Command3 As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label
    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = new System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Command3 = New System.Windows.Forms.Button()
        Label1 = New System.Windows.Forms.Label()
        ToolTip1 = New System.Windows.Forms.ToolTip(components)
        BtDatosCuenta = New System.Windows.Forms.Button()
        BtAbreWs = New System.Windows.Forms.Button()
        CmPxUSS = New System.Windows.Forms.Button()
        Button8 = New System.Windows.Forms.Button()
        Button2 = New System.Windows.Forms.Button()
        _Picture1_0 = New System.Windows.Forms.PictureBox()
        Label9 = New System.Windows.Forms.Label()
        DGV = New System.Windows.Forms.DataGridView()
        BtConfirmaCambios = New System.Windows.Forms.Button()
        TxTC = New System.Windows.Forms.TextBox()
        TxNeto = New System.Windows.Forms.TextBox()
        TxIVA = New System.Windows.Forms.TextBox()
        Label11 = New System.Windows.Forms.Label()
        Label10 = New System.Windows.Forms.Label()
        TxTotal = New System.Windows.Forms.TextBox()
        LbTotal = New System.Windows.Forms.Label()
        LbIVA = New System.Windows.Forms.Label()
        LbNeto = New System.Windows.Forms.Label()
        TxNetoUSS = New System.Windows.Forms.TextBox()
        LbSubTUSS = New System.Windows.Forms.Label()
        BtActivaSuper = New System.Windows.Forms.Button()
        LbId = New System.Windows.Forms.Label()
        DGVMaquina = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DGVID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DGVPlan = New System.Windows.Forms.DataGridViewComboBoxColumn()
        DGVImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DGVObs = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DGVPlanOriginal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DGVId3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(_Picture1_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout
        '
        'Command3
        '
        Command3.BackColor = System.Drawing.SystemColors.Control
        Command3.Cursor = System.Windows.Forms.Cursors.Default
        Command3.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Command3.ForeColor = System.Drawing.SystemColors.ControlText
        Command3.Location = New System.Drawing.Point(84, 46)
        Command3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Command3.Name = "Command3"
        Command3.Size = New System.Drawing.Size(57, 29)
        Command3.TabIndex = 2
        Command3.TabStop = false
        Command3.Text = "Command1"
        Command3.UseVisualStyleBackColor = false
        '
        'Label1
        '
        Label1.BackColor = System.Drawing.SystemColors.Control
        Label1.Cursor = System.Windows.Forms.Cursors.Default
        Label1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Label1.Location = New System.Drawing.Point(56, 12)
        Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(652, 11)
        Label1.TabIndex = 1
        Label1.Text = "EC-Gestión está configurado para un uso gratuito (pero limitado) en esta termina"& _ 
    "l."
        '
        'ToolTip1
        '
        ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'BtDatosCuenta
        '
        BtDatosCuenta.Anchor = System.Windows.Forms.AnchorStyles.Top
        BtDatosCuenta.BackColor = System.Drawing.SystemColors.Control
        BtDatosCuenta.Cursor = System.Windows.Forms.Cursors.Default
        BtDatosCuenta.Enabled = false
        BtDatosCuenta.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        BtDatosCuenta.ForeColor = System.Drawing.SystemColors.ControlText
        BtDatosCuenta.Location = New System.Drawing.Point(418, 354)
        BtDatosCuenta.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        BtDatosCuenta.Name = "BtDatosCuenta"
        BtDatosCuenta.Size = New System.Drawing.Size(165, 19)
        BtDatosCuenta.TabIndex = 94
        BtDatosCuenta.TabStop = false
        BtDatosCuenta.Text = "Ver datos de cuenta bancaria"
        ToolTip1.SetToolTip(BtDatosCuenta, "CBU: 0000000000000000000000"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"ALIAS: CUENTA.DEMO.EJEMPLO"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"CUIT: 30-00000000-0"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Titular: Soluciones Demo.")
        BtDatosCuenta.UseVisualStyleBackColor = true
        '
        'BtAbreWs
        '
        BtAbreWs.Anchor = System.Windows.Forms.AnchorStyles.Top
        BtAbreWs.BackColor = System.Drawing.SystemColors.Control
        BtAbreWs.Cursor = System.Windows.Forms.Cursors.Default
        BtAbreWs.Enabled = false
        BtAbreWs.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        BtAbreWs.ForeColor = System.Drawing.SystemColors.ControlText
        BtAbreWs.Location = New System.Drawing.Point(582, 354)
        BtAbreWs.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        BtAbreWs.Name = "BtAbreWs"
        BtAbreWs.Size = New System.Drawing.Size(127, 19)
        BtAbreWs.TabIndex = 93
        BtAbreWs.TabStop = false
        BtAbreWs.Text = "Abrir Whatsapp"
        ToolTip1.SetToolTip(BtAbreWs, "Abre Whatsapp web, y envía un mensaje al +54 9 11 5555 0000.")
        BtAbreWs.UseVisualStyleBackColor = true
        '
        'CmPxUSS
        '
        CmPxUSS.Anchor = System.Windows.Forms.AnchorStyles.Top
        CmPxUSS.BackColor = System.Drawing.SystemColors.Control
        CmPxUSS.Cursor = System.Windows.Forms.Cursors.Default
        CmPxUSS.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CmPxUSS.ForeColor = System.Drawing.SystemColors.ControlText
        CmPxUSS.Location = New System.Drawing.Point(488, 297)
        CmPxUSS.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        CmPxUSS.Name = "CmPxUSS"
        CmPxUSS.Size = New System.Drawing.Size(45, 19)
        CmPxUSS.TabIndex = 92
        CmPxUSS.TabStop = false
        CmPxUSS.Text = "T.C.:"
        CmPxUSS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        ToolTip1.SetToolTip(CmPxUSS, "Abre la página del Banco de la Nación Argentina para consultar el tipo de cambio"& _ 
        " del Dólar oficial (tipo comprador).")
        CmPxUSS.UseVisualStyleBackColor = true
        '
        'Button8
        '
        Button8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Button8.BackColor = System.Drawing.SystemColors.Control
        Button8.Cursor = System.Windows.Forms.Cursors.Default
        Button8.ForeColor = System.Drawing.SystemColors.ControlText
        Button8.Image = My.Resources.Resources.Edita_Factura
        Button8.Location = New System.Drawing.Point(663, 0)
        Button8.Name = "Button8"
        Button8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Button8.Size = New System.Drawing.Size(24, 24)
        Button8.TabIndex = 237
        Button8.TabStop = false
        Button8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        ToolTip1.SetToolTip(Button8, "Pre-visualización de la pantalla.")
        Button8.UseVisualStyleBackColor = true
        '
        'Button2
        '
        Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Button2.BackColor = System.Drawing.SystemColors.Control
        Button2.Cursor = System.Windows.Forms.Cursors.Default
        Button2.ForeColor = System.Drawing.SystemColors.ControlText
        Button2.Image = My.Resources.Resources.Camera
        Button2.Location = New System.Drawing.Point(686, 0)
        Button2.Name = "Button2"
        Button2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Button2.Size = New System.Drawing.Size(24, 24)
        Button2.TabIndex = 236
        Button2.TabStop = false
        Button2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        ToolTip1.SetToolTip(Button2, "Copia la pantalla en el portapapeles.")
        Button2.UseVisualStyleBackColor = true
        '
        '_Picture1_0
        '
        _Picture1_0.BackColor = System.Drawing.SystemColors.Control
        _Picture1_0.Cursor = System.Windows.Forms.Cursors.Default
        _Picture1_0.ForeColor = System.Drawing.SystemColors.ControlText
        _Picture1_0.Image = My.Resources.Resources.BloquearTerminal
        _Picture1_0.Location = New System.Drawing.Point(12, 12)
        _Picture1_0.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        _Picture1_0.Name = "_Picture1_0"
        _Picture1_0.Size = New System.Drawing.Size(32, 32)
        _Picture1_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        _Picture1_0.TabIndex = 0
        _Picture1_0.TabStop = false
        '
        'Label9
        '
        Label9.BackColor = System.Drawing.SystemColors.Control
        Label9.Cursor = System.Windows.Forms.Cursors.Default
        Label9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Label9.Location = New System.Drawing.Point(56, 29)
        Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label9.Name = "Label9"
        Label9.Size = New System.Drawing.Size(259, 14)
        Label9.TabIndex = 66
        Label9.Text = "1) Seleccione los cambios a su plan actual:"
        '
        'DGV
        '
        DGV.AllowUserToAddRows = false
        DGV.AllowUserToDeleteRows = false
        DGV.AllowUserToResizeColumns = false
        DGV.AllowUserToResizeRows = false
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.ControlLight
        DGV.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        DGV.BorderStyle = System.Windows.Forms.BorderStyle.None
        DGV.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        DGV.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DGV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        DGV.ColumnHeadersHeight = 19
        DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGVMaquina, Me.DGVID, Me.DGVPlan, Me.DGVImporte, Me.DGVObs, Me.DGVPlanOriginal, Me.DGVId3})
        DGV.Location = New System.Drawing.Point(70, 41)
        DGV.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        DGV.Name = "DGV"
        DGV.RowHeadersVisible = false
        DGV.RowHeadersWidth = 25
        DGV.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DGV.RowTemplate.Height = 15
        DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        DGV.Size = New System.Drawing.Size(638, 256)
        DGV.StandardTab = true
        DGV.TabIndex = 67
        '
        'BtConfirmaCambios
        '
        BtConfirmaCambios.Anchor = System.Windows.Forms.AnchorStyles.Top
        BtConfirmaCambios.BackColor = System.Drawing.SystemColors.Control
        BtConfirmaCambios.Cursor = System.Windows.Forms.Cursors.Default
        BtConfirmaCambios.Enabled = false
        BtConfirmaCambios.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        BtConfirmaCambios.ForeColor = System.Drawing.SystemColors.ControlText
        BtConfirmaCambios.Location = New System.Drawing.Point(418, 372)
        BtConfirmaCambios.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        BtConfirmaCambios.Name = "BtConfirmaCambios"
        BtConfirmaCambios.Size = New System.Drawing.Size(290, 19)
        BtConfirmaCambios.TabIndex = 95
        BtConfirmaCambios.TabStop = false
        BtConfirmaCambios.Text = "Solicitar cambio de plan"
        BtConfirmaCambios.UseVisualStyleBackColor = true
        '
        'TxTC
        '
        TxTC.AcceptsReturn = true
        TxTC.BackColor = System.Drawing.Color.LightCoral
        TxTC.Cursor = System.Windows.Forms.Cursors.IBeam
        TxTC.ForeColor = System.Drawing.SystemColors.WindowText
        TxTC.Location = New System.Drawing.Point(533, 297)
        TxTC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        TxTC.MaxLength = 0
        TxTC.Name = "TxTC"
        TxTC.Size = New System.Drawing.Size(50, 18)
        TxTC.TabIndex = 83
        TxTC.Text = "0.00"
        TxTC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxNeto
        '
        TxNeto.AcceptsReturn = true
        TxNeto.BackColor = System.Drawing.SystemColors.Control
        TxNeto.Cursor = System.Windows.Forms.Cursors.IBeam
        TxNeto.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TxNeto.ForeColor = System.Drawing.SystemColors.WindowText
        TxNeto.Location = New System.Drawing.Point(638, 297)
        TxNeto.MaxLength = 0
        TxNeto.Name = "TxNeto"
        TxNeto.ReadOnly = true
        TxNeto.Size = New System.Drawing.Size(70, 18)
        TxNeto.TabIndex = 84
        TxNeto.TabStop = false
        TxNeto.Text = "0.00"
        TxNeto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxIVA
        '
        TxIVA.AcceptsReturn = true
        TxIVA.BackColor = System.Drawing.SystemColors.Control
        TxIVA.Cursor = System.Windows.Forms.Cursors.IBeam
        TxIVA.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TxIVA.ForeColor = System.Drawing.SystemColors.WindowText
        TxIVA.Location = New System.Drawing.Point(638, 314)
        TxIVA.MaxLength = 0
        TxIVA.Name = "TxIVA"
        TxIVA.ReadOnly = true
        TxIVA.Size = New System.Drawing.Size(70, 18)
        TxIVA.TabIndex = 86
        TxIVA.TabStop = false
        TxIVA.Text = "0.00"
        TxIVA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Label11.BackColor = System.Drawing.SystemColors.Control
        Label11.Cursor = System.Windows.Forms.Cursors.Default
        Label11.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Label11.Location = New System.Drawing.Point(56, 359)
        Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label11.Name = "Label11"
        Label11.Size = New System.Drawing.Size(395, 14)
        Label11.TabIndex = 91
        Label11.Text = "2) Envíe copia de transferencia bancaria por Whatsapp (5491155550000):"
        '
        'Label10
        '
        Label10.BackColor = System.Drawing.SystemColors.Control
        Label10.Cursor = System.Windows.Forms.Cursors.Default
        Label10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Label10.Location = New System.Drawing.Point(56, 376)
        Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label10.Name = "Label10"
        Label10.Size = New System.Drawing.Size(363, 12)
        Label10.TabIndex = 90
        Label10.Text = "3) Confirme los cambios y en breve podrá disfrutar de las nuevas funciones!:"
        '
        'TxTotal
        '
        TxTotal.AcceptsReturn = true
        TxTotal.BackColor = System.Drawing.SystemColors.Control
        TxTotal.Cursor = System.Windows.Forms.Cursors.IBeam
        TxTotal.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TxTotal.ForeColor = System.Drawing.SystemColors.WindowText
        TxTotal.Location = New System.Drawing.Point(638, 331)
        TxTotal.MaxLength = 0
        TxTotal.Name = "TxTotal"
        TxTotal.ReadOnly = true
        TxTotal.Size = New System.Drawing.Size(70, 18)
        TxTotal.TabIndex = 88
        TxTotal.TabStop = false
        TxTotal.Text = "0.00"
        TxTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbTotal
        '
        LbTotal.BackColor = System.Drawing.SystemColors.Control
        LbTotal.Cursor = System.Windows.Forms.Cursors.Default
        LbTotal.ForeColor = System.Drawing.SystemColors.ControlText
        LbTotal.Location = New System.Drawing.Point(579, 334)
        LbTotal.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        LbTotal.Name = "LbTotal"
        LbTotal.Size = New System.Drawing.Size(60, 16)
        LbTotal.TabIndex = 89
        LbTotal.Text = "Total $:"
        LbTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LbIVA
        '
        LbIVA.BackColor = System.Drawing.SystemColors.Control
        LbIVA.Cursor = System.Windows.Forms.Cursors.Default
        LbIVA.ForeColor = System.Drawing.SystemColors.ControlText
        LbIVA.Location = New System.Drawing.Point(592, 317)
        LbIVA.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        LbIVA.Name = "LbIVA"
        LbIVA.Size = New System.Drawing.Size(47, 16)
        LbIVA.TabIndex = 87
        LbIVA.Text = "I.V.A. $:"
        LbIVA.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LbNeto
        '
        LbNeto.BackColor = System.Drawing.SystemColors.Control
        LbNeto.Cursor = System.Windows.Forms.Cursors.Default
        LbNeto.ForeColor = System.Drawing.SystemColors.ControlText
        LbNeto.Location = New System.Drawing.Point(569, 300)
        LbNeto.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        LbNeto.Name = "LbNeto"
        LbNeto.Size = New System.Drawing.Size(70, 16)
        LbNeto.TabIndex = 85
        LbNeto.Text = "Subtotal $:"
        LbNeto.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxNetoUSS
        '
        TxNetoUSS.AcceptsReturn = true
        TxNetoUSS.BackColor = System.Drawing.SystemColors.Control
        TxNetoUSS.Cursor = System.Windows.Forms.Cursors.IBeam
        TxNetoUSS.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TxNetoUSS.ForeColor = System.Drawing.SystemColors.WindowText
        TxNetoUSS.Location = New System.Drawing.Point(418, 297)
        TxNetoUSS.MaxLength = 0
        TxNetoUSS.Name = "TxNetoUSS"
        TxNetoUSS.ReadOnly = true
        TxNetoUSS.Size = New System.Drawing.Size(70, 18)
        TxNetoUSS.TabIndex = 81
        TxNetoUSS.TabStop = false
        TxNetoUSS.Text = "0.00"
        TxNetoUSS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbSubTUSS
        '
        LbSubTUSS.BackColor = System.Drawing.SystemColors.Control
        LbSubTUSS.Cursor = System.Windows.Forms.Cursors.Default
        LbSubTUSS.ForeColor = System.Drawing.SystemColors.ControlText
        LbSubTUSS.Location = New System.Drawing.Point(278, 300)
        LbSubTUSS.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        LbSubTUSS.Name = "LbSubTUSS"
        LbSubTUSS.Size = New System.Drawing.Size(141, 16)
        LbSubTUSS.TabIndex = 82
        LbSubTUSS.Text = "Subtotal U$S:"
        LbSubTUSS.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'BtActivaSuper
        '
        BtActivaSuper.Anchor = System.Windows.Forms.AnchorStyles.Top
        BtActivaSuper.BackColor = System.Drawing.SystemColors.Control
        BtActivaSuper.Cursor = System.Windows.Forms.Cursors.Default
        BtActivaSuper.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        BtActivaSuper.ForeColor = System.Drawing.SystemColors.ControlText
        BtActivaSuper.Location = New System.Drawing.Point(69, 297)
        BtActivaSuper.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        BtActivaSuper.Name = "BtActivaSuper"
        BtActivaSuper.Size = New System.Drawing.Size(245, 19)
        BtActivaSuper.TabIndex = 96
        BtActivaSuper.TabStop = false
        BtActivaSuper.Text = "Activar manualmente (sólo supervisor)"
        BtActivaSuper.UseVisualStyleBackColor = true
        BtActivaSuper.Visible = false
        '
        'LbId
        '
        LbId.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        LbId.BackColor = System.Drawing.SystemColors.Control
        LbId.Cursor = System.Windows.Forms.Cursors.Default
        LbId.Enabled = false
        LbId.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LbId.ForeColor = System.Drawing.SystemColors.ControlText
        LbId.Location = New System.Drawing.Point(552, 29)
        LbId.Name = "LbId"
        LbId.Size = New System.Drawing.Size(156, 11)
        LbId.TabIndex = 238
        LbId.Text = "Id de la PC"
        LbId.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DGVMaquina
        '
        DGVMaquina.DataPropertyName = "maquina"
        DGVMaquina.HeaderText = "PC"
        DGVMaquina.Name = "DGVMaquina"
        DGVMaquina.ReadOnly = true
        DGVMaquina.Width = 205
        '
        'DGVID
        '
        DGVID.DataPropertyName = "ID"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DGVID.DefaultCellStyle = DataGridViewCellStyle5
        DGVID.HeaderText = "Id"
        DGVID.Name = "DGVID"
        DGVID.ReadOnly = true
        DGVID.Width = 70
        '
        'DGVPlan
        '
        DGVPlan.DataPropertyName = "Plan"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DGVPlan.DefaultCellStyle = DataGridViewCellStyle3
        DGVPlan.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        DGVPlan.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        DGVPlan.HeaderText = "Plan"
        DGVPlan.Items.AddRange(New Object() {"Versión Free!", "Versión Full!", "Eliminar PC"})
        DGVPlan.Name = "DGVPlan"
        DGVPlan.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        DGVPlan.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        DGVPlan.Width = 75
        '
        'DGVImporte
        '
        DGVImporte.DataPropertyName = "Importe"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "F2"
        DGVImporte.DefaultCellStyle = DataGridViewCellStyle4
        DGVImporte.HeaderText = "U$S"
        DGVImporte.Name = "DGVImporte"
        DGVImporte.ReadOnly = true
        DGVImporte.Width = 70
        '
        'DGVObs
        '
        DGVObs.DataPropertyName = "Obs"
        DGVObs.HeaderText = "Observaciones"
        DGVObs.Name = "DGVObs"
        DGVObs.ReadOnly = true
        DGVObs.Width = 200
        '
        'DGVPlanOriginal
        '
        DGVPlanOriginal.DataPropertyName = "PlanOriginal"
        DGVPlanOriginal.HeaderText = "PlanOriginal"
        DGVPlanOriginal.Name = "DGVPlanOriginal"
        DGVPlanOriginal.Visible = false
        '
        'DGVId3
        '
        DGVId3.DataPropertyName = "Id3"
        DGVId3.HeaderText = "Id3"
        DGVId3.Name = "DGVId3"
        DGVId3.Visible = false
        '
        'UpdateNA
        '
        AutoScaleDimensions = New System.Drawing.SizeF(5!, 12!)
        AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        BackColor = System.Drawing.SystemColors.Control
        CancelButton = Command3
        ClientSize = New System.Drawing.Size(710, 397)
        Controls.Add(LbId)
        Controls.Add(Button8)
        Controls.Add(Button2)
        Controls.Add(DGV)
        Controls.Add(BtActivaSuper)
        Controls.Add(BtConfirmaCambios)
        Controls.Add(TxTC)
        Controls.Add(BtDatosCuenta)
        Controls.Add(BtAbreWs)
        Controls.Add(CmPxUSS)
        Controls.Add(TxNeto)
        Controls.Add(TxIVA)
        Controls.Add(Label11)
        Controls.Add(Label10)
        Controls.Add(TxTotal)
        Controls.Add(LbTotal)
        Controls.Add(LbIVA)
        Controls.Add(LbNeto)
        Controls.Add(TxNetoUSS)
        Controls.Add(LbSubTUSS)
        Controls.Add(Label9)
        Controls.Add(Command3)
        Controls.Add(Label1)
        Controls.Add(_Picture1_0)
        Cursor = System.Windows.Forms.Cursors.Default
        DoubleBuffered = true
        Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Location = New System.Drawing.Point(3, 24)
        Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        MaximizeBox = false
        MinimizeBox = false
        Name = "UpdateNA"
        Opacity = 0.99R
        ShowInTaskbar = false
        StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Text = "Terminal habilitada con Versión Free!"
        CType(_Picture1_0, System.ComponentModel.ISupportInitialize).EndInit
        CType(DGV, System.ComponentModel.ISupportInitialize).EndInit
        ResumeLayout(false)
        PerformLayout

End Sub
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents _Picture1_0 As System.Windows.Forms.PictureBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Public WithEvents BtConfirmaCambios As System.Windows.Forms.Button
    Public WithEvents TxTC As System.Windows.Forms.TextBox
    Public WithEvents BtDatosCuenta As System.Windows.Forms.Button
    Public WithEvents BtAbreWs As System.Windows.Forms.Button
    Public WithEvents CmPxUSS As System.Windows.Forms.Button
    Public WithEvents TxNeto As System.Windows.Forms.TextBox
    Public WithEvents TxIVA As System.Windows.Forms.TextBox
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents TxTotal As System.Windows.Forms.TextBox
    Public WithEvents LbTotal As System.Windows.Forms.Label
    Public WithEvents LbIVA As System.Windows.Forms.Label
    Public WithEvents LbNeto As System.Windows.Forms.Label
    Public WithEvents TxNetoUSS As System.Windows.Forms.TextBox
    Public WithEvents LbSubTUSS As System.Windows.Forms.Label
    Public WithEvents BtActivaSuper As System.Windows.Forms.Button
    Public WithEvents Button8 As System.Windows.Forms.Button
    Public WithEvents Button2 As System.Windows.Forms.Button
    Public WithEvents LbId As Label
    Friend WithEvents DGVMaquina As DataGridViewTextBoxColumn
    Friend WithEvents DGVID As DataGridViewTextBoxColumn
    Friend WithEvents DGVPlan As DataGridViewComboBoxColumn
    Friend WithEvents DGVImporte As DataGridViewTextBoxColumn
    Friend WithEvents DGVObs As DataGridViewTextBoxColumn
    Friend WithEvents DGVPlanOriginal As DataGridViewTextBoxColumn
    Friend WithEvents DGVId3 As DataGridViewTextBoxColumn
#End Region
End Class
