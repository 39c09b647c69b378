<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormFiltro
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
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents ComboC_2 As System.Windows.Forms.ComboBox
	Public WithEvents ComboC_1 As System.Windows.Forms.ComboBox
	Public WithEvents ComboC_0 As System.Windows.Forms.ComboBox
	Public WithEvents Command3 As System.Windows.Forms.Button
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Option4 As System.Windows.Forms.RadioButton
	Public WithEvents Option3 As System.Windows.Forms.RadioButton
	Public WithEvents Frame2 As System.Windows.Forms.Panel
	Public WithEvents Option2 As System.Windows.Forms.RadioButton
	Public WithEvents Option1 As System.Windows.Forms.RadioButton
	Public WithEvents Frame1 As System.Windows.Forms.Panel
	Public WithEvents picIcon As System.Windows.Forms.PictureBox
	Public WithEvents CbCampo_2 As System.Windows.Forms.ComboBox
	Public WithEvents CbCampo_1 As System.Windows.Forms.ComboBox
	Public WithEvents Text1_2 As System.Windows.Forms.TextBox
	Public WithEvents Text1_1 As System.Windows.Forms.TextBox
	Public WithEvents Text1_0 As System.Windows.Forms.TextBox
	Public WithEvents CbCampo_0 As System.Windows.Forms.ComboBox
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	' NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
	' Se puede modificar usando el Diseñador de Windows Forms.  
	' No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ComboC_2 = New System.Windows.Forms.ComboBox()
        Me.ComboC_1 = New System.Windows.Forms.ComboBox()
        Me.ComboC_0 = New System.Windows.Forms.ComboBox()
        Me.Frame2 = New System.Windows.Forms.Panel()
        Me.Option4 = New System.Windows.Forms.RadioButton()
        Me.Option3 = New System.Windows.Forms.RadioButton()
        Me.Frame1 = New System.Windows.Forms.Panel()
        Me.Option2 = New System.Windows.Forms.RadioButton()
        Me.Option1 = New System.Windows.Forms.RadioButton()
        Me.CbCampo_2 = New System.Windows.Forms.ComboBox()
        Me.CbCampo_1 = New System.Windows.Forms.ComboBox()
        Me.Text1_2 = New System.Windows.Forms.TextBox()
        Me.Text1_1 = New System.Windows.Forms.TextBox()
        Me.Text1_0 = New System.Windows.Forms.TextBox()
        Me.CbCampo_0 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.ComboC_3 = New System.Windows.Forms.ComboBox()
        Me.Frame3 = New System.Windows.Forms.Panel()
        Me.Option5 = New System.Windows.Forms.RadioButton()
        Me.Option6 = New System.Windows.Forms.RadioButton()
        Me.CbCampo_3 = New System.Windows.Forms.ComboBox()
        Me.Text1_3 = New System.Windows.Forms.TextBox()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ComboC_2
        '
        Me.ComboC_2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.ComboC_2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboC_2.BackColor = System.Drawing.SystemColors.Window
        Me.ComboC_2.CausesValidation = False
        Me.ComboC_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboC_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboC_2.Items.AddRange(New Object() {"Contiene                      ", "No contiene            Not", "Igual a                      =", "Distinto de               <>", "Mayor a                     >", "Menor a                     <"})
        Me.ComboC_2.Location = New System.Drawing.Point(56, 162)
        Me.ComboC_2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ComboC_2.Name = "ComboC_2"
        Me.ComboC_2.Size = New System.Drawing.Size(70, 20)
        Me.ComboC_2.TabIndex = 9
        Me.ComboC_2.TabStop = False
        '
        'ComboC_1
        '
        Me.ComboC_1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.ComboC_1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboC_1.BackColor = System.Drawing.SystemColors.Window
        Me.ComboC_1.CausesValidation = False
        Me.ComboC_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboC_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboC_1.Items.AddRange(New Object() {"Contiene                      ", "No contiene            Not", "Igual a                      =", "Distinto de               <>", "Mayor a                     >", "Menor a                     <"})
        Me.ComboC_1.Location = New System.Drawing.Point(56, 120)
        Me.ComboC_1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ComboC_1.Name = "ComboC_1"
        Me.ComboC_1.Size = New System.Drawing.Size(70, 20)
        Me.ComboC_1.TabIndex = 4
        Me.ComboC_1.TabStop = False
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
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Option4)
        Me.Frame2.Controls.Add(Me.Option3)
        Me.Frame2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(56, 145)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(68, 23)
        Me.Frame2.TabIndex = 20
        Me.Frame2.Text = "(MiObjeto.Columns(i).Caption + ""                                                    "" + IIf(MiObjeto.Columns(i).DefaultValue <> """", MiObjeto.Columns(i).DefaultValue, MiObjeto.Columns(i).DataField))"
        '
        'Option4
        '
        Me.Option4.Appearance = System.Windows.Forms.Appearance.Button
        Me.Option4.BackColor = System.Drawing.SystemColors.Control
        Me.Option4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option4.Location = New System.Drawing.Point(0, 0)
        Me.Option4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Option4.Name = "Option4"
        Me.Option4.Size = New System.Drawing.Size(35, 18)
        Me.Option4.TabIndex = 6
        Me.Option4.Text = "Y"
        Me.Option4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Option4.UseVisualStyleBackColor = True
        '
        'Option3
        '
        Me.Option3.Appearance = System.Windows.Forms.Appearance.Button
        Me.Option3.BackColor = System.Drawing.SystemColors.Control
        Me.Option3.Checked = True
        Me.Option3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option3.Location = New System.Drawing.Point(34, 0)
        Me.Option3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Option3.Name = "Option3"
        Me.Option3.Size = New System.Drawing.Size(35, 18)
        Me.Option3.TabIndex = 7
        Me.Option3.TabStop = True
        Me.Option3.Text = "O"
        Me.Option3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Option3.UseVisualStyleBackColor = True
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Option2)
        Me.Frame1.Controls.Add(Me.Option1)
        Me.Frame1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(56, 102)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(68, 23)
        Me.Frame1.TabIndex = 19
        Me.Frame1.Text = "(MiObjeto.Columns(i).Caption + ""                                                    "" + IIf(MiObjeto.Columns(i).DefaultValue <> """", MiObjeto.Columns(i).DefaultValue, MiObjeto.Columns(i).DataField))"
        '
        'Option2
        '
        Me.Option2.Appearance = System.Windows.Forms.Appearance.Button
        Me.Option2.BackColor = System.Drawing.SystemColors.Control
        Me.Option2.Checked = True
        Me.Option2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option2.Location = New System.Drawing.Point(34, 0)
        Me.Option2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Option2.Name = "Option2"
        Me.Option2.Size = New System.Drawing.Size(35, 18)
        Me.Option2.TabIndex = 2
        Me.Option2.TabStop = True
        Me.Option2.Text = "O"
        Me.Option2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Option2.UseVisualStyleBackColor = True
        '
        'Option1
        '
        Me.Option1.Appearance = System.Windows.Forms.Appearance.Button
        Me.Option1.BackColor = System.Drawing.SystemColors.Control
        Me.Option1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option1.Location = New System.Drawing.Point(0, 0)
        Me.Option1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Option1.Name = "Option1"
        Me.Option1.Size = New System.Drawing.Size(35, 18)
        Me.Option1.TabIndex = 1
        Me.Option1.Text = "Y"
        Me.Option1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Option1.UseVisualStyleBackColor = True
        '
        'CbCampo_2
        '
        Me.CbCampo_2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbCampo_2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CbCampo_2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbCampo_2.BackColor = System.Drawing.SystemColors.Window
        Me.CbCampo_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CbCampo_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbCampo_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CbCampo_2.Location = New System.Drawing.Point(125, 146)
        Me.CbCampo_2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.CbCampo_2.Name = "CbCampo_2"
        Me.CbCampo_2.Size = New System.Drawing.Size(178, 20)
        Me.CbCampo_2.TabIndex = 8
        '
        'CbCampo_1
        '
        Me.CbCampo_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbCampo_1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CbCampo_1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbCampo_1.BackColor = System.Drawing.SystemColors.Window
        Me.CbCampo_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CbCampo_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbCampo_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CbCampo_1.Location = New System.Drawing.Point(125, 103)
        Me.CbCampo_1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.CbCampo_1.Name = "CbCampo_1"
        Me.CbCampo_1.Size = New System.Drawing.Size(178, 20)
        Me.CbCampo_1.TabIndex = 3
        '
        'Text1_2
        '
        Me.Text1_2.AcceptsReturn = True
        Me.Text1_2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text1_2.BackColor = System.Drawing.SystemColors.Window
        Me.Text1_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1_2.Location = New System.Drawing.Point(125, 164)
        Me.Text1_2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Text1_2.MaxLength = 0
        Me.Text1_2.Name = "Text1_2"
        Me.Text1_2.Size = New System.Drawing.Size(178, 18)
        Me.Text1_2.TabIndex = 10
        '
        'Text1_1
        '
        Me.Text1_1.AcceptsReturn = True
        Me.Text1_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text1_1.BackColor = System.Drawing.SystemColors.Window
        Me.Text1_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1_1.Location = New System.Drawing.Point(125, 122)
        Me.Text1_1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Text1_1.MaxLength = 0
        Me.Text1_1.Name = "Text1_1"
        Me.Text1_1.Size = New System.Drawing.Size(178, 18)
        Me.Text1_1.TabIndex = 5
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
        Me.Label7.Text = "Ingrese el criterio de FILTRO deseado." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "El filtrado eliminará de la grilla las f" &
    "ilas que no cumplan con las condiciones solicitadas."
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
        Me.Command2.Location = New System.Drawing.Point(250, 236)
        Me.Command2.Margin = New System.Windows.Forms.Padding(0)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(53, 40)
        Me.Command2.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.Command2, "Cancela la aplicación de todo filtro.")
        Me.Command2.UseVisualStyleBackColor = True
        '
        'Command3
        '
        Me.Command3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3.Image = My.Resources.Resources.Limpiar
        Me.Command3.Location = New System.Drawing.Point(56, 236)
        Me.Command3.Margin = New System.Windows.Forms.Padding(0)
        Me.Command3.Name = "Command3"
        Me.Command3.Size = New System.Drawing.Size(53, 40)
        Me.Command3.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.Command3, "Limpia los datos de pantalla.")
        Me.Command3.UseVisualStyleBackColor = True
        '
        'Command1
        '
        Me.Command1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.Image = My.Resources.Resources.Acepta
        Me.Command1.Location = New System.Drawing.Point(198, 236)
        Me.Command1.Margin = New System.Windows.Forms.Padding(0)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(53, 40)
        Me.Command1.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.Command1, "Aplica los filtros seleccionados.")
        Me.Command1.UseVisualStyleBackColor = True
        '
        'ComboC_3
        '
        Me.ComboC_3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.ComboC_3.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboC_3.BackColor = System.Drawing.SystemColors.Window
        Me.ComboC_3.CausesValidation = False
        Me.ComboC_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboC_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboC_3.Items.AddRange(New Object() {"Contiene                      ", "No contiene            Not", "Igual a                      =", "Distinto de               <>", "Mayor a                     >", "Menor a                     <"})
        Me.ComboC_3.Location = New System.Drawing.Point(56, 205)
        Me.ComboC_3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ComboC_3.Name = "ComboC_3"
        Me.ComboC_3.Size = New System.Drawing.Size(70, 20)
        Me.ComboC_3.TabIndex = 22
        Me.ComboC_3.TabStop = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.Option5)
        Me.Frame3.Controls.Add(Me.Option6)
        Me.Frame3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(56, 187)
        Me.Frame3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(68, 23)
        Me.Frame3.TabIndex = 24
        Me.Frame3.Text = "(MiObjeto.Columns(i).Caption + ""                                                    "" + IIf(MiObjeto.Columns(i).DefaultValue <> """", MiObjeto.Columns(i).DefaultValue, MiObjeto.Columns(i).DataField))"
        '
        'Option5
        '
        Me.Option5.Appearance = System.Windows.Forms.Appearance.Button
        Me.Option5.BackColor = System.Drawing.SystemColors.Control
        Me.Option5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option5.Location = New System.Drawing.Point(0, 0)
        Me.Option5.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Option5.Name = "Option5"
        Me.Option5.Size = New System.Drawing.Size(35, 18)
        Me.Option5.TabIndex = 6
        Me.Option5.Text = "Y"
        Me.Option5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Option5.UseVisualStyleBackColor = True
        '
        'Option6
        '
        Me.Option6.Appearance = System.Windows.Forms.Appearance.Button
        Me.Option6.BackColor = System.Drawing.SystemColors.Control
        Me.Option6.Checked = True
        Me.Option6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option6.Location = New System.Drawing.Point(34, 0)
        Me.Option6.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Option6.Name = "Option6"
        Me.Option6.Size = New System.Drawing.Size(35, 18)
        Me.Option6.TabIndex = 7
        Me.Option6.TabStop = True
        Me.Option6.Text = "O"
        Me.Option6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Option6.UseVisualStyleBackColor = True
        '
        'CbCampo_3
        '
        Me.CbCampo_3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbCampo_3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CbCampo_3.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbCampo_3.BackColor = System.Drawing.SystemColors.Window
        Me.CbCampo_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.CbCampo_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbCampo_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CbCampo_3.Location = New System.Drawing.Point(125, 188)
        Me.CbCampo_3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.CbCampo_3.Name = "CbCampo_3"
        Me.CbCampo_3.Size = New System.Drawing.Size(178, 20)
        Me.CbCampo_3.TabIndex = 21
        '
        'Text1_3
        '
        Me.Text1_3.AcceptsReturn = True
        Me.Text1_3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text1_3.BackColor = System.Drawing.SystemColors.Window
        Me.Text1_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1_3.Location = New System.Drawing.Point(125, 207)
        Me.Text1_3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Text1_3.MaxLength = 0
        Me.Text1_3.Name = "Text1_3"
        Me.Text1_3.Size = New System.Drawing.Size(178, 18)
        Me.Text1_3.TabIndex = 23
        '
        'picIcon
        '
        Me.picIcon.BackColor = System.Drawing.SystemColors.Control
        Me.picIcon.Cursor = System.Windows.Forms.Cursors.Default
        Me.picIcon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picIcon.Image = My.Resources.Resources.Filtrar
        Me.picIcon.Location = New System.Drawing.Point(11, 12)
        Me.picIcon.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picIcon.TabIndex = 18
        Me.picIcon.TabStop = False
        '
        'FormFiltro
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Command2
        Me.ClientSize = New System.Drawing.Size(314, 285)
        Me.Controls.Add(Me.Text1_3)
        Me.Controls.Add(Me.Text1_2)
        Me.Controls.Add(Me.Text1_1)
        Me.Controls.Add(Me.ComboC_3)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.CbCampo_3)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.ComboC_2)
        Me.Controls.Add(Me.ComboC_1)
        Me.Controls.Add(Me.ComboC_0)
        Me.Controls.Add(Me.Command3)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.picIcon)
        Me.Controls.Add(Me.CbCampo_2)
        Me.Controls.Add(Me.CbCampo_1)
        Me.Controls.Add(Me.Text1_0)
        Me.Controls.Add(Me.CbCampo_0)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 20)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormFiltro"
        Me.Opacity = 0.99R
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Filtro de datos"
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
	Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents ComboC_3 As System.Windows.Forms.ComboBox
    Public WithEvents Frame3 As System.Windows.Forms.Panel
    Public WithEvents Option5 As System.Windows.Forms.RadioButton
    Public WithEvents Option6 As System.Windows.Forms.RadioButton
    Public WithEvents CbCampo_3 As System.Windows.Forms.ComboBox
    Public WithEvents Text1_3 As System.Windows.Forms.TextBox
#End Region
End Class
