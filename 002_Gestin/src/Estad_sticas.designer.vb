<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Estadísticas
    Inherits System.Windows.Forms.Form
#Region "Código generado por el Diseñador de Windows Forms "
    <System.Diagnostics.DebuggerNonUserCode()> _
  Public Sub New()
        MyBase.New()
        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()
    End Sub
    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Button1 As System.Windows.Forms.Button
    Public PrintForm1 As Microsoft.VisualBasic.PowerPacks.Printing.PrintForm
    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Puede modificarse utilizando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Estadísticas))

      Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
      Me.Command2 = New System.Windows.Forms.Button
      Me.Button1 = New System.Windows.Forms.Button
      Me.PrintForm1 = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(Me.components)
      Me.Frame3 = New System.Windows.Forms.GroupBox
      Me.Command3 = New System.Windows.Forms.Button
      Me.MaskFecha_0 = New System.Windows.Forms.MaskedTextBox
      Me.MaskFecha_1 = New System.Windows.Forms.MaskedTextBox
      Me.Label4 = New System.Windows.Forms.Label
      Me.Label3 = New System.Windows.Forms.Label
      Me.Frame2 = New System.Windows.Forms.GroupBox
      Me.Option1_0 = New System.Windows.Forms.RadioButton
      Me.Option1_1 = New System.Windows.Forms.RadioButton
      Me.Frame1 = New System.Windows.Forms.GroupBox
      Me.Option2_1 = New System.Windows.Forms.RadioButton
      Me.Option2_0 = New System.Windows.Forms.RadioButton
      Me.Command1 = New System.Windows.Forms.Button
      Me.LbCuit = New System.Windows.Forms.Label
      Me.Label2 = New System.Windows.Forms.Label
      Me.Label1 = New System.Windows.Forms.Label
      Me.LbEst_8 = New System.Windows.Forms.Label
      Me.LbEst_7 = New System.Windows.Forms.Label
      Me.LbEst_6 = New System.Windows.Forms.Label
      Me.LbEst_5 = New System.Windows.Forms.Label
      Me.LbEst_3 = New System.Windows.Forms.Label
      Me.LbEst_2 = New System.Windows.Forms.Label
      Me.LbEst_0 = New System.Windows.Forms.Label
      Me.Label12 = New System.Windows.Forms.Label
      Me.LbEst_4 = New System.Windows.Forms.Label
      Me.LbEst_1 = New System.Windows.Forms.Label
      Me.Label9 = New System.Windows.Forms.Label
      Me.Lbcuenta = New System.Windows.Forms.Label
      Me.DGV2 = New System.Windows.Forms.DataGridView()
      Me.DGV2Expr1000 = New System.Windows.Forms.DataGridViewTextBoxColumn()
      Me.DGV2Expr1001 = New System.Windows.Forms.DataGridViewTextBoxColumn()
      Me.DGV2Expr1002 = New System.Windows.Forms.DataGridViewTextBoxColumn()
      Me.DGV2Expr1003 = New System.Windows.Forms.DataGridViewTextBoxColumn()
      Me.DGV2Expr1004 = New System.Windows.Forms.DataGridViewTextBoxColumn()
      Me.DGV2Expr1005 = New System.Windows.Forms.DataGridViewTextBoxColumn()
      Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
      Me.CopiarTSM = New System.Windows.Forms.ToolStripMenuItem()
      Me.CortarTSM = New System.Windows.Forms.ToolStripMenuItem()
      Me.PegarTSM = New System.Windows.Forms.ToolStripMenuItem()
      Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
      Me.EliminarFilaTSM = New System.Windows.Forms.ToolStripMenuItem()
      Me.DGV4 = New System.Windows.Forms.DataGridView()
      Me.DGV4Expr1000 = New System.Windows.Forms.DataGridViewTextBoxColumn()
      Me.DGV4Expr1001 = New System.Windows.Forms.DataGridViewTextBoxColumn()
      Me.DGV4Expr1002 = New System.Windows.Forms.DataGridViewTextBoxColumn()
      Me.DGV4Expr1003 = New System.Windows.Forms.DataGridViewTextBoxColumn()
      Me.DGV1 = New System.Windows.Forms.DataGridView()
      Me.DGV1Expr1000 = New System.Windows.Forms.DataGridViewTextBoxColumn()
      Me.DGV1Expr1001 = New System.Windows.Forms.DataGridViewTextBoxColumn()
      Me.DGV1Expr1002 = New System.Windows.Forms.DataGridViewTextBoxColumn()
      Me.DGV1Expr1003 = New System.Windows.Forms.DataGridViewTextBoxColumn()
      Me.DGV1Expr1004 = New System.Windows.Forms.DataGridViewTextBoxColumn()
      Me.DGV1Expr1005 = New System.Windows.Forms.DataGridViewTextBoxColumn()
      Me.DGV3 = New System.Windows.Forms.DataGridView()
      Me.DGV3a = New System.Windows.Forms.DataGridViewTextBoxColumn()
      Me.DGV3b = New System.Windows.Forms.DataGridViewTextBoxColumn()
      Me.DGV3c = New System.Windows.Forms.DataGridViewTextBoxColumn()
      Me.DGV3d = New System.Windows.Forms.DataGridViewTextBoxColumn()
      Me.DGV3e = New System.Windows.Forms.DataGridViewTextBoxColumn()
      Me.DGV3f = New System.Windows.Forms.DataGridViewTextBoxColumn()
      Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
      Me.Frame3.SuspendLayout()
      Me.Frame2.SuspendLayout()
      Me.Frame1.SuspendLayout()
      CType(Me.DGV2, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.ContextMenuStrip1.SuspendLayout()
      CType(Me.DGV4, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.DGV1, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.DGV3, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.SuspendLayout()
      '
      'ToolTip1
      '
      Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
      '
      'Command2
      '
      Me.Command2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Command2.BackColor = System.Drawing.SystemColors.Control
      Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
      Me.Command2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Command2.Image = My.Resources.Resources.Edita_Factura
      Me.Command2.Location = New System.Drawing.Point(693, 12)
      Me.Command2.Name = "Command2"
      Me.Command2.Size = New System.Drawing.Size(25, 25)
      Me.Command2.TabIndex = 11
      Me.Command2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
      Me.ToolTip1.SetToolTip(Me.Command2, "Pre-visualización del reporte en vista previa.")
      Me.Command2.UseVisualStyleBackColor = True
      '
      'Button1
      '
      Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Button1.BackColor = System.Drawing.SystemColors.Control
      Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
      Me.Button1.Image = My.Resources.Resources.Camera
      Me.Button1.Location = New System.Drawing.Point(693, 36)
      Me.Button1.Name = "Button1"
      Me.Button1.Size = New System.Drawing.Size(25, 25)
      Me.Button1.TabIndex = 12
      Me.Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
      Me.ToolTip1.SetToolTip(Me.Button1, "Copia la pantalla en el portapapeles.")
      Me.Button1.UseVisualStyleBackColor = True
      '
      'PrintForm1
      '
      Me.PrintForm1.DocumentName = "document"
      Me.PrintForm1.Form = Me
      Me.PrintForm1.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter
      Me.PrintForm1.PrinterSettings = CType(resources.GetObject("PrintForm1.PrinterSettings"), System.Drawing.Printing.PrinterSettings)
      Me.PrintForm1.PrintFileName = Nothing
      '
      'Frame3
      '
      Me.Frame3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Frame3.BackColor = System.Drawing.SystemColors.Control
      Me.Frame3.Controls.Add(Me.Command3)
      Me.Frame3.Controls.Add(Me.MaskFecha_0)
      Me.Frame3.Controls.Add(Me.MaskFecha_1)
      Me.Frame3.Controls.Add(Me.Label4)
      Me.Frame3.Controls.Add(Me.Label3)
      Me.Frame3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Frame3.Location = New System.Drawing.Point(428, 8)
      Me.Frame3.Name = "Frame3"
      Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
      Me.Frame3.Size = New System.Drawing.Size(262, 53)
      Me.Frame3.TabIndex = 8
      Me.Frame3.TabStop = False
      Me.Frame3.Text = "Períodos "
      '
      'Command3
      '
      Me.Command3.BackColor = System.Drawing.SystemColors.Control
      Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
      Me.Command3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Command3.Location = New System.Drawing.Point(136, 13)
      Me.Command3.Name = "Command3"
      Me.Command3.Size = New System.Drawing.Size(59, 37)
      Me.Command3.TabIndex = 10
      Me.Command3.Text = "Procesar"
      Me.Command3.UseVisualStyleBackColor = True
      '
      'MaskFecha_0
      '
      Me.MaskFecha_0.AllowPromptAsInput = False
      Me.MaskFecha_0.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.MaskFecha_0.Location = New System.Drawing.Point(69, 14)
      Me.MaskFecha_0.Mask = "99/99/9999"
      Me.MaskFecha_0.Name = "MaskFecha_0"
      Me.MaskFecha_0.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
      Me.MaskFecha_0.Size = New System.Drawing.Size(67, 18)
      Me.MaskFecha_0.TabIndex = 8
      '
      'MaskFecha_1
      '
      Me.MaskFecha_1.AllowPromptAsInput = False
      Me.MaskFecha_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.MaskFecha_1.Location = New System.Drawing.Point(69, 31)
      Me.MaskFecha_1.Mask = "99/99/9999"
      Me.MaskFecha_1.Name = "MaskFecha_1"
      Me.MaskFecha_1.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
      Me.MaskFecha_1.Size = New System.Drawing.Size(67, 18)
      Me.MaskFecha_1.TabIndex = 9
      '
      'Label4
      '
      Me.Label4.BackColor = System.Drawing.SystemColors.Control
      Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
      Me.Label4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Label4.Location = New System.Drawing.Point(14, 35)
      Me.Label4.Name = "Label4"
      Me.Label4.Size = New System.Drawing.Size(45, 13)
      Me.Label4.TabIndex = 31
      Me.Label4.Text = "Hasta:"
      '
      'Label3
      '
      Me.Label3.BackColor = System.Drawing.SystemColors.Control
      Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
      Me.Label3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Label3.Location = New System.Drawing.Point(14, 18)
      Me.Label3.Name = "Label3"
      Me.Label3.Size = New System.Drawing.Size(45, 13)
      Me.Label3.TabIndex = 30
      Me.Label3.Text = "Desde:"
      '
      'Frame2
      '
      Me.Frame2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Frame2.BackColor = System.Drawing.SystemColors.Control
      Me.Frame2.Controls.Add(Me.Option1_0)
      Me.Frame2.Controls.Add(Me.Option1_1)
      Me.Frame2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Frame2.Location = New System.Drawing.Point(4, 8)
      Me.Frame2.Name = "Frame2"
      Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
      Me.Frame2.Size = New System.Drawing.Size(209, 53)
      Me.Frame2.TabIndex = 4
      Me.Frame2.TabStop = False
      Me.Frame2.Text = "Módulo "
      '
      'Option1_0
      '
      Me.Option1_0.BackColor = System.Drawing.SystemColors.Control
      Me.Option1_0.Cursor = System.Windows.Forms.Cursors.Default
      Me.Option1_0.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Option1_0.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Option1_0.Location = New System.Drawing.Point(14, 15)
      Me.Option1_0.Name = "Option1_0"
      Me.Option1_0.Size = New System.Drawing.Size(138, 15)
      Me.Option1_0.TabIndex = 4
      Me.Option1_0.TabStop = True
      Me.Option1_0.Text = "Ventas y cobranzas"
      Me.Option1_0.UseVisualStyleBackColor = True
      '
      'Option1_1
      '
      Me.Option1_1.BackColor = System.Drawing.SystemColors.Control
      Me.Option1_1.Cursor = System.Windows.Forms.Cursors.Default
      Me.Option1_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Option1_1.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Option1_1.Location = New System.Drawing.Point(14, 33)
      Me.Option1_1.Name = "Option1_1"
      Me.Option1_1.Size = New System.Drawing.Size(138, 15)
      Me.Option1_1.TabIndex = 5
      Me.Option1_1.TabStop = True
      Me.Option1_1.Text = "Compras y pagos"
      Me.Option1_1.UseVisualStyleBackColor = True
      '
      'Frame1
      '
      Me.Frame1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Frame1.BackColor = System.Drawing.SystemColors.Control
      Me.Frame1.Controls.Add(Me.Option2_1)
      Me.Frame1.Controls.Add(Me.Option2_0)
      Me.Frame1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Frame1.Location = New System.Drawing.Point(220, 8)
      Me.Frame1.Name = "Frame1"
      Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
      Me.Frame1.Size = New System.Drawing.Size(201, 53)
      Me.Frame1.TabIndex = 6
      Me.Frame1.TabStop = False
      Me.Frame1.Text = "Alcance "
      '
      'Option2_1
      '
      Me.Option2_1.BackColor = System.Drawing.SystemColors.Control
      Me.Option2_1.Cursor = System.Windows.Forms.Cursors.Default
      Me.Option2_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Option2_1.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Option2_1.Location = New System.Drawing.Point(14, 33)
      Me.Option2_1.Name = "Option2_1"
      Me.Option2_1.Size = New System.Drawing.Size(177, 15)
      Me.Option2_1.TabIndex = 7
      Me.Option2_1.TabStop = True
      Me.Option2_1.Text = "Cliente-proveedor determinado "
      Me.Option2_1.UseVisualStyleBackColor = True
      '
      'Option2_0
      '
      Me.Option2_0.BackColor = System.Drawing.SystemColors.Control
      Me.Option2_0.Cursor = System.Windows.Forms.Cursors.Default
      Me.Option2_0.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Option2_0.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Option2_0.Location = New System.Drawing.Point(14, 15)
      Me.Option2_0.Name = "Option2_0"
      Me.Option2_0.Size = New System.Drawing.Size(177, 15)
      Me.Option2_0.TabIndex = 6
      Me.Option2_0.TabStop = True
      Me.Option2_0.Text = "Toda la base de datos"
      Me.Option2_0.UseVisualStyleBackColor = True
      '
      'Command1
      '
      Me.Command1.BackColor = System.Drawing.SystemColors.Control
      Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
      Me.Command1.DialogResult = System.Windows.Forms.DialogResult.Cancel
      Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Command1.Location = New System.Drawing.Point(324, 93)
      Me.Command1.Name = "Command1"
      Me.Command1.Size = New System.Drawing.Size(37, 23)
      Me.Command1.TabIndex = 18
      Me.Command1.TabStop = False
      Me.Command1.Text = "Command1"
      Me.Command1.UseVisualStyleBackColor = False
      '
      'LbCuit
      '
      Me.LbCuit.BackColor = System.Drawing.SystemColors.Control
      Me.LbCuit.Cursor = System.Windows.Forms.Cursors.Default
      Me.LbCuit.ForeColor = System.Drawing.SystemColors.ControlText
      Me.LbCuit.Location = New System.Drawing.Point(238, 378)
      Me.LbCuit.Name = "LbCuit"
      Me.LbCuit.Size = New System.Drawing.Size(183, 17)
      Me.LbCuit.TabIndex = 32
      Me.LbCuit.Text = "CUIT"
      Me.LbCuit.Visible = False
      '
      'Label2
      '
      Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
      Me.Label2.BackColor = System.Drawing.SystemColors.Control
      Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
      Me.Label2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Label2.Location = New System.Drawing.Point(0, 358)
      Me.Label2.Name = "Label2"
      Me.Label2.Size = New System.Drawing.Size(113, 15)
      Me.Label2.TabIndex = 27
      Me.Label2.Text = "Sub-total:"
      '
      'Label1
      '
      Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
      Me.Label1.BackColor = System.Drawing.SystemColors.Control
      Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
      Me.Label1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Label1.Location = New System.Drawing.Point(0, 204)
      Me.Label1.Name = "Label1"
      Me.Label1.Size = New System.Drawing.Size(113, 15)
      Me.Label1.TabIndex = 26
      Me.Label1.Text = "Sub-total:"
      '
      'LbEst_8
      '
      Me.LbEst_8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
      Me.LbEst_8.BackColor = System.Drawing.SystemColors.Control
      Me.LbEst_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
      Me.LbEst_8.Cursor = System.Windows.Forms.Cursors.Default
      Me.LbEst_8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LbEst_8.ForeColor = System.Drawing.SystemColors.ControlText
      Me.LbEst_8.Location = New System.Drawing.Point(361, 356)
      Me.LbEst_8.Name = "LbEst_8"
      Me.LbEst_8.Size = New System.Drawing.Size(60, 15)
      Me.LbEst_8.TabIndex = 24
      Me.LbEst_8.Text = "0.00"
      Me.LbEst_8.TextAlign = System.Drawing.ContentAlignment.TopRight
      '
      'LbEst_7
      '
      Me.LbEst_7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
      Me.LbEst_7.BackColor = System.Drawing.SystemColors.Control
      Me.LbEst_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
      Me.LbEst_7.Cursor = System.Windows.Forms.Cursors.Default
      Me.LbEst_7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LbEst_7.ForeColor = System.Drawing.SystemColors.ControlText
      Me.LbEst_7.Location = New System.Drawing.Point(301, 356)
      Me.LbEst_7.Name = "LbEst_7"
      Me.LbEst_7.Size = New System.Drawing.Size(60, 15)
      Me.LbEst_7.TabIndex = 23
      Me.LbEst_7.Text = "0.00"
      Me.LbEst_7.TextAlign = System.Drawing.ContentAlignment.TopRight
      '
      'LbEst_6
      '
      Me.LbEst_6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
      Me.LbEst_6.BackColor = System.Drawing.SystemColors.Control
      Me.LbEst_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
      Me.LbEst_6.Cursor = System.Windows.Forms.Cursors.Default
      Me.LbEst_6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LbEst_6.ForeColor = System.Drawing.SystemColors.ControlText
      Me.LbEst_6.Location = New System.Drawing.Point(241, 356)
      Me.LbEst_6.Name = "LbEst_6"
      Me.LbEst_6.Size = New System.Drawing.Size(60, 15)
      Me.LbEst_6.TabIndex = 22
      Me.LbEst_6.Text = "0.00"
      Me.LbEst_6.TextAlign = System.Drawing.ContentAlignment.TopRight
      '
      'LbEst_5
      '
      Me.LbEst_5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
      Me.LbEst_5.BackColor = System.Drawing.SystemColors.Control
      Me.LbEst_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
      Me.LbEst_5.Cursor = System.Windows.Forms.Cursors.Default
      Me.LbEst_5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LbEst_5.ForeColor = System.Drawing.SystemColors.ControlText
      Me.LbEst_5.Location = New System.Drawing.Point(361, 202)
      Me.LbEst_5.Name = "LbEst_5"
      Me.LbEst_5.Size = New System.Drawing.Size(60, 15)
      Me.LbEst_5.TabIndex = 21
      Me.LbEst_5.Text = "0.00"
      Me.LbEst_5.TextAlign = System.Drawing.ContentAlignment.TopRight
      '
      'LbEst_3
      '
      Me.LbEst_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
      Me.LbEst_3.BackColor = System.Drawing.SystemColors.Control
      Me.LbEst_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
      Me.LbEst_3.Cursor = System.Windows.Forms.Cursors.Default
      Me.LbEst_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LbEst_3.ForeColor = System.Drawing.SystemColors.ControlText
      Me.LbEst_3.Location = New System.Drawing.Point(301, 202)
      Me.LbEst_3.Name = "LbEst_3"
      Me.LbEst_3.Size = New System.Drawing.Size(60, 15)
      Me.LbEst_3.TabIndex = 20
      Me.LbEst_3.Text = "0.00"
      Me.LbEst_3.TextAlign = System.Drawing.ContentAlignment.TopRight
      '
      'LbEst_2
      '
      Me.LbEst_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
      Me.LbEst_2.BackColor = System.Drawing.SystemColors.Control
      Me.LbEst_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
      Me.LbEst_2.Cursor = System.Windows.Forms.Cursors.Default
      Me.LbEst_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LbEst_2.ForeColor = System.Drawing.SystemColors.ControlText
      Me.LbEst_2.Location = New System.Drawing.Point(241, 202)
      Me.LbEst_2.Name = "LbEst_2"
      Me.LbEst_2.Size = New System.Drawing.Size(60, 15)
      Me.LbEst_2.TabIndex = 19
      Me.LbEst_2.Text = "0.00"
      Me.LbEst_2.TextAlign = System.Drawing.ContentAlignment.TopRight
      '
      'LbEst_0
      '
      Me.LbEst_0.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
      Me.LbEst_0.BackColor = System.Drawing.SystemColors.Control
      Me.LbEst_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
      Me.LbEst_0.Cursor = System.Windows.Forms.Cursors.Default
      Me.LbEst_0.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LbEst_0.ForeColor = System.Drawing.SystemColors.ControlText
      Me.LbEst_0.Location = New System.Drawing.Point(120, 202)
      Me.LbEst_0.Name = "LbEst_0"
      Me.LbEst_0.Size = New System.Drawing.Size(60, 15)
      Me.LbEst_0.TabIndex = 17
      Me.LbEst_0.Text = "0.00"
      Me.LbEst_0.TextAlign = System.Drawing.ContentAlignment.TopRight
      '
      'Label12
      '
      Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
      Me.Label12.BackColor = System.Drawing.SystemColors.Control
      Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
      Me.Label12.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Label12.Location = New System.Drawing.Point(0, 384)
      Me.Label12.Name = "Label12"
      Me.Label12.Size = New System.Drawing.Size(113, 15)
      Me.Label12.TabIndex = 16
      Me.Label12.Text = "Saldo de deuda actual:"
      '
      'LbEst_4
      '
      Me.LbEst_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
      Me.LbEst_4.BackColor = System.Drawing.SystemColors.Control
      Me.LbEst_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
      Me.LbEst_4.Cursor = System.Windows.Forms.Cursors.Default
      Me.LbEst_4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LbEst_4.ForeColor = System.Drawing.SystemColors.ControlText
      Me.LbEst_4.Location = New System.Drawing.Point(120, 382)
      Me.LbEst_4.Name = "LbEst_4"
      Me.LbEst_4.Size = New System.Drawing.Size(60, 15)
      Me.LbEst_4.TabIndex = 15
      Me.LbEst_4.Text = "0.00"
      Me.LbEst_4.TextAlign = System.Drawing.ContentAlignment.TopRight
      '
      'LbEst_1
      '
      Me.LbEst_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
      Me.LbEst_1.BackColor = System.Drawing.SystemColors.Control
      Me.LbEst_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
      Me.LbEst_1.Cursor = System.Windows.Forms.Cursors.Default
      Me.LbEst_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LbEst_1.ForeColor = System.Drawing.SystemColors.ControlText
      Me.LbEst_1.Location = New System.Drawing.Point(120, 356)
      Me.LbEst_1.Name = "LbEst_1"
      Me.LbEst_1.Size = New System.Drawing.Size(60, 15)
      Me.LbEst_1.TabIndex = 14
      Me.LbEst_1.Text = "0.00"
      Me.LbEst_1.TextAlign = System.Drawing.ContentAlignment.TopRight
      '
      'Label9
      '
      Me.Label9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
      Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
      Me.Label9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Label9.Location = New System.Drawing.Point(0, 227)
      Me.Label9.Name = "Label9"
      Me.Label9.Size = New System.Drawing.Size(720, 17)
      Me.Label9.TabIndex = 13
      Me.Label9.Text = "Estadísticas de cobranzas"
      Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      Me.Label9.UseMnemonic = False
      '
      'Lbcuenta
      '
      Me.Lbcuenta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Lbcuenta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Lbcuenta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
      Me.Lbcuenta.Cursor = System.Windows.Forms.Cursors.Default
      Me.Lbcuenta.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Lbcuenta.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Lbcuenta.Location = New System.Drawing.Point(0, 69)
      Me.Lbcuenta.Name = "Lbcuenta"
      Me.Lbcuenta.Size = New System.Drawing.Size(720, 17)
      Me.Lbcuenta.TabIndex = 12
      Me.Lbcuenta.Text = "Estadísticas de ventas"
      Me.Lbcuenta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      Me.Lbcuenta.UseMnemonic = False
      '
      'DGV2
      '
      Me.DGV2.AllowUserToAddRows = False
      Me.DGV2.AllowUserToDeleteRows = False
      Me.DGV2.AllowUserToOrderColumns = True
      Me.DGV2.AllowUserToResizeRows = False
      DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.ControlLight
      Me.DGV2.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
      Me.DGV2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.DGV2.BorderStyle = System.Windows.Forms.BorderStyle.None
      Me.DGV2.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
      Me.DGV2.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
      DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
      DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
      DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
      DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
      DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
      DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
      Me.DGV2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
      Me.DGV2.ColumnHeadersHeight = 31
      Me.DGV2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
      Me.DGV2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV2Expr1000, Me.DGV2Expr1001, Me.DGV2Expr1002, Me.DGV2Expr1003, Me.DGV2Expr1004, Me.DGV2Expr1005})
      Me.DGV2.ContextMenuStrip = Me.ContextMenuStrip1
      Me.DGV2.Location = New System.Drawing.Point(427, 86)
      Me.DGV2.Name = "DGV2"
      Me.DGV2.ReadOnly = True
      Me.DGV2.RowHeadersVisible = False
      Me.DGV2.RowHeadersWidth = 25
      Me.DGV2.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.DGV2.RowTemplate.Height = 14
      Me.DGV2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
      Me.DGV2.Size = New System.Drawing.Size(293, 131)
      Me.DGV2.StandardTab = True
      Me.DGV2.TabIndex = 1
      '
      'DGV2Expr1000
      '
      Me.DGV2Expr1000.DataPropertyName = "Expr1000"
      Me.DGV2Expr1000.HeaderText = "Artículos más vendidos"
      Me.DGV2Expr1000.Name = "DGV2Expr1000"
      Me.DGV2Expr1000.ReadOnly = True
      Me.DGV2Expr1000.Width = 112
      '
      'DGV2Expr1001
      '
      Me.DGV2Expr1001.DataPropertyName = "Expr1001"
      DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
      DataGridViewCellStyle4.Format = "F3"
      Me.DGV2Expr1001.DefaultCellStyle = DataGridViewCellStyle4
      Me.DGV2Expr1001.HeaderText = "Cantidad (unidades)"
      Me.DGV2Expr1001.Name = "DGV2Expr1001"
      Me.DGV2Expr1001.ReadOnly = True
      Me.DGV2Expr1001.Width = 60
      '
      'DGV2Expr1002
      '
      Me.DGV2Expr1002.DataPropertyName = "Expr1002"
      DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
      DataGridViewCellStyle5.Format = "F2"
      Me.DGV2Expr1002.DefaultCellStyle = DataGridViewCellStyle5
      Me.DGV2Expr1002.HeaderText = "Total ($)"
      Me.DGV2Expr1002.Name = "DGV2Expr1002"
      Me.DGV2Expr1002.ReadOnly = True
      Me.DGV2Expr1002.Width = 60
      '
      'DGV2Expr1003
      '
      Me.DGV2Expr1003.DataPropertyName = "Expr1003"
      DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
      DataGridViewCellStyle6.Format = "F2"
      Me.DGV2Expr1003.DefaultCellStyle = DataGridViewCellStyle6
      Me.DGV2Expr1003.HeaderText = "Promedio x operación"
      Me.DGV2Expr1003.Name = "DGV2Expr1003"
      Me.DGV2Expr1003.ReadOnly = True
      Me.DGV2Expr1003.Width = 60
      '
      'DGV2Expr1004
      '
      Me.DGV2Expr1004.DataPropertyName = "Expr1004"
      DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
      DataGridViewCellStyle7.Format = "F2"
      Me.DGV2Expr1004.DefaultCellStyle = DataGridViewCellStyle7
      Me.DGV2Expr1004.HeaderText = "Máximo x operación"
      Me.DGV2Expr1004.Name = "DGV2Expr1004"
      Me.DGV2Expr1004.ReadOnly = True
      Me.DGV2Expr1004.Width = 60
      '
      'DGV2Expr1005
      '
      Me.DGV2Expr1005.DataPropertyName = "Expr1005"
      DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
      DataGridViewCellStyle8.Format = "F2"
      Me.DGV2Expr1005.DefaultCellStyle = DataGridViewCellStyle8
      Me.DGV2Expr1005.HeaderText = "Mínimo x operación"
      Me.DGV2Expr1005.Name = "DGV2Expr1005"
      Me.DGV2Expr1005.ReadOnly = True
      Me.DGV2Expr1005.Width = 60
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
      'DGV4
      '
      Me.DGV4.AllowUserToAddRows = False
      Me.DGV4.AllowUserToDeleteRows = False
      Me.DGV4.AllowUserToOrderColumns = True
      Me.DGV4.AllowUserToResizeRows = False
      DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.ControlLight
      Me.DGV4.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
      Me.DGV4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.DGV4.BorderStyle = System.Windows.Forms.BorderStyle.None
      Me.DGV4.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
      Me.DGV4.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
      DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
      DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
      DataGridViewCellStyle10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
      DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
      DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
      DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
      Me.DGV4.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
      Me.DGV4.ColumnHeadersHeight = 31
      Me.DGV4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
      Me.DGV4.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV4Expr1000, Me.DGV4Expr1001, Me.DGV4Expr1002, Me.DGV4Expr1003})
      Me.DGV4.ContextMenuStrip = Me.ContextMenuStrip1
      Me.DGV4.Location = New System.Drawing.Point(427, 244)
      Me.DGV4.Name = "DGV4"
      Me.DGV4.ReadOnly = True
      Me.DGV4.RowHeadersVisible = False
      Me.DGV4.RowHeadersWidth = 25
      Me.DGV4.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.DGV4.RowTemplate.Height = 14
      Me.DGV4.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
      Me.DGV4.Size = New System.Drawing.Size(293, 159)
      Me.DGV4.StandardTab = True
      Me.DGV4.TabIndex = 3
      '
      'DGV4Expr1000
      '
      Me.DGV4Expr1000.DataPropertyName = "Expr1000"
      Me.DGV4Expr1000.HeaderText = "Valores recibidos"
      Me.DGV4Expr1000.Name = "DGV4Expr1000"
      Me.DGV4Expr1000.ReadOnly = True
      Me.DGV4Expr1000.Width = 112
      '
      'DGV4Expr1001
      '
      Me.DGV4Expr1001.DataPropertyName = "Expr1001"
      DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
      DataGridViewCellStyle12.Format = "F0"
      Me.DGV4Expr1001.DefaultCellStyle = DataGridViewCellStyle12
      Me.DGV4Expr1001.HeaderText = "Promedio días vto."
      Me.DGV4Expr1001.Name = "DGV4Expr1001"
      Me.DGV4Expr1001.ReadOnly = True
      Me.DGV4Expr1001.Width = 60
      '
      'DGV4Expr1002
      '
      Me.DGV4Expr1002.DataPropertyName = "Expr1002"
      DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
      DataGridViewCellStyle13.Format = "F0"
      Me.DGV4Expr1002.DefaultCellStyle = DataGridViewCellStyle13
      Me.DGV4Expr1002.HeaderText = "Máximo días vto."
      Me.DGV4Expr1002.Name = "DGV4Expr1002"
      Me.DGV4Expr1002.ReadOnly = True
      Me.DGV4Expr1002.Width = 60
      '
      'DGV4Expr1003
      '
      Me.DGV4Expr1003.DataPropertyName = "Expr1003"
      DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
      DataGridViewCellStyle14.Format = "F0"
      Me.DGV4Expr1003.DefaultCellStyle = DataGridViewCellStyle14
      Me.DGV4Expr1003.HeaderText = "Cantidad de valores"
      Me.DGV4Expr1003.Name = "DGV4Expr1003"
      Me.DGV4Expr1003.ReadOnly = True
      Me.DGV4Expr1003.Width = 60
      '
      'DGV1
      '
      Me.DGV1.AllowUserToAddRows = False
      Me.DGV1.AllowUserToDeleteRows = False
      Me.DGV1.AllowUserToOrderColumns = True
      Me.DGV1.AllowUserToResizeRows = False
      DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.ControlLight
      Me.DGV1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle15
      Me.DGV1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                  Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.DGV1.BorderStyle = System.Windows.Forms.BorderStyle.None
      Me.DGV1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
      Me.DGV1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
      DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
      DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
      DataGridViewCellStyle16.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
      DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
      DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
      DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
      Me.DGV1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
      Me.DGV1.ColumnHeadersHeight = 31
      Me.DGV1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
      Me.DGV1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV1Expr1000, Me.DGV1Expr1001, Me.DGV1Expr1002, Me.DGV1Expr1003, Me.DGV1Expr1004, Me.DGV1Expr1005})
      Me.DGV1.ContextMenuStrip = Me.ContextMenuStrip1
      Me.DGV1.Location = New System.Drawing.Point(0, 86)
      Me.DGV1.Name = "DGV1"
      Me.DGV1.ReadOnly = True
      Me.DGV1.RowHeadersVisible = False
      Me.DGV1.RowHeadersWidth = 25
      Me.DGV1.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.DGV1.RowTemplate.Height = 14
      Me.DGV1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
      Me.DGV1.Size = New System.Drawing.Size(424, 116)
      Me.DGV1.StandardTab = True
      Me.DGV1.TabIndex = 0
      '
      'DGV1Expr1000
      '
      Me.DGV1Expr1000.DataPropertyName = "Expr1000"
      Me.DGV1Expr1000.HeaderText = "Tipo de comprobante"
      Me.DGV1Expr1000.Name = "DGV1Expr1000"
      Me.DGV1Expr1000.ReadOnly = True
      Me.DGV1Expr1000.Width = 115
      '
      'DGV1Expr1001
      '
      Me.DGV1Expr1001.DataPropertyName = "Expr1001"
      DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
      DataGridViewCellStyle18.Format = "F2"
      Me.DGV1Expr1001.DefaultCellStyle = DataGridViewCellStyle18
      Me.DGV1Expr1001.HeaderText = "Total ($) de operaciones"
      Me.DGV1Expr1001.Name = "DGV1Expr1001"
      Me.DGV1Expr1001.ReadOnly = True
      Me.DGV1Expr1001.Width = 60
      '
      'DGV1Expr1002
      '
      Me.DGV1Expr1002.DataPropertyName = "Expr1002"
      DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
      DataGridViewCellStyle19.Format = "F2"
      Me.DGV1Expr1002.DefaultCellStyle = DataGridViewCellStyle19
      Me.DGV1Expr1002.HeaderText = "% s/total operado"
      Me.DGV1Expr1002.Name = "DGV1Expr1002"
      Me.DGV1Expr1002.ReadOnly = True
      Me.DGV1Expr1002.Width = 50
      '
      'DGV1Expr1003
      '
      Me.DGV1Expr1003.DataPropertyName = "Expr1003"
      DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
      DataGridViewCellStyle20.Format = "F0"
      Me.DGV1Expr1003.DefaultCellStyle = DataGridViewCellStyle20
      Me.DGV1Expr1003.HeaderText = "Cantidad operaciones"
      Me.DGV1Expr1003.Name = "DGV1Expr1003"
      Me.DGV1Expr1003.ReadOnly = True
      Me.DGV1Expr1003.Width = 60
      '
      'DGV1Expr1004
      '
      Me.DGV1Expr1004.DataPropertyName = "Expr1004"
      DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
      DataGridViewCellStyle21.Format = "F2"
      Me.DGV1Expr1004.DefaultCellStyle = DataGridViewCellStyle21
      Me.DGV1Expr1004.HeaderText = "Promedio x operación"
      Me.DGV1Expr1004.Name = "DGV1Expr1004"
      Me.DGV1Expr1004.ReadOnly = True
      Me.DGV1Expr1004.Width = 60
      '
      'DGV1Expr1005
      '
      Me.DGV1Expr1005.DataPropertyName = "Expr1005"
      DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
      DataGridViewCellStyle22.Format = "F2"
      Me.DGV1Expr1005.DefaultCellStyle = DataGridViewCellStyle22
      Me.DGV1Expr1005.HeaderText = "Máximo x operación"
      Me.DGV1Expr1005.Name = "DGV1Expr1005"
      Me.DGV1Expr1005.ReadOnly = True
      Me.DGV1Expr1005.Width = 60
      '
      'DGV3
      '
      Me.DGV3.AllowUserToAddRows = False
      Me.DGV3.AllowUserToDeleteRows = False
      Me.DGV3.AllowUserToOrderColumns = True
      Me.DGV3.AllowUserToResizeRows = False
      DataGridViewCellStyle23.BackColor = System.Drawing.SystemColors.ControlLight
      Me.DGV3.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle23
      Me.DGV3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.DGV3.BorderStyle = System.Windows.Forms.BorderStyle.None
      Me.DGV3.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
      Me.DGV3.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
      DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
      DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Control
      DataGridViewCellStyle24.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      DataGridViewCellStyle24.ForeColor = System.Drawing.SystemColors.WindowText
      DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
      DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.HighlightText
      DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
      Me.DGV3.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle24
      Me.DGV3.ColumnHeadersHeight = 31
      Me.DGV3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
      Me.DGV3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV3a, Me.DGV3b, Me.DGV3c, Me.DGV3d, Me.DGV3e, Me.DGV3f})
      Me.DGV3.ContextMenuStrip = Me.ContextMenuStrip1
      Me.DGV3.Location = New System.Drawing.Point(0, 244)
      Me.DGV3.Name = "DGV3"
      Me.DGV3.ReadOnly = True
      Me.DGV3.RowHeadersVisible = False
      Me.DGV3.RowHeadersWidth = 25
      Me.DGV3.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.DGV3.RowTemplate.Height = 14
      Me.DGV3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
      Me.DGV3.Size = New System.Drawing.Size(424, 112)
      Me.DGV3.StandardTab = True
      Me.DGV3.TabIndex = 2
      '
      'DGV3a
      '
      Me.DGV3a.DataPropertyName = "a"
      Me.DGV3a.HeaderText = "Cuenta de fondos"
      Me.DGV3a.Name = "DGV3a"
      Me.DGV3a.ReadOnly = True
      Me.DGV3a.Width = 115
      '
      'DGV3b
      '
      Me.DGV3b.DataPropertyName = "b"
      DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
      DataGridViewCellStyle26.Format = "F2"
      Me.DGV3b.DefaultCellStyle = DataGridViewCellStyle26
      Me.DGV3b.HeaderText = "Total ($) de operaciones"
      Me.DGV3b.Name = "DGV3b"
      Me.DGV3b.ReadOnly = True
      Me.DGV3b.Width = 60
      '
      'DGV3c
      '
      Me.DGV3c.DataPropertyName = "c"
      DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
      DataGridViewCellStyle27.Format = "F2"
      Me.DGV3c.DefaultCellStyle = DataGridViewCellStyle27
      Me.DGV3c.HeaderText = "% s/total operado"
      Me.DGV3c.Name = "DGV3c"
      Me.DGV3c.ReadOnly = True
      Me.DGV3c.Width = 50
      '
      'DGV3d
      '
      Me.DGV3d.DataPropertyName = "d"
      DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
      DataGridViewCellStyle28.Format = "F0"
      Me.DGV3d.DefaultCellStyle = DataGridViewCellStyle28
      Me.DGV3d.HeaderText = "Cantidad operaciones"
      Me.DGV3d.Name = "DGV3d"
      Me.DGV3d.ReadOnly = True
      Me.DGV3d.Width = 60
      '
      'DGV3e
      '
      Me.DGV3e.DataPropertyName = "e"
      DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
      DataGridViewCellStyle29.Format = "F2"
      Me.DGV3e.DefaultCellStyle = DataGridViewCellStyle29
      Me.DGV3e.HeaderText = "Promedio x operación"
      Me.DGV3e.Name = "DGV3e"
      Me.DGV3e.ReadOnly = True
      Me.DGV3e.Width = 60
      '
      'DGV3f
      '
      Me.DGV3f.DataPropertyName = "f"
      DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
      DataGridViewCellStyle30.Format = "F0"
      Me.DGV3f.DefaultCellStyle = DataGridViewCellStyle30
      Me.DGV3f.HeaderText = "Días"
      Me.DGV3f.Name = "DGV3f"
      Me.DGV3f.ReadOnly = True
      Me.DGV3f.Width = 60
      '
      'SaveFileDialog1
      '
      '
      'Estadísticas
      '
      Me.BackColor = System.Drawing.SystemColors.Control
      Me.CancelButton = Me.Command1
      Me.ClientSize = New System.Drawing.Size(720, 403)
      Me.Controls.Add(Me.DGV1)
      Me.Controls.Add(Me.DGV3)
      Me.Controls.Add(Me.LbEst_8)
      Me.Controls.Add(Me.LbEst_7)
      Me.Controls.Add(Me.LbEst_6)
      Me.Controls.Add(Me.LbEst_5)
      Me.Controls.Add(Me.LbEst_3)
      Me.Controls.Add(Me.LbEst_2)
      Me.Controls.Add(Me.LbEst_0)
      Me.Controls.Add(Me.LbEst_4)
      Me.Controls.Add(Me.LbEst_1)
      Me.Controls.Add(Me.Button1)
      Me.Controls.Add(Me.DGV4)
      Me.Controls.Add(Me.DGV2)
      Me.Controls.Add(Me.Frame3)
      Me.Controls.Add(Me.Frame2)
      Me.Controls.Add(Me.Command2)
      Me.Controls.Add(Me.Frame1)
      Me.Controls.Add(Me.Command1)
      Me.Controls.Add(Me.LbCuit)
      Me.Controls.Add(Me.Label2)
      Me.Controls.Add(Me.Label1)
      Me.Controls.Add(Me.Label12)
      Me.Controls.Add(Me.Label9)
      Me.Controls.Add(Me.Lbcuenta)
      Me.Cursor = System.Windows.Forms.Cursors.Default
      Me.DoubleBuffered = True
      Me.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Location = New System.Drawing.Point(36, 57)
      Me.MaximizeBox = False
      Me.MinimizeBox = False
      Me.MinimumSize = New System.Drawing.Size(648, 370)
      Me.Name = "Estadísticas"
      Me.Opacity = 0.99
      Me.ShowInTaskbar = False
      Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
      Me.Text = "Cálculos estadísticos"
      Me.Frame3.ResumeLayout(False)
      Me.Frame3.PerformLayout()
      Me.Frame2.ResumeLayout(False)
      Me.Frame1.ResumeLayout(False)
      CType(Me.DGV2, System.ComponentModel.ISupportInitialize).EndInit()
      Me.ContextMenuStrip1.ResumeLayout(False)
      CType(Me.DGV4, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.DGV1, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.DGV3, System.ComponentModel.ISupportInitialize).EndInit()
      Me.ResumeLayout(False)

  End Sub
  Public WithEvents Command3 As System.Windows.Forms.Button
  Public WithEvents MaskFecha_0 As System.Windows.Forms.MaskedTextBox
  Public WithEvents MaskFecha_1 As System.Windows.Forms.MaskedTextBox
  Public WithEvents Label4 As System.Windows.Forms.Label
  Public WithEvents Label3 As System.Windows.Forms.Label
  Public WithEvents Frame3 As System.Windows.Forms.GroupBox
  Public WithEvents Option1_0 As System.Windows.Forms.RadioButton
  Public WithEvents Option1_1 As System.Windows.Forms.RadioButton
  Public WithEvents Frame2 As System.Windows.Forms.GroupBox
  Public WithEvents Option2_1 As System.Windows.Forms.RadioButton
  Public WithEvents Option2_0 As System.Windows.Forms.RadioButton
  Public WithEvents Frame1 As System.Windows.Forms.GroupBox
  Public WithEvents Command1 As System.Windows.Forms.Button
  Public WithEvents LbCuit As System.Windows.Forms.Label
  Public WithEvents Label2 As System.Windows.Forms.Label
  Public WithEvents Label1 As System.Windows.Forms.Label
  Public WithEvents LbEst_8 As System.Windows.Forms.Label
  Public WithEvents LbEst_7 As System.Windows.Forms.Label
  Public WithEvents LbEst_6 As System.Windows.Forms.Label
  Public WithEvents LbEst_5 As System.Windows.Forms.Label
  Public WithEvents LbEst_3 As System.Windows.Forms.Label
  Public WithEvents LbEst_2 As System.Windows.Forms.Label
  Public WithEvents LbEst_0 As System.Windows.Forms.Label
  Public WithEvents Label12 As System.Windows.Forms.Label
  Public WithEvents LbEst_4 As System.Windows.Forms.Label
  Public WithEvents LbEst_1 As System.Windows.Forms.Label
  Public WithEvents Label9 As System.Windows.Forms.Label
  Public WithEvents Lbcuenta As System.Windows.Forms.Label
  Friend WithEvents DGV4 As System.Windows.Forms.DataGridView
  Friend WithEvents DGV2 As System.Windows.Forms.DataGridView
  Friend WithEvents DGV1 As System.Windows.Forms.DataGridView
  Friend WithEvents DGV3 As System.Windows.Forms.DataGridView
  Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
  Friend WithEvents CopiarTSM As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents CortarTSM As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents PegarTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
  Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents EliminarFilaTSM As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents DGV1Expr1000 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DGV1Expr1001 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DGV1Expr1002 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DGV1Expr1003 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DGV1Expr1004 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DGV1Expr1005 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DGV3a As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DGV3b As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DGV3c As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DGV3d As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DGV3e As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DGV3f As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DGV4Expr1000 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DGV4Expr1001 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DGV4Expr1002 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DGV4Expr1003 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DGV2Expr1000 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DGV2Expr1001 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DGV2Expr1002 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DGV2Expr1003 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DGV2Expr1004 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DGV2Expr1005 As System.Windows.Forms.DataGridViewTextBoxColumn
#End Region
End Class
