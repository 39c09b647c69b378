Partial Class InfoCompras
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

    ' Plain layout: tab 0 delivery notes, 1 voucher, 2 payments, 3 values; each tab's grids stacked,
    ' with the columns in the order of the queries that fill them.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New ToolTip(Me.components)
        Me.SSResumen = New Dotnetrix.Controls.TabControl
        Me._SSResumen_TabPage0 = New TabPage("Remitos") : Me._SSResumen_TabPage1 = New TabPage("Comprobante") : Me._SSResumen_TabPage2 = New TabPage("Pagos") : Me._SSResumen_TabPage3 = New TabPage("Valores")
        Me.Label1 = New Label With {.Text = "Imputación:"} : Me.Label2 = New Label With {.Text = "Sucursal:"} : Me.Label3 = New Label : Me.Label4 = New Label : Me.Label5 = New Label : Me.Label6 = New Label : Me.Label7 = New Label
        Me.Label8 = New Label : Me.Label9 = New Label : Me.Label10 = New Label : Me.Label11 = New Label : Me.LbMoneda = New Label
        Me.Frame1 = New GroupBox : Me.CommandAnticipos = New Button : Me.Button1 = New Button : Me.BtProveedor = New Button : Me.Tx5 = New TextBox : Me.TxObsPago = New TextBox
        Me.ContextMenuStrip1 = New ContextMenuStrip(Me.components) : Me.CopiarTSM = New ToolStripMenuItem("Copiar") : Me.CortarTSM = New ToolStripMenuItem("Cortar") : Me.PegarTSM = New ToolStripMenuItem("Pegar")
        Me.ToolStripMenuItem1 = New ToolStripSeparator : Me.EliminarFilaTSM = New ToolStripMenuItem("Eliminar fila")
        Me.ContextMenuStrip1.Items.AddRange(New ToolStripItem() {CopiarTSM, CortarTSM, PegarTSM, ToolStripMenuItem1, EliminarFilaTSM})
        Me.DGV88modulo = New DataGridViewTextBoxColumn With {.Name = "DGV88modulo", .DataPropertyName = "modulo", .HeaderText = "modulo"} : Me.DGV88dia = New DataGridViewTextBoxColumn With {.Name = "DGV88dia", .DataPropertyName = "dia", .HeaderText = "dia"}
        Me.DGV88vto = New DataGridViewTextBoxColumn With {.Name = "DGV88vto", .DataPropertyName = "vto", .HeaderText = "vto"} : Me.DGV88valor = New DataGridViewTextBoxColumn With {.Name = "DGV88valor", .DataPropertyName = "valor", .HeaderText = "valor"}
        Me.DGV88detalle = New DataGridViewTextBoxColumn With {.Name = "DGV88detalle", .DataPropertyName = "detalle", .HeaderText = "detalle"} : Me.DGV88garante = New DataGridViewTextBoxColumn With {.Name = "DGV88garante", .DataPropertyName = "garante", .HeaderText = "garante"}
        Me.DGV88ingreso = New DataGridViewTextBoxColumn With {.Name = "DGV88ingreso", .DataPropertyName = "ingreso", .HeaderText = "ingreso"} : Me.DGV88baja = New DataGridViewTextBoxColumn With {.Name = "DGV88baja", .DataPropertyName = "baja", .HeaderText = "baja"}
        Me.OBS1 = New DataGridViewTextBoxColumn With {.Name = "OBS1", .DataPropertyName = "obs1", .HeaderText = "obs1"} : Me.DGV89modulo = New DataGridViewTextBoxColumn With {.Name = "DGV89modulo", .DataPropertyName = "modulo", .HeaderText = "modulo"}
        Me.DGV89dia = New DataGridViewTextBoxColumn With {.Name = "DGV89dia", .DataPropertyName = "dia", .HeaderText = "dia"} : Me.DGV89vto = New DataGridViewTextBoxColumn With {.Name = "DGV89vto", .DataPropertyName = "vto", .HeaderText = "vto"}
        Me.DGV89banco = New DataGridViewTextBoxColumn With {.Name = "DGV89banco", .DataPropertyName = "banco", .HeaderText = "banco"} : Me.DGV89valor = New DataGridViewTextBoxColumn With {.Name = "DGV89valor", .DataPropertyName = "valor", .HeaderText = "valor"}
        Me.DGV89detalle = New DataGridViewTextBoxColumn With {.Name = "DGV89detalle", .DataPropertyName = "detalle", .HeaderText = "detalle"} : Me.DGV89ingreso = New DataGridViewTextBoxColumn With {.Name = "DGV89ingreso", .DataPropertyName = "ingreso", .HeaderText = "ingreso"}
        Me.DGV89OBS1 = New DataGridViewTextBoxColumn With {.Name = "DGV89OBS1", .DataPropertyName = "obs1", .HeaderText = "obs1"} : Me.DGVC2Cantidad = New DataGridViewTextBoxColumn With {.Name = "DGVC2Cantidad", .DataPropertyName = "cantidad", .HeaderText = "cantidad"}
        Me.DGVC2Codigo = New DataGridViewTextBoxColumn With {.Name = "DGVC2Codigo", .DataPropertyName = "codigo", .HeaderText = "codigo"} : Me.DGVC2Nombre = New DataGridViewTextBoxColumn With {.Name = "DGVC2Nombre", .DataPropertyName = "nombre", .HeaderText = "nombre"}
        Me.DGVC2Remito = New DataGridViewTextBoxColumn With {.Name = "DGVC2Remito", .DataPropertyName = "remito", .HeaderText = "remito"} : Me.DGVC2Importe = New DataGridViewTextBoxColumn With {.Name = "DGVC2Importe", .DataPropertyName = "importe", .HeaderText = "importe"}
        Me.DGVC2Montototal = New DataGridViewTextBoxColumn With {.Name = "DGVC2Montototal", .DataPropertyName = "montototal", .HeaderText = "montototal"} : Me.DGVC2Fecha = New DataGridViewTextBoxColumn With {.Name = "DGVC2Fecha", .DataPropertyName = "fecha", .HeaderText = "fecha"}
        Me.DGV90modulo = New DataGridViewTextBoxColumn With {.Name = "DGV90modulo", .DataPropertyName = "modulo", .HeaderText = "modulo"} : Me.DGV90dia = New DataGridViewTextBoxColumn With {.Name = "DGV90dia", .DataPropertyName = "dia", .HeaderText = "dia"}
        Me.dgv90vto = New DataGridViewTextBoxColumn With {.Name = "dgv90vto", .DataPropertyName = "vto", .HeaderText = "vto"} : Me.DGV90valor = New DataGridViewTextBoxColumn With {.Name = "DGV90valor", .DataPropertyName = "valor", .HeaderText = "valor"}
        Me.DGV90detalle = New DataGridViewTextBoxColumn With {.Name = "DGV90detalle", .DataPropertyName = "detalle", .HeaderText = "detalle"} : Me.DGV90plaza = New DataGridViewTextBoxColumn With {.Name = "DGV90plaza", .DataPropertyName = "plaza", .HeaderText = "plaza"}
        Me.DGV90endosante = New DataGridViewTextBoxColumn With {.Name = "DGV90endosante", .DataPropertyName = "endosante", .HeaderText = "endosante"} : Me.DGV90titular = New DataGridViewTextBoxColumn With {.Name = "DGV90titular", .DataPropertyName = "titular", .HeaderText = "titular"}
        Me.DGV90endosable = New DataGridViewTextBoxColumn With {.Name = "DGV90endosable", .DataPropertyName = "endosable", .HeaderText = "endosable"} : Me.DGV90ingreso = New DataGridViewTextBoxColumn With {.Name = "DGV90ingreso", .DataPropertyName = "ingreso", .HeaderText = "ingreso"}
        Me.DGV90baja = New DataGridViewTextBoxColumn With {.Name = "DGV90baja", .DataPropertyName = "baja", .HeaderText = "baja"} : Me.DGV90OP = New DataGridViewTextBoxColumn With {.Name = "DGV90OP", .DataPropertyName = "op", .HeaderText = "op"}
        Me.DGV90OBS1 = New DataGridViewTextBoxColumn With {.Name = "DGV90OBS1", .DataPropertyName = "obs1", .HeaderText = "obs1"} : Me.DGVP2Dia = New DataGridViewTextBoxColumn With {.Name = "DGVP2Dia", .DataPropertyName = "dia", .HeaderText = "dia"}
        Me.DGVP2Tipocompr = New DataGridViewTextBoxColumn With {.Name = "DGVP2Tipocompr", .DataPropertyName = "tipocompr", .HeaderText = "tipocompr"} : Me.DGVP2Numero = New DataGridViewTextBoxColumn With {.Name = "DGVP2Numero", .DataPropertyName = "numero", .HeaderText = "numero"}
        Me.DGVP2Pagos = New DataGridViewTextBoxColumn With {.Name = "DGVP2Pagos", .DataPropertyName = "pagos", .HeaderText = "pagos"} : Me.DGVP2CUIT = New DataGridViewTextBoxColumn With {.Name = "DGVP2CUIT", .DataPropertyName = "cuit", .HeaderText = "cuit"}
        Me.DGVP2Proveedor = New DataGridViewTextBoxColumn With {.Name = "DGVP2Proveedor", .DataPropertyName = "proveedor", .HeaderText = "proveedor"} : Me.DGVR2Cantidad = New DataGridViewTextBoxColumn With {.Name = "DGVR2Cantidad", .DataPropertyName = "cantidad", .HeaderText = "cantidad"}
        Me.DGVR2Codigo = New DataGridViewTextBoxColumn With {.Name = "DGVR2Codigo", .DataPropertyName = "codigo", .HeaderText = "codigo"} : Me.DGVR2Nombre = New DataGridViewTextBoxColumn With {.Name = "DGVR2Nombre", .DataPropertyName = "nombre", .HeaderText = "nombre"}
        Me.DGVR2Importe = New DataGridViewTextBoxColumn With {.Name = "DGVR2Importe", .DataPropertyName = "importe", .HeaderText = "importe"} : Me.DGVR2Total = New DataGridViewTextBoxColumn With {.Name = "DGVR2Total", .DataPropertyName = "total", .HeaderText = "total"}
        Me.DGVR2Depósito = New DataGridViewTextBoxColumn With {.Name = "DGVR2Depósito", .DataPropertyName = "depósito", .HeaderText = "depósito"} : Me.DGVR1Numero = New DataGridViewTextBoxColumn With {.Name = "DGVR1Numero", .DataPropertyName = "numero", .HeaderText = "numero"}
        Me.DGVR1Fecha = New DataGridViewTextBoxColumn With {.Name = "DGVR1Fecha", .DataPropertyName = "fecha", .HeaderText = "fecha"} : Me.DGVR1Arts = New DataGridViewTextBoxColumn With {.Name = "DGVR1Arts", .DataPropertyName = "arts", .HeaderText = "arts"}
        Me.DGVR1CUIT = New DataGridViewTextBoxColumn With {.Name = "DGVR1CUIT", .DataPropertyName = "cuit", .HeaderText = "cuit"} : Me.DGVR1Tipocompr = New DataGridViewTextBoxColumn With {.Name = "DGVR1Tipocompr", .DataPropertyName = "tipocompr", .HeaderText = "tipocompr"}
        Me.DGVR1Nrofact = New DataGridViewTextBoxColumn With {.Name = "DGVR1Nrofact", .DataPropertyName = "nrofact", .HeaderText = "nrofact"} : Me.DGVR1Fechafact = New DataGridViewTextBoxColumn With {.Name = "DGVR1Fechafact", .DataPropertyName = "fechafact", .HeaderText = "fechafact"}
        Me.DGVR1Proveedor = New DataGridViewTextBoxColumn With {.Name = "DGVR1Proveedor", .DataPropertyName = "proveedor", .HeaderText = "proveedor"} : Me.DGVPagosNum_op = New DataGridViewTextBoxColumn With {.Name = "DGVPagosNum_op", .DataPropertyName = "num_op", .HeaderText = "num_op"}
        Me.DGVPagosFecha_pago = New DataGridViewTextBoxColumn With {.Name = "DGVPagosFecha_pago", .DataPropertyName = "fecha_pago", .HeaderText = "fecha_pago"} : Me.DGVPagosProvee = New DataGridViewTextBoxColumn With {.Name = "DGVPagosProvee", .DataPropertyName = "provee", .HeaderText = "provee"}
        Me.DGVPagosNombre = New DataGridViewTextBoxColumn With {.Name = "DGVPagosNombre", .DataPropertyName = "nombre", .HeaderText = "nombre"} : Me.DGVPagosCheque = New DataGridViewTextBoxColumn With {.Name = "DGVPagosCheque", .DataPropertyName = "cheque", .HeaderText = "cheque"}
        Me.DGVPagosImporte = New DataGridViewTextBoxColumn With {.Name = "DGVPagosImporte", .DataPropertyName = "importe", .HeaderText = "importe"} : Me.DGVPagosRetIva = New DataGridViewTextBoxColumn With {.Name = "DGVPagosRetIva", .DataPropertyName = "retiva", .HeaderText = "retiva"}
        Me.DGVPagosRetGcias = New DataGridViewTextBoxColumn With {.Name = "DGVPagosRetGcias", .DataPropertyName = "retgcias", .HeaderText = "retgcias"} : Me.DGVPagosRetIB = New DataGridViewTextBoxColumn With {.Name = "DGVPagosRetIB", .DataPropertyName = "retib", .HeaderText = "retib"}
        Me.DGVPagosRetSijp = New DataGridViewTextBoxColumn With {.Name = "DGVPagosRetSijp", .DataPropertyName = "retsijp", .HeaderText = "retsijp"} : Me.DGVPagosTotal = New DataGridViewTextBoxColumn With {.Name = "DGVPagosTotal", .DataPropertyName = "total", .HeaderText = "total"}
        Me.DGVPagosTipo = New DataGridViewTextBoxColumn With {.Name = "DGVPagosTipo", .DataPropertyName = "tipo", .HeaderText = "tipo"} : Me.DGVPagosCUIT = New DataGridViewTextBoxColumn With {.Name = "DGVPagosCUIT", .DataPropertyName = "cuit", .HeaderText = "cuit"}
        Me.DGVPagosME = New DataGridViewTextBoxColumn With {.Name = "DGVPagosME", .DataPropertyName = "me", .HeaderText = "me"} : Me.DGVPagosObsPago = New DataGridViewTextBoxColumn With {.Name = "DGVPagosObsPago", .DataPropertyName = "obspago", .HeaderText = "obspago"}
        Me.DGVIvaSubdiario = New DataGridViewTextBoxColumn With {.Name = "DGVIvaSubdiario", .DataPropertyName = "subdiario", .HeaderText = "subdiario"} : Me.DGVIvaDia = New DataGridViewTextBoxColumn With {.Name = "DGVIvaDia", .DataPropertyName = "dia", .HeaderText = "dia"}
        Me.DGVIvaProveedor = New DataGridViewTextBoxColumn With {.Name = "DGVIvaProveedor", .DataPropertyName = "proveedor", .HeaderText = "proveedor"} : Me.DGVIvaTipoCompr = New DataGridViewTextBoxColumn With {.Name = "DGVIvaTipoCompr", .DataPropertyName = "tipocompr", .HeaderText = "tipocompr"}
        Me.DGVIvaNumero = New DataGridViewTextBoxColumn With {.Name = "DGVIvaNumero", .DataPropertyName = "numero", .HeaderText = "numero"} : Me.DGVIvaImputacion = New DataGridViewTextBoxColumn With {.Name = "DGVIvaImputacion", .DataPropertyName = "imputacion", .HeaderText = "imputacion"}
        Me.DGVIvaSucursal = New DataGridViewTextBoxColumn With {.Name = "DGVIvaSucursal", .DataPropertyName = "sucursal", .HeaderText = "sucursal"} : Me.DGVIvaNeto = New DataGridViewTextBoxColumn With {.Name = "DGVIvaNeto", .DataPropertyName = "neto", .HeaderText = "neto"}
        Me.DGVIvaIvaRI = New DataGridViewTextBoxColumn With {.Name = "DGVIvaIvaRI", .DataPropertyName = "ivari", .HeaderText = "ivari"} : Me.DGVIvaIvaPerc = New DataGridViewTextBoxColumn With {.Name = "DGVIvaIvaPerc", .DataPropertyName = "ivaperc", .HeaderText = "ivaperc"}
        Me.DGVIvaIBPerc = New DataGridViewTextBoxColumn With {.Name = "DGVIvaIBPerc", .DataPropertyName = "ibperc", .HeaderText = "ibperc"} : Me.DGVIvaGciaPerc = New DataGridViewTextBoxColumn With {.Name = "DGVIvaGciaPerc", .DataPropertyName = "gciaperc", .HeaderText = "gciaperc"}
        Me.DGVIvaOtrosPerc = New DataGridViewTextBoxColumn With {.Name = "DGVIvaOtrosPerc", .DataPropertyName = "otrosperc", .HeaderText = "otrosperc"} : Me.DGVIvaBruto = New DataGridViewTextBoxColumn With {.Name = "DGVIvaBruto", .DataPropertyName = "bruto", .HeaderText = "bruto"}
        Me.DGVIvaCuotas = New DataGridViewTextBoxColumn With {.Name = "DGVIvaCuotas", .DataPropertyName = "cuotas", .HeaderText = "cuotas"}
        Me.DGVR1 = Grilla("DGVR1", DGVR1Numero, DGVR1Fecha, DGVR1Arts, DGVR1CUIT, DGVR1Tipocompr, DGVR1Nrofact, DGVR1Fechafact, DGVR1Proveedor)
        Me.DGVR2 = Grilla("DGVR2", DGVR2Cantidad, DGVR2Codigo, DGVR2Nombre, DGVR2Importe, DGVR2Total, DGVR2Depósito)
        Me.DGVIva = Grilla("DGVIva", DGVIvaSubdiario, DGVIvaDia, DGVIvaProveedor, DGVIvaTipoCompr, DGVIvaNumero, DGVIvaImputacion, DGVIvaSucursal, DGVIvaNeto, DGVIvaIvaRI, DGVIvaIvaPerc, DGVIvaIBPerc, DGVIvaGciaPerc, DGVIvaOtrosPerc, DGVIvaBruto, DGVIvaCuotas)
        Me.DGVAlicuotas = Grilla("DGVAlicuotas")
        Me.DGVC2 = Grilla("DGVC2", DGVC2Cantidad, DGVC2Codigo, DGVC2Nombre, DGVC2Remito, DGVC2Importe, DGVC2Montototal, DGVC2Fecha)
        Me.DGVPagos = Grilla("DGVPagos", DGVPagosNum_op, DGVPagosFecha_pago, DGVPagosProvee, DGVPagosNombre, DGVPagosCheque, DGVPagosImporte, DGVPagosRetIva, DGVPagosRetGcias, DGVPagosRetIB, DGVPagosRetSijp, DGVPagosTotal, DGVPagosTipo, DGVPagosCUIT, DGVPagosME, DGVPagosObsPago)
        Me.DGVP2 = Grilla("DGVP2", DGVP2Dia, DGVP2Tipocompr, DGVP2Numero, DGVP2Pagos, DGVP2CUIT, DGVP2Proveedor)
        Me.DGV88 = Grilla("DGV88", DGV88modulo, DGV88dia, DGV88vto, DGV88valor, DGV88detalle, DGV88garante, DGV88ingreso, DGV88baja, OBS1)
        Me.DGV89 = Grilla("DGV89", DGV89modulo, DGV89dia, DGV89vto, DGV89banco, DGV89valor, DGV89detalle, DGV89ingreso, DGV89OBS1)
        Me.DGV90 = Grilla("DGV90", DGV90modulo, DGV90dia, dgv90vto, DGV90valor, DGV90detalle, DGV90plaza, DGV90endosante, DGV90titular, DGV90endosable, DGV90ingreso, DGV90baja, DGV90OP, DGV90OBS1)
        Apila(_SSResumen_TabPage0, DGVR1, DGVR2)
        Apila(_SSResumen_TabPage1, DGVIva, DGVAlicuotas, DGVC2, Label1, Label3, Label2, Label4, Label6, Label8, LbMoneda)
        Me.Frame1.Controls.Add(CommandAnticipos) : Me.CommandAnticipos.Text = "Anticipos" : Me.CommandAnticipos.Location = New Point(8, 16) : Me.Frame1.Height = 50
        Me.TxObsPago.Multiline = True : Me.TxObsPago.ReadOnly = True : Me.TxObsPago.Height = 40 : Me.Label10.Text = "Observaciones"
        Apila(_SSResumen_TabPage2, DGVPagos, DGVP2, Label10, TxObsPago, Frame1, Label5, Label7, Label9, Label11, Tx5)
        Apila(_SSResumen_TabPage3, DGV88, DGV89, DGV90)
        Me.SSResumen.TabPages.AddRange(New TabPage() {_SSResumen_TabPage0, _SSResumen_TabPage1, _SSResumen_TabPage2, _SSResumen_TabPage3})
        Me.SSResumen.Dock = DockStyle.Fill
        Me.Button1.Text = "Copia" : Me.BtProveedor.Text = "Proveedor" : Me.Button1.Dock = DockStyle.Bottom : Me.BtProveedor.Dock = DockStyle.Bottom
        Me.Controls.AddRange(New Control() {SSResumen, Button1, BtProveedor})
        Me.ClientSize = New Size(1000, 700) : Me.KeyPreview = True : Me.Name = "InfoCompras" : Me.Text = "Información de compras y pagos"
    End Sub

    ' A read-only grid whose columns are named as declared and bound by name to the query field of
    ' the same suffix (DGVIvaNeto -> neto).
    Private Function Grilla(ByVal Nombre As String, ByVal ParamArray Columnas() As DataGridViewTextBoxColumn) As DataGridView
        Dim G As New DataGridView With {.Name = Nombre, .ReadOnly = True, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .Height = 150, .ContextMenuStrip = ContextMenuStrip1}
        For Each C As DataGridViewTextBoxColumn In Columnas
            G.Columns.Add(C)
        Next
        Return G
    End Function

    Private Sub Apila(ByVal Pagina As TabPage, ByVal ParamArray Controles() As Control)
        Dim Y As Integer = 4
        For Each C As Control In Controles
            C.Location = New Point(4, Y) : If TypeOf C Is DataGridView Or TypeOf C Is TextBox Then C.Width = 980
            If TypeOf C Is Label Then C.AutoSize = True
            Pagina.Controls.Add(C) : Y += C.Height + 4
        Next
    End Sub

    Friend WithEvents SSResumen As Dotnetrix.Controls.TabControl
    Public WithEvents _SSResumen_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents _SSResumen_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents LbMoneda As System.Windows.Forms.Label
    Public WithEvents _SSResumen_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents CommandAnticipos As System.Windows.Forms.Button
    Public WithEvents _SSResumen_TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents DGVR2 As System.Windows.Forms.DataGridView
    Friend WithEvents DGVR1 As System.Windows.Forms.DataGridView
    Friend WithEvents DGVC2 As System.Windows.Forms.DataGridView
    Friend WithEvents DGVIva As System.Windows.Forms.DataGridView
    Friend WithEvents DGVPagos As System.Windows.Forms.DataGridView
    Friend WithEvents DGVP2 As System.Windows.Forms.DataGridView
    Friend WithEvents DGV88 As System.Windows.Forms.DataGridView
    Friend WithEvents DGV88modulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV88dia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV88vto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV88valor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV88detalle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV88garante As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV88ingreso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV88baja As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OBS1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV89 As System.Windows.Forms.DataGridView
    Friend WithEvents DGV90 As System.Windows.Forms.DataGridView
    Friend WithEvents DGV89modulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV89dia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV89vto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV89banco As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV89valor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV89detalle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV89ingreso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV89OBS1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVC2Cantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVC2Codigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVC2Nombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVC2Remito As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVC2Importe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVC2Montototal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVC2Fecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV90modulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV90dia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgv90vto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV90valor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV90detalle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV90plaza As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV90endosante As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV90titular As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV90endosable As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV90ingreso As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
