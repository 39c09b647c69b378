Partial Class Principal
    Private components As System.ComponentModel.IContainer
    Friend WithEvents MinimizarTodoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RestaurarTodoToolStripMenuItem As ToolStripMenuItem

    Public Sub New()
        InitializeComponent()
        myResizer = New Resizer
        myResizer.FindAllControls(Me)
    End Sub

    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
        ToolTip1 = New ToolTip(components)
        PrintForm1 = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(components) With {.Form = Me, .PrintAction = Printing.PrintAction.PrintToPreview}
        SuspendLayout()
        MainMenu1_AE = New MenuStrip With {.Name = "MainMenu1_AE"}
        ModStock = New ToolStripMenuItem With {.Name = "ModStock", .Text = "&Stock"}
        MenuSt1 = New ToolStripMenuItem With {.Name = "MenuSt1", .Text = "Movimientos"}
        Menust2 = New ToolStripMenuItem With {.Name = "Menust2", .Text = "Carga de movimientos de stock"}
        Menust3 = New ToolStripMenuItem With {.Name = "Menust3", .Text = "Consulta de movimientos de stock"}
        MenuSt1.DropDownItems.AddRange(New ToolStripItem() {Menust2, Menust3})
        Separador18 = New ToolStripSeparator With {.Name = "Separador18"}
        Menust4 = New ToolStripMenuItem With {.Name = "Menust4", .Text = "Procesos"}
        Menust5 = New ToolStripMenuItem With {.Name = "Menust5", .Text = "Resumen de artículos"}
        MenuSt6 = New ToolStripMenuItem With {.Name = "MenuSt6", .Text = "Inventario de stock"}
        MenuMargenes = New ToolStripMenuItem With {.Name = "MenuMargenes", .Text = "Márgenes de stock"}
        Menust4.DropDownItems.AddRange(New ToolStripItem() {Menust5, MenuSt6, MenuMargenes})
        Separador15 = New ToolStripSeparator With {.Name = "Separador15"}
        ConfStock = New ToolStripMenuItem With {.Name = "ConfStock", .Text = "Configuración"}
        MenuArt = New ToolStripMenuItem With {.Name = "MenuArt", .Text = "Artículos y listas de precios"}
        ConfStock.DropDownItems.AddRange(New ToolStripItem() {MenuArt})
        ModStock.DropDownItems.AddRange(New ToolStripItem() {MenuSt1, Separador18, Menust4, Separador15, ConfStock})
        ModCompras = New ToolStripMenuItem With {.Name = "ModCompras", .Text = "&Compras"}
        Compras = New ToolStripMenuItem With {.Name = "Compras", .Text = "Compras"}
        Cargacompras = New ToolStripMenuItem With {.Name = "Cargacompras", .Text = "Carga de comprobantes de compra"}
        RegCompras = New ToolStripMenuItem With {.Name = "RegCompras", .Text = "Registro de compras"}
        Compras.DropDownItems.AddRange(New ToolStripItem() {Cargacompras, RegCompras})
        Pagos = New ToolStripMenuItem With {.Name = "Pagos", .Text = "Pagos"}
        CargaRecibosC = New ToolStripMenuItem With {.Name = "CargaRecibosC", .Text = "Carga de órdenes de pago"}
        ConsultaRecibosC = New ToolStripMenuItem With {.Name = "ConsultaRecibosC", .Text = "Subdiario de pagos"}
        Pagos.DropDownItems.AddRange(New ToolStripItem() {CargaRecibosC, ConsultaRecibosC})
        Separador21 = New ToolStripSeparator With {.Name = "Separador21"}
        Procesacompras = New ToolStripMenuItem With {.Name = "Procesacompras", .Text = "Procesos"}
        Cuentaprov = New ToolStripMenuItem With {.Name = "Cuentaprov", .Text = "Resumen de cuenta de proveedores"}
        Deudaprov = New ToolStripMenuItem With {.Name = "Deudaprov", .Text = "Comprobantes no pagados"}
        Cronopagos = New ToolStripMenuItem With {.Name = "Cronopagos", .Text = "Cronograma de pagos"}
        Resumenimputacionesc = New ToolStripMenuItem With {.Name = "Resumenimputacionesc", .Text = "Resumen de compras por imputación"}
        TsmGastosDiferidos = New ToolStripMenuItem With {.Name = "TsmGastosDiferidos", .Text = "Gastos diferidos"}
        TsmITCPagoACuentaIVA = New ToolStripMenuItem With {.Name = "TsmITCPagoACuentaIVA", .Text = "ITC pago a cuenta de IVA"}
        Procesacompras.DropDownItems.AddRange(New ToolStripItem() {Cuentaprov, Deudaprov, Cronopagos, Resumenimputacionesc, TsmGastosDiferidos, TsmITCPagoACuentaIVA})
        Separador5 = New ToolStripSeparator With {.Name = "Separador5"}
        ConfCompras = New ToolStripMenuItem With {.Name = "ConfCompras", .Text = "Configuración"}
        Datosprove = New ToolStripMenuItem With {.Name = "Datosprove", .Text = "Proveedores"}
        Imputacionescompras = New ToolStripMenuItem With {.Name = "Imputacionescompras", .Text = "Imputaciones de compras"}
        ConfCompras.DropDownItems.AddRange(New ToolStripItem() {Datosprove, Imputacionescompras})
        ModCompras.DropDownItems.AddRange(New ToolStripItem() {Compras, Pagos, Separador21, Procesacompras, Separador5, ConfCompras})
        ModVentas = New ToolStripMenuItem With {.Name = "ModVentas", .Text = "&Ventas"}
        MPresup0 = New ToolStripMenuItem With {.Name = "MPresup0", .Text = "Presupuestos"}
        MPresup1 = New ToolStripMenuItem With {.Name = "MPresup1", .Text = "Carga de presupuestos"}
        MPresup2 = New ToolStripMenuItem With {.Name = "MPresup2", .Text = "Registro de presupuestos"}
        Sep11 = New ToolStripSeparator With {.Name = "Sep11"}
        MPresup3 = New ToolStripMenuItem With {.Name = "MPresup3", .Text = "Resumen de presupuestos"}
        MPresup0.DropDownItems.AddRange(New ToolStripItem() {MPresup1, MPresup2, Sep11, MPresup3})
        Separador9 = New ToolStripSeparator With {.Name = "Separador9"}
        Ventas = New ToolStripMenuItem With {.Name = "Ventas", .Text = "Ventas"}
        Cargaventas = New ToolStripMenuItem With {.Name = "Cargaventas", .Text = "Carga de comprobantes de venta"}
        Registroventas = New ToolStripMenuItem With {.Name = "Registroventas", .Text = "Registro de ventas"}
        Separador3 = New ToolStripSeparator With {.Name = "Separador3"}
        Menumasiva = New ToolStripMenuItem With {.Name = "Menumasiva", .Text = "Facturación masiva"}
        Ventas.DropDownItems.AddRange(New ToolStripItem() {Cargaventas, Registroventas, Separador3, Menumasiva})
        Cobranzas = New ToolStripMenuItem With {.Name = "Cobranzas", .Text = "Cobranzas"}
        Cargarecibosv = New ToolStripMenuItem With {.Name = "Cargarecibosv", .Text = "Carga de recibos"}
        Consultarecibosv = New ToolStripMenuItem With {.Name = "Consultarecibosv", .Text = "Subdiario de cobranzas"}
        Cobranzas.DropDownItems.AddRange(New ToolStripItem() {Cargarecibosv, Consultarecibosv})
        Separador19 = New ToolStripSeparator With {.Name = "Separador19"}
        Procesaventas = New ToolStripMenuItem With {.Name = "Procesaventas", .Text = "Procesos"}
        Cuentacliente = New ToolStripMenuItem With {.Name = "Cuentacliente", .Text = "Resumen de cuenta de clientes"}
        Deudaclientes = New ToolStripMenuItem With {.Name = "Deudaclientes", .Text = "Comprobantes no cobrados"}
        Cronocobros = New ToolStripMenuItem With {.Name = "Cronocobros", .Text = "Cronograma de cobros"}
        Resumenimputacionesv = New ToolStripMenuItem With {.Name = "Resumenimputacionesv", .Text = "Resumen de ventas por imputación"}
        Procesaventas.DropDownItems.AddRange(New ToolStripItem() {Cuentacliente, Deudaclientes, Cronocobros, Resumenimputacionesv})
        Separador16 = New ToolStripSeparator With {.Name = "Separador16"}
        ConfVentas = New ToolStripMenuItem With {.Name = "ConfVentas", .Text = "Configuración"}
        DatosClientes = New ToolStripMenuItem With {.Name = "DatosClientes", .Text = "Clientes"}
        MDatosVendedores = New ToolStripMenuItem With {.Name = "MDatosVendedores", .Text = "Vendedores"}
        MDatosCobradores = New ToolStripMenuItem With {.Name = "MDatosCobradores", .Text = "Cobradores"}
        Sep1 = New ToolStripSeparator With {.Name = "Sep1"}
        MenuVtoComprobantes = New ToolStripMenuItem With {.Name = "MenuVtoComprobantes", .Text = "Puntos de venta y comprobantes"}
        Listasprecios = New ToolStripMenuItem With {.Name = "Listasprecios", .Text = "Listas de precios"}
        MenuTasIva = New ToolStripMenuItem With {.Name = "MenuTasIva", .Text = "Tasas de IVA"}
        MSucursales = New ToolStripMenuItem With {.Name = "MSucursales", .Text = "Sucursales"}
        Sep2 = New ToolStripSeparator With {.Name = "Sep2"}
        MenuImpVentas = New ToolStripMenuItem With {.Name = "MenuImpVentas", .Text = "Imputaciones de ventas"}
        ConfVentas.DropDownItems.AddRange(New ToolStripItem() {DatosClientes, MDatosVendedores, MDatosCobradores, Sep1, MenuVtoComprobantes, Listasprecios, MenuTasIva, MSucursales, Sep2, MenuImpVentas})
        ModVentas.DropDownItems.AddRange(New ToolStripItem() {MPresup0, Separador9, Ventas, Cobranzas, Separador19, Procesaventas, Separador16, ConfVentas})
        ModFondos = New ToolStripMenuItem With {.Name = "ModFondos", .Text = "&Fondos"}
        Menuasientos = New ToolStripMenuItem With {.Name = "Menuasientos", .Text = "Movimientos"}
        MenuTransferencias = New ToolStripMenuItem With {.Name = "MenuTransferencias", .Text = "Transferencias"}
        MenuDebeHaber = New ToolStripMenuItem With {.Name = "MenuDebeHaber", .Text = "Asientos"}
        TsmChRech = New ToolStripMenuItem With {.Name = "TsmChRech", .Text = "Registración de cheques rechazados"}
        Menuasientos.DropDownItems.AddRange(New ToolStripItem() {MenuTransferencias, MenuDebeHaber, TsmChRech})
        Separador17 = New ToolStripSeparator With {.Name = "Separador17"}
        Procesarfondos = New ToolStripMenuItem With {.Name = "Procesarfondos", .Text = "Procesos"}
        CajaDiaria = New ToolStripMenuItem With {.Name = "CajaDiaria", .Text = "Caja diaria"}
        Concilia = New ToolStripMenuItem With {.Name = "Concilia", .Text = "Conciliación bancaria"}
        Inventarios = New ToolStripMenuItem With {.Name = "Inventarios", .Text = "Inventario de valores"}
        Separador12 = New ToolStripSeparator With {.Name = "Separador12"}
        TsmFlujo = New ToolStripMenuItem With {.Name = "TsmFlujo", .Text = "Presupuesto financiero"}
        Procesarfondos.DropDownItems.AddRange(New ToolStripItem() {CajaDiaria, Concilia, Inventarios, Separador12, TsmFlujo})
        Separador14 = New ToolStripSeparator With {.Name = "Separador14"}
        ConfFondos = New ToolStripMenuItem With {.Name = "ConfFondos", .Text = "Configuración"}
        Ctafondos = New ToolStripMenuItem With {.Name = "Ctafondos", .Text = "Cuentas de fondos"}
        MMoneda = New ToolStripMenuItem With {.Name = "MMoneda", .Text = "Monedas"}
        ToolStripMenuItem2 = New ToolStripSeparator With {.Name = "ToolStripMenuItem2"}
        CtaSucursales = New ToolStripMenuItem With {.Name = "CtaSucursales", .Text = "Sucursales"}
        ConfFondos.DropDownItems.AddRange(New ToolStripItem() {Ctafondos, MMoneda, ToolStripMenuItem2, CtaSucursales})
        ModFondos.DropDownItems.AddRange(New ToolStripItem() {Menuasientos, Separador17, Procesarfondos, Separador14, ConfFondos})
        MenuSdos = New ToolStripMenuItem With {.Name = "MenuSdos", .Text = "S&ueldos"}
        MenuFormNotas = New ToolStripMenuItem With {.Name = "MenuFormNotas", .Text = "Planilla horaria"}
        MenuNov = New ToolStripMenuItem With {.Name = "MenuNov", .Text = "Novedades de sueldos"}
        MenuSdos.DropDownItems.AddRange(New ToolStripItem() {MenuFormNotas, MenuNov})
        Herramientasfondos = New ToolStripMenuItem With {.Name = "Herramientasfondos", .Text = "&Herramientas"}
        MPeriodo = New ToolStripMenuItem With {.Name = "MPeriodo", .Text = "Período activo"}
        Empresa = New ToolStripMenuItem With {.Name = "Empresa", .Text = "Datos de la empresa"}
        Separador13 = New ToolStripSeparator With {.Name = "Separador13"}
        MCalculosFinancieros = New ToolStripMenuItem With {.Name = "MCalculosFinancieros", .Text = "Cálculos financieros"}
        MEstadísticas = New ToolStripMenuItem With {.Name = "MEstadísticas", .Text = "Estadísticas"}
        TsmPosiciónIVA = New ToolStripMenuItem With {.Name = "TsmPosiciónIVA", .Text = "Posición de IVA"}
        m_calc = New ToolStripMenuItem With {.Name = "m_calc", .Text = "Gráficos"}
        Separador11 = New ToolStripSeparator With {.Name = "Separador11"}
        Datos = New ToolStripMenuItem With {.Name = "Datos", .Text = "Datos"}
        Backup = New ToolStripMenuItem With {.Name = "Backup", .Text = "Copia de seguridad"}
        Restore = New ToolStripMenuItem With {.Name = "Restore", .Text = "Restaurar copia de seguridad"}
        Separador = New ToolStripSeparator With {.Name = "Separador"}
        Repararycompactar = New ToolStripMenuItem With {.Name = "Repararycompactar", .Text = "Reparar y compactar"}
        MeliminaDatos = New ToolStripMenuItem With {.Name = "MeliminaDatos", .Text = "Eliminar datos históricos"}
        Datos.DropDownItems.AddRange(New ToolStripItem() {Backup, Restore, Separador, Repararycompactar, MeliminaDatos})
        MenuCommando = New ToolStripMenuItem With {.Name = "MenuCommando", .Text = "Ventana de comandos"}
        Herramientasfondos.DropDownItems.AddRange(New ToolStripItem() {MPeriodo, Empresa, Separador13, MCalculosFinancieros, MEstadísticas, TsmPosiciónIVA, m_calc, Separador11, Datos, MenuCommando})
        MSist = New ToolStripMenuItem With {.Name = "MSist", .Text = "S&istema"}
        MUpdate = New ToolStripMenuItem With {.Name = "MUpdate", .Text = "Actualizar sistema"}
        MVersiónPremium = New ToolStripMenuItem With {.Name = "MVersiónPremium", .Text = "Versión Full!"}
        ToolStripMenuItem4 = New ToolStripSeparator With {.Name = "ToolStripMenuItem4"}
        MinimizarTodoToolStripMenuItem = New ToolStripMenuItem With {.Name = "MinimizarTodoToolStripMenuItem", .Text = "Minimizar todo"}
        RestaurarTodoToolStripMenuItem = New ToolStripMenuItem With {.Name = "RestaurarTodoToolStripMenuItem", .Text = "Restaurar todo"}
        MBloqueo = New ToolStripMenuItem With {.Name = "MBloqueo", .Text = "Bloquear terminal"}
        M1Ayuda = New ToolStripMenuItem With {.Name = "M1Ayuda", .Text = "Ayuda"}
        Mayuda = New ToolStripMenuItem With {.Name = "Mayuda", .Text = "Ayuda"}
        ToolStripMenuItem1 = New ToolStripSeparator With {.Name = "ToolStripMenuItem1"}
        MAsRem = New ToolStripMenuItem With {.Name = "MAsRem", .Text = "Asistencia remota"}
        MAcercaDe = New ToolStripMenuItem With {.Name = "MAcercaDe", .Text = "Acerca de..."}
        M1Ayuda.DropDownItems.AddRange(New ToolStripItem() {Mayuda, ToolStripMenuItem1, MAsRem, MAcercaDe})
        Salir = New ToolStripMenuItem With {.Name = "Salir", .Text = "Salir"}
        MSist.DropDownItems.AddRange(New ToolStripItem() {MUpdate, MVersiónPremium, ToolStripMenuItem4, MinimizarTodoToolStripMenuItem, RestaurarTodoToolStripMenuItem, MBloqueo, M1Ayuda, Salir})
        MainMenu1_AE.Items.AddRange(New ToolStripItem() {ModStock, ModCompras, ModVentas, ModFondos, MenuSdos, Herramientasfondos, MSist})
        TsmChRech.Image = My.Resources.DiarioAdd
        TlbClientes = New ToolStripButton With {.Name = "TlbClientes", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = "Clientes", .Image = My.Resources.Clientes}
        TlbBotones = New SeparadorAncho With {.Name = "TlbBotones", .AutoSize = False, .Width = 414}
        TlbPeríodo = New ToolStripButton With {.Name = "TlbPeríodo", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = ""}
        TlbPeríodoBotones = New SeparadorAncho With {.Name = "TlbPeríodoBotones", .AutoSize = False, .Width = 59}
        TlbUpdate = New ToolStripButton With {.Name = "TlbUpdate", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = "Actualizar sistema", .Image = My.Resources.Conectarse}
        TlbAtención = New ToolStripButton With {.Name = "TlbAtención", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = "Avisos del sistema", .Image = My.Resources.Nodedad}
        TlbPeríodo.DisplayStyle = ToolStripItemDisplayStyle.Text : TlbPeríodo.Font = New Font("Arial", 24.0!, FontStyle.Bold) : TlbPeríodo.ToolTipText = "Período activo"
        TlbAtención.Visible = False
        Toolbar1_AE = New ToolStrip With {.Name = "Toolbar1_AE", .GripStyle = ToolStripGripStyle.Hidden, .ImageScalingSize = New Size(24, 24), .Dock = DockStyle.Top, .AutoSize = False, .Height = 50}
        Toolbar1_AE.Items.AddRange(New ToolStripItem() {TlbClientes, TlbBotones, TlbPeríodo, TlbPeríodoBotones, TlbUpdate, TlbAtención})
        TSBRemitosCarga = New ToolStripButton With {.Name = "TSBRemitosCarga", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = "Carga de movimientos de stock", .Image = My.Resources.Add}
        TSBStockC = New ToolStripButton With {.Name = "TSBStockC", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = "Consulta de movimientos de stock", .Image = My.Resources.VerGrillaWellow}
        TSBListas = New ToolStripButton With {.Name = "TSBListas", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = "Listas de precios", .Image = My.Resources.SignDollar}
        Tls1 = New ToolStripSeparator With {.Name = "Tls1"}
        TSBComprasCarga = New ToolStripButton With {.Name = "TSBComprasCarga", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = "Carga de compras", .Image = My.Resources.AddRed}
        TSBIvaC = New ToolStripButton With {.Name = "TSBIvaC", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = "Registro de compras", .Image = My.Resources.VerGrillaRed}
        TSBOP = New ToolStripButton With {.Name = "TSBOP", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = "Carga de órdenes de pago", .Image = My.Resources.DollarAddRed}
        TSBSubP = New ToolStripButton With {.Name = "TSBSubP", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = "Subdiario de pagos", .Image = My.Resources.DollarFindRed}
        Tls2 = New ToolStripSeparator With {.Name = "Tls2"}
        TlbPresupAltas = New ToolStripButton With {.Name = "TlbPresupAltas", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = "Carga de presupuestos", .Image = My.Resources.AddWhite}
        Tls3 = New ToolStripSeparator With {.Name = "Tls3"}
        TSBVentasCarga = New ToolStripButton With {.Name = "TSBVentasCarga", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = "Carga de ventas", .Image = My.Resources.AddGreen}
        TSBIvaV = New ToolStripButton With {.Name = "TSBIvaV", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = "Registro de ventas", .Image = My.Resources.VerGrilla}
        TSBOC = New ToolStripButton With {.Name = "TSBOC", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = "Carga de recibos", .Image = My.Resources.DollarAddGreen}
        TSBSubC = New ToolStripButton With {.Name = "TSBSubC", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = "Subdiario de cobranzas", .Image = My.Resources.DollarFindGreen}
        Tls4 = New ToolStripSeparator With {.Name = "Tls4"}
        TSBTransf = New ToolStripButton With {.Name = "TSBTransf", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = "Transferencias", .Image = My.Resources.Transferencias}
        TSBAsientos = New ToolStripButton With {.Name = "TSBAsientos", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = "Asientos", .Image = My.Resources.DiarioAdd}
        TSBPresup = New ToolStripButton With {.Name = "TSBPresup", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = "Presupuesto financiero", .Image = My.Resources.Flujo}
        Tls5 = New ToolStripSeparator With {.Name = "Tls5"}
        TlbSueldosForm = New ToolStripButton With {.Name = "TlbSueldosForm", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = "Planilla horaria", .Image = My.Resources.VerGrillaGris}
        Tls6 = New ToolStripSeparator With {.Name = "Tls6"}
        ToolBar9 = New ToolStrip With {.Name = "ToolBar9", .GripStyle = ToolStripGripStyle.Hidden, .Dock = DockStyle.None, .AutoSize = True}
        ToolBar9.Items.AddRange(New ToolStripItem() {TSBRemitosCarga, TSBStockC, TSBListas, Tls1, TSBComprasCarga, TSBIvaC, TSBOP, TSBSubP, Tls2, TlbPresupAltas, Tls3, TSBVentasCarga, TSBIvaV, TSBOC, TSBSubC, Tls4, TSBTransf, TSBAsientos, TSBPresup, Tls5, TlbSueldosForm, Tls6})
        TSBRA = New ToolStripButton With {.Name = "TSBRA", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = "Resumen de artículos", .Image = My.Resources.FiltrarWellow}
        TSBInvStock = New ToolStripButton With {.Name = "TSBInvStock", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = "Inventario de stock", .Image = My.Resources.ResumenWellow}
        TSBMargStock = New ToolStripButton With {.Name = "TSBMargStock", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = "Márgenes de stock", .Image = My.Resources.SignPercent}
        Tls11 = New ToolStripSeparator With {.Name = "Tls11"}
        TSBRP = New ToolStripButton With {.Name = "TSBRP", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = "Resumen de cuenta de proveedores", .Image = My.Resources.ResumenRed}
        TSBCxP = New ToolStripButton With {.Name = "TSBCxP", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = "Comprobantes no pagados", .Image = My.Resources.FiltrarRed}
        TSBCronPagos = New ToolStripButton With {.Name = "TSBCronPagos", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = "Cronograma de pagos", .Image = My.Resources.ForwardRed}
        TSBResCompras = New ToolStripButton With {.Name = "TSBResCompras", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = "Resumen de compras", .Image = My.Resources.Folder_red}
        Tls12 = New ToolStripSeparator With {.Name = "Tls12"}
        TlbPresupConsulta = New ToolStripButton With {.Name = "TlbPresupConsulta", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = "Registro de presupuestos", .Image = My.Resources.VerGrillaWhite}
        Tls13 = New ToolStripSeparator With {.Name = "Tls13"}
        TSBRC = New ToolStripButton With {.Name = "TSBRC", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = "Resumen de cuenta de clientes", .Image = My.Resources.ResumenGreen}
        TSBCxC = New ToolStripButton With {.Name = "TSBCxC", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = "Comprobantes no cobrados", .Image = My.Resources.FiltrarGreen}
        TSBCronCobro = New ToolStripButton With {.Name = "TSBCronCobro", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = "Cronograma de cobros", .Image = My.Resources.Forward}
        TSBResVentas = New ToolStripButton With {.Name = "TSBResVentas", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = "Resumen de ventas", .Image = My.Resources.Folder_green}
        Tls14 = New ToolStripSeparator With {.Name = "Tls14"}
        TSBCaja = New ToolStripButton With {.Name = "TSBCaja", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = "Caja diaria", .Image = My.Resources.RCaja}
        TSBBancos = New ToolStripButton With {.Name = "TSBBancos", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = "Conciliación bancaria", .Image = My.Resources.RBancos}
        TSBValores = New ToolStripButton With {.Name = "TSBValores", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = "Inventario de valores", .Image = My.Resources.RValores}
        Tls15 = New ToolStripSeparator With {.Name = "Tls15"}
        TlbSueldosNov = New ToolStripButton With {.Name = "TlbSueldosNov", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = "Novedades de sueldos", .Image = My.Resources.Sueldos}
        Tls16 = New ToolStripSeparator With {.Name = "Tls16"}
        TSBCalc = New ToolStripButton With {.Name = "TSBCalc", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = "Gráficos", .Image = My.Resources.LineChart}
        TSBPosicionIva = New ToolStripButton With {.Name = "TSBPosicionIva", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = "Posición de IVA", .Image = My.Resources.Sumarios}
        TSBTareasFinancieras = New ToolStripButton With {.Name = "TSBTareasFinancieras", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = "Cálculos financieros", .Image = My.Resources.Importar}
        TSBEstadisticas = New ToolStripButton With {.Name = "TSBEstadisticas", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = "Estadísticas", .Image = My.Resources.Estadisticas}
        ToolBar10 = New ToolStrip With {.Name = "ToolBar10", .GripStyle = ToolStripGripStyle.Hidden, .Dock = DockStyle.None, .AutoSize = True}
        ToolBar10.Items.AddRange(New ToolStripItem() {TSBRA, TSBInvStock, TSBMargStock, Tls11, TSBRP, TSBCxP, TSBCronPagos, TSBResCompras, Tls12, TlbPresupConsulta, Tls13, TSBRC, TSBCxC, TSBCronCobro, TSBResVentas, Tls14, TSBCaja, TSBBancos, TSBValores, Tls15, TlbSueldosNov, Tls16, TSBCalc, TSBPosicionIva, TSBTareasFinancieras, TSBEstadisticas})
        TsButtonMas = New ToolStripButton With {.Name = "TsButtonMas", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = "Período siguiente (Ctrl: año)", .Image = My.Resources.Plus}
        TsButtonNoBorrar = New ToolStripButton With {.Name = "TsButtonNoBorrar", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = "Actualizar ventanas"}
        Toolbar4 = New ToolStrip With {.Name = "Toolbar4", .GripStyle = ToolStripGripStyle.Hidden, .Dock = DockStyle.None, .AutoSize = True}
        Toolbar4.Items.AddRange(New ToolStripItem() {TsButtonMas, TsButtonNoBorrar})
        TsButtonMenos = New ToolStripButton With {.Name = "TsButtonMenos", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = "Período anterior (Ctrl: año)", .Image = My.Resources.Minus}
        ToolStripButton4 = New ToolStripButton With {.Name = "ToolStripButton4", .DisplayStyle = ToolStripItemDisplayStyle.Image, .ToolTipText = ""}
        ToolBar11 = New ToolStrip With {.Name = "ToolBar11", .GripStyle = ToolStripGripStyle.Hidden, .Dock = DockStyle.None, .AutoSize = True}
        ToolBar11.Items.AddRange(New ToolStripItem() {TsButtonMenos, ToolStripButton4})
        TsButtonNoBorrar.Text = "=" : TsButtonNoBorrar.DisplayStyle = ToolStripItemDisplayStyle.Text
        ToolBar9.Left = 34 : ToolBar10.Left = 34
        _StatusBar1_Panel2 = New ToolStripStatusLabel With {.Name = "_StatusBar1_Panel2", .Text = "Sistema EC-Gestión", .BorderSides = ToolStripStatusLabelBorderSides.Right}
        ToolStripStatusLabel1 = New ToolStripStatusLabel With {.Name = "ToolStripStatusLabel1", .BorderSides = ToolStripStatusLabelBorderSides.Right}
        _StatusBar1_Panel3 = New ToolStripStatusLabel With {.Name = "_StatusBar1_Panel3", .BorderSides = ToolStripStatusLabelBorderSides.Right}
        _StatusBar1_Panel4 = New ToolStripStatusLabel With {.Name = "_StatusBar1_Panel4", .Spring = True, .TextAlign = ContentAlignment.MiddleLeft}
        Tsm80 = New ToolStripMenuItem With {.Name = "Tsm80", .Text = "80%"}
        Tsm100 = New ToolStripMenuItem With {.Name = "Tsm100", .Text = "100%"}
        Tsm110 = New ToolStripMenuItem With {.Name = "Tsm110", .Text = "110%"}
        Tsm120 = New ToolStripMenuItem With {.Name = "Tsm120", .Text = "120%"}
        Tsm130 = New ToolStripMenuItem With {.Name = "Tsm130", .Text = "130%"}
        TsmZoom = New ToolStripDropDownButton With {.Name = "TsmZoom", .Text = "80%"}
        TsmZoom.DropDownItems.AddRange(New ToolStripItem() {Tsm80, Tsm100, Tsm110, Tsm120, Tsm130})
        TsmClaro = New ToolStripMenuItem With {.Name = "TsmClaro", .Text = "Claro"}
        TsmOscuro = New ToolStripMenuItem With {.Name = "TsmOscuro", .Text = "Oscuro"}
        TsmWindows = New ToolStripMenuItem With {.Name = "TsmWindows", .Text = "Según Windows"}
        TsmFondo = New ToolStripDropDownButton With {.Name = "TsmFondo", .Text = "Fondo"}
        TsmFondo.DropDownItems.AddRange(New ToolStripItem() {TsmClaro, TsmOscuro, TsmWindows})
        TsmOpaco = New ToolStripMenuItem With {.Name = "TsmOpaco", .Text = "Opaco"}
        TsmTranslúcido = New ToolStripMenuItem With {.Name = "TsmTranslúcido", .Text = "Translúcido"}
        TsmTransparente = New ToolStripMenuItem With {.Name = "TsmTransparente", .Text = "Transparente"}
        TsmTransp = New ToolStripDropDownButton With {.Name = "TsmTransp", .Text = "Opaco"}
        TsmTransp.DropDownItems.AddRange(New ToolStripItem() {TsmOpaco, TsmTranslúcido, TsmTransparente})
        StatusBar1_AE = New StatusStrip With {.Name = "StatusBar1_AE"}
        StatusBar1_AE.Items.AddRange(New ToolStripItem() {_StatusBar1_Panel2, ToolStripStatusLabel1, _StatusBar1_Panel3, _StatusBar1_Panel4, TsmZoom, TsmFondo, TsmTransp})
        LbSupervisor = New Label With {.Name = "LbSupervisor", .Text = "SUPERVISOR", .AutoSize = True, .ForeColor = Color.Red, .BackColor = Color.Transparent, .Visible = False}
        Label2 = New Label With {.Name = "Label2", .Size = New Size(1, 1), .Location = New Point(0, 60)}
        TlbProgressBar = New ProgressBar With {.Name = "TlbProgressBar", .Height = 8, .Step = 1, .Visible = False}
        Picture1 = New PictureBox With {.Name = "Picture1", .Size = New Size(0, 0), .Visible = False}
        Controls.AddRange(New Control() {LbSupervisor, TlbProgressBar, ToolBar9, ToolBar10, Toolbar4, ToolBar11, Label2, Picture1, Toolbar1_AE, MainMenu1_AE, StatusBar1_AE})
        MainMenuStrip = MainMenu1_AE
        Name = "Principal"
        Text = "EC-Gestión"
        StartPosition = FormStartPosition.Manual
        Location = New Point(0, 0)
        ClientSize = New Size(1000, 136)
        KeyPreview = True
        ResumeLayout(False)
        PerformLayout()
    End Sub

    ''' <summary>
    ''' A separator that keeps the Width given to it with AutoSize off (AjustesVisuales widens two of
    ''' them to leave room for the toolbars laid over Toolbar1_AE); Mono's ToolStrip would reset it.
    ''' </summary>
    Private Class SeparadorAncho
        Inherits ToolStripSeparator
        Public Overrides Function GetPreferredSize(constrainingSize As Size) As Size
            Return If(AutoSize, MyBase.GetPreferredSize(constrainingSize), Size)
        End Function
    End Class
End Class
