' Adds or edits one client row in the VCuit table, choosing the path from the mode text in
' Lbmotivo set by the calling screen. Load fills the combos, then prefills the fields from the
' caller's grid or from the database. MaskCuit_Validating rejects a CUIT that is malformed or
' already taken. Acepta_Click writes the row, and when a client's CUIT or name changes it first
' rewrites the related sales and collection tables. It then hands the result back to ZVentascarga
' or ZClientes. The mode strings must match exactly across Load, Shown, Validating and Acepta,
' since each branch compares them literally.
Imports DAO
Imports DAO.DBEngine
Imports System.Runtime.InteropServices

Friend Class ZClientesaltas
    Inherits System.Windows.Forms.Form
    ReadOnly Mdb As DAO.DBEngine = New DBEngine
    ''' <summary>
    ''' Filled at the end of Load with up to 100 stored city names and attached as TxLocalidad's
    ''' suggestion list.
    ''' </summary>
    Dim AutoCompleteLocalidad As AutoCompleteStringCollection = New AutoCompleteStringCollection

    ''' <summary>
    ''' Makes Enter act like Tab in every control except buttons. Returning True swallows the Enter
    ''' key. On a button, False lets the Enter through so the button still clicks.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        Dim Retorno As Boolean = False

        If keyData = Keys.Enter Then
            If TryCast(ActiveControl, Button) Is Nothing Then
                Retorno = True
                SendKeys.Send("{TAB}")
            End If
        End If

        Return Retorno
    End Function

    Private Sub Acepta_Click(Sender As Object, e As EventArgs) Handles Acepta.Click
        Dim Tablai As DAO.Recordset

        ' "  -        - " is the text of the CUIT mask with no digits typed. Seller and date are
        ' optional, but CUIT, client type, price list and name are required in every mode.
        If MaskCuit.Text = "  -        - " Or Combotipoprove.Text = "" Or CbImp.Text = "" _
            Or TxNombre.Text = "" Then
            MuestraTooltip("Faltan datos necesarios para registrar este cliente.", Sender, 1)
        ElseIf Lbmotivo.Text = "modif x domicilio" And (TxDomicilio.Text = "" Or TxLocalidad.Text = "") Then
            MuestraTooltip("Faltan datos necesarios para registrar este cliente.", Sender, 1)
        Else
            Dim Cdb As Database = ConectarBD(MiRuta)
            Tablai = Cdb.OpenRecordset("Select * from " & MNube & "VCuit where cuit='" & MaskCuit.Text & "'",
                            RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges)

            ' These three modes start from a CUIT fixed by the caller. If VCuit has no row for it
            ' yet, the same save creates one.
            If Lbmotivo.Text = "modif x comprobante" Or Lbmotivo.Text = "modif x info" _
            Or Lbmotivo.Text = "modif x domicilio" Then
                If Tablai.EOF Then
                    Tablai.AddNew()
                Else
                    Tablai.Edit()
                End If
            ElseIf Lbmotivo.Text = "modif x proveedores" Then
                ' The CUIT is compared with the grid's current row. If the user changed it, the
                ' old CUIT is rewritten in four related tables before the client row itself, so
                ' their rows stay linked to the client.
                If MaskCuit.Text <> Gestión.ZClientes.DGV("DGVCuit", Gestión.ZClientes.DGV.CurrentRow.Index).Value _
                Then
                    'Actualizo clientes donde usé el cuit
                    Cdb.Execute("Update " & MNube & "VVentas set cuit='" & MaskCuit.Text _
                    & "' where cuit='" + Gestión.ZClientes.DGV("DGVCuit", Gestión.ZClientes.DGV.CurrentRow.Index).Value _
                    + "'")
                    Cdb.Execute("Update " & MNube & "VCobros set cuit='" & MaskCuit.Text _
                    & "' where cuit='" + Gestión.ZClientes.DGV("DGVCuit", Gestión.ZClientes.DGV.CurrentRow.Index).Value _
                    + "'")
                    Cdb.Execute("Update " & MNube & "VMasiva set cuit='" & MaskCuit.Text _
                    & "' where cuit='" + Gestión.ZClientes.DGV("DGVCuit", Gestión.ZClientes.DGV.CurrentRow.Index).Value _
                    + "'")
                    Cdb.Execute("Update " & MNube & "VMasivaDet set cuit='" & MaskCuit.Text _
                    & "' where cuit='" + Gestión.ZClientes.DGV("DGVCuit", Gestión.ZClientes.DGV.CurrentRow.Index).Value _
                    + "'")
                    ' The recordset opened on the new CUIT is empty, so it is reopened on the old
                    ' CUIT. Tablai.Edit below then rewrites that existing row, including its Cuit
                    ' field.
                    Tablai.Close()
                    Tablai = Cdb.OpenRecordset("Select * from " & MNube & "VCuit where cuit='" _
                    & Gestión.ZClientes.DGV("DGVCuit", Gestión.ZClientes.DGV.CurrentRow.Index).Value & "'")
                End If
                ' This runs after any CUIT rewrite, so filtering by the new CUIT also reaches the
                ' rows just moved. Single quotes are doubled so a name containing one stays inside
                ' the SQL literal.
                If TxNombre.Text <> Gestión.ZClientes.DGV("DGVProveedor", Gestión.ZClientes.DGV.CurrentRow.Index).Value _
                Then
                    'Actualizo clientes donde usé el proveedor
                    Cdb.Execute("Update " & MNube & "VVentas set proveedor='" & Replace(TxNombre.Text, "'", "''") _
                    & "' where cuit='" & MaskCuit.Text & "'")
                    Cdb.Execute("Update " & MNube & "VCobros set proveedor='" & Replace(TxNombre.Text, "'", "''") _
                    & "' where cuit='" & MaskCuit.Text & "'")
                    Cdb.Execute("Update " & MNube & "VMasiva set proveedor='" & Replace(TxNombre.Text, "'", "''") _
                    & "' where cuit='" & MaskCuit.Text & "'")
                End If
                Tablai.Edit()
            Else
                ' "alta x comprobante", "alta x proveedores" and any other mode text always insert
                ' a new row.
                Tablai.AddNew()
            End If
            Tablai!Cuit = MaskCuit.Text
            Tablai!proveedor = LTrim(TxNombre.Text)
            ' Combo entries are built as "code- name" in Load, so the first two characters are the
            ' code: "05- X" stores "05".
            Tablai!tipo_prove = Strings.Left(Combotipoprove.Text, 2)
            ' "Ninguno" is the entry added by hand in Load, and it stores a null seller instead of
            ' a code.
            If CbVen.Text = "Ninguno" Then
                Tablai!vende = System.DBNull.Value
            Else
                Tablai!vende = Strings.Left(CbVen.Text, 2)
            End If
            Tablai!lista = Strings.Left(CbImp.Text, 2)
            Tablai!recargo = TextDesc.Text
            Tablai!domicilio = TxDomicilio.Text
            Tablai!ciudad = TxLocalidad.Text
            Tablai!email = TxMail.Text
            Tablai!telefonos = TxTelefono.Text
            Tablai!contacto = TxContacto.Text
            Tablai!cmemo = TxMemo.Text
            If MaskFecha.Text <> "  /  /" Then
                'Con System.DBNull.Value vacío el campo, con "" genera error
                Tablai!Vto_CI = MaskFecha.Text
            Else
                Tablai!Vto_CI = System.DBNull.Value
            End If
            Tablai!PercIB = TextPercIB.Text

            Tablai.Update()

            Tablai.Close()

            ' Returns the saved name, type code, memo and seller to the comprobantes screen before
            ' closing.
            If Lbmotivo.Text = "alta x comprobante" Then
                'Vuelvo a la pantalla COMPROBANTES
                Gestión.ZVentascarga.TextProveedor.Text = TxNombre.Text
                Gestión.ZVentascarga.LbTP.Text = Strings.Left(Combotipoprove.Text, 2)
                Gestión.ZVentascarga.LbObs.Text = TxMemo.Text
                If CbVen.Text <> "Ninguno" Then
                    ' The seller text is rebuilt in the same "code- name" form as the combo so the
                    ' target combo shows it identically.
                    Tablai = Cdb.OpenRecordset("Select codigo+'- '+nombre from VVende where codigo='" _
                    & Strings.Left(CbVen.Text, 2) & "'", RecordsetTypeEnum.dbOpenForwardOnly)
                    Gestión.ZVentascarga.CbVen.Text = Tablai(0).Value
                    Tablai.Close()
                End If

                'Busco el puntero como si hubiera hecho un orden y los hubiera recorrido para llegar al proveedor buscado.
                Tablai = Cdb.OpenRecordset("Select count(cuit) from " & MNube & "VCuit where proveedor<'" & Replace(TxNombre.Text, "'", "''") & "'", 4)

                PunteCliente = Tablai(0).Value

                Tablai.Close()

                Cdb.Close()

                'Cierro y vuelvo a COMPROBANTES
            ElseIf Lbmotivo.Text = "alta x proveedores" Or Lbmotivo.Text = "modif x proveedores" Then
                Cdb.Close()
                'Vuelvo a la pantalla PROVEEDORES
                Gestión.ZClientes.GetData()
            End If
            RemoveHandler MaskCuit.Validating, AddressOf MaskCuit_Validating ' saved: Mono's Close validates every control, and the CUIT is now in use
            Me.Close()
        End If
    End Sub

    Private Sub Cancela_Click(Sender As Object, e As EventArgs) Handles Cancela.Click
        Me.Close()
    End Sub

    Private Sub CbImp_SelectedIndexChanged(Sender As Object, e As EventArgs) _
    Handles CbImp.SelectedIndexChanged, Combotipoprove.SelectedIndexChanged

        ' Shared by both combos. Sender is late bound and clears whatever highlight color the
        ' combo had.
        Sender.BackColor = SystemColors.Window

    End Sub

    Private Sub CmAFIP_Click(Sender As Object, e As EventArgs) Handles CmAFIP.Click
        'Verificación en el portal de AFIP
        If WSConsultaPadron = 0 Then
            Clipboard.Clear()
            Clipboard.SetText(Replace(MaskCuit.Text, "-", ""))

            Process.Start("xdg-open", "https://seti.afip.gob.ar/padron-puc-constancia-internet/ConsultaConstanciaAction.do")
        Else
            ProcesarConstancia(MaskCuit.Text, "ZClientesaltas", "01/01/1900")
        End If
    End Sub

    Private Sub CmATM_Click(sender As Object, e As EventArgs) Handles CmATM.Click
        Dim DatosATM As DatosATM

        ' ProcesarConstanciaATM returns a DatosATM whose ResumenATM text is shown as-is.
        DatosATM = ProcesarConstanciaATM(MaskCuit.Text, Nothing)

        MsgBox(DatosATM.ResumenATM, MsgBoxStyle.Information)
    End Sub

    Private Sub ZClientesaltas_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' On an add from comprobantes the CUIT is fixed and cannot be validated by typing, so the
        ' padrón lookup runs here on display instead.
        If Lbmotivo.Text = "alta x comprobante" And WSConsultaPadron = 1 Then
            ProcesarConstancia(MaskCuit.Text, "ZClientesaltas", "01/01/1900")
        ElseIf Lbmotivo.Text = "modif x domicilio" Then
            ' Focus goes to the first of the two required address fields that is still empty.
            If TxDomicilio.Text = "" Then
                TxDomicilio.Focus()
            Else
                TxLocalidad.Focus()
            End If
        End If
    End Sub

    Private Sub ZClientesaltas_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F4 Then
            ' F4 opens the system calculator, and F1 opens help topic 3230 of HelpG.chm.
            Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then
            System.Windows.Forms.Help.ShowHelp(ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3230")
        End If
    End Sub

    Private Sub ZClientesaltas_Load(Sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim Mconsulta As Recordset, Midb As Database

        Cursor.Current = Cursors.WaitCursor
        ' When Liberado is False, the mail and memo boxes and both lookup buttons are passed to
        ' NoLiberado.
        If Liberado = False Then
            NoLiberado(TxMail, Me, ToolTip1, 0)
            NoLiberado(TxMemo, Me, ToolTip1, 0)
            NoLiberado(CmAFIP, Me, ToolTip1, 0)
            NoLiberado(CmATM, Me, ToolTip1, 0)
        End If

        Me.Owner = Principal

        'Cargo los combos
        AjustaFondo(Me, LetraGrande, True)

        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from " & MNube & "VLista order by codigo", CbImp, 1, False)

        LlenaCombo(StrConexion, "Select tipo+'- '+concepto from VTipocl", Combotipoprove, 0, False)

        ' "Ninguno" is added before the active sellers are loaded, so it heads the list. Acepta
        ' maps it to a null seller.
        CbVen.Items.Add("Ninguno")

        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from VVende where usa=1 order by codigo", CbVen, 1, False)
        Select Case Lbmotivo.Text
            Case "alta x comprobante"
                'Vino de COMPROBANTES
                MaskCuit.Text = Gestión.ZVentascarga.MaskCuit.Text
                ' When the comprobante itself is being modified, the name comes from the list that
                ' opened it. Tag "Presup" selects the ZIvaventas2 grid, otherwise ZIvaventas. The
                ' name is then locked.
                If Gestión.ZVentascarga.LbABM.Text = "Modifica" Then
                    If Tag = "Presup" Then
                        TxNombre.Text = Declaraciones.ZIvaventas2.DGV("DGVProveedor", Declaraciones.ZIvaventas2.DGV.CurrentRow.Index).Value
                    Else
                        TxNombre.Text = Gestión.ZIvaventas.DGV("DGVProveedor", Gestión.ZIvaventas.DGV.CurrentRow.Index).Value
                    End If

                    TxNombre.Enabled = False
                End If
                MaskCuit.Enabled = False
                Me.Text = "Alta de cliente"
            Case "modif x proveedores"
                'Vino de CLIENTES
                MaskCuit.Text = Gestión.ZClientes.DGV("DGVCuit", Gestión.ZClientes.DGV.CurrentRow.Index).Value.ToString
                TxNombre.Text = Gestión.ZClientes.DGV("DGVProveedor", Gestión.ZClientes.DGV.CurrentRow.Index).Value.ToString
                TxDomicilio.Text = Gestión.ZClientes.DGV("DGVDomicilio", Gestión.ZClientes.DGV.CurrentRow.Index).Value.ToString
                TxLocalidad.Text = Gestión.ZClientes.DGV("DGVCiudad", Gestión.ZClientes.DGV.CurrentRow.Index).Value.ToString
                TxMail.Text = Gestión.ZClientes.DGV("DGVEmail", Gestión.ZClientes.DGV.CurrentRow.Index).Value.ToString
                TxTelefono.Text = Gestión.ZClientes.DGV("DGVTelefono", Gestión.ZClientes.DGV.CurrentRow.Index).Value.ToString
                TxContacto.Text = Gestión.ZClientes.DGV("DGVContacto", Gestión.ZClientes.DGV.CurrentRow.Index).Value.ToString
                TxMemo.Text = Gestión.ZClientes.DGV("DGVMemo", Gestión.ZClientes.DGV.CurrentRow.Index).Value.ToString

                If Gestión.ZClientes.DGV("DGVConstancia", Gestión.ZClientes.DGV.CurrentRow.Index).Value.ToString <> "" Then
                    MaskFecha.Text = Gestión.ZClientes.DGV("DGVConstancia", Gestión.ZClientes.DGV.CurrentRow.Index).Value.ToString
                End If

                TextDesc.Text = Format(Gestión.ZClientes.DGV("DGVRecargo", Gestión.ZClientes.DGV.CurrentRow.Index).Value, "Fixed")
                TextPercIB.Text = Format(Gestión.ZClientes.DGV("DGVPercIB", Gestión.ZClientes.DGV.CurrentRow.Index).Value, "Fixed")
                Midb = ConectarBD(MiRuta)
                ' The seller combo is set only if the stored code belongs to a seller with usa=1.
                ' Otherwise it keeps its default text.
                Mconsulta = Midb.OpenRecordset("Select codigo+'- '+nombre from VVende where usa=1 and codigo='" &
                                               Gestión.ZClientes.DGV("DGVVende", Gestión.ZClientes.DGV.CurrentRow.Index).Value.ToString & "'",
                                               RecordsetTypeEnum.dbOpenForwardOnly)
                If Mconsulta.EOF = False Then
                    CbVen.Text = Mconsulta(0).Value
                End If
                Mconsulta.Close()

                ' The price list and client type are looked up to rebuild the "code- name" text
                ' the combos hold.
                Mconsulta = Midb.OpenRecordset("Select * from " & MNube & "VLista where codigo='" & Gestión.ZClientes.DGV("DGVLista", Gestión.ZClientes.DGV.CurrentRow.Index).Value.ToString & "'",
                                               RecordsetTypeEnum.dbOpenForwardOnly)
                CbImp.Text = Mconsulta!codigo + "- " + Mconsulta!nombre
                Mconsulta.Close()
                Mconsulta = Midb.OpenRecordset("Select * from VTipocl where tipo='" & Gestión.ZClientes.DGV("DGVTipoProve", Gestión.ZClientes.DGV.CurrentRow.Index).Value.ToString & "'",
                                               RecordsetTypeEnum.dbOpenForwardOnly)
                Combotipoprove.Text = Mconsulta!tipo + "- " + Mconsulta!concepto
                Mconsulta.Close()
                Midb.Close()

            Case "modif x comprobante", "modif x info", "modif x domicilio"
                'Vino de PARTESDEV, al ingresar una NC, me obliga a llenar el domicilio y/o localidad
                TxNombre.Enabled = False
                MaskCuit.Enabled = False
                Midb = ConectarBD(MiRuta)
                ' The join fetches the client together with the display text of its price list
                ' (V1) and client type (V2). If the CUIT has no row, the fields stay blank and
                ' Acepta will insert one.
                Mconsulta = Midb.OpenRecordset("Select *, " & MNube & "vlista.codigo+'- '+" & MNube & "vlista.nombre as V1, vtipocl.tipo+'- '+vtipocl.concepto as V2 from " & MNube & "VCuit, " & MNube & "VLista, VtipoCl where cuit='" & MaskCuit.Text &
                                            "' and " & MNube & "vlista.codigo=lista and vtipocl.tipo=tipo_prove", RecordsetTypeEnum.dbOpenForwardOnly)
                If Mconsulta.EOF = False Then
                    CbImp.Text = Mconsulta!V1
                    CbImp.Enabled = False
                    TxNombre.Text = Mconsulta!proveedor
                    Combotipoprove.Text = Mconsulta!V2
                    TxDomicilio.Text = NulltoNada(Mconsulta!domicilio.ToString)
                    TxLocalidad.Text = NulltoNada(Mconsulta!ciudad.ToString)
                    TxMail.Text = NulltoNada(Mconsulta!Email.ToString)
                    TxTelefono.Text = NulltoNada(Mconsulta!Telefonos.ToString)
                    TxContacto.Text = NulltoNada(Mconsulta!Contacto.ToString)
                    TxMemo.Text = NulltoNada(Mconsulta!CMemo.ToString)
                    ' A null expiry date becomes the empty mask text. IIf evaluates both branches,
                    ' but each side only reads the field.
                    MaskFecha.Text = IIf(IsDBNull(Mconsulta!vto_ci.Value), "  /  /    ", Mconsulta!vto_ci.Value)
                    TextDesc.Text = Format(Mconsulta!Recargo.Value, "Fixed")
                    TextPercIB.Text = Format(Mconsulta!PercIB.Value, "Fixed")
                End If
                Mconsulta.Close()
                Midb.Close()
                ' Empty address fields are painted coral to show what must be filled.
                ' TxDomicilio_TextChanged clears the color once text is entered.
                If Lbmotivo.Text = "modif x domicilio" Then
                    Me.Text = "Ingrese domicilio y/o localidad"
                    If TxDomicilio.Text = "" Then TxDomicilio.BackColor = Color.LightCoral
                    If TxLocalidad.Text = "" Then TxLocalidad.BackColor = Color.LightCoral
                Else
                    Me.Text = "Modificación de cliente"
                End If
        End Select
        CargaEMailsEC_E()
        ' Suggests the 100 most frequent non-null cities among stored clients, most common first.
        LlenaAutocomplete(AutoCompleteLocalidad, "Select TOP 100 ciudad from " & MNube & "VCuit where not isnull(ciudad) group by ciudad order by count(*) desc")
        TxLocalidad.AutoCompleteCustomSource = AutoCompleteLocalidad
    End Sub
    ''' <summary>
    ''' SaleForm runs on every close, whether after a save or a cancel.
    ''' </summary>
    Private Sub ZClientesaltas_FormClosed(Sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        SaleForm(Me, False)
    End Sub
    Private Sub ZClientesaltas_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 0)
    End Sub

    Private Sub ZClientesaltas_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        TooltipOnDisabled(sender, e, ToolTip1, Me)
    End Sub

    Private Sub MaskContacto_Enter(Sender As Object, e As EventArgs) Handles TextPercIB.Enter, TextDesc.Enter, TxTelefono.Enter, TxMail.Enter, TxLocalidad.Enter, TxDomicilio.Enter, MaskCuit.Enter, MaskFecha.Enter, TxContacto.Enter
        Resaltar(Me.ActiveControl)
    End Sub
    Private Sub MaskCuit_TextChanged(Sender As Object, e As System.EventArgs) Handles MaskCuit.TextChanged
        ' The CUIT box stays coral while no digits are entered.
        MaskCuit.BackColor = IIf(MaskCuit.Text = "  -        - ", Color.LightCoral, SystemColors.Window)
    End Sub
    Private Sub MaskCuit_Validating(Sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MaskCuit.Validating
        Dim Tablai As DAO.Recordset

        ' An empty CUIT is allowed to leave the box, and Acepta's required-field check stops the
        ' save later.
        If MaskCuit.Text = "  -        - " Then
        ElseIf Validacuit(MaskCuit, ToolTip1, True) = True Then
            Dim CBD As Database = ConectarBD(MiRuta)

            ' con dbOpenForwardOnly anda todavía más rápido, el tema está en cómo se usa.

            Tablai = CBD.OpenRecordset("Select * from " & MNube & "VCuit where cuit='" & MaskCuit.Text _
            & "'", RecordsetTypeEnum.dbOpenForwardOnly)
            ' On a modification, a duplicate matters only when the CUIT differs from the one being
            ' edited. Keeping the same CUIT always passes.
            If Lbmotivo.Text = "modif x proveedores" Then
                If MaskCuit.Text <> Gestión.ZClientes.DGV("DGVCuit", Gestión.ZClientes.DGV.CurrentRow.Index).Value.ToString Then
                    'si es una modificación, con mucho cuidado, hay riesgo de que esté rompiendo el link de todas las tablas
                    If Tablai.EOF = False Then
                        'Validando el CUIT lo duplico
                        Tablai.Close()
                        CBD.Close()
                        ' Whether focus is held in the box depends on the value Utilizado returns.
                        e.Cancel = Utilizado()
                        MaskCuit.BackColor = Color.LightCoral
                        Resaltar(MaskCuit)
                        Exit Sub
                    End If
                End If
                Tablai.Close()
                CBD.Close()
            Else
                'ALTA
                If Tablai.EOF = False Then
                    'ALTA y ya existía el Cuit
                    Tablai.Close()
                    CBD.Close()
                    e.Cancel = Utilizado()
                    Resaltar(MaskCuit)
                    MaskCuit.BackColor = Color.LightCoral
                    Exit Sub
                End If

                Tablai.Close()
                CBD.Close()
                'Carga los E-mails del padrón de EC-Estudios
                CargaEMailsEC_E()


                If WSConsultaPadron = 1 Then
                    'Ojo, el AFIP del padrón se obtiene de Internet.
                    ProcesarConstancia(MaskCuit.Text, "ZClientesaltas", "01/01/1900")
                End If
            End If
        Else

            ' Validacuit returned False, so focus is held in the box until the CUIT is corrected.
            e.Cancel = True
            Resaltar(MaskCuit)
            MaskCuit.BackColor = Color.LightCoral
        End If
    End Sub

    Private Sub TxDomicilio_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles _
        TxLocalidad.KeyPress, TxMemo.KeyPress, TxDomicilio.KeyPress, TxContacto.KeyPress
        PrimeraMayúscula(sender, e)
    End Sub
    Private Sub MaskFecha_Validating(Sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MaskFecha.Validating

        If MaskFecha.Text = "  /  /" Then
            'no importa que lo deje vacío
        Else
            e.Cancel = ControlFecha(MaskFecha, ToolTip1, "")
        End If
    End Sub
    Private Sub TxNombre_TextChanged(Sender As Object, e As System.EventArgs) Handles TxNombre.TextChanged
        TxNombre.BackColor = IIf(Trim(TxNombre.Text) = "", Color.LightCoral, SystemColors.Window)
    End Sub
    Private Sub TxNombre_Validating(Sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxNombre.Validating
        ' Backticks replace single quotes so a name typed here cannot end the SQL string literals
        ' built with it.
        TxNombre.Text = Replace(TxNombre.Text, "'", "`")
    End Sub
    Private Sub TxDomicilio_TextChanged(Sender As Object, e As System.EventArgs) Handles TxLocalidad.TextChanged, TxDomicilio.TextChanged
        ' Empty address fields are highlighted only in the mode that requires them.
        If Lbmotivo.Text = "modif x domicilio" Then
            Sender.BackColor = IIf(Trim(Sender.Text) = "", Color.LightCoral, SystemColors.Window)
        End If
    End Sub

    Private Sub TextDesc_Validating(Sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextPercIB.Validating, TextDesc.Validating
        ' Both numeric boxes, recargo and PercIB, are rewritten through Convierte when they lose
        ' focus.
        Sender.Text = Convierte(Sender.Text, 1)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        CopiaPantalla(Me, ToolTip1, Nothing)
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        ImprimePantalla(Me, True, True)
    End Sub

    Private Sub CargaEMailsEC_E()
        ' ver si el cliente existe en la base de EC-Estudios (estructura probada 2016/08/17)
        If MiCommand = "<STARTUP_COMMAND_KEY>" Then
            If MaskCuit.Text <> "  -        - " Then
                Dim DBEA = ConectarBD(MIRutaECE & "\Herramientas.mdb")
                ' Collects the addresses linked to this CUIT that are marked Contable or Avisos
                ' and contain an "@", ordered by client and contact name.
                Dim Mconsulta = DBEA.OpenRecordset("Select mail from EMail, EmailTipo, Clientes where vínculo=numero and mail=mailv and cliente=clientev and cuit='" & MaskCuit.Text & "' and (Contable or Avisos) " _
                    & "and instr(mail,'@')>0" _
                    & " order by nombre, nombrem")
                ' With no matches, the mail box is enabled and its tooltip cleared. When matches
                ' exist, the tooltip notes that the addresses came from the external client
                ' register.
                If Mconsulta.EOF Then
                    TxMail.Enabled = True
                    ToolTip1.SetToolTip(TxMail, Nothing)
                Else
                    ' ver si ya tenía los mails marcados
                    ToolTip1.SetToolTip(TxMail, "Importante: Se han considerado datos que surgen del padrón de clientes del sistema EC-Estudios.")
                    While Not Mconsulta.EOF
                        ' A substring test skips any address already present in the text,
                        ' including one found inside a longer address.
                        If InStr(TxMail.Text, Mconsulta(0).Value) = 0 Then
                            ' Addresses are joined with "; ", unless the text is empty or already ends in ";".
                            ' For example, "a@x" plus "b@y" gives "a@x; b@y".
                            If Trim(TxMail.Text) <> "" And Strings.Right(RTrim(TxMail.Text), 1) <> ";" Then TxMail.Text += "; "
                            TxMail.Text &= Mconsulta(0).Value
                        End If
                        Mconsulta.MoveNext()
                    End While
                End If
                Mconsulta.Close()
                DBEA.Close()
            End If
        End If
    End Sub
End Class
