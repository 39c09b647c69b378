<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Asistencia
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Public WithEvents _Picture1_0 As System.Windows.Forms.PictureBox
    Public WithEvents Command3 As Button
    Public WithEvents Label18 As Label
    Public WithEvents Label17 As Label
    Public WithEvents Label16 As Label
    Public WithEvents Label14 As Label
    Public WithEvents Label13 As Label
    Public WithEvents Label6 As Label

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me._Picture1_0 = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        CType(Me._Picture1_0, System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'Command3
        '
        Me.Command3.BackColor = System.Drawing.SystemColors.Control
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3.Location = New System.Drawing.Point(20, 22)
        Me.Command3.Name = "Command3"
        Me.Command3.Size = New System.Drawing.Size(21, 17)
        Me.Command3.TabIndex = 3
        Me.Command3.TabStop = false
        Me.Command3.UseVisualStyleBackColor = false
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(68, 120)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(233, 27)
        Me.Label18.TabIndex = 10
        Me.Label18.Text = "Informe la contraseña a su Estudio Contable y deje su PC en manos de expertos !!"& _ 
    "!"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(52, 120)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(19, 17)
        Me.Label17.TabIndex = 9
        Me.Label17.Text = "3°"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(68, 90)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(233, 29)
        Me.Label16.TabIndex = 8
        Me.Label16.Text = "En ""ShowMyPC"", obtenga una contraseña presionando el  botón ""Mostrar Mi PC ahora"""& _ 
    "."
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(68, 61)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(233, 25)
        Me.Label14.TabIndex = 7
        Me.Label14.Text = "Verifique que el programa ""ShowMyPC"" se haya abierto en una ventana separada de e"& _ 
    "ste sistema."
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(52, 61)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(19, 17)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "1°"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(52, 90)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(19, 17)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "2°"
        '
        '_Picture1_0
        '
        Me._Picture1_0.BackColor = System.Drawing.SystemColors.Control
        Me._Picture1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Picture1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Picture1_0.Image = Global.Gestión.My.Resources.Resources.Asistencia_remota
        Me._Picture1_0.Location = New System.Drawing.Point(12, 12)
        Me._Picture1_0.Name = "_Picture1_0"
        Me._Picture1_0.Size = New System.Drawing.Size(32, 32)
        Me._Picture1_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me._Picture1_0.TabIndex = 0
        Me._Picture1_0.TabStop = false
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(54, 9)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(249, 38)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Permita que personal capacitado de su Estudio Contable maneje esta PC en forma re"& _ 
    "mota, utilizando la conexión a la red de Internet."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Asistencia
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Command3
        Me.ClientSize = New System.Drawing.Size(313, 155)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me._Picture1_0)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Command3)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label6)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = true
        Me.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(63, 81)
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "Asistencia"
        Me.Opacity = 0.99R
        Me.ShowInTaskbar = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Servicio de asistencia remota"
        CType(Me._Picture1_0, System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)

End Sub
    Public WithEvents Label3 As Label
End Class
