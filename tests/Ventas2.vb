' Sales, second part (jobs.md §2): a quote sent as a delivery note, the quote and sales summaries, delivery
' notes brought into an invoice, a sale copied and modified from the register, a sale printed to PDF, the mass-emission
' templates (add, modify, delete, adjustment, report).
Imports System.Reflection

Public Class Ventas2
    Implements IClassFixture(Of Empresa)
    Private ReadOnly Emp As Empresa
    Private Const Cuit = Ventas.Cuit

    Sub New(e As Empresa)
        Emp = e
        Emp.Vincular("001-Su empresa ")
        Ventas.Cliente(Emp)
    End Sub

    ''' <summary>In the open ZVentascarga: the first line's unit price changed, back to the header, kept with that button.</summary>
    Private Shared Sub Reprecia(V As Form, Unitario As String, Boton As String)
        Campo(Of Button)(V, "CmIr").PerformClick()
        Tipear(Campo(Of DataGridView)(V, "DGV"), "DGVUnitario", 0, Unitario)
        Campo(Of Button)(V, "CmVuelve").PerformClick()
        Campo(Of Button)(V, Boton).PerformClick()
    End Sub

    Private Sub Presupuesto(Numero As String, Cantidad As Double, Unitario As Double)
        Emp.Valor("Insert into VPresup (numero, dia, cuit, proveedor, imputacion, sucursal, vende, neto, iva_ri, iva_perc, ib_perc, gcia_perc, otros_perc, bruto, moneda, status, DescCl, DescOp) " &
                  "values (@p0, @p1, @p2, 'CLIENTE PRUEBA SA', '01', '01', '01', @p3, @p4, 0, 0, 0, 0, @p5, 0, 0, 0, 0)", Numero, Today.ToString("yyyy-MM-dd"), Cuit, Cantidad * Unitario, Cantidad * Unitario * 0.21, Cantidad * Unitario * 1.21)
        Emp.Valor("Insert into VPresupDet (numero, orden, cantidad, codigo, detalle, unitario, importe, iva) values (@p0, 1, @p1, '9999999999', 'Flete', @p2, @p3, 21)", Numero, Cantidad, Unitario, Cantidad * Unitario)
    End Sub

    ''' <summary>Opens a register (sales, or quotes as ZIvaventas2), waits for its data and selects the row of this number.</summary>
    Private Function Registro(P As Form, Boton As String, Numero As String) As Form
        Pulsar(If(Boton = "MPresup2", Item(P, "ModVentas", "MPresup0", Boton), Menu(P, Boton)))
        Dim F As Form = If(Boton = "MPresup2", Programa.GetType("Gestión.Declaraciones").GetProperty("ZIvaventas2").GetValue(Nothing), Forma("ZIvaventas")), DGV = Ctl(Of DataGridView)(F, "DGV")
        Esperar(Function() Not Ctl(Of Control)(F, "PicLoading").Visible)
        DGV.CurrentCell = DGV("DGVNumero", Array.IndexOf(Columna(DGV, "DGVNumero"), Numero))
        Return F
    End Function

    ''' <summary>Answers StockCarga (opened by TlbRemitir) once its Load has run (it pumps messages midway): number, Registrar.</summary>
    Private Shared Sub Remitir(Numero As String)
        Responder(Function(x) x.Name = "StockCarga", Sub(S)
                                                        Dim T As New Timer With {.Interval = 50}
                                                        AddHandler T.Tick, Sub()
                                                                               If Campo(Of MaskedTextBox)(S, "MaskCuit").Text <> Cuit Then Return
                                                                               T.Dispose()
                                                                               Campo(Of MaskedTextBox)(S, "MaskNumero").Text = Numero
                                                                               Campo(Of Button)(S, "Registra").PerformClick()
                                                                           End Sub
                                                        T.Start()
                                                    End Sub)
    End Sub

    ''' <summary>V-04: a quote sent from the quotes' list becomes a delivery note: its lines go to SStock and the quote records it.</summary>
    <Fact> Sub V04_RemitirPresupuesto()
        Presupuesto("00000401", 2, 100)
        UI(Sub()
               Dim P = Ingresar()
               Licenciada() ' quotes are for licensed copies
               Assert.True(Item(P, "ModVentas", "MPresup0").Enabled)
               Dim F = Registro(P, "MPresup2", "00000401")
               Remitir("0001-00000077")
               Pulsar(Menu(F, "TlbRemitir"))
               Assert.Equal("2.0|100.0|Flete|01", Emp.Valor("Select cantidad || '|' || importe || '|' || detalle || '|' || depósito from SStock where tipo=2 and numero='0001-00000077' and cuit=@p0", Cuit))
               Assert.Equal(" R 0001-00000077", Emp.Valor("Select factura from VPresup where numero='00000401'"))
           End Sub)
    End Sub

    ''' <summary>V-05: the quotes' summary (Presupuestos > Resumen) totals the quotes of the period, not the sales.</summary>
    <Fact> Sub V05_ResumenDePresupuestos()
        Emp.Valor("Delete from VPresup") ' the period's only quotes
        Presupuesto("00000501", 2, 175)
        Presupuesto("00000502", 1, 200)
        Ventas.Venta(Emp, "0009-00000500", 90)
        UI(Sub()
               Dim P As Object = Ingresar()
               Licenciada() : Assert.True(P.MPresup0.Enabled) : Pulsar(P.MPresup3) ' quotes are for licensed copies
               Dim DGV = Ctl(Of DataGridView)(Programa.GetType("Gestión.Declaraciones").GetProperty("ZResumenVentas2").GetValue(Nothing), "DGV")
               Assert.Equal(550.0, CDbl(DGV("DGVNeto", 0).Value), 2) ' 2 x 175 + 200, and not the sale's 90
           End Sub)
    End Sub

    ''' <summary>V-29: the sales summary totals the period's sales by account (tab 0), by VAT rate and, grouped by voucher at the
    ''' first choice, per voucher (tab 2), and the collections by account (tab 4); every tab loads.</summary>
    <Fact> Sub V29_ResumenDeImputaciones()
        Ventas.Venta(Emp, "0009-00002901", 300)
        Emp.Valor("Insert into VCobros (dia, fecha_pago, cuit, proveedor, tipo_compr, numero, num_op, imputac, pagos, iva, gcias, ibrutos, sijp) values (@p0, @p0, @p1, 'CLIENTE PRUEBA SA', '001', '0009-00002901', 5, '10', 363, 0, 0, 0, 0)", Today.ToString("yyyy-MM-dd"), Cuit)
        UI(Sub()
               Pulsar(Item(Ingresar(), "ModVentas", "Procesaventas", "Resumenimputacionesv")) ' the toolbar's shortcut is for licensed copies
               Dim F = Forma("ZResumenVentas"), Tab = Campo(Of Object)(F, "SSTab1")
               Assert.Equal(CDbl(Emp.Valor("Select sum(neto) from VVentas")), CDbl(Ctl(Of DataGridView)(F, "DGV")("DGVNeto", 0).Value), 2)
               For i = 1 To 4 : Tab.SelectedIndex = i : Next
               Assert.Equal(CDbl(Emp.Valor("Select sum(pagos) from VCobros")), CDbl(Ctl(Of Control)(F, "Lb1_7").Text), 2)
               Tab.SelectedIndex = 2
               Assert.Equal(CDbl(Emp.Valor("Select sum(importe) from VDetall")), CDbl(Ctl(Of Control)(F, "Lb1_8").Text), 2)
               Pulsar(Campo(Of ToolStripMenuItem)(F, "ChAgrupaNro"))
               Assert.Contains("0009-00002901", Columna(Ctl(Of DataGridView)(F, "DGVComp"), "DGVCompNumero"))
           End Sub)
    End Sub

    ''' <summary>V-29: the summary by account printed after the other tabs were shown lists its own rows (it printed the query of
    ''' the tab loaded last: the IIBB withholdings', none).</summary>
    <Fact> Sub V29_InformeTrasOtrasSolapas()
        Ventas.Venta(Emp, "0009-00002902", 200)
        Dim Informe As String = Nothing
        UI(Sub()
               Pulsar(Item(Ingresar(), "ModVentas", "Procesaventas", "Resumenimputacionesv"))
               Dim F = Forma("ZResumenVentas"), Tab = Campo(Of Object)(F, "SSTab1")
               For Each i In {1, 2, 4, 3, 0} : Tab.SelectedIndex = i : Next
               Responder(Function(d) d.Name = "FrmReport", Sub(d)
                                                               Informe = Text.Encoding.Unicode.GetString(CObj(d).ReportViewer1.LocalReport.Render("Excel", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing))
                                                               d.Close()
                                                           End Sub)
               Pulsar(Campo(Of ToolStripItem)(F, "_Tlb_Impresion0"))
           End Sub)
        Assert.Contains("Casa central", Informe) ' the branch of the account's row
    End Sub

    ''' <summary>V-09: a delivery note of the customer chosen in the invoice's list brings its lines; registered, the invoice keeps
    ''' them and the note records the invoice.</summary>
    <Fact> Sub V09_RemitoEnLaFactura()
        Emp.Valor("Insert into SStock (cuit, numero, fecha, codigo, cantidad, importe, tipo, detalle, depósito) values (@p0, '0002-00000009', @p1, '9999999999', 3, 50, 2, 'Caja', '01')", Cuit, Today.ToString("yyyy-MM-dd"))
        UI(Sub()
               Dim Numero = Ventas.Vender(Ingresar(), Sub(F)
                                                          Ventas.Cabecera(F)
                                                          Dim L = Campo(Of ListBox)(F, "List1")
                                                          L.SetSelected(0, True) : Application.DoEvents()
                                                          GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(L, {EventArgs.Empty})
                                                          Assert.Equal("150", Columna(Campo(Of DataGridView)(F, "DGV"), "DGVImporte")(0).Split(","c)(0))
                                                          Campo(Of Button)(F, "CmVuelve").PerformClick()
                                                      End Sub)
               Assert.Equal("1|Caja|150.0", Emp.Valor("Select count(*) || '|' || max(detalle) || '|' || max(importe) from VDetall where tipo_compr='001' and numero=@p0", Numero))
               Assert.Equal("001|" & Numero, Emp.Valor("Select tipo_compr || '|' || nrofact from SStock where numero='0002-00000009'"))
           End Sub)
    End Sub

    ''' <summary>V-11: from the register, a sale copied is saved with the next number of its point of sale; modified, it keeps its
    ''' number with the new amount and lines.</summary>
    <Fact> Sub V11_CopiaYModificacion()
        Ventas.Venta(Emp, "0001-00001100", 100)
        UI(Sub()
               Dim P = Ingresar(), F = Registro(P, "TSBIvaV", "0001-00001100")
               Responder(Function(x) x.Name = "ZVentascarga", Sub(V) Campo(Of Button)(V, "Registra").PerformClick())
               Dim Copia = "0001-" & (CLng(Emp.Valor("Select max(cast(substr(numero, 6) as integer)) from VVentas where tipo_compr='001' and numero like '0001-%'")) + 1).ToString("D8")
               Pulsar(Menu(F, "_Tlb_C"))
               Assert.Equal(121.0, CDbl(Emp.Valor("Select bruto from VVentas where tipo_compr='001' and numero=@p0", Copia)), 2)
               Assert.Equal("Servicio", Emp.Valor("Select detalle from VDetall where tipo_compr='001' and numero=@p0", Copia))
               F = Registro(P, "TSBIvaV", "0001-00001100")
               Responder(Function(x) x.Name = "ZVentascarga", Sub(V) Reprecia(V, "200", "Registra"))
               Pulsar(Menu(F, "_Tlb_M"))
               Assert.Equal(242.0, CDbl(Emp.Valor("Select bruto from VVentas where tipo_compr='001' and numero='0001-00001100'")), 2)
               Assert.Equal("1|200.0", Emp.Valor("Select count(*) || '|' || max(importe) from VDetall where tipo_compr='001' and numero='0001-00001100'"))
           End Sub)
    End Sub

    ''' <summary>S-06, V-38: two articles typed in the new-row line of the price list's articles (group 01) are saved with their
    ''' codes, names and the form's 21% rate.</summary>
    <Fact> Sub V38_ArticulosTipeados()
        UI(Sub()
               Responder(Function(x) x.Name = "ZListas", Sub(L)
                                                            Dim A = Configuracion.Articulos(L, "01")
                                                            For Each Articulo In {"1=Tornillo", "2=Arandela"}
                                                                Dim F = If(Articulo.StartsWith("1"), 0, A.NewRowIndex) ' the first line, then the new-row line
                                                                Tipear(A, "DGVACodigo", F, Articulo.Split("="c)(0)) : Tipear(A, "DGVANombre", F, Articulo.Split("="c)(1))
                                                            Next
                                                            A.CurrentCell = A("DGVACodigo", 0)
                                                            L.Close()
                                                        End Sub)
               Pulsar(Item(Ingresar(), "ModVentas", "ConfVentas", "Listasprecios"))
               Assert.Equal("00000001|Tornillo|21.0;00000002|Arandela|21.0", Emp.Valor("Select group_concat(codigo || '|' || nombre || '|' || iva, ';') from (Select * from VCodigo where grupo='01' order by codigo)"))
           End Sub)
    End Sub

    ''' <summary>S-06, V-38: a code typed into a line that has only its price, kept above the saved article 00000100, goes to that
    ''' line by Tab and the form goes on (under Mono the grid ended the program and wrote the code into the other article).</summary>
    <Fact> Sub V38_CodigoEnLineaDePrecio()
        Emp.Valor("Insert into VGrupos (codigo, nombre) values ('05', 'Herramientas')")
        Emp.Valor("Insert into VCodigo (grupo, codigo, nombre, precio, iva, iibb, costo, margen, costoad, costoporc) values ('05', '00000100', 'Taladro 500W', 45000, 21, 4, 45000, 0, 0, 0)")
        UI(Sub()
               Responder(Function(x) x.Name = "ZListas", Sub(L)
                                                            Dim A = Configuracion.Articulos(L, "05")
                                                            Tipear(A, "DGVAPrecio", A.NewRowIndex, "1200")
                                                            Esperar(Function() A.RowCount = 3 AndAlso Convert.ToString(A("DGVACodigo", 0).Value) = "")
                                                            A.CurrentCell = A("DGVACodigo", 0) : A.BeginEdit(True) : A.EditingControl.Text = "050"
                                                            GetType(DataGridView).GetMethod("ProcessDialogKey", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(A, {Keys.Tab})
                                                            Application.DoEvents()
                                                            L.Close()
                                                        End Sub)
               Pulsar(Item(Ingresar(), "ModVentas", "ConfVentas", "Listasprecios"))
               Assert.Equal("00000050|1200.0;00000100|45000.0", Emp.Valor("Select group_concat(codigo || '|' || precio, ';') from (Select * from VCodigo where grupo='05' order by codigo)"))
           End Sub)
    End Sub

    ''' <summary>V-38: a group deleted takes its articles with it, as its question says (left behind, the group added again with its
    ''' code failed on its sample article: UNIQUE constraint failed).</summary>
    <Fact> Sub V38_GrupoBorradoConSusArticulos()
        Emp.Valor("Insert into VGrupos (codigo, nombre) values ('08', 'Varios')")
        Emp.Valor("Insert into VCodigo (grupo, codigo, nombre, precio, iva, iibb, costo, margen, costoad, costoporc) values ('08', '00000001', 'Articulo ejemplo', 0, 0, 0, 0, 0, 0, 0)")
        UI(Sub()
               Responder(Function(x) x.Name = "ZListas", Sub(L)
                                                            Campo(Of Object)(L, "SSTab1").SelectedIndex = 1
                                                            Dim G = Campo(Of DataGridView)(L, "DGVG")
                                                            G.CurrentCell = Fila(G, "DGVGCodigo", "08").Cells("DGVGNombre")
                                                            Responder(DialogResult.Yes)
                                                            Pulsar(Campo(Of ToolStripItem)(L, "_Tlb_B"))
                                                            L.Close()
                                                        End Sub)
               Pulsar(Item(Ingresar(), "ModVentas", "ConfVentas", "Listasprecios"))
           End Sub)
        Assert.Equal(0L, Emp.Valor("Select count(*) from VCodigo where grupo='08'"))
    End Sub

    ''' <summary>S-06, V-38: an article's name typed, then the new-row line entered below it, the line keeps the name (Mono's grid
    ''' cancelled the line's edit: it showed its old name, which its next edit saved over the new one).</summary>
    <Fact> Sub V38_LineaSobreLaNueva()
        Emp.Valor("Insert into VGrupos (codigo, nombre) values ('11', 'Uno')")
        Emp.Valor("Insert into VCodigo (grupo, codigo, nombre, precio, iva, iibb, costoad, costoporc, usa) values ('11', '00000001', 'Articulo ejemplo', 0, 0, 0, 0, 0, 1)")
        Dim Visto As String = Nothing
        UI(Sub()
               Responder(Function(x) x.Name = "ZListas", Sub(L)
                                                            Dim A = Configuracion.Articulos(L, "11")
                                                            Tipear(A, "DGVANombre", 0, "Pala")
                                                            A.CurrentCell = A("DGVACodigo", A.NewRowIndex) : Application.DoEvents()
                                                            Visto = Convert.ToString(A("DGVANombre", 0).Value)
                                                            L.Close()
                                                        End Sub)
               Pulsar(Item(Ingresar(), "ModVentas", "ConfVentas", "Listasprecios"))
           End Sub)
        Assert.Equal("Pala", Visto)
    End Sub

    ''' <summary>S-06, V-38: a code typed without its zeros ("45") into another article of a group that has 00000045 is refused as
    ''' used, and that article's sales lines keep its code (the check looked for "45": they were moved onto 00000045's key).</summary>
    <Fact> Sub V38_CodigoUsadoSinCeros()
        Emp.Valor("Insert into VGrupos (codigo, nombre) values ('12', 'Dos')")
        Emp.Valor("Insert into VCodigo (grupo, codigo, nombre, precio, iva, iibb, costoad, costoporc, usa) values ('12', '00000045', 'Tornillo', 0, 0, 0, 0, 0, 1), ('12', '00000046', 'Tuerca', 0, 0, 0, 0, 0, 1)")
        Emp.Valor("Insert into VDetall (tipo_compr, numero, orden, cantidad, codigo, detalle) values ('001', '0001-00004600', 1, 1, '1200000046', 'Tuerca')")
        UI(Sub()
               Responder(Function(x) x.Name = "ZListas", Sub(L)
                                                            Dim A = Configuracion.Articulos(L, "12")
                                                            Tipear(A, "DGVACodigo", Array.IndexOf(Columna(A, "DGVACodigo"), "00000046"), "45")
                                                            L.Close()
                                                        End Sub)
               Pulsar(Item(Ingresar(), "ModVentas", "ConfVentas", "Listasprecios"))
               Assert.Contains(Mensajes, Function(m) m.EndsWith(": El código ingresado ya se encuentra utilizado."))
           End Sub)
        Assert.Equal("1200000046", Emp.Valor("Select codigo from VDetall where numero='0001-00004600'"))
    End Sub

    ''' <summary>V-02: from the quotes' list, a quote copied is saved with the next number and its line; modified, it keeps its number
    ''' with the new amount; deleted, it leaves the list and VPresup with its lines (a licensed copy).</summary>
    <Fact> Sub V02_CopiaModificacionYBajaDePresupuesto()
        Presupuesto("00000601", 1, 100)
        UI(Sub()
               Dim P = Ingresar()
               Licenciada() ' quotes are for licensed copies
               Dim F = Registro(P, "MPresup2", "00000601"), DGV = Ctl(Of DataGridView)(F, "DGV")
               Dim Copia = (CLng(Emp.Valor("Select max(cast(numero as integer)) from VPresup")) + 1).ToString("D8")
               Responder(Function(x) x.Name = "ZVentascarga", Sub(V) Campo(Of Button)(V, "Registra").PerformClick())
               Pulsar(Menu(F, "_Tlb_C"))
               Assert.Equal("121.0|Flete", Emp.Valor("Select bruto || '|' || detalle from VPresup, VPresupDet where VPresup.numero=VPresupDet.numero and VPresup.numero=@p0", Copia))
               F = Registro(P, "MPresup2", "00000601")
               Responder(Function(x) x.Name = "ZVentascarga", Sub(V) Reprecia(V, "150", "Registra"))
               Pulsar(Menu(F, "_Tlb_M"))
               Assert.Equal("181.5|1|150.0", Emp.Valor("Select bruto || '|' || (Select count(*) || '|' || max(importe) from VPresupDet where numero='00000601') from VPresup where numero='00000601'"))
               DGV = Ctl(Of DataGridView)(Registro(P, "MPresup2", Copia), "DGV")
               Responder(DialogResult.Yes)
               Pulsar(Menu(DGV.FindForm(), "_Tlb_B"))
               Assert.Equal(0L, Emp.Valor("Select count(*) from VPresup where numero=@p0", Copia))
               Assert.Equal(0L, Emp.Valor("Select count(*) from VPresupDet where numero=@p0", Copia))
               Esperar(Function() Not Ctl(Of Control)(DGV.FindForm(), "PicLoading").Visible)
               Assert.DoesNotContain(Copia, Columna(DGV, "DGVNumero"))
           End Sub)
    End Sub

    ''' <summary>V-15: a sale of the register sent to PDF through its print dialog (a licensed copy: begins behind the licence check).</summary>
    <Fact> Sub V15_ComprobanteEnPdf()
        Ventas.Venta(Emp, "0009-00001500", 80)
        Emp.Valor("Update VVentas set cae='71234567890123', vtocae=@p0 where numero='0009-00001500'", Today.ToString("yyyy-MM-dd")) ' PDF and e-mail are for a sale with its CAE
        Emp.Valor("Update FEmpres set RECE=1") ' whose register shows the CAE
        UI(Sub()
               Dim P = Ingresar()
               Licenciada()
               Dim F = Registro(P, "TSBIvaV", "0009-00001500")
               Responder(Function(x) x.Name = "ZImprimeFact", Sub(I) Campo(Of Button)(I, "CmPDF").PerformClick())
               Dim Pdf = NuevoPdf(Sub() Pulsar(Menu(F, "_Tlb_SendFact")))
               Assert.StartsWith("001 0009-00001500", IO.Path.GetFileName(Pdf))
               Assert.Matches(" 0009-00001500 .* 80 +16,8 .* 96,8 .* Servicio +80 +80 +21 ", Ventas.Renglon(Pdf, "0009-00001500 20-22222222-3")) ' the voucher, its VAT, total and line
           End Sub)
        Emp.Valor("Update FEmpres set RECE=0")
    End Sub

    ''' <summary>V-17: a mass-emission template added through ZVentascarga, modified (its line's price) and deleted; the customer's
    ''' template of another type with the same cycle keeps its amounts (the modification was written over it too).</summary>
    <Fact> Sub V17_PlantillasAltaModificacionYBaja()
        Emp.Valor("Insert or ignore into VMasiva (cuit, proveedor, tipo_compr, numero, imputacion, sucursal, vende, neto, iva_ri, iva_perc, ib_perc, gcia_perc, otros_perc, bruto, cuotas, gracia, lapso, moneda, ciclo) " &
                  "values (@p0, 'CLIENTE PRUEBA SA', '006', '0001', '01', '01', '01', 100, 21, 0, 0, 0, 0, 121, 1, 0, 0, 0, 1)", Cuit)
        Dim Otra = Emp.Valor("Select bruto from VMasiva where cuit=@p0 and tipo_compr='006' and ciclo=1", Cuit)
        UI(Sub()
               Dim P As Object = Ingresar()
               Pulsar(P.Menumasiva)
               Dim F = Forma("ZVentasmasivas"), DGV = Ctl(Of DataGridView)(F, "DGV")
               Responder(Function(x) x.Name = "ZVentascarga", Sub(V)
                                                                  Ventas.Cabecera(V) : Ventas.Linea(V, 1000)
                                                                  Campo(Of Button)(V, "Agrega").PerformClick()
                                                              End Sub)
               Pulsar(Menu(F, "_Tlb_A"))
               Assert.Equal("1210.0|1000.0", Emp.Valor("Select bruto || '|' || importe from VMasiva, VMasivaDet where VMasiva.cuit=VMasivaDet.cuit and VMasiva.tipo_compr=VMasivaDet.tipo_compr and VMasiva.ciclo=VMasivaDet.ciclo and VMasiva.cuit=@p0 and VMasiva.tipo_compr='001'", Cuit))
               DGV.CurrentCell = DGV("DGVCuit", Array.IndexOf(Columna(DGV, "DGVTipoCompr"), "001"))
               Responder(Function(x) x.Name = "ZVentascarga", Sub(V) Reprecia(V, "2000", "Agrega"))
               Pulsar(Menu(F, "_Tlb_M"))
               Assert.Equal("2420.0|1|2000.0", Emp.Valor("Select bruto || '|' || (Select count(*) || '|' || max(importe) from VMasivaDet where cuit=@p0 and tipo_compr='001') from VMasiva where cuit=@p0 and tipo_compr='001'", Cuit))
               Assert.Equal(Otra, Emp.Valor("Select bruto from VMasiva where cuit=@p0 and tipo_compr='006' and ciclo=1", Cuit))
               DGV.CurrentCell = DGV("DGVCuit", Array.IndexOf(Columna(DGV, "DGVTipoCompr"), "001"))
               Responder(DialogResult.Yes)
               Pulsar(Menu(F, "_Tlb_B"))
               Assert.Equal(0L, Emp.Valor("Select count(*) from VMasiva where cuit=@p0 and tipo_compr='001'", Cuit))
               Assert.DoesNotContain("001", Columna(DGV, "DGVTipoCompr"))
               Assert.Equal(0L, Emp.Valor("Select count(*) from VMasivaDet where cuit=@p0 and tipo_compr='001'", Cuit))
           End Sub)
    End Sub

    ''' <summary>V-17: a template copied is saved as the customer's next cycle with the same lines, and the list shows it.</summary>
    <Fact> Sub V17_CopiaDePlantilla()
        Emp.Valor("Insert into VMasiva (cuit, proveedor, tipo_compr, numero, imputacion, sucursal, vende, neto, iva_ri, iva_perc, ib_perc, gcia_perc, otros_perc, bruto, cuotas, gracia, lapso, moneda, ciclo) " &
                  "values (@p0, 'CLIENTE PRUEBA SA', '003', '0001', '01', '01', '01', 500, 105, 0, 0, 0, 0, 605, 1, 0, 0, 0, 1)", Cuit)
        Emp.Valor("Insert into VMasivaDet (cuit, tipo_compr, ciclo, orden, cantidad, codigo, detalle, unitario, importe, iva, depósito) values (@p0, '003', 1, 1, 1, '9999999999', 'Abono', 500, 500, 21, '01')", Cuit)
        UI(Sub()
               Dim P As Object = Ingresar()
               Pulsar(P.Menumasiva)
               Dim F = Forma("ZVentasmasivas"), DGV = Ctl(Of DataGridView)(F, "DGV")
               DGV.CurrentCell = DGV("DGVCuit", Array.IndexOf(Columna(DGV, "DGVTipoCompr"), "003"))
               Responder(Function(x) x.Name = "ZVentascarga", Sub(V) Campo(Of Button)(V, "Agrega").PerformClick())
               Pulsar(Menu(F, "_Tlb_C"))
               Assert.Equal("605.0|500.0|Abono", Emp.Valor("Select bruto || '|' || importe || '|' || detalle from VMasiva, VMasivaDet where VMasiva.cuit=VMasivaDet.cuit and VMasiva.tipo_compr=VMasivaDet.tipo_compr and VMasiva.ciclo=VMasivaDet.ciclo and VMasiva.cuit=@p0 and VMasiva.tipo_compr='003' and VMasiva.ciclo=2", Cuit))
               Assert.Contains("2", Columna(DGV, "DGVCiclo"))
           End Sub)
    End Sub

    ''' <summary>V-17: the information button of the templates' list with no template shown does nothing (it threw on the missing
    ''' current row).</summary>
    <Fact> Sub V17_InformacionSinPlantillas()
        Emp.Valor("Delete from VMasiva")
        UI(Sub()
               Pulsar(CObj(Ingresar()).Menumasiva)
               Campo(Of ToolStripSplitButton)(Forma("ZVentasmasivas"), "_Tlb_Info").PerformButtonClick()
           End Sub)
    End Sub

    ''' <summary>V-17: a currency chosen in the templates' list filter leaves the templates in that currency (the filter's combos
    ''' had no handler, so the list stayed whole).</summary>
    <Fact> Sub V17_FiltroDePlantillasPorMoneda()
        Emp.Valor("Delete from VMasiva")
        Emp.Valor("Insert into VMasiva (cuit, proveedor, tipo_compr, numero, imputacion, sucursal, vende, neto, iva_ri, iva_perc, ib_perc, gcia_perc, otros_perc, bruto, cuotas, gracia, lapso, moneda, ciclo) " &
                  "values (@p0, 'CLIENTE PRUEBA SA', '002', '0001', '01', '01', '01', 500, 105, 0, 0, 0, 0, 605, 1, 0, 0, 0, 1), (@p0, 'CLIENTE PRUEBA SA', '003', '0001', '01', '01', '01', 500, 105, 0, 0, 0, 0, 605, 1, 0, 0, 1, 1)", Cuit)
        UI(Sub()
               Pulsar(CObj(Ingresar()).Menumasiva)
               Dim F = Forma("ZVentasmasivas")
               Elegir(Campo(Of ToolStripComboBox)(F, "CbMon"), "1-")
               Assert.Equal({"003"}, Columna(Ctl(Of DataGridView)(F, "DGV"), "DGVTipoCompr"))
           End Sub)
        Emp.Valor("Delete from VMasiva")
    End Sub

    ''' <summary>V-20: the adjustment coefficient applies to the template's amounts and to each of its lines.</summary>
    <Fact> Sub V20_AjusteDePlantillas()
        Emp.Valor("Insert into VMasiva (cuit, proveedor, tipo_compr, numero, imputacion, sucursal, vende, neto, iva_ri, iva_perc, ib_perc, gcia_perc, otros_perc, bruto, cuotas, gracia, lapso, moneda, ciclo) " &
                  "values (@p0, 'CLIENTE PRUEBA SA', '002', '0001', '01', '01', '01', 500, 105, 0, 0, 0, 0, 605, 1, 0, 0, 0, 1)", Cuit)
        Emp.Valor("Insert into VMasivaDet (cuit, tipo_compr, ciclo, orden, cantidad, codigo, detalle, unitario, importe, iva, depósito) values (@p0, '002', 1, 1, 1, '9999999999', 'Abono', 300, 300, 21, '01'), (@p0, '002', 1, 2, 1, '9999999999', 'Soporte', 200, 200, 21, '01')", Cuit)
        UI(Sub()
               Dim P As Object = Ingresar()
               Pulsar(P.Menumasiva)
               Responder(Function(x) x.GetType().Name <> "MessageBoxForm", Sub(x)
                                                                               Todos(x).OfType(Of TextBox).First().Text = "1.10"
                                                                               x.DialogResult = DialogResult.OK
                                                                           End Sub)
               Pulsar(Campo(Of ToolStripItem)(Forma("ZVentasmasivas"), "Tlb_AjustaValores"))
               Assert.Equal("550.0|115.5|665.5", Emp.Valor("Select neto || '|' || iva_ri || '|' || bruto from VMasiva where cuit=@p0 and tipo_compr='002'", Cuit))
               Assert.Equal("330.0|220.0", Emp.Valor("Select group_concat(importe, '|') from (Select importe from VMasivaDet where cuit=@p0 and tipo_compr='002' order by orden)", Cuit))
           End Sub)
    End Sub

    ''' <summary>V-20: a coefficient that is not a number is refused with the adjustment's message (it threw a conversion error).</summary>
    <Fact> Sub V20_CoeficienteNoNumerico()
        UI(Sub()
               Pulsar(CObj(Ingresar()).Menumasiva)
               Responder(Function(x) x.GetType().Name <> "MessageBoxForm", Sub(x)
                                                                               Todos(x).OfType(Of TextBox).First().Text = "abc"
                                                                               x.DialogResult = DialogResult.OK
                                                                           End Sub)
               Pulsar(Campo(Of ToolStripItem)(Forma("ZVentasmasivas"), "Tlb_AjustaValores"))
               Assert.Contains(Mensajes, Function(m) m.Contains("el coeficiente no puede ser inferior a cero ni superior a dos"))
           End Sub)
    End Sub

    ''' <summary>V-21: the mass-emission report saved as PDF (a licensed copy: begins behind the licence check).</summary>
    <Fact> Sub V21_InformeEmisionMasivaEnPdf()
        Emp.Valor("Insert or ignore into VMasiva (cuit, proveedor, tipo_compr, numero, imputacion, sucursal, vende, neto, iva_ri, iva_perc, ib_perc, gcia_perc, otros_perc, bruto, cuotas, gracia, lapso, moneda, ciclo) " &
                  "values (@p0, 'CLIENTE PRUEBA SA', '006', '0001', '01', '01', '01', 100, 21, 0, 0, 0, 0, 121, 1, 0, 0, 0, 1)", Cuit)
        UI(Sub()
               Dim P As Object = Ingresar()
               Licenciada()
               Pulsar(P.Menumasiva)
               Dim Pdf = NuevoPdf(Sub() Pulsar(Campo(Of ToolStripItem)(Forma("ZVentasmasivas"), "_Tlb_Impresion2")))
               Assert.StartsWith("Emisión automática de comprobantes", IO.Path.GetFileName(Pdf))
               Assert.Matches(" 006 +0001 .* 100,00 +21,00 .* 121,00 ", Ventas.Renglon(Pdf, "SA 006 ")) ' the template's row
           End Sub)
    End Sub

    ''' <summary>V-06: an article's code typed into a new sale line, then Tab, fills the line from the price list (under Mono the line
    ''' stayed empty: Mono raises CellValidated before the typed value is in its cell).</summary>
    <Fact> Sub V06_CodigoTipeadoLlenaLaLinea()
        Emp.Valor("Insert or ignore into VCodigo (grupo, codigo, nombre, precio, iva, iibb, costo, margen, costoad, costoporc, usa) values ('01', '00000047', 'LIJA', 30, 21, 0, 20, 50, 0, 0, 1)")
        Dim Numero As String = Nothing
        UI(Sub()
               Numero = Ventas.Vender(Ingresar(), Sub(F)
                                                      Ventas.Cabecera(F)
                                                      Dim G = Campo(Of DataGridView)(F, "DGV"), Fila = G.CurrentCell.RowIndex
                                                      Tipear(G, "DGVCantidad", Fila, "2")
                                                      G.CurrentCell = G("DGVCodigo", Fila) : Application.DoEvents() : G.BeginEdit(True) : G.EditingControl.Text = "0100000047"
                                                      G.EditingControl.PreProcessMessage(Message.Create(G.EditingControl.Handle, &H100, New IntPtr(Keys.Tab), IntPtr.Zero)) ' Tab's WM_KEYDOWN
                                                      Application.DoEvents()
                                                      Campo(Of Button)(F, "CmVuelve").PerformClick()
                                                  End Sub)
           End Sub)
        Assert.Equal("2.0|0100000047|LIJA|30.0", Emp.Valor("Select cantidad || '|' || codigo || '|' || detalle || '|' || unitario from VDetall where tipo_compr='001' and numero=@p0", Numero))
    End Sub

    ''' <summary>V-06: an article's 10-character code read into the barcode box adds a line of one unit at its price (the box looked
    ''' up its first 3 characters, found no article and added nothing).</summary>
    <Fact> Sub V06_CodigoDeBarrasLlenaLaLinea()
        Emp.Valor("Insert into VGrupos (codigo, nombre) values ('13', 'Tres')")
        Emp.Valor("Insert into VCodigo (grupo, codigo, nombre, precio, iva, iibb, costo, margen, costoad, costoporc, usa) values ('13', '00000027', 'CINTA', 40, 21, 0, 40, 0, 0, 0, 1)")
        Dim Numero As String = Nothing
        UI(Sub()
               Numero = Ventas.Vender(Ingresar(), Sub(F)
                                                      Ventas.Cabecera(F)
                                                      Campo(Of TextBox)(F, "TextBarras").Text = "1300000027"
                                                      Campo(Of Button)(F, "CmVuelve").PerformClick()
                                                  End Sub)
           End Sub)
        Assert.Equal("1.0|1300000027|CINTA|40.0|40.0", Emp.Valor("Select cantidad || '|' || codigo || '|' || detalle || '|' || unitario || '|' || importe from VDetall where tipo_compr='001' and numero=@p0", Numero))
    End Sub

    ''' <summary>V-23: the IIBB withholdings typed in their detail lower the receipt's net received as the other withholdings do.</summary>
    <Fact> Sub V23_RetencionIIBBBajaElNeto()
        Ventas.Venta(Emp, "0009-00002911", 1000)
        Dim Neto As String = Nothing
        UI(Sub()
               Dim P = Ingresar()
               Responder(Function(x) x.Name = "ZOCCarga", Sub(F)
                                                             Dim DGV = Ctl(Of DataGridView)(F, "DGV")
                                                             Elegir(Campo(Of ComboBox)(F, "CbProv"), "CLIENTE PRUEBA SA")
                                                             Dim Fila = DGV.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("DGVNumero").Value) = "0009-00002911").Index
                                                             DGV.CurrentCell = DGV("DGVNumero", Fila)
                                                             GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(DGV, {New DataGridViewCellEventArgs(DGV.Columns("DGVNumero").Index, Fila)})
                                                             Responder(Function(x) x.Name = "ZOrdencobro", Sub(O)
                                                                                                              Responder(Function(x) x.Name = "Comprascarga_IIBB", Sub(I)
                                                                                                                                                                     Tipear(Campo(Of DataGridView)(I, "DGV"), "DGVImporte", 1, "30")
                                                                                                                                                                     I.Close()
                                                                                                                                                                 End Sub)
                                                                                                              Campo(Of Button)(O, "CmDetalleIIBB").PerformClick()
                                                                                                              Neto = Campo(Of TextBox)(O, "LbValor").Text
                                                                                                              Responder(DialogResult.Yes)
                                                                                                              Campo(Of Button)(O, "Cancela").PerformClick()
                                                                                                          End Sub)
                                                             Boton(F, "Pagar").PerformClick()
                                                             F.Close()
                                                         End Sub)
               Pulsar(Menu(P, "TSBOC"))
           End Sub)
        Assert.Equal(1180.0, CDbl(Neto), 2)
    End Sub

    ''' <summary>V-22: with one customer (and none that is also a supplier) the advance's amount can be typed: the selection
    ''' took the lists locked for holding a single item as empty and locked the amount too.</summary>
    <Fact> Sub V22_AnticipoConUnSoloCliente()
        Dim Habilitado As Boolean
        UI(Sub()
               Responder(Function(f) f.Name = "ZOCCarga", Sub(f)
                                                              Campo(Of RadioButton)(f, "OptionAnticipo").Checked = True
                                                              Habilitado = Campo(Of TextBox)(f, "TextAnticipo").Enabled
                                                              f.Close()
                                                          End Sub)
               Pulsar(Menu(Ingresar(), "TSBOC"))
           End Sub)
        Assert.True(Habilitado)
    End Sub

    ''' <summary>V-25: a receipt of two sales modified in the register keeps its withholdings once, on its first row, as it was saved,
    ''' and its IIBB withholding's detail once.</summary>
    <Fact> Sub V25_ModificacionNoDuplicaRetenciones()
        Ventas.Venta(Emp, "0009-00002921", 100)
        Ventas.Venta(Emp, "0009-00002922", 100)
        For Each Numero In {"0009-00002921|50|30", "0009-00002922|0|0"}
            Emp.Valor("Insert into VCobros (dia, cuit, proveedor, tipo_compr, numero, pagos, fecha_pago, num_op, iva, gcias, ibrutos, sijp, imputac, cobra) " &
                      "values (@p0, @p1, 'CLIENTE PRUEBA SA', '001', @p2, 121, @p0, 88, @p3, 0, @p4, 0, '10', '01')", Today.ToString("yyyy-MM-dd"), Cuit, Numero.Split("|"c)(0), CDbl(Numero.Split("|"c)(1)), CDbl(Numero.Split("|"c)(2)))
        Next
        Emp.Valor("Insert into VRetIIBB (op, fecha, jurisdiccion, importe) values (88, @p0, '902', 30)", Today.ToString("yyyy-MM-dd"))
        UI(Sub()
               Pulsar(Menu(Ingresar(), "TSBSubC"))
               Dim S = Forma("ZSubdiarioCobros"), DGV = Ctl(Of DataGridView)(S, "DGV")
               DGV.CurrentCell = DGV.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells("DGVNum_op").Value) = 88).Cells("DGVNum_op")
               Responder(Function(x) x.Name = "ZOrdencobro", Sub(O) Campo(Of Button)(O, "Registra").PerformClick())
               Pulsar(Menu(S, "_Tlb_M"))
           End Sub)
        Assert.Equal("50.0|30.0|30.0", Emp.Valor("Select sum(iva) || '|' || sum(ibrutos) || '|' || (Select sum(importe) from VRetIIBB where op=88) from VCobros where num_op=88"))
    End Sub

    ''' <summary>V-28: a credit note in three instalments of -400 with -500 refunded shows its second instalment with -300 left and
    ''' its third with -400 (the remnant was taken off the third too: -300).</summary>
    <Fact> Sub V28_NotaDeCreditoEnCuotas()
        Ventas.Venta(Emp, "0009-00002931", -1200 / 1.21, 3)
        Emp.Valor("Update VVentas set tipo_compr='003' where numero='0009-00002931'")
        Emp.Valor("Insert into VCobros (dia, cuit, proveedor, tipo_compr, numero, pagos, fecha_pago, num_op, iva, gcias, ibrutos, sijp, imputac, cobra) " &
                  "values (@p0, @p1, 'CLIENTE PRUEBA SA', '003', '0009-00002931', -500, @p0, 89, 0, 0, 0, 0, '10', '01')", Today.ToString("yyyy-MM-dd"), Cuit)
        UI(Sub()
               Pulsar(Item(Ingresar(), "ModVentas", "Procesaventas", "Cronocobros"))
               Dim DGV = Ctl(Of DataGridView)(Forma("ZCronogramaCobros"), "DGV")
               Assert.Equal({"Cuota   2 de 3=-300", "Cuota   3 de 3=-400"}, DGV.Rows.Cast(Of DataGridViewRow).Where(Function(r) CStr(r.Cells("DGVNumero").Value) = "0009-00002931").
                            Select(Function(r) CStr(r.Cells("DGVDetalle").Value) & "=" & Math.Round(CDbl(r.Cells("DGVSaldocuota").Value), 2)).OrderBy(Function(x) x).ToArray())
           End Sub)
    End Sub

    ''' <summary>V-26: a receipt with its number shows it in the customer's statement ("Orden de cobro 90 - Recibo 00001234").</summary>
    <Fact> Sub V26_ReciboEnElResumen()
        Ventas.Venta(Emp, "0009-00002941", 100)
        Emp.Valor("Insert into VCobros (dia, cuit, proveedor, tipo_compr, numero, pagos, fecha_pago, num_op, iva, gcias, ibrutos, sijp, imputac, cobra, recibo) " &
                  "values (@p0, @p1, 'CLIENTE PRUEBA SA', '001', '0009-00002941', 121, @p0, 90, 0, 0, 0, 0, '10', '01', 1234)", Today.ToString("yyyy-MM-dd"), Cuit)
        UI(Sub()
               Pulsar(Menu(Ingresar(), "TSBRC"))
               Dim R = Forma("ZResumenCliente")
               Elegir(Campo(Of Object)(R, "CbProv"), "CLIENTE PRUEBA SA")
               Assert.Contains("Orden de cobro 90 - Recibo 00001234", Columna(Ctl(Of DataGridView)(R, "DGV"), "DGVResCDetalle"))
           End Sub)
    End Sub

    ''' <summary>V-22: with a second customer owing a sale, "Marcar todo" then the other customer chosen shows its sale (the form
    ''' threw on the grid left empty).</summary>
    <Fact> Sub V22_MarcarTodoYOtroCliente()
        Const Otro = "30-71111111-5"
        Emp.Valor("Insert into VCuit (cuit, proveedor, tipo_prove, lista, vende, recargo, PercIB, domicilio, ciudad, email, telefonos, contacto, cmemo) values (@p0,'ZETA SA','RI','01','01',0,0,'','','','','','')", Otro)
        Ventas.Venta(Emp, "0009-00002951", 100)
        Emp.Valor("Update VVentas set cuit=@p0, proveedor='ZETA SA' where numero='0009-00002951'", Otro)
        Dim Visto As String() = Nothing
        Try
            UI(Sub()
                   Responder(Function(x) x.Name = "ZOCCarga", Sub(F)
                                                                 Elegir(Campo(Of ComboBox)(F, "CbProv"), "CLIENTE PRUEBA SA")
                                                                 Campo(Of CheckBox)(F, "Check1").Checked = True
                                                                 Elegir(Campo(Of ComboBox)(F, "CbProv"), "ZETA SA")
                                                                 Visto = Columna(Ctl(Of DataGridView)(F, "DGV"), "DGVNumero")
                                                                 Elegir(Campo(Of ComboBox)(F, "CbProv"), "CLIENTE PRUEBA SA") ' the customer kept for the next forms
                                                                 F.Close()
                                                             End Sub)
                   Pulsar(Menu(Ingresar(), "TSBOC"))
               End Sub)
        Finally
            Emp.Valor("Delete from VCuit where cuit=@p0", Otro)
            Emp.Valor("Delete from VVentas where cuit=@p0", Otro)
            Emp.Valor("Delete from VDetall where numero='0009-00002951'")
        End Try
        Assert.Equal({"0009-00002951"}, Visto)
    End Sub
End Class
