Partial Class ComprasCarga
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

    ' Plain layout: each field with its caption on a row, the two tabs of SSTab1 as the code selects them.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SSTab1 = New Dotnetrix.Controls.TabControl : Me._SSTab1_TabPage0 = New TabPage("Comprobante") : Me._SSTab1_TabPage1 = New TabPage("Observaciones")
        Me.Frame1 = New GroupBox : Me.Framevtos = New GroupBox
        Me.OptionCC = New RadioButton : Me.OptionOP = New RadioButton : Me.Image1 = New PictureBox : Me.Image2 = New PictureBox
        Me.Registra = New Button : Me.Cancela = New Button : Me.Command1 = New Button : Me.Command2 = New Button : Me.Command3 = New Button
        Me.CmStock = New Button : Me.CmDetalleNeto = New Button : Me.CmDetalleIIBB = New Button : Me.Button2 = New Button : Me.Button8 = New Button
        Me.ComboMes = New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList} : Me.CbTC = New ComboBox : Me.CbImp = New ComboBox : Me.CbSuc = New ComboBox : Me.ComboMoneda = New ComboBox
        Me.CbAduana = New ComboBox : Me.CbDestinacion = New ComboBox
        Me.MaskFecha = New MaskedTextBox("00/00/0000") : Me.MaskCuit = New MaskedTextBox("00-00000000-0") : Me.MaskNumero = New MaskedTextBox("0000-00000000")
        Me.MaskCAI = New MaskedTextBox("00000000000000") : Me.MaskVtoCAI = New MaskedTextBox("00/00/0000") : Me.MaskVto = New MaskedTextBox("00/00/0000")
        Me.MaskCuotas = New MaskedTextBox("999") : Me.MaskGracia = New MaskedTextBox("999") : Me.MaskLapso = New MaskedTextBox("999") : Me.MaskDifiere = New MaskedTextBox("999")
        Me.Maskañodesp = New MaskedTextBox("00") : Me.MaskDespacho = New MaskedTextBox("000000") : Me.MaskFinDespacho = New MaskedTextBox("A") : Me.MaskFechaDespacho = New MaskedTextBox("00/00/0000")
        Me.TextProveedor = New TextBox : Me.TextBarras = New TextBox : Me.TxCambio = New TextBox : Me.TxNeto = New TextBox : Me.TxTotal = New TextBox : Me.TxLitros = New TextBox : Me.Text1 = New TextBox
        Me.TextNeto_0 = New TextBox : Me.TextNeto_1 = New TextBox : Me.TextNeto_2 = New TextBox : Me.TextNeto_3 = New TextBox : Me.TextNeto_4 = New TextBox : Me.TextNeto_5 = New TextBox
        Me.LbABM = New Label : Me.LbTP = New Label : Me.LbEdicion = New Label : Me.LbObs = New Label : Me.LbIVA = New Label : Me.Lbcuenta = New Label
        Me.Label1 = New Label : Me.Label2 = New Label : Me.Label3 = New Label : Me.Label4 = New Label : Me.Label5 = New Label : Me.Label6 = New Label : Me.Label7 = New Label
        Me.Label8 = New Label : Me.Label9 = New Label : Me.Label10 = New Label : Me.Label11 = New Label : Me.Label12 = New Label : Me.Label13 = New Label : Me.Label14 = New Label
        Me.Label15 = New Label : Me.Label16 = New Label : Me.Label18 = New Label : Me.Label19 = New Label : Me.Label20 = New Label : Me.Label21 = New Label : Me.Label22 = New Label
        Me.Label23 = New Label : Me.Label24 = New Label : Me.Label25 = New Label : Me.Label26 = New Label : Me.Label27 = New Label : Me.Label28 = New Label : Me.Label29 = New Label
        Me.Label30 = New Label : Me.Label31 = New Label : Me.Label32 = New Label : Me.Label33 = New Label : Me.Label34 = New Label : Me.Label35 = New Label
        For Each Mk As MaskedTextBox In New MaskedTextBox() {MaskFecha, MaskCuit, MaskNumero, MaskCAI, MaskVtoCAI, MaskVto, MaskCuotas, MaskGracia, MaskLapso, MaskDifiere, Maskañodesp, MaskDespacho, MaskFinDespacho, MaskFechaDespacho}
            Mk.PromptChar = " "c : Mk.TextMaskFormat = MaskFormat.IncludePromptAndLiterals
        Next
        Me.MaskFecha.Name = "MaskFecha" : Me.MaskCuit.Name = "MaskCuit" : Me.MaskNumero.Name = "MaskNumero"
        ' Mono drops the text format whenever the code changes the number's mask: it is set again on the change.
        AddHandler MaskNumero.TextChanged, Sub() If MaskNumero.TextMaskFormat <> MaskFormat.IncludePromptAndLiterals Then MaskNumero.TextMaskFormat = MaskFormat.IncludePromptAndLiterals
        Me.TextNeto_0.Text = "0.00" : Me.TextNeto_1.Text = "0.00" : Me.TextNeto_2.Text = "0.00" : Me.TextNeto_3.Text = "0.00" : Me.TextNeto_4.Text = "0.00" : Me.TextNeto_5.Text = "0.00"
        Me.TxNeto.Text = "0.00" : Me.TxTotal.Text = "0.00" : Me.TxCambio.Text = "1" : Me.TxLitros.Text = "0.00" : Me.CmStock.Tag = "0" : Me.CmStock.Visible = False
        Me.TxNeto.ReadOnly = True : Me.TxTotal.ReadOnly = True : Me.TextBarras.TabStop = False : Me.Text1.Multiline = True : Me.Text1.Size = New Size(600, 200) : Me.Text1.Location = New Point(8, 8)
        Me.Registra.Text = "Registra" : Me.Cancela.Text = "Cancela" : Me.Command1.Text = "Cuotas" : Me.Command2.Text = "Observaciones" : Me.Command3.Text = "Volver"
        Me.CmStock.Text = "Stock" : Me.CmDetalleNeto.Text = "Detalle neto" : Me.CmDetalleIIBB.Text = "Detalle IIBB" : Me.Button2.Text = "Copia" : Me.Button8.Text = "Imprime"
        Me.OptionCC.Text = "Cuenta corriente" : Me.OptionOP.Text = "Contado" : Me.Frame1.Text = "Pago" : Me.Framevtos.Text = "Vencimientos"
        Dim Y As Integer = 8
        For Each Par As Object() In New Object()() {
            New Object() {Label1, ComboMes, "Período"}, New Object() {Label2, MaskFecha, "Fecha"}, New Object() {Label3, MaskCuit, "CUIT"}, New Object() {Label4, TextProveedor, "Proveedor"},
            New Object() {Label5, CbTC, "Comprobante"}, New Object() {Label6, MaskNumero, "Número"}, New Object() {Label19, MaskCAI, "CAI"}, New Object() {Label20, MaskVtoCAI, "Vto. CAI"},
            New Object() {Label7, CbImp, "Imputación"}, New Object() {Label8, CbSuc, "Sucursal"}, New Object() {Label9, ComboMoneda, "Moneda"}, New Object() {Label10, TxCambio, "Cambio"},
            New Object() {Label11, TextNeto_0, "Neto"}, New Object() {Label12, TxNeto, "Neto $"}, New Object() {Label21, TextNeto_1, "I.V.A."}, New Object() {Label27, TextNeto_2, "Perc. I.V.A."},
            New Object() {Label28, TextNeto_3, "Perc. IIBB"}, New Object() {Label29, TextNeto_4, "Perc. Ganancias"}, New Object() {Label34, TextNeto_5, "Otras perc."}, New Object() {Label18, TxTotal, "Total"}}
            Pone(_SSTab1_TabPage0, Par(0), Par(1), Par(2), 8, Y)
        Next
        Y = 8
        For Each Par As Object() In New Object()() {
            New Object() {Label30, MaskDifiere, "Difiere (días)"}, New Object() {Label33, TxLitros, "Litros"}, New Object() {Label35, TextBarras, "Código de barras"},
            New Object() {Label22, Maskañodesp, "Año despacho"}, New Object() {Label23, CbAduana, "Aduana"}, New Object() {Label24, CbDestinacion, "Destinación"},
            New Object() {Label25, MaskDespacho, "Despacho"}, New Object() {Label26, MaskFinDespacho, "Verificador"}, New Object() {Label31, MaskFechaDespacho, "Fecha despacho"}}
            Pone(_SSTab1_TabPage0, Par(0), Par(1), Par(2), 420, Y)
        Next
        For Each Lb As Label In New Label() {LbABM, LbTP, LbEdicion, LbObs, LbIVA, Lbcuenta, Label32}
            Pone(_SSTab1_TabPage0, Lb, Nothing, "", 420, Y)
        Next
        Me.Frame1.Controls.AddRange(New Control() {OptionCC, OptionOP}) : OptionCC.Location = New Point(8, 18) : OptionOP.Location = New Point(8, 40)
        Me.Frame1.Location = New Point(840, 8) : Me.Frame1.Size = New Size(200, 70)
        Dim Yv As Integer = 18
        For Each Par As Object() In New Object()() {New Object() {Label13, MaskVto, "Vencimiento"}, New Object() {Label14, MaskCuotas, "Cuotas"}, New Object() {Label15, MaskGracia, "Gracia"}, New Object() {Label16, MaskLapso, "Lapso"}}
            Pone(Framevtos, Par(0), Par(1), Par(2), 8, Yv)
        Next
        Me.Framevtos.Controls.Add(Command1) : Command1.Location = New Point(8, Yv) : Me.Framevtos.Location = New Point(840, 90) : Me.Framevtos.Size = New Size(420, Yv + 30)
        Dim Nb As Integer = 0
        For Each Bt As Control In New Control() {Registra, Cancela, Command2, CmStock, CmDetalleNeto, CmDetalleIIBB, Button2, Button8, Image1, Image2}
            Bt.Location = New Point(840 + (Nb Mod 4) * 100, 300 + (Nb \ 4) * 30) : Bt.Size = New Size(95, 26) : Me._SSTab1_TabPage0.Controls.Add(Bt) : Nb += 1
        Next
        Me._SSTab1_TabPage0.Controls.AddRange(New Control() {Frame1, Framevtos})
        Me._SSTab1_TabPage1.Controls.AddRange(New Control() {Text1, Command3}) : Command3.Location = New Point(8, 215)
        Me.SSTab1.TabPages.AddRange(New TabPage() {_SSTab1_TabPage0, _SSTab1_TabPage1}) : Me.SSTab1.Dock = DockStyle.Fill
        Me.Controls.Add(SSTab1)
        Me.ClientSize = New Size(1300, 600) : Me.KeyPreview = True : Me.Name = "ComprasCarga"
        Me.Text = "Registro de comprobante de compra o gasto"
    End Sub

    Private Sub Pone(ByVal Padre As Control, ByVal Lb As Label, ByVal Ctl As Control, ByVal Texto As String, ByVal X As Integer, ByRef Y As Integer)
        Lb.Text = Texto : Lb.Location = New Point(X, Y + 3) : Lb.AutoSize = True : Padre.Controls.Add(Lb)
        If Ctl IsNot Nothing Then Ctl.Location = New Point(X + 130, Y) : Ctl.Width = 260 : Padre.Controls.Add(Ctl)
        Y += 26
    End Sub

    Public WithEvents _SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents ComboMes As System.Windows.Forms.ComboBox
    Public WithEvents LbABM As System.Windows.Forms.Label
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents LbTP As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents LbEdicion As System.Windows.Forms.Label
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents LbObs As System.Windows.Forms.Label
    Public WithEvents MaskVtoCAI As System.Windows.Forms.MaskedTextBox
    Public WithEvents MaskFecha As System.Windows.Forms.MaskedTextBox
    Public WithEvents MaskCuit As System.Windows.Forms.MaskedTextBox
    Public WithEvents MaskNumero As System.Windows.Forms.MaskedTextBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents OptionCC As System.Windows.Forms.RadioButton
    Public WithEvents OptionOP As System.Windows.Forms.RadioButton
    Public WithEvents Image2 As System.Windows.Forms.PictureBox
    Public WithEvents Image1 As System.Windows.Forms.PictureBox
    Public WithEvents TextNeto_4 As System.Windows.Forms.TextBox
    Public WithEvents TextNeto_3 As System.Windows.Forms.TextBox
    Public WithEvents TextNeto_2 As System.Windows.Forms.TextBox
    Public WithEvents TextNeto_1 As System.Windows.Forms.TextBox
    Public WithEvents TextNeto_0 As System.Windows.Forms.TextBox
    Public WithEvents TextProveedor As System.Windows.Forms.TextBox
    Public WithEvents TextBarras As System.Windows.Forms.TextBox
    Public WithEvents TxCambio As System.Windows.Forms.TextBox
    Public WithEvents Registra As System.Windows.Forms.Button
    Public WithEvents Cancela As System.Windows.Forms.Button
    Public WithEvents CbTC As System.Windows.Forms.ComboBox
    Public WithEvents CbImp As System.Windows.Forms.ComboBox
    Public WithEvents CbSuc As System.Windows.Forms.ComboBox
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents CmStock As System.Windows.Forms.Button
    Public WithEvents MaskCAI As System.Windows.Forms.MaskedTextBox
    Public WithEvents ComboMoneda As System.Windows.Forms.ComboBox
    Public WithEvents _SSTab1_TabPage1 As System.Windows.Forms.TabPage
End Class
