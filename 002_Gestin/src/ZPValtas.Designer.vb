<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ZPValtas
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Public WithEvents ChUso As System.Windows.Forms.CheckBox
	Public WithEvents CbImp As System.Windows.Forms.ComboBox
	Public WithEvents TxNombre As System.Windows.Forms.TextBox
	Public WithEvents CbTC As System.Windows.Forms.ComboBox
	Public WithEvents CbSuc As System.Windows.Forms.ComboBox
	Public WithEvents Cancela As System.Windows.Forms.Button
	Public WithEvents Acepta As System.Windows.Forms.Button
	Public WithEvents MaskPV As System.Windows.Forms.MaskedTextBox
	Public WithEvents MaskFecha As System.Windows.Forms.MaskedTextBox
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Cancela = New System.Windows.Forms.Button()
        Me.Acepta = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ChUso = New System.Windows.Forms.CheckBox()
        Me.CbImp = New System.Windows.Forms.ComboBox()
        Me.TxNombre = New System.Windows.Forms.TextBox()
        Me.CbTC = New System.Windows.Forms.ComboBox()
        Me.CbSuc = New System.Windows.Forms.ComboBox()
        Me.MaskPV = New System.Windows.Forms.MaskedTextBox()
        Me.MaskFecha = New System.Windows.Forms.MaskedTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.Label18 = New System.Windows.Forms.Label()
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
        Me.Cancela.Location = New System.Drawing.Point(276, 220)
        Me.Cancela.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cancela.Name = "Cancela"
        Me.Cancela.Size = New System.Drawing.Size(53, 46)
        Me.Cancela.TabIndex = 8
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
        Me.Acepta.Location = New System.Drawing.Point(224, 220)
        Me.Acepta.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Acepta.Name = "Acepta"
        Me.Acepta.Size = New System.Drawing.Size(53, 46)
        Me.Acepta.TabIndex = 7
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
        Me.Button8.Location = New System.Drawing.Point(305, 31)
        Me.Button8.Name = "Button8"
        Me.Button8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button8.Size = New System.Drawing.Size(24, 24)
        Me.Button8.TabIndex = 240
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
        Me.Button2.Location = New System.Drawing.Point(305, 8)
        Me.Button2.Name = "Button2"
        Me.Button2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button2.Size = New System.Drawing.Size(24, 24)
        Me.Button2.TabIndex = 239
        Me.Button2.TabStop = False
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Button2, "Copia la pantalla en el portapapeles.")
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ChUso
        '
        Me.ChUso.BackColor = System.Drawing.SystemColors.Control
        Me.ChUso.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChUso.Checked = True
        Me.ChUso.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChUso.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChUso.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChUso.Location = New System.Drawing.Point(52, 195)
        Me.ChUso.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ChUso.Name = "ChUso"
        Me.ChUso.Size = New System.Drawing.Size(116, 16)
        Me.ChUso.TabIndex = 6
        Me.ChUso.TabStop = False
        Me.ChUso.Text = "Punto venta en uso:"
        Me.ChUso.UseVisualStyleBackColor = True
        '
        'CbImp
        '
        Me.CbImp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbImp.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CbImp.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbImp.BackColor = System.Drawing.SystemColors.Window
        Me.CbImp.Cursor = System.Windows.Forms.Cursors.Default
        Me.CbImp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbImp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CbImp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CbImp.Location = New System.Drawing.Point(154, 173)
        Me.CbImp.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.CbImp.Name = "CbImp"
        Me.CbImp.Size = New System.Drawing.Size(175, 20)
        Me.CbImp.TabIndex = 5
        '
        'TxNombre
        '
        Me.TxNombre.AcceptsReturn = True
        Me.TxNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxNombre.BackColor = System.Drawing.Color.LightCoral
        Me.TxNombre.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxNombre.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxNombre.Location = New System.Drawing.Point(154, 122)
        Me.TxNombre.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TxNombre.MaxLength = 55
        Me.TxNombre.Name = "TxNombre"
        Me.TxNombre.Size = New System.Drawing.Size(175, 18)
        Me.TxNombre.TabIndex = 3
        '
        'CbTC
        '
        Me.CbTC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbTC.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CbTC.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbTC.BackColor = System.Drawing.Color.LightCoral
        Me.CbTC.Cursor = System.Windows.Forms.Cursors.Default
        Me.CbTC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbTC.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CbTC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CbTC.Location = New System.Drawing.Point(154, 83)
        Me.CbTC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.CbTC.Name = "CbTC"
        Me.CbTC.Size = New System.Drawing.Size(175, 20)
        Me.CbTC.TabIndex = 1
        '
        'CbSuc
        '
        Me.CbSuc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbSuc.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CbSuc.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbSuc.BackColor = System.Drawing.SystemColors.Window
        Me.CbSuc.Cursor = System.Windows.Forms.Cursors.Default
        Me.CbSuc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbSuc.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CbSuc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CbSuc.Location = New System.Drawing.Point(154, 103)
        Me.CbSuc.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.CbSuc.Name = "CbSuc"
        Me.CbSuc.Size = New System.Drawing.Size(175, 20)
        Me.CbSuc.TabIndex = 2
        '
        'MaskPV
        '
        Me.MaskPV.AllowPromptAsInput = False
        Me.MaskPV.Location = New System.Drawing.Point(154, 65)
        Me.MaskPV.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MaskPV.Mask = "9999"
        Me.MaskPV.Name = "MaskPV"
        Me.MaskPV.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.MaskPV.Size = New System.Drawing.Size(28, 18)
        Me.MaskPV.TabIndex = 0
        '
        'MaskFecha
        '
        Me.MaskFecha.AllowPromptAsInput = False
        Me.MaskFecha.Location = New System.Drawing.Point(154, 153)
        Me.MaskFecha.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MaskFecha.Mask = "99/99/9999"
        Me.MaskFecha.Name = "MaskFecha"
        Me.MaskFecha.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.MaskFecha.Size = New System.Drawing.Size(58, 18)
        Me.MaskFecha.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Enabled = False
        Me.Label5.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label5.Location = New System.Drawing.Point(153, 140)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(179, 10)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Consignar RECE o RCEL para factura electrónica."
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(53, 176)
        Me.Label17.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(104, 16)
        Me.Label17.TabIndex = 14
        Me.Label17.Text = "Imputación sugerida:"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(53, 156)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(101, 16)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Fecha de vencimiento:"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(53, 87)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(98, 16)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Tipo de comprobante:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(53, 106)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 16)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Nombre de la sucursal:"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(53, 68)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 16)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Código asignado:"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(53, 125)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 16)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Observaciones:"
        '
        'picIcon
        '
        Me.picIcon.BackColor = System.Drawing.SystemColors.Control
        Me.picIcon.Cursor = System.Windows.Forms.Cursors.Default
        Me.picIcon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picIcon.Image = My.Resources.Resources.Configurar
        Me.picIcon.Location = New System.Drawing.Point(12, 12)
        Me.picIcon.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picIcon.TabIndex = 42
        Me.picIcon.TabStop = False
        '
        'Label18
        '
        Me.Label18.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(55, 9)
        Me.Label18.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(249, 45)
        Me.Label18.TabIndex = 41
        Me.Label18.Text = "Configure los puntos de emisión de comprobantes. Recuerde que los puntos habilita" & _
            "dos deben estar dados de alta en AFIP."
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ZPValtas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(5.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Cancela
        Me.ClientSize = New System.Drawing.Size(340, 275)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.picIcon)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.CbImp)
        Me.Controls.Add(Me.TxNombre)
        Me.Controls.Add(Me.ChUso)
        Me.Controls.Add(Me.CbTC)
        Me.Controls.Add(Me.CbSuc)
        Me.Controls.Add(Me.Cancela)
        Me.Controls.Add(Me.Acepta)
        Me.Controls.Add(Me.MaskPV)
        Me.Controls.Add(Me.MaskFecha)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 19)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ZPValtas"
        Me.Opacity = 0.99R
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Alta de punto de venta"
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents picIcon As System.Windows.Forms.PictureBox
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Button8 As System.Windows.Forms.Button
    Public WithEvents Button2 As System.Windows.Forms.Button
#End Region
End Class
