<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CuentasComprasAltasFondos
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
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
    Public WithEvents TxMemo As System.Windows.Forms.TextBox
    Public WithEvents ChUso As System.Windows.Forms.CheckBox
    Public WithEvents TxNombre As System.Windows.Forms.TextBox
    Public WithEvents Cbtipo As System.Windows.Forms.ComboBox
    Public WithEvents Cancela As System.Windows.Forms.Button
    Public WithEvents Acepta As System.Windows.Forms.Button
    Public WithEvents MaskCodigo As System.Windows.Forms.MaskedTextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CbPerfilWeb = New System.Windows.Forms.ComboBox()
        Me.Cancela = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Acepta = New System.Windows.Forms.Button()
        Me.CmLinkTest = New System.Windows.Forms.Button()
        Me.TxMemo = New System.Windows.Forms.TextBox()
        Me.ChUso = New System.Windows.Forms.CheckBox()
        Me.TxNombre = New System.Windows.Forms.TextBox()
        Me.Cbtipo = New System.Windows.Forms.ComboBox()
        Me.MaskCodigo = New System.Windows.Forms.MaskedTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ChME = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ChDif = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxClave3 = New System.Windows.Forms.TextBox()
        Me.TxClave2 = New System.Windows.Forms.TextBox()
        Me.TxClave1 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ChVerContraseña = New System.Windows.Forms.CheckBox()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'CbPerfilWeb
        '
        Me.CbPerfilWeb.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CbPerfilWeb.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CbPerfilWeb.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbPerfilWeb.BackColor = System.Drawing.SystemColors.Window
        Me.CbPerfilWeb.Cursor = System.Windows.Forms.Cursors.Default
        Me.CbPerfilWeb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbPerfilWeb.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CbPerfilWeb.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CbPerfilWeb.Items.AddRange(New Object() {"", "Supervielle (empresas)", "Supervielle (personas)", "ICBC", "Zebra"})
        Me.CbPerfilWeb.Location = New System.Drawing.Point(154, 156)
        Me.CbPerfilWeb.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.CbPerfilWeb.Name = "CbPerfilWeb"
        Me.CbPerfilWeb.Size = New System.Drawing.Size(179, 20)
        Me.CbPerfilWeb.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.CbPerfilWeb, "Seleccione la cuenta a la cual se imputará la compra o gasto efectuado.")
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
        Me.Cancela.Location = New System.Drawing.Point(282, 317)
        Me.Cancela.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cancela.Name = "Cancela"
        Me.Cancela.Size = New System.Drawing.Size(53, 46)
        Me.Cancela.TabIndex = 14
        Me.Cancela.Text = "Cancela"
        Me.Cancela.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Cancela, "Cancela la incorporación del registro.")
        Me.Cancela.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button8.BackColor = System.Drawing.SystemColors.Control
        Me.Button8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button8.Image = My.Resources.Resources.Edita_Factura
        Me.Button8.Location = New System.Drawing.Point(311, 31)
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
        Me.Button2.Location = New System.Drawing.Point(311, 8)
        Me.Button2.Name = "Button2"
        Me.Button2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button2.Size = New System.Drawing.Size(24, 24)
        Me.Button2.TabIndex = 235
        Me.Button2.TabStop = False
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Button2, "Copia la pantalla en el portapapeles.")
        Me.Button2.UseVisualStyleBackColor = True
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
        Me.Acepta.Location = New System.Drawing.Point(230, 317)
        Me.Acepta.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Acepta.Name = "Acepta"
        Me.Acepta.Size = New System.Drawing.Size(53, 46)
        Me.Acepta.TabIndex = 13
        Me.Acepta.Text = "Acepta"
        Me.Acepta.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Acepta, "Incorpora un nuevo registro.")
        Me.Acepta.UseVisualStyleBackColor = True
        '
        'CmLinkTest
        '
        Me.CmLinkTest.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmLinkTest.BackColor = System.Drawing.SystemColors.Control
        Me.CmLinkTest.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmLinkTest.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmLinkTest.Image = My.Resources.Resources.Link
        Me.CmLinkTest.Location = New System.Drawing.Point(312, 227)
        Me.CmLinkTest.Name = "CmLinkTest"
        Me.CmLinkTest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmLinkTest.Size = New System.Drawing.Size(24, 17)
        Me.CmLinkTest.TabIndex = 249
        Me.CmLinkTest.TabStop = False
        Me.CmLinkTest.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.CmLinkTest, "Conexión a una página web bancaria con claves y contraseñas")
        Me.CmLinkTest.UseVisualStyleBackColor = True
        '
        'TxMemo
        '
        Me.TxMemo.AcceptsReturn = True
        Me.TxMemo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxMemo.BackColor = System.Drawing.SystemColors.Window
        Me.TxMemo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxMemo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxMemo.Location = New System.Drawing.Point(152, 244)
        Me.TxMemo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TxMemo.MaxLength = 255
        Me.TxMemo.Multiline = True
        Me.TxMemo.Name = "TxMemo"
        Me.TxMemo.Size = New System.Drawing.Size(183, 63)
        Me.TxMemo.TabIndex = 12
        '
        'ChUso
        '
        Me.ChUso.BackColor = System.Drawing.SystemColors.Control
        Me.ChUso.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChUso.Checked = True
        Me.ChUso.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChUso.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChUso.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChUso.Location = New System.Drawing.Point(51, 104)
        Me.ChUso.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ChUso.Name = "ChUso"
        Me.ChUso.Size = New System.Drawing.Size(115, 14)
        Me.ChUso.TabIndex = 3
        Me.ChUso.Text = "Cuenta en uso:"
        Me.ChUso.UseVisualStyleBackColor = True
        '
        'TxNombre
        '
        Me.TxNombre.AcceptsReturn = True
        Me.TxNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxNombre.BackColor = System.Drawing.Color.LightCoral
        Me.TxNombre.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxNombre.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxNombre.Location = New System.Drawing.Point(152, 84)
        Me.TxNombre.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TxNombre.MaxLength = 55
        Me.TxNombre.Name = "TxNombre"
        Me.TxNombre.Size = New System.Drawing.Size(183, 18)
        Me.TxNombre.TabIndex = 2
        '
        'Cbtipo
        '
        Me.Cbtipo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cbtipo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.Cbtipo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Cbtipo.BackColor = System.Drawing.Color.LightCoral
        Me.Cbtipo.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cbtipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbtipo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Cbtipo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Cbtipo.Items.AddRange(New Object() {"0 - Caja secundaria (Activo)", "1 - Caja principal (Activo)", "2 - Oculta", "3 - Banco (Activo)", "4 - Cuenta común (Activo o Pasivo)", "5 - Cheques diferidos (Pasivo)", "6 - Valores al cobro (Activo)", "7 - Resultado + (Resultado)", "8 - Resultado -- (Resultado)", "9 - Otros valores a pagar (Pasivo)"})
        Me.Cbtipo.Location = New System.Drawing.Point(152, 120)
        Me.Cbtipo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cbtipo.Name = "Cbtipo"
        Me.Cbtipo.Size = New System.Drawing.Size(183, 20)
        Me.Cbtipo.TabIndex = 4
        '
        'MaskCodigo
        '
        Me.MaskCodigo.AllowPromptAsInput = False
        Me.MaskCodigo.BackColor = System.Drawing.Color.LightCoral
        Me.MaskCodigo.Location = New System.Drawing.Point(152, 67)
        Me.MaskCodigo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MaskCodigo.Mask = "99"
        Me.MaskCodigo.Name = "MaskCodigo"
        Me.MaskCodigo.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.MaskCodigo.Size = New System.Drawing.Size(18, 18)
        Me.MaskCodigo.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(52, 246)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(84, 16)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Observaciones:"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(52, 87)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 16)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Nombre de la cuenta:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(52, 70)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 16)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Código asignado:"
        '
        'ChME
        '
        Me.ChME.BackColor = System.Drawing.SystemColors.Control
        Me.ChME.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChME.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChME.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChME.Location = New System.Drawing.Point(51, 140)
        Me.ChME.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ChME.Name = "ChME"
        Me.ChME.Size = New System.Drawing.Size(115, 16)
        Me.ChME.TabIndex = 5
        Me.ChME.Text = "Moneda extranjera:"
        Me.ChME.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(52, 123)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 16)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Tipo de cuenta:"
        '
        'ChDif
        '
        Me.ChDif.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChDif.BackColor = System.Drawing.SystemColors.Control
        Me.ChDif.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChDif.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChDif.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChDif.Location = New System.Drawing.Point(203, 140)
        Me.ChDif.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ChDif.Name = "ChDif"
        Me.ChDif.Size = New System.Drawing.Size(132, 16)
        Me.ChDif.TabIndex = 6
        Me.ChDif.Text = "Emite cheques diferidos:"
        Me.ChDif.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(54, 9)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(257, 45)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Configure las cuentas que manejará el sistema en el módulo de fondos. No dude en " &
    "solicitar asisencia si lo juzga necesario."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxClave3
        '
        Me.TxClave3.AcceptsReturn = True
        Me.TxClave3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxClave3.BackColor = System.Drawing.SystemColors.Window
        Me.TxClave3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxClave3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxClave3.Location = New System.Drawing.Point(152, 209)
        Me.TxClave3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TxClave3.MaxLength = 30
        Me.TxClave3.Name = "TxClave3"
        Me.TxClave3.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxClave3.Size = New System.Drawing.Size(183, 18)
        Me.TxClave3.TabIndex = 10
        '
        'TxClave2
        '
        Me.TxClave2.AcceptsReturn = True
        Me.TxClave2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxClave2.BackColor = System.Drawing.SystemColors.Window
        Me.TxClave2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxClave2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxClave2.Location = New System.Drawing.Point(152, 192)
        Me.TxClave2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TxClave2.MaxLength = 30
        Me.TxClave2.Name = "TxClave2"
        Me.TxClave2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxClave2.Size = New System.Drawing.Size(183, 18)
        Me.TxClave2.TabIndex = 9
        '
        'TxClave1
        '
        Me.TxClave1.AcceptsReturn = True
        Me.TxClave1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxClave1.BackColor = System.Drawing.SystemColors.Window
        Me.TxClave1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxClave1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxClave1.Location = New System.Drawing.Point(152, 175)
        Me.TxClave1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TxClave1.MaxLength = 30
        Me.TxClave1.Name = "TxClave1"
        Me.TxClave1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxClave1.Size = New System.Drawing.Size(183, 18)
        Me.TxClave1.TabIndex = 8
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(52, 211)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(104, 16)
        Me.Label10.TabIndex = 248
        Me.Label10.Text = "Clave 3:"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(52, 194)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(104, 16)
        Me.Label9.TabIndex = 247
        Me.Label9.Text = "Clave 2:"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(52, 177)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(104, 16)
        Me.Label8.TabIndex = 246
        Me.Label8.Text = "Clave 1:"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(52, 160)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 16)
        Me.Label7.TabIndex = 245
        Me.Label7.Text = "Perfil conexión web:"
        '
        'ChVerContraseña
        '
        Me.ChVerContraseña.BackColor = System.Drawing.SystemColors.Control
        Me.ChVerContraseña.CausesValidation = False
        Me.ChVerContraseña.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChVerContraseña.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChVerContraseña.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChVerContraseña.Location = New System.Drawing.Point(51, 227)
        Me.ChVerContraseña.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ChVerContraseña.Name = "ChVerContraseña"
        Me.ChVerContraseña.Size = New System.Drawing.Size(115, 18)
        Me.ChVerContraseña.TabIndex = 11
        Me.ChVerContraseña.TabStop = False
        Me.ChVerContraseña.Text = "Ver claves:"
        Me.ChVerContraseña.UseVisualStyleBackColor = True
        '
        'picIcon
        '
        Me.picIcon.BackColor = System.Drawing.SystemColors.Control
        Me.picIcon.Cursor = System.Windows.Forms.Cursors.Default
        Me.picIcon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picIcon.Image = My.Resources.Resources.Dollar1
        Me.picIcon.Location = New System.Drawing.Point(12, 12)
        Me.picIcon.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picIcon.TabIndex = 19
        Me.picIcon.TabStop = False
        '
        'CuentasComprasAltasFondos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(5.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Cancela
        Me.ClientSize = New System.Drawing.Size(345, 372)
        Me.Controls.Add(Me.CmLinkTest)
        Me.Controls.Add(Me.TxMemo)
        Me.Controls.Add(Me.ChVerContraseña)
        Me.Controls.Add(Me.TxClave3)
        Me.Controls.Add(Me.TxClave2)
        Me.Controls.Add(Me.TxClave1)
        Me.Controls.Add(Me.CbPerfilWeb)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.picIcon)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ChDif)
        Me.Controls.Add(Me.ChME)
        Me.Controls.Add(Me.ChUso)
        Me.Controls.Add(Me.TxNombre)
        Me.Controls.Add(Me.Cbtipo)
        Me.Controls.Add(Me.Cancela)
        Me.Controls.Add(Me.Acepta)
        Me.Controls.Add(Me.MaskCodigo)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 19)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CuentasComprasAltasFondos"
        Me.Opacity = 0.99R
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Alta de cuenta"
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents ChME As CheckBox
    Public WithEvents Label3 As Label
    Public WithEvents ChDif As CheckBox
    Public WithEvents picIcon As PictureBox
    Public WithEvents Label4 As Label
    Public WithEvents Button8 As Button
    Public WithEvents Button2 As Button
    Public WithEvents TxClave3 As TextBox
    Public WithEvents TxClave2 As TextBox
    Public WithEvents TxClave1 As TextBox
    Public WithEvents Label10 As Label
    Public WithEvents Label9 As Label
    Public WithEvents Label8 As Label
    Public WithEvents Label7 As Label
    Public WithEvents CbPerfilWeb As ComboBox
    Public WithEvents ChVerContraseña As CheckBox
    Public WithEvents CmLinkTest As Button
End Class
