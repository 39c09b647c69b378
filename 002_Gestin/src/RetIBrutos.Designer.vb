<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RetIBrutos
#Region "CodigoGeneradoPorDiseñador"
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
    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Cancela = New System.Windows.Forms.Button
        Me.Registra = New System.Windows.Forms.Button
        Me.LbLinkConstancia = New System.Windows.Forms.Label
        Me.LbLinkRiesgo = New System.Windows.Forms.Label
        Me.LbLinkAlícuota = New System.Windows.Forms.Label
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.ChNoInscripto = New System.Windows.Forms.CheckBox
        Me.TxTasaEfectiva = New System.Windows.Forms.TextBox
        Me.TxLímite = New System.Windows.Forms.TextBox
        Me.TxRetencion = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.LbPagoAnt = New System.Windows.Forms.Label
        Me.LbPagoAct = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.picIcon = New System.Windows.Forms.PictureBox
        Me.ChRiesgo = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.ChSimplificado = New System.Windows.Forms.CheckBox
        Me.TxCoef = New System.Windows.Forms.TextBox
        Me.LbBaseImp = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.TxTasa = New System.Windows.Forms.TextBox
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopiarTSM = New System.Windows.Forms.ToolStripMenuItem
        Me.CortarTSM = New System.Windows.Forms.ToolStripMenuItem
        Me.PegarTSM = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.EliminarFilaTSM = New System.Windows.Forms.ToolStripMenuItem
        Me.LbAlícuota = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.LbCat = New System.Windows.Forms.Label
        Me.CmATM = New System.Windows.Forms.Button
        Me.CmAFIP = New System.Windows.Forms.Button
        Me.DGVMiAlícuota = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DGVDescripción = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DGVCódigo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DGV = New System.Windows.Forms.DataGridView
        Me.LbLocal = New System.Windows.Forms.Label
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Cancela.Location = New System.Drawing.Point(378, 343)
        Me.Cancela.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cancela.Name = "Cancela"
        Me.Cancela.Size = New System.Drawing.Size(53, 46)
        Me.Cancela.TabIndex = 6
        Me.Cancela.Text = "Cancela"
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
        Me.Registra.Image = My.Resources.Resources.Acepta
        Me.Registra.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Registra.Location = New System.Drawing.Point(378, 298)
        Me.Registra.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Registra.Name = "Registra"
        Me.Registra.Size = New System.Drawing.Size(53, 46)
        Me.Registra.TabIndex = 5
        Me.Registra.Text = "Acepta"
        Me.Registra.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Registra, "Practica la retención.")
        Me.Registra.UseVisualStyleBackColor = True
        '
        'LbLinkConstancia
        '
        Me.LbLinkConstancia.BackColor = System.Drawing.SystemColors.Control
        Me.LbLinkConstancia.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LbLinkConstancia.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbLinkConstancia.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LbLinkConstancia.Location = New System.Drawing.Point(54, 61)
        Me.LbLinkConstancia.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbLinkConstancia.Name = "LbLinkConstancia"
        Me.LbLinkConstancia.Size = New System.Drawing.Size(266, 12)
        Me.LbLinkConstancia.TabIndex = 7
        Me.LbLinkConstancia.Text = "- Verificar constancia de inscripción del proveedor:"
        Me.ToolTip1.SetToolTip(Me.LbLinkConstancia, "https://atm.mendoza.gov.ar/ingresos-brutos/")
        '
        'LbLinkRiesgo
        '
        Me.LbLinkRiesgo.BackColor = System.Drawing.SystemColors.Control
        Me.LbLinkRiesgo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LbLinkRiesgo.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbLinkRiesgo.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LbLinkRiesgo.Location = New System.Drawing.Point(54, 107)
        Me.LbLinkRiesgo.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbLinkRiesgo.Name = "LbLinkRiesgo"
        Me.LbLinkRiesgo.Size = New System.Drawing.Size(266, 12)
        Me.LbLinkRiesgo.TabIndex = 10
        Me.LbLinkRiesgo.Text = "- Verificar alto riesgo fiscal del proveedor:"
        Me.ToolTip1.SetToolTip(Me.LbLinkRiesgo, "https://atm.mendoza.gov.ar/riesgofiscal/")
        '
        'LbLinkAlícuota
        '
        Me.LbLinkAlícuota.BackColor = System.Drawing.SystemColors.Control
        Me.LbLinkAlícuota.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LbLinkAlícuota.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbLinkAlícuota.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LbLinkAlícuota.Location = New System.Drawing.Point(54, 138)
        Me.LbLinkAlícuota.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbLinkAlícuota.Name = "LbLinkAlícuota"
        Me.LbLinkAlícuota.Size = New System.Drawing.Size(203, 12)
        Me.LbLinkAlícuota.TabIndex = 117
        Me.LbLinkAlícuota.Text = "- Alícuota/s según R. (ATM) 5/23:"
        Me.ToolTip1.SetToolTip(Me.LbLinkAlícuota, "https://atm.mendoza.gov.ar/wp-content/uploads/2023/02/RG-5-2023-ALICUOTAS-A-RETENE" & _
                "R.xls")
        '
        'Button8
        '
        Me.Button8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button8.BackColor = System.Drawing.SystemColors.Control
        Me.Button8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button8.Image = My.Resources.Resources.Edita_Factura
        Me.Button8.Location = New System.Drawing.Point(407, 31)
        Me.Button8.Name = "Button8"
        Me.Button8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button8.Size = New System.Drawing.Size(24, 24)
        Me.Button8.TabIndex = 239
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
        Me.Button2.Location = New System.Drawing.Point(407, 8)
        Me.Button2.Name = "Button2"
        Me.Button2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button2.Size = New System.Drawing.Size(24, 24)
        Me.Button2.TabIndex = 238
        Me.Button2.TabStop = False
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Button2, "Copia la pantalla en el portapapeles.")
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ChNoInscripto
        '
        Me.ChNoInscripto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChNoInscripto.BackColor = System.Drawing.SystemColors.Control
        Me.ChNoInscripto.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChNoInscripto.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChNoInscripto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChNoInscripto.Location = New System.Drawing.Point(60, 88)
        Me.ChNoInscripto.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ChNoInscripto.Name = "ChNoInscripto"
        Me.ChNoInscripto.Size = New System.Drawing.Size(300, 16)
        Me.ChNoInscripto.TabIndex = 9
        Me.ChNoInscripto.Text = "No figuran datos de inscripción (duplica %):"
        Me.ChNoInscripto.UseVisualStyleBackColor = True
        '
        'TxTasaEfectiva
        '
        Me.TxTasaEfectiva.AcceptsReturn = True
        Me.TxTasaEfectiva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxTasaEfectiva.BackColor = System.Drawing.SystemColors.Window
        Me.TxTasaEfectiva.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxTasaEfectiva.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxTasaEfectiva.Location = New System.Drawing.Point(289, 349)
        Me.TxTasaEfectiva.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TxTasaEfectiva.MaxLength = 0
        Me.TxTasaEfectiva.Name = "TxTasaEfectiva"
        Me.TxTasaEfectiva.Size = New System.Drawing.Size(71, 18)
        Me.TxTasaEfectiva.TabIndex = 3
        Me.TxTasaEfectiva.Text = "0.00"
        Me.TxTasaEfectiva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxLímite
        '
        Me.TxLímite.AcceptsReturn = True
        Me.TxLímite.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxLímite.BackColor = System.Drawing.SystemColors.Window
        Me.TxLímite.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxLímite.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxLímite.Location = New System.Drawing.Point(289, 295)
        Me.TxLímite.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TxLímite.MaxLength = 0
        Me.TxLímite.Name = "TxLímite"
        Me.TxLímite.Size = New System.Drawing.Size(71, 18)
        Me.TxLímite.TabIndex = 2
        Me.TxLímite.Text = "0.00"
        Me.TxLímite.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxRetencion
        '
        Me.TxRetencion.AcceptsReturn = True
        Me.TxRetencion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxRetencion.BackColor = System.Drawing.SystemColors.Window
        Me.TxRetencion.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxRetencion.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxRetencion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxRetencion.Location = New System.Drawing.Point(289, 370)
        Me.TxRetencion.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TxRetencion.MaxLength = 0
        Me.TxRetencion.Name = "TxRetencion"
        Me.TxRetencion.Size = New System.Drawing.Size(71, 18)
        Me.TxRetencion.TabIndex = 4
        Me.TxRetencion.Text = "0.00"
        Me.TxRetencion.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(61, 298)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(176, 12)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Límite mensual acumulado de pagos:"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(54, 248)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(183, 12)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "- Coeficiente atribuible a Mendoza:"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(61, 281)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(176, 12)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Pagos totales efectuados en el mes:"
        '
        'LbPagoAnt
        '
        Me.LbPagoAnt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LbPagoAnt.BackColor = System.Drawing.SystemColors.Control
        Me.LbPagoAnt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LbPagoAnt.Cursor = System.Windows.Forms.Cursors.Default
        Me.LbPagoAnt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbPagoAnt.Location = New System.Drawing.Point(289, 278)
        Me.LbPagoAnt.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbPagoAnt.Name = "LbPagoAnt"
        Me.LbPagoAnt.Size = New System.Drawing.Size(71, 18)
        Me.LbPagoAnt.TabIndex = 11
        Me.LbPagoAnt.Text = "0.00"
        Me.LbPagoAnt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LbPagoAct
        '
        Me.LbPagoAct.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LbPagoAct.BackColor = System.Drawing.SystemColors.Control
        Me.LbPagoAct.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LbPagoAct.Cursor = System.Windows.Forms.Cursors.Default
        Me.LbPagoAct.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbPagoAct.Location = New System.Drawing.Point(289, 312)
        Me.LbPagoAct.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbPagoAct.Name = "LbPagoAct"
        Me.LbPagoAct.Size = New System.Drawing.Size(71, 18)
        Me.LbPagoAct.TabIndex = 9
        Me.LbPagoAct.Text = "0.00"
        Me.LbPagoAct.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(61, 374)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(176, 12)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "RETENCIÓN TOTAL:"
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(61, 315)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(176, 12)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Orden de pago actual (neta de Iva):"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(61, 352)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(152, 12)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Alícuota efectiva aplicable (%):"
        '
        'Label26
        '
        Me.Label26.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(266, 356)
        Me.Label26.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(102, 16)
        Me.Label26.TabIndex = 101
        Me.Label26.Text = "_________________"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'picIcon
        '
        Me.picIcon.BackColor = System.Drawing.SystemColors.Control
        Me.picIcon.Cursor = System.Windows.Forms.Cursors.Default
        Me.picIcon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picIcon.Image = My.Resources.Resources.SignDollarRed
        Me.picIcon.Location = New System.Drawing.Point(11, 12)
        Me.picIcon.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picIcon.TabIndex = 105
        Me.picIcon.TabStop = False
        '
        'ChRiesgo
        '
        Me.ChRiesgo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChRiesgo.BackColor = System.Drawing.SystemColors.Control
        Me.ChRiesgo.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChRiesgo.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChRiesgo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChRiesgo.Location = New System.Drawing.Point(60, 120)
        Me.ChRiesgo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ChRiesgo.Name = "ChRiesgo"
        Me.ChRiesgo.Size = New System.Drawing.Size(300, 16)
        Me.ChRiesgo.TabIndex = 11
        Me.ChRiesgo.Text = "Fiigura en padrón de alto riesgo (incrementa %):"
        Me.ChRiesgo.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(54, 265)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(183, 12)
        Me.Label3.TabIndex = 108
        Me.Label3.Text = "- Cálculo de la retención:"
        '
        'ChSimplificado
        '
        Me.ChSimplificado.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChSimplificado.BackColor = System.Drawing.SystemColors.Control
        Me.ChSimplificado.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChSimplificado.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChSimplificado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChSimplificado.Location = New System.Drawing.Point(60, 74)
        Me.ChSimplificado.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ChSimplificado.Name = "ChSimplificado"
        Me.ChSimplificado.Size = New System.Drawing.Size(300, 16)
        Me.ChSimplificado.TabIndex = 8
        Me.ChSimplificado.Text = "Es Régimen Simplificado de Ingresos Brutos (no retiene):"
        Me.ChSimplificado.UseVisualStyleBackColor = True
        '
        'TxCoef
        '
        Me.TxCoef.AcceptsReturn = True
        Me.TxCoef.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxCoef.BackColor = System.Drawing.SystemColors.Window
        Me.TxCoef.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxCoef.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxCoef.Location = New System.Drawing.Point(289, 245)
        Me.TxCoef.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TxCoef.MaxLength = 0
        Me.TxCoef.Name = "TxCoef"
        Me.TxCoef.Size = New System.Drawing.Size(71, 18)
        Me.TxCoef.TabIndex = 1
        Me.TxCoef.Text = "1.0000"
        Me.TxCoef.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbBaseImp
        '
        Me.LbBaseImp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LbBaseImp.BackColor = System.Drawing.SystemColors.Control
        Me.LbBaseImp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LbBaseImp.Cursor = System.Windows.Forms.Cursors.Default
        Me.LbBaseImp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbBaseImp.Location = New System.Drawing.Point(289, 330)
        Me.LbBaseImp.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbBaseImp.Name = "LbBaseImp"
        Me.LbBaseImp.Size = New System.Drawing.Size(71, 18)
        Me.LbBaseImp.TabIndex = 114
        Me.LbBaseImp.Text = "0.00"
        Me.LbBaseImp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(61, 333)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(176, 12)
        Me.Label9.TabIndex = 113
        Me.Label9.Text = "Base imponible:"
        '
        'TxTasa
        '
        Me.TxTasa.AcceptsReturn = True
        Me.TxTasa.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxTasa.BackColor = System.Drawing.SystemColors.Window
        Me.TxTasa.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxTasa.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxTasa.Location = New System.Drawing.Point(289, 150)
        Me.TxTasa.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TxTasa.MaxLength = 0
        Me.TxTasa.Name = "TxTasa"
        Me.TxTasa.Size = New System.Drawing.Size(71, 18)
        Me.TxTasa.TabIndex = 1
        Me.TxTasa.Text = "3.00"
        Me.TxTasa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        'LbAlícuota
        '
        Me.LbAlícuota.BackColor = System.Drawing.SystemColors.Control
        Me.LbAlícuota.Cursor = System.Windows.Forms.Cursors.Default
        Me.LbAlícuota.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbAlícuota.Location = New System.Drawing.Point(61, 153)
        Me.LbAlícuota.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbAlícuota.Name = "LbAlícuota"
        Me.LbAlícuota.Size = New System.Drawing.Size(230, 12)
        Me.LbAlícuota.TabIndex = 119
        Me.LbAlícuota.Text = "Buscar manualmente en excel la alícuota aplicable:"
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
        Me.Label16.Size = New System.Drawing.Size(352, 45)
        Me.Label16.TabIndex = 237
        Me.Label16.Text = "Retención calculada de acuerdo a Resolución General ATM 5/23 (Mendoza). Puede calc" & _
            "ularla manualmente y modificar la alícuota y/o la retención final."
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LbCat
        '
        Me.LbCat.AutoSize = True
        Me.LbCat.Location = New System.Drawing.Point(9, 61)
        Me.LbCat.Name = "LbCat"
        Me.LbCat.Size = New System.Drawing.Size(32, 12)
        Me.LbCat.TabIndex = 240
        Me.LbCat.Text = ""
        Me.LbCat.Visible = False
        '
        'CmATM
        '
        Me.CmATM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmATM.BackColor = System.Drawing.SystemColors.Control
        Me.CmATM.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmATM.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmATM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmATM.Location = New System.Drawing.Point(378, 93)
        Me.CmATM.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.CmATM.Name = "CmATM"
        Me.CmATM.Size = New System.Drawing.Size(53, 33)
        Me.CmATM.TabIndex = 241
        Me.CmATM.TabStop = False
        Me.CmATM.Text = "Consulta ATM"
        Me.CmATM.UseVisualStyleBackColor = True
        '
        'CmAFIP
        '
        Me.CmAFIP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmAFIP.BackColor = System.Drawing.SystemColors.Control
        Me.CmAFIP.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmAFIP.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmAFIP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmAFIP.Location = New System.Drawing.Point(378, 61)
        Me.CmAFIP.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.CmAFIP.Name = "CmAFIP"
        Me.CmAFIP.Size = New System.Drawing.Size(53, 33)
        Me.CmAFIP.TabIndex = 242
        Me.CmAFIP.TabStop = False
        Me.CmAFIP.Text = "Consulta AFIP"
        Me.CmAFIP.UseVisualStyleBackColor = True
        '
        'DGVMiAlícuota
        '
        Me.DGVMiAlícuota.DataPropertyName = "MiAlícuota"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "F2"
        Me.DGVMiAlícuota.DefaultCellStyle = DataGridViewCellStyle1
        Me.DGVMiAlícuota.HeaderText = "Alícuota"
        Me.DGVMiAlícuota.Name = "DGVMiAlícuota"
        Me.DGVMiAlícuota.ReadOnly = True
        Me.DGVMiAlícuota.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DGVMiAlícuota.Width = 68
        '
        'DGVDescripción
        '
        Me.DGVDescripción.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DGVDescripción.DataPropertyName = "Descripción"
        Me.DGVDescripción.HeaderText = "Descripción"
        Me.DGVDescripción.Name = "DGVDescripción"
        Me.DGVDescripción.ReadOnly = True
        '
        'DGVCódigo
        '
        Me.DGVCódigo.DataPropertyName = "Código"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVCódigo.DefaultCellStyle = DataGridViewCellStyle4
        Me.DGVCódigo.HeaderText = "Código"
        Me.DGVCódigo.Name = "DGVCódigo"
        Me.DGVCódigo.ReadOnly = True
        Me.DGVCódigo.Width = 50
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.AllowUserToOrderColumns = True
        Me.DGV.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.DGV.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.DGV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGV.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.DGV.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DGV.ColumnHeadersHeight = 19
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGVCódigo, Me.DGVDescripción, Me.DGVMiAlícuota})
        Me.DGV.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGV.Location = New System.Drawing.Point(63, 150)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.RowHeadersVisible = False
        Me.DGV.RowHeadersWidth = 25
        Me.DGV.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGV.RowTemplate.Height = 14
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGV.Size = New System.Drawing.Size(297, 89)
        Me.DGV.StandardTab = True
        Me.DGV.TabIndex = 0
        Me.DGV.Visible = False
        '
        'LbLocal
        '
        Me.LbLocal.AutoSize = True
        Me.LbLocal.Location = New System.Drawing.Point(9, 71)
        Me.LbLocal.Name = "LbLocal"
        Me.LbLocal.Size = New System.Drawing.Size(34, 12)
        Me.LbLocal.TabIndex = 243
        Me.LbLocal.Text = "CL/CM"
        Me.LbLocal.Visible = False
        '
        'RetIBrutos
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Cancela
        Me.ClientSize = New System.Drawing.Size(439, 397)
        Me.Controls.Add(Me.LbLocal)
        Me.Controls.Add(Me.TxTasa)
        Me.Controls.Add(Me.CmAFIP)
        Me.Controls.Add(Me.CmATM)
        Me.Controls.Add(Me.LbCat)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.LbAlícuota)
        Me.Controls.Add(Me.ChNoInscripto)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.LbLinkAlícuota)
        Me.Controls.Add(Me.LbBaseImp)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxCoef)
        Me.Controls.Add(Me.ChSimplificado)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ChRiesgo)
        Me.Controls.Add(Me.LbLinkRiesgo)
        Me.Controls.Add(Me.picIcon)
        Me.Controls.Add(Me.TxRetencion)
        Me.Controls.Add(Me.TxTasaEfectiva)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.LbPagoAct)
        Me.Controls.Add(Me.TxLímite)
        Me.Controls.Add(Me.Cancela)
        Me.Controls.Add(Me.Registra)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LbPagoAnt)
        Me.Controls.Add(Me.LbLinkConstancia)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label4)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 19)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RetIBrutos"
        Me.Opacity = 0.99
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Retención Impuesto sobre los Ingresos Brutos"
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Cancela As System.Windows.Forms.Button
    Public WithEvents ChNoInscripto As System.Windows.Forms.CheckBox
    Public WithEvents TxTasaEfectiva As System.Windows.Forms.TextBox
    Public WithEvents TxLímite As System.Windows.Forms.TextBox
    Public WithEvents TxRetencion As System.Windows.Forms.TextBox
    Public WithEvents Registra As System.Windows.Forms.Button
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents LbPagoAnt As System.Windows.Forms.Label
    Public WithEvents LbLinkConstancia As System.Windows.Forms.Label
    Public WithEvents LbPagoAct As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents picIcon As System.Windows.Forms.PictureBox
    Public WithEvents ChRiesgo As System.Windows.Forms.CheckBox
    Public WithEvents LbLinkRiesgo As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents ChSimplificado As System.Windows.Forms.CheckBox
    Public WithEvents TxCoef As System.Windows.Forms.TextBox
    Public WithEvents LbBaseImp As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents TxTasa As System.Windows.Forms.TextBox
    Public WithEvents LbLinkAlícuota As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopiarTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CortarTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PegarTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EliminarFilaTSM As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents LbAlícuota As System.Windows.Forms.Label
    Public WithEvents Button8 As System.Windows.Forms.Button
    Public WithEvents Button2 As System.Windows.Forms.Button
    Public WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents LbCat As System.Windows.Forms.Label
    Public WithEvents CmATM As System.Windows.Forms.Button
    Public WithEvents CmAFIP As System.Windows.Forms.Button
    Friend WithEvents DGVMiAlícuota As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVDescripción As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVCódigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents LbLocal As System.Windows.Forms.Label
#End Region


End Class
