' Purchases and suppliers (jobs.md §3): a purchase registered through its form shows in the purchase register,
' the supplier's statement and debts; a payment order cancels it; suppliers and purchase accounts are kept.
Imports System.Reflection

Public Class Compras
    Implements IClassFixture(Of Empresa)
    Private ReadOnly Emp As Empresa
    Friend Const Cuit = "20-22222222-3"

    Sub New(e As Empresa)
        Emp = e
        Emp.Vincular("001-Su empresa ")
        Proveedor(Emp)
    End Sub

    ''' <summary>The test supplier, registered in VAT, purchase account 01.</summary>
    Friend Shared Sub Proveedor(Emp As Empresa)
        Emp.Valor("Insert or ignore into CCuit (cuit, proveedor, tipo_prove, inscripto, iva, imputacion, cmemo) values (@p0, 'PROVEEDOR PRUEBA SA', '5', 'S', 'RI', '01', '')", Cuit)
    End Sub

    ''' <summary>A purchase of this month, written as ComprasCarga's Registra saves it.</summary>
    Friend Shared Sub Compra(Emp As Empresa, Numero As String, Bruto As Double, Optional Cuotas As Integer = 1, Optional Difiere As Integer = 0)
        Emp.Valor("Insert into CCompras (subdiario, dia, cuit, proveedor, tipo_compr, numero, neto, iva_ri, iva_perc, ib_perc, gcia_perc, otros_perc, bruto, imputacion, sucursal, cuotas, gracia, lapso, moneda, TC, difiere, litros) " &
                  "values (@p0, @p1, @p2, 'PROVEEDOR PRUEBA SA', @p3, @p4, @p5, 0, 0, 0, 0, 0, @p5, '01', '01', @p6, 0, @p7, 0, 1, @p8, 0)",
                  CInt(Today.ToString("yyyyMM")), Today.ToString("yyyy-MM-dd"), Cuit, "001", Numero, Bruto, Cuotas, If(Cuotas > 1, 30, 0), Difiere)
    End Sub

    ''' <summary>Raises a control's Validating as leaving it does.</summary>
    Private Shared Sub Validar(C As Control)
        GetType(Control).GetMethod("OnValidating", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(C, {New ComponentModel.CancelEventArgs()})
    End Sub

    ''' <summary>Fills ComprasCarga with a Factura A of the test supplier for this net (no VAT detail).</summary>
    Private Shared Sub LlenaCompra(F As Form, Numero As String, Neto As Double)
        Dim MaskCuit = Campo(Of MaskedTextBox)(F, "MaskCuit")
        MaskCuit.Text = Cuit : Validar(MaskCuit)
        Elegir(Campo(Of ComboBox)(F, "CbTC"), "001")
        Campo(Of MaskedTextBox)(F, "MaskNumero").Text = Numero
        Campo(Of TextBox)(F, "TextNeto_0").Text = Neto.ToString()
    End Sub

    ''' <summary>C-01, C-04: a Factura A dated 05/12/2026 and due 15/01/2027 (one-digit day and month), with its VAT typed (no
    ''' VAT detail), is saved with those dates, that VAT and its total, and shows in the purchase register.</summary>
    <Fact> Sub C01_C04_RegistraLaCompraYSeVeEnElRegistro()
        Dim Fechas As String = Nothing
        UI(Sub()
               Dim P = Ingresar()
               Responder(Function(f) f.Name = "ComprasCarga", Sub(f)
                                                                  LlenaCompra(f, "0001-00000011", 1000)
                                                                  Dim Fecha = Campo(Of MaskedTextBox)(f, "MaskFecha"), Vto = Campo(Of MaskedTextBox)(f, "MaskVto")
                                                                  Fecha.Text = "05/12/2026" : Validar(Fecha) : Vto.Text = "15/01/2027" : Validar(Vto)
                                                                  Fechas = Fecha.Text & " " & Vto.Text
                                                                  Dim Iva = Campo(Of TextBox)(f, "TextNeto_1")
                                                                  Iva.Text = "210" : Validar(Iva)
                                                                  Campo(Of Button)(f, "Registra").PerformClick()
                                                              End Sub)
               Pulsar(Menu(P, "TSBComprasCarga"))
               Pulsar(Menu(P, "TSBIvaC"))
               Dim Iv = Forma("Ivacompras"), DGV = Ctl(Of DataGridView)(Iv, "DGV")
               Esperar(Function() Not Ctl(Of Control)(Iv, "PicLoading").Visible AndAlso DGV.Rows.Count > 0)
               Assert.Contains("0001-00000011", Columna(DGV, "DGVNumero"))
               Assert.Equal("210.0|1210.0|2026-12-05", Emp.Valor("Select iva_ri || '|' || bruto || '|' || date(dia) from CCompras where numero='0001-00000011'"))
           End Sub)
        Assert.Equal("05/12/2026 15/01/2027", Fechas)
    End Sub

    ''' <summary>C-02: the CAI and its expiry typed for the supplier's voucher type are saved on leaving the field, with the
    ''' voucher's point of sale, and no other CAI row is left by the purchase; when that supplier and type are chosen again
    ''' they come back, and the point of sale goes into Número.</summary>
    <Fact> Sub C02_GuardaElCaiDelProveedor()
        UI(Sub()
               Dim P = Ingresar(), Leido As String = Nothing
               Responder(Function(f) f.Name = "ComprasCarga", Sub(f)
                                                                  LlenaCompra(f, "0003-00000001", 100)
                                                                  Campo(Of MaskedTextBox)(f, "MaskCAI").Text = "12345678901234"
                                                                  Dim Vto = Campo(Of MaskedTextBox)(f, "MaskVtoCAI")
                                                                  Vto.Text = "31/12/2027" : Validar(Vto)
                                                                  Campo(Of Button)(f, "Registra").PerformClick()
                                                              End Sub)
               Pulsar(Menu(P, "TSBComprasCarga"))
               Assert.Equal("12345678901234|0003", Emp.Valor("Select group_concat(cai || '|' || pv) from cai where cuit=@p0 and tipo_compr='001'", Cuit))
               Assert.Equal(0L, Emp.Valor("Select count(*) from cai where cuit<>@p0", Cuit))
               Responder(Function(f) f.Name = "ComprasCarga", Sub(f)
                                                                  Dim MaskCuit = Campo(Of MaskedTextBox)(f, "MaskCuit")
                                                                  MaskCuit.Text = Cuit : Validar(MaskCuit)
                                                                  Elegir(Campo(Of ComboBox)(f, "CbTC"), "001")
                                                                  Leido = String.Join("|", {"MaskNumero", "MaskCAI", "MaskVtoCAI"}.Select(Function(n) Campo(Of MaskedTextBox)(f, n).Text))
                                                                  Campo(Of Button)(f, "Cancela").PerformClick()
                                                              End Sub)
               Responder(DialogResult.Yes)
               Pulsar(Menu(P, "TSBComprasCarga"))
               Assert.Equal("0003-00000000|12345678901234|31/12/2027", Leido)
           End Sub)
    End Sub

    ''' <summary>C-01: a purchase in two instalments (Vencimiento then cleared and disabled, the lapse 30 days) is saved with its
    ''' instalments and the lapse typed over it (Registra's check of every box put back 30).</summary>
    <Fact> Sub C01_RegistraLaCompraEnCuotas()
        Dim Lapso As String = Nothing
        UI(Sub()
               Responder(Function(f) f.Name = "ComprasCarga", Sub(f)
                                                                  LlenaCompra(f, "0001-00000015", 1000)
                                                                  Dim Cuotas = Campo(Of MaskedTextBox)(f, "MaskCuotas")
                                                                  Cuotas.Text = "2" : Validar(Cuotas)
                                                                  Lapso = Trim(Campo(Of MaskedTextBox)(f, "MaskLapso").Text)
                                                                  Campo(Of MaskedTextBox)(f, "MaskLapso").Text = "20"
                                                                  Campo(Of Button)(f, "Registra").PerformClick()
                                                              End Sub)
               Pulsar(Menu(Ingresar(), "TSBComprasCarga"))
               Assert.Equal("30 2|20", Lapso & " " & Emp.Valor("Select cuotas || '|' || lapso from CCompras where numero='0001-00000015'"))
           End Sub)
    End Sub

    ''' <summary>C-14: the statement's balance grows by the month's purchase, and ends with the balance owed.</summary>
    <Fact> Sub C14_ResumenDelProveedor()
        Compra(Emp, "0001-00000021", 500)
        UI(Sub()
               Pulsar(Menu(Ingresar(), "TSBRP"))
               Dim R = Forma("Resumenproveedor"), DGV = Ctl(Of DataGridView)(R, "DGVResC")
               Elegir(Campo(Of ComboBox)(R, "CbProv"), "PROVEEDOR PRUEBA SA")
               Dim F = Fila(DGV, "DGVResCDetalle", "Factura A 0001-00000021")
               Dim Antes = DGV.Rows.Cast(Of DataGridViewRow).Take(F.Index).LastOrDefault(Function(x) Not IsDBNull(x.Cells("DGVResCSaldo").Value))
               Assert.Equal(-500.0, CDbl(F.Cells("DGVResCSaldo").Value) - If(Antes Is Nothing, 0, CDbl(Antes.Cells("DGVResCSaldo").Value)), 2)
               Dim Deuda = CDbl(Emp.Valor("Select sum(bruto) from CCompras where cuit=@p0", Cuit)) - CDbl(Emp.Valor("Select ifnull(sum(pagos),0) from CPagos where cuit=@p0", Cuit))
               Assert.Equal(-Deuda, CDbl(DGV.Rows(DGV.RowCount - 1).Cells("DGVResCSaldo").Value), 2)
           End Sub)
    End Sub

    ''' <summary>C-15, C-16: an unpaid purchase shows in the debts; one in three instalments shows three times in the payment schedule.</summary>
    <Fact> Sub C15_C16_DeudaYCronograma()
        Compra(Emp, "0001-00000031", 700)
        Compra(Emp, "0001-00000032", 900, 3)
        UI(Sub()
               Dim P = Ingresar()
               Pulsar(Menu(P, "TSBCxP"))
               Dim D = Ctl(Of DataGridView)(Forma("CxP"), "DGV")
               Assert.Equal(700.0, CDbl(Fila(D, "DGVNumero", "0001-00000031").Cells("DGVBruto").Value))
               Pulsar(Item(P, "ModCompras", "Procesacompras", "Cronopagos"))
               Dim Cr = Ctl(Of DataGridView)(Forma("CronogramaPagos"), "DGV")
               Assert.Equal({300.0, 300.0, 300.0}, Cr.Rows.Cast(Of DataGridViewRow).Where(Function(x) CStr(x.Cells("DGVNumero").Value) = "0001-00000032").Select(Function(x) CDbl(x.Cells("DGVMontocuota").Value)))
               Assert.DoesNotContain("0001-00000031", Columna(Cr, "DGVNumero"))
           End Sub)
    End Sub

    ''' <summary>OPCarga: picks the test supplier, types the payment on the voucher's row and presses "Emitir OP"; Orden acts on
    ''' the order that opens.</summary>
    Friend Shared Sub EmiteOrden(P As Form, Numero As String, Importe As Double, Orden As Action(Of Form))
        Responder(Function(f) f.Name = "OPCarga", Sub(f)
                                                      Elegir(Campo(Of ComboBox)(f, "CbProv"), "PROVEEDOR PRUEBA SA")
                                                      Dim DGV = Campo(Of DataGridView)(f, "DGV")
                                                      Tipear(DGV, "DGVPago", Fila(DGV, "DGVNumero", Numero).Index, Importe.ToString())
                                                      Campo(Of Button)(f, "Pagar").PerformClick()
                                                      f.Close()
                                                  End Sub)
        Responder(Function(f) f.Name = "OrdenPago", Orden)
        Pulsar(Menu(P, "TSBOP"))
    End Sub

    ''' <summary>EmiteOrden, the order paid from the cash account (10- Caja) and registered. A withholding form (Retencion) gets
    ''' Responde: as the order offers it when registered, or, with Boton, opened first by that button of the order. Antes acts on
    ''' the order before it is registered.</summary>
    Friend Shared Sub PagaEnCaja(P As Form, Numero As String, Importe As Double, Optional Retencion As String = Nothing, Optional Responde As Action(Of Form) = Nothing, Optional Boton As String = Nothing, Optional Antes As Action(Of Form) = Nothing)
        If Retencion IsNot Nothing And Boton Is Nothing Then Responder(Function(r) r.Name = Retencion, Responde)
        EmiteOrden(P, Numero, Importe, Sub(f)
                                           Elegir(Campo(Of ComboBox)(f, "CbImppag"), "10- Caja")
                                           If Boton IsNot Nothing Then Responder(Function(r) r.Name = Retencion, Responde) : Campo(Of Button)(f, Boton).PerformClick()
                                           If Antes IsNot Nothing Then Antes(f)
                                           Campo(Of Button)(f, "Registra").PerformClick()
                                       End Sub)
    End Sub

    ''' <summary>C-08, C-09, C-10: a payment order for the whole voucher, registered after Esc was answered No to leaving it, is
    ''' saved in CPagos with the next order number and closes; it cancels the debt and shows in the payments register.</summary>
    <Fact> Sub C08_C09_C10_OrdenDePagoCancelaLaCompra()
        Compra(Emp, "0001-00000041", 400)
        UI(Sub()
               Dim P = Ingresar(), Numero = CInt(Emp.Valor("Select num_op from FEmpres")) + 1
               PagaEnCaja(P, "0001-00000041", 400, Antes:=Sub(f)
                                                              Responder(DialogResult.No) ' ¿Desea abandonar esta Orden de Pago?
                                                              Campo(Of Button)(f, "Cancela").PerformClick() ' Esc
                                                          End Sub)
               Assert.Equal(400.0, CDbl(Emp.Valor("Select pagos from CPagos where numero='0001-00000041' and num_op=@p0 and imputac='10'", Numero)))
               Assert.Equal(Numero, CInt(Emp.Valor("Select num_op from FEmpres")))
               Pulsar(Menu(P, "TSBCxP"))
               Assert.DoesNotContain("0001-00000041", Columna(Ctl(Of DataGridView)(Forma("CxP"), "DGV"), "DGVNumero"))
               Pulsar(Menu(P, "TSBSubP"))
               Dim S = Forma("SubdiarioPagos"), DGV = Ctl(Of DataGridView)(S, "DGV")
               Esperar(Function() Not Ctl(Of Control)(S, "PicLoading").Visible AndAlso DGV.Rows.Count > 0)
               Assert.Contains(DGV.Rows.Cast(Of DataGridViewRow), Function(x) CInt(x.Cells("DGVNum_op").Value) = Numero AndAlso CDbl(x.Cells("DGVImporte").Value) = 400)
           End Sub)
    End Sub

    ''' <summary>C-08, C-09: leaving the selection while an order in several concepts goes on (its first part registered with
    ''' "Agrega") asks once: a No keeps it open, a Yes closes it and ends the order's number.</summary>
    <Fact> Sub C08_C09_SalidaConOrdenEnVariosConceptos()
        Compra(Emp, "0001-00000046", 200)
        UI(Sub()
               Dim P = Ingresar(), Numero = CInt(Emp.Valor("Select num_op from FEmpres")), Abierta As Boolean
               Licenciada() ' "Agrega" is a function of the full version
               Responder(Function(f) f.Name = "OPCarga", Sub(f)
                                                             Elegir(Campo(Of ComboBox)(f, "CbProv"), "PROVEEDOR PRUEBA SA")
                                                             Dim DGV = Campo(Of DataGridView)(f, "DGV")
                                                             Tipear(DGV, "DGVPago", Fila(DGV, "DGVNumero", "0001-00000046").Index, "200")
                                                             Responder(Function(o) o.Name = "OrdenPago", Sub(o)
                                                                                                             Elegir(Campo(Of ComboBox)(o, "CbImppag"), "10- Caja")
                                                                                                             Responder(DialogResult.Yes) ' ¿Desea realmente continuar?
                                                                                                             Campo(Of Button)(o, "BtContinúa").PerformClick()
                                                                                                         End Sub)
                                                             Campo(Of Button)(f, "Pagar").PerformClick()
                                                             Responder(DialogResult.No) : Campo(Of Button)(f, "Cerrar").PerformClick()
                                                             Abierta = f.Visible
                                                             Responder(DialogResult.Yes) : Campo(Of Button)(f, "Cerrar").PerformClick()
                                                         End Sub)
               Pulsar(Menu(P, "TSBOP"))
               Assert.True(Abierta)
               Assert.Equal(2, Mensajes.Where(Function(m) m.Contains("¿Desea realmente salir?")).Count())
               Assert.Equal(Numero + 1, CInt(Emp.Valor("Select num_op from FEmpres")))
           End Sub)
    End Sub

    ''' <summary>C-09, C-11: an order paid with two own deferred documents (a type 9 account), modified from the payments register
    ''' and registered with no change, keeps each document in CValore2 with its due date, number, guarantor and amount.</summary>
    <Fact> Sub C11_OrdenConDocumentosModificada()
        Compra(Emp, "0001-00000048", 300)
        Emp.Valor("Insert or replace into FImpPag (codigo, nombre, tipo, usa, ME) values ('59', 'Documentos', '9', 1, 0)")
        UI(Sub()
               Dim P = Ingresar(), Numero = CInt(Emp.Valor("Select num_op from FEmpres")) + 1
               EmiteOrden(P, "0001-00000048", 300, Sub(o)
                                                       Elegir(Campo(Of ComboBox)(o, "CbImppag"), "59- Documentos")
                                                       Dim G = Campo(Of DataGridView)(o, "DGV88")
                                                       For Each Documento In {"30|701|GARANTE UNO|100", "60|702|GARANTE DOS|200"} ' each typed in the new-row line
                                                           Dim F8 = G.NewRowIndex, Dato = Documento.Split("|"c)
                                                           Tipear(G, "DGV88Vto", F8, Today.AddDays(CInt(Dato(0))).ToString("dd/MM/yyyy"))
                                                           Tipear(G, "DGV88Valor", F8, Dato(1))
                                                           Tipear(G, "DGV88garante", F8, Dato(2))
                                                           Tipear(G, "DGV88ingreso", F8, Dato(3))
                                                       Next
                                                       Campo(Of Button)(o, "Registra").PerformClick()
                                                   End Sub)
               Pulsar(Menu(P, "TSBSubP"))
               Dim S = Forma("SubdiarioPagos"), DGV = Ctl(Of DataGridView)(S, "DGV")
               Esperar(Function() Not Ctl(Of Control)(S, "PicLoading").Visible AndAlso DGV.Rows.Count > 0)
               DGV.CurrentCell = Fila(DGV, "DGVNum_op", CStr(Numero)).Cells("DGVNum_op")
               Responder(Function(f) f.Name = "OrdenPago", Sub(f) Campo(Of Button)(f, "Registra").PerformClick())
               Pulsar(Menu(S, "_Tlb_M"))
               Assert.Equal(Today.AddDays(30).ToString("yyyy-MM-dd") & "|701|GARANTE UNO|100.0;" & Today.AddDays(60).ToString("yyyy-MM-dd") & "|702|GARANTE DOS|200.0",
                            Emp.Valor("Select group_concat(date(vto) || '|' || valor || '|' || garante || '|' || ingreso, ';') from (Select * from CValore2 where modulo=@p0 order by valor)", "OP" & Strings.Right("    " & Numero, 4)).ToString())
           End Sub)
    End Sub

    ''' <summary>C-20, C-21: the suppliers list's preview report shows its suppliers; a supplier added from the list, renamed (the name follows into its purchases) and deleted.</summary>
    <Fact> Sub C20_C21_AltaModificacionYBajaDeProveedor()
        Const Nuevo = "20-33333333-4"
        UI(Sub()
               Pulsar(Item(Ingresar(), "ModCompras", "ConfCompras", "Datosprove"))
               Dim Pr = Forma("Proveedores"), DGV = Ctl(Of DataGridView)(Pr, "DGV"), Nombres As String() = Nothing
               Responder(Function(d) d.Name = "FrmReport", Sub(d)
                                                               Nombres = CType(CObj(d).ClientesBindingSource, BindingSource).Cast(Of Data.DataRowView).Select(Function(r) CStr(r("PROVEEDOR"))).ToArray()
                                                               d.Close()
                                                           End Sub)
               Pulsar(CType(Menu(Pr, "_Tlb_Impresion"), ToolStripDropDownItem).DropDownItems("_Tlb_Impresion0"))
               Assert.Equal(Columna(DGV, "DGVProveedor").OrderBy(Function(n) n), Nombres.OrderBy(Function(n) n))
               Responder(Function(f) f.Name = "Proveedoresaltas", Sub(f)
                                                                      Dim Mk = Ctl(Of MaskedTextBox)(f, "MaskCuit")
                                                                      Mk.Text = Nuevo : Validar(Mk)
                                                                      Ctl(Of TextBox)(f, "TxNombre").Text = "NUEVO PROVEEDOR SRL"
                                                                      Elegir(Ctl(Of ComboBox)(f, "CbImp"), "02")
                                                                      Ctl(Of Button)(f, "Acepta").PerformClick()
                                                                  End Sub)
               Pulsar(Menu(Pr, "_Tlb_A"))
               Assert.Equal("02", Emp.Valor("Select imputacion from CCuit where cuit=@p0 and proveedor='NUEVO PROVEEDOR SRL'", Nuevo))
               Emp.Valor("Insert into CCompras (subdiario, dia, cuit, proveedor, tipo_compr, numero, bruto) values (202601, '2026-01-05', @p0, 'NUEVO PROVEEDOR SRL', '001', '0009-00000001', 10)", Nuevo)
               DGV.CurrentCell = Fila(DGV, "DGVCuit", Nuevo).Cells("DGVProveedor")
               Responder(Function(f) f.Name = "Proveedoresaltas", Sub(f)
                                                                      Ctl(Of TextBox)(f, "TxNombre").Text = "NUEVO NOMBRE SRL"
                                                                      Ctl(Of Button)(f, "Acepta").PerformClick()
                                                                  End Sub)
               Pulsar(Menu(Pr, "_Tlb_M"))
               Assert.Equal("NUEVO NOMBRE SRL", Emp.Valor("Select proveedor from CCuit where cuit=@p0", Nuevo))
               Assert.Equal("NUEVO NOMBRE SRL", Emp.Valor("Select proveedor from CCompras where cuit=@p0", Nuevo))
               Emp.Valor("Delete from CCompras where cuit=@p0", Nuevo)
               DGV.CurrentCell = Fila(DGV, "DGVCuit", Nuevo).Cells("DGVProveedor")
               Responder(DialogResult.Yes)
               Pulsar(Menu(Pr, "_Tlb_B"))
               Assert.Equal(0L, Emp.Valor("Select count(*) from CCuit where cuit=@p0", Nuevo))
               Assert.Equal(CStr(Emp.Valor("Select group_concat(cuit) from (Select cuit from CCuit order by cuit)")), String.Join(",", Columna(DGV, "DGVCuit").OrderBy(Function(c) c)))
           End Sub)
    End Sub

    ''' <summary>C-14, C-20: the suppliers' list opened for the supplier chosen in the statement (its Tag " and 1 = 1 ", as the
    ''' customers' statement opens theirs) stands on that supplier: the statement's item holds the name in 100 characters, then the CUIT.</summary>
    <Fact> Sub C14_C20_ListaEnElProveedorDelResumen()
        Emp.Valor("Insert into CCuit (cuit, proveedor, tipo_prove, inscripto, iva, imputacion, cmemo) values ('20-12345678-6', 'ZETA PROVEEDOR SA', '5', 'S', 'RI', '01', '')")
        Dim Actual As String = Nothing
        Try
            UI(Sub()
                   Dim P = Ingresar()
                   Pulsar(Menu(P, "TSBRP"))
                   Dim Prov = Campo(Of ComboBox)(Forma("Resumenproveedor"), "CbProv")
                   Elegir(Prov, "ZETA PROVEEDOR SA")
                   Forma("Proveedores").Tag = " and 1 = 1 "
                   Pulsar(Item(P, "ModCompras", "ConfCompras", "Datosprove"))
                   Application.DoEvents()
                   Actual = CStr(Ctl(Of DataGridView)(Forma("Proveedores"), "DGV").CurrentRow.Cells("DGVCuit").Value)
                   Elegir(Prov, "PROVEEDOR PRUEBA SA") ' the statement keeps its supplier's place for its next opening
               End Sub)
        Finally
            Emp.Valor("Delete from CCuit where cuit='20-12345678-6'")
        End Try
        Assert.Equal("20-12345678-6", Actual)
    End Sub

    ''' <summary>C-23: a purchase account added through the code table, and a used code refused; one that a supplier uses is not
    ''' deleted, a free one is, and the list then shows the table's codes.</summary>
    <Fact> Sub C23_CuentasDeCompras()
        Dim Lista As String() = Nothing
        UI(Sub()
               Responder(Function(f) f.Name = "Cuentascompras", Sub(f)
                                                                    Dim DGV = Campo(Of DataGridView)(f, "DGV")
                                                                    For Each Codigo In {"77", "78", "01"}
                                                                        Responder(Function(a) a.Name = "CuentasComprasAltas", Sub(a)
                                                                                                                                  Campo(Of TextBox)(a, "MaskCodigo").Text = Codigo
                                                                                                                                  Campo(Of TextBox)(a, "TxNombre").Text = "Fletes"
                                                                                                                                  Campo(Of Button)(a, "Acepta").PerformClick()
                                                                                                                                  If a.Visible Then Campo(Of Button)(a, "Cancela").PerformClick()
                                                                                                                              End Sub)
                                                                        Pulsar(Menu(f, "_Tlb_A"))
                                                                    Next
                                                                    For Each Codigo In {"01", "77"}
                                                                        DGV.CurrentCell = Fila(DGV, "DGVCodigo", Codigo).Cells("DGVCodigo")
                                                                        Pulsar(Menu(f, "_Tlb_B"))
                                                                    Next
                                                                    Lista = Columna(DGV, "DGVCodigo")
                                                                    f.Close()
                                                                End Sub)
               Pulsar(Item(Ingresar(), "ModCompras", "ConfCompras", "Imputacionescompras"))
               Assert.Equal(1L, Emp.Valor("Select count(*) from CCuenta where codigo='01'"))
               Assert.Equal(0L, Emp.Valor("Select count(*) from CCuenta where codigo='77'"))
               Assert.Contains(Mensajes, Function(m) m.EndsWith(": El código ingresado ya se encuentra utilizado."))
               Assert.Contains(Mensajes, Function(m) m.EndsWith("utilizada como imputación predeterminada de un proveedor."))
               Assert.Equal(CStr(Emp.Valor("Select group_concat(codigo) from (Select codigo from CCuenta order by codigo)")), String.Join(",", Lista.OrderBy(Function(c) c)))
           End Sub)
    End Sub

    ''' <summary>C-01: a voucher already registered for the supplier (same type and number) is refused: the form stays open, nothing is added.</summary>
    <Fact> Sub C01_RechazaElComprobanteRepetido()
        Compra(Emp, "0001-00000051", 100)
        UI(Sub()
               Dim Abierta As Boolean
               Responder(Function(f) f.Name = "ComprasCarga", Sub(f)
                                                                  LlenaCompra(f, "0001-00000051", 300)
                                                                  Campo(Of Button)(f, "Registra").PerformClick()
                                                                  Abierta = f.Visible
                                                                  Dim Fin = Now.AddSeconds(1) : Esperar(Function() Now > Fin) ' the refusal's tooltip is shown
                                                                  Campo(Of Button)(f, "Cancela").PerformClick()
                                                              End Sub)
               Responder(DialogResult.Yes) ' ¿Desea abandonar la registración?
               Pulsar(Menu(Ingresar(), "TSBComprasCarga"))
               Assert.True(Abierta)
               Assert.Equal(100.0, CDbl(Emp.Valor("Select sum(bruto) from CCompras where numero='0001-00000051'")))
           End Sub)
    End Sub

    ''' <summary>C-06: an unpaid voucher deleted from the purchase register, after its confirmation; the register then lists the
    ''' month's vouchers that the database holds.</summary>
    <Fact> Sub C06_EliminaLaCompraDesdeElRegistro()
        Compra(Emp, "0001-00000061", 100)
        Compra(Emp, "0001-00000062", 100)
        UI(Sub()
               Pulsar(Menu(Ingresar(), "TSBIvaC"))
               Dim Iv = Forma("Ivacompras"), DGV = Ctl(Of DataGridView)(Iv, "DGV")
               Esperar(Function() Not Ctl(Of Control)(Iv, "PicLoading").Visible AndAlso DGV.Rows.Count > 0)
               DGV.CurrentCell = Fila(DGV, "DGVNumero", "0001-00000061").Cells("DGVNumero")
               Responder(DialogResult.Yes)
               Pulsar(Menu(Iv, "_Tlb_B"))
               Assert.Equal(0L, Emp.Valor("Select count(*) from CCompras where numero='0001-00000061'"))
               Esperar(Function() Not Ctl(Of Control)(Iv, "PicLoading").Visible)
               Assert.Equal(CStr(Emp.Valor("Select group_concat(numero) from (Select numero from CCompras where subdiario=@p0 order by numero)", CInt(Today.ToString("yyyyMM")))), String.Join(",", Columna(DGV, "DGVNumero").OrderBy(Function(n) n)))
           End Sub)
    End Sub

    ''' <summary>Registers a purchase with the per-rate detail on; its detail's grid is typed into by Tipea.</summary>
    Private Sub CompraConDetalle(Numero As String, Tipea As Action(Of Form, DataGridView))
        Emp.Valor("Update FEmpres set DetalleCompras=1")
        Try
            UI(Sub()
                   Responder(Function(f) f.Name = "ComprasCarga", Sub(f)
                                                                      LlenaCompra(f, Numero, 0)
                                                                      Campo(Of Button)(f, "CmDetalleNeto").PerformClick()
                                                                      Campo(Of Button)(f, "Registra").PerformClick()
                                                                  End Sub)
                   Responder(Function(f) f.Name = "Comprascarga_Neto", Sub(f)
                                                                           Tipea(f, Campo(Of DataGridView)(f, "DGV"))
                                                                           Campo(Of Button)(f, "Cerrar").PerformClick()
                                                                       End Sub)
                   Pulsar(Menu(Ingresar(), "TSBComprasCarga"))
               End Sub)
        Finally
            Emp.Valor("Update FEmpres set DetalleCompras=0")
        End Try
    End Sub

    ''' <summary>C-03: with the per-rate detail on, the net typed against 21% in the detail gives the VAT and is saved in CDetall.</summary>
    <Fact> Sub C03_DetalleDeNetosPorAlicuota()
        CompraConDetalle("0001-00000071", Sub(f, DGV) Tipear(DGV, "DGVImporte", DGV.CurrentRow.Index, "1000"))
        Assert.Equal(210.0, CDbl(Emp.Valor("Select iva_ri from CCompras where numero='0001-00000071'")))
        Assert.Equal(1210.0, CDbl(Emp.Valor("Select bruto from CCompras where numero='0001-00000071'")))
        Assert.Equal(1000.0, CDbl(Emp.Valor("Select importe from CDetall where numero='0001-00000071' and alicuota=21")))
    End Sub

    ''' <summary>C-03: a period typed in an amount of the per-rate detail is the decimal comma, as the form turns it: 2.5 is a
    ''' net of 2,50 (Mono's SendKeys sent the comma as the Print Screen key, and 25 was taken).</summary>
    <Fact> Sub C03_PuntoDecimalEnElDetalle()
        CompraConDetalle("0001-00000072", Sub(f, DGV)
                                              DGV.CurrentCell = DGV("DGVImporte", DGV.CurrentRow.Index) : DGV.BeginEdit(True)
                                              Dim Caja = CType(DGV.EditingControl, TextBox)
                                              Caja.Text = "2" : Caja.SelectionStart = 1
                                              f.GetType().GetMethod("ProcessCmdKey", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {New Message(), Keys.OemPeriod})
                                              Application.DoEvents()
                                              Caja.SelectedText = "5" : DGV.EndEdit()
                                          End Sub)
        Assert.Equal(2.5, CDbl(Emp.Valor("Select importe from CDetall where numero='0001-00000072' and alicuota=21")))
    End Sub

    ''' <summary>C-17: the summary by account adds the month's purchases of account 01; its "Alícuotas IVA" tab gives the VAT of
    ''' the 21% detail of Facturas A.</summary>
    <Fact> Sub C17_ResumenDeImputaciones()
        Compra(Emp, "0001-00000081", 250)
        Emp.Valor("Insert into CDetall (cuit, tipo_compr, numero, alicuota, importe) values (@p0, '001', '0001-00000081', 21, 250)", Cuit)
        UI(Sub()
               Pulsar(Item(Ingresar(), "ModCompras", "Procesacompras", "Resumenimputacionesc"))
               Dim R = Forma("ResumenCompras"), DGV = Ctl(Of DataGridView)(R, "DGV"), Mes = CInt(Today.ToString("yyyyMM"))
               Dim Neto = CDbl(Emp.Valor("Select sum(neto) from CCompras where imputacion='01' and subdiario=@p0", Mes))
               Assert.Equal(Neto, DGV.Rows.Cast(Of DataGridViewRow).Where(Function(x) CStr(x.Cells("DGVImputacion").Value) = "01").Sum(Function(x) CDbl(x.Cells("DGVNeto").Value)), 2)
               Ctl(Of TabControl)(R, "SSTab1").SelectedIndex = 1
               Dim Al = Ctl(Of DataGridView)(R, "DGVComp"), Base = CDbl(Emp.Valor("Select sum(d.importe) from CDetall d join CCompras c using (cuit, tipo_compr, numero) where d.tipo_compr='001' and alicuota=21 and subdiario=@p0", Mes))
               Dim Fila21 = Al.Rows.Cast(Of DataGridViewRow).Single(Function(x) CStr(x.Cells("DGVCompImputacion").Value) = "001" AndAlso Val(x.Cells("DGVCompSucursal").Value) = 21)
               Assert.Equal(Base * 21 / 100, CDbl(Fila21.Cells("DGVCompTotal").Value), 2)
           End Sub)
    End Sub

    ''' <summary>C-19: a credit note's detail without a rate, kept positive as every voucher's detail, lowers the ITC: its part not
    ''' taxed takes the note's sign (it showed 200 not taxed and -1200 taxed for a net of -1000, and added its ITC).</summary>
    <Fact> Sub C19_ITCDeNotaDeCredito()
        Emp.Valor("Insert into CCompras (subdiario, dia, cuit, proveedor, tipo_compr, numero, neto, iva_ri, iva_perc, ib_perc, gcia_perc, otros_perc, bruto, imputacion, sucursal, cuotas, gracia, lapso, moneda, TC, difiere, litros) " &
                  "values (@p0, @p1, @p2, 'PROVEEDOR PRUEBA SA', '003', '0001-00000091', -1000, -168, 0, 0, 0, 0, -1168, '01', '01', 1, 0, 0, 0, 1, 0, 0)", CInt(Today.ToString("yyyyMM")), Today.ToString("yyyy-MM-dd"), Cuit)
        Emp.Valor("Insert into CDetall (cuit, tipo_compr, numero, alicuota, importe) values (@p0, '003', '0001-00000091', null, 200)", Cuit)
        UI(Sub()
               Pulsar(Item(Ingresar(), "ModCompras", "Procesacompras", "TsmITCPagoACuentaIVA"))
               Dim R = Fila(Ctl(Of DataGridView)(Forma("ITC"), "DGV"), "DGVNumero", "0001-00000091")
               Assert.Equal({-200.0, -800.0}, {CDbl(R.Cells("DGVNoG").Value), CDbl(R.Cells("DGVG").Value)})
           End Sub)
    End Sub

    ''' <summary>C-18: the deferred expenses follow the currency chosen, and an account filter cleared after a change of period
    ''' shows every account again (the currency combo filtered nothing; the period's table kept only the filtered account).</summary>
    <Fact> Sub C18_GastosDiferidosFiltrados()
        Compra(Emp, "0001-00000151", 300, Difiere:=30)
        Compra(Emp, "0001-00000152", 600, Difiere:=30)
        Emp.Valor("Update CCompras set moneda=1, imputacion='02' where numero='0001-00000152'")
        UI(Sub()
               Pulsar(Item(Ingresar(), "ModCompras", "Procesacompras", "TsmGastosDiferidos"))
               Dim G = Forma("GastoDiferido"), DGV = Ctl(Of DataGridView)(G, "DGV")
               Dim Numeros = Function() String.Join(",", Columna(DGV, "DGVNumero").Where(Function(n) n.StartsWith("0001-0000015")).OrderBy(Function(n) n))
               Elegir(Campo(Of ToolStripComboBox)(G, "CbMon"), "1-")
               Assert.Equal("0001-00000152", Numeros())
               Campo(Of ToolStripComboBox)(G, "CbMon").SelectedIndex = 0
               Elegir(Campo(Of ToolStripComboBox)(G, "CbImp"), "02")
               G.GetType().GetMethod("CambioPeríodo").Invoke(G, Nothing) ' as a change of period does
               Campo(Of ToolStripComboBox)(G, "CbImp").SelectedIndex = 0
               Assert.Equal("0001-00000151,0001-00000152", Numeros())
           End Sub)
    End Sub

    ''' <summary>C-17: the grid's context menu opens while the tabs have the focus, as after a click on a tab (the focused
    ''' control was cast to a grid and threw).</summary>
    <Fact> Sub C17_MenuDeLaGrillaConLasPestañasActivas()
        UI(Sub()
               Pulsar(Item(Ingresar(), "ModCompras", "Procesacompras", "Resumenimputacionesc"))
               Dim R = Forma("ResumenCompras"), Cm = Campo(Of ContextMenuStrip)(R, "ContextMenuStrip1")
               R.ActiveControl = Ctl(Of TabControl)(R, "SSTab1")
               Dim G = Ctl(Of DataGridView)(R, "DGV") ' a right-click's WM_CONTEXTMENU, as Mono handles it:
               GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(G, {Message.Create(G.Handle, &H7B, G.Handle, New IntPtr(-1))})
               Assert.True(Cm.Visible)
               Cm.Close()
           End Sub)
    End Sub

    ''' <summary>C-05: a voucher with the stock lines of a delivery note, modified from the register with another number, moves
    ''' those lines to the new number (they kept the old one, while the voucher's own lines took the new).</summary>
    <Fact> Sub C05_StockDelComprobanteRenumerado()
        Compra(Emp, "0001-00000161", 100)
        Emp.Valor("Insert or ignore into VCodigo (grupo, codigo, nombre) values ('01', 'ART00001', 'ARTICULO')")
        Emp.Valor("Insert into SStock (cuit, tipo_compr, numero, fecha, codigo, cantidad, importe, nrofact, fechafact, tipo, detalle, depósito) values (@p0, '001', '0001-00000009', @p1, '01ART00001', 2, 50, '0001-00000161', @p2, 1, 'ARTICULO', '01')",
                  Cuit, Today.ToString("yyyy-MM-dd"), CInt(Today.ToString("yyyyMM")))
        Emp.Valor("Update FEmpres set CatStock=1")
        Try
            UI(Sub()
                   Pulsar(Menu(Ingresar(), "TSBIvaC"))
                   Dim Iv = Forma("Ivacompras"), DGV = Ctl(Of DataGridView)(Iv, "DGV")
                   Esperar(Function() Not Ctl(Of Control)(Iv, "PicLoading").Visible AndAlso DGV.Rows.Count > 0)
                   DGV.CurrentCell = Fila(DGV, "DGVNumero", "0001-00000161").Cells("DGVNumero")
                   Responder(Function(f) f.Name = "ComprasCarga", Sub(f)
                                                                      Campo(Of MaskedTextBox)(f, "MaskNumero").Text = "0001-00000162"
                                                                      Campo(Of Button)(f, "Registra").PerformClick()
                                                                  End Sub)
                   Pulsar(Menu(Iv, "_Tlb_M"))
               End Sub)
        Finally
            Emp.Valor("Update FEmpres set CatStock=0")
        End Try
        Assert.Equal("0001-00000162", Emp.Valor("Select group_concat(nrofact) from SStock where numero='0001-00000009'"))
    End Sub
End Class

' Deletes in the lists behind the users' permissions (Datos de la empresa, Seguridad), whose 'B' is the right to delete.
Public Class BajaSinPermiso
    Inherits EmpresaConNombre
    Implements IClassFixture(Of Empresa)
    Sub New(e As Empresa)
        MyBase.New(e)
        Compras.Proveedor(Emp)
    End Sub

    ''' <summary>C-21, V-37: a user who may add and modify suppliers and points of sale (CAM) but not delete them deletes
    ''' neither. Users and permissions are a full-version function (NoLiberado): the test begins behind the licence check.</summary>
    <Fact> Sub C21_V37_BajaSinPermisoDeBaja()
        Dim Solo = Programa.GetType("Gestión.Declaraciones").GetField("SoloUnUser")
        Try
            UI(Sub()
                   Usuario(Entrar(), "CmAgrega", "clave3", "Pedro", Sub(f)
                                                                        Dim G = Ctl(Of DataGridView)(f, "DGVPermisos")
                                                                        For Each M In {"ComprasConfigura", "VentasConfigura"}
                                                                            G("DGVPermisosPTipo", Array.IndexOf(Columna(G, "DGVPermisosPModulo"), M)).Value = "CAM"
                                                                        Next
                                                                    End Sub)
                   Solo.SetValue(Nothing, False) ' as a start has it: this run logged in while the company had one user
                   Dim P = Entrar("clave3")
                   Pulsar(Item(P, "ModCompras", "ConfCompras", "Datosprove"))
                   Dim DGV = Ctl(Of DataGridView)(Forma("Proveedores"), "DGV")
                   DGV.CurrentCell = Fila(DGV, "DGVCuit", Compras.Cuit).Cells("DGVProveedor")
                   Responder(DialogResult.Yes)
                   Pulsar(Menu(Forma("Proveedores"), "_Tlb_B"))
                   Responder(Function(f) f.Name = "ZPV", Sub(f)
                                                             Dim G = Campo(Of DataGridView)(f, "DGV")
                                                             G.CurrentCell = Fila(G, "DGVTipocomp", "006").Cells("DGVNombre")
                                                             Responder(DialogResult.Yes)
                                                             Pulsar(Menu(f, "_Tlb_B"))
                                                             f.Close()
                                                         End Sub)
                   Pulsar(Item(P, "ModVentas", "ConfVentas", "MenuVtoComprobantes"))
               End Sub)
        Finally
            Solo.SetValue(Nothing, True)
        End Try
        Assert.Equal("1|1", Emp.Valor("Select (Select count(*) from CCuit where cuit=@p0) || '|' || (Select count(*) from VPVtas where codigo='0001' and tipocomp='006')", Compras.Cuit))
    End Sub
End Class
