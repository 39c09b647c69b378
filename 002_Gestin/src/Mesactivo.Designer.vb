<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Mesactivo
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
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents ChCerrar As System.Windows.Forms.CheckBox
    Public WithEvents CbExp As System.Windows.Forms.ComboBox
    Public WithEvents CbTipo As System.Windows.Forms.ComboBox
    Public WithEvents CmExp As System.Windows.Forms.Button
    Public WithEvents Label5 As Label
    Public WithEvents Label1 As Label
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents CmReapertura As Button
    Public WithEvents Lblfechacierre As Label
    Public WithEvents Lblúltimo As Label
    Public WithEvents Label3 As Label
    Public WithEvents Label2 As Label
    Public WithEvents Frame1 As GroupBox

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Mesactivo))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmExp = New System.Windows.Forms.Button()
        Me.CmReapertura = New System.Windows.Forms.Button()
        Me.CbExp = New System.Windows.Forms.ComboBox()
        Me.CbTipo = New System.Windows.Forms.ComboBox()
        Me.CmReabreLibro = New System.Windows.Forms.Button()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.CbCierre = New System.Windows.Forms.ComboBox()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.ChCerrar = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Lblfechacierre = New System.Windows.Forms.Label()
        Me.Lblúltimo = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LbFechaCierreIva = New System.Windows.Forms.Label()
        Me.LbCierreIVA = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.Frame6 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.Frame3.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame6.SuspendLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'CmExp
        '
        Me.CmExp.BackColor = System.Drawing.SystemColors.Control
        Me.CmExp.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmExp.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmExp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmExp.Image = My.Resources.Resources.E_Mail
        Me.CmExp.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmExp.Location = New System.Drawing.Point(208, 15)
        Me.CmExp.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.CmExp.Name = "CmExp"
        Me.CmExp.Size = New System.Drawing.Size(59, 57)
        Me.CmExp.TabIndex = 12
        Me.CmExp.Text = "Sólo exportar"
        Me.CmExp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.CmExp, "En función de las alternativas seleccionadas, generará" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "el cierre del período y la exportación de los" & _
        " datos de su" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "sistema EC-Gestión.")
        Me.CmExp.UseVisualStyleBackColor = True
        '
        'CmReapertura
        '
        Me.CmReapertura.BackColor = System.Drawing.SystemColors.Control
        Me.CmReapertura.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmReapertura.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmReapertura.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmReapertura.Image = My.Resources.Resources.Conciliar2
        Me.CmReapertura.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmReapertura.Location = New System.Drawing.Point(208, 13)
        Me.CmReapertura.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.CmReapertura.Name = "CmReapertura"
        Me.CmReapertura.Size = New System.Drawing.Size(59, 46)
        Me.CmReapertura.TabIndex = 13
        Me.CmReapertura.Text = "Re-abrir"
        Me.CmReapertura.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.CmReapertura, "Permite la re-apertura de un período cerrado" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(requiere ingreso de clave).")
        Me.CmReapertura.UseVisualStyleBackColor = True
        '
        'CbExp
        '
        Me.CbExp.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CbExp.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbExp.BackColor = System.Drawing.SystemColors.Window
        Me.CbExp.Cursor = System.Windows.Forms.Cursors.Default
        Me.CbExp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbExp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CbExp.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbExp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CbExp.Items.AddRange(New Object() {"Completa", "Reducida"})
        Me.CbExp.Location = New System.Drawing.Point(106, 34)
        Me.CbExp.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.CbExp.Name = "CbExp"
        Me.CbExp.Size = New System.Drawing.Size(96, 20)
        Me.CbExp.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.CbExp, "● 'Completa' procesa todos los datos registrados." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "● 'Reducida' elimina los datos innecesarios para" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "acelerar el envío a través de " & _
        "internet.")
        '
        'CbTipo
        '
        Me.CbTipo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CbTipo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbTipo.BackColor = System.Drawing.SystemColors.Window
        Me.CbTipo.Cursor = System.Windows.Forms.Cursors.Default
        Me.CbTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbTipo.DropDownWidth = 130
        Me.CbTipo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CbTipo.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbTipo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CbTipo.Items.AddRange(New Object() {"Carpeta local", "E-mail MAPI (sin formato)", "E-mail SMTP", "E-mail MAPI (con formato)"})
        Me.CbTipo.Location = New System.Drawing.Point(106, 16)
        Me.CbTipo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.CbTipo.Name = "CbTipo"
        Me.CbTipo.Size = New System.Drawing.Size(96, 20)
        Me.CbTipo.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.CbTipo, resources.GetString("CbTipo.ToolTip"))
        '
        'CmReabreLibro
        '
        Me.CmReabreLibro.BackColor = System.Drawing.SystemColors.Control
        Me.CmReabreLibro.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmReabreLibro.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmReabreLibro.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmReabreLibro.Image = My.Resources.Resources.Conciliar2
        Me.CmReabreLibro.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmReabreLibro.Location = New System.Drawing.Point(208, 13)
        Me.CmReabreLibro.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.CmReabreLibro.Name = "CmReabreLibro"
        Me.CmReabreLibro.Size = New System.Drawing.Size(59, 46)
        Me.CmReabreLibro.TabIndex = 14
        Me.CmReabreLibro.Text = "Re-abrir"
        Me.CmReabreLibro.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.CmReabreLibro, "Permite la re-apertura de un período cerrado" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(requiere ingreso de clave).")
        Me.CmReabreLibro.UseVisualStyleBackColor = True
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.SystemColors.Control
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Image = My.Resources.Resources.Conciliar
        Me.Command2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Command2.Location = New System.Drawing.Point(208, 13)
        Me.Command2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(59, 46)
        Me.Command2.TabIndex = 7
        Me.Command2.Text = "Verificar"
        Me.Command2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Command2, "Efectúa una profunda verificación de los errores" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "y/o inconsistencias en los datos registrados.")
        Me.Command2.UseVisualStyleBackColor = True
        '
        'CbCierre
        '
        Me.CbCierre.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CbCierre.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbCierre.BackColor = System.Drawing.SystemColors.Window
        Me.CbCierre.Cursor = System.Windows.Forms.Cursors.Default
        Me.CbCierre.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbCierre.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CbCierre.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbCierre.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CbCierre.Items.AddRange(New Object() {"Cierre total", "Cierre parcial"})
        Me.CbCierre.Location = New System.Drawing.Point(106, 53)
        Me.CbCierre.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.CbCierre.Name = "CbCierre"
        Me.CbCierre.Size = New System.Drawing.Size(96, 20)
        Me.CbCierre.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.CbCierre, "● 'Cierre total' inhabilita modificaciones de todos los datos registrados en perí" & _
        "odos cerrados." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "● 'Cierre parcial' inhabilita cambios en comprobantes registrados en libro" & _
        "s IVA ventas y/o compras.")
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.CbTipo)
        Me.Frame3.Controls.Add(Me.CbExp)
        Me.Frame3.Controls.Add(Me.CbCierre)
        Me.Frame3.Controls.Add(Me.ChCerrar)
        Me.Frame3.Controls.Add(Me.Label5)
        Me.Frame3.Controls.Add(Me.Label1)
        Me.Frame3.Controls.Add(Me.CmExp)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(57, 82)
        Me.Frame3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.Size = New System.Drawing.Size(271, 77)
        Me.Frame3.TabIndex = 2
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Cierre y exportación de períodos "
        '
        'ChCerrar
        '
        Me.ChCerrar.BackColor = System.Drawing.SystemColors.Control
        Me.ChCerrar.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChCerrar.Checked = True
        Me.ChCerrar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChCerrar.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChCerrar.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChCerrar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChCerrar.Location = New System.Drawing.Point(8, 55)
        Me.ChCerrar.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ChCerrar.Name = "ChCerrar"
        Me.ChCerrar.Size = New System.Drawing.Size(97, 16)
        Me.ChCerrar.TabIndex = 10
        Me.ChCerrar.Text = "Cerrar período:"
        Me.ChCerrar.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(9, 38)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(102, 12)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Tipo de exportación:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(9, 19)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 12)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Destino del proceso:"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.CmReapertura)
        Me.Frame1.Controls.Add(Me.Lblfechacierre)
        Me.Frame1.Controls.Add(Me.Lblúltimo)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(57, 166)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.Size = New System.Drawing.Size(271, 64)
        Me.Frame1.TabIndex = 3
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Último cierre total "
        '
        'Lblfechacierre
        '
        Me.Lblfechacierre.BackColor = System.Drawing.SystemColors.Control
        Me.Lblfechacierre.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lblfechacierre.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblfechacierre.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lblfechacierre.Location = New System.Drawing.Point(115, 40)
        Me.Lblfechacierre.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Lblfechacierre.Name = "Lblfechacierre"
        Me.Lblfechacierre.Size = New System.Drawing.Size(67, 16)
        Me.Lblfechacierre.TabIndex = 15
        Me.Lblfechacierre.Text = "Fecha"
        '
        'Lblúltimo
        '
        Me.Lblúltimo.BackColor = System.Drawing.SystemColors.Control
        Me.Lblúltimo.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lblúltimo.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblúltimo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lblúltimo.Location = New System.Drawing.Point(115, 22)
        Me.Lblúltimo.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Lblúltimo.Name = "Lblúltimo"
        Me.Lblúltimo.Size = New System.Drawing.Size(67, 16)
        Me.Lblúltimo.TabIndex = 14
        Me.Lblúltimo.Text = "Último"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(9, 40)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 16)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Fecha del último cierre:"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(9, 22)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 16)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Último período cerrado:"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.CmReabreLibro)
        Me.GroupBox1.Controls.Add(Me.LbFechaCierreIva)
        Me.GroupBox1.Controls.Add(Me.LbCierreIVA)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(57, 235)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.Size = New System.Drawing.Size(271, 64)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Último cierre parcial "
        '
        'LbFechaCierreIva
        '
        Me.LbFechaCierreIva.BackColor = System.Drawing.SystemColors.Control
        Me.LbFechaCierreIva.Cursor = System.Windows.Forms.Cursors.Default
        Me.LbFechaCierreIva.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbFechaCierreIva.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbFechaCierreIva.Location = New System.Drawing.Point(115, 40)
        Me.LbFechaCierreIva.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbFechaCierreIva.Name = "LbFechaCierreIva"
        Me.LbFechaCierreIva.Size = New System.Drawing.Size(67, 16)
        Me.LbFechaCierreIva.TabIndex = 15
        Me.LbFechaCierreIva.Text = "Fecha"
        '
        'LbCierreIVA
        '
        Me.LbCierreIVA.BackColor = System.Drawing.SystemColors.Control
        Me.LbCierreIVA.Cursor = System.Windows.Forms.Cursors.Default
        Me.LbCierreIVA.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbCierreIVA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbCierreIVA.Location = New System.Drawing.Point(115, 22)
        Me.LbCierreIVA.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbCierreIVA.Name = "LbCierreIVA"
        Me.LbCierreIVA.Size = New System.Drawing.Size(67, 16)
        Me.LbCierreIVA.TabIndex = 14
        Me.LbCierreIVA.Text = "Último"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(9, 40)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(112, 16)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Fecha del último cierre:"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(9, 22)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(112, 16)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "Último período cerrado:"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(9, 16)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(202, 41)
        Me.Label10.TabIndex = 27
        Me.Label10.Text = "El sistema efectuará un control sobre los datos ingresados, informando los errore" & _
    "s o circunstancias que merezcan una revisión."
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.Command2)
        Me.Frame4.Controls.Add(Me.Label10)
        Me.Frame4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(57, 11)
        Me.Frame4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.Size = New System.Drawing.Size(271, 64)
        Me.Frame4.TabIndex = 1
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Controles y validaciones "
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.Label4)
        Me.Frame6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(57, 10)
        Me.Frame6.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame6.Size = New System.Drawing.Size(271, 288)
        Me.Frame6.TabIndex = 21
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Estado del proceso "
        Me.Frame6.Visible = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(12, 22)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(237, 253)
        Me.Label4.TabIndex = 22
        '
        'picIcon
        '
        Me.picIcon.BackColor = System.Drawing.SystemColors.Control
        Me.picIcon.Cursor = System.Windows.Forms.Cursors.Default
        Me.picIcon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picIcon.Image = My.Resources.Resources.MesActivo
        Me.picIcon.Location = New System.Drawing.Point(11, 17)
        Me.picIcon.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picIcon.TabIndex = 22
        Me.picIcon.TabStop = False
        '
        'Mesactivo
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(334, 304)
        Me.Controls.Add(Me.picIcon)
        Me.Controls.Add(Me.Frame6)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 19)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Mesactivo"
        Me.Opacity = 0.99R
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Período activo"
        Me.Frame3.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents GroupBox1 As GroupBox
    Public WithEvents CmReabreLibro As Button
    Public WithEvents LbFechaCierreIva As Label
    Public WithEvents LbCierreIVA As Label
    Public WithEvents Label9 As Label
    Public WithEvents Label11 As Label
    Public WithEvents Label10 As Label
    Public WithEvents Command2 As Button
    Public WithEvents Frame4 As GroupBox
    Public WithEvents CbCierre As ComboBox
    Public WithEvents Label4 As Label
    Public WithEvents Frame6 As GroupBox
    Public WithEvents picIcon As PictureBox
End Class
