<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class PosicionIva
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Command3 As System.Windows.Forms.Button
    Public WithEvents Command4 As System.Windows.Forms.Button
    Public WithEvents Command10 As System.Windows.Forms.Button
    Friend WithEvents Frame4 As System.Windows.Forms.GroupBox
    Friend WithEvents Frame5 As System.Windows.Forms.GroupBox
    Private WithEvents _SSTab1_TabPage2 As System.Windows.Forms.TabPage

    'Diseño perdido: crea los controles declarados, en filas, para que cada uno pueda usarse.
    Private Sub InitializeComponent()
        ToolTip1 = New ToolTip : SSTab1 = New Dotnetrix.Controls.TabControl : OpenFileDialog1 = New OpenFileDialog
        _SSTab1_TabPage0 = New TabPage("Posición") : TabPage1 = New TabPage("Exportaciones") : _SSTab1_TabPage2 = New TabPage("AFIP")
        GroupBox1 = New GroupBox With {.Text = "IVA"} : GroupBox2 = New GroupBox With {.Text = "Ingresos brutos"}
        Frame4 = New GroupBox With {.Text = "SICORE, IIBB y compras"} : Frame5 = New GroupBox With {.Text = "SIRCAR"}
        TextIvaTant = New TextBox With {.Text = Format(0, "Fixed")} : TextIvaDant = New TextBox With {.Text = Format(0, "Fixed")} : TxAlicuotaIB = New TextBox : Label57 = New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical}
        CbSuc = New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList} : CbPV = New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        LbSaldo = New Label : LbSaldoDisp = New Label : LbRetCob = New Label : LbIvaPerc = New Label : LbIvaCF = New Label : LbSaldoTec = New Label : LbIvaDF = New Label
        LbSaldoIB = New Label : LbIBRet = New Label : LbIBPerc = New Label : LbVentas = New Label : Label13 = New Label : Label33 = New Label : Label60 = New Label : Label62 = New Label : Label64 = New Label
        Label14 = New Label With {.Text = "Débito fiscal:"} : Label15 = New Label With {.Text = "Crédito fiscal:"} : Label16 = New Label With {.Text = "Saldo técnico anterior:"} : Label22 = New Label With {.Text = "Saldo técnico:"}
        Label23 = New Label With {.Text = "Percepciones de IVA:"} : Label24 = New Label With {.Text = "Retenciones de IVA:"} : Label26 = New Label With {.Text = "Saldo libre disp. anterior:"} : Label27 = New Label With {.Text = "Saldo de libre disponibilidad:"} : Label28 = New Label With {.Text = "Saldo:"}
        Label58 = New Label With {.Text = "Base imponible:"} : Label59 = New Label With {.Text = "Exportaciones:"} : Label61 = New Label With {.Text = "Bienes de uso:"} : Label63 = New Label With {.Text = "En estudio:"} : Label65 = New Label With {.Text = "No gravado:"}
        Label29 = New Label With {.Text = "Alícuota de IIBB (%):"} : Label30 = New Label With {.Text = "IIBB determinado:"} : Label35 = New Label With {.Text = "Retenciones de IIBB:"} : Label49 = New Label With {.Text = "Percepciones de IIBB:"} : Label19 = New Label With {.Text = "Saldo de IIBB:"}
        Label20 = New Label With {.Text = "Sucursal:"} : Label17 = New Label With {.Text = "Punto de venta:"} : Label18 = New Label
        For Each Importe As Label In {LbSaldo, LbSaldoDisp, LbRetCob, LbIvaPerc, LbIvaCF, LbSaldoTec, LbIvaDF, LbSaldoIB, LbIBRet, LbIBPerc, LbVentas, Label13, Label33, Label60, Label62, Label64}
            Importe.Text = Format(0, "Fixed") : Importe.TextAlign = ContentAlignment.MiddleRight
        Next
        Command1 = New Button With {.Text = "Cerrar"} : Button11 = New Button With {.Text = "Imprimir pantalla"} : Button16 = New Button With {.Text = "Copiar pantalla"}
        BtDetalleIVADF = New Button With {.Text = "Detalle IVA DF"} : BtDetalleIVACF = New Button With {.Text = "Detalle IVA CF"} : Button8 = New Button With {.Text = "IVA compras"} : Button9 = New Button With {.Text = "Subdiario cobros"}
        Button2 = New Button With {.Text = "Ventas por actividad"} : Button10 = New Button With {.Text = "IIBB por actividad"} : Button12 = New Button With {.Text = "Bienes de uso"} : Button13 = New Button With {.Text = "En estudio"}
        Button14 = New Button With {.Text = "Resumen compras"} : Button15 = New Button With {.Text = "Resumen ventas"}
        Command10 = New Button With {.Text = "SICORE"} : Command3 = New Button With {.Text = "Retenciones IIBB"} : Button4 = New Button With {.Text = "Percepciones IIBB"} : Command4 = New Button With {.Text = "Comprobantes compra"}
        CommandExporta2 = New Button With {.Text = "DDJJ retenciones IIBB"} : Button18 = New Button With {.Text = "SIRCAR retenciones"} : Button17 = New Button With {.Text = "SIRCAR percepciones"}
        BtnConsultar = New Button With {.Text = "Comprobantes en línea"} : Button1 = New Button With {.Text = "Importar zip en línea"} : BtnFacturar = New Button With {.Text = "Facturar en AFIP"}
        BtnConsultarR = New Button With {.Text = "Mis comprobantes recibidos"} : Button5 = New Button With {.Text = "Importar zip recibidos"} : BtnConsultarE = New Button With {.Text = "Mis comprobantes emitidos"} : Button3 = New Button With {.Text = "Importar zip emitidos"}
        BtParámetrosImpoC = New Button With {.Text = "Parámetros compras"} : BtParámetrosImpoV = New Button With {.Text = "Parámetros ventas"}

        GroupBox1.SetBounds(4, 4, 760, Ubica(GroupBox1, 20, Label14, LbIvaDF, Label15, LbIvaCF, Label16, TextIvaTant, Label22, LbSaldoTec, Label23, LbIvaPerc, Label24, LbRetCob, Label26, TextIvaDant, Label27, LbSaldoDisp, Label28, LbSaldo, BtDetalleIVADF, BtDetalleIVACF, Button8, Button9))
        GroupBox2.SetBounds(4, GroupBox1.Bottom + 4, 760, Ubica(GroupBox2, 20, Label58, LbVentas, Label59, Label33, Label61, Label60, Label63, Label62, Label65, Label64, Label29, TxAlicuotaIB, Label30, Label13, Label35, LbIBRet, Label49, LbIBPerc, Label19, LbSaldoIB, Button2, Button10, Button12, Button13, Button14, Button15))
        _SSTab1_TabPage0.Controls.AddRange(New Control() {GroupBox1, GroupBox2})
        Frame4.SetBounds(4, 40, 760, Ubica(Frame4, 20, Command10, Command3, Button4, Command4))
        Frame5.SetBounds(4, Frame4.Bottom + 4, 760, Ubica(Frame5, 20, CommandExporta2, Button18, Button17))
        Ubica(TabPage1, 8, Label20, CbSuc) : TabPage1.Controls.AddRange(New Control() {Frame4, Frame5})
        Label57.SetBounds(8, Ubica(_SSTab1_TabPage2, 8, Label17, CbPV, BtnConsultar, Button1, BtnFacturar, BtnConsultarR, Button5, BtnConsultarE, Button3, BtParámetrosImpoC, BtParámetrosImpoV, Label18), 740, 200)
        _SSTab1_TabPage2.Controls.Add(Label57)
        SSTab1.TabPages.AddRange(New TabPage() {_SSTab1_TabPage0, TabPage1, _SSTab1_TabPage2})
        SSTab1.SetBounds(0, 0, 780, 500)
        Me.Controls.Add(SSTab1) : Ubica(Me, 510, Command1, Button11, Button16)
        Me.ClientSize = New Size(780, 545) : Me.KeyPreview = True : Me.StartPosition = FormStartPosition.CenterParent : Me.Name = "PosicionIva" : Me.Text = "Posición de impuestos"
        For Each Campo In GetType(PosicionIva).GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) ' cada control lleva el nombre de su campo
            If TypeOf Campo.GetValue(Me) Is Control AndAlso Campo.Name.StartsWith("_") AndAlso CType(Campo.GetValue(Me), Control).Name = "" Then CType(Campo.GetValue(Me), Control).Name = Campo.Name.Substring(1)
        Next
    End Sub

    'Pone los controles en filas de cuatro dentro de Padre, desde Y; devuelve la altura ocupada.
    Private Function Ubica(ByVal Padre As Control, ByVal Y As Integer, ByVal ParamArray Hijos() As Control) As Integer
        For i As Integer = 0 To Hijos.Length - 1
            Hijos(i).SetBounds(8 + (i Mod 4) * 188, Y + (i \ 4) * 30, 180, 26)
            Padre.Controls.Add(Hijos(i))
        Next
        Return Y + ((Hijos.Length + 3) \ 4) * 30 + 4
    End Function
End Class
