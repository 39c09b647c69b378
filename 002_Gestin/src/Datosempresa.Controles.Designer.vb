<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Datosempresa
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Friend WithEvents SSTab1 As System.Windows.Forms.TabControl
    Private WithEvents _SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Private WithEvents _SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents Acepta As System.Windows.Forms.Button
    Public WithEvents Cancela As System.Windows.Forms.Button

    'Diseño perdido: crea los controles declarados, en filas, para que cada uno pueda usarse.
    Private Sub InitializeComponent()
        ToolTip1 = New ToolTip : CMDOpen = New OpenFileDialog : SSTab1 = New TabControl
        _SSTab1_TabPage0 = New TabPage("Empresa") : _SSTab1_TabPage1 = New TabPage("Módulo ventas") : TabPage2 = New TabPage("Módulo compras y stock") : TabPage3 = New TabPage("Seguridad") : TabPage1 = New TabPage("Estudio")
        GroupBox3 = New GroupBox With {.Text = "Compras"} : GroupBox2 = New GroupBox With {.Text = "Stock"}
        TxNombre = New TextBox : TxDomicilio = New TextBox : TxTelefono = New TextBox : TxCUIT = New TextBox : TxClave = New TextBox With {.PasswordChar = "*"c} : TxSqlServer = New TextBox : TxSqlDatabase = New TextBox : TxSqlUsuario = New TextBox : TxSqlPassword = New TextBox
        TextTasaIva = New TextBox : TextCd_0 = New TextBox : TextCd_1 = New TextBox : TextCd_2 = New TextBox : TextCd_3 = New TextBox : TxLeyenda = New TextBox : TxLeyendaME = New TextBox : TxPresup = New TextBox : TxEstudio = New TextBox : TxMail_0 = New TextBox : TxMail_1 = New TextBox
        MaskNumero = New MaskedTextBox("999") : MaskCBU = New MaskedTextBox("9999999999999999999999")
        MaskCuit_0 = New MaskedTextBox("99-99999999-9") With {.PromptChar = " "c, .TextMaskFormat = MaskFormat.IncludePromptAndLiterals} : MaskCuit_1 = New MaskedTextBox("99-99999999-9") With {.PromptChar = " "c, .TextMaskFormat = MaskFormat.IncludePromptAndLiterals}
        CbTipoMail = New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList} : CbTipoMail.Items.AddRange({"0- SMTP", "1- MAPI sin formato", "2- MAPI con formato"})
        CbTipoFE = New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList} : CbTipoFE.Items.AddRange({"1- Productos", "2- Servicios"})
        ChRI = New CheckBox With {.Text = "Responsable inscripto"} : ChRegistroFuturo = New CheckBox With {.Text = "No registrar fechas futuras"} : Check8 = New CheckBox With {.Text = "RG 1361"}
        ChFE = New CheckBox With {.Text = "Factura electrónica"} : Check17 = New CheckBox With {.Text = "Consulta padrón AFIP"} : ChDesc = New CheckBox With {.Text = "Descuento unificado"} : Check1 = New CheckBox With {.Text = "Lector de códigos"}
        ChContado = New CheckBox With {.Text = "Ventas de contado"} : Check12 = New CheckBox With {.Text = "Percibe IVA"} : Check13 = New CheckBox With {.Text = "Percibe IIBB"} : Check16 = New CheckBox With {.Text = "Percibe Ganancias"} : Check14 = New CheckBox With {.Text = "Lista a costo"}
        CheckBox1 = New CheckBox With {.Text = "Compras de contado"} : Check6 = New CheckBox With {.Text = "Retiene IVA"} : Check7 = New CheckBox With {.Text = "Retiene Ganancias"} : Check2 = New CheckBox With {.Text = "Retiene IIBB"} : Check9 = New CheckBox With {.Text = "Retiene SUSS"} : ChDetalles = New CheckBox With {.Text = "Detalle de compras"}
        CheckSt = New CheckBox With {.Text = "Lleva stock"} : Check3 = New CheckBox With {.Text = "Ajusta stock"} : Check10 = New CheckBox With {.Text = "Imprime ajustes manuales"} : Check11 = New CheckBox With {.Text = "Admite stock negativo"}
        Command4 = New Button With {.Text = "Logotipo..."} : Button5 = New Button With {.Text = "Ingresar a AFIP"} : Button2 = New Button With {.Text = "Copiar pantalla"} : Button8 = New Button With {.Text = "Imprimir pantalla"}
        CmAgrega = New Button With {.Text = "Agregar usuario"} : CmModifica = New Button With {.Text = "Modificar usuario"} : CmElimina = New Button With {.Text = "Eliminar usuario"} : CmPermisos = New Button With {.Text = "Permisos"}
        Acepta = New Button With {.Text = "Aceptar"} : Cancela = New Button With {.Text = "Cancelar"}
        PicDestino = New PictureBox With {.SizeMode = PictureBoxSizeMode.Zoom} : picIcon = New PictureBox
        LbABM = New Label With {.Text = "A/B/M", .Visible = False} : LbContra = New Label With {.Text = "Contraseña de acceso: ", .Visible = False} : LbPermisos = New Label
        Label1 = New Label : Label2 = New Label : Label3 = New Label : Label4 = New Label : Label5 = New Label With {.Text = "Tamaño de la base (MB):"} : Label6 = New Label : Label7 = New Label With {.Text = "Servidor SQL:"} : Label8 = New Label With {.Text = "CBU:"} : Label9 = New Label With {.Text = "Última orden de cobro:"}
        Label10 = New Label With {.Text = "Clave fiscal:"} : Label11 = New Label With {.Text = "Nombre del presupuesto:"}
        Label12 = New Label : Label13 = New Label With {.Text = "Leyenda moneda extranjera:"} : Label14 = New Label : Label15 = New Label : Label16 = New Label With {.Text = "Base de datos SQL:"} : Label17 = New Label : Label18 = New Label With {.Text = "Usuario SQL:"} : Label19 = New Label With {.Text = "Contraseña SQL:"}
        Label20 = New Label : Label21 = New Label With {.Text = "Teléfonos:"} : Label42 = New Label : Label43 = New Label With {.Text = "C.U.I.T. para AFIP:"}
        _lblLabels_0 = New Label With {.Text = "Número de empresa:"} : _lblLabels_1 = New Label With {.Text = "Nombre o razón social:"} : _lblLabels_2 = New Label With {.Text = "C.U.I.T.:"} : _lblLabels_3 = New Label With {.Text = "Domicilio:"} : _lblLabels_5 = New Label With {.Text = "Envío de e-mails:"}
        _lblLabels_6 = New Label With {.Text = "Última orden de pago:"} : _lblLabels_7 = New Label With {.Text = "Último asiento de fondos:"} : _lblLabels_8 = New Label With {.Text = "Tasa de IVA (%):"} : _lblLabels_9 = New Label With {.Text = "Copias de facturas:"}
        _lblLabels_10 = New Label With {.Text = "Copias de recibos:"} : _lblLabels_11 = New Label With {.Text = "Leyenda:"} : _lblLabels_12 = New Label : _lblLabels_13 = New Label : _lblLabels_14 = New Label With {.Text = "Copias de órdenes de pago:"} : _lblLabels_15 = New Label With {.Text = "Copias de remitos:"}
        _lblLabels_16 = New Label With {.Text = "Estudio contable:"} : _lblLabels_17 = New Label With {.Text = "C.U.I.T. del estudio:"} : _lblLabels_18 = New Label With {.Text = "E-mail del estudio:"} : _lblLabels_22 = New Label With {.Text = "E-mail de sueldos:"}
        CopiarTSM = New ToolStripMenuItem("Copiar") With {.Name = "CopiarTSM"} : CortarTSM = New ToolStripMenuItem("Cortar") With {.Name = "CortarTSM"} : PegarTSM = New ToolStripMenuItem("Pegar") With {.Name = "PegarTSM"}
        ToolStripMenuItem1 = New ToolStripSeparator With {.Name = "ToolStripMenuItem1"} : EliminarFilaTSM = New ToolStripMenuItem("Eliminar fila") With {.Name = "EliminarFilaTSM"}
        ContextMenuStrip1 = New ContextMenuStrip : ContextMenuStrip1.Items.AddRange(New ToolStripItem() {CopiarTSM, CortarTSM, PegarTSM, ToolStripMenuItem1, EliminarFilaTSM})
        DGVUsuariosUsuario = New DataGridViewTextBoxColumn With {.Name = "DGVUsuariosUsuario", .HeaderText = "Usuario"} : DGVUsuariosContraseña = New DataGridViewTextBoxColumn With {.Name = "DGVUsuariosContraseña", .HeaderText = "Contraseña", .Visible = False}
        DGVUsuariosViejoUsuario = New DataGridViewTextBoxColumn With {.Name = "DGVUsuariosViejoUsuario", .Visible = False}
        DGVPermisosPUsuario = New DataGridViewTextBoxColumn With {.Name = "DGVPermisosPUsuario", .DataPropertyName = "PUsuario", .Visible = False} : DGVPermisosPModulo = New DataGridViewTextBoxColumn With {.Name = "DGVPermisosPModulo", .DataPropertyName = "PModulo", .HeaderText = "Módulo"}
        DGVPermisosPTipo = New DataGridViewComboBoxColumn With {.Name = "DGVPermisosPTipo", .DataPropertyName = "PTipo", .HeaderText = "Permiso"} : DGVPermisosPTipo.Items.AddRange("Todo", "Nada", "C", "CA", "CM", "CB", "CAM", "CAB", "CMB", "CAMB")
        DGVPermisosPObsNombre = New DataGridViewTextBoxColumn With {.Name = "DGVPermisosPObsNombre", .DataPropertyName = "PObsNombre", .Visible = False} : DGVPermisosPObsDetalle = New DataGridViewTextBoxColumn With {.Name = "DGVPermisosPObsDetalle", .DataPropertyName = "PObsDetalle", .HeaderText = "Restricción"}
        DataGridViewTextBoxColumn1 = New DataGridViewTextBoxColumn With {.Name = "DataGridViewTextBoxColumn1", .HeaderText = "PC"} : DataGridViewTextBoxColumn2 = New DataGridViewTextBoxColumn With {.Name = "DataGridViewTextBoxColumn2", .HeaderText = "Ruta del programa"}
        DGVUsuarios = New DataGridView With {.Name = "DGVUsuarios", .AllowUserToAddRows = False, .ReadOnly = True, .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .ContextMenuStrip = ContextMenuStrip1}
        DGVPermisos = New DataGridView With {.Name = "DGVPermisos", .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .ReadOnly = True, .ContextMenuStrip = ContextMenuStrip1}
        DGVRutas = New DataGridView With {.Name = "DGVRutas", .AllowUserToAddRows = False, .ReadOnly = True, .ContextMenuStrip = ContextMenuStrip1}
        DGVUsuarios.Columns.AddRange(DGVUsuariosUsuario, DGVUsuariosContraseña, DGVUsuariosViejoUsuario)
        DGVPermisos.Columns.AddRange(DGVPermisosPUsuario, DGVPermisosPModulo, DGVPermisosPTipo, DGVPermisosPObsNombre, DGVPermisosPObsDetalle)
        DGVRutas.Columns.AddRange(DataGridViewTextBoxColumn1, DataGridViewTextBoxColumn2)

        Ubica(_SSTab1_TabPage0, 8, _lblLabels_0, MaskNumero, _lblLabels_1, TxNombre, _lblLabels_2, MaskCuit_0, ChRI, ChRegistroFuturo, _lblLabels_3, TxDomicilio, Label21, TxTelefono,
              _lblLabels_5, CbTipoMail, Label43, TxCUIT, Label10, TxClave, Button5, Command4, Label8, MaskCBU, Label7, TxSqlServer, Label16, TxSqlDatabase, Label18, TxSqlUsuario, Label19, TxSqlPassword,
              Label5, Label1, Label9, Label2, _lblLabels_6, Label3, _lblLabels_7, Label4, LbContra, picIcon)
        PicDestino.SetBounds(570, 340, 180, 100) : _SSTab1_TabPage0.Controls.Add(PicDestino)
        Ubica(_SSTab1_TabPage1, 8, _lblLabels_8, TextTasaIva, _lblLabels_9, TextCd_1, _lblLabels_10, TextCd_2, _lblLabels_11, TxLeyenda, Label13, TxLeyendaME, Label11, TxPresup, ChFE, CbTipoFE, Check17, ChDesc,
              Check12, Check13, Check16, Check14, Check8, Check1, ChContado, _lblLabels_12, _lblLabels_13, Label12, Label42)
        GroupBox3.SetBounds(4, 4, 760, Ubica(GroupBox3, 20, _lblLabels_14, TextCd_0, CheckBox1, ChDetalles, Check6, Check7, Check2, Check9, Label6, Label14))
        GroupBox2.SetBounds(4, GroupBox3.Bottom + 4, 760, Ubica(GroupBox2, 20, CheckSt, Check3, Check10, Check11, _lblLabels_15, TextCd_3, Label15, Label17))
        TabPage2.Controls.AddRange(New Control() {GroupBox3, GroupBox2})
        DGVUsuarios.SetBounds(8, 8, 300, 200) : DGVPermisos.SetBounds(316, 8, 440, 290) : DGVRutas.SetBounds(8, 306, 748, 110)
        TabPage3.Controls.AddRange(New Control() {DGVUsuarios, DGVPermisos, DGVRutas})
        Ubica(TabPage3, 420, CmAgrega, CmModifica, CmElimina, CmPermisos, LbPermisos, LbABM, Label20)
        Ubica(TabPage1, 8, _lblLabels_16, TxEstudio, _lblLabels_17, MaskCuit_1, _lblLabels_18, TxMail_0, _lblLabels_22, TxMail_1)
        SSTab1.TabPages.AddRange(New TabPage() {_SSTab1_TabPage0, _SSTab1_TabPage1, TabPage2, TabPage3, TabPage1})
        SSTab1.SetBounds(0, 0, 780, 500)
        Me.Controls.Add(SSTab1) : Ubica(Me, 510, Acepta, Cancela, Button2, Button8)
        Me.ClientSize = New Size(780, 545) : Me.KeyPreview = True : Me.CancelButton = Cancela : Me.StartPosition = FormStartPosition.CenterParent : Me.Name = "Datosempresa" : Me.Text = "Datos de la empresa"
        For Each Campo In GetType(Datosempresa).GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) ' cada control lleva el nombre de su campo
            If TypeOf Campo.GetValue(Me) Is Control AndAlso Campo.Name.StartsWith("_") AndAlso CType(Campo.GetValue(Me), Control).Name = "" Then CType(Campo.GetValue(Me), Control).Name = Campo.Name.Substring(1)
        Next
    End Sub

    'Pone los controles en filas de cuatro dentro de Padre, desde Y; devuelve la altura ocupada.
    Private Function Ubica(ByVal Padre As Control, ByVal Y As Integer, ByVal ParamArray Hijos() As Control) As Integer
        For i As Integer = 0 To Hijos.Length - 1
            Hijos(i).SetBounds(8 + (i Mod 4) * 188, Y + (i \ 4) * 30, 180, 26)
            Padre.Controls.Add(Hijos(i))
        Next
        Return Y + ((Hijos.Length + 3) \ 4) * 30 + 4
    End Function
End Class
