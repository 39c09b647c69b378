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

    ''' <summary>E-02: a French-system loan (1000 at 5 % in 12 instalments) gives its payment and a 12-row schedule.</summary>
    <Fact> Sub E02_PrestamoFrances()
        UI(Sub()
               Dim P = Ingresar()
               Item(P, "MCalculosFinancieros").PerformClick()
               Dim F = Forma("TareasFinancieras")
               Ctl(Of TextBox)(F, "Text16").Text = "5" : Ctl(Of TextBox)(F, "Text12").Text = "12" : Ctl(Of TextBox)(F, "Text14").Text = "1000"
               Boton(F, "Command9").PerformClick()
               Assert.Equal("112,83", Ctl(Of TextBox)(F, "Text13").Text)
               Dim G = Ctl(Of DataGridView)(F, "DGV")
               Assert.Equal(12, G.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
               F.Close()
           End Sub)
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
               Menu(P, "TSBPosicionIva").PerformClick()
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
    ''' a voucher of a point of sale not set up is refused and reported.</summary>
    <Fact> Sub T09_ImportaEmitidosDesdeZip()
        Emp.Valor("Update FEmpres set RECE=1")
        Dim Numeros As New List(Of String)
        UI(Sub()
               Dim P = Ingresar()
               Dim Carpeta = IO.Path.Combine(Glob("MiEscPath"), "VEPs") : IO.Directory.CreateDirectory(Carpeta)
               Dim Nombre = IO.Path.Combine(Carpeta, "comprobantes_consulta_csv_emitidos_" & Replace(Glob("Cuit"), "-", "") & "_1")
               IO.File.WriteAllText(Nombre & " (montos expresados en pesos).csv",
                   "Fecha;Tipo;Punto de Venta;Número Desde;Número Hasta;Cód. Autorización;Tipo Doc. Receptor;Nro. Doc. Receptor;Denominación Receptor;Tipo Cambio;Moneda;Imp. Neto Gravado;Imp. Neto No Gravado;Imp. Op. Exentas;Otros Tributos;IVA;Imp. Total" & vbLf &
                   Today.ToString("yyyy-MM-dd") & ";1 - Factura A;1;201;201;74123456789012;80;20222222223;CLIENTE ZIP SA;1;$;1000,00;0;0;0;210,00;1210,00" & vbLf &
                   Today.ToString("yyyy-MM-dd") & ";1 - Factura A;9;5;5;74123456789013;80;20222222223;CLIENTE ZIP SA;1;$;100,00;0;0;0;21,00;121,00" & vbLf)
               Call New ICSharpCode.SharpZipLib.Zip.FastZip().CreateZip(Nombre & ".zip", Carpeta, False, "\.csv$")
               IO.File.Delete(Nombre & " (montos expresados en pesos).csv")
               SaveSetting("EC Gestión" & Glob("NroEmpresa"), "Settings", "CUIT", "20222222223") ' the tax-site login of the company data: it enables the AFIP tab
               SaveSetting("EC Gestión" & Glob("NroEmpresa"), "Settings", "ClaveF", "x")
               Menu(P, "TSBPosicionIva").PerformClick()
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
               Assert.Contains(Mensajes, Function(m) m.Contains("1 comprobantes importados.") AndAlso m.Contains("1 comprobantes con errores o rechazados."))
               Assert.Contains("Debe definir el punto de venta '0009'", Ctl(Of TextBox)(F, "Label57").Text)
               F.Close()
           End Sub)
        Assert.Equal(1L, Emp.Valor("Select count(*) from VVentas"))
        Assert.Equal(1000.0, Emp.Valor("Select neto from VVentas where tipo_compr='001' and numero='0001-00000201' and cuit='20-22222222-3' and cae='74123456789012'"))
        Assert.Equal("CLIENTE ZIP SA", Emp.Valor("Select proveedor from VCuit where cuit='20-22222222-3'"))
    End Sub

    ''' <summary>Y-12: a SELECT fills the grid; an UPDATE is refused while the window is locked (no daily code).</summary>
    <Fact> Sub Y12_ComandoSQL()
        Dim Filas As Integer = -1, Nombre As Object = Nothing
        UI(Sub()
               Dim P = Ingresar()
               Responder(Function(f) f.Name = "TareasSelect",
                         Sub(f)
                             Ctl(Of TextBox)(f, "Text1").Text = "Select nro, nombre from FEmpres"
                             Boton(f, "Registra").PerformClick()
                             Dim G = Ctl(Of DataGridView)(f, "DGV")
                             Filas = G.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow)
                             Ctl(Of TextBox)(f, "Text1").Text = "Update FEmpres set nombre='Otro'"
                             Boton(f, "Registra").PerformClick()
                             f.Close()
                         End Sub)
               Item(P, "MenuCommando").PerformClick()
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
        IO.File.Copy(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Empresa).Assembly.Location), "..", "..", "..", "002_Gestin", "src", "Logo.jpg"), IO.Path.Combine(Emp.Carpeta, "Logo.jpg"), True)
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
                             Ctl(Of TextBox)(f, "TxMail_0").Text = "estudio@ejemplo.com" : Ctl(Of TextBox)(f, "TxMail_1").Text = "sueldos@ejemplo.com" ' required (Mono validates every field on close)
                             Boton(f, "Acepta").PerformClick()
                         End Sub)
               Herramientas.Item(P, "Empresa").PerformClick()
               Entrar()
               Assert.Equal("Calle Falsa 123", Glob("Domicilio"))
               Assert.Equal("4444-5555", Glob("Telefonos"))
           End Sub)
        Assert.Equal("Calle Falsa 123", Emp.Valor("Select direccion from FEmpres"))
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
               Programa.GetType("Gestión.Declaraciones").GetField("Liberado").SetValue(Nothing, True)
               Responder(Function(f) f.Name = "Datosempresa",
                         Sub(f)
                             Ctl(Of TextBox)(f, "TxMail_0").Text = "estudio@ejemplo.com" : Ctl(Of TextBox)(f, "TxMail_1").Text = "sueldos@ejemplo.com"
                             Ctl(Of TabControl)(f, "SSTab1").SelectedIndex = 3
                             Responder(Function(s) s.Name = "SeguridadAltas",
                                       Sub(s)
                                           Ctl(Of TextBox)(s, "TxNombre").Text = "Pedro"
                                           Ctl(Of TextBox)(s, "t_password").Text = "clave2" : Ctl(Of TextBox)(s, "TxConfirma").Text = "clave2"
                                           Boton(s, "Acepta").PerformClick()
                                       End Sub)
                             Boton(f, "CmAgrega").PerformClick()
                             Dim G = Ctl(Of DataGridView)(f, "DGVPermisos")
                             G("DGVPermisosPTipo", Array.IndexOf(Columna(G, "DGVPermisosPModulo"), "VentasVenta")).Value = "C"
                             Boton(f, "Acepta").PerformClick()
                         End Sub)
               Herramientas.Item(P, "Empresa").PerformClick()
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
               Herramientas.Item(P, "Restore").PerformClick()
               Assert.Contains(Mensajes, Function(m) m.EndsWith(": No hay ninguna copia de seguridad de su sistema."))
               Emp.Valor("Update FEmpres set direccion='Antes 1'")
               Responder(DialogResult.Yes) : Responder(DialogResult.No)
               Herramientas.Item(P, "Backup").PerformClick()
               Assert.Contains(Mensajes, Function(m) m.Contains(": Backup finalizado exitosamente."))
               Assert.True(IO.File.Exists(IO.Path.Combine(Emp.Carpeta, "Backup.mdb")))
               Emp.Valor("Update FEmpres set direccion='Después 2'")
               Responder(DialogResult.Yes)
               Herramientas.Item(P, "Restore").PerformClick()
               Assert.Contains(Mensajes, Function(m) m.EndsWith(": Base de datos restaurada."))
           End Sub)
        Assert.Equal("Antes 1", Emp.Valor("Select direccion from FEmpres"))
    End Sub

    ''' <summary>Y-07: repair and compact reports success and keeps the data.</summary>
    <Fact> Sub Y07_ReparaYCompacta()
        Emp.Valor("Update FEmpres set telefonos='111'")
        UI(Sub()
               Dim P = Ingresar()
               Herramientas.Item(P, "Repararycompactar").PerformClick()
               Assert.Contains(Mensajes, Function(m) m.EndsWith(": Las bases de datos del sistema han sido compactadas."))
           End Sub)
        Assert.Equal("111", Emp.Valor("Select telefonos from FEmpres"))
        Assert.Equal("ok", Emp.Valor("Pragma integrity_check"))
    End Sub
End Class

' S-01 a stock movement entered in Stock > Carga shows in S-02 Stock > Consulta of its type.
Public Class Stock
    Implements IClassFixture(Of Empresa)
    Private ReadOnly Emp As Empresa

    Sub New(e As Empresa)
        Emp = e
        Emp.Valor("Update FEmpres set CatStock=1, AjStock=0")
    End Sub

    <Fact> Sub S01_S02_MovimientoGuardadoSeVeEnLaConsulta()
        Dim Filas As String() = Nothing
        UI(Sub()
               Dim P = Ingresar()
               ' StockCarga_Load runs DoEvents: the form is filled from its Shown, once Load has ended.
               Dim F = Forma("StockCarga")
               Responder(Function(d) d Is F, Sub(d) Return)
               AddHandler F.Shown, Sub() F.BeginInvoke(New Action(
                   Sub()
                       Ctl(Of ComboBox)(F, "CbTipo").SelectedIndex = 0 ' ajustes manuales
                       Ctl(Of MaskedTextBox)(F, "MaskNumero").Text = "0001-00000007"
                       Dim G = Ctl(Of DataGridView)(F, "DGV")
                       DirectCast(G.DataSource, DataSet).Tables(G.DataMember).Rows.Add(5, "9999999999", "Tornillos", 2, 10, "", Today, DirectCast(G.Columns("DGVDepósito"), DataGridViewComboBoxColumn).Items(0))
                       Mensajes.Add("DBG [" & Ctl(Of MaskedTextBox)(F, "MaskFecha").Text & "] [" & CStr(Glob("Limited")) & "] [" & Ctl(Of MaskedTextBox)(F, "MaskCuit").Text & "] [" & Ctl(Of MaskedTextBox)(F, "MaskNumero").Text & "] " & G.Rows.Count & " " & G.AllowUserToAddRows & " [" & CStr(G("DGVDepósito", 0).Value) & "] " & CStr(Glob("Cierre")) & Ctl(Of ComboBox)(F, "CbTipo").SelectedIndex)
                       Boton(F, "Registra").PerformClick()
                       F.Close()
                   End Sub))
               Item(P, "Menust2").PerformClick()
               Item(P, "Menust3").PerformClick()
               Dim C = Forma("StockCargaConsulta")
               Filas = Columna(Ctl(Of DataGridView)(C, "DGV"), "DGVNumero")
               C.Close()
               Dim M = Mensajes.ToList()
               Mensajes.Clear() : Mensajes.AddRange(M)
           End Sub)
        Assert.Equal("", String.Join("|", Mensajes))
        Assert.Equal(5.0, Emp.Valor("Select cantidad from SStock where numero='0001-00000007' and codigo='9999999999' and tipo=0"))
        Assert.Contains("0001-00000007", Filas)
    End Sub

    Private Shared Function Item(P As Form, Nombre As String) As ToolStripItem
        Return Herramientas.Item(P, Nombre)
    End Function
End Class
