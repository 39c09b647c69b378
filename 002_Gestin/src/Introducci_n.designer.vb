<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Introducción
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
	Public WithEvents Picture1 As System.Windows.Forms.PictureBox
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents lblVersion As System.Windows.Forms.Label
	Public WithEvents lblDisclaimer As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container()
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Introducción))
Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
Me.lblVersion = New System.Windows.Forms.Label()
Me.lblDisclaimer = New System.Windows.Forms.Label()
Me.lblDescription = New System.Windows.Forms.Label()
Me.lblTitle = New System.Windows.Forms.Label()
Me.Label4 = New System.Windows.Forms.Label()
Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
Me.Label3 = New System.Windows.Forms.Label()
Me.Lblusuario = New System.Windows.Forms.Label()
Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
Me.CmVerCarpeta = New System.Windows.Forms.Button()
Me.CmDel = New System.Windows.Forms.Button()
Me.CmAdd = New System.Windows.Forms.Button()
Me.CmAsistencia = New System.Windows.Forms.Button()
Me.DGVRuta = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.DGVNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
Me.DGV = New System.Windows.Forms.DataGridView()
Me.TextRango = New System.Windows.Forms.TextBox()
Me.Label2 = New System.Windows.Forms.Label()
Me.Label1 = New System.Windows.Forms.Label()
Me.Label5 = New System.Windows.Forms.Label()
Me.cmdOK = New System.Windows.Forms.Button()
Me.Picture1 = New System.Windows.Forms.PictureBox()
CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
Me.SuspendLayout()
'
'lblVersion
'
Me.lblVersion.BackColor = System.Drawing.Color.Transparent
Me.lblVersion.Cursor = System.Windows.Forms.Cursors.Default
Me.lblVersion.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblVersion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
Me.lblVersion.Location = New System.Drawing.Point(67, 44)
Me.lblVersion.Name = "lblVersion"
Me.lblVersion.Size = New System.Drawing.Size(102, 15)
Me.lblVersion.TabIndex = 5
Me.lblVersion.Text = "V e r s i ó n  1 . 0 . 1"
'
'lblDisclaimer
'
Me.lblDisclaimer.BackColor = System.Drawing.Color.Transparent
Me.lblDisclaimer.Cursor = System.Windows.Forms.Cursors.Default
Me.lblDisclaimer.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblDisclaimer.ForeColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
Me.lblDisclaimer.Location = New System.Drawing.Point(16, 281)
Me.lblDisclaimer.Name = "lblDisclaimer"
Me.lblDisclaimer.Size = New System.Drawing.Size(238, 48)
Me.lblDisclaimer.TabIndex = 3
Me.lblDisclaimer.Text = resources.GetString("lblDisclaimer.Text")
'
'lblDescription
'
Me.lblDescription.BackColor = System.Drawing.Color.Transparent
Me.lblDescription.Cursor = System.Windows.Forms.Cursors.Default
Me.lblDescription.ForeColor = System.Drawing.Color.AliceBlue
Me.lblDescription.Location = New System.Drawing.Point(66, 68)
Me.lblDescription.Name = "lblDescription"
Me.lblDescription.Size = New System.Drawing.Size(265, 15)
Me.lblDescription.TabIndex = 2
Me.lblDescription.Text = "Seleccione la empresa:"
'
'lblTitle
'
Me.lblTitle.BackColor = System.Drawing.Color.Transparent
Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(124, Byte), Integer))
Me.lblTitle.Location = New System.Drawing.Point(64, 17)
Me.lblTitle.Name = "lblTitle"
Me.lblTitle.Size = New System.Drawing.Size(185, 26)
Me.lblTitle.TabIndex = 4
Me.lblTitle.Text = "Sistema"
'
'Label4
'
Me.Label4.BackColor = System.Drawing.Color.Transparent
Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label4.ForeColor = System.Drawing.Color.Red
Me.Label4.Location = New System.Drawing.Point(165, 17)
Me.Label4.Name = "Label4"
Me.Label4.Size = New System.Drawing.Size(178, 26)
Me.Label4.TabIndex = 14
Me.Label4.Text = "EC-Gestión"
'
'Timer1
'
Me.Timer1.Enabled = True
Me.Timer1.Interval = 20
'
'Label3
'
Me.Label3.BackColor = System.Drawing.Color.Transparent
Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
Me.Label3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label3.ForeColor = System.Drawing.Color.White
Me.Label3.Location = New System.Drawing.Point(169, 44)
Me.Label3.Name = "Label3"
Me.Label3.Size = New System.Drawing.Size(176, 15)
Me.Label3.TabIndex = 16
Me.Label3.Text = "Factura E electrónica"
'
'Lblusuario
'
Me.Lblusuario.BackColor = System.Drawing.Color.Transparent
Me.Lblusuario.Cursor = System.Windows.Forms.Cursors.Default
Me.Lblusuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Lblusuario.ForeColor = System.Drawing.Color.AliceBlue
Me.Lblusuario.Location = New System.Drawing.Point(66, 88)
Me.Lblusuario.Name = "Lblusuario"
Me.Lblusuario.Size = New System.Drawing.Size(265, 41)
Me.Lblusuario.TabIndex = 99
Me.Lblusuario.Text = "Empresa Ejemplo"
Me.Lblusuario.UseMnemonic = False
'
'ToolTip1
'
Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
'
'CmVerCarpeta
'
Me.CmVerCarpeta.BackColor = System.Drawing.SystemColors.Control
Me.CmVerCarpeta.Cursor = System.Windows.Forms.Cursors.Default
Me.CmVerCarpeta.ForeColor = System.Drawing.SystemColors.ControlText
Me.CmVerCarpeta.Image = My.Resources.Resources.FolderBlue
Me.CmVerCarpeta.Location = New System.Drawing.Point(306, 207)
Me.CmVerCarpeta.Name = "CmVerCarpeta"
Me.CmVerCarpeta.Size = New System.Drawing.Size(25, 25)
Me.CmVerCarpeta.TabIndex = 100
Me.CmVerCarpeta.TabStop = False
Me.CmVerCarpeta.TextAlign = System.Drawing.ContentAlignment.BottomCenter
Me.ToolTip1.SetToolTip(Me.CmVerCarpeta, "Abre la carpeta de trabajo de la aplicación.")
Me.CmVerCarpeta.UseVisualStyleBackColor = True
'
'CmDel
'
Me.CmDel.BackColor = System.Drawing.SystemColors.Control
Me.CmDel.Cursor = System.Windows.Forms.Cursors.Default
Me.CmDel.ForeColor = System.Drawing.SystemColors.ControlText
Me.CmDel.Image = My.Resources.Resources.Minus
Me.CmDel.Location = New System.Drawing.Point(306, 106)
Me.CmDel.Name = "CmDel"
Me.CmDel.Size = New System.Drawing.Size(25, 25)
Me.CmDel.TabIndex = 98
Me.CmDel.TabStop = False
Me.ToolTip1.SetToolTip(Me.CmDel, "Elimina una empresa de la lista. No se borran los datos de la base de datos ""Extern" & _
        "a.mdb"" vinculada.")
Me.CmDel.UseVisualStyleBackColor = True
'
'CmAdd
'
Me.CmAdd.BackColor = System.Drawing.SystemColors.Control
Me.CmAdd.Cursor = System.Windows.Forms.Cursors.Default
Me.CmAdd.ForeColor = System.Drawing.SystemColors.ControlText
Me.CmAdd.Image = My.Resources.Resources.Plus
Me.CmAdd.Location = New System.Drawing.Point(306, 82)
Me.CmAdd.Name = "CmAdd"
Me.CmAdd.Size = New System.Drawing.Size(25, 25)
Me.CmAdd.TabIndex = 97
Me.CmAdd.TabStop = False
Me.ToolTip1.SetToolTip(Me.CmAdd, "Agrega una empresa a la lista. Es necesaria una base de datos ""Externa.mdb"" prees" & _
        "istente.")
Me.CmAdd.UseVisualStyleBackColor = True
'
'CmAsistencia
'
Me.CmAsistencia.BackColor = System.Drawing.SystemColors.Control
Me.CmAsistencia.Cursor = System.Windows.Forms.Cursors.Default
Me.CmAsistencia.ForeColor = System.Drawing.SystemColors.ControlText
Me.CmAsistencia.Image = My.Resources.Resources.Asistencia_remota
Me.CmAsistencia.Location = New System.Drawing.Point(306, 183)
Me.CmAsistencia.Name = "CmAsistencia"
Me.CmAsistencia.Size = New System.Drawing.Size(25, 25)
Me.CmAsistencia.TabIndex = 103
Me.CmAsistencia.TabStop = False
Me.CmAsistencia.TextAlign = System.Drawing.ContentAlignment.BottomCenter
Me.ToolTip1.SetToolTip(Me.CmAsistencia, "Reciba asistencia remota de su estudio contable")
Me.CmAsistencia.UseVisualStyleBackColor = True
'
'DGVRuta
'
DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
Me.DGVRuta.DefaultCellStyle = DataGridViewCellStyle1
Me.DGVRuta.HeaderText = "Ruta"
Me.DGVRuta.Name = "DGVRuta"
Me.DGVRuta.ReadOnly = True
Me.DGVRuta.Visible = False
Me.DGVRuta.Width = 80
'
'DGVNombre
'
Me.DGVNombre.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
Me.DGVNombre.HeaderText = "Nombre"
Me.DGVNombre.Name = "DGVNombre"
Me.DGVNombre.ReadOnly = True
'
'DGV
'
Me.DGV.AllowUserToAddRows = False
Me.DGV.AllowUserToDeleteRows = False
Me.DGV.AllowUserToResizeRows = False
DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.ControlLight
Me.DGV.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
Me.DGV.BorderStyle = System.Windows.Forms.BorderStyle.None
Me.DGV.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
Me.DGV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
Me.DGV.ColumnHeadersHeight = 19
Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
Me.DGV.ColumnHeadersVisible = False
Me.DGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGVNombre, Me.DGVRuta})
Me.DGV.Location = New System.Drawing.Point(69, 83)
Me.DGV.MultiSelect = False
Me.DGV.Name = "DGV"
Me.DGV.ReadOnly = True
Me.DGV.RowHeadersVisible = False
Me.DGV.RowHeadersWidth = 25
Me.DGV.RowTemplate.Height = 17
Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
Me.DGV.Size = New System.Drawing.Size(237, 148)
Me.DGV.TabIndex = 0
'
'TextRango
'
Me.TextRango.AcceptsReturn = True
Me.TextRango.BackColor = System.Drawing.SystemColors.Window
Me.TextRango.Cursor = System.Windows.Forms.Cursors.IBeam
Me.TextRango.ForeColor = System.Drawing.SystemColors.WindowText
Me.TextRango.Location = New System.Drawing.Point(253, 235)
Me.TextRango.MaxLength = 0
Me.TextRango.Name = "TextRango"
Me.TextRango.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
Me.TextRango.Size = New System.Drawing.Size(78, 20)
Me.TextRango.TabIndex = 1
'
'Label2
'
Me.Label2.BackColor = System.Drawing.Color.Transparent
Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
Me.Label2.ForeColor = System.Drawing.Color.White
Me.Label2.Location = New System.Drawing.Point(66, 237)
Me.Label2.Name = "Label2"
Me.Label2.Size = New System.Drawing.Size(189, 17)
Me.Label2.TabIndex = 8
Me.Label2.Text = "Contraseña de acceso:"
'
'Label1
'
Me.Label1.BackColor = System.Drawing.Color.Transparent
Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
Me.Label1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label1.ForeColor = System.Drawing.Color.White
Me.Label1.Location = New System.Drawing.Point(8, 258)
Me.Label1.Name = "Label1"
Me.Label1.Size = New System.Drawing.Size(334, 11)
Me.Label1.TabIndex = 101
Me.Label1.Text = "___________________________________________________________________"
'
'Label5
'
Me.Label5.BackColor = System.Drawing.Color.Transparent
Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
Me.Label5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label5.Location = New System.Drawing.Point(7, 257)
Me.Label5.Name = "Label5"
Me.Label5.Size = New System.Drawing.Size(334, 11)
Me.Label5.TabIndex = 102
Me.Label5.Text = "___________________________________________________________________"
'
'cmdOK
'
Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
Me.cmdOK.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdOK.Image = My.Resources.Resources.Acepta
Me.cmdOK.ImageAlign = System.Drawing.ContentAlignment.TopCenter
Me.cmdOK.Location = New System.Drawing.Point(275, 281)
Me.cmdOK.Name = "cmdOK"
Me.cmdOK.Size = New System.Drawing.Size(56, 46)
Me.cmdOK.TabIndex = 2
Me.cmdOK.Text = "Ingresar"
Me.cmdOK.TextAlign = System.Drawing.ContentAlignment.BottomCenter
Me.cmdOK.UseVisualStyleBackColor = True
'
'Picture1
'
Me.Picture1.BackColor = System.Drawing.Color.Transparent
Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Picture1.Image = My.Resources.Resources.ECNew
Me.Picture1.Location = New System.Drawing.Point(18, 22)
Me.Picture1.Name = "Picture1"
Me.Picture1.Size = New System.Drawing.Size(32, 32)
Me.Picture1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
Me.Picture1.TabIndex = 9
Me.Picture1.TabStop = False
'
'Introducción
'
Me.AcceptButton = Me.cmdOK
Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
Me.CancelButton = Me.cmdOK
'Ingresar closes the form itself (CmdOK_Click): with a DialogResult, Mono would close it before the click is handled.
Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.None
Me.ClientSize = New System.Drawing.Size(344, 339)
Me.Controls.Add(Me.CmAsistencia)
Me.Controls.Add(Me.Label5)
Me.Controls.Add(Me.Label1)
Me.Controls.Add(Me.CmVerCarpeta)
Me.Controls.Add(Me.DGV)
Me.Controls.Add(Me.CmDel)
Me.Controls.Add(Me.CmAdd)
Me.Controls.Add(Me.Label3)
Me.Controls.Add(Me.Label4)
Me.Controls.Add(Me.Picture1)
Me.Controls.Add(Me.TextRango)
Me.Controls.Add(Me.cmdOK)
Me.Controls.Add(Me.Label2)
Me.Controls.Add(Me.lblDescription)
Me.Controls.Add(Me.lblTitle)
Me.Controls.Add(Me.lblVersion)
Me.Controls.Add(Me.lblDisclaimer)
Me.Controls.Add(Me.Lblusuario)
Me.Cursor = System.Windows.Forms.Cursors.Default
Me.DoubleBuffered = True
Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
Me.KeyPreview = True
Me.Location = New System.Drawing.Point(156, 128)
Me.MaximizeBox = False
Me.MinimizeBox = False
Me.Name = "Introducción"
Me.Opacity = 0.99R
Me.ShowInTaskbar = False
Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
Me.Text = "Bienvenido ..."
CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
Me.ResumeLayout(False)
Me.PerformLayout()

End Sub
#End Region
    Public WithEvents lblDescription As System.Windows.Forms.Label
    Public WithEvents lblTitle As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As Timer
    Public WithEvents Label3 As Label
    Public WithEvents CmAdd As Button
    Public WithEvents CmDel As Button
    Public WithEvents Lblusuario As Label
    Public WithEvents ToolTip1 As ToolTip
    Friend WithEvents DGVRuta As DataGridViewTextBoxColumn
    Friend WithEvents DGVNombre As DataGridViewTextBoxColumn
    Friend WithEvents DGV As DataGridView
    Public WithEvents CmVerCarpeta As Button
    Public WithEvents TextRango As TextBox
    Public WithEvents Label2 As Label
    Public WithEvents Label1 As Label
    Public WithEvents Label5 As Label
    Public WithEvents CmAsistencia As Button
End Class
