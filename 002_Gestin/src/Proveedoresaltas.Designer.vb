<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Proveedoresaltas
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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents TxMemo As System.Windows.Forms.TextBox
    Public WithEvents CmAFIP As System.Windows.Forms.Button
    Public WithEvents Combotipoprove As System.Windows.Forms.ComboBox
    Public WithEvents CbImp As System.Windows.Forms.ComboBox
    Public WithEvents CheckTipo As System.Windows.Forms.CheckBox
    Public WithEvents Cancela As System.Windows.Forms.Button
    Public WithEvents Acepta As System.Windows.Forms.Button
    Public WithEvents MaskCuit As System.Windows.Forms.MaskedTextBox
    Public WithEvents MaskFecha As System.Windows.Forms.MaskedTextBox
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Lbmotivo As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Cancela = New System.Windows.Forms.Button()
        Me.Acepta = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TxMemo = New System.Windows.Forms.TextBox()
        Me.CmAFIP = New System.Windows.Forms.Button()
        Me.Combotipoprove = New System.Windows.Forms.ComboBox()
        Me.CbImp = New System.Windows.Forms.ComboBox()
        Me.CheckTipo = New System.Windows.Forms.CheckBox()
        Me.MaskCuit = New System.Windows.Forms.MaskedTextBox()
        Me.MaskFecha = New System.Windows.Forms.MaskedTextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Lbmotivo = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DGVT = New System.Windows.Forms.DataGridView()
        Me.DGVTTC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVTPV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVTCAI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVTVto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVTCUIT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TxNombre = New System.Windows.Forms.TextBox()
        Me.TxDomicilio = New System.Windows.Forms.TextBox()
        Me.TxLocalidad = New System.Windows.Forms.TextBox()
        Me.TxMail = New System.Windows.Forms.TextBox()
        Me.TxTelefono = New System.Windows.Forms.TextBox()
        Me.TxContacto = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.CbIVA = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.TxActIIBB = New System.Windows.Forms.TextBox()
        Me.CmATM = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGVT, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Cancela.Image = My.Resources.Resources.Cancela
        Me.Cancela.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cancela.Location = New System.Drawing.Point(395, 399)
        Me.Cancela.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cancela.Name = "Cancela"
        Me.Cancela.Size = New System.Drawing.Size(53, 46)
        Me.Cancela.TabIndex = 17
        Me.Cancela.Text = "Cancela"
        Me.Cancela.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Cancela, "Cancela la incorporación del registro.")
        Me.Cancela.UseVisualStyleBackColor = True
        '
        'Acepta
        '
        Me.Acepta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Acepta.BackColor = System.Drawing.SystemColors.Control
        Me.Acepta.Cursor = System.Windows.Forms.Cursors.Default
        Me.Acepta.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Acepta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Acepta.Image = My.Resources.Resources.Acepta
        Me.Acepta.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Acepta.Location = New System.Drawing.Point(395, 354)
        Me.Acepta.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Acepta.Name = "Acepta"
        Me.Acepta.Size = New System.Drawing.Size(53, 46)
        Me.Acepta.TabIndex = 16
        Me.Acepta.Text = "Acepta"
        Me.Acepta.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Acepta, "Incorpora el registro.")
        Me.Acepta.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button8.BackColor = System.Drawing.SystemColors.Control
        Me.Button8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button8.Image = My.Resources.Resources.Edita_Factura
        Me.Button8.Location = New System.Drawing.Point(424, 31)
        Me.Button8.Name = "Button8"
        Me.Button8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button8.Size = New System.Drawing.Size(24, 24)
        Me.Button8.TabIndex = 236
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
        Me.Button2.Image = My.Resources.Resources.Camera
        Me.Button2.Location = New System.Drawing.Point(424, 8)
        Me.Button2.Name = "Button2"
        Me.Button2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button2.Size = New System.Drawing.Size(24, 24)
        Me.Button2.TabIndex = 235
        Me.Button2.TabStop = False
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Button2, "Copia la pantalla en el portapapeles.")
        Me.Button2.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Help
        Me.PictureBox1.Location = New System.Drawing.Point(242, 65)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 237
        Me.PictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, "Si lo desea, puede registrar cualquier número si saltea los dos dígitos iniciales" &
        " y el final." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ejemplos: ""  -1       - "", ""  -12345678- "", etc.")
        '
        'TxMemo
        '
        Me.TxMemo.AcceptsReturn = True
        Me.TxMemo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TxMemo.BackColor = System.Drawing.SystemColors.Window
        Me.TxMemo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxMemo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxMemo.Location = New System.Drawing.Point(173, 297)
        Me.TxMemo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TxMemo.MaxLength = 255
        Me.TxMemo.Multiline = True
        Me.TxMemo.Name = "TxMemo"
        Me.TxMemo.Size = New System.Drawing.Size(215, 57)
        Me.TxMemo.TabIndex = 12
        '
        'CmAFIP
        '
        Me.CmAFIP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmAFIP.BackColor = System.Drawing.SystemColors.Control
        Me.CmAFIP.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmAFIP.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmAFIP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmAFIP.Location = New System.Drawing.Point(395, 65)
        Me.CmAFIP.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.CmAFIP.Name = "CmAFIP"
        Me.CmAFIP.Size = New System.Drawing.Size(53, 33)
        Me.CmAFIP.TabIndex = 14
        Me.CmAFIP.TabStop = False
        Me.CmAFIP.Text = "Consulta AFIP"
        Me.CmAFIP.UseVisualStyleBackColor = True
        '
        'Combotipoprove
        '
        Me.Combotipoprove.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Combotipoprove.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.Combotipoprove.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Combotipoprove.BackColor = System.Drawing.SystemColors.Window
        Me.Combotipoprove.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combotipoprove.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combotipoprove.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Combotipoprove.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combotipoprove.Location = New System.Drawing.Point(173, 118)
        Me.Combotipoprove.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Combotipoprove.Name = "Combotipoprove"
        Me.Combotipoprove.Size = New System.Drawing.Size(215, 20)
        Me.Combotipoprove.TabIndex = 3
        '
        'CbImp
        '
        Me.CbImp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbImp.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CbImp.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbImp.BackColor = System.Drawing.Color.LightCoral
        Me.CbImp.Cursor = System.Windows.Forms.Cursors.Default
        Me.CbImp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbImp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CbImp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CbImp.Location = New System.Drawing.Point(173, 156)
        Me.CbImp.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.CbImp.Name = "CbImp"
        Me.CbImp.Size = New System.Drawing.Size(215, 20)
        Me.CbImp.TabIndex = 5
        '
        'CheckTipo
        '
        Me.CheckTipo.BackColor = System.Drawing.SystemColors.Control
        Me.CheckTipo.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckTipo.Checked = True
        Me.CheckTipo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckTipo.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckTipo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckTipo.Location = New System.Drawing.Point(49, 100)
        Me.CheckTipo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.CheckTipo.Name = "CheckTipo"
        Me.CheckTipo.Size = New System.Drawing.Size(138, 19)
        Me.CheckTipo.TabIndex = 2
        Me.CheckTipo.Text = " Inscripto en Ganancias:"
        Me.CheckTipo.UseVisualStyleBackColor = True
        '
        'MaskCuit
        '
        Me.MaskCuit.AllowPromptAsInput = False
        Me.MaskCuit.BackColor = System.Drawing.Color.LightCoral
        Me.MaskCuit.Location = New System.Drawing.Point(173, 65)
        Me.MaskCuit.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MaskCuit.Mask = "99-99999999-9"
        Me.MaskCuit.Name = "MaskCuit"
        Me.MaskCuit.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.MaskCuit.Size = New System.Drawing.Size(68, 18)
        Me.MaskCuit.TabIndex = 0
        Me.MaskCuit.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'MaskFecha
        '
        Me.MaskFecha.AllowPromptAsInput = False
        Me.MaskFecha.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.MaskFecha.Location = New System.Drawing.Point(173, 353)
        Me.MaskFecha.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MaskFecha.Mask = "99/99/9999"
        Me.MaskFecha.Name = "MaskFecha"
        Me.MaskFecha.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.MaskFecha.Size = New System.Drawing.Size(58, 18)
        Me.MaskFecha.TabIndex = 13
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(53, 234)
        Me.Label14.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(101, 16)
        Me.Label14.TabIndex = 30
        Me.Label14.Text = "E-mail:"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(53, 299)
        Me.Label12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(84, 16)
        Me.Label12.TabIndex = 29
        Me.Label12.Text = "Observaciones:"
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(53, 355)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(119, 16)
        Me.Label11.TabIndex = 28
        Me.Label11.Text = "Constancia de inscripción:"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(53, 141)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(114, 16)
        Me.Label10.TabIndex = 27
        Me.Label10.Text = "Actividad en Ing.Brutos:"
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(53, 372)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(110, 16)
        Me.Label9.TabIndex = 26
        Me.Label9.Text = "Datos de comprobantes:"
        '
        'Lbmotivo
        '
        Me.Lbmotivo.BackColor = System.Drawing.SystemColors.Control
        Me.Lbmotivo.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbmotivo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbmotivo.Location = New System.Drawing.Point(288, 67)
        Me.Lbmotivo.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Lbmotivo.Name = "Lbmotivo"
        Me.Lbmotivo.Size = New System.Drawing.Size(97, 16)
        Me.Lbmotivo.TabIndex = 25
        Me.Lbmotivo.Text = "Label9"
        Me.Lbmotivo.Visible = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(53, 120)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(117, 16)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "Prestaciones p/ganancias:"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(53, 283)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(113, 16)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "Contacto en la empresa:"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(53, 266)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(101, 16)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "Teléfono:"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(53, 216)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(101, 16)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Localidad - Provincia:"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(53, 200)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(101, 16)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Domicilio:"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(53, 159)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(101, 16)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "Imputación sugerida:"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(53, 85)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 16)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Nombre o razón social:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(53, 68)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 16)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "C.U.I.T./D.N.I.:"
        '
        'DGVT
        '
        Me.DGVT.AllowUserToAddRows = False
        Me.DGVT.AllowUserToOrderColumns = True
        Me.DGVT.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.DGVT.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DGVT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGVT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVT.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVT.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DGVT.ColumnHeadersHeight = 19
        Me.DGVT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGVT.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGVTTC, Me.DGVTPV, Me.DGVTCAI, Me.DGVTVto, Me.DGVTCUIT})
        Me.DGVT.Location = New System.Drawing.Point(173, 370)
        Me.DGVT.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.DGVT.MultiSelect = False
        Me.DGVT.Name = "DGVT"
        Me.DGVT.RowHeadersVisible = False
        Me.DGVT.RowHeadersWidth = 25
        Me.DGVT.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGVT.RowTemplate.Height = 14
        Me.DGVT.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVT.Size = New System.Drawing.Size(215, 74)
        Me.DGVT.StandardTab = True
        Me.DGVT.TabIndex = 15
        '
        'DGVTTC
        '
        Me.DGVTTC.DataPropertyName = "tipo_compr"
        Me.DGVTTC.HeaderText = "Tº (tipo de comprobante)"
        Me.DGVTTC.Name = "DGVTTC"
        Me.DGVTTC.Width = 23
        '
        'DGVTPV
        '
        Me.DGVTPV.DataPropertyName = "PV"
        Me.DGVTPV.HeaderText = "P.Vta."
        Me.DGVTPV.MaxInputLength = 4
        Me.DGVTPV.Name = "DGVTPV"
        Me.DGVTPV.Width = 43
        '
        'DGVTCAI
        '
        Me.DGVTCAI.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DGVTCAI.DataPropertyName = "CAI"
        Me.DGVTCAI.HeaderText = "C.A.I."
        Me.DGVTCAI.MaxInputLength = 14
        Me.DGVTCAI.Name = "DGVTCAI"
        '
        'DGVTVto
        '
        Me.DGVTVto.DataPropertyName = "vto"
        Me.DGVTVto.HeaderText = "Vto."
        Me.DGVTVto.MaxInputLength = 10
        Me.DGVTVto.Name = "DGVTVto"
        Me.DGVTVto.Width = 63
        '
        'DGVTCUIT
        '
        Me.DGVTCUIT.DataPropertyName = "CUIT"
        Me.DGVTCUIT.HeaderText = "CUIT"
        Me.DGVTCUIT.Name = "DGVTCUIT"
        Me.DGVTCUIT.Visible = False
        '
        'TxNombre
        '
        Me.TxNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxNombre.BackColor = System.Drawing.Color.LightCoral
        Me.TxNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxNombre.Location = New System.Drawing.Point(173, 82)
        Me.TxNombre.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TxNombre.MaxLength = 60
        Me.TxNombre.Name = "TxNombre"
        Me.TxNombre.Size = New System.Drawing.Size(215, 18)
        Me.TxNombre.TabIndex = 1
        '
        'TxDomicilio
        '
        Me.TxDomicilio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxDomicilio.BackColor = System.Drawing.SystemColors.Window
        Me.TxDomicilio.Location = New System.Drawing.Point(173, 197)
        Me.TxDomicilio.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TxDomicilio.MaxLength = 60
        Me.TxDomicilio.Name = "TxDomicilio"
        Me.TxDomicilio.Size = New System.Drawing.Size(215, 18)
        Me.TxDomicilio.TabIndex = 7
        '
        'TxLocalidad
        '
        Me.TxLocalidad.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxLocalidad.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.TxLocalidad.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.TxLocalidad.BackColor = System.Drawing.SystemColors.Window
        Me.TxLocalidad.Location = New System.Drawing.Point(173, 214)
        Me.TxLocalidad.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TxLocalidad.MaxLength = 30
        Me.TxLocalidad.Name = "TxLocalidad"
        Me.TxLocalidad.Size = New System.Drawing.Size(215, 18)
        Me.TxLocalidad.TabIndex = 8
        '
        'TxMail
        '
        Me.TxMail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxMail.BackColor = System.Drawing.SystemColors.Window
        Me.TxMail.Location = New System.Drawing.Point(173, 231)
        Me.TxMail.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TxMail.MaxLength = 255
        Me.TxMail.Multiline = True
        Me.TxMail.Name = "TxMail"
        Me.TxMail.Size = New System.Drawing.Size(215, 34)
        Me.TxMail.TabIndex = 9
        '
        'TxTelefono
        '
        Me.TxTelefono.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxTelefono.BackColor = System.Drawing.SystemColors.Window
        Me.TxTelefono.Location = New System.Drawing.Point(173, 263)
        Me.TxTelefono.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TxTelefono.MaxLength = 25
        Me.TxTelefono.Name = "TxTelefono"
        Me.TxTelefono.Size = New System.Drawing.Size(215, 18)
        Me.TxTelefono.TabIndex = 10
        '
        'TxContacto
        '
        Me.TxContacto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxContacto.BackColor = System.Drawing.SystemColors.Window
        Me.TxContacto.Location = New System.Drawing.Point(173, 280)
        Me.TxContacto.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TxContacto.MaxLength = 25
        Me.TxContacto.Name = "TxContacto"
        Me.TxContacto.Size = New System.Drawing.Size(215, 18)
        Me.TxContacto.TabIndex = 11
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label15.Location = New System.Drawing.Point(89, 234)
        Me.Label15.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 24)
        Me.Label15.TabIndex = 32
        Me.Label15.Text = "(separar con punto y coma)"
        '
        'CbIVA
        '
        Me.CbIVA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbIVA.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CbIVA.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbIVA.BackColor = System.Drawing.SystemColors.Window
        Me.CbIVA.Cursor = System.Windows.Forms.Cursors.Default
        Me.CbIVA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbIVA.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CbIVA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CbIVA.Location = New System.Drawing.Point(173, 176)
        Me.CbIVA.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.CbIVA.Name = "CbIVA"
        Me.CbIVA.Size = New System.Drawing.Size(215, 20)
        Me.CbIVA.TabIndex = 6
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(53, 180)
        Me.Label13.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(101, 16)
        Me.Label13.TabIndex = 34
        Me.Label13.Text = "Categoría en IVA:"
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
        Me.Label16.Size = New System.Drawing.Size(369, 45)
        Me.Label16.TabIndex = 35
        Me.Label16.Text = "Ingrese aquí los datos completos de los proveedores de su empresa, así como las p" &
    "arametrizaciones que les correspondan."
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picIcon
        '
        Me.picIcon.BackColor = System.Drawing.SystemColors.Control
        Me.picIcon.Cursor = System.Windows.Forms.Cursors.Default
        Me.picIcon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picIcon.Image = My.Resources.Resources.Proveedores
        Me.picIcon.Location = New System.Drawing.Point(12, 12)
        Me.picIcon.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picIcon.TabIndex = 36
        Me.picIcon.TabStop = False
        '
        'TxActIIBB
        '
        Me.TxActIIBB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxActIIBB.BackColor = System.Drawing.SystemColors.Window
        Me.TxActIIBB.Location = New System.Drawing.Point(173, 138)
        Me.TxActIIBB.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TxActIIBB.MaxLength = 60
        Me.TxActIIBB.Name = "TxActIIBB"
        Me.TxActIIBB.Size = New System.Drawing.Size(215, 18)
        Me.TxActIIBB.TabIndex = 238
        '
        'CmATM
        '
        Me.CmATM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmATM.BackColor = System.Drawing.SystemColors.Control
        Me.CmATM.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmATM.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmATM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmATM.Location = New System.Drawing.Point(395, 97)
        Me.CmATM.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.CmATM.Name = "CmATM"
        Me.CmATM.Size = New System.Drawing.Size(53, 33)
        Me.CmATM.TabIndex = 239
        Me.CmATM.TabStop = False
        Me.CmATM.Text = "Consulta ATM"
        Me.CmATM.UseVisualStyleBackColor = True
        '
        'Proveedoresaltas
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Cancela
        Me.ClientSize = New System.Drawing.Size(456, 450)
        Me.Controls.Add(Me.TxActIIBB)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.picIcon)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.TxDomicilio)
        Me.Controls.Add(Me.CbIVA)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.DGVT)
        Me.Controls.Add(Me.MaskFecha)
        Me.Controls.Add(Me.TxMemo)
        Me.Controls.Add(Me.TxContacto)
        Me.Controls.Add(Me.TxTelefono)
        Me.Controls.Add(Me.TxMail)
        Me.Controls.Add(Me.TxLocalidad)
        Me.Controls.Add(Me.TxNombre)
        Me.Controls.Add(Me.CmAFIP)
        Me.Controls.Add(Me.Combotipoprove)
        Me.Controls.Add(Me.CbImp)
        Me.Controls.Add(Me.CheckTipo)
        Me.Controls.Add(Me.Cancela)
        Me.Controls.Add(Me.Acepta)
        Me.Controls.Add(Me.MaskCuit)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Lbmotivo)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CmATM)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Location = New System.Drawing.Point(3, 19)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Proveedoresaltas"
        Me.Opacity = 0.99R
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Alta de proveedor"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGVT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DGVT As System.Windows.Forms.DataGridView
    Friend WithEvents DGVTTC As DataGridViewTextBoxColumn
    Friend WithEvents DGVTPV As DataGridViewTextBoxColumn
    Friend WithEvents DGVTCAI As DataGridViewTextBoxColumn
    Friend WithEvents DGVTVto As DataGridViewTextBoxColumn
    Friend WithEvents DGVTCUIT As DataGridViewTextBoxColumn
    Friend WithEvents TxNombre As TextBox
    Friend WithEvents TxDomicilio As TextBox
    Friend WithEvents TxLocalidad As TextBox
    Friend WithEvents TxMail As TextBox
    Friend WithEvents TxTelefono As TextBox
    Friend WithEvents TxContacto As TextBox
    Public WithEvents Label15 As Label
    Public WithEvents CbIVA As ComboBox
    Public WithEvents Label13 As Label
    Public WithEvents picIcon As PictureBox
    Public WithEvents Label16 As Label
    Public WithEvents Button8 As Button
    Public WithEvents Button2 As Button
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents TxActIIBB As TextBox
    Public WithEvents CmATM As Button
End Class
