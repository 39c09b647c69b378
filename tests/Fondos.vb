' Funds, banks and the period (jobs.md §4 F-01…F-14, §8 P-01…P-04), through the program's forms on the seeded
' company: '10- Caja' (main cash), '20- Banco' (bank), '30- Valores de terceros en cartera'; the period is this month.
' The home-banking login itself (F-09) is tested with the browser tests (NavegadorTests.vb); here, its refusal without a
' web profile.
Public Class Fondos
    Implements IClassFixture(Of Empresa)
    Private ReadOnly Emp As Empresa

    Sub New(e As Empresa)
        Emp = e
        Emp.Vincular("001-Su empresa ")
        For Each T In {"FIngegr", "FExtractos", "FPendientes", "VValore", "VCobros", "VVentas", "VDetall", "VCodigo where grupo='98'"} : Emp.Valor("Delete from " & T) : Next
        Emp.Valor("Update FEmpres set num_fo=0, subdiario=200012, CierreIVA=200012, mesactivo=null")
        Emp.Valor("Delete from FImpPag where codigo not in ('10', '20', '30')")
    End Sub

    ''' <summary>Opens the fund entries (TareasAsientos, toolbar TSBAsientos), presses Alta and types two lines in the
    ''' grid's new row as the user does: the account, then the detail of the debit line (the main cash's gets its own)
    ''' and the amount, one to the debit, one to the credit.</summary>
    Private Shared Function Lineas(P As Form, Debe As String, ImporteDebe As Double, Haber As String, ImporteHaber As Double, Detalle As String) As Form
        Pulsar(Menu(P, "TSBAsientos"))
        Dim F = Forma("TareasAsientos"), G = Ctl(Of DataGridView)(F, "DGV")
        Pulsar(Menu(F, "_Tlb_A"))
        For Each L In {New Object() {Debe, "DGVDebe", ImporteDebe}, New Object() {Haber, "DGVHaber", ImporteHaber}}
            Tipear(G, "DGVCuenta", G.NewRowIndex, L(0))
            If L(1) = "DGVDebe" Then Tipear(G, "DGVDetalle", G.CurrentCellAddress.Y, Detalle)
            Tipear(G, L(1), G.CurrentCellAddress.Y, L(2).ToString())
        Next
        Return F
    End Function

    ''' <summary>Opens the cash accounts (Caja, toolbar TSBCaja) on the main cash and waits for its account grid.</summary>
    Private Shared Function AbrirCaja(P As Form) As Form
        Pulsar(Menu(P, "TSBCaja"))
        Dim C = Forma("Caja")
        Esperar(Function() Not Ctl(Of Control)(C, "PicLoading").Visible)
        Return C
    End Function

    ''' <summary>The rows of a grid as "col1|col2|..." of these columns.</summary>
    Private Shared Function Filas(G As DataGridView, ParamArray Cols() As String) As String()
        Return Enumerable.Range(0, G.RowCount).Where(Function(i) Not G.Rows(i).IsNewRow).Select(Function(i) String.Join("|", Cols.Select(Function(c) CStr(G(c, i).FormattedValue)))).ToArray()
    End Function

    ''' <summary>F-02 and F-05: an entry saved shows in the cash account.</summary>
    <Fact> Sub F02_AsientoSeRegistraYSeVeEnCaja()
        UI(Sub()
               Dim P = Ingresar()
               Dim F = Lineas(P, "20- Banco", 150, "10- Caja", 150, "Depósito")
               Boton(F, "Registra").PerformClick()
               Assert.False(Ctl(Of Control)(F, "Frame2").Visible) ' back to browsing: registered
               ' the main cash keeps no lines of its own: the bank's debit is the entry
               Assert.Equal("Rg   1|20|4|150.0|Depósito", Emp.Valor("Select group_concat(modulo||'|'||imputacion||'|'||zona||'|'||ingreso||'|'||detalle) from FIngegr"))
               Assert.Equal(1L, Emp.Valor("Select num_fo from FEmpres"))
               Dim C = AbrirCaja(P)
               Assert.Contains("Rg   1|Depósito||150,00|-150,00", Filas(Ctl(Of DataGridView)(C, "DGVResC"), "DGVResCModulo", "DetalleC", "DGVResCDebe", "DGVResCHaber", "DGVResCSaldo"))
               Assert.Equal("150,00", Ctl(Of Control)(C, "LbT_1").Text)
           End Sub)
    End Sub

    ''' <summary>F-02: the entries window closes at rest, on an empty month and once an entry is registered (under Mono
    ''' its close validated every box: the disabled day box's rest text refused it, the empty entry number threw).</summary>
    <Fact> Sub F02_AsientosSeCierran()
        UI(Sub()
               Dim P = Ingresar()
               Pulsar(Menu(P, "TSBAsientos"))
               Dim F = Forma("TareasAsientos")
               F.Close()
               Assert.True(F.IsDisposed)
               F = Lineas(P, "20- Banco", 150, "10- Caja", 150, "Depósito")
               Boton(F, "Registra").PerformClick()
               F.Close()
               Assert.True(F.IsDisposed)
               Pulsar(Menu(P, "TSBAsientos"))
               F = Forma("TareasAsientos")
               F.Close()
               Assert.True(F.IsDisposed)
           End Sub)
    End Sub

    ''' <summary>An entry whose sides differ is refused: nothing is written and the form stays in edit mode.</summary>
    <Fact> Sub F02_AsientoQueNoCuadraNoSeRegistra()
        UI(Sub()
               Dim F = Lineas(Ingresar(), "20- Banco", 150, "10- Caja", 140, "Depósito")
               Assert.Equal("10,00", Ctl(Of Control)(F, "LbDif").Text)
               Boton(F, "Registra").PerformClick()
               Assert.True(Ctl(Of Control)(F, "Frame2").Visible)
               Assert.Equal(0L, Emp.Valor("Select count(*) from FIngegr"))
           End Sub)
    End Sub

    ''' <summary>F-02: the third of three typed lines, its row header clicked and Delete pressed, is dropped; Registra saves
    ''' the entry with the other two (under Mono the grid kept the line gone as its current one: Registra failed).</summary>
    <Fact> Sub F02_LineaBorrada()
        UI(Sub()
               Dim F = Lineas(Ingresar(), "20- Banco", 1500, "10- Caja", 1500, "Depósito"), G = Ctl(Of DataGridView)(F, "DGV")
               Tipear(G, "DGVCuenta", G.NewRowIndex, "20- Banco") : Tipear(G, "DGVDebe", G.CurrentCellAddress.Y, "300")
               Dim R = G.GetRowDisplayRectangle(2, False)
               For Each M In {"OnMouseDown", "OnMouseClick", "OnMouseUp"} ' a click on the third line's header
                   GetType(DataGridView).GetMethod(M, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(G, {New MouseEventArgs(MouseButtons.Left, 1, R.X + 5, R.Y + 5, 0)})
               Next
               Application.DoEvents() ' the row header's click, raised once the move is done
               GetType(DataGridView).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(G, {New KeyEventArgs(Keys.Delete)})
               Boton(F, "Registra").PerformClick()
               Assert.Equal("Rg   1|20|4|1500.0|Depósito", Emp.Valor("Select group_concat(modulo||'|'||imputacion||'|'||zona||'|'||ingreso||'|'||detalle) from FIngegr"))
           End Sub)
    End Sub

    ''' <summary>F-02: on cheque lines (the values account), a "Recibido de" typed while the holder is empty is the holder too;
    ''' a holder typed first is kept, and an "n" typed in "endosable" is "No" (under Mono the holder stayed empty and the "n" stayed:
    ''' CellValidated came before the typed value).</summary>
    <Fact> Sub F02_TitularDelCheque()
        UI(Sub()
               Pulsar(Menu(Ingresar(), "TSBAsientos"))
               Dim F = Forma("TareasAsientos"), G = Ctl(Of DataGridView)(F, "DGV")
               Pulsar(Menu(F, "_Tlb_A"))
               For Each Titular In {"", "Ana Gómez"}
                   Tipear(G, "DGVCuenta", G.NewRowIndex, "30- Valores de terceros en cartera")
                   Dim Y = G.CurrentCellAddress.Y
                   Tipear(G, "DGVDebe", Y, "100") : Tipear(G, "DGVVto", Y, Today.AddDays(30).ToString("dd/MM/yyyy"))
                   If Titular <> "" Then Tipear(G, "DGVTitular", Y, Titular) : Tipear(G, "DGVEndosable", Y, "n") ' and not endorsable
                   Tipear(G, "DGVEndosante", Y, "Juan Pérez")
               Next
               Tipear(G, "DGVCuenta", G.NewRowIndex, "10- Caja") : Tipear(G, "DGVHaber", G.CurrentCellAddress.Y, "200")
               Boton(F, "Registra").PerformClick()
               Assert.Equal("Juan Pérez|Juan Pérez|Si,Juan Pérez|Ana Gómez|No", Emp.Valor("Select group_concat(endosante||'|'||titular||'|'||endosable) from (Select * from VValore order by id)"))
           End Sub)
    End Sub

    ''' <summary>A transfer (TareasTransferencia, toolbar TSBTransf): from one account to the other, this amount, on this day.</summary>
    Private Shared Sub Transferir(P As Form, De As String, A As String, Importe As String, Optional Dia As String = "05")
        Responder(Function(f) f.Name = "TareasTransferencia",
                  Sub(f)
                      Dim GD = Ctl(Of DataGridView)(f, "DGVDe"), GA = Ctl(Of DataGridView)(f, "DGVA")
                      GD.CurrentCell = GD("Cuenta", Array.IndexOf(Columna(GD, "Cuenta"), De))
                      GA.CurrentCell = GA("ACuenta", Array.IndexOf(Columna(GA, "ACuenta"), A))
                      Ctl(Of TextBox)(f, "TextNeto").Text = Importe : Ctl(Of Control)(f, "Maskdia").Text = Dia
                      Boton(f, "Registra").PerformClick()
                      If Not f.IsDisposed Then f.DialogResult = DialogResult.Cancel ' if refused, the user gives up
                  End Sub)
        Licenciada()
        Assert.True(Menu(P, "TSBTransf").Enabled) ' Mono's PerformClick does not look at it
        Pulsar(Menu(P, "TSBTransf"))
    End Sub

    ''' <summary>F-01 and F-05: a transfer from the main cash to the bank goes out of the cash account and its daily sheet.</summary>
    <Fact> Sub F01_TransferenciaSaleDeCajaYEntraAlBanco()
        UI(Sub()
               Dim P = Ingresar()
               Transferir(P, "10- Caja", "20- Banco", "100")
               Assert.Equal(Today.ToString("yyyy-MM-05") & "|Rg   1|20|4|100.0|Transferencia de Caja a Banco", Emp.Valor("Select group_concat(dia||'|'||modulo||'|'||imputacion||'|'||zona||'|'||ingreso||'|'||detalle) from FIngegr"))
               Dim C = AbrirCaja(P)
               Assert.Contains("Rg   1|Transferencia de Caja a Banco||100,00|-100,00", Filas(Ctl(Of DataGridView)(C, "DGVResC"), "DGVResCModulo", "DetalleC", "DGVResCDebe", "DGVResCHaber", "DGVResCSaldo"))
               Assert.Equal({"0,00", "100,00", "-100,00"}, {"LbT_0", "LbT_1", "LbT_2"}.Select(Function(n) Ctl(Of Control)(C, n).Text))
               ' the daily sheet of the 5th (the transfer's day, now the working day)
               Ctl(Of TabControl)(C, "SSResumen").SelectedIndex = 1
               Assert.Contains("Transferencia de Caja a Banco|100,00", Filas(Ctl(Of DataGridView)(C, "DGV"), "EDetalle", "Egreso"))
               Assert.Contains("Saldo final|-100,00", Filas(Ctl(Of DataGridView)(C, "DGVT"), "DataGridViewTextBoxColumn14", "DataGridViewTextBoxColumn17"))
           End Sub)
    End Sub

    <Fact> Sub F01_TransferenciaALaMismaCuentaOSinImporteSeRechaza()
        UI(Sub()
               Dim P = Ingresar()
               Dim Abierta As Boolean
               Responder(Function(f) f.Name = "TareasTransferencia",
                         Sub(f)
                             Dim GD = Ctl(Of DataGridView)(f, "DGVDe"), GA = Ctl(Of DataGridView)(f, "DGVA")
                             GD.CurrentCell = GD("Cuenta", 1) : GA.CurrentCell = GA("ACuenta", 1)
                             Ctl(Of TextBox)(f, "TextNeto").Text = "100"
                             Boton(f, "Registra").PerformClick()
                             GD.CurrentCell = GD("Cuenta", 0)
                             Ctl(Of TextBox)(f, "TextNeto").Text = "0"
                             Boton(f, "Registra").PerformClick()
                             Abierta = f.Visible
                             f.DialogResult = DialogResult.Cancel
                         End Sub)
               Licenciada()
               Pulsar(Menu(P, "TSBTransf"))
               Assert.True(Abierta)
               Assert.Equal(0L, Emp.Valor("Select count(*) from FIngegr"))
               Assert.Equal(0L, Emp.Valor("Select num_fo from FEmpres"))
           End Sub)
    End Sub

    ''' <summary>F-07: the bank's statement lines are kept, and reconciling them with the books keeps what does not match
    ''' as the month's pending items: the transfer meets the deposit, the bank's fee stays pending.</summary>
    <Fact> Sub F07_ExtractoYConciliacionQuedanGuardados()
        UI(Sub()
               Dim P = Ingresar()
               Transferir(P, "10- Caja", "20- Banco", "100")
               Pulsar(Menu(P, "TSBBancos"))
               Dim C = Forma("Conciliación"), Tabs = Ctl(Of TabControl)(C, "SSMovimfondos")
               Assert.StartsWith("20- Banco", CType(Menu(C, "DbCuentas"), ToolStripComboBox).Text)
               Assert.Contains("Rg   1|Transferencia de Caja a Banco|100,00", Filas(Ctl(Of DataGridView)(C, "DGVResC"), "DGVResCModulo", "DGVResCDetalle", "DGVCDebe"))
               Tabs.SelectedIndex = 1
               ' two statement lines typed in the grid's new row
               Dim G = Ctl(Of DataGridView)(C, "DGVExt")
               For Each L In {"Depósito|DGVExtHaber|100", "Comisión|DGVExtDebe|7"}
                   Tipear(G, "Detalle", G.NewRowIndex, L.Split("|"c)(0))
                   Tipear(G, L.Split("|"c)(1), G.CurrentCellAddress.Y, L.Split("|"c)(2))
               Next
               ' the new-row line entered and left untyped leaves no line behind
               G.CurrentCell = G("Detalle", G.NewRowIndex) : Application.DoEvents() : G.CurrentCell = G("Detalle", 0) : Application.DoEvents()
               Assert.Equal(3, G.RowCount)
               Pulsar(Menu(P, "TsButtonNoBorrar")) ' commits the statement being edited
               Assert.Equal("20|Comisión|7.0|;20|Depósito||100.0", Emp.Valor("Select group_concat(ifnull(banco,'')||'|'||ifnull(detalle,'')||'|'||ifnull(debe,'')||'|'||ifnull(haber,''), ';') from (Select * from FExtractos where ifnull(detalle,'')<>'Saldo inicial' order by detalle)"))
               Tabs.SelectedIndex = 2
               Boton(C, "Conciliar").PerformClick()
               Assert.Equal("Comisión|7.0", Emp.Valor("Select group_concat(detalle||'|'||haber) from FPendientes where banco='20' and debe is null"))
               Assert.Equal(0L, Emp.Valor("Select count(*) from FPendientes where debe is not null"))
               Assert.Contains("Comisión", Filas(Ctl(Of DataGridView)(C, "DGVConc"), "DGVCDetalle"))
           End Sub)
    End Sub

    ''' <summary>The bank statement's grid, its tab shown, of the reconciliation opened from the toolbar.</summary>
    Private Shared Function Extracto(P As Form) As DataGridView
        Pulsar(Menu(P, "TSBBancos"))
        Dim C = Forma("Conciliación")
        Ctl(Of TabControl)(C, "SSMovimfondos").SelectedIndex = 1
        Return Ctl(Of DataGridView)(C, "DGVExt")
    End Function

    ''' <summary>F-07: the statement's new-row line entered, and the grid left (which saves the statement), saves no line; the
    ''' line typed is saved (under Mono a line with the bank and date only was saved).</summary>
    <Fact> Sub F07_LineaNuevaSinTipearNoSeGuarda()
        UI(Sub()
               Dim P = Ingresar()
               Dim G = Extracto(P)
               Tipear(G, "Detalle", G.NewRowIndex, "Depósito") : Tipear(G, "DGVExtHaber", G.CurrentCellAddress.Y, "100")
               G.CurrentCell = G("Detalle", G.NewRowIndex) : Application.DoEvents()
               GetType(DataGridView).GetMethod("OnLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(G, {EventArgs.Empty})
               Assert.Equal("20|Depósito||100.0", Emp.Valor("Select group_concat(ifnull(banco,'')||'|'||ifnull(detalle,'')||'|'||ifnull(debe,'')||'|'||ifnull(haber,''), ';') from FExtractos where ifnull(detalle,'')<>'Saldo inicial'"))
           End Sub)
    End Sub

    ''' <summary>P-04: the toolbar's month buttons move the active period (to the next month and back) and the open cash
    ''' account follows it, carrying the balance over.</summary>
    <Fact> Sub P04_CambiaElPeriodoActivo()
        UI(Sub()
               Dim P = Ingresar()
               Transferir(P, "10- Caja", "20- Banco", "100")
               Dim C = AbrirCaja(P), Antes = CStr(Glob("Controlt"))
               Pulsar(Menu(P, "TsButtonMas"))
               Assert.Equal(Today.AddMonths(1).ToString("MM/yyyy"), Glob("Controlt"))
               Esperar(Function() Not Ctl(Of Control)(C, "PicLoading").Visible)
               Assert.DoesNotContain(Filas(Ctl(Of DataGridView)(C, "DGVResC"), "DetalleC"), Function(x) x.StartsWith("Transferencia"))
               Assert.Equal("-100,00", Ctl(Of Control)(C, "LbT_2").Text)
               Pulsar(Menu(P, "TsButtonMenos"))
               Assert.Equal(Antes, Glob("Controlt"))
           End Sub)
    End Sub

    ''' <summary>P-01/P-02: the total close of the active period checks the data, asks, closes the period in the company
    ''' and exports EC-Datos.zip to the chosen folder.</summary>
    <Fact> Sub P01_CierreTotalCierraElPeriodoYExporta()
        Dim Destino = IO.Path.Combine(Emp.Carpeta, "export")
        IO.Directory.CreateDirectory(Destino)
        UI(Sub()
               Dim P = Ingresar()
               Pulsar(Menu(P, "TlbPeríodo"))
               Dim M = Forma("Mesactivo")
               Ctl(Of CheckBox)(M, "ChCerrar").Checked = True
               Ctl(Of ComboBox)(M, "CbTipo").SelectedIndex = 0  ' local folder
               SaveSetting("EC Gestión" & CStr(Glob("NroEmpresa")), "Settings", "ExpRuta", Destino)
               Responder(DialogResult.Yes)
               Responder(Function(f) f.Text = "Browse For Folder", Sub(f) Todos(f).OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()) ' Mono's folder dialog, at the saved folder
               Ctl(Of Button)(M, "CmExp").PerformClick()
               Dim Mes = CLng(Today.ToString("yyyyMM"))
               Assert.Equal(Mes, Emp.Valor("Select subdiario from FEmpres"))
               Assert.Equal(Mes, Emp.Valor("Select CierreIVA from FEmpres"))
               Assert.True(IO.File.Exists(IO.Path.Combine(Destino, "EC-Datos.zip")))
               Assert.Equal(CStr(Glob("Controlt")), Ctl(Of Control)(M, "Lblúltimo").Text)
               Assert.Equal(Color.Red, Menu(P, "TlbPeríodo").ForeColor) ' the active period shows as closed
           End Sub)
    End Sub

    ''' <summary>P-03: the reopening box takes the user's password as the daily code (no supervisor CUIT set, the program's
    ''' own rule, as in Y-08); a wrong code reopens nothing. The total reopening takes the period and the VAT close of 01/2026
    ''' back to 12/2025; with the VAT close ahead (a partial close) it takes back the period alone. The VAT book's reopening
    ''' (CmReabreLibro) is left untested: Estado enables it only in a licensed copy.</summary>
    <Fact> Sub P03_ReabrePeriodo()
        Emp.Valor("Update FEmpres set subdiario=202601, CierreIVA=202601")
        Try
            UI(Sub()
                   Dim P = Ingresar()
                   Pulsar(Menu(P, "TlbPeríodo"))
                   Dim M = Forma("Mesactivo")
                   Responder(Function(f) f.Name = "MesActivoApertura", Sub(f)
                                                                          Ctl(Of TextBox)(f, "TextRango").Text = "otra"
                                                                          Assert.Equal("202601|202601", Emp.Valor("Select subdiario||'|'||CierreIVA from FEmpres"))
                                                                          Ctl(Of TextBox)(f, "TextRango").Text = "admin"
                                                                      End Sub)
                   Boton(M, "CmReapertura").PerformClick()
                   Assert.Equal("202512|202512", Emp.Valor("Select subdiario||'|'||CierreIVA from FEmpres"))
                   Assert.Equal("12/2025", Ctl(Of Control)(M, "Lblúltimo").Text)
                   M.Close()
               End Sub)
            Emp.Valor("Update FEmpres set CierreIVA=202601")
            UI(Sub()
                   Pulsar(Menu(Ingresar(), "TlbPeríodo"))
                   Responder(Function(f) f.Name = "MesActivoApertura", Sub(f) Ctl(Of TextBox)(f, "TextRango").Text = "admin")
                   Boton(Forma("Mesactivo"), "CmReapertura").PerformClick()
               End Sub)
            Assert.Equal("202511|202601", Emp.Valor("Select subdiario||'|'||CierreIVA from FEmpres"))
        Finally
            Emp.Valor("Update FEmpres set subdiario=200012, CierreIVA=200012")
        End Try
    End Sub

    ''' <summary>A cheque received into the values account (as the entries form writes a 'Debe' line on a tipo '6' account).</summary>
    Private Sub Cheque(Dia As Date, Vto As Date, Optional Importe As Double = 500)
        Emp.Valor("Insert into VValore (dia, modulo, vto, valor, detalle, plaza, endosante, titular, endosable, ingreso, imputacion) values (@p0, 'Rg   1', @p1, 123, 'Banco Nación', 'Rosario', 'Juan Pérez', 'Juan Pérez', 'Si', @p2, '30')",
                  Dia.ToString("yyyy-MM-dd"), Vto.ToString("yyyy-MM-dd"), Importe)
    End Sub

    ''' <summary>F-10: the values inventory lists the cheques held in the account, with their total.</summary>
    <Fact> Sub F10_InventarioDeValores()
        Cheque(New Date(Today.Year, Today.Month, 3), Today.AddDays(20))
        UI(Sub()
               Pulsar(Menu(Ingresar(), "TSBValores"))
               Dim I = Forma("Inventario")
               Assert.Equal({"123|Banco Nación|Juan Pérez|500,00"}, Filas(Ctl(Of DataGridView)(I, "DGV90"), "DGV90valor", "DGV90detalle", "DGV90endosante", "DGV90ingreso"))
               Assert.Equal("500,00", Ctl(Of Control)(I, "Lb1").Text)
           End Sub)
    End Sub

    ''' <summary>F-10: the inventory's preview, asked for once the account's statement was seen, lists the inventory's
    ''' cheques (it read the statement's query, whose columns lack the sorted one's: an exception).</summary>
    <Fact> Sub F10_InformeDelInventarioTrasElResumen()
        Cheque(New Date(Today.Year, Today.Month, 3), Today.AddDays(20))
        Dim Valores As String() = Nothing
        UI(Sub()
               Pulsar(Menu(Ingresar(), "TSBValores"))
               Dim I = Forma("Inventario"), Tabs = Ctl(Of TabControl)(I, "SSValores")
               Tabs.SelectedIndex = 1 : Tabs.SelectedIndex = 0
               Responder(Function(d) d.Name = "FrmReport", Sub(d)
                                                               Valores = CType(CObj(d).ClientesBindingSource, BindingSource).Cast(Of Data.DataRowView).Select(Function(r) CStr(r("valor"))).ToArray()
                                                               d.Close()
                                                           End Sub)
               Pulsar(CType(Menu(I, "_Tlb_Impresion"), ToolStripDropDownItem).DropDownItems("_Tlb_Impresion0"))
           End Sub)
        Assert.Equal({"123"}, Valores)
    End Sub

    ''' <summary>F-11: the projected cash flow (from the Procesos menu: the free version keeps the toolbar's button off)
    ''' puts a cheque held in the month it falls due, and the money it came out of in the opening balance.</summary>
    <Fact> Sub F11_FlujoDeFondosProyectado()
        Dim Vto = Today.AddMonths(1)
        Cheque(New Date(Today.Year, Today.Month, 3), Vto)
        Dim Flujo As String() = Nothing, Saldo As String = Nothing
        UI(Sub()
               Responder(Function(f) f.Name = "PresupuestoFin", Sub(f)
                                                                  Flujo = Filas(Ctl(Of DataGridView)(f, "DGV"), "DGVDetalle", "DGVValores90", "DGVSaldoacum")
                                                                  Saldo = Ctl(Of Control)(f, "Label11").Text
                                                                  f.Close()
                                                              End Sub)
               Pulsar(Campo(Of ToolStripItem)(Ingresar(), "TsmFlujo"))
           End Sub)
        Assert.Equal("-500,00", Saldo)
        Assert.Equal({Vto.ToString("MM/yyyy") & "|500,00|0,00"}, Flujo)
    End Sub

    ''' <summary>F-03: the entries form opens on the month's last entry, and the navigation buttons go back to the earlier one.</summary>
    <Fact> Sub F03_NavegaLosAsientosDelMes()
        UI(Sub() Transferir(Ingresar(), "10- Caja", "20- Banco", "100"))
        UI(Sub()
               Dim P = Forma("Principal")
               Transferir(P, "20- Banco", "10- Caja", "40", "06")
               Pulsar(Menu(P, "TSBAsientos"))
               Dim F = Forma("TareasAsientos"), G = Ctl(Of DataGridView)(F, "DGV")
               Assert.Equal({"20- Banco||40,00", "10- Caja|40,00|"}, Filas(G, "DGVCuenta", "DGVDebe", "DGVHaber")) ' the main cash balances it
               Assert.Equal("Registro 2 de 2", Ctl(Of Control)(F, "LbAsiento").Text)
               Boton(F, "CommandAnterior").PerformClick()
               Assert.Equal({"20- Banco|100,00|", "10- Caja||100,00"}, Filas(G, "DGVCuenta", "DGVDebe", "DGVHaber"))
               Assert.Equal("Registro 1 de 2", Ctl(Of Control)(F, "LbAsiento").Text)
           End Sub)
    End Sub

    ''' <summary>P-02 and the close's error path: "Verificar" lists a cheque held long past its due date; a total close
    ''' that meets it and is not confirmed in the checks' window leaves the period open.</summary>
    <Fact> Sub P02_VerificacionesDetienenElCierre()
        Cheque(Today.AddMonths(-2), Today.AddMonths(-1))
        Dim Texto As String = Nothing
        UI(Sub()
               Dim P = Ingresar()
               Pulsar(Menu(P, "TlbPeríodo"))
               Dim M = Forma("Mesactivo")
               Responder(Function(f) f.Name = "Verificaciones", Sub(f)
                                                                   Texto = Ctl(Of TextBox)(f, "Text1").Text
                                                                   Boton(f, "Acepta").PerformClick()
                                                               End Sub)
               Boton(M, "Command2").PerformClick()
               Ctl(Of CheckBox)(M, "ChCerrar").Checked = True
               Responder(Function(f) f.Name = "Verificaciones", Sub(f) Boton(f, "Cancela").PerformClick())
               Ctl(Of Button)(M, "CmExp").PerformClick()
           End Sub)
        Assert.Contains("Valores en existencia, vencidos hace 10 o más días", Texto)
        Assert.Contains("Cuenta 30", Texto)
        Assert.Equal(200012L, Emp.Valor("Select subdiario from FEmpres"))
    End Sub

    ''' <summary>F-04: the rejected-cheques form opens from its menu (a licensed copy), warns of the articles it needs, and
    ''' closes on Cancela though its day was mistyped.</summary>
    <Fact> Sub F04_ChequesRechazadosAbre()
        Dim Aviso As String = Nothing, Cerrada As Boolean
        UI(Sub()
               Dim P = Ingresar()
               Licenciada()
               Responder(Function(f) f.Name = "TareasRechazados", Sub(f)
                                                                     Aviso = Ctl(Of Control)(f, "LbDetF1").Text
                                                                     Ctl(Of Control)(f, "Maskdia").Text = "45"
                                                                     Boton(f, "Cancela").PerformClick()
                                                                     Cerrada = f.IsDisposed OrElse Not f.Visible
                                                                 End Sub)
               Pulsar(Campo(Of ToolStripItem)(P, "TsmChRech"))
           End Sub)
        Assert.Equal("Defina artículo '98 99999900 - Cheque rechazado' (no gravado en IVA)", Aviso)
        Assert.True(Cerrada)
    End Sub

    ''' <summary>F-04 (a licensed copy): a customer's cheque received in receipt 1 and held in the values account is picked
    ''' in the values dialog and rejected with 100 of expenses (article 98 99999910 at 21 %): a debit note to the customer
    ''' for the cheque and the expenses with their VAT, and the cheque leaves the account as entry 1.</summary>
    <Fact> Sub F04_ChequeRechazadoSeRegistra()
        Emp.Valor("Insert or replace into VCodigo (grupo, codigo, nombre, iva) values ('98', '99999900', 'Cheque rechazado', 0), ('98', '99999910', 'Gasto por rechazo de valor', 21)")
        Emp.Valor("Insert or replace into VCuenta (codigo, nombre) values ('99', 'A imputar en estudio')")
        Dim Dia = New Date(Today.Year, Today.Month, 3).ToString("yyyy-MM-dd")
        Emp.Valor("Insert into VCobros (dia, cuit, proveedor, fecha_pago, num_op, pagos) values (@p0, '20-12345678-6', 'Juan Pérez', @p0, 1, 500)", Dia)
        Emp.Valor("Insert into VValore (dia, modulo, vto, valor, detalle, endosante, ingreso, imputacion) values (@p0, 'OC   1', @p1, 123, 'Banco Nación', 'Juan Pérez', 500, '30')", Dia, Today.AddDays(20).ToString("yyyy-MM-dd"))
        UI(Sub()
               Dim P = Ingresar()
               Licenciada()
               Responder(Function(f) f.Name = "OrdenPago", Sub(f)
                                                             Dim G = Ctl(Of DataGridView)(f, "DGV90")
                                                             G.CurrentCell = Fila(G, "DGV90Valor", "123").Cells("DGV90detalle")
                                                             Boton(f, "Command1").PerformClick()
                                                         End Sub)
               Responder(Function(f) f.Name = "TareasRechazados", Sub(f)
                                                                     Boton(f, "Command2").PerformClick()
                                                                     Elegir(Ctl(Of ComboBox)(f, "CbTC"), "0001-002")
                                                                     Ctl(Of TextBox)(f, "TextNeto_0").Text = "100"
                                                                     Responder(DialogResult.No) ' no printed copy
                                                                     Boton(f, "Registra").PerformClick()
                                                                 End Sub)
               Pulsar(Campo(Of ToolStripItem)(P, "TsmChRech"))
           End Sub)
        Assert.Equal("20-12345678-6|002|600.0|21.0|621.0", Emp.Valor("Select cuit||'|'||tipo_compr||'|'||neto||'|'||iva_ri||'|'||bruto from VVentas"))
        Assert.Equal("Rg   1", Emp.Valor("Select op from VValore where valor=123 and baja is not null"))
        Assert.Equal("49|4|500.0", Emp.Valor("Select imputacion||'|'||zona||'|'||ingreso from FIngegr where modulo='Rg   1'"))
    End Sub

    ''' <summary>F-06: the cash account's report saved as PDF on the desktop (a licensed copy), with the transfer and the
    ''' account's balance in it.</summary>
    <Fact> Sub F06_InformeDeCajaEnPdf()
        UI(Sub()
               Dim P = Ingresar()
               Licenciada()
               Transferir(P, "10- Caja", "20- Banco", "100")
               Dim C = AbrirCaja(P)
               Dim Pdf = NuevoPdf(Sub() Pulsar(Campo(Of ToolStripItem)(C, "_Tlb_Impresion2")))
               Assert.StartsWith("Resumen de cuenta", IO.Path.GetFileName(Pdf))
               Assert.Matches("\(.*Transferencia de Caja a Banco.* 100,00 +-100,00.*\) Tj", IO.File.ReadAllText(Pdf, Text.Encoding.GetEncoding(28591)))
           End Sub)
    End Sub

    ''' <summary>F-12: a fund account added through the accounts list's "Alta" is kept, its dialog closes and the list shows
    ''' it; a second main cash, typed with the main cash's code, is refused, and the dialog closes when the user gives up.</summary>
    <Fact> Sub F12_AltaDeCuentaDeFondos()
        Dim Cerrada As New List(Of Boolean), Lista As String() = Nothing
        UI(Sub()
               Dim P = Ingresar()
               For Each Cuenta In {"40|Banco Provincia|3", "10|Otra caja|1"}
                   Dim Datos = Cuenta.Split("|"c)
                   Responder(Function(f) f.Name = "Cuentascompras", Sub(f)
                                                                       Pulsar(Campo(Of ToolStripItem)(f, "_Tlb_A"))
                                                                       Lista = Filas(Ctl(Of DataGridView)(f, "DGV"), "DGVCodigo", "DGVNombre")
                                                                       f.DialogResult = DialogResult.Cancel
                                                                   End Sub)
                   Responder(Function(f) f.Name = "CuentasComprasAltasFondos", Sub(f)
                                                                                  Ctl(Of MaskedTextBox)(f, "MaskCodigo").Text = Datos(0)
                                                                                  Ctl(Of TextBox)(f, "TxNombre").Text = Datos(1)
                                                                                  Dim Tipo = Ctl(Of ComboBox)(f, "Cbtipo")
                                                                                  Elegir(Tipo, Datos(2))
                                                                                  Boton(f, "Acepta").PerformClick()
                                                                                  Cerrada.Add(f.IsDisposed OrElse Not f.Visible)
                                                                                  If Not Cerrada.Last() Then Boton(f, "Cancela").PerformClick() : Cerrada.Add(f.IsDisposed OrElse Not f.Visible)
                                                                              End Sub)
                   Pulsar(Campo(Of ToolStripItem)(P, "Ctafondos"))
               Next
           End Sub)
        Assert.Equal({True, False, True}, Cerrada)
        Assert.Contains("40|Banco Provincia", Lista)
        Assert.Equal("Banco Provincia|3|1", Emp.Valor("Select nombre||'|'||tipo||'|'||usa from FImpPag where codigo='40'"))
        Assert.Equal(0L, Emp.Valor("Select count(*) from FImpPag where nombre='Otra caja'"))
    End Sub

    ''' <summary>F-09: the home-banking button refuses an account with no web profile and says where to set one.</summary>
    <Fact> Sub F09_HomeBankingSinPerfil()
        UI(Sub()
               Dim P = Ingresar()
               Pulsar(Menu(P, "TSBBancos"))
               Responder(DialogResult.OK)
               Pulsar(Campo(Of ToolStripItem)(Forma("Conciliación"), "_Tlb_Link"))
               Assert.Contains(Mensajes, Function(m) m.Contains("No ha definido un perfil de conexión a una web para esta cuenta."))
           End Sub)
    End Sub

    ''' <summary>F-08: Modificar asks the supervisor's daily code (the user's password where no supervisor CUIT is set, the
    ''' program's own rule, as in Y-08), and a wrong one opens nothing; then the pending items open for editing, and a
    ''' pending item typed in is kept when the grid is left, and counts in the difference shown (it stayed 0,00).</summary>
    <Fact> Sub F08_PartidaPendienteAgregadaTrasLaClave()
        UI(Sub()
               Dim P = Ingresar()
               Pulsar(Menu(P, "TSBBancos"))
               Dim C = Forma("Conciliación"), G = Ctl(Of DataGridView)(C, "DGVConc"), Tabs = Ctl(Of TabControl)(C, "SSMovimfondos")
               Tabs.SelectedIndex = 2
               For Each Clave In {"otra", "admin"}
                   Responder(Function(f) f.Text = "Conciliación bancaria" AndAlso f.Controls.OfType(Of TextBox).Any(),
                             Sub(f)
                                 f.Controls.OfType(Of TextBox).First().Text = Clave
                                 f.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                             End Sub)
                   Boton(C, "Modificar").PerformClick()
                   Assert.Equal(Clave = "admin", G.AllowUserToAddRows And Not G.Columns("DGVCPL").ReadOnly)
               Next
               Tipear(G, "DGVCFecha1", G.NewRowIndex, Today.AddMonths(-2).ToString("dd/MM/yyyy"))
               Tipear(G, "DGVCDetalle", G.CurrentCellAddress.Y, "Cheque no debitado")
               Tipear(G, "DGVCPL", G.CurrentCellAddress.Y, "50")
               Tabs.SelectedIndex = 0 ' the grid is left
               Assert.Equal(Today.AddMonths(-2).ToString("yyyy-MM-dd") & "|Cheque no debitado|50.0", Emp.Valor("Select date(fecha)||'|'||detalle||'|'||debe from FPendientes where banco='20'"))
               Tabs.SelectedIndex = 2
               Assert.Equal("-50,00", Ctl(Of Control)(C, "LbConDferencia").Text)
           End Sub)
    End Sub

    ''' <summary>P-01, "Sólo exportar" with the reduced export (a licensed copy): the zip's database has the bank statements
    ''' emptied while the company keeps them, and the period stays open.</summary>
    <Fact> Sub P01_SoloExportarReducidoNoCierra()
        Emp.Valor("Insert into FExtractos (banco, fecha, detalle, haber) values ('20', @p0, 'Depósito', 100)", Today.ToString("yyyy-MM-05"))
        Dim Destino = IO.Path.Combine(Emp.Carpeta, "reducida")
        IO.Directory.CreateDirectory(Destino)
        UI(Sub()
               Dim P = Ingresar()
               Licenciada()
               Pulsar(Menu(P, "TlbPeríodo"))
               Dim M = Forma("Mesactivo")
               Dim Ch = Ctl(Of CheckBox)(M, "ChCerrar")
               GetType(CheckBox).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Ch, {EventArgs.Empty}) ' a click
               Ctl(Of ComboBox)(M, "CbTipo").SelectedIndex = 0
               Ctl(Of ComboBox)(M, "CbExp").SelectedIndex = 1
               SaveSetting("EC Gestión" & CStr(Glob("NroEmpresa")), "Settings", "ExpRuta", Destino)
               Responder(Function(f) f.Text = "Browse For Folder", Sub(f) Todos(f).OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick())
               Assert.Equal("Sólo exportar", Boton(M, "CmExp").Text)
               Boton(M, "CmExp").PerformClick()
           End Sub)
        Dim FastZip As Object = Activator.CreateInstance(Type.GetType("ICSharpCode.SharpZipLib.Zip.FastZip, ICSharpCode.SharpZipLib"))
        FastZip.ExtractZip(IO.Path.Combine(Destino, "EC-Datos.zip"), Destino, "")
        Using Cn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & IO.Path.Combine(Destino, "Exporta.mdb")), Cmd = Cn.CreateCommand()
            Cn.Open() : Cmd.CommandText = "Select count(*) from FExtractos"
            Assert.Equal(0L, Cmd.ExecuteScalar())
        End Using
        Assert.Equal(1L, Emp.Valor("Select count(*) from FExtractos"))
        Assert.Equal(200012L, Emp.Valor("Select subdiario from FEmpres"))
    End Sub

    ''' <summary>F-07: the period changed by the toolbar with the statement holding typed lines shows the new period's
    ''' (none), and going back the lines typed (under Mono the program ended).</summary>
    <Fact> Sub F07_CambioDePeriodoConElExtracto()
        UI(Sub()
               Dim P = Ingresar()
               Dim G = Extracto(P), Tabs = Ctl(Of TabControl)(Forma("Conciliación"), "SSMovimfondos")
               Tipear(G, "Detalle", G.NewRowIndex, "Transferencia") : Tipear(G, "DGVExtHaber", G.CurrentCellAddress.Y, "300")
               Tipear(G, "Detalle", G.NewRowIndex, "Comision") : Tipear(G, "DGVExtDebe", G.CurrentCellAddress.Y, "20")
               Tabs.SelectedIndex = 0 : Tabs.SelectedIndex = 1
               Pulsar(Menu(P, "TsButtonMas"))
               Assert.Empty(Filas(G, "Detalle"))
               Pulsar(Menu(P, "TsButtonMenos"))
               Assert.Equal({"Transferencia", "Comision"}, Filas(G, "Detalle"))
           End Sub)
    End Sub

    ''' <summary>F-07: the period changed forward to an empty month and back, a statement line current, saves no blank line
    ''' (under Mono the new-row line shown current in the empty month was saved with its bank and date).</summary>
    <Fact> Sub F07_CambioDePeriodoNoGuardaLineaEnBlanco()
        UI(Sub()
               Dim P = Ingresar()
               Dim G = Extracto(P)
               Tipear(G, "Detalle", G.NewRowIndex, "Deposito") : Tipear(G, "DGVExtHaber", G.CurrentCellAddress.Y, "300")
               Tipear(G, "Detalle", G.NewRowIndex, "Gastos") : Tipear(G, "DGVExtDebe", G.CurrentCellAddress.Y, "20")
               G.Focus() : G.CurrentCell = G("Detalle", 1) : Application.DoEvents()
               Pulsar(Menu(P, "TsButtonMas")) : Application.DoEvents()
               Assert.Equal(1, G.RowCount) ' the new-row line alone
               Pulsar(Menu(P, "TsButtonMenos")) : Application.DoEvents()
               Assert.Equal({"Deposito", "Gastos"}, Filas(G, "Detalle"))
               Assert.Equal("Deposito;Gastos", Emp.Valor("Select group_concat(ifnull(detalle,''), ';') from (Select * from FExtractos where ifnull(detalle,'')<>'Saldo inicial' order by ID)"))
           End Sub)
    End Sub

    ''' <summary>F-07: statement lines typed one after the other with Tab only: from Haber, the last column shown, Tab goes to
    ''' the next line's Detalle as on .NET (under Mono it went into the hidden columns and left no current cell).</summary>
    <Fact> Sub F07_ExtractoTipeadoConTab()
        UI(Sub()
               Dim P = Ingresar()
               Dim G = Extracto(P)
               G.Focus() : G.CurrentCell = G("Detalle", G.NewRowIndex)
               For Each Valor In {"Transferencia", "", "300", "Comision", "20", ""}
                   If Valor <> "" Then G.BeginEdit(True) : G.EditingControl.Text = Valor
                   Dim Foco As Control = If(G.EditingControl, G)
                   Foco.PreProcessMessage(Message.Create(Foco.Handle, &H100, New IntPtr(Keys.Tab), IntPtr.Zero)) : Application.DoEvents() ' Tab's WM_KEYDOWN
               Next
               Assert.Equal("Detalle", G.CurrentCell?.OwningColumn.Name)
               Pulsar(Menu(P, "TsButtonNoBorrar")) ' commits the statement being edited
               Assert.Equal("Comision|20.0|;Transferencia||300.0", Emp.Valor("Select group_concat(detalle||'|'||ifnull(debe,'')||'|'||ifnull(haber,''), ';') from (Select * from FExtractos where detalle<>'Saldo inicial' order by detalle)"))
           End Sub)
    End Sub

    ''' <summary>F-11: the flow opens although an earlier run left its main work table behind and not the other (the
    ''' missing one's drop skipped the main one's: the form failed to load).</summary>
    <Fact> Sub F11_FlujoConTablaTemporalSobrante()
        Dim Abierto = False
        UI(Sub()
               Dim P = Ingresar()
               Emp.Valor("Create table " & CStr(Glob("UID")) & " (x)")
               Responder(Function(f) f.Name = "PresupuestoFin", Sub(f)
                                                                  Abierto = True
                                                                  f.Close()
                                                              End Sub)
               Pulsar(Campo(Of ToolStripItem)(P, "TsmFlujo"))
           End Sub)
        Assert.True(Abierto)
    End Sub

    ''' <summary>F-02: the entries grid's context menu asked for while the entry number box has the focus opens nothing, and throws
    ''' nothing (the active control was cast to a grid: an exception).</summary>
    <Fact> Sub F02_MenuDeLaGrillaConOtroControlActivo()
        UI(Sub()
               Pulsar(Menu(Ingresar(), "TSBAsientos"))
               Dim F = Forma("TareasAsientos"), G = Ctl(Of DataGridView)(F, "DGV")
               Ctl(Of Control)(F, "MaskRg").Focus()
               G.ContextMenuStrip.Show(G, New Point(5, G.Height - 5))
               Assert.False(G.ContextMenuStrip.Visible)
           End Sub)
    End Sub

    ''' <summary>F-10: a letter typed in the grid of a tipo '9' values account (DGV88) goes to the row whose detail starts with
    ''' it (it looked up DGV90's detail column there: an exception on every key).</summary>
    <Fact> Sub F10_TeclaEnLaGrillaDeDocumentos()
        Emp.Valor("Insert into FImpPag (codigo, nombre, tipo) values ('40', 'Documentos', '9')")
        UI(Sub()
               Pulsar(Menu(Ingresar(), "TSBValores"))
               Dim I = Forma("Inventario"), Cb = Campo(Of ToolStripComboBox)(I, "DbCuentas"), G = Ctl(Of DataGridView)(I, "DGV88")
               Cb.SelectedIndex = Cb.ComboBox.FindString("40")
               Esperar(Function() G.Visible)
               G.Focus()
               GetType(Form).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(I, {New KeyPressEventArgs("d"c)})
           End Sub)
    End Sub
End Class
