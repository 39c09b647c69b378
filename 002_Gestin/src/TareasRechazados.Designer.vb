<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TareasRechazados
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
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Maskdia As System.Windows.Forms.MaskedTextBox
    Public WithEvents Lblcontroli As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label

    'TareasRechazados utiliza Windows Forms Designer.
    'Se puede modificar con el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TareasRechazados))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Cancela = New System.Windows.Forms.Button()
        Me.Registra = New System.Windows.Forms.Button()
        Me.Maskdia = New System.Windows.Forms.MaskedTextBox()
        Me.Lblcontroli = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBoxCompras = New System.Windows.Forms.GroupBox()
        Me.LbNroP = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.LbCuitP = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.LbNombreP = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextNeto_1 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.GroupBoxFondos = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CbFondos = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.GroupBoxVentas = New System.Windows.Forms.GroupBox()
        Me.LbVCuit = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.CbTC = New System.Windows.Forms.ComboBox()
        Me.TextNeto_0 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LbDetF2 = New System.Windows.Forms.Label()
        Me.LbDetF1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LbCliente = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.LbNroND = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GroupBoxDatos = New System.Windows.Forms.GroupBox()
        Me.LbNro = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.LbDesc = New System.Windows.Forms.Label()
        Me.LbVto = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LbRecibido = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LbImporte = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LbOp = New System.Windows.Forms.Label()
        Me.PrintForm1 = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(Me.components)
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LbErrorCuenta = New System.Windows.Forms.Label()
        Me.LbIdValor = New System.Windows.Forms.Label()
        Me.GroupBoxFondosValores = New System.Windows.Forms.GroupBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBoxCompras.SuspendLayout()
        Me.GroupBoxFondos.SuspendLayout()
        Me.GroupBoxVentas.SuspendLayout()
        Me.GroupBoxDatos.SuspendLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxFondosValores.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'Command2
        '
        Me.Command2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Command2.BackColor = System.Drawing.SystemColors.Control
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Image = My.Resources.Resources.SelectAll
        Me.Command2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Command2.Location = New System.Drawing.Point(256, 65)
        Me.Command2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(176, 22)
        Me.Command2.TabIndex = 37
        Me.Command2.Text = "Seleccione el valor rechazado:"
        Me.Command2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Command2, "Pre-selecciona los valores a transferir.")
        Me.Command2.UseVisualStyleBackColor = True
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
        Me.Cancela.Location = New System.Drawing.Point(379, 406)
        Me.Cancela.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cancela.Name = "Cancela"
        Me.Cancela.Size = New System.Drawing.Size(53, 46)
        Me.Cancela.TabIndex = 40
        Me.Cancela.Text = "Cancela"
        Me.Cancela.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Cancela, "Cancela la registración.")
        Me.Cancela.UseVisualStyleBackColor = True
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
        Me.Registra.Location = New System.Drawing.Point(327, 406)
        Me.Registra.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Registra.Name = "Registra"
        Me.Registra.Size = New System.Drawing.Size(53, 46)
        Me.Registra.TabIndex = 39
        Me.Registra.Text = "Registra"
        Me.Registra.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Registra, "Incorpora nuevos registros.")
        Me.Registra.UseVisualStyleBackColor = True
        '
        'Maskdia
        '
        Me.Maskdia.AllowPromptAsInput = False
        Me.Maskdia.Location = New System.Drawing.Point(151, 67)
        Me.Maskdia.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Maskdia.Mask = "99"
        Me.Maskdia.Name = "Maskdia"
        Me.Maskdia.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.Maskdia.Size = New System.Drawing.Size(18, 18)
        Me.Maskdia.TabIndex = 0
        Me.Maskdia.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Lblcontroli
        '
        Me.Lblcontroli.BackColor = System.Drawing.SystemColors.Control
        Me.Lblcontroli.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lblcontroli.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lblcontroli.Location = New System.Drawing.Point(167, 70)
        Me.Lblcontroli.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Lblcontroli.Name = "Lblcontroli"
        Me.Lblcontroli.Size = New System.Drawing.Size(61, 16)
        Me.Lblcontroli.TabIndex = 12
        Me.Lblcontroli.Text = "Label5"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(54, 70)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 16)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Fecha de proceso:"
        '
        'GroupBoxCompras
        '
        Me.GroupBoxCompras.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxCompras.Controls.Add(Me.LbNroP)
        Me.GroupBoxCompras.Controls.Add(Me.Label28)
        Me.GroupBoxCompras.Controls.Add(Me.LbCuitP)
        Me.GroupBoxCompras.Controls.Add(Me.Label11)
        Me.GroupBoxCompras.Controls.Add(Me.Label27)
        Me.GroupBoxCompras.Controls.Add(Me.LbNombreP)
        Me.GroupBoxCompras.Controls.Add(Me.Label21)
        Me.GroupBoxCompras.Controls.Add(Me.TextNeto_1)
        Me.GroupBoxCompras.Controls.Add(Me.Label22)
        Me.GroupBoxCompras.Controls.Add(Me.Label24)
        Me.GroupBoxCompras.Controls.Add(Me.Label26)
        Me.GroupBoxCompras.Enabled = False
        Me.GroupBoxCompras.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxCompras.Location = New System.Drawing.Point(55, 305)
        Me.GroupBoxCompras.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBoxCompras.Name = "GroupBoxCompras"
        Me.GroupBoxCompras.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBoxCompras.Size = New System.Drawing.Size(377, 93)
        Me.GroupBoxCompras.TabIndex = 44
        Me.GroupBoxCompras.TabStop = False
        Me.GroupBoxCompras.Text = "Módulo de Compras-gastos"
        '
        'LbNroP
        '
        Me.LbNroP.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LbNroP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LbNroP.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbNroP.Location = New System.Drawing.Point(299, 51)
        Me.LbNroP.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbNroP.Name = "LbNroP"
        Me.LbNroP.Size = New System.Drawing.Size(70, 18)
        Me.LbNroP.TabIndex = 48
        Me.LbNroP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label28
        '
        Me.Label28.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label28.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(272, 54)
        Me.Label28.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(78, 12)
        Me.Label28.TabIndex = 49
        Me.Label28.Text = "Nro.:"
        '
        'LbCuitP
        '
        Me.LbCuitP.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LbCuitP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LbCuitP.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbCuitP.Location = New System.Drawing.Point(299, 34)
        Me.LbCuitP.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbCuitP.Name = "LbCuitP"
        Me.LbCuitP.Size = New System.Drawing.Size(70, 18)
        Me.LbCuitP.TabIndex = 47
        Me.LbCuitP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label11.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(272, 37)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(78, 12)
        Me.Label11.TabIndex = 48
        Me.Label11.Text = "CUIT:"
        '
        'Label27
        '
        Me.Label27.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label27.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label27.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(77, 51)
        Me.Label27.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(191, 18)
        Me.Label27.TabIndex = 23
        Me.Label27.Text = "99- Otros comprobantes"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LbNombreP
        '
        Me.LbNombreP.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LbNombreP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LbNombreP.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbNombreP.Location = New System.Drawing.Point(77, 34)
        Me.LbNombreP.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbNombreP.Name = "LbNombreP"
        Me.LbNombreP.Size = New System.Drawing.Size(191, 18)
        Me.LbNombreP.TabIndex = 22
        Me.LbNombreP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label21.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(13, 37)
        Me.Label21.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(78, 12)
        Me.Label21.TabIndex = 21
        Me.Label21.Text = "Proveedor:"
        '
        'TextNeto_1
        '
        Me.TextNeto_1.AcceptsReturn = True
        Me.TextNeto_1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TextNeto_1.BackColor = System.Drawing.SystemColors.Window
        Me.TextNeto_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextNeto_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextNeto_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextNeto_1.Location = New System.Drawing.Point(77, 69)
        Me.TextNeto_1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TextNeto_1.MaxLength = 0
        Me.TextNeto_1.Name = "TextNeto_1"
        Me.TextNeto_1.Size = New System.Drawing.Size(69, 18)
        Me.TextNeto_1.TabIndex = 20
        Me.TextNeto_1.Text = "0.00"
        Me.TextNeto_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label22.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(13, 72)
        Me.Label22.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(78, 12)
        Me.Label22.TabIndex = 19
        Me.Label22.Text = "Gastos:"
        '
        'Label24
        '
        Me.Label24.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label24.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(13, 54)
        Me.Label24.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(78, 12)
        Me.Label24.TabIndex = 17
        Me.Label24.Text = "Comprobante:"
        '
        'Label26
        '
        Me.Label26.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label26.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(13, 18)
        Me.Label26.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(239, 12)
        Me.Label26.TabIndex = 0
        Me.Label26.Text = "El sistema registrará una Nota de Débito del proveedor:"
        '
        'GroupBoxFondos
        '
        Me.GroupBoxFondos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxFondos.Controls.Add(Me.Label4)
        Me.GroupBoxFondos.Controls.Add(Me.CbFondos)
        Me.GroupBoxFondos.Controls.Add(Me.Label19)
        Me.GroupBoxFondos.Controls.Add(Me.Label25)
        Me.GroupBoxFondos.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxFondos.Location = New System.Drawing.Point(55, 305)
        Me.GroupBoxFondos.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBoxFondos.Name = "GroupBoxFondos"
        Me.GroupBoxFondos.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBoxFondos.Size = New System.Drawing.Size(377, 93)
        Me.GroupBoxFondos.TabIndex = 49
        Me.GroupBoxFondos.TabStop = False
        Me.GroupBoxFondos.Text = "Módulo de Fondos"
        Me.GroupBoxFondos.Visible = False
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(77, 70)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(191, 18)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "Falta info del movimiento"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CbFondos
        '
        Me.CbFondos.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CbFondos.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CbFondos.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbFondos.BackColor = System.Drawing.Color.LightCoral
        Me.CbFondos.Cursor = System.Windows.Forms.Cursors.Default
        Me.CbFondos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbFondos.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CbFondos.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbFondos.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CbFondos.Location = New System.Drawing.Point(77, 51)
        Me.CbFondos.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.CbFondos.Name = "CbFondos"
        Me.CbFondos.Size = New System.Drawing.Size(191, 20)
        Me.CbFondos.TabIndex = 24
        '
        'Label19
        '
        Me.Label19.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label19.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(13, 53)
        Me.Label19.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(78, 12)
        Me.Label19.TabIndex = 21
        Me.Label19.Text = "Cuenta:"
        '
        'Label25
        '
        Me.Label25.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label25.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(13, 19)
        Me.Label25.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(354, 25)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "El sistema registrará un ajuste en la siguiente cuenta de fondos, para representa" & _
    "r el correcto saldo luego del rechazo del valor:"
        '
        'GroupBoxVentas
        '
        Me.GroupBoxVentas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxVentas.Controls.Add(Me.LbVCuit)
        Me.GroupBoxVentas.Controls.Add(Me.Label16)
        Me.GroupBoxVentas.Controls.Add(Me.CbTC)
        Me.GroupBoxVentas.Controls.Add(Me.TextNeto_0)
        Me.GroupBoxVentas.Controls.Add(Me.Label1)
        Me.GroupBoxVentas.Controls.Add(Me.LbDetF2)
        Me.GroupBoxVentas.Controls.Add(Me.LbDetF1)
        Me.GroupBoxVentas.Controls.Add(Me.Label5)
        Me.GroupBoxVentas.Controls.Add(Me.LbCliente)
        Me.GroupBoxVentas.Controls.Add(Me.Label18)
        Me.GroupBoxVentas.Controls.Add(Me.Label17)
        Me.GroupBoxVentas.Controls.Add(Me.LbNroND)
        Me.GroupBoxVentas.Controls.Add(Me.Label15)
        Me.GroupBoxVentas.Controls.Add(Me.Label14)
        Me.GroupBoxVentas.Controls.Add(Me.Label13)
        Me.GroupBoxVentas.Enabled = False
        Me.GroupBoxVentas.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxVentas.Location = New System.Drawing.Point(55, 164)
        Me.GroupBoxVentas.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBoxVentas.Name = "GroupBoxVentas"
        Me.GroupBoxVentas.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBoxVentas.Size = New System.Drawing.Size(377, 133)
        Me.GroupBoxVentas.TabIndex = 43
        Me.GroupBoxVentas.TabStop = False
        Me.GroupBoxVentas.Text = "Módulo de Ventas"
        '
        'LbVCuit
        '
        Me.LbVCuit.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LbVCuit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LbVCuit.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbVCuit.Location = New System.Drawing.Point(299, 35)
        Me.LbVCuit.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbVCuit.Name = "LbVCuit"
        Me.LbVCuit.Size = New System.Drawing.Size(70, 18)
        Me.LbVCuit.TabIndex = 31
        Me.LbVCuit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label16.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(272, 38)
        Me.Label16.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(78, 12)
        Me.Label16.TabIndex = 30
        Me.Label16.Text = "CUIT:"
        '
        'CbTC
        '
        Me.CbTC.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CbTC.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CbTC.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbTC.BackColor = System.Drawing.Color.LightCoral
        Me.CbTC.Cursor = System.Windows.Forms.Cursors.Default
        Me.CbTC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbTC.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CbTC.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbTC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CbTC.Location = New System.Drawing.Point(77, 53)
        Me.CbTC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.CbTC.Name = "CbTC"
        Me.CbTC.Size = New System.Drawing.Size(191, 20)
        Me.CbTC.TabIndex = 15
        '
        'TextNeto_0
        '
        Me.TextNeto_0.AcceptsReturn = True
        Me.TextNeto_0.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.TextNeto_0.BackColor = System.Drawing.SystemColors.Window
        Me.TextNeto_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextNeto_0.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextNeto_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextNeto_0.Location = New System.Drawing.Point(77, 109)
        Me.TextNeto_0.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TextNeto_0.MaxLength = 0
        Me.TextNeto_0.Name = "TextNeto_0"
        Me.TextNeto_0.Size = New System.Drawing.Size(68, 18)
        Me.TextNeto_0.TabIndex = 20
        Me.TextNeto_0.Text = "0.00"
        Me.TextNeto_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label1.Enabled = False
        Me.Label1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.InactiveCaption
        Me.Label1.Location = New System.Drawing.Point(143, 112)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(208, 12)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "(se agregará la alícuota de IVA predeterminada)."
        '
        'LbDetF2
        '
        Me.LbDetF2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LbDetF2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LbDetF2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbDetF2.Location = New System.Drawing.Point(77, 91)
        Me.LbDetF2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbDetF2.Name = "LbDetF2"
        Me.LbDetF2.Size = New System.Drawing.Size(292, 18)
        Me.LbDetF2.TabIndex = 28
        Me.LbDetF2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LbDetF1
        '
        Me.LbDetF1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LbDetF1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LbDetF1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbDetF1.Location = New System.Drawing.Point(77, 73)
        Me.LbDetF1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbDetF1.Name = "LbDetF1"
        Me.LbDetF1.Size = New System.Drawing.Size(292, 18)
        Me.LbDetF1.TabIndex = 24
        Me.LbDetF1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(13, 77)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(78, 12)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Detalle:"
        '
        'LbCliente
        '
        Me.LbCliente.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LbCliente.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LbCliente.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbCliente.Location = New System.Drawing.Point(77, 35)
        Me.LbCliente.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbCliente.Name = "LbCliente"
        Me.LbCliente.Size = New System.Drawing.Size(191, 18)
        Me.LbCliente.TabIndex = 22
        Me.LbCliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label18.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(13, 38)
        Me.Label18.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(78, 12)
        Me.Label18.TabIndex = 21
        Me.Label18.Text = "Cliente:"
        '
        'Label17
        '
        Me.Label17.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label17.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(13, 112)
        Me.Label17.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(78, 12)
        Me.Label17.TabIndex = 19
        Me.Label17.Text = "Gastos:"
        '
        'LbNroND
        '
        Me.LbNroND.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LbNroND.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LbNroND.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbNroND.Location = New System.Drawing.Point(299, 54)
        Me.LbNroND.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbNroND.Name = "LbNroND"
        Me.LbNroND.Size = New System.Drawing.Size(70, 18)
        Me.LbNroND.TabIndex = 18
        Me.LbNroND.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label15.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(13, 56)
        Me.Label15.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(78, 12)
        Me.Label15.TabIndex = 17
        Me.Label15.Text = "Comprobante:"
        '
        'Label14
        '
        Me.Label14.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label14.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(272, 56)
        Me.Label14.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(78, 12)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "Nº:"
        '
        'Label13
        '
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label13.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(13, 19)
        Me.Label13.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(239, 12)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "El sistema registrará una Nota de Débito al cliente:"
        '
        'GroupBoxDatos
        '
        Me.GroupBoxDatos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxDatos.Controls.Add(Me.LbNro)
        Me.GroupBoxDatos.Controls.Add(Me.Label10)
        Me.GroupBoxDatos.Controls.Add(Me.LbDesc)
        Me.GroupBoxDatos.Controls.Add(Me.LbVto)
        Me.GroupBoxDatos.Controls.Add(Me.Label8)
        Me.GroupBoxDatos.Controls.Add(Me.LbRecibido)
        Me.GroupBoxDatos.Controls.Add(Me.Label3)
        Me.GroupBoxDatos.Controls.Add(Me.LbImporte)
        Me.GroupBoxDatos.Controls.Add(Me.Label6)
        Me.GroupBoxDatos.Controls.Add(Me.Label7)
        Me.GroupBoxDatos.Enabled = False
        Me.GroupBoxDatos.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxDatos.Location = New System.Drawing.Point(55, 95)
        Me.GroupBoxDatos.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBoxDatos.Name = "GroupBoxDatos"
        Me.GroupBoxDatos.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBoxDatos.Size = New System.Drawing.Size(377, 61)
        Me.GroupBoxDatos.TabIndex = 45
        Me.GroupBoxDatos.TabStop = False
        Me.GroupBoxDatos.Text = "Datos del valor recibido rechazado"
        '
        'LbNro
        '
        Me.LbNro.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LbNro.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LbNro.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbNro.Location = New System.Drawing.Point(299, 37)
        Me.LbNro.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbNro.Name = "LbNro"
        Me.LbNro.Size = New System.Drawing.Size(70, 18)
        Me.LbNro.TabIndex = 42
        Me.LbNro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(274, 40)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(62, 12)
        Me.Label10.TabIndex = 41
        Me.Label10.Text = "Nº:"
        '
        'LbDesc
        '
        Me.LbDesc.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LbDesc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LbDesc.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbDesc.Location = New System.Drawing.Point(77, 37)
        Me.LbDesc.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbDesc.Name = "LbDesc"
        Me.LbDesc.Size = New System.Drawing.Size(191, 18)
        Me.LbDesc.TabIndex = 40
        Me.LbDesc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LbVto
        '
        Me.LbVto.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LbVto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LbVto.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbVto.Location = New System.Drawing.Point(201, 19)
        Me.LbVto.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbVto.Name = "LbVto"
        Me.LbVto.Size = New System.Drawing.Size(67, 18)
        Me.LbVto.TabIndex = 39
        Me.LbVto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(175, 22)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(78, 12)
        Me.Label8.TabIndex = 38
        Me.Label8.Text = "Vto.:"
        '
        'LbRecibido
        '
        Me.LbRecibido.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LbRecibido.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LbRecibido.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbRecibido.Location = New System.Drawing.Point(77, 19)
        Me.LbRecibido.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbRecibido.Name = "LbRecibido"
        Me.LbRecibido.Size = New System.Drawing.Size(68, 18)
        Me.LbRecibido.TabIndex = 22
        Me.LbRecibido.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(13, 22)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 12)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "Recepción:"
        '
        'LbImporte
        '
        Me.LbImporte.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LbImporte.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LbImporte.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbImporte.Location = New System.Drawing.Point(299, 19)
        Me.LbImporte.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbImporte.Name = "LbImporte"
        Me.LbImporte.Size = New System.Drawing.Size(70, 18)
        Me.LbImporte.TabIndex = 18
        Me.LbImporte.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(13, 40)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 12)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Descripción:"
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(274, 22)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 12)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "$:"
        '
        'LbOp
        '
        Me.LbOp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LbOp.Location = New System.Drawing.Point(11, 282)
        Me.LbOp.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbOp.Name = "LbOp"
        Me.LbOp.Size = New System.Drawing.Size(40, 15)
        Me.LbOp.TabIndex = 46
        Me.LbOp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LbOp.Visible = False
        '
        'PrintForm1
        '
        Me.PrintForm1.DocumentName = "document"
        Me.PrintForm1.Form = Me
        Me.PrintForm1.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter
        Me.PrintForm1.PrinterSettings = CType(resources.GetObject("PrintForm1.PrinterSettings"), System.Drawing.Printing.PrinterSettings)
        Me.PrintForm1.PrintFileName = Nothing
        '
        'picIcon
        '
        Me.picIcon.BackColor = System.Drawing.SystemColors.Control
        Me.picIcon.Cursor = System.Windows.Forms.Cursors.Default
        Me.picIcon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picIcon.Image = My.Resources.Resources.DollarAddBlue
        Me.picIcon.Location = New System.Drawing.Point(12, 12)
        Me.picIcon.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picIcon.TabIndex = 98
        Me.picIcon.TabStop = False
        '
        'Label9
        '
        Me.Label9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(55, 9)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(352, 45)
        Me.Label9.TabIndex = 99
        Me.Label9.Text = "Procese la registración de un cheque que ha sido rechazado, sea que esté en carte" & _
    "ra, depositado en cuenta o entregado a algún proveedor."
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LbErrorCuenta
        '
        Me.LbErrorCuenta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LbErrorCuenta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LbErrorCuenta.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbErrorCuenta.ForeColor = System.Drawing.Color.Red
        Me.LbErrorCuenta.Location = New System.Drawing.Point(55, 407)
        Me.LbErrorCuenta.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbErrorCuenta.Name = "LbErrorCuenta"
        Me.LbErrorCuenta.Size = New System.Drawing.Size(268, 44)
        Me.LbErrorCuenta.TabIndex = 100
        Me.LbErrorCuenta.Text = "Falta agregar la imputación '99- A imputar en estudio' en las cuentas de ingresos" & _
    "."
        Me.LbErrorCuenta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LbErrorCuenta.Visible = False
        '
        'LbIdValor
        '
        Me.LbIdValor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LbIdValor.Location = New System.Drawing.Point(11, 310)
        Me.LbIdValor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbIdValor.Name = "LbIdValor"
        Me.LbIdValor.Size = New System.Drawing.Size(40, 15)
        Me.LbIdValor.TabIndex = 102
        Me.LbIdValor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LbIdValor.Visible = False
        '
        'GroupBoxFondosValores
        '
        Me.GroupBoxFondosValores.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxFondosValores.Controls.Add(Me.Label23)
        Me.GroupBoxFondosValores.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxFondosValores.Location = New System.Drawing.Point(55, 305)
        Me.GroupBoxFondosValores.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBoxFondosValores.Name = "GroupBoxFondosValores"
        Me.GroupBoxFondosValores.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBoxFondosValores.Size = New System.Drawing.Size(377, 93)
        Me.GroupBoxFondosValores.TabIndex = 103
        Me.GroupBoxFondosValores.TabStop = False
        Me.GroupBoxFondosValores.Text = "Módulo de Fondos"
        Me.GroupBoxFondosValores.Visible = False
        '
        'Label23
        '
        Me.Label23.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label23.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(13, 19)
        Me.Label23.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(356, 64)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "Como el valor seleccionado se encuentra aún 'en cartera', el sistema lo dará defi" & _
    "nitivamente de baja. El importe a cobrar quedará representado en la Nota de Débi" & _
    "to de la cuenta del cliente." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Button8
        '
        Me.Button8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button8.BackColor = System.Drawing.SystemColors.Control
        Me.Button8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button8.Image = My.Resources.Resources.Edita_Factura
        Me.Button8.Location = New System.Drawing.Point(408, 31)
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
        Me.Button2.Location = New System.Drawing.Point(408, 8)
        Me.Button2.Name = "Button2"
        Me.Button2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button2.Size = New System.Drawing.Size(24, 24)
        Me.Button2.TabIndex = 235
        Me.Button2.TabStop = False
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Button2, "Copia la pantalla en el portapapeles.")
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TareasRechazados
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Cancela
        Me.ClientSize = New System.Drawing.Size(440, 460)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.GroupBoxFondosValores)
        Me.Controls.Add(Me.LbIdValor)
        Me.Controls.Add(Me.GroupBoxCompras)
        Me.Controls.Add(Me.LbErrorCuenta)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.picIcon)
        Me.Controls.Add(Me.LbOp)
        Me.Controls.Add(Me.Maskdia)
        Me.Controls.Add(Me.GroupBoxDatos)
        Me.Controls.Add(Me.GroupBoxVentas)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.Cancela)
        Me.Controls.Add(Me.Registra)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Lblcontroli)
        Me.Controls.Add(Me.GroupBoxFondos)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 19)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(378, 243)
        Me.Name = "TareasRechazados"
        Me.Opacity = 0.99R
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Rechazo de valores recibidos"
        Me.GroupBoxCompras.ResumeLayout(False)
        Me.GroupBoxCompras.PerformLayout()
        Me.GroupBoxFondos.ResumeLayout(False)
        Me.GroupBoxVentas.ResumeLayout(False)
        Me.GroupBoxVentas.PerformLayout()
        Me.GroupBoxDatos.ResumeLayout(False)
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxFondosValores.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBoxCompras As System.Windows.Forms.GroupBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents LbNombreP As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents TextNeto_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxVentas As System.Windows.Forms.GroupBox
    Friend WithEvents LbCliente As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents TextNeto_0 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents LbNroND As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents CbTC As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Cancela As System.Windows.Forms.Button
    Public WithEvents Registra As System.Windows.Forms.Button
    Friend WithEvents GroupBoxDatos As System.Windows.Forms.GroupBox
    Friend WithEvents LbNro As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents LbDesc As System.Windows.Forms.Label
    Friend WithEvents LbVto As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LbRecibido As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LbImporte As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LbOp As System.Windows.Forms.Label
    Friend WithEvents LbCuitP As System.Windows.Forms.Label
    Friend WithEvents LbNroP As System.Windows.Forms.Label
    Friend WithEvents LbDetF1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LbDetF2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxFondos As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents CbFondos As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LbVCuit As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents PrintForm1 As Microsoft.VisualBasic.PowerPacks.Printing.PrintForm
    Public WithEvents picIcon As System.Windows.Forms.PictureBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents LbErrorCuenta As System.Windows.Forms.Label
    Friend WithEvents LbIdValor As System.Windows.Forms.Label
    Friend WithEvents GroupBoxFondosValores As System.Windows.Forms.GroupBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents Button8 As Button
    Public WithEvents Button2 As Button
End Class
