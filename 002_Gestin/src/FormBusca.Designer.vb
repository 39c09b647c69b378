<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormBusca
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
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents ComboC_0 As System.Windows.Forms.ComboBox
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents picIcon As System.Windows.Forms.PictureBox
	Public WithEvents Text1_0 As System.Windows.Forms.TextBox
	Public WithEvents CbCampo_0 As System.Windows.Forms.ComboBox
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
	'Se puede modificar usando el Diseñador de Windows Forms.
	'No lo modifique con el editor de código.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ComboC_0 = New System.Windows.Forms.ComboBox()
		Me.Text1_0 = New System.Windows.Forms.TextBox()
		Me.CbCampo_0 = New System.Windows.Forms.ComboBox()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.Command2 = New System.Windows.Forms.Button()
		Me.Command1 = New System.Windows.Forms.Button()
		Me.CheckInicio = New System.Windows.Forms.CheckBox()
		Me.picIcon = New System.Windows.Forms.PictureBox()
		CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'ComboC_0
		'
		Me.ComboC_0.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
		Me.ComboC_0.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
		Me.ComboC_0.BackColor = System.Drawing.SystemColors.Window
		Me.ComboC_0.CausesValidation = False
		Me.ComboC_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.ComboC_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboC_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ComboC_0.Items.AddRange(New Object() {"Contiene                      ", "No contiene            Not", "Igual a                      =", "Distinto de               <>", "Mayor a                     >", "Menor a                     <"})
		Me.ComboC_0.Location = New System.Drawing.Point(56, 77)
		Me.ComboC_0.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.ComboC_0.Name = "ComboC_0"
		Me.ComboC_0.Size = New System.Drawing.Size(70, 20)
		Me.ComboC_0.TabIndex = 15
		Me.ComboC_0.TabStop = False
		'
		'Text1_0
		'
		Me.Text1_0.AcceptsReturn = True
		Me.Text1_0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Text1_0.BackColor = System.Drawing.SystemColors.Window
		Me.Text1_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text1_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1_0.Location = New System.Drawing.Point(125, 79)
		Me.Text1_0.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.Text1_0.MaxLength = 0
		Me.Text1_0.Name = "Text1_0"
		Me.Text1_0.Size = New System.Drawing.Size(178, 18)
		Me.Text1_0.TabIndex = 0
		'
		'CbCampo_0
		'
		Me.CbCampo_0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.CbCampo_0.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
		Me.CbCampo_0.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
		Me.CbCampo_0.BackColor = System.Drawing.SystemColors.Window
		Me.CbCampo_0.CausesValidation = False
		Me.CbCampo_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.CbCampo_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CbCampo_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CbCampo_0.Location = New System.Drawing.Point(125, 60)
		Me.CbCampo_0.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.CbCampo_0.Name = "CbCampo_0"
		Me.CbCampo_0.Size = New System.Drawing.Size(178, 20)
		Me.CbCampo_0.TabIndex = 14
		'
		'Label7
		'
		Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(54, 9)
		Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(249, 38)
		Me.Label7.TabIndex = 17
		Me.Label7.Text = "Ingrese el criterio de BUSQUEDA deseado." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Luego puede presionar Ctrl+G" &
    " para repetir la búsqueda sin que sea necesario abrir e" &
    "sta pantalla."
		Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(54, 63)
		Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(61, 16)
		Me.Label1.TabIndex = 16
		Me.Label1.Text = "La columna:"
		'
		'ToolTip1
		'
		Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
		'
		'Command2
		'
		Me.Command2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Command2.CausesValidation = False
		Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command2.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.Command2.Image = My.Resources.Resources.Cancela
		Me.Command2.Location = New System.Drawing.Point(250, 127)
		Me.Command2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.Command2.Name = "Command2"
		Me.Command2.Size = New System.Drawing.Size(53, 40)
		Me.Command2.TabIndex = 12
		Me.ToolTip1.SetToolTip(Me.Command2, "Cancela la búsqueda.")
		Me.Command2.UseVisualStyleBackColor = True
		'
		'Command1
		'
		Me.Command1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command1.Image = My.Resources.Resources.Acepta
		Me.Command1.Location = New System.Drawing.Point(198, 127)
		Me.Command1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.Command1.Name = "Command1"
		Me.Command1.Size = New System.Drawing.Size(53, 40)
		Me.Command1.TabIndex = 11
		Me.ToolTip1.SetToolTip(Me.Command1, "Inicia la búsqueda de los datos seleccionados.")
		Me.Command1.UseVisualStyleBackColor = True
		'
		'CheckInicio
		'
		Me.CheckInicio.BackColor = System.Drawing.SystemColors.Control
		Me.CheckInicio.Checked = True
		Me.CheckInicio.CheckState = System.Windows.Forms.CheckState.Checked
		Me.CheckInicio.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckInicio.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckInicio.Location = New System.Drawing.Point(56, 100)
		Me.CheckInicio.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.CheckInicio.Name = "CheckInicio"
		Me.CheckInicio.Size = New System.Drawing.Size(247, 15)
		Me.CheckInicio.TabIndex = 23
		Me.CheckInicio.TabStop = False
		Me.CheckInicio.Text = "Comenzar a buscar desde el inicio de la grilla"
		Me.CheckInicio.UseVisualStyleBackColor = True
		'
		'picIcon
		'
		Me.picIcon.BackColor = System.Drawing.SystemColors.Control
		Me.picIcon.Cursor = System.Windows.Forms.Cursors.Default
		Me.picIcon.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picIcon.Image = My.Resources.Resources.Buscar
		Me.picIcon.Location = New System.Drawing.Point(12, 12)
		Me.picIcon.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.picIcon.Name = "picIcon"
		Me.picIcon.Size = New System.Drawing.Size(32, 32)
		Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
		Me.picIcon.TabIndex = 18
		Me.picIcon.TabStop = False
		'
		'FormBusca
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.Command2
		Me.CausesValidation = False
		Me.ClientSize = New System.Drawing.Size(313, 179)
		Me.Controls.Add(Me.CheckInicio)
		Me.Controls.Add(Me.Command2)
		Me.Controls.Add(Me.ComboC_0)
		Me.Controls.Add(Me.Command1)
		Me.Controls.Add(Me.picIcon)
		Me.Controls.Add(Me.Text1_0)
		Me.Controls.Add(Me.CbCampo_0)
		Me.Controls.Add(Me.Label7)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.DoubleBuffered = True
		Me.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 20)
		Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FormBusca"
		Me.Opacity = 0.99R
		Me.ShowIcon = False
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Busqueda de datos"
		CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents CheckInicio As System.Windows.Forms.CheckBox
#End Region
End Class
