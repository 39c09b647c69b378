<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RetIVA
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Cancela As System.Windows.Forms.Button
    Public WithEvents TxRetencion As System.Windows.Forms.TextBox
    Public WithEvents Option1_4 As System.Windows.Forms.RadioButton
    Public WithEvents Option1_3 As System.Windows.Forms.RadioButton
    Public WithEvents Option1_2 As System.Windows.Forms.RadioButton
    Public WithEvents Option1_1 As System.Windows.Forms.RadioButton
    Public WithEvents Option1_0 As System.Windows.Forms.RadioButton
    Public WithEvents Registra As System.Windows.Forms.Button
    Public WithEvents LbRetMin As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Lbtasa As System.Windows.Forms.Label
    Public WithEvents LbPagoAct As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Cancela = New System.Windows.Forms.Button()
        Me.Registra = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TxRetencion = New System.Windows.Forms.TextBox()
        Me.Option1_4 = New System.Windows.Forms.RadioButton()
        Me.Option1_3 = New System.Windows.Forms.RadioButton()
        Me.Option1_2 = New System.Windows.Forms.RadioButton()
        Me.Option1_1 = New System.Windows.Forms.RadioButton()
        Me.Option1_0 = New System.Windows.Forms.RadioButton()
        Me.LbRetMin = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Lbtasa = New System.Windows.Forms.Label()
        Me.LbPagoAct = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LbIva = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.CmAFIP = New System.Windows.Forms.Button()
        Me.CmATM = New System.Windows.Forms.Button()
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
        Me.Cancela.Location = New System.Drawing.Point(350, 181)
        Me.Cancela.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cancela.Name = "Cancela"
        Me.Cancela.Size = New System.Drawing.Size(53, 46)
        Me.Cancela.TabIndex = 1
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
        Me.Registra.Image = My.Resources.Resources.Acepta
        Me.Registra.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Registra.Location = New System.Drawing.Point(350, 136)
        Me.Registra.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Registra.Name = "Registra"
        Me.Registra.Size = New System.Drawing.Size(53, 46)
        Me.Registra.TabIndex = 0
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
        Me.Button8.Image = My.Resources.Resources.Edita_Factura
        Me.Button8.Location = New System.Drawing.Point(379, 31)
        Me.Button8.Name = "Button8"
        Me.Button8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button8.Size = New System.Drawing.Size(24, 24)
        Me.Button8.TabIndex = 242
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
        Me.Button2.Location = New System.Drawing.Point(379, 8)
        Me.Button2.Name = "Button2"
        Me.Button2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button2.Size = New System.Drawing.Size(24, 24)
        Me.Button2.TabIndex = 241
        Me.Button2.TabStop = False
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Button2, "Copia la pantalla en el portapapeles.")
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TxRetencion
        '
        Me.TxRetencion.AcceptsReturn = True
        Me.TxRetencion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxRetencion.BackColor = System.Drawing.SystemColors.Window
        Me.TxRetencion.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxRetencion.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxRetencion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxRetencion.Location = New System.Drawing.Point(259, 191)
        Me.TxRetencion.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TxRetencion.MaxLength = 0
        Me.TxRetencion.Name = "TxRetencion"
        Me.TxRetencion.Size = New System.Drawing.Size(71, 18)
        Me.TxRetencion.TabIndex = 13
        Me.TxRetencion.Text = "0"
        Me.TxRetencion.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Option1_4
        '
        Me.Option1_4.BackColor = System.Drawing.SystemColors.Control
        Me.Option1_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option1_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option1_4.Location = New System.Drawing.Point(55, 126)
        Me.Option1_4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Option1_4.Name = "Option1_4"
        Me.Option1_4.Size = New System.Drawing.Size(281, 16)
        Me.Option1_4.TabIndex = 12
        Me.Option1_4.TabStop = True
        Me.Option1_4.Text = "Adjunta 'Certificado de no Retención' o no corresponde."
        Me.Option1_4.UseVisualStyleBackColor = True
        '
        'Option1_3
        '
        Me.Option1_3.BackColor = System.Drawing.SystemColors.Control
        Me.Option1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option1_3.Location = New System.Drawing.Point(55, 110)
        Me.Option1_3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Option1_3.Name = "Option1_3"
        Me.Option1_3.Size = New System.Drawing.Size(281, 16)
        Me.Option1_3.TabIndex = 11
        Me.Option1_3.TabStop = True
        Me.Option1_3.Text = "100 % del I.V.A. - 'Archivo de información s/proveedores' (Internet)."
        Me.Option1_3.UseVisualStyleBackColor = True
        '
        'Option1_2
        '
        Me.Option1_2.BackColor = System.Drawing.SystemColors.Control
        Me.Option1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option1_2.Location = New System.Drawing.Point(55, 94)
        Me.Option1_2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Option1_2.Name = "Option1_2"
        Me.Option1_2.Size = New System.Drawing.Size(281, 16)
        Me.Option1_2.TabIndex = 10
        Me.Option1_2.TabStop = True
        Me.Option1_2.Text = "40 % del I.V.A. (8.4 %) - Otras operaciones."
        Me.Option1_2.UseVisualStyleBackColor = True
        '
        'Option1_1
        '
        Me.Option1_1.BackColor = System.Drawing.SystemColors.Control
        Me.Option1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option1_1.Location = New System.Drawing.Point(55, 78)
        Me.Option1_1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Option1_1.Name = "Option1_1"
        Me.Option1_1.Size = New System.Drawing.Size(281, 16)
        Me.Option1_1.TabIndex = 9
        Me.Option1_1.TabStop = True
        Me.Option1_1.Text = "80 % del I.V.A. (16.8 %) - Conceptos gravados al 10.5%."
        Me.Option1_1.UseVisualStyleBackColor = True
        '
        'Option1_0
        '
        Me.Option1_0.BackColor = System.Drawing.SystemColors.Control
        Me.Option1_0.Checked = True
        Me.Option1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option1_0.Location = New System.Drawing.Point(55, 62)
        Me.Option1_0.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Option1_0.Name = "Option1_0"
        Me.Option1_0.Size = New System.Drawing.Size(281, 16)
        Me.Option1_0.TabIndex = 8
        Me.Option1_0.TabStop = True
        Me.Option1_0.Text = "50 % del I.V.A. (10.5 %) - Compra de bienes muebles."
        Me.Option1_0.UseVisualStyleBackColor = True
        '
        'LbRetMin
        '
        Me.LbRetMin.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LbRetMin.BackColor = System.Drawing.SystemColors.Control
        Me.LbRetMin.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LbRetMin.Cursor = System.Windows.Forms.Cursors.Default
        Me.LbRetMin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbRetMin.Location = New System.Drawing.Point(259, 208)
        Me.LbRetMin.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbRetMin.Name = "LbRetMin"
        Me.LbRetMin.Size = New System.Drawing.Size(71, 17)
        Me.LbRetMin.TabIndex = 15
        Me.LbRetMin.Text = "0"
        Me.LbRetMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(52, 211)
        Me.Label18.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(91, 12)
        Me.Label18.TabIndex = 14
        Me.Label18.Text = "Retención mínima:"
        '
        'Lbtasa
        '
        Me.Lbtasa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbtasa.BackColor = System.Drawing.SystemColors.Control
        Me.Lbtasa.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbtasa.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbtasa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbtasa.Location = New System.Drawing.Point(259, 170)
        Me.Lbtasa.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Lbtasa.Name = "Lbtasa"
        Me.Lbtasa.Size = New System.Drawing.Size(71, 17)
        Me.Lbtasa.TabIndex = 6
        Me.Lbtasa.Text = "0"
        Me.Lbtasa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LbPagoAct
        '
        Me.LbPagoAct.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LbPagoAct.BackColor = System.Drawing.SystemColors.Control
        Me.LbPagoAct.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LbPagoAct.Cursor = System.Windows.Forms.Cursors.Default
        Me.LbPagoAct.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbPagoAct.Location = New System.Drawing.Point(259, 154)
        Me.LbPagoAct.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbPagoAct.Name = "LbPagoAct"
        Me.LbPagoAct.Size = New System.Drawing.Size(71, 17)
        Me.LbPagoAct.TabIndex = 5
        Me.LbPagoAct.Text = "0"
        Me.LbPagoAct.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(52, 194)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(181, 12)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "RETENCIÓN TOTAL:"
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(52, 157)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(181, 12)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Orden de pago actual (neta de Iva):"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(52, 173)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(157, 12)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Tasa de retención aplicable:"
        '
        'LbIva
        '
        Me.LbIva.BackColor = System.Drawing.SystemColors.Control
        Me.LbIva.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LbIva.Cursor = System.Windows.Forms.Cursors.Default
        Me.LbIva.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbIva.Location = New System.Drawing.Point(2, 61)
        Me.LbIva.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbIva.Name = "LbIva"
        Me.LbIva.Size = New System.Drawing.Size(41, 17)
        Me.LbIva.TabIndex = 18
        Me.LbIva.Text = "0"
        Me.LbIva.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LbIva.Visible = False
        '
        'Label19
        '
        Me.Label19.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(238, 177)
        Me.Label19.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(102, 16)
        Me.Label19.TabIndex = 103
        Me.Label19.Text = "_________________"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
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
        Me.Label16.Size = New System.Drawing.Size(324, 45)
        Me.Label16.TabIndex = 240
        Me.Label16.Text = "Retención semi-automática. Se puede calcular manualmente modificando la retenció" &
    "n final."
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CmAFIP
        '
        Me.CmAFIP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmAFIP.BackColor = System.Drawing.SystemColors.Control
        Me.CmAFIP.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmAFIP.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmAFIP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmAFIP.Location = New System.Drawing.Point(350, 62)
        Me.CmAFIP.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.CmAFIP.Name = "CmAFIP"
        Me.CmAFIP.Size = New System.Drawing.Size(53, 33)
        Me.CmAFIP.TabIndex = 244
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
        Me.CmATM.Location = New System.Drawing.Point(350, 94)
        Me.CmATM.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.CmATM.Name = "CmATM"
        Me.CmATM.Size = New System.Drawing.Size(53, 33)
        Me.CmATM.TabIndex = 243
        Me.CmATM.TabStop = False
        Me.CmATM.Text = "Consulta ATM"
        Me.CmATM.UseVisualStyleBackColor = True
        '
        'RetIVA
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Cancela
        Me.ClientSize = New System.Drawing.Size(411, 236)
        Me.Controls.Add(Me.CmAFIP)
        Me.Controls.Add(Me.CmATM)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.picIcon)
        Me.Controls.Add(Me.TxRetencion)
        Me.Controls.Add(Me.Lbtasa)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.LbIva)
        Me.Controls.Add(Me.LbRetMin)
        Me.Controls.Add(Me.Cancela)
        Me.Controls.Add(Me.Option1_4)
        Me.Controls.Add(Me.Option1_3)
        Me.Controls.Add(Me.Option1_2)
        Me.Controls.Add(Me.Option1_1)
        Me.Controls.Add(Me.Option1_0)
        Me.Controls.Add(Me.Registra)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.LbPagoAct)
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
        Me.Name = "RetIVA"
        Me.Opacity = 0.99R
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Retención Impuesto al Valor Agregado"
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents LbIva As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents picIcon As System.Windows.Forms.PictureBox
    Public WithEvents Button8 As System.Windows.Forms.Button
    Public WithEvents Button2 As System.Windows.Forms.Button
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents CmAFIP As System.Windows.Forms.Button
    Public WithEvents CmATM As System.Windows.Forms.Button
End Class
