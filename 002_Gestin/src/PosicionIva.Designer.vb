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
        Label14 = New Label : Label15 = New Label : Label16 = New Label : Label17 = New Label : Label18 = New Label : Label19 = New Label : Label20 = New Label : Label22 = New Label : Label23 = New Label : Label24 = New Label
        Label26 = New Label : Label27 = New Label : Label28 = New Label : Label29 = New Label : Label30 = New Label : Label35 = New Label : Label49 = New Label : Label58 = New Label : Label59 = New Label : Label61 = New Label
        Label63 = New Label : Label65 = New Label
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

        GroupBox1.SetBounds(4, 4, 760, Ubica(GroupBox1, 20, LbIvaDF, BtDetalleIVADF, LbIvaCF, BtDetalleIVACF, TextIvaTant, LbSaldoTec, LbIvaPerc, LbRetCob, TextIvaDant, LbSaldoDisp, LbSaldo, Button8, Button9, Label14, Label15, Label16))
        GroupBox2.SetBounds(4, GroupBox1.Bottom + 4, 760, Ubica(GroupBox2, 20, LbVentas, Label33, Label60, Label62, Label64, TxAlicuotaIB, Label13, LbIBRet, LbIBPerc, LbSaldoIB, Button2, Button10, Button12, Button13, Button14, Button15, Label58, Label59, Label61, Label63, Label65))
        _SSTab1_TabPage0.Controls.AddRange(New Control() {GroupBox1, GroupBox2})
        Frame4.SetBounds(4, 40, 760, Ubica(Frame4, 20, Command10, Command3, Button4, Command4, Label49, Label22, Label23, Label24))
        Frame5.SetBounds(4, Frame4.Bottom + 4, 760, Ubica(Frame5, 20, CommandExporta2, Button18, Button17, Label26, Label27, Label28, Label29, Label30, Label35))
        Ubica(TabPage1, 8, CbSuc) : TabPage1.Controls.AddRange(New Control() {Frame4, Frame5})
        Label57.SetBounds(8, Ubica(_SSTab1_TabPage2, 8, CbPV, BtnConsultar, Button1, BtnFacturar, BtnConsultarR, Button5, BtnConsultarE, Button3, BtParámetrosImpoC, BtParámetrosImpoV, Label17, Label18, Label19, Label20), 740, 200)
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
