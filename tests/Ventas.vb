' Sales and customers (jobs.md §2): a sale or quote typed in its form and registered shows in the register, the
' customer's statement and debts; deleted, annulled, invoiced, collected; the collections register and schedule; mass
' emission; customers; reports' files.
Imports System.Reflection

Public Class Ventas
    Implements IClassFixture(Of Empresa)
    Private ReadOnly Emp As Empresa
    Friend Const Cuit = "20-22222222-3"

    Sub New(e As Empresa)
        Emp = e
        Emp.Vincular("001-Su empresa ")
        Cliente(Emp)
    End Sub

    ''' <summary>The test customer, on account, list 01.</summary>
    Friend Shared Sub Cliente(Emp As Empresa)
        Emp.Valor("Insert or ignore into VCuit (cuit, proveedor, tipo_prove, lista, vende, recargo, PercIB, domicilio, ciudad, email, telefonos, contacto, cmemo) values (@p0,'CLIENTE PRUEBA SA','RI','01','01',0,0,'','','','','','')", Cuit)
    End Sub

    ''' <summary>Fills the open ZVentascarga's header: a Factura A 0001 for the test customer (or this Tipo, Punto and Cliente), on account or cash.</summary>
    Friend Shared Sub Cabecera(F As Form, Optional Contado As Boolean = False, Optional Tipo As String = "001", Optional Punto As String = "0001", Optional Cliente As String = Cuit)
        Dim Mc = Campo(Of MaskedTextBox)(F, "MaskCuit")
        Mc.Select() : Mc.Text = Cliente : F.SelectNextControl(Mc, True, True, True, True) ' typed, then Tab
        For Each Combo In {"CbTC=" & Tipo, "CbPV=" & Punto, "CbImp=", "CbSuc=", "CbVen="}
            Elegir(Campo(Of ComboBox)(F, Combo.Split("="c)(0)), Combo.Split("="c)(1))
        Next
        Campo(Of RadioButton)(F, If(Contado, "OptionOP", "OptionCC")).Checked = True
        Campo(Of Button)(F, "CmIr").PerformClick()
    End Sub

    ''' <summary>Types one line per unit price in the open ZVentascarga (its VAT rate left at the form's 21%) and goes back to the header.</summary>
    Friend Shared Sub Linea(F As Form, ParamArray Unitarios() As Double)
        Dim DGV = Campo(Of DataGridView)(F, "DGV")
        For i = 0 To Unitarios.Length - 1
            Dim Fila = If(i = 0, DGV.CurrentCell.RowIndex, DGV.NewRowIndex) ' the line the form begins, then the new-row line
            For Each C In {"DGVCantidad=1", "DGVCodigo=9999999999", "DGVDetalle=Servicio" & If(i > 0, " " & i + 1, ""), "DGVUnitario=" & Unitarios(i)}
                Tipear(DGV, C.Split("="c)(0), Fila, C.Split("="c)(1))
            Next
        Next
        DGV.CurrentCell = DGV("DGVDetalle", 0)
        Campo(Of Button)(F, "CmVuelve").PerformClick()
    End Sub

    ''' <summary>Fills the open ZVentascarga with a Factura A 0001 for the test customer: one line of this unit price at 21%.</summary>
    Private Shared Sub Llenar(F As Form, ParamArray Unitarios() As Double)
        Cabecera(F) : Linea(F, Unitarios)
        Campo(Of Object)(F, "SSTab1").SelectedIndex = 0
    End Sub

    ''' <summary>Opens Ventas > Carga from the toolbar, fills it (Llena) and presses Registrar; returns the number given.</summary>
    Friend Shared Function Vender(P As Form, Llena As Action(Of Form)) As String
        Dim Numero As String = Nothing
        Responder(Function(f) f.Name = "ZVentascarga", Sub(F)
                                                           Llena(F)
                                                           Numero = "0001-" & Campo(Of MaskedTextBox)(F, "MaskNumero").Text
                                                           Campo(Of Button)(F, "Registra").PerformClick()
                                                       End Sub)
        Pulsar(Menu(P, "TSBVentasCarga"))
        Return Numero
    End Function

    ''' <summary>Vender, filled with one line per unit price.</summary>
    Private Function Vender(P As Form, ParamArray Unitarios() As Double) As String
        Return Vender(P, Sub(F) Llenar(F, Unitarios))
    End Function

    Private Function Registro(P As Form, Optional Nombre As String = "ZIvaventas", Optional Boton As ToolStripItem = Nothing) As DataGridView
        Pulsar(If(Boton, Menu(P, "TSBIvaV")))
        Dim F As Form = If(Nombre = "ZIvaventas2", Programa.GetType("Gestión.Declaraciones").GetProperty(Nombre).GetValue(Nothing), Forma(Nombre)), DGV = Ctl(Of DataGridView)(F, "DGV")
        Esperar(Function() Not Ctl(Of Control)(F, "PicLoading").Visible)
        Return DGV
    End Function

    ''' <summary>V-06, V-10, V-26, V-27: a sale on account of two typed lines is kept with each line's text, VAT rate, order and
    ''' depot, and shows in the register, the statement (Debe) and the debts.</summary>
    <Fact> Sub V06_VentaEnRegistroResumenYDeuda()
        UI(Sub()
               Dim P = Ingresar()
               Dim Numero = Vender(P, 1000, 500)
               Assert.Equal(1815.0, CDbl(Emp.Valor("Select bruto from VVentas where tipo_compr='001' and numero=@p0", Numero)), 2)
               Assert.Equal("1|Servicio|21.0|01|1000.0;2|Servicio 2|21.0|01|500.0", Emp.Valor("Select group_concat(orden || '|' || detalle || '|' || iva || '|' || depósito || '|' || importe, ';') from (Select * from VDetall where tipo_compr='001' and numero=@p0 order by orden)", Numero))
               Assert.Contains(Numero, Columna(Registro(P), "DGVNumero"))
               Pulsar(Menu(P, "TSBRC"))
               Dim R = Forma("ZResumenCliente"), DGV = Ctl(Of DataGridView)(R, "DGV")
               Elegir(Campo(Of Object)(R, "CbProv"), "CLIENTE PRUEBA SA")
               Dim Renglon = DGV.Rows.Cast(Of DataGridViewRow).Single(Function(x) CStr(x.Cells("DGVResCDetalle").Value).EndsWith(Numero))
               Assert.Equal(1815.0, CDbl(Renglon.Cells("DGVResCdebe").Value), 2)
               Pulsar(Menu(P, "TSBCxC"))
               Dim D = Ctl(Of DataGridView)(Forma("ZCxC"), "DGV")
               Assert.Equal(1815.0, CDbl(Fila(D, "DGVNumero", Numero).Cells("DGVBruto").Value), 2)
           End Sub)
    End Sub

    ''' <summary>V-06: with invoicing on (the factory's Factura), a net typed in the header and left with Tab twice keeps the VAT rate.</summary>
    <Fact> Sub V06_NetoTipeadoConservaLaAlicuota()
        UI(Sub()
               Dim Tasa As String = Nothing
               Responder(Function(f) f.Name = "ZVentascarga", Sub(F)
                                                                  Cabecera(F) : Campo(Of Button)(F, "CmVuelve").PerformClick()
                                                                  Dim Neto = Campo(Of TextBox)(F, "TextNeto")
                                                                  Neto.Select() : Neto.Text = "1000"
                                                                  For i = 1 To 2 : F.SelectNextControl(F.ActiveControl, True, True, True, True) : Next ' Tab, Tab
                                                                  Tasa = Campo(Of ComboBox)(F, "ComboIva").Text
                                                                  F.DialogResult = DialogResult.Cancel
                                                              End Sub)
               Responder(DialogResult.Yes) ' leave the voucher
               Pulsar(Menu(Ingresar(), "TSBVentasCarga"))
               Assert.StartsWith("21%", Tasa)
           End Sub)
    End Sub

    ''' <summary>V-06, V-23: a cash sale opens its receipt; abandoned with Cancela and Yes, the sale stays and the program goes
    ''' on (under Mono the receipt's click asked again after its close, and every window froze).</summary>
    <Fact> Sub V06_ReciboDeContadoAbandonado()
        UI(Sub()
               Dim Numero = Vender(Ingresar(), Sub(F)
                                                    Llenar(F, 100) : Campo(Of RadioButton)(F, "OptionOP").Checked = True
                                                    Responder(Function(x) x.Name = "ZOrdencobro", Sub(O)
                                                                                                     Responder(DialogResult.Yes)
                                                                                                     Campo(Of Button)(O, "Cancela").PerformClick()
                                                                                                 End Sub)
                                                End Sub)
               Assert.Equal(1L, Emp.Valor("Select count(*) from VVentas where numero=@p0", Numero))
           End Sub)
    End Sub

    ''' <summary>V-06: a click on the new-row line right after the Detalle tab opens, on its line still untyped, leaves the form
    ''' running (under Mono it ended the program) and the two lines typed then are saved.</summary>
    <Fact> Sub V06_ClicEnLaLineaNueva()
        UI(Sub()
               Dim Numero = Vender(Ingresar(), Sub(F)
                                                    Cabecera(F)
                                                    Dim DGV = Campo(Of DataGridView)(F, "DGV"), R = DGV.GetCellDisplayRectangle(2, DGV.NewRowIndex, False)
                                                    GetType(DataGridView).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(DGV, {New MouseEventArgs(MouseButtons.Left, 1, R.X + 5, R.Y + 5, 0)})
                                                    Linea(F, 1000, 500)
                                                End Sub)
               Assert.Equal("Servicio;Servicio 2", Emp.Valor("Select group_concat(detalle, ';') from (Select * from VDetall where numero=@p0 order by orden)", Numero))
           End Sub)
    End Sub

    ''' <summary>V-06: the middle of three typed lines, its row header clicked and Delete pressed, is dropped; the sale is saved
    ''' with the other two and their total (Mono's grid raises no RowHeaderMouseClick, so Delete did nothing).</summary>
    <Fact> Sub V06_LineaBorrada()
        UI(Sub()
               Dim Numero = Vender(Ingresar(), Sub(F)
                                                    Cabecera(F) : Linea(F, 1000, 500, 200) : Campo(Of Button)(F, "CmIr").PerformClick()
                                                    Dim DGV = Campo(Of DataGridView)(F, "DGV"), R = DGV.GetRowDisplayRectangle(1, False)
                                                    For Each M In {"OnMouseDown", "OnMouseClick", "OnMouseUp"} ' a click on the second line's header
                                                        GetType(DataGridView).GetMethod(M, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(DGV, {New MouseEventArgs(MouseButtons.Left, 1, R.X + 5, R.Y + 5, 0)})
                                                    Next
                                                    Application.DoEvents() ' the row header's click, raised once the move is done
                                                    GetType(DataGridView).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(DGV, {New KeyEventArgs(Keys.Delete)})
                                                    Campo(Of Button)(F, "CmVuelve").PerformClick()
                                                End Sub)
               Assert.Equal("Servicio;Servicio 3", Emp.Valor("Select group_concat(detalle, ';') from (Select * from VDetall where numero=@p0 order by orden)", Numero))
               Assert.Equal(1452.0, CDbl(Emp.Valor("Select bruto from VVentas where numero=@p0", Numero)), 2)
           End Sub)
    End Sub

    ''' <summary>V-06: Salir leaves a sale form still empty (under Mono the close validated the empty voucher type and kept it open).</summary>
    <Fact> Sub V06_SalirSinDatos()
        UI(Sub()
               Responder(Function(f) f.Name = "ZVentascarga", Sub(F) Campo(Of Button)(F, "Button1").PerformClick())
               Pulsar(Menu(Ingresar(), "TSBVentasCarga"))
               Assert.DoesNotContain(Application.OpenForms.Cast(Of Form), Function(f) f.Name = "ZVentascarga")
           End Sub)
    End Sub

    ''' <summary>V-06: a due date typed 45 days after the sale is kept as 45 days of grace (they were read from the day of
    ''' the month of a date 45 days after 1899).</summary>
    <Fact> Sub V06_VencimientoTipeado()
        UI(Sub()
               Dim Numero = Vender(Ingresar(), Sub(F)
                                                    Llenar(F, 100)
                                                    Dim Vto = Campo(Of MaskedTextBox)(F, "MaskVto")
                                                    Vto.Text = CDate(Campo(Of MaskedTextBox)(F, "MaskFecha").Text).AddDays(45).ToString("dd/MM/yyyy")
                                                    GetType(Control).GetMethod("OnValidating", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Vto, {New ComponentModel.CancelEventArgs()})
                                                End Sub)
               Assert.Equal(45L, Emp.Valor("Select gracia from VVentas where numero=@p0", Numero))
           End Sub)
    End Sub

    ''' <summary>V-06: a general discount of -10% given to a customer with a discount of -5% takes 10% off a line of 200: 180
    ''' (the customer's discount, carried by the lines, was taken off once more: 171).</summary>
    <Fact> Sub V06_DescuentoGeneralAClienteConDescuento()
        UI(Sub()
               Emp.Valor("Insert or ignore into VCuit (cuit, proveedor, tipo_prove, lista, recargo, PercIB) values ('27-33333333-9', 'CLIENTE CON DESCUENTO', 'RI', '01', -5, 0)")
               Dim Numero = Vender(Ingresar(), Sub(F)
                                                    Cabecera(F, Cliente:="27-33333333-9") : Linea(F, 200)
                                                    Dim Desc = Campo(Of TextBox)(F, "TxDescOp")
                                                    Desc.Text = "-10"
                                                    GetType(Control).GetMethod("OnValidating", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Desc, {New ComponentModel.CancelEventArgs()})
                                                End Sub)
               Assert.Equal(180.0, CDbl(Emp.Valor("Select unitario from VDetall where numero=@p0", Numero)), 2)
           End Sub)
    End Sub

    ''' <summary>V-06: a line's VAT rate typed by its digits ("10", "21") is the rate that begins with them (under Mono each key
    ''' picked a rate of its own: 0% and 10,5%).</summary>
    <Fact> Sub V06_AlicuotaTipeada()
        UI(Sub()
               Dim Numero = Vender(Ingresar(), Sub(F)
                                                    Cabecera(F) : Linea(F, 1000, 500) : Campo(Of Button)(F, "CmIr").PerformClick()
                                                    Dim DGV = Campo(Of DataGridView)(F, "DGV")
                                                    For Each C In {"0=10", "1=21"} ' keys pressed in the line's open IVA % cell
                                                        DGV.CurrentCell = DGV("DGVIva", CInt(C.Split("="c)(0))) : DGV.BeginEdit(True)
                                                        For Each K In C.Split("="c)(1) : GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(DGV.EditingControl, {New KeyPressEventArgs(K)}) : Next
                                                        DGV.EndEdit()
                                                    Next
                                                    Campo(Of Button)(F, "CmVuelve").PerformClick()
                                                End Sub)
               Assert.Equal("10.5;21.0", Emp.Valor("Select group_concat(iva, ';') from (Select * from VDetall where numero=@p0 order by orden)", Numero))
           End Sub)
    End Sub

    ''' <summary>V-06: the financing button pressed with the instalments left empty (the field left first) refuses with its tip and
    ''' opens no plan (the empty text's conversion threw).</summary>
    <Fact> Sub V06_FinanciacionSinCuotas()
        Dim Plan = False
        UI(Sub()
               Responder(Function(f) f.Name = "ZVentascarga", Sub(F)
                                                                  Responder(Function(x) x.Name = "TareasFinancieras", Sub(x)
                                                                                                                    Plan = True : x.Close()
                                                                                                                End Sub)
                                                                  Cabecera(F) : Campo(Of Button)(F, "CmVuelve").PerformClick()
                                                                  Dim Cuotas = Campo(Of MaskedTextBox)(F, "MaskCuotas")
                                                                  Cuotas.Text = ""
                                                                  GetType(Control).GetMethod("OnValidating", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Cuotas, {New ComponentModel.CancelEventArgs()})
                                                                  Campo(Of Button)(F, "Command2").PerformClick()
                                                                  F.DialogResult = DialogResult.Cancel
                                                              End Sub)
               Responder(DialogResult.Yes) ' leave the voucher
               Pulsar(Menu(Ingresar(), "TSBVentasCarga"))
           End Sub)
        Assert.False(Plan)
    End Sub

    ''' <summary>V-10: the Info of a Factura B, whose lines include VAT, shows a line of 121 at 21% as 100 + 21 = 121 (its alias
    ''' importe was fed back into its own VAT and total: 17,36 and 100).</summary>
    <Fact> Sub V10_InfoDeFacturaB()
        Venta(Emp, "0009-00000070", 121)
        For Each T In {"VVentas", "VDetall"} : Emp.Valor("Update " & T & " set tipo_compr='006' where numero='0009-00000070'") : Next
        UI(Sub()
               Dim DGV = Registro(Ingresar()), Linea As String = Nothing
               Responder(Function(x) x.Name = "ZInfoVentas", Sub(I)
                                                                 Dim C = Ctl(Of DataGridView)(I, "DGVC2")
                                                                 Linea = String.Join("|", {"Importe", "Montoiva", "Montototal"}.Select(Function(n) Math.Round(CDbl(C("DGVC2" & n, 0).Value), 2)))
                                                                 I.Close()
                                                             End Sub)
               DGV.CurrentCell = Fila(DGV, "DGVNumero", "0009-00000070").Cells("DGVNumero")
               Pulsar(Campo(Of ToolStripItem)(Forma("ZIvaventas"), "_Tlb_Info0"))
               Assert.Equal("100|21|121", Linea)
           End Sub)
    End Sub

    ''' <summary>A sale on account of this month, written as Registra saves it.</summary>
    Friend Shared Sub Venta(Emp As Empresa, Numero As String, Neto As Double, Optional Cuotas As Integer = 1)
        Emp.Valor("Insert into VVentas (subdiario, dia, tipo_compr, numero, cuit, proveedor, neto, iva_ri, iva_perc, ib_perc, gcia_perc, otros_perc, bruto, imputacion, sucursal, vende, cuotas, gracia, lapso, moneda) " &
                  "values (@p0, @p1, '001', @p2, @p3, 'CLIENTE PRUEBA SA', @p4, @p5, 0, 0, 0, 0, @p6, '01', '01', '01', @p7, 0, @p8, 0)",
                  CInt(Today.ToString("yyyyMM")), Today.ToString("yyyy-MM-dd"), Numero, Cuit, Neto, Neto * 0.21, Neto * 1.21, Cuotas, If(Cuotas > 1, 30, 0))
        Emp.Valor("Insert into VDetall (tipo_compr, numero, orden, cantidad, codigo, detalle, unitario, importe, iva, depósito) values ('001', @p0, 1, 1, '9999999999', 'Servicio', @p1, @p1, 21, '01')", Numero, Neto)
    End Sub

    ''' <summary>Selects the register's row of this number and presses the toolbar button.</summary>
    Private Sub PulsarEn(F As Form, DGV As DataGridView, Numero As String, Boton As String)
        DGV.CurrentCell = Fila(DGV, "DGVNumero", Numero).Cells("DGVNumero")
        Pulsar(Menu(F, Boton))
    End Sub

    ''' <summary>V-12, V-13: from the register, a deleted sale is gone with its lines; an annulled one stays, "*** ANULADO ***" at 0, lines gone.</summary>
    <Fact> Sub V12_V13_EliminaYAnula()
        Venta(Emp, "0009-00000001", 100)
        Venta(Emp, "0009-00000002", 200)
        UI(Sub()
               Dim DGV = Registro(Ingresar()), F = Forma("ZIvaventas")
               Responder(DialogResult.Yes)
               PulsarEn(F, DGV, "0009-00000001", "_Tlb_B")
               Assert.Contains("¿Desea eliminar este comprobante no cobrado?", Mensajes.Last())
               Assert.Equal(0L, Emp.Valor("Select count(*) from VVentas where numero='0009-00000001'"))
               Assert.Equal(0L, Emp.Valor("Select count(*) from VDetall where numero='0009-00000001'"))
               Esperar(Function() Not Ctl(Of Control)(F, "PicLoading").Visible) ' the list is read again
               Assert.DoesNotContain("0009-00000001", Columna(DGV, "DGVNumero"))
               Assert.Contains("0009-00000002", Columna(DGV, "DGVNumero"))
               Responder(DialogResult.Yes)
               PulsarEn(F, DGV, "0009-00000002", "_Tlb_Anula")
               Assert.Equal("*** ANULADO ***|0.0", Emp.Valor("Select proveedor || '|' || bruto from VVentas where numero='0009-00000002'"))
               Assert.Equal(0L, Emp.Valor("Select count(*) from VDetall where numero='0009-00000002'"))
           End Sub)
    End Sub

    ''' <summary>V-13: a sale whose receipt also settles another sale is not annulled: the receipt stays whole.</summary>
    <Fact> Sub V13_ReciboDeVariasVentasNoSeAnula()
        Venta(Emp, "0009-00000081", 100)
        Venta(Emp, "0009-00000082", 200)
        Cobro("0009-00000081", 121, 81)
        Cobro("0009-00000082", 242, 81)
        UI(Sub()
               Dim DGV = Registro(Ingresar())
               Responder(DialogResult.Yes)
               PulsarEn(Forma("ZIvaventas"), DGV, "0009-00000081", "_Tlb_Anula")
               Assert.Contains("agrupa otros comprobantes", Mensajes.Last())
               Assert.Equal(2L, Emp.Valor("Select count(*) from VCobros where num_op=81"))
           End Sub)
    End Sub

    ''' <summary>V-12, V-13: a sale collected with a cheque since handed over in a payment order is neither deleted nor annulled:
    ''' the refusal names the payment order and the cheque stays.</summary>
    <Fact> Sub V12_V13_ChequeEntregadoNoSeBorra()
        Venta(Emp, "0009-00000083", 100)
        Cobro("0009-00000083", 121, 83, "30")
        Emp.Valor("Insert into VValore (dia, modulo, vto, valor, detalle, ingreso, imputacion, baja, op) values (@p0, 'OC  83', @p0, 4711, 'Banco Nación', 121, '30', @p0, 'OP   7')", Today.ToString("yyyy-MM-dd"))
        UI(Sub()
               Dim DGV = Registro(Ingresar())
               For Each Cual In {"_Tlb_B", "_Tlb_Anula"}
                   Responder(DialogResult.Yes)
                   PulsarEn(Forma("ZIvaventas"), DGV, "0009-00000083", Cual)
                   Assert.Contains("OP   7", Mensajes.Last())
               Next
               Assert.Equal(1L, Emp.Valor("Select count(*) from VValore where modulo='OC  83'"))
           End Sub)
    End Sub

    ''' <summary>V-15: in the free version a sale's print dialog, opened from the register, offers no PDF and no e-mail.</summary>
    <Fact> Sub V15_SinPdfNiMailEnVersionFree()
        Venta(Emp, "0009-00000015", 100)
        UI(Sub()
               Dim DGV = Registro(Ingresar()), Botones As String = Nothing
               Responder(Function(x) x.Name = "ZImprimeFact", Sub(I)
                                                                 Botones = Campo(Of Button)(I, "CmPDF").Enabled & "|" & Campo(Of Button)(I, "CmEMail").Enabled
                                                                 Campo(Of Button)(I, "CmCancela").PerformClick()
                                                             End Sub)
               PulsarEn(Forma("ZIvaventas"), DGV, "0009-00000015", "_Tlb_SendFact")
               Assert.Equal("False|False", Botones)
           End Sub)
    End Sub

    ''' <summary>V-15: two sales selected in the register and printed together each print their own currency and customer's
    ''' condition: the sale in pesos of a customer no longer in the customers' list, printed after one in dollars to an RI
    ''' customer, kept the dollars, their rate and the RI condition.</summary>
    <Fact> Sub V15_DosComprobantesCadaUnoConSuMonedaYSuCliente()
        Venta(Emp, "0009-00000085", 100)
        Venta(Emp, "0009-00000086", 100)
        Emp.Valor("Update VVentas set moneda=1 where numero='0009-00000086'") : Emp.Valor("Update VDetall set importe=10 where numero='0009-00000086'")
        Emp.Valor("Update VVentas set cuit='20-33333333-4', proveedor='CLIENTE DADO DE BAJA' where numero='0009-00000085'")
        Dim Cabeceras As New List(Of String)
        UI(Sub()
               Dim DGV = Registro(Ingresar())
               DGV.ClearSelection()
               For Each N In {"0009-00000086", "0009-00000085"} : Fila(DGV, "DGVNumero", N).Cells("DGVNumero").Selected = True : Next
               For k = 1 To 2
                   Responder(Function(d) d.Name = "FrmReport", Sub(d)
                                                                   Cabeceras.Add(Text.Encoding.Unicode.GetString(CObj(d).ReportViewer1.LocalReport.Render("Excel", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)).Split({vbCrLf & vbCrLf}, StringSplitOptions.None)(0))
                                                                   d.Close()
                                                               End Sub)
               Next
               Responder(Function(x) x.Name = "ZImprimeFact", Sub(I) Campo(Of Button)(I, "CmVista").PerformClick())
               Pulsar(Menu(Forma("ZIvaventas"), "_Tlb_SendFact"))
           End Sub)
        Assert.Equal(2, Cabeceras.Count)
        Dim Dolares = Assert.Single(Cabeceras, Function(c) c.Contains("0009-00000086")), Pesos = Assert.Single(Cabeceras, Function(c) c.Contains("0009-00000085"))
        Assert.Contains("Dólares", Dolares) : Assert.Contains("RI", Dolares.Split({vbCrLf}, StringSplitOptions.None))
        Assert.DoesNotContain("Dólares", Pesos) : Assert.DoesNotContain("RI", Pesos.Split({vbCrLf}, StringSplitOptions.None))
    End Sub

    ''' <summary>V-30, V-31: a customer added, renamed (the name follows into its sales) and deleted through the customer list.</summary>
    <Fact> Sub V31_AltaDeCliente()
        Const Otro = "27-33333333-9"
        UI(Sub()
               Pulsar(Item(Ingresar(), "ModVentas", "ConfVentas", "DatosClientes")) ' the toolbar's shortcut is for licensed copies
               Responder(Function(x) x.Name = "ZClientesaltas", Sub(A)
                                                                   Campo(Of MaskedTextBox)(A, "MaskCuit").Text = Otro
                                                                   Campo(Of TextBox)(A, "TxNombre").Text = "NUEVO CLIENTE SRL"
                                                                   Elegir(Campo(Of ComboBox)(A, "Combotipoprove"), "RI")
                                                                   Elegir(Campo(Of ComboBox)(A, "CbImp"), "01")
                                                                   Campo(Of Button)(A, "Acepta").PerformClick()
                                                               End Sub)
               Pulsar(Menu(Forma("ZClientes"), "_Tlb_A"))
               Assert.Equal("NUEVO CLIENTE SRL|RI|01", Emp.Valor("Select proveedor || '|' || tipo_prove || '|' || lista from VCuit where cuit=@p0", Otro))
           End Sub)
    End Sub

    ''' <summary>V-30, V-31: a customer renamed through the list (the name follows into its sales), another deleted.</summary>
    <Fact> Sub V30_V31_ModificacionYBajaDeCliente()
        Const Otro = "27-44444444-0"
        Venta(Emp, "0009-00000010", 50)
        Emp.Valor("Insert into VCuit (cuit, proveedor, tipo_prove, lista, recargo, PercIB) values (@p0, 'OTRO CLIENTE', 'CF', '01', 0, 0)", Otro)
        UI(Sub()
               Pulsar(Item(Ingresar(), "ModVentas", "ConfVentas", "DatosClientes")) ' the toolbar's shortcut is for licensed copies
               Dim F = Forma("ZClientes"), DGV = Ctl(Of DataGridView)(F, "DGV")
               DGV.CurrentCell = Fila(DGV, "DGVCuit", Cuit).Cells("DGVCuit")
               Responder(Function(x) x.Name = "ZClientesaltas", Sub(A)
                                                                   Campo(Of TextBox)(A, "TxNombre").Text = "CLIENTE RENOMBRADO SA"
                                                                   Campo(Of Button)(A, "Acepta").PerformClick()
                                                               End Sub)
               Pulsar(Menu(F, "_Tlb_M"))
               Assert.Equal("CLIENTE RENOMBRADO SA", Emp.Valor("Select proveedor from VVentas where numero='0009-00000010'"))
               Assert.Equal("CLIENTE RENOMBRADO SA", Emp.Valor("Select proveedor from VCuit where cuit=@p0", Cuit))
               Emp.Valor("Update VCuit set proveedor='CLIENTE PRUEBA SA' where cuit=@p0", Cuit)
               DGV.CurrentCell = Fila(DGV, "DGVCuit", Otro).Cells("DGVCuit")
               Responder(DialogResult.Yes)
               Pulsar(Menu(F, "_Tlb_B"))
               Assert.Equal(0L, Emp.Valor("Select count(*) from VCuit where cuit=@p0", Otro))
           End Sub)
    End Sub

    ''' <summary>V-16: the sales register's report saved as PDF (a licensed copy: the test begins behind the licence check).</summary>
    <Fact> Sub V16_InformeDelRegistroEnPdf()
        Venta(Emp, "0009-00000020", 70)
        UI(Sub()
               Dim P = Ingresar()
               Licenciada()
               Registro(P)
               Dim Pdf = NuevoPdf(Sub() Pulsar(Campo(Of ToolStripItem)(Forma("ZIvaventas"), "_Tlb_Impresion2")))
               Assert.StartsWith("Subdiario de ventas", IO.Path.GetFileName(Pdf))
               Assert.Matches(" 0009-00000020 .* 70,00 +14,70 .* 84,70 ", Renglon(Pdf, "0009-00000020")) ' net, 21% VAT and total of the sale
           End Sub)
    End Sub

    Private Sub Plantilla(Tipo As String, Prefijo As String)
        Emp.Valor("Insert into VMasiva (cuit, proveedor, tipo_compr, numero, imputacion, sucursal, vende, neto, iva_ri, iva_perc, ib_perc, gcia_perc, otros_perc, bruto, cuotas, gracia, lapso, moneda, ciclo) " &
                  "values (@p0, 'CLIENTE PRUEBA SA', @p1, @p2, '01', '01', '01', 500, 105, 0, 0, 0, 0, 605, 1, 0, 0, 0, 1)", Cuit, Tipo, Prefijo)
        Emp.Valor("Insert into VMasivaDet (cuit, tipo_compr, ciclo, orden, cantidad, codigo, detalle, unitario, importe, iva, depósito) values (@p0, @p1, 1, 1, 1, '9999999999', 'Abono mensual', 500, 500, 21, '01')", Cuit, Tipo)
    End Sub

    ''' <summary>V-18: a mass-emission template issues its invoice with the next number of its point of sale and its lines.</summary>
    <Fact>
    Sub V18_EmisionMasiva()
        Plantilla("001", "0007")
        UI(Sub()
               Dim P As Object = Ingresar()
               Pulsar(P.Menumasiva)
               Responder(Function(x) x.Name = "ZVentasmasivasemision", Sub(x) Boton(x, "Acepta").PerformClick())
               Responder(DialogResult.OK)
               Pulsar(Menu(Forma("ZVentasmasivas"), "_Tlb_Emite"))
               Assert.Equal(605.0, CDbl(Emp.Valor("Select bruto from VVentas where tipo_compr='001' and numero='0007-00000001' and cuit=@p0", Cuit)), 2)
               Assert.Equal("Abono mensual", Emp.Valor("Select detalle from VDetall where tipo_compr='001' and numero='0007-00000001'"))
           End Sub)
    End Sub

    ''' <summary>V-17: a template deleted from the list leaves in the list's totals only the templates still shown.</summary>
    <Fact> Sub V17_TotalesTrasBorrarPlantilla()
        Plantilla("002", "0005") : Plantilla("003", "0006")
        UI(Sub()
               Dim P As Object = Ingresar()
               Pulsar(P.Menumasiva)
               Dim F = Forma("ZVentasmasivas"), DGV = Ctl(Of DataGridView)(F, "DGV")
               DGV.CurrentCell = DGV("DGVCuit", Array.IndexOf(Columna(DGV, "DGVTipoCompr"), "003"))
               Responder(DialogResult.Yes)
               Pulsar(Menu(F, "_Tlb_B"))
               Assert.Equal(Columna(DGV, "DGVBruto").Sum(Function(t) CDbl(t)), CDbl(Ctl(Of TextBox)(F, "Lb1_6").Text)) ' the Totals of the templates left
           End Sub)
        Emp.Valor("Delete from VMasivaDet where cuit=@p0 and tipo_compr='002'", Cuit) : Emp.Valor("Delete from VMasiva where cuit=@p0 and tipo_compr='002'", Cuit)
    End Sub

    ''' <summary>V-40: the full price list and the summarized one (the articles tab's two buttons) are not handed the same report.</summary>
    <Fact> Sub V40_ListaCompletaYResumida()
        Emp.Valor("Insert or ignore into VGrupos (codigo, nombre, usa) values ('05', 'Bebidas', 1)")
        Emp.Valor("Insert or replace into VCodigo (grupo, codigo, nombre, precio, costo, margen, iva, iibb, costoad, costoporc, usa) values ('05', '00000001', 'Agua', 100, 100, 0, 21, 4, 0, 0, 1)")
        Dim Cabeceras As New List(Of String)
        UI(Sub()
               Dim P = Ingresar()
               Responder(Function(f) f.Name = "ZListas", Sub(f)
                                                             Configuracion.Articulos(f)
                                                             For Each B In {"_Tlb_ListaR", "_Tlb_Lista"}
                                                                 Responder(Function(d) d.Name = "FrmReport", Sub(d)
                                                                                                                 Dim Hoja As Byte() = CObj(d).ReportViewer1.LocalReport.Render("Excel", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                                                                                                                 Cabeceras.Add(Text.Encoding.Unicode.GetString(Hoja).Split({vbCrLf & vbCrLf}, StringSplitOptions.None)(0)) ' title and parameters
                                                                                                                 d.Close()
                                                                                                             End Sub)
                                                                 Pulsar(Menu(f, B))
                                                             Next
                                                             f.Close()
                                                         End Sub)
               Pulsar(Menu(P, "TSBListas"))
           End Sub)
        Assert.Equal(2, Cabeceras.Count)
        Assert.NotEqual(Cabeceras(0), Cabeceras(1))
    End Sub

    ''' <summary>V-19: the mass deletion of a day removes the invoice issued from the template that day, with its lines, and no other sale.</summary>
    <Fact> Sub V19_EliminacionMasivaDelDia()
        Plantilla("006", "0008")
        Dim Dia = New Date(Today.Year, Today.Month, If(Today.Day = 1, 2, 1)) ' not the day V18 emits on
        Emp.Valor("Insert into VVentas (subdiario, dia, tipo_compr, numero, cuit, proveedor, neto, iva_ri, iva_perc, ib_perc, gcia_perc, otros_perc, bruto, imputacion, sucursal, vende, cuotas, gracia, lapso, moneda) " &
                  "values (@p0, @p1, '006', @p2, @p3, 'CLIENTE PRUEBA SA', 500, 105, 0, 0, 0, 0, 605, '01', '01', '01', 1, 0, 0, 0)", CInt(Today.ToString("yyyyMM")), Dia.ToString("yyyy-MM-dd"), "0008-00000001", Cuit)
        Emp.Valor("Insert into VDetall (tipo_compr, numero, orden, cantidad, codigo, detalle, unitario, importe, iva, depósito) values ('006', '0008-00000001', 1, 1, '9999999999', 'Abono mensual', 500, 500, 21, '01')")
        Venta(Emp, "0008-00000002", 500)
        UI(Sub()
               Dim P As Object = Ingresar()
               Pulsar(P.Menumasiva)
               Responder(Function(x) x.GetType().Name <> "MessageBoxForm", Sub(x)
                                                                               Todos(x).OfType(Of TextBox).First().Text = CStr(Dia.Day)
                                                                               x.DialogResult = DialogResult.OK
                                                                           End Sub)
               Responder(DialogResult.OK)
               Pulsar(Menu(Forma("ZVentasmasivas"), "_Tlb_Borra"))
               Assert.Contains("Se han eliminado 1 comprobante/s", Mensajes.Last())
               Assert.Equal(0L, Emp.Valor("Select count(*) from VVentas where numero='0008-00000001'"))
               Assert.Equal(0L, Emp.Valor("Select count(*) from VDetall where numero='0008-00000001'"))
               Assert.Equal(1L, Emp.Valor("Select count(*) from VVentas where numero='0008-00000002'"))
           End Sub)
    End Sub

    ''' <summary>V-01, V-02, V-03: a quote typed and registered is kept in VPresup with its lines; invoiced from the quotes'
    ''' list it becomes a Factura A with the quote's amounts, and the quote records that invoice.</summary>
    <Fact> Sub V01_V03_PresupuestoYSuFacturacion()
        UI(Sub()
               Dim P = Ingresar()
               Licenciada() ' quotes are for licensed copies
               Assert.True(Item(P, "ModVentas", "MPresup0").Enabled)
               Dim Numero As String = Nothing
               Responder(Function(f) f.Name = "ZVentascarga", Sub(F)
                                                                  Cabecera(F) : Tipear(Campo(Of DataGridView)(F, "DGV"), "DGVIva", 0, "21,00") ' a quote's line starts at 0%
                                                                  Linea(F, 400)
                                                                  Numero = Campo(Of MaskedTextBox)(F, "MaskNumero").Text
                                                                  Campo(Of Button)(F, "Registra").PerformClick()
                                                              End Sub)
               Pulsar(Menu(P, "TlbPresupAltas"))
               Assert.Equal(484.0, CDbl(Emp.Valor("Select bruto from VPresup where numero=@p0 and cuit=@p1", Numero, Cuit)), 2)
               Assert.Equal("Servicio", Emp.Valor("Select detalle from VPresupDet where numero=@p0", Numero))
               Dim Factura As String = Nothing
               Responder(Function(f) f.Name = "ZVentascarga", Sub(F)
                                                                  Elegir(Campo(Of ComboBox)(F, "CbTC"), "001")
                                                                  Elegir(Campo(Of ComboBox)(F, "CbPV"), "0001")
                                                                  Factura = "0001-" & Campo(Of MaskedTextBox)(F, "MaskNumero").Text
                                                                  Campo(Of Button)(F, "Registra").PerformClick()
                                                              End Sub)
               Dim DGV = Registro(P, "ZIvaventas2", Item(P, "ModVentas", "MPresup0", "MPresup2"))
               DGV.CurrentCell = Fila(DGV, "DGVNumero", Numero).Cells("DGVNumero")
               Pulsar(Menu(DGV.FindForm(), "TlbFacturar"))
               Assert.Equal(484.0, CDbl(Emp.Valor("Select bruto from VVentas where tipo_compr='001' and numero=@p0 and cuit=@p1", Factura, Cuit)), 2)
               Assert.Equal("001 " & Factura, Emp.Valor("Select factura from VPresup where numero=@p0", Numero))
           End Sub)
    End Sub

    ''' <summary>V-22, V-23, V-27: a receipt for the whole of an unpaid sale (ZOCCarga → "Emitir OC" → ZOrdencobro), paid with two
    ''' third party's cheques typed in the grid, is kept in VCobros with the cheques in VValore, and the sale leaves the customer's debts.</summary>
    <Fact> Sub V22_V23_ReciboCancelaLaDeuda()
        Venta(Emp, "0009-00000030", 300)
        UI(Sub()
               Dim P = Ingresar()
               Responder(Function(x) x.Name = "ZOCCarga", Sub(F)
                                                             Dim DGV = Ctl(Of DataGridView)(F, "DGV")
                                                             Elegir(Campo(Of ComboBox)(F, "CbProv"), "CLIENTE PRUEBA SA")
                                                             Dim Fila = DGV.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("DGVNumero").Value) = "0009-00000030").Index
                                                             DGV.CurrentCell = DGV("DGVNumero", Fila)
                                                             GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(DGV, {New DataGridViewCellEventArgs(DGV.Columns("DGVNumero").Index, Fila)})
                                                             Responder(Function(x) x.Name = "ZOrdencobro", Sub(O)
                                                                                                              Elegir(Campo(Of ComboBox)(O, "CbImppag"), "30")
                                                                                                              Elegir(Campo(Of ComboBox)(O, "CbCobrador"), "01")
                                                                                                              Dim G = Campo(Of DataGridView)(O, "DGV90")
                                                                                                              For Each Cheque In {"4711|Banco Nación|200", "4712|Banco Galicia|163"} ' each typed in the new-row line
                                                                                                                  Dim F9 = G.NewRowIndex, Dato = Cheque.Split("|"c)
                                                                                                                  For Each C In {"dgv90vto=" & Today.ToString("dd/MM/yyyy"), "DGV90valor=" & Dato(0), "DGV90detalle=" & Dato(1), "DGV90plaza=Rosario", "DGV90ingreso=" & Dato(2)}
                                                                                                                      Tipear(G, C.Split("="c)(0), F9, C.Split("="c)(1))
                                                                                                                  Next
                                                                                                              Next
                                                                                                              Campo(Of Button)(O, "Registra").PerformClick()
                                                                                                          End Sub)
                                                             Boton(F, "Pagar").PerformClick()
                                                             F.Close()
                                                         End Sub)
               Pulsar(Menu(P, "TSBOC"))
               Assert.Equal(363.0, CDbl(Emp.Valor("Select sum(pagos) from VCobros where tipo_compr='001' and numero='0009-00000030' and imputac='30'")), 2)
               Assert.Equal("4711|200.0;4712|163.0", Emp.Valor("Select group_concat(valor || '|' || ingreso, ';') from (Select * from VValore where modulo=(Select 'OC' || substr('    ' || num_op, -4) from VCobros where numero='0009-00000030') order by valor)"))
               Pulsar(Menu(P, "TSBCxC"))
               Assert.DoesNotContain("0009-00000030", Columna(Ctl(Of DataGridView)(Forma("ZCxC"), "DGV"), "DGVNumero"))
           End Sub)
    End Sub

    ''' <summary>V-22, V-24: a partly collected sale is offered in ZOCCarga for its balance; the report of the customer's vouchers
    ''' to collect is saved as PDF (a licensed copy).</summary>
    <Fact> Sub V24_SaldoYInformeDeComprobantesACobrarEnPdf()
        Venta(Emp, "0009-00000040", 80)
        Cobro("0009-00000040", 40, 79)
        UI(Sub()
               Dim P = Ingresar()
               Licenciada()
               Responder(Function(x) x.Name = "ZOCCarga", Sub(F)
                                                             Elegir(Campo(Of ComboBox)(F, "CbProv"), "CLIENTE PRUEBA SA")
                                                             Dim DGV = Ctl(Of DataGridView)(F, "DGV")
                                                             Assert.Equal(56.8, CDbl(Fila(DGV, "DGVNumero", "0009-00000040").Cells("DGVBruto").Value), 2)
                                                             Pulsar(Campo(Of ToolStripItem)(F, "_Tlb_Impresion2"))
                                                             F.Close()
                                                         End Sub)
               Dim Pdf = NuevoPdf(Sub() Pulsar(Menu(P, "TSBOC")))
               Assert.StartsWith("Comprobantes no cobrados", IO.Path.GetFileName(Pdf))
               Assert.Matches(" 0009-00000040 +96,80 +56,80 .* 56,80 ", Renglon(Pdf, "0009-00000040")) ' 80 net at 21%, 40 collected
           End Sub)
    End Sub

    ''' <summary>V-22: after "Marcar todo", a part of a sale's balance typed as collected leaves its remanente with its cents.</summary>
    <Fact> Sub V22_RemanenteConCentavos()
        Venta(Emp, "0009-00000045", 80)
        Dim Remanente As Object = Nothing
        UI(Sub()
               Dim P = Ingresar()
               Responder(Function(x) x.Name = "ZOCCarga", Sub(F)
                                                             Elegir(Campo(Of ComboBox)(F, "CbProv"), "CLIENTE PRUEBA SA")
                                                             GetType(CheckBox).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Campo(Of CheckBox)(F, "Check1"), {EventArgs.Empty}) ' Marcar todo
                                                             Dim DGV = Ctl(Of DataGridView)(F, "DGV")
                                                             Tipear(DGV, "DGVPago", Fila(DGV, "DGVNumero", "0009-00000045").Index, "50")
                                                             Remanente = Fila(DGV, "DGVNumero", "0009-00000045").Cells("DGVSaldo").Value
                                                             F.Close()
                                                         End Sub)
               Pulsar(Menu(P, "TSBOC"))
           End Sub)
        Assert.Equal(46.8, CDbl(Remanente), 2) ' 96,80 owed, 50 collected
    End Sub

    ''' <summary>V-22: an adjustment between customer and supplier opens its receipt with the adjustment's total, nothing to
    ''' receive and the account fixed.</summary>
    <Fact> Sub V22_AjusteSinValores()
        Emp.Valor("Insert or ignore into CCuit (cuit, proveedor) values (@p0, 'CLIENTE PRUEBA SA')", Cuit)
        Dim Importes As String = Nothing
        Recibo("OptionAjuste", "CbAj", "50", Sub(O) Importes = CDbl(Campo(Of TextBox)(O, "TxTotal").Text) & "|" & CDbl(Campo(Of TextBox)(O, "LbValor").Text) & "|" & Campo(Of ComboBox)(O, "CbImppag").Enabled)
        Assert.Equal("50|0|False", Importes)
    End Sub

    ''' <summary>V-23: the due date of a cheque already typed in the receipt's grid can be changed (under Mono the grid hands its
    ''' check the date as a date, which the check compared with text and failed on, keeping the cell).</summary>
    <Fact> Sub V23_VencimientoDelChequeCorregido()
        Dim Vto As Object = Nothing, Fallo As Exception = Nothing
        Recibo("OptionAnticipo", "CbAnt", "100", Sub(O)
                                                      Elegir(Campo(Of ComboBox)(O, "CbImppag"), "30")
                                                      Dim G = Campo(Of DataGridView)(O, "DGV90")
                                                      For Each C In {"dgv90vto=" & Today.AddDays(9).ToString("dd/MM/yyyy"), "DGV90valor=4713", "DGV90detalle=Banco Nación", "DGV90plaza=Rosario", "DGV90ingreso=100"}
                                                          Tipear(G, C.Split("="c)(0), 0, C.Split("="c)(1))
                                                      Next
                                                      Fallo = Record.Exception(Sub() Tipear(G, "dgv90vto", 0, Today.AddDays(40).ToString("dd/MM/yyyy")))
                                                      Vto = G("dgv90vto", 0).Value
                                                      G.CancelEdit()
                                                  End Sub)
        Assert.Null(Fallo)
        Assert.Equal(Today.AddDays(40), Vto)
    End Sub

    ''' <summary>A receipt of this kind (its option in ZOCCarga, and the list of customers it offers) for CLIENTE PRUEBA SA and
    ''' this amount, opened from ZOCCarga as the user does; EnElRecibo looks into ZOrdencobro, which is then left unsaved.</summary>
    Private Sub Recibo(Opcion As String, Lista As String, Importe As String, EnElRecibo As Action(Of Form))
        UI(Sub()
               Responder(Function(x) x.Name = "ZOCCarga", Sub(F)
                                                             Campo(Of RadioButton)(F, Opcion).Checked = True
                                                             Elegir(Campo(Of ComboBox)(F, Lista), "CLIENTE PRUEBA SA")
                                                             Campo(Of TextBox)(F, "TextAnticipo").Text = Importe
                                                             Responder(Function(x) x.Name = "ZOrdencobro", Sub(O)
                                                                                                              EnElRecibo(O)
                                                                                                              Responder(DialogResult.Yes)
                                                                                                              Campo(Of Button)(O, "Cancela").PerformClick()
                                                                                                          End Sub)
                                                             Boton(F, "Pagar").PerformClick()
                                                             F.Close()
                                                         End Sub)
               Pulsar(Menu(Ingresar(), "TSBOC"))
           End Sub)
    End Sub

    ''' <summary>The line of a PDF of the report stand-in that holds this text (its lines are written as Latin-1 text).</summary>
    Friend Shared Function Renglon(Pdf As String, Texto As String) As String
        Return Assert.Single(IO.File.ReadAllLines(Pdf, Text.Encoding.GetEncoding(28591)), Function(l) l.Contains(Texto))
    End Function

    ''' <summary>A receipt of this month for part of a sale, written as ZOrdencobro saves it (cash, or this account).</summary>
    Private Sub Cobro(Numero As String, Pagos As Double, NumOp As Integer, Optional Imputac As String = "10")
        Emp.Valor("Insert into VCobros (dia, cuit, proveedor, tipo_compr, numero, pagos, fecha_pago, num_op, iva, gcias, ibrutos, sijp, imputac, cobra) " &
                  "values (@p0, @p1, 'CLIENTE PRUEBA SA', '001', @p2, @p3, @p0, @p4, 0, 0, 0, 0, @p5, '01')", Today.ToString("yyyy-MM-dd"), Cuit, Numero, Pagos, NumOp, Imputac)
    End Sub

    ''' <summary>V-25, V-27: a receipt shows in the collections register; modified there (its receipt number) and deleted, which
    ''' leaves its sale owed again.</summary>
    <Fact> Sub V25_SubdiarioDeCobranzas()
        Venta(Emp, "0009-00000050", 100)
        Cobro("0009-00000050", 121, 77)
        UI(Sub()
               Dim P = Ingresar()
               Pulsar(Menu(P, "TSBSubC"))
               Dim S = Forma("ZSubdiarioCobros"), DGV = Ctl(Of DataGridView)(S, "DGV")
               DGV.CurrentCell = DGV.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells("DGVNum_op").Value) = 77).Cells("DGVNum_op")
               Assert.Equal(121.0, CDbl(DGV.CurrentRow.Cells("DGVTotal").Value), 2)
               Responder(Function(x) x.Name = "ZOrdencobro", Sub(O)
                                                                Campo(Of MaskedTextBox)(O, "MaskRecibo").Text = "     555"
                                                                Campo(Of Button)(O, "Registra").PerformClick()
                                                            End Sub)
               Pulsar(Menu(S, "_Tlb_M"))
               Assert.Equal(555L, Emp.Valor("Select recibo from VCobros where num_op=77"))
               DGV.CurrentCell = DGV.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells("DGVNum_op").Value) = 77).Cells("DGVNum_op")
               Responder(DialogResult.Yes)
               Pulsar(Menu(S, "_Tlb_B"))
               Assert.Equal(0L, Emp.Valor("Select count(*) from VCobros where num_op=77"))
               Pulsar(Menu(P, "TSBCxC"))
               Assert.Contains("0009-00000050", Columna(Ctl(Of DataGridView)(Forma("ZCxC"), "DGV"), "DGVNumero"))
           End Sub)
    End Sub

    ''' <summary>V-25: a receipt on an account no longer in use opens from the collections register on its account (the account
    ''' added to the list lacked the currency digit that the receipt's text has, so no item matched and the account stayed empty).</summary>
    <Fact> Sub V25_ReciboEnCuentaQueYaNoSeUsa()
        Emp.Valor("Insert or replace into FImpPag (codigo, nombre, tipo, usa, ME) values ('48', 'Banco viejo', '3', 0, 0)")
        Venta(Emp, "0009-00000084", 100)
        Cobro("0009-00000084", 121, 84, "48")
        Dim Cuenta As String = Nothing
        UI(Sub()
               Pulsar(Menu(Ingresar(), "TSBSubC"))
               Dim S = Forma("ZSubdiarioCobros"), DGV = Ctl(Of DataGridView)(S, "DGV")
               DGV.CurrentCell = DGV.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells("DGVNum_op").Value) = 84).Cells("DGVNum_op")
               Responder(Function(x) x.Name = "ZOrdencobro", Sub(O)
                                                                Cuenta = Campo(Of ComboBox)(O, "CbImppag").Text
                                                                Campo(Of Button)(O, "Cancela").PerformClick()
                                                            End Sub)
               Pulsar(Menu(S, "_Tlb_M"))
           End Sub)
        Assert.StartsWith("48- Banco viejo", Cuenta)
    End Sub

    ''' <summary>V-28: a sale in three monthly instalments of 400 of which 500 is collected shows in the collections schedule
    ''' its second instalment with 300 left and its third with 400; the first, paid, is gone. Each shows the sale's total, 1200.</summary>
    <Fact> Sub V28_CronogramaDeCobranzas()
        Venta(Emp, "0009-00000060", 1200 / 1.21, 3)
        Cobro("0009-00000060", 500, 78)
        UI(Sub()
               Pulsar(Item(Ingresar(), "ModVentas", "Procesaventas", "Cronocobros"))
               Dim DGV = Ctl(Of DataGridView)(Forma("ZCronogramaCobros"), "DGV")
               Assert.Equal({"Cuota   2 de 3=300", "Cuota   3 de 3=400"}, DGV.Rows.Cast(Of DataGridViewRow).Where(Function(r) CStr(r.Cells("DGVNumero").Value) = "0009-00000060").
                            Select(Function(r) CStr(r.Cells("DGVDetalle").Value) & "=" & Math.Round(CDbl(r.Cells("DGVSaldocuota").Value), 2)).OrderBy(Function(x) x).ToArray())
               Assert.Equal({1200.0, 1200.0}, DGV.Rows.Cast(Of DataGridViewRow).Where(Function(r) CStr(r.Cells("DGVNumero").Value) = "0009-00000060").Select(Function(r) Math.Round(CDbl(r.Cells("DGVTotal").Value), 4)))
           End Sub)
    End Sub
End Class
