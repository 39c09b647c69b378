Friend Partial Class ZVentascarga
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        Mdb = New DAO.DBEngineClass()
        AutoCompleteDetalle = New System.Windows.Forms.AutoCompleteStringCollection()
        AutoCompleteArticulo = New System.Windows.Forms.AutoCompleteStringCollection()

        'Llamada necesaria para el diseñador.
        InitializeComponent()

    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Public WithEvents LbObs As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents LbMoneda As System.Windows.Forms.Label
    Public WithEvents LbEdicion As System.Windows.Forms.Label
    Public WithEvents LbABM As System.Windows.Forms.Label
    Public WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents LbVto As System.Windows.Forms.Label
    Public WithEvents LbTP As System.Windows.Forms.Label
    Public WithEvents Label33 As System.Windows.Forms.Label
    Public WithEvents Agrega As System.Windows.Forms.Button
    Public WithEvents Registra As System.Windows.Forms.Button
    Public WithEvents Cancela As System.Windows.Forms.Button
    Public WithEvents CbTC As System.Windows.Forms.ComboBox
    Public WithEvents Check1 As System.Windows.Forms.CheckBox
    Public WithEvents ComboIva As System.Windows.Forms.ComboBox
    Public WithEvents OptionCC As System.Windows.Forms.RadioButton
    Public WithEvents OptionOP As System.Windows.Forms.RadioButton
    Public WithEvents Image2 As System.Windows.Forms.PictureBox
    Public WithEvents Image1 As System.Windows.Forms.PictureBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents TextIBPerc As System.Windows.Forms.TextBox
    Public WithEvents TextIvaPerc As System.Windows.Forms.TextBox
    Public WithEvents TextIva_RI As System.Windows.Forms.TextBox
    Public WithEvents TextNeto As System.Windows.Forms.TextBox
    Public WithEvents CbVen As System.Windows.Forms.ComboBox
    Public WithEvents CmIr As System.Windows.Forms.Button
    Public WithEvents CbPresup As System.Windows.Forms.ComboBox
    Public WithEvents ComboMes As System.Windows.Forms.ComboBox
    Public WithEvents MaskCuit As System.Windows.Forms.MaskedTextBox
    Public WithEvents TextProveedor As System.Windows.Forms.TextBox
    Public WithEvents CbPV As System.Windows.Forms.ComboBox
    Public WithEvents MaskNumero As System.Windows.Forms.MaskedTextBox
    Public WithEvents CbImp As System.Windows.Forms.ComboBox
    Public WithEvents CbSuc As System.Windows.Forms.ComboBox
    Public WithEvents MaskFecha As System.Windows.Forms.MaskedTextBox
    Public WithEvents TxCAE As System.Windows.Forms.TextBox
    Public WithEvents TxVtoCAE As System.Windows.Forms.TextBox
    Public WithEvents Command6 As System.Windows.Forms.Button
    Public WithEvents _SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents TextBarras As System.Windows.Forms.TextBox
    Public WithEvents CbLista As System.Windows.Forms.ComboBox
    Public WithEvents TxDescOp As System.Windows.Forms.TextBox

    Private components As System.ComponentModel.IContainer

    'Diseño mínimo: crea los controles declarados y los ubica en filas dentro de su contenedor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        ToolTip1 = New ToolTip(components)
        SSTab1 = New Dotnetrix.Controls.TabControl : _SSTab1_TabPage0 = New TabPage : _SSTab1_TabPage1 = New TabPage
        Frame1 = New GroupBox : Framevtos = New GroupBox : FrameDesc = New Panel
        MaskFecha = New MaskedTextBox("00/00/0000") : MaskCuit = New MaskedTextBox("00-00000000-0") : MaskNumero = New MaskedTextBox("00000000")
        MaskCuotas = New MaskedTextBox("990") : MaskGracia = New MaskedTextBox("990") : MaskLapso = New MaskedTextBox("990") : MaskVto = New MaskedTextBox("00/00/0000")
        For Each m As MaskedTextBox In {MaskFecha, MaskCuit, MaskNumero, MaskCuotas, MaskGracia, MaskLapso, MaskVto}
            m.PromptChar = " "c
        Next
        MaskCuit.TextMaskFormat = MaskFormat.IncludePromptAndLiterals : MaskNumero.TextMaskFormat = MaskFormat.IncludePromptAndLiterals
        CbTC = New ComboBox : CbPV = New ComboBox : CbImp = New ComboBox : CbSuc = New ComboBox : CbVen = New ComboBox : CbPresup = New ComboBox
        ComboMes = New ComboBox : ComboIva = New ComboBox : CbLista = New ComboBox : CbMoneda = New ComboBox : CbDepósito = New ComboBox
        TextProveedor = New TextBox : TextNeto = New TextBox : TextIva_RI = New TextBox : TextIvaPerc = New TextBox : TextIBPerc = New TextBox
        TextGcPerc = New TextBox : TextOtrosPerc = New TextBox : TxTotal = New TextBox : TxCAE = New TextBox : TxVtoCAE = New TextBox
        TextBarras = New TextBox : TxDescOp = New TextBox : TxCambio = New TextBox : LabelTotal = New TextBox : LbTotalIva = New TextBox : LbTotalDetalle = New TextBox
        Check1 = New CheckBox : ChDesc = New CheckBox : OptionCC = New RadioButton : OptionOP = New RadioButton
        Agrega = New Button : Registra = New Button : RegistraE = New Button : Cancela = New Button : CmIr = New Button : Command6 = New Button : Command4 = New Button
        Command2 = New Button : CmVuelve = New Button : Button1 = New Button : BtPercIB = New Button : CmPxUSS = New Button : Button8 = New Button : Button2 = New Button
        Image1 = New PictureBox : Image2 = New PictureBox : List1 = New ListBox : DGV = New DataGridView
        LbObs = New Label : LbMoneda = New Label : LbEdicion = New Label : LbABM = New Label : LbVto = New Label : LbTP = New Label : LbDescCl = New Label
        LbPercIB = New Label : LbCiclo = New Label : Label1 = New Label : Label2 = New Label : Label3 = New Label : Label4 = New Label : Label5 = New Label
        Label6 = New Label : Label7 = New Label : Label8 = New Label : Label9 = New Label : Label10 = New Label : Label11 = New Label : Label12 = New Label
        Label13 = New Label : Label14 = New Label : Label15 = New Label : Label16 = New Label : Label17 = New Label : Label18 = New Label : Label19 = New Label
        Label21 = New Label : Label22 = New Label : Label23 = New Label : Label24 = New Label : Label25 = New Label : Label27 = New Label : Label28 = New Label
        Label29 = New Label : Label30 = New Label : Label31 = New Label : Label32 = New Label : Label33 = New Label : Label34 = New Label : Label35 = New Label
        Label36 = New Label : Label37 = New Label
        ContextMenuStrip1 = New ContextMenuStrip(components) : CopiarTSM = New ToolStripMenuItem("Copiar") : CortarTSM = New ToolStripMenuItem("Cortar")
        PegarTSM = New ToolStripMenuItem("Pegar") : ToolStripMenuItem1 = New ToolStripSeparator : EliminarFilaTSM = New ToolStripMenuItem("Eliminar fila")
        ContextMenuStrip1.Items.AddRange(New ToolStripItem() {CopiarTSM, CortarTSM, PegarTSM, ToolStripMenuItem1, EliminarFilaTSM})
        DGVCantidad = New DataGridViewTextBoxColumn : DGVLista = New DataGridViewButtonColumn : DGVCodigo = New DataGridViewTextBoxColumn
        DGVDetalle = New DataGridViewTextBoxColumn : DGVUnitario = New DataGridViewTextBoxColumn : DGVIva = New DataGridViewComboBoxColumn
        DGVRemito = New DataGridViewTextBoxColumn : DGVImporte = New DataGridViewTextBoxColumn : DGVMontoIva = New DataGridViewTextBoxColumn
        DGVMontoTotal = New DataGridViewTextBoxColumn : DGVOrden = New DataGridViewTextBoxColumn : DGVDepósito = New DataGridViewTextBoxColumn : DGVIncompleta = New DataGridViewTextBoxColumn
        Dim Columnas() As DataGridViewColumn = {DGVCantidad, DGVLista, DGVCodigo, DGVDetalle, DGVUnitario, DGVIva, DGVRemito, DGVImporte, DGVMontoIva, DGVMontoTotal, DGVOrden, DGVDepósito, DGVIncompleta}
        Dim Campos() As String = {"cantidad", "", "codigo", "detalle", "unitario", "iva", "remito", "importe", "montoiva", "montototal", "orden", "depósito", ""}
        Dim Títulos() As String = {"Cantidad", "Lista", "Código", "Detalle", "Unitario", "IVA %", "Remito", "Importe", "IVA", "Total", "Orden", "Depósito", ""}
        For c As Integer = 0 To Columnas.Length - 1
            Columnas(c).Name = "DGV" & Choose(c + 1, "Cantidad", "Lista", "Codigo", "Detalle", "Unitario", "Iva", "Remito", "Importe", "MontoIva", "MontoTotal", "Orden", "Depósito", "Incompleta")
            Columnas(c).DataPropertyName = Campos(c) : Columnas(c).HeaderText = Títulos(c)
        Next
        DGVOrden.Visible = False : DGVIncompleta.Visible = False : DGVLista.Width = 40 : DGVDetalle.Width = 220
        DGVCantidad.Width = 55 : DGVCodigo.Width = 80 : DGVUnitario.Width = 65 : DGVIva.Width = 55 : DGVRemito.Width = 60 : DGVImporte.Width = 65 : DGVMontoIva.Width = 55 : DGVMontoTotal.Width = 65 : DGVDepósito.Width = 50 ' the Detalle tab fills the grid with DGVDetalle
        DGVRemito.ReadOnly = True : DGVImporte.ReadOnly = True : DGVMontoIva.ReadOnly = True : DGVMontoTotal.ReadOnly = True
        DGV.Columns.AddRange(Columnas) : DGV.ContextMenuStrip = ContextMenuStrip1 : DGV.Size = New Size(770, 260)
        For Each o As Control In {LabelTotal, LbTotalIva, LbTotalDetalle, TxTotal}
            o.TabStop = False : CType(o, TextBox).ReadOnly = True
        Next
        CbPresup.DropDownStyle = ComboBoxStyle.DropDownList
        CbPresup.Items.AddRange(New Object() {"0- No aprobado", "1- Aprobado sin cambios", "2- Aprobado en más", "3- Aprobado en menos"})
        TextProveedor.Width = 260 : CbTC.Width = 220 : CbPV.Width = 220 : CbImp.Width = 180 : CbSuc.Width = 180 : CbVen.Width = 180 : ComboMes.Width = 160
        ComboIva.Width = 200 : CbLista.Width = 220 : CbMoneda.Width = 150 : CbDepósito.Width = 150 : List1.Size = New Size(190, 80) : List1.SelectionMode = SelectionMode.MultiSimple
        LbObs.Width = 300 : LbMoneda.Width = 500 : LbVto.Width = 140
        Agrega.Text = "Agregar" : Registra.Text = "Registrar" : RegistraE.Text = "Registrar y solicitar CAE" : RegistraE.Width = 160 : Cancela.Text = "Cancelar"
        CmIr.Text = "Detalle >>" : Command6.Text = "Cliente..." : Command4.Text = "Calcular Neto" : Command4.Width = 100 : Command2.Text = "Cuotas..." : CmVuelve.Text = "<< Volver"
        Button1.Text = "Salir" : BtPercIB.Text = "Perc. IB" : CmPxUSS.Text = "U$S" : Button8.Text = "Imprimir" : Button2.Text = "Copiar"
        Check1.Text = "Anulado" : ChDesc.Text = "Descuento al pie" : ChDesc.Width = 130 : OptionCC.Text = "Cuenta corriente" : OptionOP.Text = "Contado" : OptionCC.Width = 130
        Label3.Text = "Fecha:" : Label27.Text = "Período:" : Label23.Text = "Número:" : Label13.Text = "Vencimiento:" : Label14.Text = "Cuotas:" : Label15.Text = "Gracia:" : Label16.Text = "Lapso:"
        Label2.Text = "Cliente:" : Label4.Text = "Comprobante:" : Label5.Text = "Punto de venta:" : Label31.Text = "Presupuesto:" : Label6.Text = "CAE y vto.:" : Label7.Text = "Imputación:" : Label8.Text = "Sucursal:"
        Label9.Text = "Vendedor:" : Label10.Text = "Alícuota IVA:" : Label11.Text = "Neto:" : Label12.Text = "IVA:" : Label17.Text = "Perc. IVA:" : Label18.Text = "Perc. IIBB:" : Label19.Text = "Perc. Ganancias:"
        Label22.Text = "Otras perc.:" : Label24.Text = "Total:" : Label36.Text = "Descuento %:" : Label28.Text = "Desc. cliente %:" : Label32.Text = "Totales:" : Label34.Text = "Lista de precios:" : Label35.Text = "Depósito:"
        For Each l As Label In {Label1, Label2, Label3, Label4, Label5, Label6, Label7, Label8, Label9, Label10, Label11, Label12, Label13, Label14, Label15, Label16, Label17, Label18, Label19,
                                Label21, Label22, Label23, Label24, Label25, Label27, Label28, Label29, Label30, Label31, Label32, Label33, Label34, Label35, Label36, Label37, LbTP, LbDescCl, LbPercIB, LbCiclo, LbABM, LbEdicion}
            l.AutoSize = True
        Next
        LbABM.Visible = False : LbEdicion.Visible = False : LbCiclo.Visible = False : Agrega.Visible = False : RegistraE.Visible = False : Command6.Visible = False
        BtPercIB.Visible = False : LbMoneda.Visible = False : Framevtos.Visible = False : CbPresup.Visible = False : Label31.Visible = False : Image1.Visible = False : Image2.Visible = False
        Ubica(Frame1, OptionCC, OptionOP) : Frame1.Size = New Size(280, 50)
        Ubica(Framevtos, Label14, MaskCuotas, Label15, MaskGracia, Label16, MaskLapso, Label13, MaskVto, Command2, Label21) : Framevtos.Size = New Size(770, 50)
        Ubica(FrameDesc, Label36, TxDescOp, ChDesc, Label28, LbDescCl) : FrameDesc.Size = New Size(450, 30)
        Ubica(_SSTab1_TabPage0, Label3, MaskFecha, Label27, ComboMes, Check1, Label1, Image1, Image2)
        Ubica(_SSTab1_TabPage0, Label2, MaskCuit, TextProveedor, Command6, BtPercIB, LbPercIB, LbTP)
        Ubica(_SSTab1_TabPage0, Label4, CbTC, Label5, CbPV, LbVto)
        Ubica(_SSTab1_TabPage0, Label23, MaskNumero, Label31, CbPresup, Label6, TxCAE, TxVtoCAE, LbObs)
        Ubica(_SSTab1_TabPage0, Label7, CbImp, Label8, CbSuc, Label9, CbVen)
        Ubica(_SSTab1_TabPage0, Label10, ComboIva, Command4, CmIr, LbMoneda)
        Ubica(_SSTab1_TabPage0, Label11, TextNeto, Label12, TextIva_RI, Label17, TextIvaPerc, Label18, TextIBPerc)
        Ubica(_SSTab1_TabPage0, Label19, TextGcPerc, Label22, TextOtrosPerc, Label24, TxTotal, Label25)
        Ubica(_SSTab1_TabPage0, Frame1, Label29, Label30, Label33)
        Ubica(_SSTab1_TabPage0, Framevtos)
        Ubica(_SSTab1_TabPage0, Registra, RegistraE, Agrega, Cancela, Button1, Button2, Button8, CmPxUSS, Label37)
        Ubica(_SSTab1_TabPage1, DGV)
        Ubica(_SSTab1_TabPage1, Label32, LbTotalDetalle, LbTotalIva, LabelTotal)
        Ubica(_SSTab1_TabPage1, CmVuelve) ' a row of its own: AjustaTx aligns it under the net total
        Ubica(_SSTab1_TabPage1, FrameDesc, Label34, CbLista)
        Ubica(_SSTab1_TabPage1, Label35, CbDepósito, CbMoneda, TxCambio, TextBarras, List1)
        _SSTab1_TabPage0.Text = "Comprobante" : _SSTab1_TabPage1.Text = "Detalle"
        SSTab1.TabPages.AddRange(New TabPage() {_SSTab1_TabPage0, _SSTab1_TabPage1}) : SSTab1.Dock = DockStyle.Fill
        Controls.Add(SSTab1)
        ClientSize = New Size(800, 520) : KeyPreview = True : StartPosition = FormStartPosition.CenterScreen
        Name = "ZVentascarga" : Text = "Registro de comprobantes de ventas o ingresos"
    End Sub

    'Agrega los controles al contenedor en una fila nueva, uno a continuación del otro.
    Private Sub Ubica(ByVal Contenedor As Control, ByVal ParamArray Ctls() As Control)
        Dim x As Integer = 5, y As Integer = 15
        For Each c As Control In Contenedor.Controls
            y = Math.Max(y, c.Bottom + 5)
        Next
        For Each c As Control In Ctls
            c.Location = New Point(x, y)
            Contenedor.Controls.Add(c)
            x += c.Width + 5
        Next
    End Sub
End Class
