Partial Class ZInfoVentas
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

    ' Plain layout: tab 0 quotes, 1 delivery notes, 2 voucher, 3 receipts, 4 values; each tab's grids
    ' stacked. Grids filled by query take the columns in the order of their query; DGVC2 and DGVPr2
    ' are bound by name (ProcesaCo, ProcesaPr).
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        ToolTip1 = New ToolTip(components)
        SSResumen = New Dotnetrix.Controls.TabControl
        _SSResumen_TabPage0 = New TabPage("Presupuesto") : _SSResumen_TabPage1 = New TabPage("Remitos") : _SSResumen_TabPage2 = New TabPage("Comprobante")
        _SSResumen_TabPage3 = New TabPage("Cobranzas") : _SSResumen_TabPage4 = New TabPage("Valores")
        For Each N As String In {"Label1", "Label2", "Label3", "Label4", "Label5", "Label6", "Label7", "Label8", "Label9", "Label10", "Label11", "Label12", "Label13", "Label14", "Label15", "Label16", "Label17", "Label18", "LbMoneda"}
            CallByName(Me, N, CallType.Let, New Label With {.Name = N, .AutoSize = True})
        Next
        Frame1 = New GroupBox With {.Text = "Cliente", .Height = 50} : CommandAnticipos = New Button With {.Text = "Anticipos", .Location = New Point(8, 16)}
        Frame1.Controls.Add(CommandAnticipos)
        Button1 = New Button With {.Text = "Copia", .Dock = DockStyle.Bottom} : BtProveedor = New Button With {.Text = "Cliente", .Dock = DockStyle.Bottom}
        Info = New Button With {.Text = "Cuenta del cliente", .Dock = DockStyle.Bottom} : CmEstadística = New Button With {.Text = "Estadísticas", .Dock = DockStyle.Bottom}
        Command2 = New Button With {.Text = "Salir", .Dock = DockStyle.Bottom}
        TxObsPago = New TextBox With {.Multiline = True, .ReadOnly = True, .Height = 40} : Label18.Text = "Observaciones"
        Label1.Text = "Imputación:" : Label2.Text = "Sucursal:" : Label6.Text = "Vendedor:" : Label8.Text = "Moneda:" : Label17.Text = "Moneda:"
        ContextMenuStrip1 = New ContextMenuStrip(components) : CopiarTSM = New ToolStripMenuItem("Copiar") : CortarTSM = New ToolStripMenuItem("Cortar") : PegarTSM = New ToolStripMenuItem("Pegar")
        ToolStripMenuItem1 = New ToolStripSeparator : EliminarFilaTSM = New ToolStripMenuItem("Eliminar fila")
        ContextMenuStrip1.Items.AddRange(New ToolStripItem() {CopiarTSM, CortarTSM, PegarTSM, ToolStripMenuItem1, EliminarFilaTSM})
        DGVPr1 = Grilla("DGVPr1", "Dia|dia", "Proveedor|proveedor", "Numero|numero", "Imputacion|imputacion", "Sucursal|sucursal", "Vende|vende", "Neto|neto", "Iva|iva_ri", "Ivaperc|iva_perc",
                        "IBperc|ib_perc", "GcPerc|gcia_perc", "OtrosPerc|otros_perc", "Bruto|bruto", "Cuit|cuit", "Status|status", "Nombrecuenta|nombrecuenta", "Nombresucursal|nombresucursal", "Nombrevende|nombrevende", "Nombremoneda|nombremoneda")
        DGVPr2 = Grilla("DGVPr2", "Cantidad|cantidad", "Codigo|codigo", "Nombre|detalle", "Importe|unitario", "IvaPorc|iva", "Neto|importe", "IvaMonto|montoiva", "Montototal|montototal", "Fecha|fecha")
        DGVR1 = Grilla("DGVR1", "Numero|numero", "Fecha|fecha", "Arts|arts", "CUIT|cuit", "Tipocompr|tipo_compr", "Nrofact|nrofact", "Fechafact|fechafact", "Proveedor|proveedor")
        DGVR2 = Grilla("DGVR2", "Cantidad|cantidad", "Codigo|codigo", "Nombre|detalle", "Importe|importe", "Total|total", "Depósito|depósito")
        DGVIva = Grilla("DGVIva", "Dia|dia", "Proveedor|proveedor", "TipoCompr|tipo_compr", "Numero|numero", "Neto|neto", "IvaRI|iva_ri", "Bruto|bruto", "CUIT|cuit", "Nombrecuenta|nombrecuenta",
                        "NombreSucursal|nombresucursal", "NombreVende|nombrevende", "NombreMoneda|nombremoneda")
        DGVC2 = Grilla("DGVC2", "Cantidad|cantidad", "Codigo|codigo", "Nombre|detalle", "Unitario|unitario", "Iva|iva", "Importe|importe", "Montoiva|montoiva", "Montototal|montototal", "Fecha|fecha")
        DGVPagos = Grilla("DGVPagos", "Num_op|num_op", "Fecha_pago|fecha_pago", "Provee|proveedor", "Nombre|nombre", "Cheque|cheque", "Cobra|cobra", "Importe|importe", "RetIva|iva", "RetGcias|gcias",
                          "RetIB|ibrutos", "Retsijp|sijp", "Total|pagos", "Tipo|tipo_compr", "Op|numero", "CUIT|cuit", "ME|me", "ObsPago|obspago")
        DGVP2 = Grilla("DGVP2", "Dia|dia", "Tipocompr|tipo_compr", "Numero|numero", "Pagos|pagos", "CUIT|cuit", "Proveedor|proveedor")
        DGV90 = Grilla("DGV90", "modulo|modulo", "dia|dia", "vto|vto", "valor|valor", "detalle|detalle", "plaza|plaza", "endosante|endosante", "titular|titular", "endosable|endosable", "ingreso|ingreso", "baja|baja", "OP|op", "OBS1|obs1")
        DGVCobra = DGVPagos.Columns("DGVPagosCobra")
        For Each G As DataGridView In {DGVPr1, DGVPr2, DGVR1, DGVR2, DGVIva, DGVC2, DGVPagos, DGVP2, DGV90}
            For Each C As DataGridViewColumn In G.Columns
                Dim F = Me.GetType().GetField("_" & C.Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.IgnoreCase)
                If F IsNot Nothing Then F.SetValue(Me, C)
            Next
        Next
        Apila(_SSResumen_TabPage0, DGVPr1, DGVPr2, Label13, Label16, Label17, Label9)
        Apila(_SSResumen_TabPage1, DGVR1, DGVR2)
        DGVIva.Height = 150 : Apila(_SSResumen_TabPage2, DGVIva, DGVC2, Label1, Label3, Label2, Label4, Label6, Label5, Label8, LbMoneda)
        Apila(_SSResumen_TabPage3, DGVPagos, DGVP2, Label18, TxObsPago, Frame1, Label7, Label11, Label10, Label12, Label14, Label15)
        Apila(_SSResumen_TabPage4, DGV90)
        SSResumen.TabPages.AddRange(New TabPage() {_SSResumen_TabPage0, _SSResumen_TabPage1, _SSResumen_TabPage2, _SSResumen_TabPage3, _SSResumen_TabPage4})
        SSResumen.Dock = DockStyle.Fill
        Controls.AddRange(New Control() {SSResumen, Info, CmEstadística, BtProveedor, Button1, Command2})
        ClientSize = New Size(1000, 700) : KeyPreview = True : Name = "ZInfoVentas" : Text = "Información de ventas y cobranzas"
    End Sub

    ' A read-only grid with one column per "Suffix|field": named grid name + suffix, bound to field.
    Private Function Grilla(ByVal Nombre As String, ByVal ParamArray Columnas() As String) As DataGridView
        Dim G As New DataGridView With {.Name = Nombre, .ReadOnly = True, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .Height = 200, .ContextMenuStrip = ContextMenuStrip1}
        For Each C As String In Columnas
            G.Columns.Add(New DataGridViewTextBoxColumn With {.Name = Nombre & Split(C, "|")(0), .DataPropertyName = Split(C, "|")(1), .HeaderText = Split(C, "|")(1)})
        Next
        Return G
    End Function

    Private Sub Apila(ByVal Pagina As TabPage, ByVal ParamArray Controles() As Control)
        Dim Y As Integer = 4
        For Each C As Control In Controles
            C.Location = New Point(4, Y) : If TypeOf C Is DataGridView Or TypeOf C Is TextBox Then C.Width = 980
            Pagina.Controls.Add(C)
            Y += C.Height + 4
        Next
    End Sub

End Class
