<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ZListasaltas
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents ChUso As System.Windows.Forms.CheckBox
    Public WithEvents TxFormula As System.Windows.Forms.TextBox
    Public WithEvents TxNombre As System.Windows.Forms.TextBox
    Public WithEvents Cancela As System.Windows.Forms.Button
    Public WithEvents Acepta As System.Windows.Forms.Button
    Public WithEvents MaskCodigo As System.Windows.Forms.MaskedTextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Cancela = New System.Windows.Forms.Button()
        Me.Acepta = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ChUso = New System.Windows.Forms.CheckBox()
        Me.TxFormula = New System.Windows.Forms.TextBox()
        Me.TxNombre = New System.Windows.Forms.TextBox()
        Me.MaskCodigo = New System.Windows.Forms.MaskedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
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
        Me.Cancela.Location = New System.Drawing.Point(278, 145)
        Me.Cancela.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Cancela.Name = "Cancela"
        Me.Cancela.Size = New System.Drawing.Size(53, 46)
        Me.Cancela.TabIndex = 7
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
        Me.Acepta.Location = New System.Drawing.Point(226, 145)
        Me.Acepta.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Acepta.Name = "Acepta"
        Me.Acepta.Size = New System.Drawing.Size(53, 46)
        Me.Acepta.TabIndex = 6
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
        Me.Button8.Location = New System.Drawing.Point(307, 31)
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
        Me.Button2.Image = My.Resources.Resources.Camera
        Me.Button2.Location = New System.Drawing.Point(307, 8)
        Me.Button2.Name = "Button2"
        Me.Button2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button2.Size = New System.Drawing.Size(24, 24)
        Me.Button2.TabIndex = 237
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
        Me.ChUso.Location = New System.Drawing.Point(52, 102)
        Me.ChUso.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ChUso.Name = "ChUso"
        Me.ChUso.Size = New System.Drawing.Size(103, 15)
        Me.ChUso.TabIndex = 2
        Me.ChUso.TabStop = False
        Me.ChUso.Text = "Lista en uso:"
        Me.ChUso.UseVisualStyleBackColor = True
        '
        'TxFormula
        '
        Me.TxFormula.AcceptsReturn = True
        Me.TxFormula.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxFormula.BackColor = System.Drawing.SystemColors.Window
        Me.TxFormula.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxFormula.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxFormula.Location = New System.Drawing.Point(141, 118)
        Me.TxFormula.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TxFormula.MaxLength = 27
        Me.TxFormula.Multiline = True
        Me.TxFormula.Name = "TxFormula"
        Me.TxFormula.Size = New System.Drawing.Size(190, 20)
        Me.TxFormula.TabIndex = 3
        Me.TxFormula.Text = "*1"
        Me.TxFormula.Visible = False
        '
        'TxNombre
        '
        Me.TxNombre.AcceptsReturn = True
        Me.TxNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxNombre.BackColor = System.Drawing.Color.LightCoral
        Me.TxNombre.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxNombre.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxNombre.Location = New System.Drawing.Point(141, 82)
        Me.TxNombre.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TxNombre.MaxLength = 55
        Me.TxNombre.Name = "TxNombre"
        Me.TxNombre.Size = New System.Drawing.Size(190, 18)
        Me.TxNombre.TabIndex = 1
        '
        'MaskCodigo
        '
        Me.MaskCodigo.AllowPromptAsInput = False
        Me.MaskCodigo.BackColor = System.Drawing.Color.LightCoral
        Me.MaskCodigo.Location = New System.Drawing.Point(141, 65)
        Me.MaskCodigo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MaskCodigo.Mask = "99"
        Me.MaskCodigo.Name = "MaskCodigo"
        Me.MaskCodigo.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.MaskCodigo.Size = New System.Drawing.Size(18, 18)
        Me.MaskCodigo.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(53, 121)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(101, 16)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Fórmula aplicable:"
        Me.Label3.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(53, 85)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Nombre de la lista:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(53, 68)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Código asignado:"
        '
        'picIcon
        '
        Me.picIcon.BackColor = System.Drawing.SystemColors.Control
        Me.picIcon.Cursor = System.Windows.Forms.Cursors.Default
        Me.picIcon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picIcon.Image = My.Resources.Resources.SignDollar
        Me.picIcon.Location = New System.Drawing.Point(12, 12)
        Me.picIcon.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picIcon.TabIndex = 40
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
        Me.Label18.Size = New System.Drawing.Size(251, 45)
        Me.Label18.TabIndex = 39
        Me.Label18.Text = "Defina múltiples listas de precios. Los artículos serán compartidos entre las lis" & _
    "tas. Para determinar los precios de cada una, se apliicará la fórmula que aquí s" & _
    "e defina."
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ZListasaltas
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Cancela
        Me.ClientSize = New System.Drawing.Size(342, 201)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.picIcon)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.TxFormula)
        Me.Controls.Add(Me.ChUso)
        Me.Controls.Add(Me.TxNombre)
        Me.Controls.Add(Me.Cancela)
        Me.Controls.Add(Me.Acepta)
        Me.Controls.Add(Me.MaskCodigo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 19)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ZListasaltas"
        Me.Opacity = 0.99R
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Alta de lista de precios"
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents picIcon As System.Windows.Forms.PictureBox
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Button8 As System.Windows.Forms.Button
    Public WithEvents Button2 As System.Windows.Forms.Button
End Class
