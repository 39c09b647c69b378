<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UpdateSV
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

  Public WithEvents Label1 As System.Windows.Forms.TextBox
  Public WithEvents Command2 As System.Windows.Forms.Button
  Public WithEvents Command3 As System.Windows.Forms.Button
  Public WithEvents Label2 As System.Windows.Forms.Label
  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.TextBox()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.LbPercent = New System.Windows.Forms.Label()
        Me.EstimatedTimeLeft = New System.Windows.Forms.Label()
        Me.CancelButton_Renamed = New System.Windows.Forms.Button()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.KbLabel = New System.Windows.Forms.Label()
        Me.RateLabel = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TransferRate = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Frame1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AcceptsReturn = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(56, 28)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Label1.MaxLength = 0
        Me.Label1.Multiline = True
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(218, 98)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Permita que su EC-Gestión se actualice automáticamente, seleccionando la opción d" &
    "e transferencia por Internet."
        '
        'Command3
        '
        Me.Command3.BackColor = System.Drawing.SystemColors.Control
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3.Location = New System.Drawing.Point(274, 21)
        Me.Command3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Command3.Name = "Command3"
        Me.Command3.Size = New System.Drawing.Size(39, 28)
        Me.Command3.TabIndex = 4
        Me.Command3.TabStop = False
        Me.Command3.Text = "Command1"
        Me.Command3.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(56, 11)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(172, 18)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Label2"
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.LbPercent)
        Me.Frame1.Controls.Add(Me.EstimatedTimeLeft)
        Me.Frame1.Controls.Add(Me.CancelButton_Renamed)
        Me.Frame1.Controls.Add(Me.Command1)
        Me.Frame1.Controls.Add(Me.KbLabel)
        Me.Frame1.Controls.Add(Me.RateLabel)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.TransferRate)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(11, 125)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.Size = New System.Drawing.Size(319, 103)
        Me.Frame1.TabIndex = 17
        Me.Frame1.TabStop = False
        '
        'LbPercent
        '
        Me.LbPercent.BackColor = System.Drawing.SystemColors.Control
        Me.LbPercent.Cursor = System.Windows.Forms.Cursors.Default
        Me.LbPercent.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbPercent.Location = New System.Drawing.Point(104, 12)
        Me.LbPercent.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbPercent.Name = "LbPercent"
        Me.LbPercent.Size = New System.Drawing.Size(206, 16)
        Me.LbPercent.TabIndex = 17
        Me.LbPercent.Text = "-"
        '
        'EstimatedTimeLeft
        '
        Me.EstimatedTimeLeft.BackColor = System.Drawing.SystemColors.Control
        Me.EstimatedTimeLeft.Cursor = System.Windows.Forms.Cursors.Default
        Me.EstimatedTimeLeft.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EstimatedTimeLeft.Location = New System.Drawing.Point(17, 12)
        Me.EstimatedTimeLeft.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.EstimatedTimeLeft.Name = "EstimatedTimeLeft"
        Me.EstimatedTimeLeft.Size = New System.Drawing.Size(81, 16)
        Me.EstimatedTimeLeft.TabIndex = 18
        Me.EstimatedTimeLeft.Text = "Porcentaje:"
        '
        'CancelButton_Renamed
        '
        Me.CancelButton_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton_Renamed.CausesValidation = False
        Me.CancelButton_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton_Renamed.Enabled = False
        Me.CancelButton_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton_Renamed.Location = New System.Drawing.Point(160, 71)
        Me.CancelButton_Renamed.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.CancelButton_Renamed.Name = "CancelButton_Renamed"
        Me.CancelButton_Renamed.Size = New System.Drawing.Size(71, 23)
        Me.CancelButton_Renamed.TabIndex = 6
        Me.CancelButton_Renamed.Text = "Cancelar todo"
        Me.CancelButton_Renamed.UseVisualStyleBackColor = True
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.CausesValidation = False
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.Enabled = False
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(90, 71)
        Me.Command1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(71, 23)
        Me.Command1.TabIndex = 16
        Me.Command1.Text = "Cancelar"
        Me.Command1.UseVisualStyleBackColor = True
        '
        'KbLabel
        '
        Me.KbLabel.BackColor = System.Drawing.SystemColors.Control
        Me.KbLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.KbLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.KbLabel.Location = New System.Drawing.Point(104, 28)
        Me.KbLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.KbLabel.Name = "KbLabel"
        Me.KbLabel.Size = New System.Drawing.Size(206, 16)
        Me.KbLabel.TabIndex = 11
        Me.KbLabel.Text = "-"
        '
        'RateLabel
        '
        Me.RateLabel.BackColor = System.Drawing.SystemColors.Control
        Me.RateLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.RateLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RateLabel.Location = New System.Drawing.Point(104, 43)
        Me.RateLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.RateLabel.Name = "RateLabel"
        Me.RateLabel.Size = New System.Drawing.Size(206, 16)
        Me.RateLabel.TabIndex = 10
        Me.RateLabel.Text = "-"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(17, 28)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(81, 16)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Transferido:"
        '
        'TransferRate
        '
        Me.TransferRate.BackColor = System.Drawing.SystemColors.Control
        Me.TransferRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.TransferRate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TransferRate.Location = New System.Drawing.Point(17, 43)
        Me.TransferRate.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.TransferRate.Name = "TransferRate"
        Me.TransferRate.Size = New System.Drawing.Size(87, 16)
        Me.TransferRate.TabIndex = 13
        Me.TransferRate.Text = "Tasa transferencia:"
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Cancela
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.TabIndex = 18
        Me.PictureBox1.TabStop = False
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.SystemColors.Control
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Image = My.Resources.Resources.Conectarse
        Me.Command2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Command2.Location = New System.Drawing.Point(274, 9)
        Me.Command2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(56, 46)
        Me.Command2.TabIndex = 2
        Me.Command2.Text = "Internet"
        Me.Command2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Command2.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.Install
        Me.PictureBox2.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 19
        Me.PictureBox2.TabStop = False
        '
        'UpdateSV
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(5.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Command3
        Me.ClientSize = New System.Drawing.Size(341, 130)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.Command3)
        Me.Controls.Add(Me.Label2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 21)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "UpdateSV"
        Me.Opacity = 0.99R
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Servicio de Update automático"
        Me.Frame1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
  Public WithEvents Frame1 As System.Windows.Forms.GroupBox
  Public WithEvents LbPercent As System.Windows.Forms.Label
  Public WithEvents EstimatedTimeLeft As System.Windows.Forms.Label
  Public WithEvents CancelButton_Renamed As System.Windows.Forms.Button
  Public WithEvents Command1 As System.Windows.Forms.Button
  Public WithEvents KbLabel As System.Windows.Forms.Label
  Public WithEvents RateLabel As System.Windows.Forms.Label
  Public WithEvents Label4 As System.Windows.Forms.Label
  Public WithEvents TransferRate As System.Windows.Forms.Label
  Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
  Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
  Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
End Class
