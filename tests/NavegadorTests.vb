' Jobs that drive Chrome through Selenium: Y-03 log in to the tax office with the fiscal key (full version), T-10
' open its online invoicing, T-07/T-08/T-09 download vouchers and import them, F-09 open a fund account's home banking. Debian's
' chromium and chromium-driver run headless against the stand-in sites (stubs/Sitios), as the README sets them up:
' chromedriver (and chromedriver.exe) beside the program and /etc/chromium.d/gestion-sitios, which reads GESTION_CHROMIUM_FLAGS.

''' <summary>The stand-in sites on 127.0.0.1:8443, with a data file the tests write; Chromium pointed at them.</summary>
Public Class SitiosLocales
    Implements IDisposable
    Public ReadOnly Datos As String = IO.Path.GetTempFileName()
    Private ReadOnly Salida As New Text.StringBuilder
    Private ReadOnly Servidor As Process
    Private ReadOnly Marca As String = Guid.NewGuid().ToString("N")

    Public Sub New()
        ' Without Chromium's host rules the browser would reach the real sites: the tests fail instead.
        If Not IO.File.Exists("/etc/chromium.d/gestion-sitios") Then Throw New InvalidOperationException("/etc/chromium.d/gestion-sitios is missing (README, Packages)")
        Dim Raiz = IO.Path.GetFullPath(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(SitiosLocales).Assembly.Location), "..", "..", ".."))
        ' The README's step: a copy of Debian's chromedriver beside the program, which Selenium runs and which then starts the
        ' chromium launcher (not the binary beside /usr/lib/chromium/chromedriver), and chromedriver.exe, which the program checks.
        Dim Driver = IO.Path.Combine(IO.Path.GetDirectoryName(Programa.Location), "chromedriver")
        If Not IO.File.Exists(Driver) Then
            IO.File.Copy("/usr/lib/chromium/chromedriver", Driver)
            Process.Start("chmod", "+x """ & Driver & """").WaitForExit()
        End If
        If Not IO.File.Exists(Driver & ".exe") Then Process.Start("ln", "-s chromedriver """ & Driver & ".exe""").WaitForExit()
        Environment.SetEnvironmentVariable("GESTION_CHROMIUM_FLAGS", "--headless --no-sandbox --ignore-certificate-errors --host-resolver-rules=" &
            String.Join(", ", {"auth.afip.gob.ar", "*.supervielle.com.ar", "www.multipay.com.ar", "zebra.creditomagico.com.ar"}.Select(Function(h) "MAP " & h & " 127.0.0.1:8443")))
        Environment.SetEnvironmentVariable("GESTION_PRUEBA", Marca)
        Escribir("")
        Servidor = Process.Start(New ProcessStartInfo("mono", """" & IO.Path.Combine(Raiz, "stubs", "Sitios", "bin", "Debug", "Sitios.exe") & """ """ & Datos & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        AddHandler Servidor.OutputDataReceived, Sub(s, e)
                                                    SyncLock Salida : Salida.AppendLine(e.Data) : End SyncLock
                                                End Sub
        Servidor.BeginOutputReadLine()
        Esperar(Function() Registro.Contains("Escuchando"))
    End Sub

    ''' <summary>The data file: the taxpayer, the company to represent, a bank's keys, and the given voucher lines.</summary>
    Public Sub Escribir(Comprobantes As String)
        IO.File.WriteAllText(Datos, "AFIP;20123456789;Clave123;SU EMPRESA" & vbLf & "EMPRESA;SU EMPRESA" & vbLf & "BANCO;zebra.creditomagico.com.ar;usuario1;secreto1;" & vbLf & Comprobantes)
    End Sub

    ''' <summary>What the stand-in has logged (accepted logins, files served).</summary>
    Public ReadOnly Property Registro As String
        Get
            SyncLock Salida : Return Salida.ToString : End SyncLock
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        Servidor.Kill() : Servidor.WaitForExit()
        ' The program leaves the browser open for the user: the browsers these tests started (they carry the mark) are closed.
        For Each Pr In Process.GetProcessesByName("chromium")
            Try
                If IO.File.ReadAllText("/proc/" & Pr.Id & "/environ").Contains("GESTION_PRUEBA=" & Marca) Then Pr.Kill()
            Catch
            End Try
        Next
        IO.File.Delete(Datos)
    End Sub
End Class

Public Class Navegador
    Implements IClassFixture(Of Empresa), IClassFixture(Of SitiosLocales)
    Private ReadOnly Emp As Empresa, Sitios As SitiosLocales

    Sub New(e As Empresa, s As SitiosLocales)
        Emp = e : Sitios = s
        Emp.Vincular("001-Su empresa ")
        IO.File.Copy(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Navegador).Assembly.Location), "..", "..", "..", "002_Gestin", "src", "Logo.jpg"), IO.Path.Combine(Emp.Carpeta, "Logo.jpg"), True)
        Emp.Valor("Update FEmpres set cuit='20-12345678-9', RECE=1")
        Emp.Valor("Insert or replace into VPVtas (codigo, tipocomp, sucursal, detalle, imputacion, usa) values ('0003','001','01','RCEL','01',1)")
        UI(Sub()
               SaveSetting("EC Gestión001", "Settings", "CUIT", "20-12345678-9")
               SaveSetting("EC Gestión001", "Settings", "ClaveF", "Clave123")
           End Sub)
    End Sub

    ''' <summary>Dates of the program's active period as the stand-in's data holds them (yyyy-mm-dd).</summary>
    Private Function DiaDelPeriodo(Dia As Integer) As String
        Return CDate(Glob("Controldi")).AddDays(Dia - 1).ToString("yyyy-MM-dd")
    End Function

    ''' <summary>Opens PosicionIva on its AFIP tab with the RCEL point of sale chosen, as the user does.</summary>
    Private Function PosicionIva(P As Form) As Form
        Pulsar(Item(P, "Herramientasfondos", "TsmPosiciónIVA"))
        Dim F = Forma("PosicionIva")
        Ctl(Of TabControl)(F, "SSTab1").SelectedIndex = 2
        Ctl(Of ComboBox)(F, "CbPV").SelectedIndex = 0
        Return F
    End Function

    ''' <summary>Y-03's button is a function of the full version: a new installation is locked until the vendor's code
    ''' (the licence check stays in force), so the button stays disabled and no login reaches the site; enabled, it logs
    ''' in. ClaveFiscal's login itself is the first step of T-10, T-07, T-08 and T-09 below.</summary>
    <Fact> Sub Y03_IngresarAfipEsDeLaVersionFull()
        Dim Habilitado As Boolean = True, Antes = Sitios.Registro.Length
        UI(Sub()
               Dim P = Ingresar()
               Responder(Function(f) f.Name = "Datosempresa", Sub(f)
                                                                 Habilitado = Boton(f, "Button5").Enabled
                                                                 Boton(f, "Button5").PerformClick()
                                                                 f.DialogResult = DialogResult.Cancel
                                                             End Sub)
               CType(CallByName(P, "Empresa", CallType.Get), ToolStripMenuItem).PerformClick()
           End Sub)
        Assert.False(Habilitado)
        Assert.DoesNotContain("AFIP ingreso", Sitios.Registro.Substring(Antes))
    End Sub

    ''' <summary>Y-03 behind the licence check (Liberado set after login): Button5 of "Datos de la empresa" logs in to the tax office
    ''' with the CUIT and fiscal key kept in the settings, to its portal (no service asked), and leaves the browser open for the user
    ''' with no message. Only the program's unattended run (HayAutomatismo, never set in it) changes the key and writes its notices.</summary>
    <Fact> Sub Y03_IngresaAfipConLaClaveFiscal()
        Dim Antes = Sitios.Registro.Length
        UI(Sub()
               Dim P = Ingresar()
               Licenciada()
               Responder(Function(f) f.Name = "Datosempresa", Sub(f)
                                                                 Boton(f, "Button5").PerformClick()
                                                                 f.DialogResult = DialogResult.Cancel
                                                             End Sub)
               CType(CallByName(P, "Empresa", CallType.Get), ToolStripMenuItem).PerformClick()
               Assert.EndsWith(": Datosempresa", Mensajes.Last())
           End Sub)
        Assert.Contains("AFIP ingreso 20123456789 " & vbLf, Sitios.Registro.Substring(Antes).Replace(vbCr, ""))
    End Sub

    <Fact> Sub T10_AbreFacturadorEnLinea()
        Sitios.Escribir("COMPROBANTE;E;2026-01-15;1;3;125;30712345678;CLIENTE SA;PES;1;1000;0;0;0;210;1210;71234567890123;2026-01-25;Servicios de enero") ' the site offers point 0003, of an issued voucher
        UI(Sub()
               Dim F = PosicionIva(Ingresar())
               Boton(F, "BtnFacturar").PerformClick()
           End Sub)
        Assert.Contains("AFIP ingreso 20123456789 rcel", Sitios.Registro)
        Assert.Contains("RCEL empresa SU EMPRESA", Sitios.Registro)
        Assert.Contains("RCEL punto de venta 0003", Sitios.Registro)
    End Sub

    <Fact> Sub T07_ImportaComprobantesEnLinea()
        UI(Sub()
               Dim P = Ingresar()
               Sitios.Escribir("COMPROBANTE;E;" & DiaDelPeriodo(15) & ";1;3;125;30712345678;CLIENTE SA;PES;1;1000;0;0;0;210;1210;71234567890123;" & DiaDelPeriodo(25) & ";Servicios del mes")
               Dim F = PosicionIva(P)
               Responder(DialogResult.Yes)
               Boton(F, "BtnConsultar").PerformClick()
           End Sub)
        Assert.Contains("ARCHIVO RESULTADOS_BUSQUEDA.zip", Sitios.Registro)
        Assert.Equal(1210.0, CDbl(Emp.Valor("Select bruto from VVentas where tipo_compr='001' and numero='0003-00000125'")))
        Assert.Equal("Servicios del mes", Emp.Valor("Select detalle from VDetall where tipo_compr='001' and numero='0003-00000125'"))
    End Sub

    <Fact> Sub T08_ImportaComprobantesRecibidos()
        UI(Sub()
               Dim P = Ingresar()
               Sitios.Escribir("COMPROBANTE;R;" & DiaDelPeriodo(20) & ";1;7;4521;30798765432;PROVEEDOR SRL;PES;1;500;0;0;0;105;605;71234567890124;" & DiaDelPeriodo(30) & ";Insumos")
               Dim F = PosicionIva(P)
               Responder(DialogResult.Yes)
               Boton(F, "BtnConsultarR").PerformClick()
           End Sub)
        Assert.Contains("ARCHIVO comprobantes_consulta_csv_recibidos_20123456789_", Sitios.Registro)
        Assert.Equal(605.0, CDbl(Emp.Valor("Select bruto from CCompras where cuit='30-79876543-2' and numero='0007-00004521'")))
    End Sub

    <Fact> Sub T09_ImportaComprobantesEmitidos()
        UI(Sub()
               Dim P = Ingresar()
               Sitios.Escribir("COMPROBANTE;E;" & DiaDelPeriodo(10) & ";1;3;126;30712345678;CLIENTE SA;PES;1;2000;0;0;0;420;2420;71234567890125;" & DiaDelPeriodo(20) & ";Servicios")
               Dim F = PosicionIva(P)
               Responder(DialogResult.Yes)
               Responder(DialogResult.Yes)
               Boton(F, "BtnConsultarE").PerformClick()
           End Sub)
        Assert.Contains("ARCHIVO comprobantes_consulta_csv_emitidos_20123456789_", Sitios.Registro)
        Assert.Equal(2420.0, CDbl(Emp.Valor("Select bruto from VVentas where tipo_compr='001' and numero='0003-00000126'")))
    End Sub

    <Fact> Sub F09_AbreHomeBankingConSusClaves()
        UI(Sub()
               Dim P = Ingresar()
               Emp.Valor("Insert or replace into FImpPag (codigo, nombre, tipo, usa, CnWeb, Clave1, Clave2, Clave3) values ('05', 'Banco Zebra', '3', 1, 'Zebra', @p0, @p1, '')",
                         Llamar("Encriptacion", "usuario1", "SISTEMAS INFORMACION"), Llamar("Encriptacion", "secreto1", "SISTEMAS INFORMACION"))
               Pulsar(Menu(P, "TSBBancos"))
               Dim F = Forma("Conciliación")
               Dim Cuentas = CType(Menu(F, "DbCuentas"), ToolStripComboBox)
               Cuentas.SelectedIndex = Cuentas.FindString("05")
               Pulsar(Menu(F, "_Tlb_Link"))
               Esperar(Function() Sitios.Registro.Contains("BANCO "), 60)
           End Sub)
        Assert.Contains("BANCO zebra.creditomagico.com.ar ingreso usuario1", Sitios.Registro) ' the site took the user and password the program decrypted
    End Sub
End Class
