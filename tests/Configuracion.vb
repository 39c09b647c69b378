' Sales configuration (jobs.md §2 V-33..V-40): sellers, collectors, VAT rates and sales accounts kept in the
' shared code list (Cuentascompras / CuentasComprasAltas), points of sale, price lists, groups and articles, the mass
' price update and the price list's PDF.

Public Class Configuracion
    Implements IClassFixture(Of Empresa)
    ''' <summary>
    ''' Fixture shared by every test in this class, as xUnit gives one IClassFixture instance to all
    ''' of them, so rows a test writes stay for the next ones unless that test puts them back.
    ''' </summary>
    Private ReadOnly Emp As Empresa

    Sub New(e As Empresa)
        Emp = e
        ' xUnit builds a new class instance for each test, so this link to the company runs again
        ' before every test, not once for the class.
        Emp.Vincular("001-Su empresa ")
    End Sub

    ''' <summary>Opens a list of Ventas > Configuración (a modal Cuentascompras) and runs Pasos on it, then closes it.</summary>
    Private Shared Sub Lista(Nombre As String, Pasos As Action(Of Form, DataGridView))
        ' The handler is queued before the menu press, so it is ready when the modal list opens.
        ' It looks up the list's grid "DGV", hands both to Pasos, and closes the form so the press
        ' can finish.
        Responder(Function(f) f.Name = "Cuentascompras", Sub(f)
                                                             Pasos(f, Campo(Of DataGridView)(f, "DGV"))
                                                             f.Close()
                                                         End Sub)
        ' The path walks Ventas > Configuración to the item named by Nombre; each list (sellers,
        ' collectors, rates, accounts) is the same form, chosen only by this item.
        Pulsar(Item(Ingresar(), "ModVentas", "ConfVentas", Nombre))
    End Sub

    ''' <summary>Queues CuentasComprasAltas: the fields given (Campo=valor) are typed, then Acepta.</summary>
    Private Shared Sub Altas(ParamArray Datos() As String)
        Responder(Function(a) a.Name = "CuentasComprasAltas", Sub(a)
                                                                  ' Each entry is split at '=': the part before it
                                                                  ' names the TextBox and the second part is typed in.
                                                                  ' "TxNombre=Juan Perez" sets TxNombre to "Juan
                                                                  ' Perez". An entry without '=' has no second part,
                                                                  ' so indexing it throws.
                                                                  For Each D In Datos : Campo(Of TextBox)(a, D.Split("="c)(0)).Text = D.Split("="c)(1) : Next
                                                                  ' Only the fields listed are touched, so on a modify
                                                                  ' the form keeps whatever it already shows for the
                                                                  ' others.
                                                                  Campo(Of Button)(a, "Acepta").PerformClick()
                                                              End Sub)
    End Sub

    ''' <summary>V-33: a seller added, renamed and deleted.</summary>
    <Fact> Sub V33_Vendedores()
        UI(Sub()
               Lista("MDatosVendedores", Sub(f, DGV)
                                             ' Code 5 is typed unpadded; the check below expects
                                             ' it stored as '05'.
                                             Altas("MaskCodigo=5", "TxNombre=Juan Perez")
                                             Pulsar(Menu(f, "_Tlb_A"))
                                             Assert.Equal("Juan Perez", Emp.Valor("Select nombre from VVende where codigo='05'"))
                                             ' The row must be current before modify or delete,
                                             ' since both act on the selected line; it is found
                                             ' again by code because the grid may have reloaded.
                                             DGV.CurrentCell = Fila(DGV, "DGVCodigo", "05").Cells("DGVNombre")
                                             Altas("TxNombre=Juan Pérez")
                                             Pulsar(Menu(f, "_Tlb_M"))
                                             Assert.Equal("Juan Pérez", Emp.Valor("Select nombre from VVende where codigo='05'"))
                                             DGV.CurrentCell = Fila(DGV, "DGVCodigo", "05").Cells("DGVNombre")
                                             ' No confirmation is queued for this delete, unlike
                                             ' the points of sale; the count is checked only after
                                             ' the list has closed.
                                             Pulsar(Menu(f, "_Tlb_B"))
                                         End Sub)
               Assert.Equal(0L, Emp.Valor("Select count(*) from VVende where codigo='05'"))
           End Sub)
    End Sub

    ''' <summary>V-34: a collector named in a collection is not deleted; a free one is.</summary>
    <Fact> Sub V34_CobradorUsadoNoSeElimina()
        ' Collector 08 is free. The collection below names collector '01' in its cobra column, so
        ' 01 is in use.
        Emp.Valor("Insert into VCobra (codigo, nombre, usa) values ('08', 'Libre', 1)")
        Emp.Valor("Insert into VCobros (dia, cuit, proveedor, tipo_compr, numero, pagos, num_op, imputac, cobra) values ('2026-01-05', '00-00000000-0', 'Consumidor final', '001', '0001-00000001', 10, 1, '10', '01')")
        UI(Sub()
               Lista("MDatosCobradores", Sub(f, DGV)
                                             ' Both deletes are tried in turn. Only 08 may go, and
                                             ' 01 must stay and leave its refusal among the
                                             ' captured messages.
                                             For Each Codigo In {"01", "08"}
                                                 DGV.CurrentCell = Fila(DGV, "DGVCodigo", Codigo).Cells("DGVNombre")
                                                 Pulsar(Menu(f, "_Tlb_B"))
                                             Next
                                         End Sub)
               Assert.Equal(1L, Emp.Valor("Select count(*) from VCobra where codigo='01'"))
               Assert.Equal(0L, Emp.Valor("Select count(*) from VCobra where codigo='08'"))
               Assert.Contains(Mensajes, Function(m) m.EndsWith("utilizado en las imputaciones de cobranzas."))
           End Sub)
    End Sub

    ''' <summary>V-35: a VAT rate (keyed by its rate, no code) added, renamed and deleted.</summary>
    <Fact> Sub V35_TasasDeIva()
        UI(Sub()
               Lista("MenuTasIva", Sub(f, DGV)
                                       ' Here TxDato carries the rate itself, which is the table's
                                       ' key since rates have no code.
                                       Altas("TxDato=15", "TxNombre=15%")
                                       Pulsar(Menu(f, "_Tlb_A"))
                                       Assert.Equal("15%", Emp.Valor("Select nombre from VTasiva where tasa=15"))
                                       ' With no code column the row is found by its name, first
                                       ' "15%" and after the rename "Quince".
                                       DGV.CurrentCell = Fila(DGV, "DGVNombre", "15%").Cells("DGVNombre")
                                       Altas("TxNombre=Quince")
                                       Pulsar(Menu(f, "_Tlb_M"))
                                       Assert.Equal("Quince", Emp.Valor("Select nombre from VTasiva where tasa=15"))
                                       DGV.CurrentCell = Fila(DGV, "DGVNombre", "Quince").Cells("DGVNombre")
                                       Pulsar(Menu(f, "_Tlb_B"))
                                   End Sub)
               Assert.Equal(0L, Emp.Valor("Select count(*) from VTasiva where tasa=15"))
               ' The test expects exactly one row without a rate to remain, so the delete must not
               ' touch it.
               Assert.Equal(1L, Emp.Valor("Select count(*) from VTasiva where tasa is null"))
           End Sub)
    End Sub

    ''' <summary>V-35: a rate the table holds is refused with its message, as a used code is; the list goes on.</summary>
    <Fact> Sub V35_TasaYaUsada()
        UI(Sub()
               Lista("MenuTasIva", Sub(f, DGV)
                                       ' The alta is answered inline because a refused rate leaves
                                       ' the form open, and Cancela has to close it after Acepta.
                                       Responder(Function(a) a.Name = "CuentasComprasAltas", Sub(a)
                                                                                                  Campo(Of TextBox)(a, "TxNombre").Text = "Veintiuno"
                                                                                                  Campo(Of TextBox)(a, "TxDato").Text = "21"
                                                                                                  Campo(Of Button)(a, "Acepta").PerformClick()
                                                                                                  Campo(Of Button)(a, "Cancela").PerformClick()
                                                                                              End Sub)
                                       Pulsar(Menu(f, "_Tlb_A"))
                                   End Sub)
               ' The refusal must be the last message shown.
               Assert.Contains("La tasa ingresada ya se encuentra utilizada.", Mensajes.Last())
               ' group_concat joins every name with rate 21. Getting "21%" alone shows that no
               ' second row "Veintiuno" was added.
               Assert.Equal("21%", Emp.Valor("Select group_concat(nombre) from VTasiva where tasa=21"))
           End Sub)
    End Sub

    ''' <summary>V-36: a sales account added with its AFIP code, then deleted.</summary>
    <Fact> Sub V36_CuentasDeVentas()
        UI(Sub()
               Lista("MenuImpVentas", Sub(f, DGV)
                                          ' For sales accounts TxDato is the AFIP code, so
                                          ' "TxDato=2" must end up in CodAFIP.
                                          Altas("MaskCodigo=7", "TxNombre=Servicios", "TxDato=2")
                                          Pulsar(Menu(f, "_Tlb_A"))
                                          ' Convert.ToString makes the check hold whatever type
                                          ' the query hands back for CodAFIP.
                                          Assert.Equal("2", Convert.ToString(Emp.Valor("Select CodAFIP from VCuenta where codigo='07'")))
                                          DGV.CurrentCell = Fila(DGV, "DGVCodigo", "07").Cells("DGVNombre")
                                          Pulsar(Menu(f, "_Tlb_B"))
                                      End Sub)
               Assert.Equal(0L, Emp.Valor("Select count(*) from VCuenta where codigo='07'"))
           End Sub)
    End Sub

    ''' <summary>V-37: a point of sale for Factura B added (RECE, account 01), then deleted.</summary>
    <Fact> Sub V37_PuntosDeVenta()
        UI(Sub()
               ' Points of sale open their own form ZPV rather than the shared list, so its
               ' handler and the nested alta handler are queued by hand.
               Responder(Function(f) f.Name = "ZPV", Sub(f)
                                                         Responder(Function(a) a.Name = "ZPValtas", Sub(a)
                                                                                                        Campo(Of MaskedTextBox)(a, "MaskPV").Text = "0002"
                                                                                                        ' Voucher type "006" and account "01" are picked
                                                                                                        ' from the combos by value; the check below reads
                                                                                                        ' both back as "RECE|01".
                                                                                                        Elegir(Campo(Of ComboBox)(a, "CbTC"), "006")
                                                                                                        Elegir(Campo(Of ComboBox)(a, "CbImp"), "01")
                                                                                                        Campo(Of TextBox)(a, "TxNombre").Text = "RECE"
                                                                                                        Campo(Of Button)(a, "Acepta").PerformClick()
                                                                                                    End Sub)
                                                         Pulsar(Menu(f, "_Tlb_A"))
                                                         Assert.Equal("RECE|01", Emp.Valor("Select detalle || '|' || imputacion from VPVtas where codigo='0002' and tipocomp='006'"))
                                                         Dim DGV = Campo(Of DataGridView)(f, "DGV")
                                                         DGV.CurrentCell = Fila(DGV, "DGVCodigo", "0002").Cells("DGVDetalle")
                                                         ' This delete asks for confirmation, which is
                                                         ' answered Yes before the button is pressed.
                                                         Responder(DialogResult.Yes)
                                                         Pulsar(Menu(f, "_Tlb_B"))
                                                         f.Close()
                                                     End Sub)
               Pulsar(Item(Ingresar(), "ModVentas", "ConfVentas", "MenuVtoComprobantes"))
               Assert.Equal(0L, Emp.Valor("Select count(*) from VPVtas where codigo='0002'"))
           End Sub)
    End Sub

    ''' <summary>V-37: the notices (licensed copy) list every point of sale whose vouchers are overdue, not only the last.</summary>
    <Fact> Sub V37_AvisoListaTodosLosVencidos()
        ' Only types 001 and 002 of point 0001 get a past due date, so the notice must name both,
        ' not just the last one found.
        Emp.Valor("Update VPVtas set vto='2020-01-31' where codigo='0001' and tipocomp in ('001','002')")
        UI(Sub()
               Dim Aviso = Menu(Ingresar(), "TlbAtención")
               ' The notice is built only for a licensed copy; it is called directly, and its text
               ' is left in the toolbar item's Tag.
               Licenciada() : Llamar("Error1")
               Assert.Contains("- Factura A, Cº 0001", CStr(Aviso.Tag))
               Assert.Contains("- Nota de débito A, Cº 0001", CStr(Aviso.Tag))
           End Sub)
        ' Every due date of 0001 is cleared again so later tests sharing the fixture see none.
        Emp.Valor("Update VPVtas set vto=null where codigo='0001'")
    End Sub

    ''' <summary>V-37: searching the points of sale for a due date ("Igual a", column Vencimiento) passes over the empty ones.</summary>
    <Fact> Sub V37_BusquedaConVencimientosVacios()
        ' Only the 002 line has a date; the other lines of point 0001 keep a null due date, which
        ' the search has to pass over.
        Emp.Valor("Update VPVtas set vto='2020-01-31' where codigo='0001' and tipocomp='002'")
        UI(Sub()
               Responder(Function(f) f.Name = "ZPV", Sub(f)
                                                         Responder(Function(b) b.Name = "FormBusca", Sub(b)
                                                                                                         Elegir(Campo(Of ComboBox)(b, "ComboC_0"), "Igual a")
                                                                                                         Elegir(Campo(Of ComboBox)(b, "CbCampo_0"), "Vencimiento")
                                                                                                         Campo(Of TextBox)(b, "Text1_0").Text = "31/01/2020"
                                                                                                         ' Row 0 of the search form is filled as "Vencimiento
                                                                                                         ' Igual a 31/01/2020" before searching.
                                                                                                         Campo(Of Button)(b, "Command1").PerformClick()
                                                                                                     End Sub)
                                                         Pulsar(Campo(Of ToolStripItem)(f, "_Tlb_Busqueda0"))
                                                         Dim DGV = Campo(Of DataGridView)(f, "DGV")
                                                         ' A hit lands on the Vto column of the 002 line;
                                                         ' stopping earlier on an empty date would give
                                                         ' another type.
                                                         Assert.Equal("DGVVto|002", DGV.CurrentCell.OwningColumn.Name & "|" & DGV.CurrentRow.Cells("DGVTipocomp").Value)
                                                         f.Close()
                                                     End Sub)
               Pulsar(Item(Ingresar(), "ModVentas", "ConfVentas", "MenuVtoComprobantes"))
           End Sub)
        Emp.Valor("Update VPVtas set vto=null where codigo='0001'")
    End Sub

    ''' <summary>Opens the price lists (toolbar), runs Pasos on ZListas, then closes it.</summary>
    Private Shared Sub Listas(Pasos As Action(Of Form))
        Dim P = Ingresar()
        ' Licensed mode is set before the toolbar is pressed, so ZListas opens with these tools.
        Licenciada() ' the adjustment and the PDF are for licensed copies
        Responder(Function(f) f.Name = "ZListas", Sub(f)
                                                      Pasos(f)
                                                      f.Close()
                                                  End Sub)
        Pulsar(Menu(P, "TSBListas"))
    End Sub

    ''' <summary>Group 05 with its sample article priced 100 (as the group's alta and a price typed in the grid leave it).</summary>
    Private Sub Articulo()
        ' The group is inserted only when missing, so a group made elsewhere keeps its name.
        Emp.Valor("Insert or ignore into VGrupos (codigo, nombre, usa) values ('05', 'Bebidas', 1)")
        ' Replace resets the article to price 100 on every call. The adjustment test leaves it at
        ' 150, and the PDF test still sees 100 whichever runs first.
        Emp.Valor("Insert or replace into VCodigo (grupo, codigo, nombre, precio, costo, margen, iva, iibb, costoad, costoporc, usa) values ('05', '00000001', 'Agua', 100, 100, 0, 21, 4, 0, 0, 1)")
    End Sub

    ''' <summary>The articles tab of a group.</summary>
    Friend Shared Function Articulos(f As Form, Optional Grupo As String = "05") As DataGridView
        Dim DGVG = Campo(Of DataGridView)(f, "DGVG")
        ' The group has to be made current on tab 1 before tab 2 is shown, because the articles
        ' tab shows the group selected there. Without that step DGVA could list another group.
        Campo(Of Object)(f, "SSTab1").SelectedIndex = 1
        DGVG.CurrentCell = Fila(DGVG, "DGVGCodigo", Grupo).Cells("DGVGNombre")
        Campo(Of Object)(f, "SSTab1").SelectedIndex = 2
        Return Campo(Of DataGridView)(f, "DGVA")
    End Function

    ''' <summary>V-38: a price list and a group added (the group gets its sample article); the article's price typed in the grid is saved, and so
    ''' is a line typed with only a price, which sorts above it.</summary>
    <Fact> Sub V38_ListasGruposYArticulos()
        UI(Sub()
               Listas(Sub(f)
                          Responder(Function(a) a.Name = "ZListasaltas", Sub(a)
                                                                             Campo(Of MaskedTextBox)(a, "MaskCodigo").Text = "02"
                                                                             Campo(Of TextBox)(a, "TxNombre").Text = "Mayorista"
                                                                             ' The list's formula is kept as typed, comma decimal
                                                                             ' included, and is checked below as "*0,9".
                                                                             Campo(Of TextBox)(a, "TxFormula").Text = "*0,9"
                                                                             Campo(Of Button)(a, "Acepta").PerformClick()
                                                                         End Sub)
                          Pulsar(Menu(f, "_Tlb_A"))
                          ' With tab 1 shown, the same add button adds a group instead of a price
                          ' list.
                          Campo(Of Object)(f, "SSTab1").SelectedIndex = 1
                          Responder(Function(a) a.Name = "ZListasaltas", Sub(a)
                                                                             Campo(Of MaskedTextBox)(a, "MaskCodigo").Text = "06"
                                                                             Campo(Of TextBox)(a, "TxNombre").Text = "Almacen"
                                                                             Campo(Of Button)(a, "Acepta").PerformClick()
                                                                         End Sub)
                          Pulsar(Menu(f, "_Tlb_A"))
                          Dim DGVA = Articulos(f, "06")
                          DGVA.CurrentCell = Fila(DGVA, "DGVACodigo", "00000001").Cells("DGVAPrecio")
                          DGVA.BeginEdit(True) : DGVA.EditingControl.Text = "250" : DGVA.EndEdit()
                          ' Stepping onto the new-row line without typing must not save anything,
                          ' which the count of 1 just below checks.
                          DGVA.CurrentCell = DGVA("DGVANombre", DGVA.NewRowIndex) : Application.DoEvents() ' the new-row line entered, nothing typed
                          Assert.Equal(1L, Emp.Valor("Select count(*) from VCodigo where grupo='06'"))
                          ' The 5 is left in the editor without EndEdit; moving to the IVA cell
                          ' commits it, as Tab would.
                          DGVA.CurrentCell = DGVA("DGVAPrecio", DGVA.CurrentRow.Index) : DGVA.BeginEdit(True) : DGVA.EditingControl.Text = "5"
                          DGVA.CurrentCell = DGVA("DGVAIVA", DGVA.CurrentRow.Index) : Application.DoEvents() ' left as by Tab: with no code the line sorts first
                      End Sub)
               Assert.Equal("*0,9", Emp.Valor("Select formula from VLista where codigo='02' and nombre='Mayorista'"))
               Assert.Equal("Almacen", Emp.Valor("Select nombre from VGrupos where codigo='06'"))
               Assert.Equal(250.0, CDbl(Emp.Valor("Select precio from VCodigo where grupo='06' and codigo='00000001'")))
               ' ifnull matches the line whose code is null or empty, that is the line typed with
               ' only a price.
               Assert.Equal(5.0, CDbl(Emp.Valor("Select precio from VCodigo where grupo='06' and ifnull(codigo,'')=''")))
           End Sub)
    End Sub

    ''' <summary>V-39: the adjustment coefficient typed (1.5) multiplies the prices of the group shown.</summary>
    <Fact> Sub V39_AjusteMasivoDePrecios()
        Articulo()
        UI(Sub()
               Listas(Sub(f)
                          Articulos(f)
                          ' The dialog is picked by its title and by holding a text box, so any
                          ' other "Ajuste de valores" window is left alone.
                          Responder(Function(a) a.Text = "Ajuste de valores" AndAlso a.Controls.OfType(Of TextBox).Any(), Sub(a)
                                                                                                                             ' The coefficient is typed with a dot; the check
                                                                                                                             ' below expects 100 × 1.5 = 150.
                                                                                                                             a.Controls.OfType(Of TextBox).First().Text = "1.5"
                                                                                                                             a.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                                                                                                                         End Sub)
                          Pulsar(Campo(Of ToolStripItem)(f, "Tlb_AjustaValores"))
                      End Sub)
               Assert.Equal(150.0, CDbl(Emp.Valor("Select precio from VCodigo where grupo='05' and codigo='00000001'")))
           End Sub)
    End Sub

    ''' <summary>V-40: the price list of the articles tab saved as PDF lists the article with its price.</summary>
    <Fact> Sub V40_ListaDePreciosEnPdf()
        Articulo()
        UI(Sub()
               Listas(Sub(f)
                          Articulos(f)
                          ' NuevoPdf runs the print button and returns the path of the PDF it
                          ' produced.
                          Dim Nuevo = NuevoPdf(Sub() Pulsar(Campo(Of ToolStripItem)(f, "_Tlb_Impresion2")))
                          Assert.StartsWith("Lista de precios", IO.Path.GetFileName(Nuevo))
                          ' Code page 28591 (ISO-8859-1) maps each byte to one character, so the
                          ' PDF's raw text can be searched without decoding errors.
                          Dim Texto = IO.File.ReadAllText(Nuevo, Text.Encoding.GetEncoding(28591))
                          ' The article's name and its price of 100 must appear in that order on
                          ' the same line of the text.
                          Assert.Matches("Agua .*100", Texto)
                      End Sub)
           End Sub)
    End Sub
End Class
