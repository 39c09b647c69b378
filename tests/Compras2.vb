' Purchases, second part (jobs.md §3): vouchers changed from the purchase register, orders changed from the
' payments register, the PDF reports and an order's reprint, deferred expenses and ITC, the withholdings made from a
' payment order, and the supplier's taxpayer lookup against the tax office's stand-in.
Imports System.Reflection

Public Class Compras2
    Implements IClassFixture(Of Empresa), IClassFixture(Of ServidorAfip)
    Private ReadOnly Emp As Empresa
    Private Const Cuit = Compras.Cuit

    Sub New(e As Empresa, s As ServidorAfip)
        Emp = e
        Emp.Vincular("001-Su empresa ")
        Compras.Proveedor(Emp)
    End Sub

    ''' <summary>Opens a register (modeless, loaded in the background) and waits for its grid.</summary>
    Private Shared Function Registro(P As Form, Boton As String, Nombre As String) As Form
        Pulsar(Menu(P, Boton))
        Dim F = Forma(Nombre), DGV = Ctl(Of DataGridView)(F, "DGV")
        Esperar(Function() Not Ctl(Of Control)(F, "PicLoading").Visible AndAlso DGV.Rows.Count > 0)
        Return F
    End Function

    ''' <summary>Saves the register's report as PDF (licensed copy), checks its name, and returns its text.</summary>
    Private Shared Function Pdf(F As Form, Nombre As String) As String
        Dim Nuevo = NuevoPdf(Sub() Pulsar(Campo(Of ToolStripItem)(F, "_Tlb_Impresion2")))
        Assert.StartsWith(Nombre, IO.Path.GetFileName(Nuevo))
        Return IO.File.ReadAllText(Nuevo, Text.Encoding.GetEncoding(28591))
    End Function

    ''' <summary>The one line of a report's text (the stand-in writes a row as one line) that holds Clave.</summary>
    Private Shared Function Linea(Texto As String, Clave As String) As String
        Return Texto.Split(CChar(vbLf)).Single(Function(l) l.Contains(Clave))
    End Function

    ''' <summary>C-05: a voucher modified from the register keeps its row with the new net; copied with another number it adds one
    ''' in the active period.</summary>
    <Fact> Sub C05_ModificaYCopiaDesdeElRegistro()
        Compras.Compra(Emp, "0001-00000101", 100)
        UI(Sub()
               Dim Iv = Registro(Ingresar(), "TSBIvaC", "Ivacompras"), DGV = Ctl(Of DataGridView)(Iv, "DGV")
               DGV.CurrentCell = Fila(DGV, "DGVNumero", "0001-00000101").Cells("DGVNumero")
               Responder(Function(f) f.Name = "ComprasCarga", Sub(f)
                                                                  Campo(Of TextBox)(f, "TextNeto_0").Text = "150"
                                                                  Campo(Of Button)(f, "Registra").PerformClick()
                                                              End Sub)
               Pulsar(Menu(Iv, "_Tlb_M"))
               Assert.Equal(150.0, CDbl(Emp.Valor("Select sum(bruto) from CCompras where numero='0001-00000101'")))
               Esperar(Function() Not Ctl(Of Control)(Iv, "PicLoading").Visible AndAlso Columna(DGV, "DGVNumero").Contains("0001-00000101"))
               DGV.CurrentCell = Fila(DGV, "DGVNumero", "0001-00000101").Cells("DGVNumero")
               Responder(Function(f) f.Name = "ComprasCarga", Sub(f)
                                                                  Campo(Of MaskedTextBox)(f, "MaskNumero").Text = "0001-00000102"
                                                                  Campo(Of Button)(f, "Registra").PerformClick()
                                                              End Sub)
               Pulsar(Menu(Iv, "_Tlb_C"))
               Assert.Equal(150.0, CDbl(Emp.Valor("Select sum(bruto) from CCompras where numero='0001-00000102' and cuit=@p0 and subdiario=@p1", Cuit, CInt(Today.ToString("yyyyMM")))))
               Assert.Equal(1L, Emp.Valor("Select count(*) from CCompras where numero='0001-00000101'"))
           End Sub)
    End Sub

    ''' <summary>C-07: the purchase register's report saved as PDF.</summary>
    <Fact> Sub C07_InformeDelRegistroEnPdf()
        Compras.Compra(Emp, "0001-00000111", 80)
        UI(Sub()
               Dim P = Ingresar()
               Licenciada()
               Assert.Contains(" 80,00 ", Linea(Pdf(Registro(P, "TSBIvaC", "Ivacompras"), "Subdiario de compras"), "0001-00000111"))
           End Sub)
    End Sub

    ''' <summary>C-11, C-13: an order opened from the payments register and registered again stays one order; the register's
    ''' report is saved as PDF with the order's row; the order deleted from the register brings the debt back, and the
    ''' register then lists the orders that the database holds.</summary>
    <Fact> Sub C11_C13_OrdenDesdeElSubdiario()
        Compras.Compra(Emp, "0001-00000121", 300)
        Compras.Compra(Emp, "0001-00000122", 200)
        UI(Sub()
               Dim P = Ingresar(), Numero = CInt(Emp.Valor("Select num_op from FEmpres")) + 1
               Licenciada()
               Compras.PagaEnCaja(P, "0001-00000121", 300)
               Compras.PagaEnCaja(P, "0001-00000122", 200)
               Dim S = Registro(P, "TSBSubP", "SubdiarioPagos"), DGV = Ctl(Of DataGridView)(S, "DGV")
               DGV.CurrentCell = Fila(DGV, "DGVNum_op", CStr(Numero)).Cells("DGVNum_op")
               Responder(Function(f) f.Name = "OrdenPago", Sub(f) Campo(Of Button)(f, "Registra").PerformClick())
               Pulsar(Menu(S, "_Tlb_M"))
               Assert.Equal(300.0, CDbl(Emp.Valor("Select sum(pagos) from CPagos where num_op=@p0", Numero)))
               Assert.Matches("^\(\s*" & Numero & " .* 300,00 ", Linea(Pdf(S, "Subdiario de pagos"), " 300,00 "))
               DGV.CurrentCell = Fila(DGV, "DGVNum_op", CStr(Numero)).Cells("DGVNum_op")
               Responder(DialogResult.Yes)
               Pulsar(Menu(S, "_Tlb_B"))
               Assert.Equal(0L, Emp.Valor("Select count(*) from CPagos where num_op=@p0", Numero))
               Esperar(Function() Not Ctl(Of Control)(S, "PicLoading").Visible)
               Assert.Equal(CStr(Emp.Valor("Select group_concat(num_op) from (Select distinct num_op from CPagos order by num_op)")), String.Join(",", Columna(DGV, "DGVNum_op").Distinct()))
           End Sub)
    End Sub

    ''' <summary>C-12: an order chosen in the payments register, reprinted to PDF from its print dialog, lists the voucher it paid.</summary>
    <Fact> Sub C12_ReimprimeLaOrdenDePago()
        Compras.Compra(Emp, "0001-00000191", 200)
        UI(Sub()
               Dim P = Ingresar(), Numero = CInt(Emp.Valor("Select num_op from FEmpres")) + 1
               Licenciada()
               Compras.PagaEnCaja(P, "0001-00000191", 200)
               Dim S = Registro(P, "TSBSubP", "SubdiarioPagos"), DGV = Ctl(Of DataGridView)(S, "DGV")
               DGV.CurrentCell = Fila(DGV, "DGVNum_op", CStr(Numero)).Cells("DGVNum_op")
               Responder(Function(f) f.Name = "ZImprimeFact", Sub(f) Campo(Of Button)(f, "CmPDF").PerformClick())
               Dim Nuevo = NuevoPdf(Sub() Pulsar(Menu(S, "_Tlb_OP")))
               Assert.Contains("0001-00000191", IO.File.ReadAllText(Nuevo, Text.Encoding.GetEncoding(28591)))
           End Sub)
    End Sub

    ''' <summary>C-12: the reprinted order heads each withholding saved with it under its own name, in the report's order of
    ''' VAT, income tax, gross income and SUSS (its parameters RPL4, RPL6, RPL7, RPL8).</summary>
    <Fact> Sub C12_RetencionesDeLaOrdenReimpresa()
        Compras.Compra(Emp, "0001-00000231", 2000)
        Emp.Valor("Insert into CPagos (dia, cuit, proveedor, tipo_compr, numero, pagos, neto, fecha_pago, num_op, iva, gcias, ibrutos, sijp, imputac) " &
                  "values (@p0, @p1, 'PROVEEDOR PRUEBA SA', '001', '0001-00000231', 2000, 2000, @p0, 9231, 101, 202, 303, 404, '10')", Today.ToString("yyyy-MM-dd"), Cuit)
        UI(Sub()
               Dim P = Ingresar()
               Licenciada()
               Dim S = Registro(P, "TSBSubP", "SubdiarioPagos"), DGV = Ctl(Of DataGridView)(S, "DGV")
               DGV.CurrentCell = Fila(DGV, "DGVNum_op", "9231").Cells("DGVNum_op")
               Responder(Function(f) f.Name = "ZImprimeFact", Sub(f) Campo(Of Button)(f, "CmPDF").PerformClick())
               Dim Texto = IO.File.ReadAllText(NuevoPdf(Sub() Pulsar(Menu(S, "_Tlb_OP"))), Text.Encoding.GetEncoding(28591))
               Assert.Equal({"101,00", "202,00", "303,00", "404,00"}, {"404,00", "303,00", "202,00", "101,00"}.OrderBy(Function(v) Texto.IndexOf(v)))
           End Sub)
    End Sub

    ''' <summary>C-08: Esc on a payment order asks once whether to leave it: No keeps the order, Yes closes it unsaved and the
    ''' program goes on (under Mono the closing asked, then Cancela's click asked again after the close, and every window froze).</summary>
    <Fact> Sub C08_OrdenAbandonadaConEsc()
        Compras.Compra(Emp, "0001-00000081", 100)
        UI(Sub()
               Dim Abierta As Boolean
               Compras.EmiteOrden(Ingresar(), "0001-00000081", 100, Sub(o)
                                                                        Responder(DialogResult.No) : Campo(Of Button)(o, "Cancela").PerformClick() ' Esc
                                                                        Abierta = o.Visible
                                                                        Responder(DialogResult.Yes) : Campo(Of Button)(o, "Cancela").PerformClick()
                                                                    End Sub)
               Assert.True(Abierta)
               Assert.Equal(2, Mensajes.Where(Function(m) m.Contains("¿Desea abandonar esta Orden de Pago?")).Count())
               Assert.Equal(0L, Emp.Valor("Select count(*) from CPagos where numero='0001-00000081'"))
           End Sub)
    End Sub

    ''' <summary>C-08: an order paid with two own deferred cheques (a type 5 account, drawn on a bank that issues them) typed in
    ''' the new-row line keeps each cheque in CValore with its due date, bank, number and amount.</summary>
    <Fact> Sub C08_OrdenConChequesDiferidos()
        Compras.Compra(Emp, "0001-00000083", 300)
        Emp.Valor("Insert or replace into FImpPag (codigo, nombre, tipo, usa, Chdiferido, ME) values ('25', 'Banco Dif', '3', 1, 1, 0), ('55', 'Diferidos', '5', 1, 0, 0)")
        UI(Sub()
               Compras.EmiteOrden(Ingresar(), "0001-00000083", 300, Sub(o)
                                                                        Elegir(Campo(Of ComboBox)(o, "CbImppag"), "55- Diferidos")
                                                                        Dim G = Campo(Of DataGridView)(o, "DGV89")
                                                                        For Each Cheque In {"20|901|120", "51|902|180"} ' each typed in the new-row line
                                                                            Dim F9 = G.NewRowIndex, Dato = Cheque.Split("|"c)
                                                                            For Each C In {"DGV89Vto=" & Today.AddDays(CInt(Dato(0))).ToString("dd/MM/yyyy"), "DGV89banco=25- Banco Dif", "DGV89Valor=" & Dato(1), "DGV89ingreso=" & Dato(2)}
                                                                                Tipear(G, C.Split("="c)(0), F9, C.Split("="c)(1))
                                                                            Next
                                                                        Next
                                                                        Campo(Of Button)(o, "Registra").PerformClick()
                                                                        If o.Visible Then Responder(DialogResult.Yes) : Campo(Of Button)(o, "Cancela").PerformClick() ' refused: Esc
                                                                    End Sub)
           End Sub)
        Assert.Equal(Today.AddDays(20).ToString("yyyy-MM-dd") & "|25|901|120.0;" & Today.AddDays(51).ToString("yyyy-MM-dd") & "|25|902|180.0",
                     Emp.Valor("Select group_concat(date(baja) || '|' || banco || '|' || valor || '|' || ingreso, ';') from (Select * from CValore where modulo=(Select 'OP' || substr('    ' || num_op, -4) from CPagos where numero='0001-00000083') order by valor)").ToString())
    End Sub

    ''' <summary>C-22: with the padrón service on, the supplier's CUIT looked up from its alta fills name, address, town and
    ''' VAT category from the tax office's stand-in; the ATM button reads the province's padrón file beside the program, or
    ''' says that it is missing.</summary>
    <Fact> Sub C22_ConstanciaDelProveedor()
        Emp.Valor("Update FEmpres set cuit='20-33333333-4', WSConsultaPadron=1")
        Dim Mum = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "mum.txt")
        Emp.Certificado()
        IO.File.WriteAllText(Mum, Cuit & ";" & vbLf)
        Try
            UI(Sub()
                   Dim Datos As String = Nothing
                   Pulsar(Item(Ingresar(), "ModCompras", "ConfCompras", "Datosprove"))
                   Licenciada()
                   Responder(Function(f) f.Name = "Proveedoresaltas", Sub(f)
                                                                          Ctl(Of MaskedTextBox)(f, "MaskCuit").Text = Cuit
                                                                          Boton(f, "CmAFIP").PerformClick()
                                                                          Datos = String.Join("|", {"TxNombre", "TxDomicilio", "TxLocalidad", "CbIVA"}.Select(Function(n) Ctl(Of Control)(f, n).Text))
                                                                          Responder(DialogResult.OK)
                                                                          Boton(f, "CmATM").PerformClick()
                                                                          IO.File.Delete(Mum) : Responder(DialogResult.OK)
                                                                          Boton(f, "CmATM").PerformClick()
                                                                          f.DialogResult = DialogResult.Cancel
                                                                      End Sub)
                   Pulsar(Menu(Forma("Proveedores"), "_Tlb_A"))
                   Assert.Equal("EMPRESA PRUEBA SA|AV SIEMPRE VIVA 742|ROSARIO (2000) SANTA FE|RI- Responsable inscripto en Iva", Datos)
                   Assert.Contains(Mensajes, Function(m) m.Contains("Inscripción: Régimen simplificado"))
                   Assert.Contains("Faltan archivos para procesar la constancia (", Mensajes.Last())
                   Assert.Contains("mum.txt)", Mensajes.Last())
               End Sub)
        Finally
            Emp.Valor("Update FEmpres set cuit='  -        - ', WSConsultaPadron=0")
            IO.File.Delete(Mum)
        End Try
    End Sub

    ''' <summary>C-18: a deferred expense of the month (3650 over 365 days, 10 a day) gives this period the days from its date to
    ''' the month's end, nothing before, and the rest after.</summary>
    <Fact> Sub C18_GastosDiferidos()
        Compras.Compra(Emp, "0001-00000131", 3650, Difiere:=365)
        UI(Sub()
               Pulsar(Item(Ingresar(), "ModCompras", "Procesacompras", "TsmGastosDiferidos"))
               Dim R = Fila(Ctl(Of DataGridView)(Forma("GastoDiferido"), "DGV"), "DGVNumero", "0001-00000131")
               Dim Mes = 10.0 * (Date.DaysInMonth(Today.Year, Today.Month) - Today.Day + 1)
               Assert.Equal({0, Mes, 3650 - Mes}, {"DGVAnterior", "DGVActual", "DGVFuturo"}.Select(Function(c) Math.Round(CDbl(R.Cells(c).Value), 2)))
           End Sub)
    End Sub

    ''' <summary>C-19: ITC splits the net into the part not taxed (detail without a rate) and the taxed rest.</summary>
    <Fact> Sub C19_ITC()
        Compras.Compra(Emp, "0001-00000141", 1000)
        Emp.Valor("Insert into CDetall (cuit, tipo_compr, numero, alicuota, importe) values (@p0, '001', '0001-00000141', null, 200)", Cuit)
        UI(Sub()
               Pulsar(Item(Ingresar(), "ModCompras", "Procesacompras", "TsmITCPagoACuentaIVA"))
               Dim R = Fila(Ctl(Of DataGridView)(Forma("ITC"), "DGV"), "DGVNumero", "0001-00000141")
               Assert.Equal(200.0, CDbl(R.Cells("DGVNoG").Value))
               Assert.Equal(800.0, CDbl(R.Cells("DGVG").Value))
           End Sub)
    End Sub

    ''' <summary>With the company a withholding agent (Agente, its flag in FEmpres), the supplier's voucher Numero of this net at
    ''' 21% is paid whole by an order whose withholding form Retencion gets Responde (see Compras.PagaEnCaja). Returns the
    ''' withholding saved with the order (the sum of Columna in CPagos).</summary>
    Private Function Retenido(Agente As String, Numero As String, Neto As Double, Retencion As String, Responde As Action(Of Form), Columna As String, Optional Boton As String = Nothing) As Double
        Emp.Valor("Insert into CCompras (subdiario, dia, cuit, proveedor, tipo_compr, numero, neto, iva_ri, iva_perc, ib_perc, gcia_perc, otros_perc, bruto, imputacion, sucursal, cuotas, gracia, lapso, moneda, TC, difiere, litros) " &
                  "values (@p0, @p1, @p2, 'PROVEEDOR PRUEBA SA', '001', @p3, @p4, @p5, 0, 0, 0, 0, @p6, '01', '01', 1, 0, 0, 0, 1, 0, 0)", CInt(Today.ToString("yyyyMM")), Today.ToString("yyyy-MM-dd"), Cuit, Numero, Neto, Neto * 21 / 100, Neto * 121 / 100)
        Emp.Valor("Update CCuit set domicilio='Calle 1', ciudad='Rosario' where cuit=@p0", Cuit)
        Emp.Valor("Update FEmpres set " & Agente & "=1")
        Try
            Return UI(Function()
                          Dim P = Ingresar(), Orden = CInt(Emp.Valor("Select num_op from FEmpres")) + 1
                          Compras.PagaEnCaja(P, Numero, Neto * 121 / 100, Retencion, Responde, Boton)
                          Return CDbl(Emp.Valor("Select sum(" & Columna & ") from CPagos where num_op=@p0", Orden))
                      End Function)
        Finally
            Emp.Valor("Update FEmpres set " & Agente & "=0")
        End Try
    End Function

    ''' <summary>T-14: with the company a VAT withholding agent, the withholding computed from the order (10.5% of the paid net) is
    ''' registered from the order and saved with it.</summary>
    <Fact> Sub T14_RetencionDeIVAEnLaOrden()
        Assert.Equal(1050.0, Retenido("Ret_IVA", "0001-00000151", 10000, "RetIVA", Sub(r) Campo(Of Button)(r, "Registra").PerformClick(), "iva"))
    End Sub

    ''' <summary>T-15: with the company a SUSS withholding agent, the general regime (1% of the paid net) chosen in the order's
    ''' SUSS withholding is registered and saved with the order.</summary>
    <Fact> Sub T15_RetencionSUSSEnLaOrden()
        Assert.Equal(1000.0, Retenido("Ret_SUSS", "0001-00000161", 100000, "RetSUSS", Sub(r)
                                                                                         Campo(Of RadioButton)(r, "Option1_0").PerformClick()
                                                                                         Campo(Of Button)(r, "Registra").PerformClick()
                                                                                     End Sub, "sijp", "CmRetSUSS"))
    End Sub

    ''' <summary>The withholding the order offers when it is registered (Retencion: its form), accepted: what it offered, what
    ''' the order saved with it, and the type that its certificate prints.</summary>
    Private Function Ofrecida(Agente As String, Numero As String, Retencion As String, Columna As String, Optional Neto As Double = 1000000) As Object()
        Dim Propuesta As Double, Tipo As String = Nothing
        Dim Guardada = Retenido(Agente, Numero, Neto, Retencion, Sub(r)
                                                                        Propuesta = CDbl(Campo(Of TextBox)(r, "TxRetencion").Text)
                                                                        Responder(Function(f) f.Name = "FrmReport", Sub(f)
                                                                                                                       Tipo = CStr(CType(Campo(Of BindingSource)(f, "ClientesBindingSource").DataSource, DataSet).Tables(0).Rows(0)("PTipoRet"))
                                                                                                                       f.Close()
                                                                                                                   End Sub)
                                                                        Campo(Of Button)(r, "Registra").PerformClick()
                                                                    End Sub, Columna)
        Return {Propuesta, Guardada, Tipo}
    End Function

    ''' <summary>T-12: with the company an income-tax withholding agent, the order offers the withholding for the supplier's
    ''' regime (type 5, R.830 goods: 2% of the month's net paid to it, this order's included, over 224,000, less the month's
    ''' earlier withholdings) when the order is registered; accepted, it is saved with the order.</summary>
    <Fact> Sub T12_RetencionDeGananciasEnLaOrden()
        Dim Pagado = CDbl(Emp.Valor("Select ifnull(sum(neto),0) from CPagos where cuit=@p0", Cuit)), Retenido = CDbl(Emp.Valor("Select ifnull(sum(gcias),0) from CPagos where cuit=@p0", Cuit))
        Dim R = Ofrecida("RetGcias", "0001-00000171", "RetGanancias", "gcias")
        Assert.Equal(Math.Round((Pagado + 1000000 - 224000) * 2 / 100, 2) - Retenido, CDbl(R(0)), 2)
        Assert.Equal(CDbl(R(0)), CDbl(R(1)), 2)
    End Sub

    ''' <summary>T-12: a withholding that comes to exactly the regime's minimum (240 for R.830 goods: a payment row of this month
    ''' brings the month to where the order's 12,000 gives it) is offered and saved with the order (it was saved as 0).</summary>
    <Fact> Sub T12_RetencionIgualAlMinimo()
        Dim Pagado = CDbl(Emp.Valor("Select ifnull(sum(neto),0) from CPagos where cuit=@p0", Cuit)), Retenido = CDbl(Emp.Valor("Select ifnull(sum(gcias),0) from CPagos where cuit=@p0", Cuit))
        Emp.Valor("Insert into CPagos (dia, cuit, proveedor, tipo_compr, numero, pagos, neto, fecha_pago, num_op, gcias, imputac) values (@p0, @p1, 'PROVEEDOR PRUEBA SA', '001', '0001-00000173', @p2, @p2, @p0, 9173, 0, '10')",
                  Today.ToString("yyyy-MM-dd"), Cuit, 224000 - Pagado + Retenido * 50)
        Try
            Dim R = Ofrecida("RetGcias", "0001-00000172", "RetGanancias", "gcias", 12000)
            Assert.Equal({240.0, 240.0}, {Math.Round(CDbl(R(0)), 2), Math.Round(CDbl(R(1)), 2)})
        Finally
            Emp.Valor("Delete from CPagos where num_op=9173")
        End Try
    End Sub

    ''' <summary>T-13: with the company a gross-income (IIBB) withholding agent and no ATM padrón beside the program, the order
    ''' offers the withholding at the rate the form starts with (3% of the paid net, coefficient 1) when the order is
    ''' registered; accepted, it is saved with the order, and its certificate prints no placeholder for the supplier's type.</summary>
    <Fact> Sub T13_RetencionDeIngresosBrutosEnLaOrden()
        Dim R = Ofrecida("RetIB", "0001-00000181", "RetIBrutos", "ibrutos")
        Assert.Equal(1000000 * 3 / 100, CDbl(R(0)), 2)
        Assert.Equal(CDbl(R(0)), CDbl(R(1)), 2)
        Assert.DoesNotContain("Label1", CStr(R(2)))
    End Sub

    ''' <summary>T-14, C-09: the VAT withholding chosen at 40% as the order's date is left holds while a deferred cheque's due date is
    ''' typed and left with Tab, which goes on to the cheque's bank (under Mono the Tab left the date again: its withholding asked
    ''' again at 50% in the middle of the move, and the program ended).</summary>
    <Fact> Sub T14_C09_RetencionElegidaYTabEnElCheque()
        Dim Iva As Double, Columna As String = Nothing
        Compras.Compra(Emp, "0001-00000211", 12100)
        Emp.Valor("Insert or replace into FImpPag (codigo, nombre, tipo, usa, Chdiferido, ME) values ('25', 'Banco Dif', '3', 1, 1, 0), ('55', 'Diferidos', '5', 1, 0, 0)")
        Emp.Valor("Update FEmpres set Ret_IVA=1")
        Try
            UI(Sub()
                   Compras.EmiteOrden(Ingresar(), "0001-00000211", 12100, Sub(o)
                                                                              Responder(Function(r) r.Name = "RetIVA", Sub(r)
                                                                                                                          Campo(Of RadioButton)(r, "Option1_2").PerformClick() ' 40%
                                                                                                                          Campo(Of Button)(r, "Registra").PerformClick()
                                                                                                                      End Sub)
                                                                              Campo(Of ComboBox)(o, "CbImppag").Focus() ' the date is left
                                                                              Elegir(Campo(Of ComboBox)(o, "CbImppag"), "55- Diferidos")
                                                                              Dim G = Campo(Of DataGridView)(o, "DGV89")
                                                                              G.Focus() : G.CurrentCell = G("DGV89Vto", G.NewRowIndex) : G.BeginEdit(True) : G.EditingControl.Text = Today.AddDays(20).ToString("dd/MM/yyyy")
                                                                              G.EditingControl.PreProcessMessage(Message.Create(G.EditingControl.Handle, &H100, New IntPtr(Keys.Tab), IntPtr.Zero)) ' Tab's WM_KEYDOWN
                                                                              Application.DoEvents()
                                                                              Iva = CDbl(Campo(Of Label)(o, "LbIVA").Text) : Columna = G.CurrentCell?.OwningColumn.Name
                                                                              Responder(DialogResult.Yes) : Campo(Of Button)(o, "Cancela").PerformClick() ' Esc
                                                                          End Sub)
                   Assert.Single(Mensajes.Where(Function(m) m.EndsWith(": RetIVA")))
               End Sub)
        Finally
            Emp.Valor("Update FEmpres set Ret_IVA=0")
        End Try
        Assert.Equal(12100 * 8.4 / 100, Iva, 2)
        Assert.Equal("DGV89banco", Columna)
    End Sub

    ''' <summary>C-09: in the order's cheques' grid and then its documents' grid, the second of three typed lines, its row header
    ''' clicked and Delete pressed, goes, and a line is typed after it (the row header's click had left the grid read-only:
    ''' nothing could be typed, and the order could not be registered with its total); the documents left are registered.</summary>
    <Fact> Sub C09_LineaBorradaYOtraTipeada()
        Dim Cheques As String = Nothing
        Compras.Compra(Emp, "0001-00000221", 350)
        Emp.Valor("Insert or replace into FImpPag (codigo, nombre, tipo, usa, Chdiferido, ME) values ('25', 'Banco Dif', '3', 1, 1, 0), ('55', 'Diferidos', '5', 1, 0, 0), ('59', 'Documentos', '9', 1, 0, 0)")
        UI(Sub()
               Compras.EmiteOrden(Ingresar(), "0001-00000221", 350, Sub(o)
                                                                        Try
                                                                            For Each N In {"DGV89", "DGV88"}
                                                                                Elegir(Campo(Of ComboBox)(o, "CbImppag"), If(N = "DGV89", "55- Diferidos", "59- Documentos"))
                                                                                Dim G = Campo(Of DataGridView)(o, N)
                                                                                For Each L In {"701|100", "702|50", "703|200", "704|50"}
                                                                                    If L = "704|50" Then ' a click on the second line's header, and Delete
                                                                                        Dim R = G.GetRowDisplayRectangle(1, False)
                                                                                        For Each M In {"OnMouseDown", "OnMouseClick", "OnMouseUp"}
                                                                                            GetType(DataGridView).GetMethod(M, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(G, {New MouseEventArgs(MouseButtons.Left, 1, R.X + 5, R.Y + 5, 0)})
                                                                                        Next
                                                                                        Application.DoEvents() ' the row header's click, raised once the move is done
                                                                                        GetType(DataGridView).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(G, {New KeyEventArgs(Keys.Delete)})
                                                                                    End If
                                                                                    Dim F = G.NewRowIndex
                                                                                    Tipear(G, N & "Vto", F, Today.AddDays(30).ToString("dd/MM/yyyy"))
                                                                                    Tipear(G, If(N = "DGV89", "DGV89banco", "DGV88garante"), F, If(N = "DGV89", "25- Banco Dif", "GARANTE"))
                                                                                    Tipear(G, N & "Valor", F, L.Split("|"c)(0)) : Tipear(G, N & "ingreso", F, L.Split("|"c)(1))
                                                                                Next
                                                                            Next
                                                                            Cheques = String.Join(";", Columna(Campo(Of DataGridView)(o, "DGV89"), "DGV89Valor")) & "|" & Campo(Of TextBox)(o, "LbTotal89").Text
                                                                            Campo(Of Button)(o, "Registra").PerformClick()
                                                                        Finally
                                                                            If o.Visible Then Responder(DialogResult.Yes) : Campo(Of Button)(o, "Cancela").PerformClick() ' refused (or typing failed): Esc
                                                                        End Try
                                                                    End Sub)
           End Sub)
        Assert.Equal("701;703;704;|350,00", Cheques) ' and the new-row line
        Assert.Equal("701|100.0;703|200.0;704|50.0", Emp.Valor("Select group_concat(valor || '|' || ingreso, ';') from (Select * from CValore2 where modulo=(Select 'OP' || substr('    ' || num_op, -4) from CPagos where numero='0001-00000221') order by valor)").ToString())
    End Sub

    ''' <summary>C-08: with every voucher of the supplier marked to pay, another supplier chosen shows its own vouchers (the marks
    ''' were taken off before its vouchers were loaded, and the empty grid threw).</summary>
    <Fact> Sub C08_OtroProveedorConTodoMarcado()
        Dim Numeros As String() = Nothing
        Compras.Compra(Emp, "0001-00000241", 100)
        Emp.Valor("Insert into CCuit (cuit, proveedor, tipo_prove, inscripto, iva, imputacion, cmemo) values ('20-12345678-6', 'OTRO PROVEEDOR SA', '5', 'S', 'RI', '01', '')")
        Emp.Valor("Insert into CCompras (subdiario, dia, cuit, proveedor, tipo_compr, numero, neto, bruto, imputacion, sucursal, cuotas, gracia, lapso, moneda, TC, difiere) " &
                  "values (@p0, @p1, '20-12345678-6', 'OTRO PROVEEDOR SA', '001', '0001-00000242', 50, 50, '01', '01', 1, 0, 0, 0, 1, 0)", CInt(Today.ToString("yyyyMM")), Today.ToString("yyyy-MM-dd"))
        Try
            UI(Sub()
                   Responder(Function(f) f.Name = "OPCarga", Sub(f)
                                                                 Elegir(Campo(Of ComboBox)(f, "CbProv"), "PROVEEDOR PRUEBA SA")
                                                                 Campo(Of CheckBox)(f, "Check1").Checked = True
                                                                 Elegir(Campo(Of ComboBox)(f, "CbProv"), "OTRO PROVEEDOR SA")
                                                                 Numeros = Columna(Campo(Of DataGridView)(f, "DGV"), "DGVNumero")
                                                                 f.Close()
                                                             End Sub)
                   Pulsar(Menu(Ingresar(), "TSBOP"))
               End Sub)
        Finally
            Emp.Valor("Delete from CCompras where cuit='20-12345678-6'") : Emp.Valor("Delete from CCuit where cuit='20-12345678-6'")
        End Try
        Assert.Equal({"0001-00000242"}, Numeros)
    End Sub

    ''' <summary>C-08: with one supplier (and none that is also a customer) the advance's amount can be typed: the selection
    ''' took the lists locked for holding a single item as empty and locked the amount too.</summary>
    <Fact> Sub C08_AnticipoConUnSoloProveedor()
        Dim Habilitado As Boolean
        UI(Sub()
               Responder(Function(f) f.Name = "OPCarga", Sub(f)
                                                             Campo(Of RadioButton)(f, "OptionAnticipo").Checked = True
                                                             Habilitado = Campo(Of TextBox)(f, "TextAnticipo").Enabled
                                                             f.Close()
                                                         End Sub)
               Pulsar(Menu(Ingresar(), "TSBOP"))
           End Sub)
        Assert.True(Habilitado)
    End Sub
End Class
