' The main window's own jobs (jobs.md Y, I-05, E-03): purge of history, backup on exit, notices, appearance, lock,
' remote assistance, the chart and the status-bar panels. A company with a password of its own, so the login is asked.
' Y-13 (help) is not tested: Mono's Help.ShowHelp(control, file, navigator, topic) is a stub that does nothing, and no
' .chm ships with the program (the updater downloads it), so there is nothing a test could see.
Public Class Sistema
    Implements IClassFixture(Of Empresa)
    Private ReadOnly Emp As Empresa

    Sub New(e As Empresa)
        Emp = e
        Emp.Valor("Update FEmpres set nombre='Mi empresa'")
        Emp.Vincular("001-Mi empresa") ' also clears the saved appearance
        EmpresaConNombre.ClaveDelAdministrador(Emp, "secreta")
    End Sub

    Private Shared Function Entrar() As Form
        Responder(Function(f) f.Name = "Introducción", Sub(f) Clave(f, "secreta"))
        Return Ingresar()
    End Function

    Private Shared Sub Clave(f As Form, Texto As String)
        Ctl(Of TextBox)(f, "TextRango").Text = Texto
        Boton(f, "cmdOK").PerformClick()
    End Sub

    ''' <summary>A menu item at any depth of the main menu or the status bar.</summary>
    Private Shared Function Item(P As Form, Nombre As String) As ToolStripItem
        Dim Busca As Func(Of ToolStripItemCollection, ToolStripItem) = Nothing
        Busca = Function(Items) Items.Cast(Of ToolStripItem).Select(Function(i) If(i.Name = Nombre, i, If(TypeOf i Is ToolStripDropDownItem, Busca(DirectCast(i, ToolStripDropDownItem).DropDownItems), Nothing))).FirstOrDefault(Function(i) i IsNot Nothing)
        Return If(Busca(Ctl(Of ToolStrip)(P, "MainMenu1_AE").Items), Busca(Ctl(Of ToolStrip)(P, "StatusBar1_AE").Items))
    End Function

    ''' <summary>The InputBox titled Titulo gets Texto and OK.</summary>
    Private Shared Sub Escribir(Titulo As String, Texto As String)
        Responder(Function(f) f.Text = Titulo AndAlso f.Controls.OfType(Of TextBox).Any(),
                  Sub(f)
                      f.Controls.OfType(Of TextBox).First().Text = Texto
                      f.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                  End Sub)
    End Sub

    ''' <summary>Y-08: the purge up to 01/2024 deletes the bank's older movements and carries their balance as one entry
    ''' the day before the cut-off; the later one stays, and so do an older unpaid purchase and sale. The box takes the user's
    ''' password (no supervisor CUIT set, the program's own rule); a wrong code purges nothing.</summary>
    <Fact> Sub Y08_EliminaHistoricosConSaldoDeArrastre()
        Emp.Valor("Insert into FIngegr (dia, modulo, detalle, zona, imputacion, ingreso) values ('2023-05-10', 'Rg0001', 'Vieja', 4, '20', 1000), ('2023-06-10', 'Rg0002', 'Vieja2', 4, '20', 500), ('2024-02-10', 'Rg0003', 'Nueva', 4, '20', 300)")
        Emp.Valor("Insert into CCompras (subdiario, dia, cuit, proveedor, tipo_compr, numero, bruto) values (202305, '2023-05-10', '20-22222222-3', 'IMPAGA SA', '001', '0001-00000001', 121)")
        Emp.Valor("Insert into VVentas (subdiario, dia, cuit, proveedor, tipo_compr, numero, bruto) values (202305, '2023-05-10', '20-22222222-3', 'IMPAGA SA', '001', '0001-00000001', 242)")
        UI(Sub()
               Dim P = Entrar()
               Escribir("Eliminar datos históricos", "otra")
               Pulsar(Item(P, "MeliminaDatos"))
               Assert.Contains(Mensajes, Function(m) m.EndsWith(": Clave incorrecta."))
               Assert.Equal(3L, Emp.Valor("Select count(*) from FIngegr"))
               Escribir("Eliminar datos históricos", "secreta")
               Escribir("Eliminar datos históricos", "01/2024")
               Responder(DialogResult.OK)
               Pulsar(Item(P, "MeliminaDatos"))
               Assert.True(P.Enabled)
           End Sub)
        Assert.Equal(0L, Emp.Valor("Select count(*) from FIngegr where detalle like 'Vieja%'"))
        Assert.Equal(1L, Emp.Valor("Select count(*) from FIngegr where detalle='Nueva'"))
        Assert.Equal(2L, Emp.Valor("Select (Select count(*) from CCompras) + (Select count(*) from VVentas)")) ' unpaid: kept
        Assert.Equal(1500.0, Emp.Valor("Select ingreso from FIngegr where detalle='Eliminación datos históricos' and imputacion='20' and zona=4 and date(dia)='2023-12-31'"))
        Assert.Equal(0L, Emp.Valor("Select count(*) from FIngegr where imputacion='49'")) ' the main cash's difference offsets the bank's
        Assert.True(IO.File.Exists(IO.Path.Combine(Emp.Carpeta, "Reorganización al " & Today.ToString("dd-MM-yyyy") & ".mdb")))
    End Sub

    ''' <summary>Y-08: the purge up to 01/2020 of a sale collected in full before it turns its line (2 of P1) into the opening
    ''' stock and deletes the line (the marked lines stayed, to be counted again by the next purge). It keeps an advance paid to
    ''' a supplier and one received from a customer before it, neither applied yet (the sum of their applications is Null), and
    ''' goes on to its end; it deletes a customer's cheque received and passed on (baja) before it, and keeps one still in the
    ''' portfolio (no baja).</summary>
    <Fact> Sub Y08_VentaSaldadaPasaAlStockInicial()
        Emp.Valor("Insert into VVentas (subdiario, dia, cuit, proveedor, tipo_compr, numero, bruto) values (201905, '2019-05-10', '20-22222222-3', 'PAGA SA', '001', '0001-00000009', 242)")
        Emp.Valor("Insert into VCobros (dia, cuit, proveedor, tipo_compr, numero, pagos, fecha_pago, iva, gcias, ibrutos, sijp, imputac) values ('2019-05-10', '20-22222222-3', 'PAGA SA', '001', '0001-00000009', 242, '2019-05-20', 0, 0, 0, 0, '10')")
        Emp.Valor("Insert into VDetall (tipo_compr, numero, orden, cantidad, codigo) values ('001', '0001-00000009', 1, 2, 'P1')")
        Emp.Valor("Insert into CPagos (dia, cuit, proveedor, tipo_compr, numero, pagos, fecha_pago, iva, gcias, ibrutos, sijp, imputac) values ('2019-03-01', '20-22222222-3', 'ANTICIPADO SA', '', 'Anticipo    1', 500, '2019-03-01', 0, 0, 0, 0, '10')")
        Emp.Valor("Insert into VCobros (dia, cuit, proveedor, tipo_compr, numero, pagos, fecha_pago, iva, gcias, ibrutos, sijp, imputac) values ('2019-03-01', '20-22222222-3', 'ANTICIPA SA', '', 'Anticipo    1', 400, '2019-03-01', 0, 0, 0, 0, '10')")
        Emp.Valor("Insert into VValore (dia, modulo, valor, detalle, ingreso, imputacion, baja) values ('2019-02-01', 'Rc0001', 1, 'Cheque entregado', 300, '30', '2019-04-01'), ('2019-02-05', 'Rc0002', 2, 'Cheque en cartera', 200, '30', Null)")
        UI(Sub()
               Dim P = Entrar()
               Escribir("Eliminar datos históricos", "secreta")
               Escribir("Eliminar datos históricos", "01/2020")
               Responder(DialogResult.OK)
               Pulsar(Item(P, "MeliminaDatos"))
               Assert.True(P.Enabled)
           End Sub)
        Emp.Valor("Delete from FIngegr where dia<'2020-01-01'") ' the cash's carried difference, which Y08 does not count
        Assert.Equal(-2.0, Emp.Valor("Select cantidad from SStock where numero='Elim-historic' and codigo='P1'"))
        Assert.Equal(0L, Emp.Valor("Select count(*) from VDetall where codigo='P1'"))
        Assert.Equal(2L, Emp.Valor("Select (Select count(*) from CPagos where numero='Anticipo    1') + (Select count(*) from VCobros where numero='Anticipo    1')"))
        Assert.Equal(0L, Emp.Valor("Select count(*) from VValore where detalle='Cheque entregado'"))
        Assert.Equal(1L, Emp.Valor("Select count(*) from VValore where detalle='Cheque en cartera'"))
        Emp.Valor("Delete from CPagos where numero='Anticipo    1'") : Emp.Valor("Delete from VCobros where numero='Anticipo    1'") : Emp.Valor("Delete from VValore") ' not left for the period closing's checks (P01)
    End Sub

    ''' <summary>Y-09: Salir saves the active period (moved one month ahead) and, the newer backup being 7 days old,
    ''' copies the database over the older one; the next start opens on the saved period.</summary>
    <Fact> Sub Y09_CopiaDeSeguridadAlSalir()
        Dim B0 = IO.Path.Combine(Emp.Carpeta, "Backup0.mdb"), B1 = IO.Path.Combine(Emp.Carpeta, "Backup1.mdb")
        IO.File.WriteAllText(B0, "vieja") : IO.File.SetLastWriteTime(B0, Now.AddDays(-10))
        IO.File.WriteAllText(B1, "menos vieja") : IO.File.SetLastWriteTime(B1, Now.AddDays(-7))
        Dim Periodo As Integer
        UI(Sub()
               Dim P = Entrar()
               Pulsar(Menu(P, "TsButtonMas"))
               Periodo = Glob("Controli")
               Pulsar(Item(P, "Salir"))
               Assert.True(P.IsDisposed)
           End Sub)
        Assert.Equal(CLng(Periodo), Emp.Valor("Select mesactivo from FEmpres"))
        Assert.Equal(IO.File.ReadAllBytes(Emp.Externa), IO.File.ReadAllBytes(B0))
        Assert.Equal("menos vieja", IO.File.ReadAllText(B1))
        Assert.Equal(Periodo, UI(Function()
                                     Entrar()
                                     Return CInt(Glob("Controli"))
                                 End Function))
    End Sub

    ''' <summary>Y-12: two statements typed on two lines of the command window, opened with the user's password (no
    ''' supervisor's CUIT set), are both run (Mono's box ends a typed line with vbLf alone: one statement, a syntax error).</summary>
    <Fact> Sub Y12_UnaSentenciaPorLinea()
        UI(Sub()
               Dim P = Entrar()
               Responder(DialogResult.OK)
               Responder(Function(f) f.Name = "TareasSelect",
                         Sub(f)
                             Ctl(Of TextBox)(f, "TextRango").Text = "secreta"
                             Dim T = Ctl(Of TextBox)(f, "Text1")
                             T.AppendText("UPDATE FEmpres SET direccion='Calle 1'")
                             GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(T, {Message.Create(T.Handle, &H102, New IntPtr(13), IntPtr.Zero)}) ' Enter typed
                             T.AppendText("UPDATE FEmpres SET telefonos='555'")
                             Boton(f, "Registra").PerformClick()
                             f.Close()
                         End Sub)
               Pulsar(Item(P, "MenuCommando"))
           End Sub)
        Assert.Equal("Calle 1|555", Emp.Valor("Select direccion || '|' || telefonos from FEmpres"))
    End Sub

    ''' <summary>Y-14: with nothing to announce (fresh licence; the free version checks no due vouchers, though the point of
    ''' sale's is overdue) the notice button stays empty and hidden.</summary>
    <Fact> Sub Y14_Avisos()
        Emp.Valor("Update VPVtas set vto='2020-01-31' where codigo='0001' and tipocomp='001'")
        UI(Sub()
               Dim Aviso = Menu(Entrar(), "TlbAtención")
               Assert.Equal("", CStr(Aviso.Tag))
               Assert.False(Aviso.Available)
           End Sub)
    End Sub

    ''' <summary>Y-15: zoom 120 %, dark background and translucency are applied, saved, and applied again at the next start.</summary>
    <Fact> Sub Y15_AparienciaSeGuardaYSeAplicaAlReiniciar()
        UI(Sub()
               Dim P = Entrar()
               Pulsar(Item(P, "Tsm120"))
               Pulsar(Item(P, "TsmOscuro"))
               Pulsar(Item(P, "TsmTranslúcido"))
               Assert.Equal(0.97, P.Opacity, 2)
               P = Entrar()
               Assert.Equal("120%", Item(P, "TsmZoom").Text)
               Assert.Equal("Dark", Item(P, "TsmFondo").Text)
               Assert.Equal("Translúcido", Item(P, "TsmTransp").Text)
               Assert.Equal(0.97, P.Opacity, 2)
               Assert.Equal(3, CInt(Glob("LetraGrande")))
           End Sub)
    End Sub

    ''' <summary>Y-15: at 130 % the main window stays within the size a window may take, as .NET keeps it (Mono's ran past the
    ''' screen, with the zoom's own drop-down).</summary>
    <Fact> Sub Y15_ZoomDentroDeLaPantalla()
        UI(Sub()
               Dim P = Entrar()
               Pulsar(Item(P, "Tsm130"))
               Assert.InRange(P.Width, 1, SystemInformation.MaxWindowTrackSize.Width)
               Pulsar(Item(P, "Tsm100"))
           End Sub)
    End Sub

    ''' <summary>Y-16: locking asks the login again; its password unlocks.</summary>
    <Fact> Sub Y16_BloqueoPideLaClave()
        UI(Sub()
               Dim P = Entrar()
               Responder(Function(f) f.Name = "Introducción", Sub(f) Clave(f, "secreta"))
               Pulsar(Item(P, "MBloqueo"))
               Assert.Contains(Mensajes, Function(m) m.EndsWith(": Introducción"))
               Assert.Equal("EC-Gestión - 001- Mi empresa", P.Text)
           End Sub)
    End Sub

    ''' <summary>P-04's status bar: the program panel opens "Acerca de", the period panel the active-period window, the
    ''' company panel the company data.</summary>
    <Fact> Sub PanelesDeLaBarraDeEstado()
        UI(Sub()
               Dim P = Entrar()
               Responder(DialogResult.OK)
               Pulsar(Menu(P, "_StatusBar1_Panel2"))
               Assert.Contains(Mensajes, Function(m) m.StartsWith("Acerca de EC-Gestión: Sistema EC-Gestión"))
               Assert.StartsWith("Período activo: ", Menu(P, "_StatusBar1_Panel3").Text)
               Pulsar(Menu(P, "_StatusBar1_Panel3"))
               Assert.True(Forma("Mesactivo").Visible)
               Forma("Mesactivo").Close()
               Dim Abierta As Boolean
               Responder(Function(f) f.Name = "Datosempresa",
                         Sub(f)
                             Abierta = f.Visible
                             f.DialogResult = DialogResult.Cancel
                         End Sub)
               Responder(DialogResult.Yes)
               Pulsar(Menu(P, "_StatusBar1_Panel4"))
               Assert.True(Abierta)
           End Sub)
    End Sub

    ''' <summary>P-01: after a preview (Novedades' Visualiza), closed with its window, Exportar y cerrar goes on to its
    ''' closing question: the print leaves no window counted as open.</summary>
    <Fact> Sub P01_ExportarTrasUnaVistaPreliminar()
        UI(Sub()
               Dim P = Entrar()
               Pulsar(Item(P, "MenuNov"))
               Responder(Function(f) TypeOf f Is PrintPreviewDialog,
                         Sub(f)
                             DirectCast(f, PrintPreviewDialog).PrintPreviewControl.Refresh() ' the page is drawn as it is shown
                             f.Close()
                         End Sub)
               Boton(Forma("SueldosNovedades"), "Command4").PerformClick()
               Forma("SueldosNovedades").Close()
               Pulsar(Menu(P, "_StatusBar1_Panel3"))
               Responder(DialogResult.No)
               Boton(Forma("Mesactivo"), "CmExp").PerformClick()
               Assert.Contains(Mensajes, Function(m) m.Contains("'cierre total'"))
           End Sub)
    End Sub

    ''' <summary>P-04: the period moves on while the supplier's statement is open on all periods with no row (no current cell).</summary>
    <Fact> Sub P04_CambioDePeriodoConResumenVacio()
        UI(Sub()
               Dim P = Entrar()
               Pulsar(Menu(P, "TSBRP"))
               Assert.Null(Ctl(Of DataGridView)(Forma("Resumenproveedor"), "DGVResC").CurrentCell)
               Dim Antes = CInt(Glob("Controli"))
               Pulsar(Menu(P, "TsButtonMas"))
               Assert.NotEqual(Antes, CInt(Glob("Controli")))
           End Sub)
    End Sub

    ''' <summary>A dialog centred on the short main window (Posición de IVA) opens where the program places it, below the
    ''' main window's bars inside the screen; neither opening nor closing it moves the main window.</summary>
    <Fact> Sub DialogoDentroDeLaPantalla()
        UI(Sub()
               Dim P = Entrar(), Antes = P.Location
               Pulsar(Item(P, "TsmPosiciónIVA"))
               Assert.InRange(Forma("PosicionIva").Top, 0, P.Bottom)
               Forma("PosicionIva").Close()
               Assert.Equal(Antes, P.Location)
           End Sub)
    End Sub

    ''' <summary>A report preview centred on a short dialog (the time sheets') opens inside the screen, as .NET keeps it.</summary>
    <Fact> Sub VistaPreliminarDentroDeLaPantalla()
        Dim Lugar As Rectangle
        UI(Sub()
               Dim P = Entrar()
               Responder(Function(f) f.Name = "PlanillaHoraria",
                         Sub(F)
                             Ctl(Of TextBox)(F, "Text1").Text = "3" : Ctl(Of TextBox)(F, "Text2").Text = "4"
                             Responder(Function(d) d.Name = "FrmReport",
                                       Sub(d)
                                           Lugar = d.Bounds
                                           d.Close()
                                       End Sub)
                             Boton(F, "_Imprimir_0").PerformClick()
                             F.Close()
                         End Sub)
               Pulsar(Item(P, "MenuFormNotas"))
           End Sub)
        Assert.True(Screen.PrimaryScreen.Bounds.Contains(Lugar), Lugar.ToString())
    End Sub

    ''' <summary>I-05 (MAsRem): with no SMPC.exe beside the program the remote assistance warns and opens the web tool
    ''' (through the desktop's opener, here a script on the PATH that notes what it was given).</summary>
    <Fact> Sub I05_AsistenciaRemota()
        Dim Abre = IO.Path.Combine(Emp.Carpeta, "xdg-open"), Nota = IO.Path.Combine(Emp.Carpeta, "abierto.txt")
        IO.File.WriteAllText(Abre, "#!/bin/sh" & vbLf & "echo ""$1"" > '" & Nota & "'" & vbLf)
        Process.Start("chmod", "+x """ & Abre & """").WaitForExit()
        Dim Camino = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", Emp.Carpeta & ":" & Camino)
        Try
            UI(Sub()
                   Dim P = Entrar()
                   Responder(DialogResult.OK)
                   Responder(Function(f) f.Name = "Asistencia",
                             Sub(f) ' closed once its warning (shown from its Shown) is answered
                                 Dim T As New Timer With {.Interval = 200}
                                 AddHandler T.Tick, Sub()
                                                        If Application.OpenForms.Cast(Of Form).Any(Function(x) x.GetType().Name = "MessageBoxForm") Then Return
                                                        T.Dispose()
                                                        Boton(f, "Command3").PerformClick()
                                                    End Sub
                                 T.Start()
                             End Sub)
                   Pulsar(Item(P, "MAsRem"))
                   Assert.Contains(Mensajes, Function(m) m.Contains("Debe actualizar su sistema para utilizar esta función."))
               End Sub)
            Esperar(Function() IO.File.Exists(Nota))
        Finally
            Environment.SetEnvironmentVariable("PATH", Camino)
        End Try
        Assert.StartsWith("https://showmypc.com/", IO.File.ReadAllText(Nota))
    End Sub

    ''' <summary>E-03: the chart sums net sales and purchases of the active period, credit notes subtracting.</summary>
    <Fact> Sub E03_GraficoVentasYCompras()
        UI(Sub()
               Dim P = Entrar()
               Dim Per = CInt(Glob("Controli")), Dia = CDate(Glob("Controld")).ToString("yyyy-MM-dd")
               Emp.Valor("Insert into VVentas (subdiario, dia, tipo_compr, numero, neto) values (@p0, @p1, '001', '0001-00000901', 1000), (@p0, @p1, '003', '0001-00000902', 200)", Per, Dia)
               Emp.Valor("Insert into CCompras (subdiario, dia, cuit, tipo_compr, numero, neto) values (@p0, @p1, '20-22222222-3', '001', '0001-00000901', 400)", Per, Dia)
               Pulsar(Menu(P, "TSBCalc"))
               Dim F = Forma("Obs")
               Dim Lista = Function(n As String) DirectCast(F.GetType().GetField(n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(F), List(Of Double))
               Assert.True(F.Visible)
               Assert.Equal(800.0, Lista("Ventas").Last())
               Assert.Equal(400.0, Lista("Compras").Last())
               Assert.Equal(12, Lista("Ventas").Count)
               F.Close()
           End Sub)
    End Sub
End Class
