Partial Friend Class Principal

    ''' <summary>
    ''' Runs before Principal_Shown opens Introducción: command line, machine ids, licence expiry,
    ''' paths and the saved appearance, which Introducción already uses.
    ''' </summary>
    Private Sub Principal_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Registers the main window, the owner of the other forms, while it is not yet shown.
        MueveForms(Me, 1)
        MiCommand = Command()
        ' The date boxes (00/00/0000) take Windows' es-AR short date, dd/MM/yyyy; Mono's is d/M/yyyy.
        Dim Cultura = CType(Globalization.CultureInfo.CurrentCulture.Clone(), Globalization.CultureInfo)
        Cultura.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        Threading.Thread.CurrentThread.CurrentCulture = Cultura : Globalization.CultureInfo.DefaultThreadCurrentCulture = Cultura
        Sep = Application.CurrentCulture.NumberFormat.NumberDecimalSeparator
        ' Mid(UID, 3) is the machine key; prefix and letters-only name keep the scratch table names valid.
        UID = "ID" & System.Text.RegularExpressions.Regex.Replace(Environment.MachineName, "\W", "")
        IdBloqueoPuro = (From Placa In Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces
                         Where Placa.NetworkInterfaceType <> Net.NetworkInformation.NetworkInterfaceType.Loopback
                         Select Mac = Placa.GetPhysicalAddress.ToString Where Mac <> "").DefaultIfEmpty(Mid(UID, 3)).First ' a machine with no card's address: its name
        IdBloqueo = IdBloqueoPuro
        ' This version of the program may be used for six months from its build; then it must be updated.
        Caducadi = DateAdd(DateInterval.Month, 6, FileDateTime(Application.ExecutablePath).Date)
        Caduca = Val(Year(Caducadi) & Format(Month(Caducadi), "00"))
        MiEscPath = My.Computer.FileSystem.SpecialDirectories.Desktop
        MiDownPath = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "Downloads")
        MiOriginalSize = Size
        LetraGrande = GetSetting("EC Gestión", "Settings", "Letra", 0)
        TsmClaro_Click({TsmOscuro, TsmClaro, TsmWindows}(GetSetting("EC Gestión", "Settings", "Fondo", 1)), Nothing)
        TsmTransp_Click({TsmOpaco, TsmTranslúcido, TsmTransparente}(GetSetting("EC Gestión", "Settings", "Opacidad", 0)), Nothing)
    End Sub

    ''' <summary>
    ''' Called by Introducción after a valid login: loads the company's settings from FEmpres, checks
    ''' the licence and sets the active period.
    ''' </summary>
    Public Sub ArrancaSistema()
        Dim MiDB As DAO.Database = ConectarBD(MiRuta)
        Dim MiTabla As DAO.Recordset = MiDB.OpenRecordset("Select top 1 * from " & MNube & "FEmpres", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        With MiTabla
            Usuario = .Fields("nombre").Value
            Domicilio = NulltoNada(.Fields("direccion").Value) : Telefonos = NulltoNada(.Fields("telefonos").Value)
            NombreE = .Fields("NombreE").Value : MailE = .Fields("MailE").Value : MailS = .Fields("MailS").Value
            Leyenda = NulltoNada(.Fields("Leyenda").Value) : LeyendaME = NulltoNada(.Fields("LeyendaME").Value)
            NombrePresup = NulltoNada(.Fields("NombrePresup").Value) : CBU = NulltoNada(.Fields("CBU").Value)
            TasaIVA = Nulo(.Fields("TasaIVA").Value, 1)
            CatIva = Nulo(.Fields("CatIva").Value, 1) : Ret_IVA = Nulo(.Fields("Ret_IVA").Value, 1) : RetGcias = Nulo(.Fields("RetGcias").Value, 1)
            RetIB = Nulo(.Fields("RetIB").Value, 1) : Ret_SUSS = Nulo(.Fields("Ret_SUSS").Value, 1) : OPago = Nulo(.Fields("OPago").Value, 1)
            Recibos = Nulo(.Fields("Recibos").Value, 1) : Factura = Nulo(.Fields("Factura").Value, 1) : RG1361 = Nulo(.Fields("RG1361").Value, 1)
            CatStock = Nulo(.Fields("CatStock").Value, 1)
            Lector = Nulo(.Fields("Lector").Value, 1) : VtaCdo = Nulo(.Fields("VtaCdo").Value, 1) : CompraCdo = Nulo(.Fields("CompraCdo").Value, 1)
            Remitos = Nulo(.Fields("Remitos").Value, 1) : AjStock = Nulo(.Fields("AjStock").Value, 1) : StNegativo = Nulo(.Fields("StNegativo").Value, 1)
            ImpAjMan = Nulo(.Fields("ImpAjMan").Value, 1) : PerIVA = Nulo(.Fields("PerIVA").Value, 1) : PerIB = Nulo(.Fields("PerIB").Value, 1)
            PerGc = Nulo(.Fields("PerGc").Value, 1) : ListaCosto = Nulo(.Fields("ListaCosto").Value, 1) : RECE = Nulo(.Fields("RECE").Value, 1)
            WSConsultaPadron = Nulo(.Fields("WSConsultaPadron").Value, 1) : TipoMail = Nulo(.Fields("TipoMail").Value, 1)
            DetalleCompras = Nulo(.Fields("DetalleCompras").Value, 1) : DescUnif = Nulo(.Fields("DescUnif").Value, 1) : NoRegFuturo = Nulo(.Fields("NoRegFuturo").Value, 1)
            Limite = .Fields("subdiario").Value
            Limitet = Strings.Right(Limite, 2) & "/" & Strings.Left(Limite, 4)
            Limited = Date.FromOADate(DateAdd(DateInterval.Month, 1, CDate(Limitet)).ToOADate - 1)
            Ultimocierre = NulltoFecha(.Fields("fechacierr").Value, 0)
            CierreIVA = .Fields("CierreIVA").Value
            UltimocierreIVA = NulltoFecha(.Fields("FechaIVA").Value, 0)
            ' The period active when the program was last closed, or the current month.
            If Nulo(.Fields("mesactivo").Value, 1) = 0 Then
                Controlm = Month(Today) : Controla = Year(Today)
            Else
                Controlm = Strings.Right(.Fields("mesactivo").Value, 2) : Controla = Strings.Left(.Fields("mesactivo").Value, 4)
            End If
            .Close()
        End With
        MiDB.Close()
        Bloqueo()
        ActualizaPeriodo()
        Error1()
        _StatusBar1_Panel4.Text = NroEmpresa & "- " & Usuario
        Text = "EC-Gestión - " & NroEmpresa & "- " & Usuario
        ' Applies the saved zoom; it also marks the functions of the free version (Liberado False).
        Tsm80_Click({Tsm80, Tsm100, Tsm110, Tsm120, Tsm130}(LetraGrande), Nothing)
    End Sub

    Private Sub Principal_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 1)
    End Sub

    Private Sub MAcercaDe_Click(sender As Object, e As EventArgs) Handles MAcercaDe.Click
        MsgBox("Sistema EC-Gestión" & vbCrLf & "Versión " & My.Application.Info.Version.ToString & vbCrLf & vbCrLf & My.Application.Info.Copyright, MsgBoxStyle.Information, "Acerca de EC-Gestión")
    End Sub

    Private Sub MAsRem_Click(sender As Object, e As EventArgs) Handles MAsRem.Click
        Asistencia.ShowDialog()
    End Sub

    ''' <summary>
    ''' Locks the terminal: the login is asked again, as on start-up.
    ''' </summary>
    Private Sub MBloqueo_Click(sender As Object, e As EventArgs) Handles MBloqueo.Click
        Introducción.ShowDialog()
    End Sub

End Class
