<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TareasFinancieras
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Command11 As System.Windows.Forms.Button
    Public WithEvents Text15 As System.Windows.Forms.TextBox
    Public WithEvents Text16 As System.Windows.Forms.TextBox
    Public WithEvents Text14 As System.Windows.Forms.TextBox
    Public WithEvents Command13 As System.Windows.Forms.Button
    Public WithEvents Command12 As System.Windows.Forms.Button
    Public WithEvents Command10 As System.Windows.Forms.Button
    Public WithEvents Text13 As System.Windows.Forms.TextBox
    Public WithEvents Command9 As System.Windows.Forms.Button
    Public WithEvents Text12 As System.Windows.Forms.TextBox
    Public WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents Label31 As System.Windows.Forms.Label
    Public WithEvents Label29 As System.Windows.Forms.Label
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents Frame5 As System.Windows.Forms.GroupBox
    Public WithEvents Command8 As System.Windows.Forms.Button
    Public WithEvents Option1 As System.Windows.Forms.RadioButton
    Public WithEvents Option2 As System.Windows.Forms.RadioButton
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents Text6 As System.Windows.Forms.TextBox
    Public WithEvents MaskEdBox1_0 As System.Windows.Forms.MaskedTextBox
    Public WithEvents MaskEdBox1_1 As System.Windows.Forms.MaskedTextBox
    Public WithEvents MaskEdBox1_2 As System.Windows.Forms.MaskedTextBox
    Public WithEvents MaskEdBox1_3 As System.Windows.Forms.MaskedTextBox
    Public WithEvents Text11_0 As System.Windows.Forms.TextBox
    Public WithEvents Text11_1 As System.Windows.Forms.TextBox
    Public WithEvents Text11_2 As System.Windows.Forms.TextBox
    Public WithEvents Text11_3 As System.Windows.Forms.TextBox
    Public WithEvents MaskCuotas As System.Windows.Forms.MaskedTextBox
    Public WithEvents MaskGracia As System.Windows.Forms.MaskedTextBox
    Public WithEvents MaskLapso As System.Windows.Forms.MaskedTextBox
    Public WithEvents Text8 As System.Windows.Forms.TextBox
    Public WithEvents Command7 As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents _Label22_9 As System.Windows.Forms.Label
    Public WithEvents _Label22_8 As System.Windows.Forms.Label
    Public WithEvents _Label22_7 As System.Windows.Forms.Label
    Public WithEvents _Label22_5 As System.Windows.Forms.Label
    Public WithEvents _Label22_4 As System.Windows.Forms.Label
    Public WithEvents _Label22_3 As System.Windows.Forms.Label
    Public WithEvents _Label22_1 As System.Windows.Forms.Label
    Public WithEvents _Label22_0 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents _Label22_2 As System.Windows.Forms.Label
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents Text10 As System.Windows.Forms.TextBox
    Public WithEvents Text9 As System.Windows.Forms.TextBox
    Public WithEvents Text7 As System.Windows.Forms.TextBox
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Text4 As System.Windows.Forms.TextBox
    Public WithEvents Command6 As System.Windows.Forms.Button
    Public WithEvents Text5 As System.Windows.Forms.TextBox
    Public WithEvents Command5 As System.Windows.Forms.Button
    Public WithEvents Command4 As System.Windows.Forms.Button
    Public WithEvents Command3 As System.Windows.Forms.Button
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Text3 As System.Windows.Forms.TextBox
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Label25 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Command8 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Command11 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me.Text12 = New System.Windows.Forms.TextBox()
        Me.Text15 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Text16 = New System.Windows.Forms.TextBox()
        Me.Text14 = New System.Windows.Forms.TextBox()
        Me.Command13 = New System.Windows.Forms.Button()
        Me.Command12 = New System.Windows.Forms.Button()
        Me.Command10 = New System.Windows.Forms.Button()
        Me.Text13 = New System.Windows.Forms.TextBox()
        Me.Command9 = New System.Windows.Forms.Button()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.Option1 = New System.Windows.Forms.RadioButton()
        Me.Option2 = New System.Windows.Forms.RadioButton()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.Text6 = New System.Windows.Forms.TextBox()
        Me.MaskEdBox1_0 = New System.Windows.Forms.MaskedTextBox()
        Me.MaskEdBox1_1 = New System.Windows.Forms.MaskedTextBox()
        Me.MaskEdBox1_2 = New System.Windows.Forms.MaskedTextBox()
        Me.MaskEdBox1_3 = New System.Windows.Forms.MaskedTextBox()
        Me.Text11_0 = New System.Windows.Forms.TextBox()
        Me.Text11_1 = New System.Windows.Forms.TextBox()
        Me.Text11_2 = New System.Windows.Forms.TextBox()
        Me.Text11_3 = New System.Windows.Forms.TextBox()
        Me.MaskCuotas = New System.Windows.Forms.MaskedTextBox()
        Me.MaskGracia = New System.Windows.Forms.MaskedTextBox()
        Me.MaskLapso = New System.Windows.Forms.MaskedTextBox()
        Me.Text8 = New System.Windows.Forms.TextBox()
        Me.Command7 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me._Label22_9 = New System.Windows.Forms.Label()
        Me._Label22_8 = New System.Windows.Forms.Label()
        Me._Label22_7 = New System.Windows.Forms.Label()
        Me._Label22_5 = New System.Windows.Forms.Label()
        Me._Label22_4 = New System.Windows.Forms.Label()
        Me._Label22_3 = New System.Windows.Forms.Label()
        Me._Label22_1 = New System.Windows.Forms.Label()
        Me._Label22_0 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me._Label22_2 = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Text10 = New System.Windows.Forms.TextBox()
        Me.Text9 = New System.Windows.Forms.TextBox()
        Me.Text7 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Text5 = New System.Windows.Forms.TextBox()
        Me.Text3 = New System.Windows.Forms.TextBox()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Text4 = New System.Windows.Forms.TextBox()
        Me.Command6 = New System.Windows.Forms.Button()
        Me.Command5 = New System.Windows.Forms.Button()
        Me.Command4 = New System.Windows.Forms.Button()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.DGVCuota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVVto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVCapital = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVInterés = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVIva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVSaldocap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopiarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.CortarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.PegarTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.EliminarFilaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Frame5.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.Command8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Command8.BackColor = System.Drawing.SystemColors.Control
        Me.Command8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command8.Image = My.Resources.Resources.Edita_Factura
        Me.Command8.Location = New System.Drawing.Point(553, 28)
        Me.Command8.Name = "Command8"
        Me.Command8.Size = New System.Drawing.Size(24, 24)
        Me.Command8.TabIndex = 72
        Me.Command8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Command8, "Pre-visualización del reporte en vista previa.")
        Me.Command8.UseVisualStyleBackColor = True
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Image = My.Resources.Resources._16_DirectPrint
        Me.Button1.Location = New System.Drawing.Point(188, 88)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(17, 20)
        Me.Button1.TabIndex = 87
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Button1, "Impresión directa a la impresora predeterminada.")
        Me.Button1.UseVisualStyleBackColor = True
        Me.Command11.BackColor = System.Drawing.SystemColors.Control
        Me.Command11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command11.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command11.Location = New System.Drawing.Point(132, 88)
        Me.Command11.Name = "Command11"
        Me.Command11.Size = New System.Drawing.Size(73, 33)
        Me.Command11.TabIndex = 85
        Me.Command11.Text = "Visualizar   flujo"
        Me.ToolTip1.SetToolTip(Me.Command11, "Pre-visualización del reporte en vista previa.")
        Me.Command11.UseVisualStyleBackColor = True
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.BackColor = System.Drawing.SystemColors.Control
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button2.Image = My.Resources.Resources.Camera
        Me.Button2.Location = New System.Drawing.Point(553, 5)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(24, 24)
        Me.Button2.TabIndex = 88
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Button2, "Copia la pantalla en el portapapeles.")
        Me.Button2.UseVisualStyleBackColor = True
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.Text12)
        Me.Frame5.Controls.Add(Me.Button1)
        Me.Frame5.Controls.Add(Me.Text15)
        Me.Frame5.Controls.Add(Me.Label22)
        Me.Frame5.Controls.Add(Me.Command11)
        Me.Frame5.Controls.Add(Me.Text16)
        Me.Frame5.Controls.Add(Me.Text14)
        Me.Frame5.Controls.Add(Me.Command13)
        Me.Frame5.Controls.Add(Me.Command12)
        Me.Frame5.Controls.Add(Me.Command10)
        Me.Frame5.Controls.Add(Me.Text13)
        Me.Frame5.Controls.Add(Me.Command9)
        Me.Frame5.Controls.Add(Me.Label30)
        Me.Frame5.Controls.Add(Me.Label31)
        Me.Frame5.Controls.Add(Me.Label29)
        Me.Frame5.Controls.Add(Me.Label28)
        Me.Frame5.Controls.Add(Me.Label27)
        Me.Frame5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(6, 273)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame5.Size = New System.Drawing.Size(212, 126)
        Me.Frame5.TabIndex = 47
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Préstamos (sistema francés)"
        Me.Text12.AcceptsReturn = True
        Me.Text12.BackColor = System.Drawing.SystemColors.Window
        Me.Text12.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text12.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text12.Location = New System.Drawing.Point(132, 30)
        Me.Text12.MaxLength = 0
        Me.Text12.Name = "Text12"
        Me.Text12.Size = New System.Drawing.Size(57, 18)
        Me.Text12.TabIndex = 22
        Me.Text12.Text = "0"
        Me.Text12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Text15.AcceptsReturn = True
        Me.Text15.BackColor = System.Drawing.SystemColors.Window
        Me.Text15.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text15.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text15.Location = New System.Drawing.Point(12, 100)
        Me.Text15.MaxLength = 0
        Me.Text15.Name = "Text15"
        Me.Text15.Size = New System.Drawing.Size(81, 18)
        Me.Text15.TabIndex = 25
        Me.Text15.Text = "21.00"
        Me.Text15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(92, 103)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(13, 17)
        Me.Label22.TabIndex = 86
        Me.Label22.Text = "%"
        Me.Text16.AcceptsReturn = True
        Me.Text16.BackColor = System.Drawing.SystemColors.Window
        Me.Text16.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text16.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text16.Location = New System.Drawing.Point(132, 65)
        Me.Text16.MaxLength = 0
        Me.Text16.Name = "Text16"
        Me.Text16.Size = New System.Drawing.Size(57, 18)
        Me.Text16.TabIndex = 24
        Me.Text16.Text = "0.00"
        Me.Text16.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Text14.AcceptsReturn = True
        Me.Text14.BackColor = System.Drawing.SystemColors.Window
        Me.Text14.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text14.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text14.Location = New System.Drawing.Point(12, 30)
        Me.Text14.MaxLength = 0
        Me.Text14.Name = "Text14"
        Me.Text14.Size = New System.Drawing.Size(81, 18)
        Me.Text14.TabIndex = 21
        Me.Text14.Text = "0.00"
        Me.Text14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Command13.BackColor = System.Drawing.SystemColors.Control
        Me.Command13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command13.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command13.Location = New System.Drawing.Point(91, 29)
        Me.Command13.Name = "Command13"
        Me.Command13.Size = New System.Drawing.Size(17, 20)
        Me.Command13.TabIndex = 77
        Me.Command13.TabStop = False
        Me.Command13.Text = "?"
        Me.Command13.UseVisualStyleBackColor = True
        Me.Command12.BackColor = System.Drawing.SystemColors.Control
        Me.Command12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command12.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command12.Location = New System.Drawing.Point(187, 29)
        Me.Command12.Name = "Command12"
        Me.Command12.Size = New System.Drawing.Size(17, 20)
        Me.Command12.TabIndex = 76
        Me.Command12.TabStop = False
        Me.Command12.Text = "?"
        Me.Command12.UseVisualStyleBackColor = True
        Me.Command10.BackColor = System.Drawing.SystemColors.Control
        Me.Command10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command10.Location = New System.Drawing.Point(187, 64)
        Me.Command10.Name = "Command10"
        Me.Command10.Size = New System.Drawing.Size(17, 20)
        Me.Command10.TabIndex = 75
        Me.Command10.TabStop = False
        Me.Command10.Text = "?"
        Me.Command10.UseVisualStyleBackColor = True
        Me.Text13.AcceptsReturn = True
        Me.Text13.BackColor = System.Drawing.SystemColors.Window
        Me.Text13.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text13.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text13.Location = New System.Drawing.Point(12, 65)
        Me.Text13.MaxLength = 0
        Me.Text13.Name = "Text13"
        Me.Text13.Size = New System.Drawing.Size(81, 18)
        Me.Text13.TabIndex = 23
        Me.Text13.Text = "0.00"
        Me.Text13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Command9.BackColor = System.Drawing.SystemColors.Control
        Me.Command9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command9.Location = New System.Drawing.Point(91, 64)
        Me.Command9.Name = "Command9"
        Me.Command9.Size = New System.Drawing.Size(17, 20)
        Me.Command9.TabIndex = 74
        Me.Command9.TabStop = False
        Me.Command9.Text = "?"
        Me.Command9.UseVisualStyleBackColor = True
        Me.Label30.BackColor = System.Drawing.SystemColors.Control
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(9, 87)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(88, 17)
        Me.Label30.TabIndex = 84
        Me.Label30.Text = "Tasa de IVA (%)"
        Me.Label31.BackColor = System.Drawing.SystemColors.Control
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(9, 18)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(88, 17)
        Me.Label31.TabIndex = 81
        Me.Label31.Text = "Préstamo total"
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(130, 18)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(48, 17)
        Me.Label29.TabIndex = 80
        Me.Label29.Text = "Cuotas"
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(130, 52)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(80, 17)
        Me.Label28.TabIndex = 79
        Me.Label28.Text = "Tasa mensual"
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(9, 52)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(119, 17)
        Me.Label27.TabIndex = 78
        Me.Label27.Text = "Valor de la cuota"
        Me.Frame4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.Option1)
        Me.Frame4.Controls.Add(Me.Option2)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(6, 1)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.Size = New System.Drawing.Size(546, 51)
        Me.Frame4.TabIndex = 53
        Me.Frame4.TabStop = False
        Me.Option1.BackColor = System.Drawing.SystemColors.Control
        Me.Option1.Checked = True
        Me.Option1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Option1.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
        Me.Option1.Location = New System.Drawing.Point(96, 13)
        Me.Option1.Name = "Option1"
        Me.Option1.Size = New System.Drawing.Size(161, 31)
        Me.Option1.TabIndex = 55
        Me.Option1.TabStop = True
        Me.Option1.Text = "Yo financio"
        Me.Option1.UseVisualStyleBackColor = True
        Me.Option2.BackColor = System.Drawing.SystemColors.Control
        Me.Option2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Option2.ForeColor = System.Drawing.Color.FromArgb(192, 0, 0)
        Me.Option2.Location = New System.Drawing.Point(302, 13)
        Me.Option2.Name = "Option2"
        Me.Option2.Size = New System.Drawing.Size(149, 31)
        Me.Option2.TabIndex = 54
        Me.Option2.TabStop = True
        Me.Option2.Text = "Me financian"
        Me.Option2.UseVisualStyleBackColor = True
        Me.Frame3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.Text6)
        Me.Frame3.Controls.Add(Me.MaskEdBox1_0)
        Me.Frame3.Controls.Add(Me.MaskEdBox1_1)
        Me.Frame3.Controls.Add(Me.MaskEdBox1_2)
        Me.Frame3.Controls.Add(Me.MaskEdBox1_3)
        Me.Frame3.Controls.Add(Me.Text11_0)
        Me.Frame3.Controls.Add(Me.Text11_1)
        Me.Frame3.Controls.Add(Me.Text11_2)
        Me.Frame3.Controls.Add(Me.Text11_3)
        Me.Frame3.Controls.Add(Me.MaskCuotas)
        Me.Frame3.Controls.Add(Me.MaskGracia)
        Me.Frame3.Controls.Add(Me.MaskLapso)
        Me.Frame3.Controls.Add(Me.Text8)
        Me.Frame3.Controls.Add(Me.Command7)
        Me.Frame3.Controls.Add(Me.Label1)
        Me.Frame3.Controls.Add(Me.Label23)
        Me.Frame3.Controls.Add(Me.Label26)
        Me.Frame3.Controls.Add(Me.Label24)
        Me.Frame3.Controls.Add(Me._Label22_9)
        Me.Frame3.Controls.Add(Me._Label22_8)
        Me.Frame3.Controls.Add(Me._Label22_7)
        Me.Frame3.Controls.Add(Me._Label22_5)
        Me.Frame3.Controls.Add(Me._Label22_4)
        Me.Frame3.Controls.Add(Me._Label22_3)
        Me.Frame3.Controls.Add(Me._Label22_1)
        Me.Frame3.Controls.Add(Me._Label22_0)
        Me.Frame3.Controls.Add(Me.Label21)
        Me.Frame3.Controls.Add(Me.Label20)
        Me.Frame3.Controls.Add(Me.Label19)
        Me.Frame3.Controls.Add(Me.Label18)
        Me.Frame3.Controls.Add(Me.Label13)
        Me.Frame3.Controls.Add(Me.Label12)
        Me.Frame3.Controls.Add(Me.Label11)
        Me.Frame3.Controls.Add(Me.Label9)
        Me.Frame3.Controls.Add(Me.Label8)
        Me.Frame3.Controls.Add(Me._Label22_2)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(6, 158)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.Size = New System.Drawing.Size(570, 107)
        Me.Frame3.TabIndex = 46
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Tasa Interna de Retorno"
        Me.Text6.AcceptsReturn = True
        Me.Text6.BackColor = System.Drawing.SystemColors.Window
        Me.Text6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text6.Location = New System.Drawing.Point(470, 65)
        Me.Text6.MaxLength = 0
        Me.Text6.Name = "Text6"
        Me.Text6.Size = New System.Drawing.Size(63, 18)
        Me.Text6.TabIndex = 20
        Me.Text6.Text = "0.00"
        Me.Text6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.MaskEdBox1_0.AllowPromptAsInput = False
        Me.MaskEdBox1_0.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaskEdBox1_0.Location = New System.Drawing.Point(283, 31)
        Me.MaskEdBox1_0.Mask = "9999"
        Me.MaskEdBox1_0.Name = "MaskEdBox1_0"
        Me.MaskEdBox1_0.PromptChar = " "c
        Me.MaskEdBox1_0.Size = New System.Drawing.Size(33, 18)
        Me.MaskEdBox1_0.TabIndex = 12
        Me.MaskEdBox1_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.MaskEdBox1_1.AllowPromptAsInput = False
        Me.MaskEdBox1_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaskEdBox1_1.Location = New System.Drawing.Point(283, 48)
        Me.MaskEdBox1_1.Mask = "9999"
        Me.MaskEdBox1_1.Name = "MaskEdBox1_1"
        Me.MaskEdBox1_1.PromptChar = " "c
        Me.MaskEdBox1_1.Size = New System.Drawing.Size(33, 18)
        Me.MaskEdBox1_1.TabIndex = 14
        Me.MaskEdBox1_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.MaskEdBox1_2.AllowPromptAsInput = False
        Me.MaskEdBox1_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaskEdBox1_2.Location = New System.Drawing.Point(283, 65)
        Me.MaskEdBox1_2.Mask = "9999"
        Me.MaskEdBox1_2.Name = "MaskEdBox1_2"
        Me.MaskEdBox1_2.PromptChar = " "c
        Me.MaskEdBox1_2.Size = New System.Drawing.Size(33, 18)
        Me.MaskEdBox1_2.TabIndex = 16
        Me.MaskEdBox1_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.MaskEdBox1_3.AllowPromptAsInput = False
        Me.MaskEdBox1_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaskEdBox1_3.Location = New System.Drawing.Point(283, 82)
        Me.MaskEdBox1_3.Mask = "9999"
        Me.MaskEdBox1_3.Name = "MaskEdBox1_3"
        Me.MaskEdBox1_3.PromptChar = " "c
        Me.MaskEdBox1_3.Size = New System.Drawing.Size(33, 18)
        Me.MaskEdBox1_3.TabIndex = 18
        Me.MaskEdBox1_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Text11_0.AcceptsReturn = True
        Me.Text11_0.BackColor = System.Drawing.SystemColors.Window
        Me.Text11_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text11_0.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text11_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text11_0.Location = New System.Drawing.Point(329, 31)
        Me.Text11_0.MaxLength = 0
        Me.Text11_0.Name = "Text11_0"
        Me.Text11_0.Size = New System.Drawing.Size(77, 18)
        Me.Text11_0.TabIndex = 13
        Me.Text11_0.Text = "0.00"
        Me.Text11_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Text11_1.AcceptsReturn = True
        Me.Text11_1.BackColor = System.Drawing.SystemColors.Window
        Me.Text11_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text11_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text11_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text11_1.Location = New System.Drawing.Point(329, 48)
        Me.Text11_1.MaxLength = 0
        Me.Text11_1.Name = "Text11_1"
        Me.Text11_1.Size = New System.Drawing.Size(77, 18)
        Me.Text11_1.TabIndex = 15
        Me.Text11_1.Text = "0.00"
        Me.Text11_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Text11_2.AcceptsReturn = True
        Me.Text11_2.BackColor = System.Drawing.SystemColors.Window
        Me.Text11_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text11_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text11_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text11_2.Location = New System.Drawing.Point(329, 65)
        Me.Text11_2.MaxLength = 0
        Me.Text11_2.Name = "Text11_2"
        Me.Text11_2.Size = New System.Drawing.Size(77, 18)
        Me.Text11_2.TabIndex = 17
        Me.Text11_2.Text = "0.00"
        Me.Text11_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Text11_3.AcceptsReturn = True
        Me.Text11_3.BackColor = System.Drawing.SystemColors.Window
        Me.Text11_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text11_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text11_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text11_3.Location = New System.Drawing.Point(329, 82)
        Me.Text11_3.MaxLength = 0
        Me.Text11_3.Name = "Text11_3"
        Me.Text11_3.Size = New System.Drawing.Size(77, 18)
        Me.Text11_3.TabIndex = 19
        Me.Text11_3.Text = "0.00"
        Me.Text11_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.MaskCuotas.AllowPromptAsInput = False
        Me.MaskCuotas.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaskCuotas.Location = New System.Drawing.Point(132, 31)
        Me.MaskCuotas.Mask = "999"
        Me.MaskCuotas.Name = "MaskCuotas"
        Me.MaskCuotas.PromptChar = " "c
        Me.MaskCuotas.Size = New System.Drawing.Size(29, 18)
        Me.MaskCuotas.TabIndex = 8
        Me.MaskCuotas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.MaskGracia.AllowPromptAsInput = False
        Me.MaskGracia.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaskGracia.Location = New System.Drawing.Point(132, 48)
        Me.MaskGracia.Mask = "999"
        Me.MaskGracia.Name = "MaskGracia"
        Me.MaskGracia.PromptChar = " "c
        Me.MaskGracia.Size = New System.Drawing.Size(29, 18)
        Me.MaskGracia.TabIndex = 9
        Me.MaskGracia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.MaskLapso.AllowPromptAsInput = False
        Me.MaskLapso.Enabled = False
        Me.MaskLapso.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaskLapso.Location = New System.Drawing.Point(132, 65)
        Me.MaskLapso.Mask = "999"
        Me.MaskLapso.Name = "MaskLapso"
        Me.MaskLapso.PromptChar = " "c
        Me.MaskLapso.Size = New System.Drawing.Size(29, 18)
        Me.MaskLapso.TabIndex = 10
        Me.MaskLapso.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Text8.AcceptsReturn = True
        Me.Text8.BackColor = System.Drawing.SystemColors.Window
        Me.Text8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.Location = New System.Drawing.Point(132, 82)
        Me.Text8.MaxLength = 0
        Me.Text8.Name = "Text8"
        Me.Text8.Size = New System.Drawing.Size(73, 18)
        Me.Text8.TabIndex = 11
        Me.Text8.Text = "0.00"
        Me.Text8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Command7.BackColor = System.Drawing.SystemColors.Control
        Me.Command7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command7.Location = New System.Drawing.Point(544, 30)
        Me.Command7.Name = "Command7"
        Me.Command7.Size = New System.Drawing.Size(17, 19)
        Me.Command7.TabIndex = 31
        Me.Command7.TabStop = False
        Me.Command7.Text = "?"
        Me.Command7.UseVisualStyleBackColor = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(470, 82)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 20)
        Me.Label1.TabIndex = 71
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(470, 48)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(91, 16)
        Me.Label23.TabIndex = 66
        Me.Label23.Text = "0.00"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(532, 68)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(13, 17)
        Me.Label26.TabIndex = 68
        Me.Label26.Text = "%"
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(432, 51)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(43, 17)
        Me.Label24.TabIndex = 67
        Me.Label24.Text = "V.A.N."
        Me._Label22_9.BackColor = System.Drawing.SystemColors.Control
        Me._Label22_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label22_9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label22_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label22_9.Location = New System.Drawing.Point(317, 51)
        Me._Label22_9.Name = "_Label22_9"
        Me._Label22_9.Size = New System.Drawing.Size(13, 17)
        Me._Label22_9.TabIndex = 65
        Me._Label22_9.Text = "$"
        Me._Label22_8.BackColor = System.Drawing.SystemColors.Control
        Me._Label22_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label22_8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label22_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label22_8.Location = New System.Drawing.Point(317, 68)
        Me._Label22_8.Name = "_Label22_8"
        Me._Label22_8.Size = New System.Drawing.Size(13, 17)
        Me._Label22_8.TabIndex = 64
        Me._Label22_8.Text = "$"
        Me._Label22_7.BackColor = System.Drawing.SystemColors.Control
        Me._Label22_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label22_7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label22_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label22_7.Location = New System.Drawing.Point(317, 85)
        Me._Label22_7.Name = "_Label22_7"
        Me._Label22_7.Size = New System.Drawing.Size(13, 17)
        Me._Label22_7.TabIndex = 63
        Me._Label22_7.Text = "$"
        Me._Label22_5.BackColor = System.Drawing.SystemColors.Control
        Me._Label22_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label22_5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label22_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label22_5.Location = New System.Drawing.Point(317, 34)
        Me._Label22_5.Name = "_Label22_5"
        Me._Label22_5.Size = New System.Drawing.Size(13, 17)
        Me._Label22_5.TabIndex = 62
        Me._Label22_5.Text = "$"
        Me._Label22_4.BackColor = System.Drawing.SystemColors.Control
        Me._Label22_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label22_4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label22_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label22_4.Location = New System.Drawing.Point(240, 68)
        Me._Label22_4.Name = "_Label22_4"
        Me._Label22_4.Size = New System.Drawing.Size(43, 17)
        Me._Label22_4.TabIndex = 61
        Me._Label22_4.Text = "Día Nº"
        Me._Label22_3.BackColor = System.Drawing.SystemColors.Control
        Me._Label22_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label22_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label22_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label22_3.Location = New System.Drawing.Point(240, 85)
        Me._Label22_3.Name = "_Label22_3"
        Me._Label22_3.Size = New System.Drawing.Size(43, 17)
        Me._Label22_3.TabIndex = 60
        Me._Label22_3.Text = "Día Nº"
        Me._Label22_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label22_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label22_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label22_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label22_1.Location = New System.Drawing.Point(240, 51)
        Me._Label22_1.Name = "_Label22_1"
        Me._Label22_1.Size = New System.Drawing.Size(43, 17)
        Me._Label22_1.TabIndex = 59
        Me._Label22_1.Text = "Día Nº"
        Me._Label22_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label22_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label22_0.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label22_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label22_0.Location = New System.Drawing.Point(240, 34)
        Me._Label22_0.Name = "_Label22_0"
        Me._Label22_0.Size = New System.Drawing.Size(43, 17)
        Me._Label22_0.TabIndex = 58
        Me._Label22_0.Text = "Día Nº"
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(9, 85)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(125, 17)
        Me.Label21.TabIndex = 57
        Me.Label21.Text = "Monto de cada cuota:"
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Arial", 6.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(9, 18)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(85, 17)
        Me.Label20.TabIndex = 56
        Me.Label20.Text = "RECIBO:"
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(470, 31)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(63, 20)
        Me.Label19.TabIndex = 25
        Me.Label19.Text = "0.00"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(432, 34)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(39, 17)
        Me.Label18.TabIndex = 52
        Me.Label18.Text = "T.I.R."
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(532, 35)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(13, 17)
        Me.Label13.TabIndex = 51
        Me.Label13.Text = "%"
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Arial", 6.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(240, 18)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(88, 17)
        Me.Label12.TabIndex = 50
        Me.Label12.Text = "ENTREGO:"
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(9, 34)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(137, 17)
        Me.Label11.TabIndex = 49
        Me.Label11.Text = "Cantidad de cuotas:"
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(9, 51)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(137, 17)
        Me.Label9.TabIndex = 48
        Me.Label9.Text = "Gracia (días) del 1º vto.:"
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Enabled = False
        Me.Label8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(9, 68)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(125, 17)
        Me.Label8.TabIndex = 47
        Me.Label8.Text = "Días entre cada cuota:"
        Me._Label22_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label22_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label22_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label22_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label22_2.Location = New System.Drawing.Point(432, 68)
        Me._Label22_2.Name = "_Label22_2"
        Me._Label22_2.Size = New System.Drawing.Size(39, 17)
        Me._Label22_2.TabIndex = 69
        Me._Label22_2.Text = "Tasa:"
        Me.Frame2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Text10)
        Me.Frame2.Controls.Add(Me.Text9)
        Me.Frame2.Controls.Add(Me.Text7)
        Me.Frame2.Controls.Add(Me.Label10)
        Me.Frame2.Controls.Add(Me.Label6)
        Me.Frame2.Controls.Add(Me.Label7)
        Me.Frame2.Controls.Add(Me.Label5)
        Me.Frame2.Controls.Add(Me.Label4)
        Me.Frame2.Controls.Add(Me.Label3)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(342, 60)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.Size = New System.Drawing.Size(234, 90)
        Me.Frame2.TabIndex = 39
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Conversión de tasas"
        Me.Text10.AcceptsReturn = True
        Me.Text10.BackColor = System.Drawing.SystemColors.Window
        Me.Text10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text10.Location = New System.Drawing.Point(12, 30)
        Me.Text10.MaxLength = 0
        Me.Text10.Name = "Text10"
        Me.Text10.Size = New System.Drawing.Size(81, 18)
        Me.Text10.TabIndex = 5
        Me.Text10.Text = "0.00"
        Me.Text10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Text9.AcceptsReturn = True
        Me.Text9.BackColor = System.Drawing.SystemColors.Window
        Me.Text9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text9.Location = New System.Drawing.Point(134, 65)
        Me.Text9.MaxLength = 0
        Me.Text9.Name = "Text9"
        Me.Text9.Size = New System.Drawing.Size(81, 18)
        Me.Text9.TabIndex = 7
        Me.Text9.Text = "0.00"
        Me.Text9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Text7.AcceptsReturn = True
        Me.Text7.BackColor = System.Drawing.SystemColors.Window
        Me.Text7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.Location = New System.Drawing.Point(134, 30)
        Me.Text7.MaxLength = 0
        Me.Text7.Name = "Text7"
        Me.Text7.Size = New System.Drawing.Size(81, 18)
        Me.Text7.TabIndex = 6
        Me.Text7.Text = "0.00"
        Me.Text7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(213, 68)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(13, 17)
        Me.Label10.TabIndex = 45
        Me.Label10.Text = "%"
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(213, 33)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 17)
        Me.Label6.TabIndex = 44
        Me.Label6.Text = "%"
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(134, 53)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(97, 17)
        Me.Label7.TabIndex = 43
        Me.Label7.Text = "Nominal anual"
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(12, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(93, 17)
        Me.Label5.TabIndex = 42
        Me.Label5.Text = "Efectiva mensual"
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(91, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(13, 17)
        Me.Label4.TabIndex = 41
        Me.Label4.Text = "%"
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(134, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 17)
        Me.Label3.TabIndex = 40
        Me.Label3.Text = "Efectiva anual"
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Text5)
        Me.Frame1.Controls.Add(Me.Text3)
        Me.Frame1.Controls.Add(Me.Text2)
        Me.Frame1.Controls.Add(Me.Text1)
        Me.Frame1.Controls.Add(Me.Text4)
        Me.Frame1.Controls.Add(Me.Command6)
        Me.Frame1.Controls.Add(Me.Command5)
        Me.Frame1.Controls.Add(Me.Command4)
        Me.Frame1.Controls.Add(Me.Command3)
        Me.Frame1.Controls.Add(Me.Command2)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label17)
        Me.Frame1.Controls.Add(Me.Label16)
        Me.Frame1.Controls.Add(Me.Label15)
        Me.Frame1.Controls.Add(Me.Label14)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(6, 60)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.Size = New System.Drawing.Size(325, 90)
        Me.Frame1.TabIndex = 33
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Valor presente y futuro"
        Me.Text5.AcceptsReturn = True
        Me.Text5.BackColor = System.Drawing.SystemColors.Window
        Me.Text5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text5.Location = New System.Drawing.Point(12, 65)
        Me.Text5.MaxLength = 0
        Me.Text5.Name = "Text5"
        Me.Text5.Size = New System.Drawing.Size(81, 18)
        Me.Text5.TabIndex = 3
        Me.Text5.Text = "0.00"
        Me.Text5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Text3.AcceptsReturn = True
        Me.Text3.BackColor = System.Drawing.SystemColors.Window
        Me.Text3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text3.Location = New System.Drawing.Point(12, 30)
        Me.Text3.MaxLength = 0
        Me.Text3.Name = "Text3"
        Me.Text3.Size = New System.Drawing.Size(81, 18)
        Me.Text3.TabIndex = 0
        Me.Text3.Text = "0.00"
        Me.Text3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Text2.AcceptsReturn = True
        Me.Text2.BackColor = System.Drawing.SystemColors.Window
        Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.Location = New System.Drawing.Point(216, 30)
        Me.Text2.MaxLength = 0
        Me.Text2.Name = "Text2"
        Me.Text2.Size = New System.Drawing.Size(81, 18)
        Me.Text2.TabIndex = 2
        Me.Text2.Text = "0.00"
        Me.Text2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Text1.AcceptsReturn = True
        Me.Text1.BackColor = System.Drawing.SystemColors.Window
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.Location = New System.Drawing.Point(132, 65)
        Me.Text1.MaxLength = 0
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(57, 18)
        Me.Text1.TabIndex = 4
        Me.Text1.Text = "0.00"
        Me.Text1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Text4.AcceptsReturn = True
        Me.Text4.BackColor = System.Drawing.SystemColors.Window
        Me.Text4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text4.Location = New System.Drawing.Point(132, 30)
        Me.Text4.MaxLength = 0
        Me.Text4.Name = "Text4"
        Me.Text4.Size = New System.Drawing.Size(57, 18)
        Me.Text4.TabIndex = 1
        Me.Text4.Text = "0"
        Me.Text4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Command6.BackColor = System.Drawing.SystemColors.Control
        Me.Command6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command6.Location = New System.Drawing.Point(91, 64)
        Me.Command6.Name = "Command6"
        Me.Command6.Size = New System.Drawing.Size(17, 20)
        Me.Command6.TabIndex = 27
        Me.Command6.TabStop = False
        Me.Command6.Text = "?"
        Me.Command6.UseVisualStyleBackColor = True
        Me.Command5.BackColor = System.Drawing.SystemColors.Control
        Me.Command5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command5.Location = New System.Drawing.Point(187, 64)
        Me.Command5.Name = "Command5"
        Me.Command5.Size = New System.Drawing.Size(17, 20)
        Me.Command5.TabIndex = 30
        Me.Command5.TabStop = False
        Me.Command5.Text = "?"
        Me.Command5.UseVisualStyleBackColor = True
        Me.Command4.BackColor = System.Drawing.SystemColors.Control
        Me.Command4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command4.Location = New System.Drawing.Point(295, 29)
        Me.Command4.Name = "Command4"
        Me.Command4.Size = New System.Drawing.Size(17, 20)
        Me.Command4.TabIndex = 29
        Me.Command4.TabStop = False
        Me.Command4.Text = "?"
        Me.Command4.UseVisualStyleBackColor = True
        Me.Command3.BackColor = System.Drawing.SystemColors.Control
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3.Location = New System.Drawing.Point(187, 29)
        Me.Command3.Name = "Command3"
        Me.Command3.Size = New System.Drawing.Size(17, 20)
        Me.Command3.TabIndex = 28
        Me.Command3.TabStop = False
        Me.Command3.Text = "?"
        Me.Command3.UseVisualStyleBackColor = True
        Me.Command2.BackColor = System.Drawing.SystemColors.Control
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(91, 29)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(17, 20)
        Me.Command2.TabIndex = 26
        Me.Command2.TabStop = False
        Me.Command2.Text = "?"
        Me.Command2.UseVisualStyleBackColor = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(12, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(119, 17)
        Me.Label2.TabIndex = 38
        Me.Label2.Text = "Entrego (recibo) x mes"
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(132, 53)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(89, 17)
        Me.Label17.TabIndex = 37
        Me.Label17.Text = "Tasa % mensual"
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(132, 18)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(69, 17)
        Me.Label16.TabIndex = 36
        Me.Label16.Text = "Días"
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(216, 18)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(108, 17)
        Me.Label15.TabIndex = 35
        Me.Label15.Text = "En 0 días recibo"
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(12, 18)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(89, 17)
        Me.Label14.TabIndex = 34
        Me.Label14.Text = "Entrego hoy"
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(246, 132)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(29, 17)
        Me.Command1.TabIndex = 32
        Me.Command1.TabStop = False
        Me.Command1.Text = "Command1"
        Me.Command1.UseVisualStyleBackColor = False
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(358, 190)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(53, 21)
        Me.Label25.TabIndex = 70
        Me.Label25.Visible = False
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.AllowUserToOrderColumns = True
        Me.DGV.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.DGV.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.DGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGVCuota, Me.DGVVto, Me.DGVCapital, Me.DGVInterés, Me.DGVIva, Me.DGVTotal, Me.DGVSaldocap})
        Me.DGV.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGV.Location = New System.Drawing.Point(222, 278)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.RowHeadersVisible = False
        Me.DGV.RowHeadersWidth = 25
        Me.DGV.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGV.RowTemplate.Height = 14
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGV.Size = New System.Drawing.Size(362, 120)
        Me.DGV.StandardTab = True
        Me.DGV.TabIndex = 87
        Me.DGVCuota.DataPropertyName = "cuota"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DGVCuota.DefaultCellStyle = DataGridViewCellStyle3
        Me.DGVCuota.HeaderText = "Cº"
        Me.DGVCuota.Name = "DGVCuota"
        Me.DGVCuota.ReadOnly = True
        Me.DGVCuota.Width = 20
        Me.DGVVto.DataPropertyName = "vto"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVVto.DefaultCellStyle = DataGridViewCellStyle4
        Me.DGVVto.HeaderText = "Vto."
        Me.DGVVto.Name = "DGVVto"
        Me.DGVVto.ReadOnly = True
        Me.DGVVto.Width = 52
        Me.DGVCapital.DataPropertyName = "capital"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "F2"
        Me.DGVCapital.DefaultCellStyle = DataGridViewCellStyle5
        Me.DGVCapital.HeaderText = "Capital"
        Me.DGVCapital.Name = "DGVCapital"
        Me.DGVCapital.ReadOnly = True
        Me.DGVCapital.Width = 56
        Me.DGVInterés.DataPropertyName = "interes"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "F2"
        Me.DGVInterés.DefaultCellStyle = DataGridViewCellStyle6
        Me.DGVInterés.HeaderText = "Interés"
        Me.DGVInterés.Name = "DGVInterés"
        Me.DGVInterés.ReadOnly = True
        Me.DGVInterés.Width = 56
        Me.DGVIva.DataPropertyName = "Iva"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "F2"
        Me.DGVIva.DefaultCellStyle = DataGridViewCellStyle7
        Me.DGVIva.HeaderText = "I.V.A."
        Me.DGVIva.Name = "DGVIva"
        Me.DGVIva.ReadOnly = True
        Me.DGVIva.Width = 56
        Me.DGVTotal.DataPropertyName = "Total"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "F2"
        Me.DGVTotal.DefaultCellStyle = DataGridViewCellStyle8
        Me.DGVTotal.HeaderText = "Cuota total"
        Me.DGVTotal.Name = "DGVTotal"
        Me.DGVTotal.ReadOnly = True
        Me.DGVTotal.Width = 56
        Me.DGVSaldocap.DataPropertyName = "saldocap"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "F2"
        Me.DGVSaldocap.DefaultCellStyle = DataGridViewCellStyle9
        Me.DGVSaldocap.HeaderText = "Saldo capital"
        Me.DGVSaldocap.Name = "DGVSaldocap"
        Me.DGVSaldocap.ReadOnly = True
        Me.DGVSaldocap.Width = 56
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopiarTSM, Me.CortarTSM, Me.PegarTSM, Me.ToolStripMenuItem1, Me.EliminarFilaToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(137, 98)
        Me.CopiarTSM.Image = My.Resources.Resources.Copiar
        Me.CopiarTSM.Name = "CopiarTSM"
        Me.CopiarTSM.Size = New System.Drawing.Size(136, 22)
        Me.CopiarTSM.Text = "Copiar"
        Me.CortarTSM.Image = My.Resources.Resources.Cut
        Me.CortarTSM.Name = "CortarTSM"
        Me.CortarTSM.Size = New System.Drawing.Size(136, 22)
        Me.CortarTSM.Text = "Cortar"
        Me.PegarTSM.Image = My.Resources.Resources.Paste
        Me.PegarTSM.Name = "PegarTSM"
        Me.PegarTSM.Size = New System.Drawing.Size(136, 22)
        Me.PegarTSM.Text = "Pegar"
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(133, 6)
        Me.EliminarFilaToolStripMenuItem.Image = My.Resources.Resources.Row_
        Me.EliminarFilaToolStripMenuItem.Name = "EliminarFilaToolStripMenuItem"
        Me.EliminarFilaToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.EliminarFilaToolStripMenuItem.Text = "Eliminar fila"
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Command1
        Me.ClientSize = New System.Drawing.Size(582, 405)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.Command8)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.Label25)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 19)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(560, 444)
        Me.Name = "TareasFinancieras"
        Me.Opacity = 0.99R
        Me.ShowInTaskbar = False
        Me.Text = "Cálculos financieros"
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Public WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents DGVCuota As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVVto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVCapital As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVInterés As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVIva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVSaldocap As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents Button1 As System.Windows.Forms.Button
    Public WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopiarTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CortarTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PegarTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EliminarFilaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
