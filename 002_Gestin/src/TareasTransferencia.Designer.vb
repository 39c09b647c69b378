<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class TareasTransferencia
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(Disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents DGVDe As System.Windows.Forms.DataGridView
    Friend WithEvents DGVA As System.Windows.Forms.DataGridView
    Public WithEvents Maskdia As System.Windows.Forms.MaskedTextBox
    Public WithEvents Lblcontroli As System.Windows.Forms.Label
    Public WithEvents TextNeto As System.Windows.Forms.TextBox
    Public WithEvents CmValores As System.Windows.Forms.Button
    Public WithEvents Registra As System.Windows.Forms.Button
    Public WithEvents Cancela As System.Windows.Forms.Button

    ' The plainest layout: the two account lists side by side, the day, the amount and the buttons below.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.DGVDe = New System.Windows.Forms.DataGridView()
        Me.DGVA = New System.Windows.Forms.DataGridView()
        Me.Maskdia = New System.Windows.Forms.MaskedTextBox()
        Me.Lblcontroli = New System.Windows.Forms.Label()
        Me.TextNeto = New System.Windows.Forms.TextBox()
        Me.CmValores = New System.Windows.Forms.Button With {.Name = "CmValores", .Text = "Valores", .Location = New System.Drawing.Point(450, 318)}
        Me.Registra = New System.Windows.Forms.Button With {.Name = "Registra", .Text = "Registra", .Location = New System.Drawing.Point(10, 350)}
        Me.Cancela = New System.Windows.Forms.Button With {.Name = "Cancela", .Text = "Cancela", .Location = New System.Drawing.Point(545, 350), .DialogResult = System.Windows.Forms.DialogResult.Cancel}
        Me.DGVDe.Name = "DGVDe" : Me.DGVA.Name = "DGVA" : Me.Maskdia.Name = "Maskdia" : Me.Lblcontroli.Name = "Lblcontroli" : Me.TextNeto.Name = "TextNeto"
        For Each Grilla As System.Windows.Forms.DataGridView In New System.Windows.Forms.DataGridView() {Me.DGVDe, Me.DGVA}
            Grilla.AllowUserToAddRows = False
            Grilla.AllowUserToDeleteRows = False
            Grilla.ReadOnly = True
            Grilla.RowHeadersVisible = False
            Grilla.MultiSelect = False
            Grilla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
            Grilla.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
            Grilla.Size = New System.Drawing.Size(300, 300)
        Next
        Me.DGVDe.Columns.Add(New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "Cuenta", .DataPropertyName = "Cuenta", .HeaderText = "Cuenta de origen"})
        Me.DGVDe.Columns.Add(New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "Detalle", .DataPropertyName = "Detalle", .Visible = False})
        Me.DGVA.Columns.Add(New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "ACuenta", .DataPropertyName = "Cuenta", .HeaderText = "Cuenta de destino"})
        Me.DGVA.Columns.Add(New System.Windows.Forms.DataGridViewTextBoxColumn With {.Name = "ADetalle", .DataPropertyName = "Detalle", .Visible = False})
        Me.DGVDe.Location = New System.Drawing.Point(10, 10)
        Me.DGVA.Location = New System.Drawing.Point(320, 10)
        Me.Maskdia.Mask = "00"
        Me.Maskdia.Location = New System.Drawing.Point(10, 320)
        Me.Maskdia.Size = New System.Drawing.Size(30, 20)
        Me.Lblcontroli.Location = New System.Drawing.Point(42, 323)
        Me.Lblcontroli.Size = New System.Drawing.Size(80, 20)
        Me.TextNeto.Location = New System.Drawing.Point(320, 320)
        Me.TextNeto.Size = New System.Drawing.Size(120, 20)
        Me.TextNeto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ClientSize = New System.Drawing.Size(630, 385)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.DGVDe, Me.DGVA, Me.Maskdia, Me.Lblcontroli, Me.TextNeto, Me.CmValores, Me.Registra, Me.Cancela})
        Me.CancelButton = Me.Cancela
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Transferencias entre cuentas de fondos"
        Me.Name = "TareasTransferencia"
    End Sub
End Class
