' Electronic invoices and the taxpayer lookup: V-07, V-14, V-18, an export invoice, a refused request and
' the CUIT lookup, through the program's forms, against the local stand-in of the tax office (stubs/AfipServer).
Imports System.Reflection

''' <summary>The stand-in server started on a free port; the process's configuration is a copy of Gestión.exe.config
''' whose endpoints point at that port (the program reads its endpoints and time server from there).</summary>
Public Class ServidorAfip
    Implements IDisposable
    Private ReadOnly Servidor As Process
    ''' <summary>
    ''' Reads the private static field "configSystem" of ConfigurationManager through reflection
    ''' when the fixture is built; Fijar later writes this object's private "cfg" field so the
    ''' program's configuration reads go to the mapped copy.
    ''' </summary>
    Private ReadOnly Sistema As Object = Type.GetType("System.Configuration.ConfigurationManager, System.Configuration, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a").GetField("configSystem", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)

    ''' <summary>
    ''' The order matters: find a free port, start the server on it, wait until it listens, then
    ''' write and install a configuration that names that port, so no test reaches an endpoint
    ''' before the server is up.
    ''' </summary>
    Public Sub New()
        ' Goes three directories up from the test assembly's folder, then into stubs/AfipServer,
        ' where the server's build output and padron.txt are expected.
        Dim Carpeta = IO.Path.GetFullPath(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(ServidorAfip).Assembly.Location), "..", "..", "..", "stubs", "AfipServer"))
        Dim Oyente As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        ' Port 0 lets the system pick a free loopback port; the listener is stopped right away so
        ' the server process can bind that same port.
        Oyente.Start() : Dim Puerto = CType(Oyente.LocalEndpoint, Net.IPEndPoint).Port : Oyente.Stop()
        ' Runs AfipServer.exe under mono with two quoted arguments, the port and the padron.txt
        ' path; output is redirected so the next loop can watch for readiness.
        Servidor = Process.Start(New ProcessStartInfo("mono", """" & IO.Path.Combine(Carpeta, "bin", "Debug", "AfipServer.exe") & """ " & Puerto & " """ & IO.Path.Combine(Carpeta, "padron.txt") & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Reads the server's output line by line until one starts with "Escuchando"; if the stream
        ' ends first, ReadLine returns Nothing and StartsWith throws, so the fixture fails instead
        ' of hanging.
        Do Until Servidor.StandardOutput.ReadLine().StartsWith("Escuchando") : Loop
        ' The file name carries the port, so fixtures running on different ports write different
        ' files.
        Dim Config = IO.Path.Combine(IO.Path.GetTempPath(), "afip-" & Puerto & ".config")
        IO.File.WriteAllText(Config, IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Gestión.exe.config")).Replace("127.0.0.1:8780/", "127.0.0.1:" & Puerto & "/"))
        Dim CM = Sistema.GetType().Assembly.GetType("System.Configuration.ConfigurationManager")
        ' The map is created late-bound from the assembly that holds ConfigurationManager, and
        ' ExeConfigFilename is then set on it by name.
        Dim Mapa = Activator.CreateInstance(CM.Assembly.GetType("System.Configuration.ExeConfigurationFileMap"))
        Mapa.ExeConfigFilename = Config
        ' Opens the mapped file with ConfigurationUserLevel value 0 (None), so only the copied exe
        ' configuration is read, and installs the result as the configuration the program sees.
        Fijar(CM.InvokeMember("OpenMappedExeConfiguration", BindingFlags.InvokeMethod Or BindingFlags.Public Or BindingFlags.Static, Nothing, Nothing,
                              {Mapa, [Enum].ToObject(CM.Assembly.GetType("System.Configuration.ConfigurationUserLevel"), 0)}))
    End Sub

    ''' <summary>
    ''' Replaces the configuration object held in the private "cfg" field; Dispose passes Nothing to
    ''' drop the mapped copy.
    ''' </summary>
    Private Sub Fijar(Configuracion As Object)
        Sistema.GetType().GetField("cfg", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(Sistema, Configuracion)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The configuration is reset before the server is killed, so later reads no longer go to
        ' the mapped copy; Kill and the five-second wait are wrapped so an already exited process
        ' raises nothing.
        Fijar(Nothing)
        Try : Servidor.Kill() : Servidor.WaitForExit(5000) : Catch : End Try
    End Sub
End Class

''' <summary>
''' Each test gets a fresh instance of this class, and both fixtures are shared by all tests of the
''' class, so the constructor's setup runs before every test against the same company and server.
''' </summary>
Public Class FacturaElectronica
    Implements IClassFixture(Of Empresa), IClassFixture(Of ServidorAfip)
    Private ReadOnly Emp As Empresa

    ''' <summary>The company as it stands for electronic invoices: CUIT, RECE on, point of sale 0001 'RECE', certificate and key.</summary>
    Sub New(e As Empresa, s As ServidorAfip)
        Emp = e
        ' The company is bound first; each following statement writes into its database.
        Emp.Vincular("001-Su empresa ")
        ' RECE=1 turns electronic invoicing on, and WSConsultaPadron=1 enables the CUIT lookup
        ' used by the V32 tests.
        Emp.Valor("Update FEmpres set cuit='20-33333333-4', RECE=1, WSConsultaPadron=1")
        Emp.Valor("Update VPVtas set detalle='RECE' where codigo='0001'")
        ' "Insert or ignore" keeps points of sale that already exist, so this runs again before
        ' each test without failing; point 0001 is for tipo 019, and 0002 to 0004 are for tipo
        ' 001.
        Emp.Valor("Insert or ignore into VPVtas (codigo, tipocomp, sucursal, detalle, imputacion, usa) values ('0001','019','','RECE','01',1), ('0002','001','','RECE','01',1), ('0003','001','','RECE','01',1), ('0004','001','','RECE','01',1)")
        ' This customer's CUIT is the one every sale below uses and the one the V32 lookup asks
        ' for.
        Emp.Valor("Insert or ignore into VCuit (cuit, proveedor, tipo_prove, lista, vende, recargo, PercIB, domicilio, ciudad, email, telefonos, contacto, cmemo) values ('20-22222222-3','EMPRESA PRUEBA SA','RI','01','01',0,0,'AV SIEMPRE VIVA 742','ROSARIO','','','','')")
        ' Electronic requests need the company's certificate and key.
        Emp.Certificado()
    End Sub

    ''' <summary>A sale of one line at 21% in this month, written as the sales form saves it.</summary>
    Private Sub Venta(Tipo As String, Numero As String, Neto As Double, Optional Dia As Date = Nothing)
        ' An omitted optional Date is Date.MinValue, which equals Nothing, so a sale with no day
        ' given is dated today.
        If Dia = Nothing Then Dia = Today
        ' subdiario is always the current month as yyyyMM, even when Dia falls in another month;
        ' for tipo 019 no VAT applies, so bruto equals neto, while for other types neto 1000 gives
        ' iva_ri 210 and bruto 1210.
        Emp.Valor("Insert into VVentas (subdiario, dia, tipo_compr, numero, cuit, proveedor, neto, iva_ri, iva_perc, ib_perc, gcia_perc, otros_perc, bruto, imputacion, sucursal, vende, cuotas, gracia, lapso, moneda) " &
                  "values (@p0, @p1, @p2, @p3, '20-22222222-3', 'EMPRESA PRUEBA SA', @p4, @p5, 0, 0, 0, 0, @p6, '01', '01', '01', 1, 0, 0, 0)",
                  CInt(Today.ToString("yyyyMM")), Dia.ToString("yyyy-MM-dd"), Tipo, Numero, Neto, If(Tipo = "019", 0, Neto * 0.21), If(Tipo = "019", Neto, Neto * 1.21))
        ' One detail line whose unit price and amount equal the sale's neto, with VAT rate 0 for
        ' tipo 019 and 21 otherwise, matching the header written just before.
        Emp.Valor("Insert into VDetall (tipo_compr, numero, orden, cantidad, codigo, detalle, unitario, importe, iva, depósito) values (@p0, @p1, 1, 1, '', 'Servicio', @p2, @p2, @p3, '01')",
                  Tipo, Numero, Neto, If(Tipo = "019", 0, 21))
    End Sub

    ''' <summary>Logs in; the web-service buttons are for licensed copies (Liberado), so the test begins behind the licence check.</summary>
    Private Function Entrar() As Form
        Dim P = Ingresar()
        ' The licence check runs after login, because the buttons it unlocks belong to the main
        ' form that login opens.
        Licenciada()
        Return P
    End Function

    ''' <summary>Opens the sales register (Registro de ventas), selects the rows of these numbers and presses "Autoriza el comprobante electrónico en AFIP".</summary>
    Private Function Autorizar(ParamArray Numeros() As String) As DataGridView
        Pulsar(Menu(Entrar(), "TSBIvaV"))
        Dim F = Forma("ZIvaventas"), DGV = Ctl(Of DataGridView)(F, "DGV")
        ' Rows are picked only once the loading picture is hidden and the grid holds rows; picking
        ' earlier could select from a grid that is still empty.
        Esperar(Function() Not Ctl(Of Control)(F, "PicLoading").Visible AndAlso DGV.Rows.Count > 0)
        ' Clearing first leaves only the requested numbers selected, since the authorise button
        ' acts on the selection.
        DGV.ClearSelection()
        For Each Fila As DataGridViewRow In DGV.Rows
            If Numeros.Contains(CStr(Fila.Cells("DGVNumero").Value)) Then Fila.Cells("DGVNumero").Selected = True
        Next
        ' Answers to the dialogs this raises must be queued with Responder before Autorizar is
        ' called, as every caller does.
        Pulsar(Menu(F, "_Tlb_AfipFact"))
        ' The grid is returned so callers can check that it shows the CAE after authorisation.
        Return DGV
    End Function

    Private Function Cae(Tipo As String, Numero As String) As String
        ' Convert.ToString gives "" for a null cae, so an unauthorised voucher reads as an empty
        ' string, as V14_RechazosMuestranElMotivo relies on.
        Return Convert.ToString(Emp.Valor("Select cae from VVentas where tipo_compr=@p0 and numero=@p1", Tipo, Numero))
    End Function

    <Fact>
    Sub V14_AutorizaLosComprobantesElegidos()
        Venta("001", "0002-00000001", 1000)
        Venta("001", "0002-00000002", 500)
        UI(Sub()
               ' Queued before the request because the result message is shown while Autorizar is
               ' still running.
               Responder(DialogResult.OK)
               Dim DGV = Autorizar("0002-00000001", "0002-00000002")
               Assert.Matches("^\d{14}$", Cae("001", "0002-00000001"))
               Assert.Matches("^\d{14}$", Cae("001", "0002-00000002"))
               ' Two vouchers in one request must get different CAEs.
               Assert.NotEqual(Cae("001", "0002-00000001"), Cae("001", "0002-00000002"))
               Assert.Equal(Today.AddDays(10), CDate(Emp.Valor("Select vtocae from VVentas where numero='0002-00000002'")))
               Assert.Equal(Cae("001", "0002-00000002"), DGV.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("DGVNumero").Value = "0002-00000002").Cells("DGVCAE").Value)
           End Sub)
    End Sub

    <Fact>
    Sub V32_ConsultaDelCuitLlenaElCliente()
        UI(Sub()
               Dim Datos As String = Nothing
               ' The handler runs when the customer form opens: it types the CUIT, asks the
               ' lookup, captures four fields joined by "|", and cancels so nothing is saved.
               Responder(Function(f) f.Name = "ZClientesaltas", Sub(f)
                                                                    Ctl(Of MaskedTextBox)(f, "MaskCuit").Text = "20-22222222-3"
                                                                    Boton(f, "CmAFIP").PerformClick()
                                                                    Datos = String.Join("|", {"TxNombre", "TxDomicilio", "TxLocalidad", "Combotipoprove"}.Select(Function(n) Ctl(Of Control)(f, n).Text))
                                                                    f.DialogResult = DialogResult.Cancel
                                                                End Sub)
               AltaDeCliente()
               Assert.Equal("EMPRESA PRUEBA SA|AV SIEMPRE VIVA 742|ROSARIO (2000) SANTA FE|RI- Responsable inscripto en Iva", Datos)
           End Sub)
    End Sub

    ''' <summary>V-32: the ATM button finds the customer on the last line of the padrón file ib.txt, which ends without a line feed.</summary>
    <Fact> Sub V32_PadronAtmEnLaUltimaLinea()
        Dim Ruta = Function(n As String) IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, n)
        ' mum.txt and ib.txt are written into the program's base directory, where the ATM button
        ' reads them.
        IO.File.WriteAllText(Ruta("mum.txt"), "30-11111111-1;" & vbLf)
        ' The looked-up CUIT sits on the last line with no trailing line feed, which is the case
        ' this test covers.
        IO.File.WriteAllText(Ruta("ib.txt"), "30-11111111-1;IB;XX;12345678901;B;N" & vbLf & "20-22222222-3;IB;XX;12345678901;A;S")
        ' RetIIBB.mdb is copied from the external database's folder next to the text files,
        ' overwriting any earlier copy.
        IO.File.Copy(IO.Path.Combine(IO.Path.GetDirectoryName(Emp.Externa), "RetIIBB.mdb"), Ruta("RetIIBB.mdb"), True)
        Try
            UI(Sub()
                   Responder(Function(f) f.Name = "ZClientesaltas", Sub(f)
                                                                        Ctl(Of MaskedTextBox)(f, "MaskCuit").Text = "20-22222222-3"
                                                                        ' Queued inside the handler so the OK answers the
                                                                        ' message the ATM button shows while the customer
                                                                        ' form is still open.
                                                                        Responder(DialogResult.OK)
                                                                        Boton(f, "CmATM").PerformClick()
                                                                        f.DialogResult = DialogResult.Cancel
                                                                    End Sub)
                   AltaDeCliente()
                   Assert.Contains("Inscripción: Contribuyente local" & vbCrLf & "Riesgo fiscal: Si", Mensajes.Last())
               End Sub)
        Finally
            ' The files are removed even on failure, so later tests do not find them in the base
            ' directory.
            For Each n In {"mum.txt", "ib.txt", "RetIIBB.mdb"} : IO.File.Delete(Ruta(n)) : Next
        End Try
    End Sub

    ''' <summary>Logs in and presses "Alta" in the customers list (Ventas > Configuración > Clientes).</summary>
    Private Sub AltaDeCliente()
        ' Customers list via Ventas, Configuración, Clientes; the handler for ZClientesaltas must
        ' be queued before this call.
        Pulsar(Item(Entrar(), "ModVentas", "ConfVentas", "DatosClientes"))
        Pulsar(Menu(Forma("ZClientes"), "_Tlb_A"))
    End Sub

    <Fact>
    Sub V07_RegistraYSolicitaCAE()
        UI(Sub()
               Dim P As Object = Entrar()
               ' The sales form's handler fills the header and one 1000 line, returns to the first
               ' tab and presses RegistraE, which saves the sale and asks for the CAE.
               Responder(Function(f) f.Name = "ZVentascarga", Sub(F)
                                                                  Ventas.Cabecera(F) : Ventas.Linea(F, 1000)
                                                                  Campo(Of Object)(F, "SSTab1").SelectedIndex = 0
                                                                  Campo(Of Button)(F, "RegistraE").PerformClick()
                                                              End Sub)
               Responder(DialogResult.OK)   ' the customer's registration record, shown when its due date is not kept
               Responder(DialogResult.OK)   ' the result of the request
               ' Responses are consumed in the order the program shows its messages, so both OK
               ' answers are queued before the sales form opens.
               Pulsar(Menu(P, "TSBVentasCarga"))
               Assert.Matches("^\d{14}$", Cae("001", "0001-00000001"))
               ' The last message shown carries the CAE after "CAE--> ", and it must match the one
               ' stored.
               Assert.Contains("CAE--> " & Cae("001", "0001-00000001"), Mensajes.Last())
           End Sub)
    End Sub

    ''' <summary>V-07: an export invoice (Factura E 0003) to a customer with no address gets its CAE once the address asked for is given.</summary>
    <Fact>
    Sub V07_ExportacionAClienteSinDomicilio()
        ' Point of sale 0003 for tipo 019, added only if it is missing.
        Emp.Valor("Insert or ignore into VPVtas (codigo, tipocomp, sucursal, detalle, imputacion, usa) values ('0003','019','','RECE','01',1)")
        ' Customer of type EX with an empty address and city, which makes the program ask for them
        ' before requesting the CAE.
        Emp.Valor("Insert or ignore into VCuit (cuit, proveedor, tipo_prove, lista, vende, recargo, PercIB, domicilio, ciudad, email, telefonos, contacto, cmemo) values ('30-55555555-1','IMPORTADORA DEL SUR','EX','01','01',0,0,'','','','','','')")
        UI(Sub()
               Dim P As Object = Entrar()
               Responder(Function(f) f.Name = "ZVentascarga", Sub(F)
                                                                  Ventas.Cabecera(F, Tipo:="019", Punto:="0003", Cliente:="30-55555555-1") : Ventas.Linea(F, 1000, 250)
                                                                  Campo(Of Object)(F, "SSTab1").SelectedIndex = 0
                                                                  Campo(Of Button)(F, "RegistraE").PerformClick()
                                                              End Sub)
               ' The export data form opens before the customer form, so its handler is queued
               ' first.
               DatosDeExportacion()
               Responder(Function(f) f.Name = "ZClientesaltas", Sub(f)
                                                                    Campo(Of TextBox)(f, "TxDomicilio").Text = "Rua Augusta 1500"
                                                                    Campo(Of TextBox)(f, "TxLocalidad").Text = "Sao Paulo"
                                                                    ' Acepta saves the address, after which the request
                                                                    ' goes on and the invoice gets its CAE.
                                                                    Campo(Of Button)(f, "Acepta").PerformClick()
                                                                End Sub)
               Pulsar(Menu(P, "TSBVentasCarga"))
               Assert.Matches("^\d{14}$", Cae("019", "0003-00000001"))
           End Sub)
    End Sub

    <Fact> Sub V32_CuitDesconocidoMuestraElMotivo()
        UI(Sub()
               Responder(Function(f) f.Name = "ZClientesaltas", Sub(f)
                                                                    Ctl(Of MaskedTextBox)(f, "MaskCuit").Text = "20-11111111-2"
                                                                    Boton(f, "CmAFIP").PerformClick()
                                                                    f.DialogResult = DialogResult.Cancel
                                                                End Sub)
               ' Answers the message that carries the refusal, which the assertion then reads from
               ' Mensajes.
               Responder(DialogResult.OK)
               AltaDeCliente()
               Assert.Contains("No existe persona con ese Id", Mensajes.Last())
           End Sub)
    End Sub

    <Fact> Sub V14_YaAutorizadoSeRecuperaDelServicio()
        ' The answer was lost (no CAE kept): authorising it again finds it at the service instead of asking for a new one.
        Venta("001", "0004-00000001", 300)
        UI(Sub()
               Responder(DialogResult.OK)
               Autorizar("0004-00000001")
               Dim Primero = Cae("001", "0004-00000001")
               ' Clearing cae and vtocae leaves the voucher looking unanswered while the server
               ' still holds its authorisation.
               Emp.Valor("Update VVentas set cae=null, vtocae=null where numero='0004-00000001'")
               Responder(DialogResult.OK)
               Autorizar("0004-00000001")
               ' The second run reports "Autorizado previamente." and stores the same CAE again
               ' instead of a new one.
               Assert.Contains("Autorizado previamente.", Mensajes.Last())
               Assert.Equal(Primero, Cae("001", "0004-00000001"))
           End Sub)
    End Sub

    <Fact> Sub V14_RechazosMuestranElMotivo()
        ' Thirty days back falls outside the ten-day range the service accepts, so the service
        ' refuses it.
        Venta("001", "0003-00000001", 100, Today.AddDays(-30))   ' refused by the service: date out of range
        ' Number 5 with nothing authorised on point 0003 is not the next number, so the program
        ' refuses it before sending, as the message "Último autorizado=0, solicitado=5" shows.
        Venta("001", "0003-00000005", 100)                       ' refused before sending: not the next number
        UI(Sub()
               Responder(DialogResult.OK)
               Autorizar("0003-00000001", "0003-00000005")
               Assert.Contains("no puede diferir en mas de 10 dias", Mensajes.Last())
               Assert.Contains("Último autorizado=0, solicitado=5", Mensajes.Last())
               ' Both CAEs read as "", so their concatenation is empty only if neither voucher was
               ' authorised.
               Assert.Equal("", Cae("001", "0003-00000001") & Cae("001", "0003-00000005"))
           End Sub)
    End Sub

    ''' <summary>Answers the export invoice's additional data: destination Brasil and its CUIT, Unidad left as it comes.</summary>
    Private Shared Sub DatosDeExportacion()
        ' Shared because it only queues a response; callers queue it before the action that opens
        ' the export data form.
        Responder(Function(f) f.Name = "ZDatosAdicionalesFE", Sub(f)
                                                                  Campo(Of ComboBox)(f, "CbPaísDestino").Text = "203- Brasil"
                                                                  Campo(Of ComboBox)(f, "CbCUITDestino").Text = "50000000016 Brasil - Persona Jurídica"
                                                                  Campo(Of Button)(f, "Acepta").PerformClick()
                                                              End Sub)
    End Sub

    <Fact> Sub V14_FacturaDeExportacion()
        ' An export sale: tipo 019 on point 0001, with no VAT.
        Venta("019", "0001-00000001", 2000)
        UI(Sub()
               ' The export data form opens during authorisation, before the result message, so it
               ' is queued first.
               DatosDeExportacion()
               Responder(DialogResult.OK)
               Autorizar("0001-00000001")
               Assert.Matches("^\d{14}$", Cae("019", "0001-00000001"))
           End Sub)
    End Sub

    <Fact>
    Sub V18_EmisionMasivaAutorizaAlEmitir()
        ' A recurring-billing line for cycle 1 on point 0005: neto 1000, VAT 210, bruto 1210,
        ' matching the detail line below.
        Emp.Valor("Insert into VMasiva (cuit, proveedor, tipo_compr, numero, imputacion, sucursal, vende, neto, iva_ri, iva_perc, ib_perc, gcia_perc, otros_perc, bruto, cuotas, gracia, lapso, moneda, ciclo) " &
                  "values ('20-22222222-3', 'EMPRESA PRUEBA SA', '001', '0005', '01', '01', '01', 1000, 210, 0, 0, 0, 0, 1210, 1, 0, 0, 0, 1)")
        Emp.Valor("Insert into VMasivaDet (cuit, tipo_compr, ciclo, orden, cantidad, codigo, detalle, unitario, importe, iva, depósito) values ('20-22222222-3', '001', 1, 1, 1, '', 'Abono -PERACT-', 1000, 1000, 21, '01')")
        ' Point 0005 is added with tipo 001, so the issued invoice is numbered 0005-00000001.
        Emp.Valor("Insert or ignore into VPVtas (codigo, tipocomp, sucursal, detalle, imputacion, usa) values ('0005','001','','RECE','01',1)")
        UI(Sub()
               Dim P As Object = Entrar()
               Responder(Function(f) f.Name = "ZVentasmasivasemision", Sub(f)
                                                                            ' The first option of the issue dialog is chosen
                                                                            ' before Acepta; the queued OK then answers the
                                                                            ' result message.
                                                                            Ctl(Of RadioButton)(f, "RadioButton1").Checked = True
                                                                            Boton(f, "Acepta").PerformClick()
                                                                        End Sub)
               Responder(DialogResult.OK)
               ' The main form is late-bound, so its Menumasiva item is reached by name.
               Pulsar(P.Menumasiva)
               Pulsar(Menu(Forma("ZVentasmasivas"), "_Tlb_Emite"))
               Assert.Matches("^\d{14}$", Cae("001", "0005-00000001"))
               Assert.Contains("CAE--> " & Cae("001", "0005-00000001"), Mensajes.Last())
           End Sub)
    End Sub
End Class
