Partial Class CuentasComprasAltas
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
    Public WithEvents MaskCodigo As TextBox
    Public WithEvents TxNombre As TextBox
    Public WithEvents TxDato As TextBox
    Public WithEvents TxMemo As TextBox
    Public WithEvents ChUso As CheckBox
    Public WithEvents LbDato As Label
    Public WithEvents Acepta As Button
    Public WithEvents Cancela As Button

    ' Plain layout: code, name, the list's own extra column (rate, value, warehouse or AFIP code), memo and use.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New ToolTip(Me.components)
        Me.MaskCodigo = New TextBox : Me.TxNombre = New TextBox : Me.TxDato = New TextBox : Me.TxMemo = New TextBox : Me.ChUso = New CheckBox
        Me.LbDato = New Label : Me.Acepta = New Button : Me.Cancela = New Button
        Dim Y As Integer = 8
        For Each Par As Object() In New Object()() {New Object() {"Código", MaskCodigo}, New Object() {"Nombre", TxNombre}, New Object() {LbDato, TxDato}, New Object() {"Memo", TxMemo}}
            Dim Lb As Label = If(TypeOf Par(0) Is Label, Par(0), New Label With {.Text = Par(0)})
            Lb.Location = New Point(8, Y + 3) : Lb.AutoSize = True : Par(1).Location = New Point(110, Y) : Par(1).Width = 300
            Me.Controls.AddRange(New Control() {Lb, Par(1)}) : Y += 28
        Next
        Me.MaskCodigo.Width = 60 : Me.ChUso.Text = "En uso" : Me.ChUso.Checked = True : Me.ChUso.Location = New Point(110, Y)
        Me.Acepta.Text = "Acepta" : Me.Acepta.Location = New Point(110, Y + 30) : Me.Cancela.Text = "Cancela" : Me.Cancela.Location = New Point(200, Y + 30)
        Me.Controls.AddRange(New Control() {ChUso, Acepta, Cancela})
        Me.AcceptButton = Acepta : Me.CancelButton = Cancela
        Me.ClientSize = New Size(430, Y + 70) : Me.FormBorderStyle = FormBorderStyle.FixedDialog : Me.Name = "CuentasComprasAltas"
        Me.Text = "Alta"
    End Sub
End Class
