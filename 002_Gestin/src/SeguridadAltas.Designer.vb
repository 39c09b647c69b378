<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SeguridadAltas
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents TxNombre As System.Windows.Forms.TextBox
    Public WithEvents Cancela As System.Windows.Forms.Button
    Public WithEvents Acepta As System.Windows.Forms.Button
    Public WithEvents Label2 As System.Windows.Forms.Label
    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Cancela = New System.Windows.Forms.Button()
        Me.Acepta = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TxNombre = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.t_password = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxConfirma = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ChVerContraseña = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.picIcon = New System.Windows.Forms.PictureBox()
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
        Me.Cancela.Image = Global.Gestión.My.Resources.Resources.Cancela
        Me.Cancela.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cancela.Location = New System.Drawing.Point(274, 145)
        Me.Cancela.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cancela.Name = "Cancela"
        Me.Cancela.Size = New System.Drawing.Size(53, 46)
        Me.Cancela.TabIndex = 5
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
        Me.Acepta.Image = Global.Gestión.My.Resources.Resources.Acepta
        Me.Acepta.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Acepta.Location = New System.Drawing.Point(222, 145)
        Me.Acepta.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Acepta.Name = "Acepta"
        Me.Acepta.Size = New System.Drawing.Size(53, 46)
        Me.Acepta.TabIndex = 4
        Me.Acepta.Text = "Acepta"
        Me.Acepta.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Acepta, "Incorpora un nuevo registro.")
        Me.Acepta.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button8.BackColor = System.Drawing.SystemColors.Control
        Me.Button8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button8.Image = Global.Gestión.My.Resources.Resources.Edita_Factura
        Me.Button8.Location = New System.Drawing.Point(303, 31)
        Me.Button8.Name = "Button8"
        Me.Button8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button8.Size = New System.Drawing.Size(24, 24)
        Me.Button8.TabIndex = 238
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
        Me.Button2.Image = Global.Gestión.My.Resources.Resources.Camera
        Me.Button2.Location = New System.Drawing.Point(303, 8)
        Me.Button2.Name = "Button2"
        Me.Button2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button2.Size = New System.Drawing.Size(24, 24)
        Me.Button2.TabIndex = 237
        Me.Button2.TabStop = False
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Button2, "Copia la pantalla en el portapapeles.")
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TxNombre
        '
        Me.TxNombre.AcceptsReturn = True
        Me.TxNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxNombre.BackColor = System.Drawing.Color.LightCoral
        Me.TxNombre.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxNombre.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxNombre.Location = New System.Drawing.Point(152, 68)
        Me.TxNombre.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TxNombre.MaxLength = 30
        Me.TxNombre.Name = "TxNombre"
        Me.TxNombre.Size = New System.Drawing.Size(175, 18)
        Me.TxNombre.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(52, 70)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 16)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Nombre del perfil:"
        '
        't_password
        '
        Me.t_password.AcceptsReturn = True
        Me.t_password.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.t_password.BackColor = System.Drawing.Color.LightCoral
        Me.t_password.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.t_password.ForeColor = System.Drawing.SystemColors.WindowText
        Me.t_password.Location = New System.Drawing.Point(152, 85)
        Me.t_password.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.t_password.MaxLength = 30
        Me.t_password.Name = "t_password"
        Me.t_password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.t_password.Size = New System.Drawing.Size(175, 18)
        Me.t_password.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(52, 88)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 16)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Contraseña:"
        '
        'TxConfirma
        '
        Me.TxConfirma.AcceptsReturn = True
        Me.TxConfirma.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxConfirma.BackColor = System.Drawing.Color.LightCoral
        Me.TxConfirma.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxConfirma.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxConfirma.Location = New System.Drawing.Point(152, 102)
        Me.TxConfirma.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TxConfirma.MaxLength = 30
        Me.TxConfirma.Name = "TxConfirma"
        Me.TxConfirma.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxConfirma.Size = New System.Drawing.Size(175, 18)
        Me.TxConfirma.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(52, 106)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(101, 16)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Confirme contraseña:"
        '
        'ChVerContraseña
        '
        Me.ChVerContraseña.BackColor = System.Drawing.SystemColors.Control
        Me.ChVerContraseña.CausesValidation = False
        Me.ChVerContraseña.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChVerContraseña.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChVerContraseña.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChVerContraseña.Location = New System.Drawing.Point(51, 122)
        Me.ChVerContraseña.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ChVerContraseña.Name = "ChVerContraseña"
        Me.ChVerContraseña.Size = New System.Drawing.Size(115, 18)
        Me.ChVerContraseña.TabIndex = 19
        Me.ChVerContraseña.TabStop = False
        Me.ChVerContraseña.Text = "Ver contraseñas:"
        Me.ChVerContraseña.UseVisualStyleBackColor = True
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
        Me.Label7.Size = New System.Drawing.Size(248, 45)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "Defina perfiles de seguridad. Luego podrá parametrizar las funciones a las que pod" &
    "rá acceder con este perfil."
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picIcon
        '
        Me.picIcon.BackColor = System.Drawing.SystemColors.Control
        Me.picIcon.Cursor = System.Windows.Forms.Cursors.Default
        Me.picIcon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picIcon.Image = Global.Gestión.My.Resources.Resources.Key
        Me.picIcon.Location = New System.Drawing.Point(11, 12)
        Me.picIcon.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picIcon.TabIndex = 22
        Me.picIcon.TabStop = False
        '
        'SeguridadAltas
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Cancela
        Me.ClientSize = New System.Drawing.Size(337, 199)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.picIcon)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ChVerContraseña)
        Me.Controls.Add(Me.TxConfirma)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.t_password)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxNombre)
        Me.Controls.Add(Me.Cancela)
        Me.Controls.Add(Me.Acepta)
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
        Me.Name = "SeguridadAltas"
        Me.Opacity = 0.99R
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Alta de perfil de seguridad"
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents t_password As Windows.Forms.TextBox
    Public WithEvents Label1 As Windows.Forms.Label
    Public WithEvents TxConfirma As Windows.Forms.TextBox
    Public WithEvents Label3 As Windows.Forms.Label
    Public WithEvents ChVerContraseña As Windows.Forms.CheckBox
    Public WithEvents picIcon As Windows.Forms.PictureBox
    Public WithEvents Label7 As Windows.Forms.Label
    Public WithEvents Button8 As Windows.Forms.Button
    Public WithEvents Button2 As Windows.Forms.Button
End Class
