Partial Class Resumenproveedor
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(Disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As ToolTip
    Friend WithEvents CbProv As ComboBox
    Friend WithEvents ChTodos As CheckBox
    Public WithEvents Lbproveedor As Label
    Public WithEvents Cerrar As Button
    Friend WithEvents DGV As DataGridView
    Public WithEvents Lb1_0 As TextBox
    Public WithEvents Lb1_1 As TextBox
    Public WithEvents Lb1_2 As TextBox
    Public WithEvents StB As StatusStrip

    ' Plain layout: supplier and period choice on top, the statement grid below, its totals under it.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New ToolTip(Me.components)
        Me.CbProv = New ComboBox : Me.ChTodos = New CheckBox : Me.Lbproveedor = New Label : Me.Cerrar = New Button : Me.DGV = New DataGridView
        Me.Lb1_0 = New TextBox : Me.Lb1_1 = New TextBox : Me.Lb1_2 = New TextBox : Me.StB = New StatusStrip
        Me.CbProv.DropDownStyle = ComboBoxStyle.DropDownList : Me.CbProv.Location = New Point(8, 8) : Me.CbProv.Width = 500
        Me.ChTodos.Text = "Todos los períodos" : Me.ChTodos.Checked = True : Me.ChTodos.Location = New Point(520, 8) : Me.ChTodos.AutoSize = True
        Me.Cerrar.Text = "Cerrar" : Me.Cerrar.Location = New Point(700, 6)
        Me.Lbproveedor.Location = New Point(8, 36) : Me.Lbproveedor.AutoSize = True
        Me.DGV.Location = New Point(8, 60) : Me.DGV.Size = New Size(880, 400) : Me.DGV.Name = "DGVResC"
        Me.DGV.AllowUserToAddRows = False : Me.DGV.AllowUserToDeleteRows = False : Me.DGV.ReadOnly = True : Me.DGV.AutoGenerateColumns = False
        For Each Col As String() In New String()() {New String() {"fecha", "Fecha", ""}, New String() {"detalle", "Detalle", ""}, New String() {"debe", "Debe", "N2"},
                New String() {"haber", "Haber", "N2"}, New String() {"saldo", "Saldo", "N2"}, New String() {"subdiario", "Subdiario", ""}, New String() {"modulo", "Módulo", ""},
                New String() {"valor", "Valor", ""}, New String() {"vto", "Vto.", ""}, New String() {"obs", "Obs.", ""}, New String() {"tipo_compr", "Tipo", ""}}
            Dim C As New DataGridViewTextBoxColumn With {.Name = "DGVResC" & If(Col(0) = "fecha", "fecha", StrConv(Col(0).Replace("_", ""), VbStrConv.ProperCase)), .DataPropertyName = Col(0), .HeaderText = Col(1)}
            C.DefaultCellStyle.Format = Col(2)
            If Col(0) = "subdiario" Or Col(0) = "modulo" Or Col(0) = "valor" Or Col(0) = "vto" Or Col(0) = "obs" Or Col(0) = "tipo_compr" Then C.Visible = False
            Me.DGV.Columns.Add(C)
        Next
        Me.Lb1_0.Location = New Point(300, 465) : Me.Lb1_1.Location = New Point(420, 465) : Me.Lb1_2.Location = New Point(540, 465)
        Me.StB.Items.AddRange(New ToolStripItem() {New ToolStripStatusLabel, New ToolStripStatusLabel, New ToolStripStatusLabel})
        Me.Controls.AddRange(New Control() {CbProv, ChTodos, Cerrar, Lbproveedor, DGV, Lb1_0, Lb1_1, Lb1_2, StB})
        Me.ClientSize = New Size(900, 520) : Me.KeyPreview = True : Me.Name = "Resumenproveedor"
        Me.Text = "Resumen de cuenta de proveedor"
    End Sub
End Class
