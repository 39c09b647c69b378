' Tools, system, stock, payroll and taxes (jobs S, N, T, E, Y of shared/jobs.md): each job through its menu item and form.
Public Class Herramientas
    Implements IClassFixture(Of Empresa)
    Private ReadOnly Emp As Empresa

    Sub New(e As Empresa)
        Emp = e
    End Sub

    ''' <summary>A menu item at any depth of the main menu (Mono's ToolStripItemCollection.Find only descends into matches).</summary>
    Friend Shared Function Item(P As Form, Nombre As String) As ToolStripItem
        Dim Busca As Func(Of ToolStripItemCollection, ToolStripItem) = Nothing
        Busca = Function(Items) Items.Cast(Of ToolStripItem).Select(Function(i) If(i.Name = Nombre, i, If(TypeOf i Is ToolStripDropDownItem, Busca(DirectCast(i, ToolStripDropDownItem).DropDownItems), Nothing))).FirstOrDefault(Function(i) i IsNot Nothing)
        Return Busca(Ctl(Of MenuStrip)(P, "MainMenu1_AE").Items)
    End Function

    ''' <summary>The repository (tests/run may name it in GESTION_RAIZ and run from a copy).</summary>
    Friend Shared Function Raiz() As String
        Return If(Environment.GetEnvironmentVariable("GESTION_RAIZ"), IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Empresa).Assembly.Location), "..", "..", ".."))
    End Function

    ''' <summary>The tax-site login saved in the company data (as Datosempresa saves it): it enables PosicionIva's AFIP tab.</summary>
    Private Shared Sub ClaveFiscal()
        SaveSetting("EC Gestión" & Glob("NroEmpresa"), "Settings", "CUIT", "20222222223")
        SaveSetting("EC Gestión" & Glob("NroEmpresa"), "Settings", "ClaveF", "x")
    End Sub

    ''' <summary>E-02: a French-system loan (1000 at 5 % in 12 instalments) gives its payment and a 12-row schedule.</summary>
    <Fact> Sub E02_PrestamoFrances()
        UI(Sub()
               Dim P = Ingresar()
               Pulsar(Item(P, "MCalculosFinancieros"))
               Dim F = Forma("TareasFinancieras")
               Ctl(Of TextBox)(F, "Text16").Text = "5" : Ctl(Of TextBox)(F, "Text12").Text = "12" : Ctl(Of TextBox)(F, "Text14").Text = "1000"
               Boton(F, "Command9").PerformClick()
               Assert.Equal("112,83", Ctl(Of TextBox)(F, "Text13").Text)
               Dim G = Ctl(Of DataGridView)(F, "DGV")
               Assert.Equal(12, G.RowCount - If(G.AllowUserToAddRows, 1, 0))
               F.Close()
           End Sub)
    End Sub

    ''' <summary>E-02: the loan's capital button and the future and present value buttons with the rate left empty, and the flow's
    ''' button with the grace days left empty (a masked box that no check fills), show the missing-data balloon on the button, as
    ''' the other calculation buttons do (each threw a conversion error).</summary>
    <Fact> Sub E02_ValoresConCampoVacio()
        Dim Globos As New List(Of String)
        UI(Sub()
               Pulsar(Item(Ingresar(), "MCalculosFinancieros"))
               Dim F = Forma("TareasFinancieras")
               For Each N In {"Command13|Text16", "Command4|Text1", "Command2|Text1", "Command7|MaskGracia"}
                   Dim B = Boton(F, N.Split("|"c)(0))
                   AddHandler B.ControlAdded, Sub() Globos.Add(B.Name) ' MuestraTooltip hangs its balloon on a label in the button
                   Ctl(Of Control)(F, N.Split("|"c)(1)).Text = ""
                   B.PerformClick()
               Next
               F.Close()
           End Sub)
        Assert.Equal({"Command13", "Command4", "Command2", "Command7"}, Globos)
    End Sub

    ''' <summary>E-02: closing the window with the number of instalments left empty refuses that box as incorrect, as 0 is (its
    ''' check threw on an empty box), and only that box, as .NET's close checks only it.</summary>
    <Fact> Sub E02_CierreConCuotasVacias()
        UI(Sub()
               Dim P = Ingresar()
               Pulsar(Item(P, "MCalculosFinancieros"))
               Dim F = Forma("TareasFinancieras"), Cuotas = Ctl(Of MaskedTextBox)(F, "MaskCuotas")
               F.ActiveControl = Cuotas : Cuotas.Text = ""
               F.Close()
               Assert.True(F.Visible)
               Cuotas.Text = "1"
               F.Close()
           End Sub)
    End Sub

    ''' <summary>E-02: the rates' conversion gives the monthly rate of 2 % the same nominal (24,33) and effective (26,82) annual
    ''' rates whichever of the three boxes is typed (the effective gave a nominal of 24,00, the nominal an effective of 27,24).</summary>
    <Fact> Sub E02_ConversionDeTasas()
        Dim Vistos As New List(Of String)
        UI(Sub()
               Pulsar(Item(Ingresar(), "MCalculosFinancieros"))
               Dim F = Forma("TareasFinancieras")
               For Each N In {"Text10|2", "Text7|26.82", "Text9|24.33"}
                   Dim Tx = Ctl(Of TextBox)(F, N.Split("|"c)(0))
                   Tx.Text = N.Split("|"c)(1)
                   GetType(Control).GetMethod("OnValidating", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Tx, {New ComponentModel.CancelEventArgs()})
                   Vistos.Add(String.Join(" ", {"Text10", "Text9", "Text7"}.Select(Function(x) Ctl(Of TextBox)(F, x).Text)))
               Next
               F.Close()
           End Sub)
        Assert.Equal({"2,00 24,33 26,82", "2,00 24,33 26,82", "2,00 24,33 26,82"}, Vistos)
    End Sub

    ''' <summary>T-02: the SICORE export writes Sicore&lt;period&gt;.txt with one line for the period's sale that carries a VAT perception.</summary>
    <Fact> Sub T02_ExportaSicore()
        Emp.Valor("Insert into VVentas (subdiario, dia, tipo_compr, numero, cuit, proveedor, neto, iva_ri, iva_perc, ib_perc, gcia_perc, otros_perc, bruto, imputacion, sucursal, vende, cuotas, gracia, lapso, moneda) " &
                  "values (@p0, @p1, '001', '0003-00000401', '30-71234567-1', 'PERCIBIDO SA', 2000, 420, 60, 0, 0, 0, 2480, '01', '01', '01', 1, 0, 0, 0)", CInt(Today.ToString("yyyyMM")), Today.ToString("yyyy-MM-dd"))
        Dim Archivo As String = Nothing
        UI(Sub()
               Dim P = Ingresar()
               Pulsar(Herramientas.Item(P, "TsmPosiciónIVA"))
               Archivo = IO.Path.Combine(Emp.Carpeta, "Sicore" & Glob("Controli") & ".txt")
               Responder(DialogResult.No)
               Ctl(Of TabControl)(Forma("PosicionIva"), "SSTab1").SelectedIndex = 1
               Boton(Forma("PosicionIva"), "Command10").PerformClick()
               Forma("PosicionIva").Close()
           End Sub)
        Dim Lineas = IO.File.ReadAllLines(Archivo)
        Assert.Single(Lineas)
        Assert.StartsWith("01" & Today.ToString("dd/MM/yyyy") & "000300000401    " & "2480,00".PadLeft(16) & " 767602", Lineas(0))
        Assert.Contains("8030712345671", Lineas(0))
    End Sub

    ''' <summary>T-03: the IIBB withholdings export writes rr&lt;cuit&gt;&lt;period&gt;.txt with the period's payment order that withheld
    ''' (25 on 1000 = 2.5 %), and leaves out the order without a withholding.</summary>
    <Fact> Sub T03_ExportaRetencionesIIBB()
        Emp.Valor("Insert into CCuit (cuit, proveedor, tipo_prove) values ('30-71234567-1', 'PROVEEDOR SA', '1')")
        For Each O In {({5, 25}), ({6, 0})}
            Emp.Valor("Insert into CPagos (dia, cuit, proveedor, tipo_compr, numero, pagos, neto, fecha_pago, num_op, iva, gcias, ibrutos, sijp, imputac) " &
                      "values (@p0, '30-71234567-1', 'PROVEEDOR SA', '001', @p1, 975, 1000, @p0, @p2, 0, 0, @p3, 0, '10')", Today.ToString("yyyy-MM-dd"), "0001-0000007" & O(0), O(0), O(1))
        Next
        Dim Archivo As String = Nothing
        UI(Sub()
               Dim P = Ingresar()
               Pulsar(Herramientas.Item(P, "TsmPosiciónIVA"))
               Archivo = IO.Path.Combine(Emp.Carpeta, "rr" & Replace(Glob("Cuit"), "-", "") & Glob("Controli") & ".txt")
               Responder(DialogResult.No)
               Ctl(Of TabControl)(Forma("PosicionIva"), "SSTab1").SelectedIndex = 1
               Boton(Forma("PosicionIva"), "Command3").PerformClick()
               Forma("PosicionIva").Close()
           End Sub)
        Dim D = Today.ToString("ddMMyyyy")
        Assert.Equal({"30-71234567-1" & "PROVEEDOR SA".PadRight(80) & D & "000100000075" & D & "1000.00".PadLeft(15) & " 2.50" & "25.00".PadLeft(15)}, IO.File.ReadAllLines(Archivo))
    End Sub

    ''' <summary>T-04: the IIBB perceptions export writes pp&lt;cuit&gt;&lt;period&gt;.txt in the company folder with the period's sale
    ''' that carries a perception (30 on 1000 = 3 %), and leaves out the one without and the one of another period.</summary>
    <Fact> Sub T04_ExportaPercepcionesIIBB()
        Dim Per = CInt(Today.ToString("yyyyMM"))
        For Each V In {({"0001-00000101", "30", Per.ToString()}), ({"0001-00000102", "0", Per.ToString()}), ({"0001-00000103", "50", (Per - 100).ToString()})}
            Emp.Valor("Insert into VVentas (subdiario, dia, tipo_compr, numero, cuit, proveedor, neto, iva_ri, iva_perc, ib_perc, gcia_perc, otros_perc, bruto, imputacion, sucursal, vende, cuotas, gracia, lapso, moneda) " &
                      "values (@p0, @p1, '001', @p2, '20-22222222-3', 'CLIENTE PRUEBA', 1000, 210, 0, @p3, 0, 0, 1240, '01', '01', '01', 1, 0, 0, 0)", CInt(V(2)), Today.ToString("yyyy-MM-dd"), V(0), CDbl(V(1)))
        Next
        Dim Archivo As String = Nothing
        UI(Sub()
               Dim P = Ingresar()
               Pulsar(Herramientas.Item(P, "TsmPosiciónIVA"))
               Archivo = IO.Path.Combine(Emp.Carpeta, "pp" & Replace(Glob("Cuit"), "-", "") & Glob("Controli") & ".txt")
               Responder(DialogResult.No)
               Ctl(Of TabControl)(Forma("PosicionIva"), "SSTab1").SelectedIndex = 1
               Boton(Forma("PosicionIva"), "Button4").PerformClick()
               Assert.Contains(Mensajes, Function(m) m.Contains("Se han exportado 1 registros"))
               Forma("PosicionIva").Close()
           End Sub)
        Dim Lineas = IO.File.ReadAllLines(Archivo)
        Assert.Single(Lineas)
        Assert.Equal("20-22222222-3" & "CLIENTE PRUEBA".PadRight(80) & Today.ToString("ddMMyyyy") & "000100000101" & Today.ToString("ddMMyyyy") & "1000.00".PadLeft(15) & " 3.00" & "30.00".PadLeft(15), Lineas(0))
    End Sub

    ''' <summary>T-09: the 'Mis Comprobantes Emitidos' zip picked by the user adds its invoice to sales (client added too);
    ''' a voucher of a point of sale not set up is refused and reported, and so is one of a point of sale with no branch while
    ''' two branches are active (the active branches were counted before they were visited: 1, and the first was taken).</summary>
    <Fact> Sub T09_ImportaEmitidosDesdeZip()
        Emp.Valor("Update FEmpres set RECE=1")
        Emp.Valor("Update VPVtas set sucursal='01' where codigo='0001' and tipocomp='001'")
        Emp.Valor("Insert or replace into VPVtas (codigo, tipocomp, sucursal, detalle, imputacion, usa) values ('0002','001','','','01',1)")
        Emp.Valor("Insert into FSucurs (codigo, nombre, usa) values ('02', 'Sucursal 2', 1)")
        UI(Sub()
               Dim P = Ingresar()
               Dim Carpeta = IO.Path.Combine(Glob("MiEscPath"), "VEPs") : IO.Directory.CreateDirectory(Carpeta)
               Dim Nombre = IO.Path.Combine(Carpeta, "comprobantes_consulta_csv_emitidos_" & Replace(Glob("Cuit"), "-", "") & "_1")
               IO.File.WriteAllText(Nombre & " (montos expresados en pesos).csv",
                   "Fecha;Tipo;Punto de Venta;Número Desde;Número Hasta;Cód. Autorización;Tipo Doc. Receptor;Nro. Doc. Receptor;Denominación Receptor;Tipo Cambio;Moneda;Imp. Neto Gravado;Imp. Neto No Gravado;Imp. Op. Exentas;Otros Tributos;IVA;Imp. Total" & vbLf &
                   Today.ToString("yyyy-MM-dd") & ";1 - Factura A;1;201;201;74123456789012;80;20222222223;CLIENTE ZIP SA;1;$;1000,00;0;0;0;210,00;1210,00" & vbLf &
                   Today.ToString("yyyy-MM-dd") & ";1 - Factura A;9;5;5;74123456789013;80;20222222223;CLIENTE ZIP SA;1;$;100,00;0;0;0;21,00;121,00" & vbLf &
                   Today.ToString("yyyy-MM-dd") & ";1 - Factura A;2;6;6;74123456789014;80;20222222223;CLIENTE ZIP SA;1;$;100,00;0;0;0;21,00;121,00" & vbLf)
               Call New ICSharpCode.SharpZipLib.Zip.FastZip().CreateZip(Nombre & ".zip", Carpeta, False, "\.csv$")
               IO.File.Delete(Nombre & " (montos expresados en pesos).csv")
               ClaveFiscal()
               Pulsar(Herramientas.Item(P, "TsmPosiciónIVA"))
               Dim F = Forma("PosicionIva")
               Ctl(Of TabControl)(F, "SSTab1").SelectedIndex = 2
               Responder(Function(d) d.Text = "Seleccione un archivo 'Mis Comprobantes Emitidos' válido.",
                         Sub(d)
                             d.Controls.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.Text = "").Text = Nombre & ".zip"
                             d.Controls.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                         End Sub)
               Responder(DialogResult.Yes)
               Responder(DialogResult.No)
               Boton(F, "Button3").PerformClick()
               Assert.Contains(Mensajes, Function(m) m.Contains("1 comprobantes importados.") AndAlso m.Contains("2 comprobantes con errores o rechazados."))
               Assert.Contains("Debe definir el punto de venta '0009'", Ctl(Of TextBox)(F, "Label57").Text)
               Assert.Contains("El punto de venta '0002' no tiene asignada una 'Sucursal'", Ctl(Of TextBox)(F, "Label57").Text)
               F.Close()
           End Sub)
        Emp.Valor("Delete from FSucurs where codigo='02'") : Emp.Valor("Update VPVtas set sucursal='' where codigo='0001' and tipocomp='001'")
        Assert.Equal(1L, Emp.Valor("Select count(*) from VVentas where cae like '7412345678901_'"))
        Assert.Equal(1000.0, Emp.Valor("Select neto from VVentas where tipo_compr='001' and numero='0001-00000201' and cuit='20-22222222-3' and cae='74123456789012'"))
        Assert.Equal("CLIENTE ZIP SA", Emp.Valor("Select proveedor from VCuit where cuit='20-22222222-3'"))
    End Sub

    ''' <summary>T-11: the purchase and sales import parameters are saved in the company data (the account picked for a sale's
    ''' detail words by its code) and shown again when reopened.</summary>
    <Fact> Sub T11_ParametrosDeImportacion()
        Emp.Valor("Insert into VCuenta (codigo, nombre, usa) values ('05', 'Servicios', 1)")
        Dim Leido As String = Nothing
        UI(Sub()
               Dim P = Ingresar()
               ClaveFiscal()
               Pulsar(Item(P, "TsmPosiciónIVA"))
               Dim F = Forma("PosicionIva")
               Ctl(Of TabControl)(F, "SSTab1").SelectedIndex = 2
               Responder(Function(d) d.Name = "PosicionIvaParametrosImporta",
                         Sub(d)
                             Ctl(Of TextBox)(d, "TxNoImportaCuits").Text = "30-11111111-1"
                             Ctl(Of CheckBox)(d, "ChNoImportaCF").Checked = True
                             Boton(d, "Acepta").PerformClick()
                         End Sub)
               Boton(F, "BtParámetrosImpoC").PerformClick()
               Responder(Function(d) d.Name = "PosicionIvaParametrosImporta",
                         Sub(d)
                             Ctl(Of TextBox)(d, "TxExcDet1").Text = "HONORARIOS;SERVICIOS"
                             Elegir(Ctl(Of ComboBox)(d, "CbExcCta1"), "05")
                             Boton(d, "Acepta").PerformClick()
                         End Sub)
               Boton(F, "BtParámetrosImpoV").PerformClick()
               Responder(Function(d) d.Name = "PosicionIvaParametrosImporta",
                         Sub(d)
                             Leido = Ctl(Of TextBox)(d, "TxNoImportaCuits").Text & "|" & Ctl(Of CheckBox)(d, "ChNoImportaCF").Checked & "|" & Ctl(Of ComboBox)(d, "CbExcCta1").Text
                             d.Close()
                         End Sub)
               Boton(F, "BtParámetrosImpoV").PerformClick()
               F.Close()
           End Sub)
        Assert.Equal("30-11111111-1|True|05- Servicios", Leido)
        Assert.Equal({"30-11111111-1", "1", "HONORARIOS;SERVICIOS", "05"}, {"NoImportaCuits", "NoImportaCF", "ExcDet1", "ExcCta1"}.Select(Function(c) CStr(Emp.Valor("Select " & c & " from FEmpres"))).ToArray())
    End Sub

    ''' <summary>Y-12: a SELECT fills the grid; an UPDATE is refused while the window is locked (no daily code).</summary>
    <Fact> Sub Y12_ComandoSQL()
        Dim Filas As Integer = -1
        UI(Sub()
               Dim P = Ingresar()
               Responder(Function(f) f.Name = "TareasSelect",
                         Sub(f)
                             Ctl(Of TextBox)(f, "Text1").Text = "Select nro, nombre from FEmpres"
                             Boton(f, "Registra").PerformClick()
                             Dim G = Ctl(Of DataGridView)(f, "DGV")
                             Filas = G.RowCount - If(G.AllowUserToAddRows, 1, 0)
                             Ctl(Of TextBox)(f, "Text1").Text = "Update FEmpres set nombre='Otro'"
                             Boton(f, "Registra").PerformClick()
                             f.Close()
                         End Sub)
               Pulsar(Item(P, "MenuCommando"))
           End Sub)
        Assert.Equal(1, Filas)
        Assert.NotEqual("Otro", Emp.Valor("Select nombre from FEmpres"))
    End Sub
End Class

' Y-01 company data and Y-04 users through Herramientas > Datos de la empresa; both read back at the next start.
Public MustInherit Class EmpresaConNombre
    Protected ReadOnly Emp As Empresa

    Sub New(e As Empresa)
        Emp = e
        Emp.Valor("Update FEmpres set nombre='Mi empresa', cuit='20-22222222-3'") ' "001-Su empresa " alone would log in without asking
        Emp.Vincular("001-Mi empresa")
        IO.File.Copy(IO.Path.Combine(Herramientas.Raiz(), "002_Gestin", "src", "Logo.jpg"), IO.Path.Combine(Emp.Carpeta, "Logo.jpg"), True) ' Datosempresa shows the company's logo
    End Sub

    ''' <summary>The administrator's password, set once per company as the user sets it: Datos de la empresa (behind the licence),
    ''' Seguridad, Modificar; the program stores it and re-signs the users' table itself.</summary>
    Friend Shared Sub ClaveDelAdministrador(E As Empresa, Clave As String)
        Static Hechas As New HashSet(Of String)
        If Not Hechas.Add(E.Carpeta) Then Return
        IO.File.Copy(IO.Path.Combine(Herramientas.Raiz(), "002_Gestin", "src", "Logo.jpg"), IO.Path.Combine(E.Carpeta, "Logo.jpg"), True) ' Datosempresa shows it
        UI(Sub() Usuario(Entrar(), "CmModifica", Clave))
    End Sub

    ''' <summary>Datos de la empresa (behind the licence), Seguridad: this button's user dialog gets the name (if any) and the
    ''' password; Antes then runs on the form before its Aceptar.</summary>
    Protected Shared Sub Usuario(P As Form, Accion As String, Clave As String, Optional Nombre As String = Nothing, Optional Antes As Action(Of Form) = Nothing)
        Licenciada()
        Responder(Function(f) f.Name = "Datosempresa",
                  Sub(f)
                      Ctl(Of TextBox)(f, "TxMail_0").Text = "estudio@ejemplo.com" : Ctl(Of TextBox)(f, "TxMail_1").Text = "sueldos@ejemplo.com"
                      Ctl(Of TabControl)(f, "SSTab1").SelectedIndex = 3
                      Responder(Function(s) s.Name = "SeguridadAltas",
                                Sub(s)
                                    If Nombre IsNot Nothing Then Ctl(Of TextBox)(s, "TxNombre").Text = Nombre
                                    Ctl(Of TextBox)(s, "t_password").Text = Clave : Ctl(Of TextBox)(s, "TxConfirma").Text = Clave
                                    Boton(s, "Acepta").PerformClick()
                                End Sub)
                      Boton(f, Accion).PerformClick()
                      If Antes IsNot Nothing Then Antes(f)
                      Boton(f, "Acepta").PerformClick()
                  End Sub)
        Pulsar(Herramientas.Item(P, "Empresa"))
    End Sub

    ''' <summary>Passes Introducción with a password (empty: the administrator) and returns Principal.</summary>
    Protected Shared Function Entrar(Optional Clave As String = "") As Form
        Responder(Function(f) f.Name = "Introducción",
                  Sub(f)
                      Ctl(Of TextBox)(f, "TextRango").Text = Clave
                      Boton(f, "cmdOK").PerformClick()
                  End Sub)
        Return Ingresar()
    End Function

End Class

Public Class DatosDeLaEmpresa
    Inherits EmpresaConNombre
    Implements IClassFixture(Of Empresa)
    Sub New(e As Empresa)
        MyBase.New(e)
    End Sub

    <Fact> Sub Y01_DatosGrabadosSeLeenAlReiniciar()
        UI(Sub()
               Dim P = Entrar()
               Responder(Function(f) f.Name = "Datosempresa",
                         Sub(f)
                             Ctl(Of TextBox)(f, "TxDomicilio").Text = "Calle Falsa 123"
                             Ctl(Of TextBox)(f, "TxTelefono").Text = "4444-5555"
                             Boton(f, "Acepta").PerformClick() ' the accountant's mails, disabled in the free version, are not asked for
                         End Sub)
               Pulsar(Menu(P, "TSBCalc")) ' the chart stays open, owned by the main window
               Pulsar(Herramientas.Item(P, "Empresa"))
               Entrar()
               Assert.Equal("Calle Falsa 123", Glob("Domicilio"))
               Assert.Equal("4444-5555", Glob("Telefonos"))
           End Sub)
        Assert.Equal("Calle Falsa 123", Emp.Valor("Select direccion from FEmpres"))
    End Sub
    ''' <summary>Y-02: the logo picked (a JPG) is copied into the company folder as Logo.jpg and shown.
    ''' The logo is a full-version function (NoLiberado): the test begins behind the licence check.</summary>
    <Fact> Sub Y02_CargaLogotipo()
        Dim Nuevo = IO.Path.Combine(Emp.Carpeta, "nuevo.jpg")
        Using B As New Bitmap(3, 2) : B.Save(Nuevo, Imaging.ImageFormat.Jpeg) : End Using
        Dim Tamaño As Size
        UI(Sub()
               Dim P = Entrar()
               Licenciada()
               Responder(Function(f) f.Name = "Datosempresa",
                         Sub(f)
                             Ctl(Of TextBox)(f, "TxMail_0").Text = "estudio@ejemplo.com" : Ctl(Of TextBox)(f, "TxMail_1").Text = "sueldos@ejemplo.com"
                             Responder(Function(d) d.Text = "Seleccione el logotipo de su empresa (formato 'JPG'):",
                                       Sub(d)
                                           d.Controls.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.Text = "").Text = Nuevo
                                           d.Controls.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                                       End Sub)
                             Boton(f, "Command4").PerformClick()
                             Tamaño = Ctl(Of PictureBox)(f, "PicDestino").Image.Size
                             Boton(f, "Cancela").PerformClick()
                         End Sub)
               Pulsar(Herramientas.Item(P, "Empresa"))
           End Sub)
        Assert.Equal(New Size(3, 2), Tamaño)
        Assert.Equal(IO.File.ReadAllBytes(Nuevo), IO.File.ReadAllBytes(IO.Path.Combine(Emp.Carpeta, "Logo.jpg")))
    End Sub
End Class
Public Class Usuarios
    Inherits EmpresaConNombre
    Implements IClassFixture(Of Empresa)
    Sub New(e As Empresa)
        MyBase.New(e)
    End Sub

    ''' <summary>Y-04: a user added with its password and one permission changed logs in at the next start with that permission.
    ''' Users and permissions are a full-version function (NoLiberado): the test begins behind the licence check.</summary>
    <Fact> Sub Y04_UsuarioAgregadoIngresaConSusPermisos()
        UI(Sub()
               Dim P = Entrar()
               Usuario(P, "CmAgrega", "clave2", "Pedro", Sub(f)
                                                            Dim G = Ctl(Of DataGridView)(f, "DGVPermisos")
                                                            G("DGVPermisosPTipo", Array.IndexOf(Columna(G, "DGVPermisosPModulo"), "VentasVenta")).Value = "C"
                                                        End Sub)
               Assert.Contains(Mensajes, Function(m) m.EndsWith(": Las nuevas configuraciones de seguridad tendrán efecto cuando se reinicie su EC-Gestión."))
               P = Entrar("clave2")
               Assert.EndsWith("Usuario: Pedro", Ctl(Of StatusStrip)(P, "StatusBar1_AE").Items(1).Text)
               Dim Modulos = CType(Glob("SeguridadT"), String()), Permisos = CType(Glob("SeguridadR"), String(,))
               Assert.Equal("C", Permisos(Array.IndexOf(Modulos, "VentasVenta"), 1))
           End Sub)
    End Sub
End Class

' Y-05/Y-06 backup and restore, Y-07 repair and compact, from the Sistema menu, on the company's SQLite files.
Public Class Datos
    Implements IClassFixture(Of Empresa)
    Private ReadOnly Emp As Empresa

    Sub New(e As Empresa)
        Emp = e
    End Sub

    ''' <summary>Restore refuses without a backup; a backup, then a change, then restore brings the data back.</summary>
    <Fact> Sub Y05_Y06_CopiaYRestauracion()
        UI(Sub()
               Dim P = Ingresar()
               Pulsar(Herramientas.Item(P, "Restore"))
               Assert.Contains(Mensajes, Function(m) m.EndsWith(": No hay ninguna copia de seguridad de su sistema."))
               Emp.Valor("Update FEmpres set direccion='Antes 1'")
               Responder(DialogResult.Yes) : Responder(DialogResult.No)
               Pulsar(Herramientas.Item(P, "Backup"))
               Assert.Contains(Mensajes, Function(m) m.Contains(": Backup finalizado exitosamente."))
               Assert.True(IO.File.Exists(IO.Path.Combine(Emp.Carpeta, "Backup.mdb")))
               Emp.Valor("Update FEmpres set direccion='Después 2'")
               Responder(DialogResult.Yes)
               Pulsar(Herramientas.Item(P, "Restore"))
               Assert.Contains(Mensajes, Function(m) m.EndsWith(": Base de datos restaurada."))
           End Sub)
        Assert.Equal("Antes 1", Emp.Valor("Select direccion from FEmpres"))
    End Sub

    ''' <summary>Y-07: repair and compact reports success and keeps the data.</summary>
    <Fact> Sub Y07_ReparaYCompacta()
        Emp.Valor("Update FEmpres set telefonos='111'")
        UI(Sub()
               Dim P = Ingresar()
               Pulsar(Herramientas.Item(P, "Repararycompactar"))
               Assert.Contains(Mensajes, Function(m) m.EndsWith(": Las bases de datos del sistema han sido compactadas."))
           End Sub)
        Assert.Equal("111", Emp.Valor("Select telefonos from FEmpres"))
        Assert.Equal("ok", Emp.Valor("Pragma integrity_check"))
    End Sub
End Class

' S-01 a stock movement entered in Stock > Carga (Cancela asks once; a No keeps it) shows in S-02 Stock > Consulta of its type.
Public Class Stock
    Implements IClassFixture(Of Empresa)
    Private ReadOnly Emp As Empresa

    Sub New(e As Empresa)
        Emp = e
        Emp.Valor("Update FEmpres set CatStock=1, AjStock=0, Remitos=0") ' no delivery note printed
    End Sub

    ''' <summary>A manual stock adjustment numbered Numero, opened from the menu, whose lines Llena gives and registers; the form
    ''' then closes. Returns what Llena threw, if anything.</summary>
    Private Shared Function Movimiento(P As Form, Numero As String, Llena As Action(Of Form, DataGridView)) As Exception
        Dim Fallo As Exception = Nothing
        ' StockCarga_Load runs DoEvents: the form is filled from its Shown, once Load has ended.
        Dim F = Forma("StockCarga")
        Responder(Function(d) d Is F, Sub(d) Return)
        AddHandler F.Shown, Sub() F.BeginInvoke(New Action(
            Sub()
                Try
                    Ctl(Of ComboBox)(F, "CbTipo").SelectedIndex = 0 ' ajustes manuales
                    Ctl(Of MaskedTextBox)(F, "MaskNumero").Text = Numero
                    Llena(F, Ctl(Of DataGridView)(F, "DGV"))
                Catch ex As Exception
                    Fallo = ex
                End Try
                F.Close()
            End Sub))
        Pulsar(Item(P, "Menust2"))
        Return Fallo
    End Function

    <Fact> Sub S01_S02_MovimientoGuardadoSeVeEnLaConsulta()
        Dim Filas As String() = Nothing, Fallo As Exception = Nothing, Abierta As Boolean
        UI(Sub()
               Dim P = Ingresar() : Licenciada() ' Stock is a function of the full version
               Fallo = Movimiento(P, "0001-00000007", Sub(F, G)
                                                          Dim Dep = DirectCast(G.Columns("DGVDepósito"), DataGridViewComboBoxColumn).Items(0)
                                                          ' The lines go into the grid's rows (Mono's grid takes no typing into its new row, and shows the last row added as it).
                                                          For Each L In {({5, "Tornillos"}), ({3, "Tuercas"}), ({Nothing, Nothing})}
                                                              DirectCast(G.DataSource, DataSet).Tables(G.DataMember).Rows.Add(L(0), If(L(1) Is Nothing, Nothing, "9999999999"), L(1), 2, 10, "", Today, If(L(1) Is Nothing, Nothing, Dep))
                                                          Next
                                                          Responder(DialogResult.No) : Boton(F, "Cancela").PerformClick() ' ¿Desea cancelar la registración...?
                                                          Abierta = F.Visible
                                                          Boton(F, "Registra").PerformClick()
                                                      End Sub)
               Pulsar(Item(P, "Menust3"))
               Dim C = Forma("StockCargaConsulta")
               Esperar(Function() Ctl(Of DataGridView)(C, "DGV").RowCount > 0) ' the query loads in the background
               Filas = Columna(Ctl(Of DataGridView)(C, "DGV"), "DGVNumero")
               C.Close()
           End Sub)
        Assert.Null(Fallo)
        Assert.True(Abierta)
        Assert.Single(Mensajes, Function(m) m.Contains("¿Desea cancelar la registración"))
        Assert.Equal(8.0, Emp.Valor("Select sum(cantidad) from SStock where numero='0001-00000007' and codigo='9999999999' and tipo=0"))
        Assert.Contains("0001-00000007", Filas)
    End Sub

    ''' <summary>S-01: two lines typed into the grid's new line stay two, in order, valued (Valuación and its total), and are saved.</summary>
    <Fact> Sub S01_LineasTipeadas()
        Emp.Valor("Insert into VCodigo (grupo, codigo, nombre, precio, iva, iibb, costo, margen, costoad, costoporc, usa) values ('01', '00000046', 'BROCA', 150, 21, 0, 100, 50, 0, 0, 1)")
        Dim Valuaciones As String() = Nothing, Total As String = Nothing, Fallo As Exception = Nothing
        UI(Sub()
               Dim P = Ingresar() : Licenciada() ' Stock is a function of the full version
               Fallo = Movimiento(P, "0001-00000008", Sub(F, G)
                                                          G.Focus()
                                                          For Each L In {({"5", "Broca corta", "8"}), ({"3", "Broca larga", "4"})}
                                                              Dim Fila = G.NewRowIndex
                                                              Tipear(G, "DGVCantidad", Fila, L(0)) : Tipear(G, "DGVCodigo", Fila, "0100000046") : Tipear(G, "DGVNombre", Fila, L(1)) : Tipear(G, "DGVImporte", Fila, L(2))
                                                          Next
                                                          Application.DoEvents()
                                                          Valuaciones = Columna(G, "DGVValuación") : Total = Ctl(Of TextBox)(F, "Lb1_2").Text
                                                          Boton(F, "Registra").PerformClick()
                                                      End Sub)
           End Sub)
        Assert.Null(Fallo)
        Assert.Equal({40.0, 12.0}, Valuaciones.Take(2).Select(Function(v) CDbl(v)))
        Assert.Equal(52.0, CDbl(Total))
        Assert.Equal("5.0|Broca corta,3.0|Broca larga", Emp.Valor("Select group_concat(cantidad || '|' || detalle) from (Select cantidad, detalle from SStock where numero='0001-00000008' and tipo=0 order by rowid)"))
    End Sub

    ''' <summary>S-03: the summary of the article picked shows its manual adjustment of the period with the quantity.</summary>
    <Fact> Sub S03_ResumenPorArticulo()
        Emp.Valor("Insert into VCodigo (grupo, codigo, nombre, precio, iva, iibb, costo, margen, costoad, costoporc, usa) values ('01', '00000044', 'SERRUCHO', 150, 21, 0, 100, 50, 0, 0, 1)")
        Emp.Valor("Insert into SStock (cuit, numero, fecha, codigo, cantidad, importe, tipo, detalle, depósito) values ('00-00000000-0', '0001-00000066', @p0, '0100000044', 6, 100, 0, 'SERRUCHO', '01')", Today.ToString("yyyy-MM-dd"))
        Dim Detalles, Debe As String()
        UI(Sub()
               Dim P = Ingresar() : Licenciada() ' Stock is a function of the full version
               Pulsar(Item(P, "Menust5"))
               Dim F = Forma("SResumenArticulos"), Art = CType(Menu(F, "CbArt"), ToolStripComboBox)
               Elegir(Art, "0100000044")
               Dim G = Ctl(Of DataGridView)(F, "DGV")
               Detalles = Columna(G, "DGVResCDetalle") : Debe = Columna(G, "DGVResCDebe")
               F.Close()
           End Sub)
        Dim i = Array.IndexOf(Detalles, "Ajuste manual 0001-00000066")
        Assert.Equal(6.0, CDbl(Debe(i)))
    End Sub

    ''' <summary>S-04: the valued inventory shows an article of the catalogue with the stock its movements leave.</summary>
    <Fact> Sub S04_InventarioValorizado()
        Emp.Valor("Insert into VCodigo (grupo, codigo, nombre, precio, iva, iibb, costo, margen, costoad, costoporc, usa) values ('01', '00000042', 'MARTILLO', 150, 21, 0, 100, 50, 0, 0, 1)")
        For Each C In {7, -2}
            Emp.Valor("Insert into SStock (cuit, numero, fecha, codigo, cantidad, importe, tipo, detalle, depósito) values ('00-00000000-0', @p0, @p1, '0100000042', @p2, 100, 0, 'MARTILLO', '01')", "0001-0000009" & (C + 2), Today.ToString("yyyy-MM-dd"), C)
        Next
        Dim Codigos, Finales As String()
        UI(Sub()
               Dim P = Ingresar() : Licenciada() ' Stock is a function of the full version
               Pulsar(Item(P, "MenuSt6"))
               Dim G = Ctl(Of DataGridView)(Forma("StockInventario"), "DGV")
               Codigos = Columna(G, "DGVCodigo") : Finales = Columna(G, "DGVFinal")
               Forma("StockInventario").Close()
           End Sub)
        Assert.Equal(5.0, CDbl(Finales(Array.FindIndex(Codigos, Function(c) c.EndsWith("00000042")))))
    End Sub

    ''' <summary>S-04: the invoiced movements' view shows an article kept in two warehouses at its unit price (the prices of the
    ''' warehouses were added up: 200).</summary>
    <Fact> Sub S04_PrecioEnDosDepositos()
        Emp.Valor("Insert into VCodigo (grupo, codigo, nombre, precio, iva, iibb, costo, margen, costoad, costoporc, usa) values ('01', '00000047', 'LIMA', 150, 21, 0, 100, 50, 0, 0, 1)")
        For Each D In {"01", "02"}
            Emp.Valor("Insert into SStock (cuit, numero, fecha, codigo, cantidad, importe, tipo, detalle, depósito) values ('00-00000000-0', @p0, @p1, '0100000047', 3, 100, 0, 'LIMA', @p2)", "0001-000001" & D, Today.ToString("yyyy-MM-dd"), D)
        Next
        Dim Codigos, Precios As String()
        UI(Sub()
               Dim P = Ingresar() : Licenciada() ' Stock is a function of the full version
               Pulsar(Item(P, "MenuSt6"))
               Dim F = Forma("StockInventario"), G = Ctl(Of DataGridView)(F, "DGV")
               CType(Menu(F, "CbTipo"), ToolStripComboBox).SelectedIndex = 1 ' Movimientos facturados
               Codigos = Columna(G, "DGVCodigo") : Precios = Columna(G, "DGVPx")
               F.Close()
           End Sub)
        Assert.Equal(100.0, CDbl(Precios(Array.FindIndex(Codigos, Function(c) c.EndsWith("00000047")))))
    End Sub

    ''' <summary>S-04: an article whose stock before the period came without a price has no earlier price, so no holding result
    ''' (RxT) beside its price of the period (100); it took the highest price of any of its movements, a later one's: 5*(100-300).</summary>
    <Fact> Sub S04_SinPrecioAnterior()
        Emp.Valor("Insert into VCodigo (grupo, codigo, nombre, precio, iva, iibb, costo, margen, costoad, costoporc, usa) values ('01', '00000049', 'TENAZA', 150, 21, 0, 100, 50, 0, 0, 1)")
        Dim Inicio = New Date(Today.Year, Today.Month, 1), Movs = {({Inicio.AddDays(-10), 5, 0}), ({Today, 1, 100}), ({Inicio.AddMonths(1).AddDays(4), 1, 300})}
        For i = 0 To 2
            Emp.Valor("Insert into SStock (cuit, numero, fecha, codigo, cantidad, importe, tipo, detalle, depósito) values ('00-00000000-0', @p0, @p1, '0100000049', @p2, @p3, 0, 'TENAZA', '01')", "0001-0000012" & i, CDate(Movs(i)(0)).ToString("yyyy-MM-dd"), Movs(i)(1), Movs(i)(2))
        Next
        Dim Codigos, Precios, RxT As String()
        UI(Sub()
               Dim P = Ingresar() : Licenciada() ' Stock is a function of the full version
               Pulsar(Item(P, "MenuSt6"))
               Dim F = Forma("StockInventario"), G = Ctl(Of DataGridView)(F, "DGV")
               Codigos = Columna(G, "DGVCodigo") : Precios = Columna(G, "DGVPx") : RxT = Columna(G, "DGVRxT")
               F.Close()
           End Sub)
        Dim Fila = Array.FindIndex(Codigos, Function(c) c.EndsWith("00000049"))
        Assert.Equal(100.0, CDbl(Precios(Fila)))
        Assert.Equal("", RxT(Fila))
    End Sub

    ''' <summary>S-02: deleting a manual adjustment leaves the internal transfer of the same number (it was deleted with it).</summary>
    <Fact> Sub S02_BajaDejaOtroTipo()
        For Each M In {({0, 4, "01"}), ({3, -4, "01"}), ({3, 4, "02"})}
            Emp.Valor("Insert into SStock (cuit, numero, fecha, codigo, cantidad, importe, tipo, detalle, depósito) values ('00-00000000-0', '0001-00000071', @p0, '9999999999', @p1, 10, @p2, 'CLAVOS', @p3)", Today.ToString("yyyy-MM-dd"), M(1), M(0), M(2))
        Next
        UI(Sub()
               Dim P = Ingresar() : Licenciada() ' Stock is a function of the full version
               Pulsar(Item(P, "Menust3"))
               Dim C = Forma("StockCargaConsulta"), G = Ctl(Of DataGridView)(C, "DGV")
               Esperar(Function() G.RowCount > 0) ' the query loads in the background
               G.CurrentCell = G("DGVNumero", Array.IndexOf(Columna(G, "DGVNumero"), "0001-00000071"))
               Responder(DialogResult.Yes) ' ¿Desea eliminar este movimiento de stock?
               Pulsar(Menu(C, "_Tlb_B"))
               C.Close()
           End Sub)
        Assert.Equal({0L, 2L}, {Emp.Valor("Select count(*) from SStock where numero='0001-00000071' and tipo=0"), Emp.Valor("Select count(*) from SStock where numero='0001-00000071' and tipo=3")})
    End Sub

    ''' <summary>S-05: the margins by product list an article of the catalogue with the stock its movements leave.</summary>
    <Fact> Sub S05_MargenesPorProducto()
        Emp.Valor("Insert into VCodigo (grupo, codigo, nombre, precio, iva, iibb, costo, margen, costoad, costoporc, usa) values ('01', '00000043', 'PINZA', 150, 21, 0, 100, 50, 0, 0, 1)")
        Emp.Valor("Insert into SStock (cuit, numero, fecha, codigo, cantidad, importe, tipo, detalle, depósito) values ('00-00000000-0', '0001-00000088', @p0, '0100000043', 4, 100, 0, 'PINZA', '01')", Today.ToString("yyyy-MM-dd"))
        Dim Codigos, Stocks As String()
        UI(Sub()
               Dim P = Ingresar() : Licenciada() ' Stock is a function of the full version
               Pulsar(Item(P, "MenuMargenes"))
               Dim G = Ctl(Of DataGridView)(Forma("StockMargenes"), "DGV")
               Codigos = Columna(G, "DGVCodigo") : Stocks = Columna(G, "DGVI")
               Forma("StockMargenes").Close()
           End Sub)
        Assert.Equal(4.0, CDbl(Stocks(Array.FindIndex(Codigos, Function(c) c.EndsWith("00000043")))))
    End Sub

    Private Shared Function Item(P As Form, Nombre As String) As ToolStripItem
        Return Herramientas.Item(P, Nombre)
    End Function
End Class

' E-01 statistics (Herramientas > Estadísticas) on a company of its own: only this class's sales count.
Public Class Estadisticas
    Implements IClassFixture(Of Empresa)
    Private ReadOnly Emp As Empresa

    Sub New(e As Empresa)
        Emp = e
    End Sub

    ''' <summary>E-01: sales statistics: total, count and the grid by voucher type; "Procesar" over a narrower range leaves out the older sale.</summary>
    <Fact> Sub E01_EstadisticasDeVentas()
        For Each V In {({"0001-00000301", Today.ToString("yyyy-MM-dd"), "1210"}), ({"0001-00000302", Today.AddYears(-1).ToString("yyyy-MM-dd"), "605"})}
            Emp.Valor("Insert into VVentas (subdiario, dia, tipo_compr, numero, cuit, proveedor, neto, iva_ri, iva_perc, ib_perc, gcia_perc, otros_perc, bruto, imputacion, sucursal, vende, cuotas, gracia, lapso, moneda) " &
                      "values (0, @p0, '001', @p1, '20-22222222-3', 'CLIENTE', 0, 0, 0, 0, 0, 0, @p2, '01', '01', '01', 1, 0, 0, 0)", V(1), V(0), CDbl(V(2)))
        Next
        UI(Sub()
               Dim P = Ingresar()
               Dim Antes, Despues As Double(), Tipos As String() = Nothing
               Responder(Function(f) f.Name = "Estadísticas",
                         Sub(f)
                             Antes = {CDbl(Ctl(Of Label)(f, "LbEst_0").Text), CDbl(Ctl(Of Label)(f, "LbEst_2").Text)}
                             Tipos = Columna(Ctl(Of DataGridView)(f, "DGV1"), "DGV1Expr1000").Where(Function(x) x <> "").ToArray()
                             Ctl(Of MaskedTextBox)(f, "MaskFecha_0").Text = Today.AddDays(-1).ToString("dd/MM/yyyy")
                             Boton(f, "Command3").PerformClick()
                             Despues = {CDbl(Ctl(Of Label)(f, "LbEst_0").Text), CDbl(Ctl(Of Label)(f, "LbEst_2").Text)}
                             f.Close()
                         End Sub)
               Pulsar(Herramientas.Item(P, "MEstadísticas"))
               Assert.Equal({1815.0, 2.0}, Antes)
               Assert.Equal({"001- Factura A"}, Tipos)
               Assert.Equal({1210.0, 1.0}, Despues)
           End Sub)
    End Sub

    ''' <summary>E-01: "Procesar" over a range with no collection shows an average per collection of 0, not the one of the range before.</summary>
    <Fact> Sub E01_PromedioSinCobranzas()
        Emp.Valor("Insert into VCobros (dia, cuit, proveedor, tipo_compr, numero, pagos, fecha_pago, num_op, imputac) values (@p0, '20-22222222-3', 'CLIENTE', '001', '0001-00000303', 400, @p0, 7, '10')", Today.AddYears(-1).ToString("yyyy-MM-dd"))
        UI(Sub()
               Dim P = Ingresar()
               Dim Antes, Despues As Double
               Responder(Function(f) f.Name = "Estadísticas",
                         Sub(f)
                             Antes = CDbl(Ctl(Of Label)(f, "LbEst_7").Text)
                             Ctl(Of MaskedTextBox)(f, "MaskFecha_0").Text = Today.AddDays(-1).ToString("dd/MM/yyyy")
                             Boton(f, "Command3").PerformClick()
                             Despues = CDbl(Ctl(Of Label)(f, "LbEst_7").Text)
                             f.Close()
                         End Sub)
               Pulsar(Herramientas.Item(P, "MEstadísticas"))
               Assert.Equal(400.0, Antes)
               Assert.Equal(0.0, Despues)
           End Sub)
    End Sub
End Class

' Y-10 update through the internet, against the local stand-in of the update server (stubs/UpdateServer), which serves
' the files of a folder (none here) and never grants a licence.
Public Class Actualizacion
    Implements IClassFixture(Of Empresa)
    Private ReadOnly Emp As Empresa

    Sub New(e As Empresa)
        Emp = e
    End Sub

    <Fact> Sub Y10_ActualizaSinOtorgarLicencia()
        Dim Carpeta = IO.Path.Combine(Emp.Carpeta, "servidor") : IO.Directory.CreateDirectory(Carpeta)
        Using Servidor = Process.Start(New ProcessStartInfo("mono", """" & IO.Path.Combine(Herramientas.Raiz(), "stubs", "UpdateServer", "bin", "Debug", "UpdateServer.exe") & """ http://127.0.0.1:18089/ """ & Carpeta & """") With {.UseShellExecute = False})
            Try
                Threading.Thread.Sleep(1500)
                Dim Texto As String = Nothing, Liberado As Boolean
                UI(Sub()
                       Ajuste("ServidorActualizaciones", "http://127.0.0.1:18089")
                       Dim P = Ingresar()
                       Responder(Function(f) f.Name = "UpdateSV",
                                 Sub(f)
                                     Boton(f, "Command2").PerformClick()
                                     Texto = Ctl(Of TextBox)(f, "Label1").Text
                                     f.Close()
                                 End Sub)
                       For i = 1 To 20 : Responder(DialogResult.OK) : Next ' the files the stand-in lacks: "Ha ocurrido un error al intentar bajar el archivo"
                       Pulsar(Menu(P, "TlbUpdate"))
                       Liberado = CBool(Glob("Liberado"))
                   End Sub)
                Assert.Contains("Licencia Free", Texto)
                Assert.Contains("Descarga finalizada.", Texto)
                Assert.False(Liberado)
            Finally
                Servidor.Kill()
            End Try
        End Using
    End Sub
End Class

' N-02 an employee added in Sueldos > Novedades ("Altas" tab): the notice goes out by mail (an .eml in the company folder)
' and the employee is recorded without a file number.
Public Class Sueldos
    Implements IClassFixture(Of Empresa)
    Private ReadOnly Emp As Empresa

    Sub New(e As Empresa)
        Emp = e
        Emp.Valor("Update FEmpres set MailS='sueldos@ejemplo.com', TipoMail=1") ' MAPI: the message is left as an .eml for the mail program
    End Sub

    <Fact> Sub N02_AltaDeEmpleado()
        UI(Sub()
               Dim P = Ingresar()
               Pulsar(Herramientas.Item(P, "MenuNov"))
               Dim F = Forma("SueldosNovedades")
               Ctl(Of TabControl)(F, "SSTab1").SelectedIndex = 0 ' Altas
               For Each C In {({"TextNombre", "PEREZ JUAN"}), ({"TxDomicilio", "Calle 1"}), ({"TxCategoria", "Vendedor"}), ({"TxSueldo", "500000"})}
                   Ctl(Of TextBox)(F, C(0)).Text = C(1)
               Next
               Ctl(Of MaskedTextBox)(F, "MaskCuit").Text = "20-22222222-3" : Ctl(Of MaskedTextBox)(F, "MaskFecha").Text = Today.ToString("dd/MM/yyyy")
               Boton(F, "CommandExporta_0").PerformClick()
               F.Close()
           End Sub)
        Assert.Equal("    ", Emp.Valor("Select legajo from SLegajos where nombre='PEREZ JUAN' and cuil='20-22222222-3'"))
        Assert.Contains("ALTA de empleado", IO.File.ReadAllText(IO.Path.Combine(Emp.Carpeta, "EC-G.eml")))
    End Sub
    ''' <summary>N-04: a novelty of the month typed into the "Novedades" grid (employee, a novelty of days, its first and last
    ''' day) is saved with the days the program counts when the window is closed, and no other row (Mono's grid adds two at the
    ''' entry into its new row).</summary>
    <Fact> Sub N04_NovedadDelMes()
        Emp.Valor("Insert into SLegajos (legajo, nombre, cuil) values ('0001', 'GOMEZ ANA', '27-22222222-4')")
        Dim Desde = New Date(Today.Year, Today.Month, 1)
        UI(Sub()
               Pulsar(Herramientas.Item(Ingresar(), "MenuNov"))
               Dim F = Forma("SueldosNovedades"), G = Ctl(Of DataGridView)(F, "DGVN")
               Ctl(Of TabControl)(F, "SSTab1").SelectedIndex = 2
               Tipear(G, "DGVNNombre", G.NewRowIndex, "0001- GOMEZ ANA") ' then the row where the cursor stands
               For Each C In {({"DGVNNovedad", "Enfermedad (DIENF)"}), ({"DGVNDesde", Desde.ToString("dd/MM/yyyy")}), ({"DGVNHasta", Desde.AddDays(2).ToString("dd/MM/yyyy")})}
                   Tipear(G, C(0), G.CurrentCell.RowIndex, C(1))
               Next
               F.Close()
           End Sub)
        Assert.Equal(1L, Emp.Valor("Select count(*) from SNovedades"))
        Assert.Equal(3L, Emp.Valor("Select días from SNovedades where nombre='0001- GOMEZ ANA' and novedad='Enfermedad (DIENF)' and date(desde)=@p0 and date(hasta)=@p1", Desde.ToString("yyyy-MM-dd"), Desde.AddDays(2).ToString("yyyy-MM-dd")))
    End Sub

    ''' <summary>N-06: the firm's employees file (Legajos.mdb on the desktop) replaces the employees and shows in the grid.</summary>
    <Fact> Sub N06_ImportaLegajosDelEstudio()
        Emp.Valor("Insert into SLegajos (legajo, nombre) values ('0009', 'VIEJO EMPLEADO')")
        Dim Nombres As String() = Nothing
        UI(Sub()
               Dim P = Ingresar()
               Dim Archivo = IO.Path.Combine(Glob("MiEscPath"), "Legajos.mdb")
               IO.File.Copy(IO.Path.Combine(Emp.Carpeta, "Legajos.mdb"), Archivo, True)
               Using Cn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Archivo), Cmd = Cn.CreateCommand()
                   Cn.Open() : Cmd.CommandText = "Insert into Legajos (legajo, nombre, cuil) values ('0001', 'GOMEZ ANA', '27-22222222-4')" : Cmd.ExecuteNonQuery()
               End Using
               Pulsar(Herramientas.Item(P, "MenuNov"))
               Dim F = Forma("SueldosNovedades")
               Ctl(Of TabControl)(F, "SSTab1").SelectedIndex = 3 ' Legajos
               Responder(DialogResult.Yes)
               Boton(F, "Command6").PerformClick()
               Nombres = Columna(Ctl(Of DataGridView)(F, "DGV"), "DGVNombre")
               F.Close()
           End Sub)
        Assert.Contains("GOMEZ ANA", Nombres)
        Assert.Equal(1L, Emp.Valor("Select count(*) from SLegajos"))
        Assert.Equal("0001", Emp.Valor("Select legajo from SLegajos where nombre='GOMEZ ANA'"))
    End Sub
End Class

' N-07 and N-01 to the printer: the default printer must be a cups-pdf queue whose PDFs land in /var/spool/cups-pdf/<user>
' (README, "Printing"); each test waits for the PDF its job leaves there.
Public Class Impresion
    Implements IClassFixture(Of Empresa)
    Private ReadOnly Emp As Empresa

    Sub New(e As Empresa)
        Emp = e
    End Sub

    ''' <summary>Runs Imprime and returns the text of the PDF it leaves in the print-to-file queue's folder.</summary>
    Private Shared Function Impreso(Imprime As Action) As String
        Dim Carpeta = "/var/spool/cups-pdf/" & Environment.UserName, Antes = If(IO.Directory.Exists(Carpeta), IO.Directory.GetFiles(Carpeta), New String() {}), Pdf As String = Nothing
        Assert.True(New Drawing.Printing.PrinterSettings().IsValid, "No default printer: install the cups-pdf queue (README, Printing)")
        UI(Imprime)
        Esperar(Function()
                    Pdf = If(IO.Directory.Exists(Carpeta), IO.Directory.GetFiles(Carpeta).Except(Antes).FirstOrDefault(), Nothing)
                    Return Pdf IsNot Nothing AndAlso IO.File.ReadAllText(Pdf).TrimEnd().EndsWith("%%EOF")
                End Function, 60)
        Return IO.File.ReadAllText(Pdf)
    End Function

    ''' <summary>Lets a form just opened reach the X screen (its messages handled), as it has before a user clicks.</summary>
    Private Shared Sub EnPantalla()
        Dim Hasta = Now.AddSeconds(1)
        Esperar(Function() Now > Hasta)
    End Sub

    ''' <summary>N-07: "Impresión directa" of Sueldos > Novedades prints the window (a PDF reaches the print queue's folder).</summary>
    <Fact> Sub N07_ImprimePantalla()
        Impreso(Sub()
                    Pulsar(Herramientas.Item(Ingresar(), "MenuNov"))
                    EnPantalla()
                    Boton(Forma("SueldosNovedades"), "Command3_1").PerformClick()
                    Forma("SueldosNovedades").Close()
                End Sub)
    End Sub

    ''' <summary>N-01: "Impresión directa" of Sueldos > Planilla horaria prints the time sheets asked for (5 and 6) and stores the
    ''' next sheet's number.</summary>
    <Fact> Sub N01_ImprimePlanillasHorarias()
        Dim Pdf = Impreso(Sub()
                              Responder(Function(f) f.Name = "PlanillaHoraria",
                                        Sub(f)
                                            Ctl(Of TextBox)(f, "Text1").Text = "5" : Ctl(Of TextBox)(f, "Text2").Text = "6"
                                            Boton(f, "_Imprimir_1").PerformClick()
                                            f.Close()
                                        End Sub)
                              Pulsar(Herramientas.Item(Ingresar(), "MenuFormNotas"))
                          End Sub)
        Assert.Equal(3, Text.RegularExpressions.Regex.Matches(Pdf, "/Type\s*/Page\b").Count) ' 2 sheets x 31 days x 2 copies: 124 rows of the report
        Assert.Equal(7.0, CDbl(Emp.Valor("Select PH from FEmpres")))
    End Sub
End Class
