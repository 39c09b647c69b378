' Payroll (N-01, N-03, N-04, N-05), VAT position (T-01, T-05, T-06, T-07) and dollar rate (Y-11, V-08) jobs of shared/jobs.md not covered
' in Herramientas.vb.
Public Class Sueldos2
    Implements IClassFixture(Of Empresa)
    Private ReadOnly Emp As Empresa

    Sub New(e As Empresa)
        Emp = e
        Emp.Valor("Update FEmpres set MailS='sueldos@ejemplo.com', TipoMail=1") ' MAPI: the message is left as an .eml
    End Sub

    ''' <summary>N-01: sheets 5 to 7 give 31 days x 2 copies each in the report, and the next number (8) is stored;
    ''' a range that ends before it starts prints nothing.</summary>
    <Fact> Sub N01_PlanillasHorarias()
        Dim Filas As Integer = -1, Siguiente As String = Nothing
        UI(Sub()
               Dim P = Ingresar()
               Responder(Function(f) f.Name = "PlanillaHoraria",
                         Sub(F)
                             Ctl(Of TextBox)(F, "Text1").Text = "9" : Ctl(Of TextBox)(F, "Text2").Text = "3"
                             Boton(F, "_Imprimir_0").PerformClick() ' refused: no report
                             Responder(Function(d) d.Name = "FrmReport",
                                       Sub(d)
                                           Filas = DirectCast(CObj(d).ClientesBindingSource.DataSource, DataSet).Tables("Clientes").Rows.Count
                                           d.Close()
                                       End Sub)
                             Ctl(Of TextBox)(F, "Text1").Text = "5" : Ctl(Of TextBox)(F, "Text2").Text = "7"
                             Boton(F, "_Imprimir_0").PerformClick()
                             Siguiente = Ctl(Of TextBox)(F, "Text1").Text
                             F.Close()
                         End Sub)
               Pulsar(Herramientas.Item(P, "MenuFormNotas")) ' a modal form
           End Sub)
        Assert.Equal(186, Filas)
        Assert.Equal("8", Siguiente)
        Assert.Equal(8.0, CDbl(Emp.Valor("Select PH from FEmpres")))
    End Sub

    ''' <summary>N-03: the termination notice of an employee picked in the "Bajas" tab goes out by mail and records the leaving date.</summary>
    <Fact> Sub N03_BajaDeEmpleado()
        Emp.Valor("Insert into SLegajos (legajo, nombre, cuil) values ('0007', 'LOPEZ LUIS', '20-22222222-3')")
        UI(Sub()
               Dim P = Ingresar()
               Pulsar(Herramientas.Item(P, "MenuNov"))
               Dim F = Forma("SueldosNovedades")
               Ctl(Of TabControl)(F, "SSTab1").SelectedIndex = 1 ' Bajas
               Dim C = Ctl(Of ComboBox)(F, "Combo3")
               C.SelectedIndex = C.Items.Cast(Of Object).ToList().FindIndex(Function(x) x.ToString().Contains("LOPEZ LUIS"))
               Ctl(Of MaskedTextBox)(F, "MaskBaja").Text = Today.ToString("dd/MM/yyyy")
               Boton(F, "CommandExporta_0").PerformClick()
               F.Close()
           End Sub)
        Assert.False(IsDBNull(Emp.Valor("Select egreso from SLegajos where legajo='0007'")))
        Assert.Contains("BAJA de empleado", IO.File.ReadAllText(IO.Path.Combine(Emp.Carpeta, "EC-G.eml")))
    End Sub

    ''' <summary>N-05: an address typed in the "Legajos" grid is saved, and the notice of the change the user accepts goes out by
    ''' mail with the employee's number and name.</summary>
    <Fact> Sub N05_EdicionDeLegajo()
        Emp.Valor("Insert into SLegajos (legajo, nombre, cuil) values ('0003', 'DIAZ EVA', '27-22222222-4')")
        UI(Sub()
               Dim P = Ingresar()
               Pulsar(Herramientas.Item(P, "MenuNov"))
               Dim F = Forma("SueldosNovedades"), G = Ctl(Of DataGridView)(F, "DGV")
               Ctl(Of TabControl)(F, "SSTab1").SelectedIndex = 3 ' Legajos
               Responder(DialogResult.Yes)
               Tipear(G, "DGVDomicilio", Array.IndexOf(Columna(G, "DGVNombre"), "DIAZ EVA"), "Calle 2")
               F.Close()
           End Sub)
        Assert.Equal("Calle 2", Emp.Valor("Select domicilio from SLegajos where legajo='0003'"))
        Dim Aviso = IO.File.ReadAllText(IO.Path.Combine(Emp.Carpeta, "EC-G.eml"))
        Assert.Contains("Nombre: 0003- DIAZ EVA", Aviso) : Assert.Contains("Domicilio: Calle 2", Aviso)
    End Sub

    ''' <summary>N-04: two novelties typed one after the other, each from the grid's new row, are both saved (under Mono the
    ''' employee chosen in the new row after the first novelty was lost, and the cursor went back to it).</summary>
    <Fact> Sub N04_DosNovedadesSeguidas()
        Emp.Valor("Insert into SLegajos (legajo, nombre, cuil) values ('0002', 'RUIZ ANA', '27-22222222-4')")
        UI(Sub()
               Pulsar(Herramientas.Item(Ingresar(), "MenuNov"))
               Dim F = Forma("SueldosNovedades"), G = Ctl(Of DataGridView)(F, "DGVN")
               Ctl(Of TabControl)(F, "SSTab1").SelectedIndex = 2
               For Each N In {"Enfermedad (DIENF)", "Accidente (DIACC)"}
                   Tipear(G, "DGVNNombre", G.NewRowIndex, "0002- RUIZ ANA")
                   Tipear(G, "DGVNNovedad", G.CurrentCell.RowIndex, N)
                   For Each D In {({"DGVNDesde", "05"}), ({"DGVNHasta", "07"})}
                       Tipear(G, D(0), G.CurrentCell.RowIndex, D(1) & Today.ToString("/MM/yyyy"))
                   Next
               Next
               F.Close()
           End Sub)
        Assert.Equal(2L, Emp.Valor("Select count(*) from SNovedades where nombre='0002- RUIZ ANA' and días=3"))
    End Sub

    ''' <summary>N-04: the novelties sent for a fortnight count the days of a leave from the 10th to the 20th within it: 6 in
    ''' the first, 5 in the second (both counted up to the month's end: 11).</summary>
    <Fact> Sub N04_EnvioPorQuincena()
        Dim Mes = New Date(Today.Year, Today.Month, 1), Avisos As New List(Of String)
        Emp.Valor("Insert into SNovedades (nombre, novedad, desde, hasta, días) values ('0012- VEGA LUZ', 'Enfermedad (DIENF)', @p0, @p1, 11)", Mes.AddDays(9).ToString("yyyy-MM-dd"), Mes.AddDays(19).ToString("yyyy-MM-dd"))
        UI(Sub()
               Pulsar(Herramientas.Item(Ingresar(), "MenuNov"))
               Dim F = Forma("SueldosNovedades")
               Ctl(Of TabControl)(F, "SSTab1").SelectedIndex = 2
               For Each Q In {"_Option5_0", "_Option5_1"}
                   Ctl(Of RadioButton)(F, Q).Checked = True
                   Boton(F, "CommandExporta_0").PerformClick()
                   Avisos.Add(IO.File.ReadAllText(IO.Path.Combine(Emp.Carpeta, "EC-G.eml")))
               Next
               F.Close()
           End Sub)
        Assert.Matches("0012DIENF +6[,.]00", Avisos(0)) : Assert.Matches("0012DIENF +5[,.]00", Avisos(1))
    End Sub
End Class

' N-04 again, in a company of its own: novelties of the month already in the grid.
Public Class Novedades2
    Implements IClassFixture(Of Empresa)
    Private ReadOnly Emp As Empresa

    Sub New(e As Empresa)
        Emp = e
    End Sub

    ''' <summary>N-04: back in the "Novedades" tab after another tab, the grid lists each employee once and shows each
    ''' novelty of the month (under Mono it showed one fewer).</summary>
    <Fact> Sub N04_VuelveALasNovedades()
        Emp.Valor("Insert into SLegajos (legajo, nombre, cuil) values ('0004', 'SOSA JUAN', '20-22222222-3')")
        For Each N In {"Anticipo (ANTIC) ", "Comisión (COMI3) "}
            Emp.Valor("Insert into SNovedades (nombre, novedad, desde, importe) values ('0004- SOSA JUAN', @p0, @p1, 5)", N, Today.ToString("yyyy-MM-dd"))
        Next
        Dim Lista As String() = Nothing, Novedades As String() = Nothing
        UI(Sub()
               Pulsar(Herramientas.Item(Ingresar(), "MenuNov"))
               Dim F = Forma("SueldosNovedades"), T = Ctl(Of TabControl)(F, "SSTab1"), G = Ctl(Of DataGridView)(F, "DGVN")
               For Each i In {3, 2} : T.SelectedIndex = i : Next
               Lista = CType(G.Columns("DGVNNombre"), DataGridViewComboBoxColumn).Items.Cast(Of String).ToArray()
               Novedades = Columna(G, "DGVNNovedad")
               F.Close()
           End Sub)
        Assert.Single(Lista, "0004- SOSA JUAN")
        Assert.Contains("Anticipo (ANTIC) ", Novedades) : Assert.Contains("Comisión (COMI3) ", Novedades)
    End Sub

    ''' <summary>N-04: a novelty with its employee but no novelty is refused when its row is left ("Faltan datos") and not
    ''' saved at closing; completed, it is saved (Mono's grid runs no row check: it was saved with empty fields).</summary>
    <Fact> Sub N04_NovedadIncompleta()
        Emp.Valor("Insert into SLegajos (legajo, nombre, cuil) values ('0005', 'LOPEZ RAUL', '20-22222222-3')")
        Dim Desde = New Date(Today.Year, Today.Month, 1), Fila, Vuelta As Integer, Antes As Object = Nothing
        UI(Sub()
               Pulsar(Herramientas.Item(Ingresar(), "MenuNov"))
               Dim F = Forma("SueldosNovedades"), G = Ctl(Of DataGridView)(F, "DGVN")
               Ctl(Of TabControl)(F, "SSTab1").SelectedIndex = 2
               Tipear(G, "DGVNNombre", G.NewRowIndex, "0005- LOPEZ RAUL") : Fila = G.CurrentCell.RowIndex
               G.CurrentCell = G("DGVNNombre", G.NewRowIndex) : Application.DoEvents() : Vuelta = G.CurrentCell.RowIndex
               F.Close() : Antes = Emp.Valor("Select count(*) from SNovedades where nombre='0005- LOPEZ RAUL'")
               For Each C In {({"DGVNNovedad", "Enfermedad (DIENF)"}), ({"DGVNDesde", Desde.ToString("dd/MM/yyyy")}), ({"DGVNHasta", Desde.AddDays(1).ToString("dd/MM/yyyy")})}
                   Tipear(G, C(0), Fila, C(1))
               Next
               F.Close()
           End Sub)
        Assert.Equal(Fila, Vuelta) : Assert.Equal(0L, Antes)
        Assert.Equal(2L, Emp.Valor("Select días from SNovedades where nombre='0005- LOPEZ RAUL' and novedad='Enfermedad (DIENF)'"))
    End Sub

    ''' <summary>N-05: a filter accepted in the "Novedades" tab filters the novelties only; the "Legajos" tab still lists every
    ''' employee (both tabs read one filter: SLegajos was asked for the novelties' columns, its load failed, and the form
    ''' could no longer be closed).</summary>
    <Fact> Sub N05_LegajosTrasFiltrarNovedades()
        Emp.Valor("Insert into SLegajos (legajo, nombre, cuil) values ('0006', 'PAZ ROSA', '27-22222222-4'), ('0008', 'VERA JOSE', '20-22222222-3')")
        Dim Legajos As String() = Nothing
        UI(Sub()
               Pulsar(Herramientas.Item(Ingresar(), "MenuNov"))
               Dim F = Forma("SueldosNovedades"), T = Ctl(Of TabControl)(F, "SSTab1")
               T.SelectedIndex = 2
               Responder(Function(d) d.Name = "FormFiltro", Sub(d)
                                                               Elegir(Ctl(Of ComboBox)(d, "CbCampo_0"), "Cualquier columna")
                                                               Ctl(Of TextBox)(d, "Text1_0").Text = "PAZ" : Boton(d, "Command1").PerformClick()
                                                           End Sub)
               Boton(F, "Filtrar").PerformClick()
               T.SelectedIndex = 3
               Legajos = Columna(Ctl(Of DataGridView)(F, "DGV"), "DGVNombre")
               F.Close()
           End Sub)
        Assert.Contains("PAZ ROSA", Legajos) : Assert.Contains("VERA JOSE", Legajos)
    End Sub
End Class

' T-01 VAT position figures on a company of its own: only this class's vouchers count.
Public Class PosicionDeIva
    Implements IClassFixture(Of Empresa)
    Private ReadOnly Emp As Empresa

    Sub New(e As Empresa)
        Emp = e
    End Sub

    ''' <summary>T-01: the period's sale (VAT 210) and purchase (VAT 105, perception 10) give the debit, the credit and the technical balance.</summary>
    <Fact> Sub T01_PosicionDeIva()
        Dim Per = CInt(Today.ToString("yyyyMM")), Dia = Today.ToString("yyyy-MM-dd")
        Emp.Valor("Insert into VVentas (subdiario, dia, tipo_compr, numero, cuit, proveedor, neto, iva_ri, iva_perc, ib_perc, gcia_perc, otros_perc, bruto, imputacion, sucursal, vende, cuotas, gracia, lapso, moneda) " &
                  "values (@p0, @p1, '001', '0001-00000501', '20-22222222-3', 'CLIENTE', 1000, 210, 0, 0, 0, 0, 1210, '01', '01', '01', 1, 0, 0, 0)", Per, Dia)
        Emp.Valor("Insert into VVentas (subdiario, dia, tipo_compr, numero, cuit, proveedor, neto, iva_ri, iva_perc, ib_perc, gcia_perc, otros_perc, bruto, imputacion, sucursal, vende, cuotas, gracia, lapso, moneda) " &
                  "values (@p0, @p1, '001', '0001-00000502', '20-22222222-3', 'CLIENTE', 3000, 630, 0, 0, 0, 0, 3630, '01', '01', '01', 1, 0, 0, 0)", Per - 1, Dia) ' another period
        Emp.Valor("Insert into CCompras (subdiario, dia, cuit, proveedor, tipo_compr, numero, neto, iva_ri, iva_perc, ib_perc, gcia_perc, otros_perc, bruto, imputacion, sucursal, cuotas, gracia, lapso, moneda) " &
                  "values (@p0, @p1, '30-71234567-1', 'PROVEEDOR SA', '001', '0002-00000123', 500, 105, 10, 0, 0, 0, 615, '10', '01', 1, 0, 0, 0)", Per, Dia)
        Dim Cifras As Double() = Nothing
        UI(Sub()
               Dim P = Ingresar()
               Pulsar(Herramientas.Item(P, "TsmPosiciónIVA"))
               Dim F = Forma("PosicionIva")
               Cifras = {"LbIvaDF", "LbIvaCF", "LbIvaPerc", "LbSaldoTec", "TextIvaTant"}.Select(Function(n) CDbl(Ctl(Of Control)(F, n).Text)).ToArray()
               F.Close()
           End Sub)
        Assert.Equal({210.0, -105.0, -10.0}, Cifras.Take(3).ToArray())
        Assert.Equal(105.0 + Cifras(4), Cifras(3))
    End Sub

    ''' <summary>T-01: a new IIBB rate gives its IIBB and leaves the branches' list as it was (the form's Load ran again and added
    ''' "Sucursal: Todas" and the branches once more; the second "Todas" exported nothing).</summary>
    <Fact> Sub T01_AlicuotaIIBBNoDuplicaSucursales()
        Dim Cuentas As Integer() = Nothing
        UI(Sub()
               Pulsar(Herramientas.Item(Ingresar(), "TsmPosiciónIVA"))
               Dim F = Forma("PosicionIva"), Cb = Ctl(Of ComboBox)(F, "CbSuc"), Tx = Ctl(Of TextBox)(F, "TxAlicuotaIB"), Antes = Cb.Items.Count
               Tx.Text = "3"
               GetType(Control).GetMethod("OnValidating", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Tx, {New ComponentModel.CancelEventArgs()})
               Cuentas = {Antes, Cb.Items.Count}
               F.Close()
           End Sub)
        Assert.Equal(Cuentas(0), Cuentas(1))
    End Sub

    ''' <summary>T-01: "Detalle IVA CF" opens the purchases' summary grouped for the return (its "Select * into" of the work
    ''' table stopped in the DAO stand-in: Object reference not set).</summary>
    <Fact> Sub T01_DetalleIvaCF()
        UI(Sub()
               Pulsar(Herramientas.Item(Ingresar(), "TsmPosiciónIVA"))
               Dim F = Forma("PosicionIva")
               Boton(F, "BtDetalleIVACF").PerformClick()
               Assert.True(Campo(Of ToolStripMenuItem)(Forma("ResumenCompras"), "ChAgrupaAlícuotaDDJJ").Checked)
               Forma("ResumenCompras").Close() : F.Close()
           End Sub)
    End Sub

    ''' <summary>T-07: a sale of the "Comprobantes en línea" zip in the longer (291-character) layout to a buyer with a DNI is
    ''' stored under the customer's "  -12345678- " (its cuit was read one place to the left: "  -01234567- ").</summary>
    <Fact> Sub T07_ImportaZipVentaADni()
        Emp.Valor("Insert or replace into VPVtas (codigo, tipocomp, sucursal, detalle, imputacion, usa) values ('0005','006','01','RCEL','01',1)")
        Assert.Contains(ImportaZip("0005", "00000077"), Function(m) m.Contains("1 comprobantes importados."))
        Assert.Equal({"  -12345678- ", "  -12345678- "}, {CStr(Emp.Valor("Select cuit from VVentas where tipo_compr='006' and numero='0005-00000077'")), CStr(Emp.Valor("Select cuit from VCuit where proveedor='CLIENTE DNI'"))})
    End Sub

    ''' <summary>T-07: a sale of a point of sale with no branch, while two branches are active, is refused, not stored under the
    ''' first branch (the active branches were counted before they were visited: 1).</summary>
    <Fact> Sub T07_PuntoDeVentaSinSucursal()
        Emp.Valor("Insert or replace into VPVtas (codigo, tipocomp, sucursal, detalle, imputacion, usa) values ('0006','006','','RCEL','01',1)")
        Emp.Valor("Insert into FSucurs (codigo, nombre, usa) values ('02', 'Sucursal 2', 1)")
        Try
            Assert.Contains(ImportaZip("0006", "00000078"), Function(m) m.Contains("1 comprobantes rechazados."))
        Finally
            Emp.Valor("Delete from FSucurs where codigo='02'")
        End Try
        Assert.Equal(0L, Emp.Valor("Select count(*) from VVentas where numero='0006-00000078'"))
    End Sub

    ''' <summary>Imports with "Comprobantes en línea" (Button1) a zip of one sale of type 006 dated a year ago (another period than
    ''' T01's), of that point of sale and number, to CLIENTE DNI (DNI 12345678), and returns the dialogs seen.</summary>
    Private Function ImportaZip(Punto As String, Numero As String) As String()
        Dim Dia = Today.AddYears(-1).ToString("yyyyMMdd")
        Emp.Valor("Update FEmpres set cuit='20-33333333-4', RECE=1")
        UI(Sub()
               Dim P = Ingresar() : Licenciada() ' the AFIP tab's settings are boxes of the full version
               SaveSetting("EC Gestión" & Glob("NroEmpresa"), "Settings", "CUIT", "20333333334")
               SaveSetting("EC Gestión" & Glob("NroEmpresa"), "Settings", "ClaveF", "x")
               Dim Carpeta = IO.Path.Combine(Emp.Carpeta, "zip") : IO.Directory.CreateDirectory(Carpeta)
               IO.File.WriteAllText(IO.Path.Combine(Carpeta, "CABECERA.txt"), "1" & Dia & "006 " & Punto & Numero & Numero & "000" & "9600012345678" & "CLIENTE DNI".PadRight(30) &
                   String.Concat({12100, 0, 10000, 2100, 0, 0, 0, 0, 0}.Select(Function(n) n.ToString("D15"))) & New String("0"c, 32) & "PES0001000000" & "1 71234567890123" & Dia & "00000000" & vbCrLf &
                   "2" & Dia.Substring(0, 6) & Space(13) & "00000001" & Space(17) & "20333333334" & vbCrLf)
               IO.File.WriteAllText(IO.Path.Combine(Carpeta, "DETALLE.txt"), "")
               Dim Zip = IO.Path.Combine(Carpeta, "RESULTADOS_BUSQUEDA.zip")
               Call New ICSharpCode.SharpZipLib.Zip.FastZip().CreateZip(Zip, Carpeta, False, "\.txt$")
               Pulsar(Herramientas.Item(P, "TsmPosiciónIVA"))
               Dim F = Forma("PosicionIva")
               Ctl(Of TabControl)(F, "SSTab1").SelectedIndex = 2
               Responder(Function(d) d.Text = "Seleccione un archivo 'RESULTADOS_BUSQUEDA' válido.",
                         Sub(d)
                             d.Controls.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.Text = "").Text = Zip
                             d.Controls.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                         End Sub)
               Responder(DialogResult.Yes)
               Boton(F, "Button1").PerformClick()
               F.Close()
           End Sub)
        Return Mensajes.ToArray()
    End Function

    ''' <summary>T-08: a purchase of the "Mis Comprobantes Recibidos" zip whose "Otros Tributos" is empty is imported (the
    ''' import stopped at it: Conversion from string "" to type 'Double' is not valid).</summary>
    <Fact> Sub T08_ImportaZipSinOtrosTributos()
        UI(Sub()
               Dim P = Ingresar()
               Dim Carpeta = IO.Path.Combine(Glob("MiEscPath"), "VEPs") : IO.Directory.CreateDirectory(Carpeta)
               Dim Nombre = IO.Path.Combine(Carpeta, "comprobantes_consulta_csv_recibidos_" & Replace(Glob("Cuit"), "-", "") & "_1")
               IO.File.WriteAllText(Nombre & " (montos expresados en pesos).csv",
                   "Fecha;Tipo;Punto de Venta;Número Desde;Número Hasta;Cód. Autorización;Tipo Doc. Emisor;Nro. Doc. Emisor;Denominación Emisor;Tipo Cambio;Moneda;Imp. Neto Gravado;Imp. Neto No Gravado;Imp. Op. Exentas;Otros Tributos;IVA;Imp. Total" & vbLf &
                   Today.AddYears(-1).ToString("yyyy-MM-dd") & ";1 - Factura A;4;88;88;74123456789014;80;30711111112;PROVEEDOR ZIP SA;1;$;1000,00;0;0;;210,00;1210,00" & vbLf)
               Call New ICSharpCode.SharpZipLib.Zip.FastZip().CreateZip(Nombre & ".zip", Carpeta, False, "recibidos.*\.csv$")
               IO.File.Delete(Nombre & " (montos expresados en pesos).csv")
               Pulsar(Herramientas.Item(P, "TsmPosiciónIVA"))
               Dim F = Forma("PosicionIva")
               Ctl(Of TabControl)(F, "SSTab1").SelectedIndex = 2
               Responder(Function(d) d.Text = "Seleccione un archivo 'Mis Comprobantes Recibidos' válido.",
                         Sub(d)
                             d.Controls.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.Text = "").Text = Nombre & ".zip"
                             d.Controls.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                         End Sub)
               Responder(DialogResult.Yes)
               Boton(F, "Button5").PerformClick()
               F.Close()
           End Sub)
        Assert.Equal(1210.0, Emp.Valor("Select bruto from CCompras where cuit='30-71111111-2' and numero='0004-00000088'"))
    End Sub
End Class

' T-05, T-06 exports of the VAT position's "Exportaciones" tab on a company of its own.
Public Class ExportacionesIva
    Implements IClassFixture(Of Empresa)
    Private ReadOnly Emp As Empresa

    Sub New(e As Empresa)
        Emp = e
    End Sub

    Private Function Exportar(Boton As String, Archivo As Func(Of String), Optional Sucursal As Integer = 0) As String()
        Dim Ruta As String = Nothing
        UI(Sub()
               Dim P = Ingresar()
               Pulsar(Herramientas.Item(P, "TsmPosiciónIVA"))
               Ruta = IO.Path.Combine(Emp.Carpeta, Archivo() & ".txt")
               Responder(DialogResult.No)
               Dim F = Forma("PosicionIva")
               Ctl(Of TabControl)(F, "SSTab1").SelectedIndex = 1
               Ctl(Of ComboBox)(F, "CbSuc").SelectedIndex = Sucursal
               Harness.Boton(F, Boton).PerformClick()
               F.Close()
           End Sub)
        Return IO.File.ReadAllLines(Ruta)
    End Function

    ''' <summary>T-05: the purchases export writes compra_&lt;period&gt;.txt: the period's invoice (net 1000, VAT 21 %) and the trailer with the count.</summary>
    <Fact> Sub T05_ExportaComprobantesDeCompra()
        Emp.Valor("Insert into CCompras (subdiario, dia, cuit, proveedor, tipo_compr, numero, neto, iva_ri, iva_perc, ib_perc, gcia_perc, otros_perc, bruto, imputacion, sucursal, cuotas, gracia, lapso, moneda) " &
                  "values (@p0, @p1, '30-71234567-1', 'PROVEEDOR SA', '001', '0002-00000123', 1000, 210, 0, 0, 0, 0, 1210, '10', '01', 1, 0, 0, 0)", CInt(Today.ToString("yyyyMM")), Today.ToString("yyyy-MM-dd"))
        Dim Lineas = Exportar("Command4", Function() "compra_" & Glob("Controli"))
        Assert.Equal(2, Lineas.Length)
        Assert.StartsWith("1" & Today.ToString("yyyyMMdd") & "001 000200000123001", Lineas(0))
        Assert.Contains("8030712345671PROVEEDOR SA             000000000121000000000000000000000000000100000" & "0021000000000021000", Lineas(0))
        Assert.StartsWith("2" & Today.ToString("yyyyMM") & "  1  ", Lineas(1))
    End Sub

    ''' <summary>T-06: the SIRCAR withholdings export has the period's payment order that withheld 30 on 1000 (3 %), not the one without;
    ''' with a branch chosen the same (a sales query, copied into the branch's case, made the work table a second time: "table
    ''' already exists", and the table left behind stopped every later export).</summary>
    <Fact> Sub T06_ExportaSircarRetenciones()
        Emp.Valor("Insert into CCuit (cuit, proveedor, tipo_prove) values ('30-71234567-1', 'PROVEEDOR SA', '1')")
        For Each O In {({8, 30}), ({9, 0})}
            Emp.Valor("Insert into CPagos (dia, cuit, proveedor, tipo_compr, numero, pagos, neto, fecha_pago, num_op, iva, gcias, ibrutos, sijp, imputac) " &
                      "values (@p0, '30-71234567-1', 'PROVEEDOR SA', '001', @p1, 970, 1000, @p0, @p2, 0, 0, @p3, 0, '10')", Today.ToString("yyyy-MM-dd"), "0001-0000008" & O(0), O(0), O(1))
        Next
        Dim Lineas = Exportar("Button18", Function() "Sircar_Ret_" & Replace(Glob("Cuit"), "-", "") & "_" & Glob("Controli"))
        Assert.Single(Lineas)
        Assert.StartsWith("00001,1,1,", Lineas(0))
        Assert.EndsWith(",1000.00,3.00,30.00,101,913", Lineas(0))
        Assert.Equal(Lineas, Exportar("Button18", Function() "Sircar_Ret_" & Replace(Glob("Cuit"), "-", "") & "_" & Glob("Controli"), 1))
    End Sub
End Class

''' <summary>The stand-in sites (stubs/Sitios) with a dollar rate of 1015 / 1065, and this process's http_proxy pointed at their
''' plain-HTTP listener (Mono's WebRequest honours it), so the bank's page that ValorUSS reads comes from this machine.</summary>
Public Class BancoLocal
    Implements IDisposable
    Private ReadOnly Datos As String = IO.Path.GetTempFileName(), Sitios As Process

    Public Sub New()
        IO.File.WriteAllText(Datos, "DOLAR;1015;1065")
        Sitios = Process.Start(New ProcessStartInfo("mono", """" & IO.Path.Combine(Herramientas.Raiz(), "stubs", "Sitios", "bin", "Debug", "Sitios.exe") & """ """ & Datos & """ 0 0") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Environment.SetEnvironmentVariable("http_proxy", Sitios.StandardOutput.ReadLine().Replace("Proxy en ", ""))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Sitios.Kill() : Sitios.WaitForExit() : IO.File.Delete(Datos)
    End Sub
End Class

' Y-11, V-08: the dollar rate read from the bank's page (ValorUSS, http://www.bna.com.ar/Personas).
Public Class Cotizacion
    Implements IClassFixture(Of Empresa), IClassFixture(Of BancoLocal)
    Private ReadOnly Emp As Empresa

    Sub New(e As Empresa, b As BancoLocal)
        Emp = e
    End Sub

    ''' <summary>Y-11: the full-version window shows the buying rate served and, this terminal moved to the full version, its
    ''' price in dollars (120 a year, for the days left of the licence), in pesos at that rate, and with VAT; the request to
    ''' contract it goes to the licence server's stand-in (setting ServidorLicencias), which refuses it.</summary>
    <Fact> Sub Y11_PrecioDeLaVersionFullAlCambioDelDia()
        Dim L As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0), Tc As String = Nothing, Cifras As Double() = Nothing
        L.Start() : Dim Puerto = CType(L.LocalEndpoint, Net.IPEndPoint).Port : L.Stop()
        Using Servidor = Process.Start(New ProcessStartInfo("mono", """" & IO.Path.Combine(Herramientas.Raiz(), "stubs", "UpdateServer", "bin", "Debug", "UpdateServer.exe") & """ http://127.0.0.1:" & Puerto & "/ .") With {.UseShellExecute = False})
            Try
                Threading.Thread.Sleep(1500)
                UI(Sub()
                       Ajuste("ServidorLicencias", "http://127.0.0.1:" & Puerto)
                       Dim P = Ingresar()
                       Responder(Function(f) f.Name = "UpdateNA", Sub(f)
                                                                     Tc = Ctl(Of TextBox)(f, "TxTC").Text
                                                                     Dim G = Ctl(Of DataGridView)(f, "DGV")
                                                                     G.CurrentCell = G("DGVPlan", 0) : G.BeginEdit(True)
                                                                     Dim Cb = CType(G.EditingControl, ComboBox)
                                                                     Cb.SelectedItem = "Versión Full!"
                                                                     GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Cb, {EventArgs.Empty})
                                                                     Cifras = {"TxNetoUSS", "TxNeto", "TxTotal"}.Select(Function(n) CDbl(Ctl(Of TextBox)(f, n).Text)).ToArray()
                                                                     Responder(DialogResult.OK)
                                                                     Boton(f, "BtConfirmaCambios").PerformClick()
                                                                     f.Close()
                                                                 End Sub)
                       Pulsar(Herramientas.Item(P, "MVersiónPremium"))
                       Assert.Contains(Mensajes, Function(m) m.EndsWith(": Se han producido errores en la conexión con el servidor: NO"))
                   End Sub)
            Finally
                Servidor.Kill()
            End Try
        End Using
        Assert.Equal("1015,00", Tc)
        Assert.Equal(Math.Round(120 / 180 * DateDiff(DateInterval.Day, Today, CDate(Glob("Caducadi"))), 2), Cifras(0))
        Assert.Equal(Math.Round(1015 * Cifras(0), 2), Cifras(1))
        Assert.Equal(Math.Round(Cifras(1) * 1.21, 2), Cifras(2), 2)
    End Sub

    ''' <summary>V-08: the invoice's dollar button shows the bank's buying and selling rates.</summary>
    <Fact> Sub V08_CotizacionDelDolarEnLaFactura()
        Dim Texto As String = Nothing
        UI(Sub()
               Dim P = Ingresar()
               Responder(Function(f) f.Name = "ZVentascarga", Sub(f)
                                                                 Campo(Of Button)(f, "CmPxUSS").PerformClick()
                                                                 Dim Tip = Campo(Of ToolTip)(f, "ToolTip1")
                                                                 Texto = CType(GetType(ToolTip).GetField("tooltip_window", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Tip), Control).Text ' Mono's shown tip
                                                                 f.Hide() ' ends the dialog (Mono's Close validates every field of the blank voucher and refuses)
                                                             End Sub)
               Pulsar(Menu(P, "TSBVentasCarga"))
           End Sub)
        Assert.StartsWith("Dolar 1015,00 1065,00 ", Texto)
    End Sub

    ''' <summary>V-28, C-16: a sale of 1210 in dollars in three instalments and a purchase of 1000 at 2 pesos a dollar in two
    ''' show under each instalment's "Cuota M.E." its share of the voucher's dollars, not the whole (1210, 500).</summary>
    <Fact> Sub V28_C16_CuotaEnMonedaExtranjera()
        Ventas.Venta(Emp, "0009-00000070", 1000, 3)
        Compras.Compra(Emp, "0001-00000070", 1000, 2)
        Emp.Valor("Update VVentas set moneda=1 where numero='0009-00000070'")
        Emp.Valor("Update CCompras set moneda=1, TC=2 where numero='0001-00000070'")
        Dim Cuotas As Func(Of DataGridView, String, Double()) = Function(G, N) G.Rows.Cast(Of DataGridViewRow).Where(Function(r) CStr(r.Cells("DGVNumero").Value) = N).Select(Function(r) Math.Round(CDbl(r.Cells("DGVUssrep").Value), 2)).ToArray()
        UI(Sub()
               Dim P = Ingresar()
               Pulsar(Item(P, "ModVentas", "Procesaventas", "Cronocobros"))
               Assert.Equal({403.33, 403.33, 403.33}, Cuotas(Ctl(Of DataGridView)(Forma("ZCronogramaCobros"), "DGV"), "0009-00000070"))
               Pulsar(Item(P, "ModCompras", "Procesacompras", "Cronopagos"))
               Assert.Equal({250.0, 250.0}, Cuotas(Ctl(Of DataGridView)(Forma("CronogramaPagos"), "DGV"), "0001-00000070"))
           End Sub)
    End Sub

    ''' <summary>C-16: a purchase in two instalments 20 days apart has its second due 20 days after the first, not a month and 20
    ''' days after.</summary>
    <Fact> Sub C16_CuotasCadaVeinteDias()
        Compras.Compra(Emp, "0001-00000071", 1000, 2)
        Emp.Valor("Update CCompras set lapso=20 where numero='0001-00000071'")
        UI(Sub()
               Pulsar(Item(Ingresar(), "ModCompras", "Procesacompras", "Cronopagos"))
               Assert.Equal({Today, Today.AddDays(20)}, Ctl(Of DataGridView)(Forma("CronogramaPagos"), "DGV").Rows.Cast(Of DataGridViewRow).
                            Where(Function(r) CStr(r.Cells("DGVNumero").Value) = "0001-00000071").Select(Function(r) CDate(r.Cells("DGVVencimiento").Value)).OrderBy(Function(d) d).ToArray())
           End Sub)
    End Sub
End Class

' The Búsqueda and Filtro dialogs that every list shares (Buscado, FiltradoN).
Public Class FiltroYBusqueda
    Implements IClassFixture(Of Empresa)
    Private ReadOnly Emp As Empresa

    Sub New(e As Empresa)
        Emp = e
        Emp.Valor("Insert or ignore into CCuit (cuit, proveedor, tipo_prove, inscripto, iva, imputacion) values ('30-33333333-1', 'PEREZ HNOS', 1, 'S', 'RI', '02')")
    End Sub

    ''' <summary>A search and a filter accepted in the suppliers' list find and filter its rows, and the list and the main window
    ''' stay usable (under Mono both stayed disabled: the dialogs end hidden, and Mono gave the forms back only on a close).</summary>
    <Fact> Sub BusquedaYFiltroAceptados()
        UI(Sub()
               Dim P = Ingresar()
               Pulsar(Item(P, "ModCompras", "ConfCompras", "Datosprove"))
               Dim Pr = Forma("Proveedores"), DGV = Ctl(Of DataGridView)(Pr, "DGV")
               Responder(Function(f) f.Name = "FormBusca", Sub(f)
                                                              Ctl(Of TextBox)(f, "Text1_0").Text = "varios" : Boton(f, "Command1").PerformClick()
                                                          End Sub)
               Pulsar(CType(Menu(Pr, "_Tlb_Busqueda"), ToolStripDropDownItem).DropDownItems("_Tlb_Busqueda0"))
               Assert.Equal("Proveedores varios", DGV.CurrentRow.Cells("DGVProveedor").Value)
               Assert.True(Pr.Enabled And P.Enabled, "disabled after the search")
               Responder(Function(f) f.Name = "FormFiltro", Sub(f)
                                                               Elegir(Ctl(Of ComboBox)(f, "CbCampo_0"), "Nombre o razón social")
                                                               Ctl(Of TextBox)(f, "Text1_0").Text = "PEREZ" : Boton(f, "Command1").PerformClick()
                                                           End Sub)
               CType(Menu(Pr, "_Tlb_Filtro"), ToolStripSplitButton).PerformButtonClick()
               Assert.Equal({"PEREZ HNOS"}, Columna(DGV, "DGVProveedor"))
               Assert.True(Pr.Enabled And P.Enabled, "disabled after the filter")
           End Sub)
    End Sub

    ''' <summary>"Any column" is one group: any column holding HNOS and (y) the name holding GOMEZ keep GOMEZ HNOS alone, not PEREZ
    ''' HNOS. A name with an apostrophe filters alike when the dialog is accepted again (its text was doubled each time).</summary>
    <Fact> Sub FiltroCualquierColumnaYApostrofo()
        Emp.Valor("Insert or ignore into CCuit (cuit, proveedor, tipo_prove, inscripto, iva, imputacion) values ('30-44444444-1', 'GOMEZ HNOS', 1, 'S', 'RI', '02'), ('30-55555555-1', 'D''ANGELO SRL', 1, 'S', 'RI', '02')")
        UI(Sub()
               Dim P = Ingresar()
               Pulsar(Item(P, "ModCompras", "ConfCompras", "Datosprove"))
               Dim Pr = Forma("Proveedores"), DGV = Ctl(Of DataGridView)(Pr, "DGV")
               Dim Filtrar = Sub(Col0 As String, Tex0 As String, Col1 As String, Tex1 As String)
                                 Responder(Function(f) f.Name = "FormFiltro", Sub(f)
                                                                                  If Col0 IsNot Nothing Then
                                                                                      Boton(f, "Command3").PerformClick()
                                                                                      Elegir(Ctl(Of ComboBox)(f, "CbCampo_0"), Col0) : Ctl(Of TextBox)(f, "Text1_0").Text = Tex0
                                                                                  End If
                                                                                  If Col1 IsNot Nothing Then
                                                                                      Elegir(Ctl(Of ComboBox)(f, "CbCampo_1"), Col1) : Ctl(Of TextBox)(f, "Text1_1").Text = Tex1
                                                                                      Ctl(Of RadioButton)(f, "Option1").Checked = True
                                                                                  End If
                                                                                  Boton(f, "Command1").PerformClick()
                                                                              End Sub)
                                 CType(Menu(Pr, "_Tlb_Filtro"), ToolStripSplitButton).PerformButtonClick()
                             End Sub
               Filtrar("Cualquier columna", "HNOS", "Nombre o razón social", "GOMEZ")
               Assert.Equal({"GOMEZ HNOS"}, Columna(DGV, "DGVProveedor"))
               Filtrar("Nombre o razón social", "D'ANGELO", Nothing, Nothing)
               Assert.Equal({"D'ANGELO SRL"}, Columna(DGV, "DGVProveedor"))
               Filtrar(Nothing, Nothing, Nothing, Nothing)
               Assert.Equal({"D'ANGELO SRL"}, Columna(DGV, "DGVProveedor"))
           End Sub)
    End Sub
End Class
