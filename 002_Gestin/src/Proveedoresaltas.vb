' The form creates a supplier row in CCuit or edits an existing one, and the text of Lbmotivo
' decides the mode. The mode controls which fields are prefilled in Load, which controls are
' locked, how Acepta_Click writes the row and which calling form gets the result afterwards. Load
' fills the combos and copies data from the Proveedores grid, ComprasCarga, StockCarga or CCuit
' itself. Shown then fills the CAI grid and may query the tax registry. The Validating handlers
' check the CUIT and the date as the user leaves each field, so Acepta_Click can assume a CUIT
' that is valid and, for new suppliers, not yet used.
Imports System.ComponentModel
Imports DAO

Friend Class Proveedoresaltas
    ''' <summary>
    ''' Holds the CAI query last built by GetData.
    ''' </summary>
    Private MiSql As String
    ''' <summary>
    ''' Load fills this with up to 100 distinct cities from CCuit, most frequent first, and attaches
    ''' it to TxLocalidad as its autocomplete source.
    ''' </summary>
    Private AutoCompleteLocalidad As New AutoCompleteStringCollection

    ''' <summary>
    ''' On any control other than a Button, Enter is consumed (returns True) and resent as Tab, so
    ''' Enter walks through the fields. For every other key the function returns False, which leaves
    ''' the key to normal handling.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        Select Case keyData
            Case Keys.Enter
                If TypeOf Me.ActiveControl IsNot Button Then
                    ProcessCmdKey = True
                    SendKeys.Send("{TAB}")
                End If
        End Select
    End Function

    Private Sub Acepta_Click(Sender As System.Object, e As System.EventArgs) Handles Acepta.Click
        ' The mask text "  -        - " means no CUIT digits were typed. An imputation and a
        ' non-blank name are required in every mode.
        If MaskCuit.Text = "  -        - " Or CbImp.Text = "" Or Trim(TxNombre.Text) = "" Then
            MuestraTooltip("Faltan datos necesarios para registrar este proveedor.", Sender, 1)
        ElseIf Lbmotivo.Text = "modif x domicilio" And (TxDomicilio.Text = "" Or TxLocalidad.Text = "") Then
            MuestraTooltip("Faltan datos necesarios para registrar este proveedor.", Sender, 1)
        Else
            ' 1: Graba 
            Dim Fondo As Database = ConectarBD(MiRuta)
            ' The recordset is opened as a dynaset so the same object can be edited or appended.
            ' For new suppliers, MaskCuit_Validating has already rejected CUITs that exist, so
            ' this set is empty and AddNew is used below.
            Dim Rs = Fondo.OpenRecordset("Select * from " & MNube & "CCuit where cuit='" & MaskCuit.Text & "'", RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges)
            ' In these modes the CUIT is locked and read from CCuit in Load, so the recordset
            ' holds that supplier's row.
            If Lbmotivo.Text = "modif x orden de pago" Or Lbmotivo.Text = "modif x info" Or Lbmotivo.Text = "modif x domicilio" Then
                Rs.Edit()
            ElseIf Lbmotivo.Text = "modif x proveedores" Then
                ' When the grid edit changed the CUIT, the related rows in CCompras, CPagos and
                ' CDetall are moved from the old CUIT to the new one. The recordset is then
                ' reopened on the old CUIT, because the first query searched for the new CUIT,
                ' which is not in CCuit yet.
                If MaskCuit.Text <> Proveedores.DGV.Item("DGVCuit", Proveedores.DGV.CurrentRow.Index).Value Then
                    Fondo.Execute("Update " & MNube & "CCompras set cuit='" & MaskCuit.Text & "' where cuit='" + Proveedores.DGV.Item("DGVCuit", Proveedores.DGV.CurrentRow.Index).Value + "'")
                    Fondo.Execute("Update " & MNube & "CPagos set cuit='" & MaskCuit.Text & "' where cuit='" + Proveedores.DGV.Item("DGVCuit", Proveedores.DGV.CurrentRow.Index).Value + "'")
                    Fondo.Execute("Update " & MNube & "CDetall set cuit='" & MaskCuit.Text & "' where cuit='" + Proveedores.DGV.Item("DGVCuit", Proveedores.DGV.CurrentRow.Index).Value + "'")
                    Rs.Close()
                    Rs = Fondo.OpenRecordset("Select * from " & MNube & "CCuit where cuit='" & Proveedores.DGV.Item("DGVCuit", Proveedores.DGV.CurrentRow.Index).Value & "'")
                End If
                ' A renamed supplier's name is copied into CCompras and CPagos with single quotes
                ' doubled for SQL. The filter uses the new CUIT, which those tables already hold
                ' after the updates above.
                If TxNombre.Text <> Proveedores.DGV.Item("DGVProveedor", Proveedores.DGV.CurrentRow.Index).Value Then
                    Fondo.Execute("Update " & MNube & "CCompras set proveedor='" + Replace(TxNombre.Text, "'", "''") + "' where cuit='" & MaskCuit.Text + "'")
                    Fondo.Execute("Update " & MNube & "CPagos set proveedor='" + Replace(TxNombre.Text, "'", "''") + "' where cuit='" & MaskCuit.Text + "'")
                End If
                Rs.Edit()
            Else
                Rs.AddNew()
            End If
            ' In the grid-edit case, this assignment replaces the old CUIT on the reopened row
            ' with the new one.
            Rs!Cuit = MaskCuit.Text
            Rs!proveedor = LTrim(TxNombre.Text)
            If CheckTipo.CheckState = CheckState.Checked Then
                Rs!Inscripto = "S"
            Else
                Rs!Inscripto = "N"
            End If
            ' The combos show "code- description", and only the code prefix is stored: one
            ' character for tipo_prove, two for imputacion and IVA. For example, "05- Compras" is
            ' stored as "05".
            Rs!tipo_prove = Microsoft.VisualBasic.Left(Combotipoprove.Text, 1)
            Rs!imputacion = Microsoft.VisualBasic.Left(CbImp.Text, 2)
            Rs!ib = TxActIIBB.Text
            ' An empty IVA choice leaves the field untouched, so an edit keeps the stored value.
            If CbIVA.Text <> "" Then Rs!IVA = Microsoft.VisualBasic.Left(CbIVA.Text, 2)
            Rs!domicilio = TxDomicilio.Text
            Rs!ciudad = TxLocalidad.Text
            Rs!email = TxMail.Text
            Rs!telefonos = TxTelefono.Text
            Rs!contacto = TxContacto.Text
            Rs!cmemo = TxMemo.Text
            ' A date mask with no digits typed is stored as null.
            If MaskFecha.Text <> "  /  /" Then
                Rs.Fields("Vto_CI").Value = MaskFecha.Text
            Else
                Rs.Fields("Vto_CI").Value = DBNull.Value
            End If
            Rs.Update()
            Rs.Close()
            ' PunteProve gets the number of suppliers whose name sorts before the new one. That is
            ' the new row's zero-based position in a list ordered by name: if three names sort
            ' before it, PunteProve is 3.
            If Lbmotivo.Text = "alta x comprobante" Then
                ComprasCarga.TextProveedor.Text = TxNombre.Text
                ComprasCarga.LbTP.Text = Microsoft.VisualBasic.Left(Combotipoprove.Text, 1)
                ComprasCarga.LbIVA.Text = Microsoft.VisualBasic.Left(CbIVA.Text, 2)
                ComprasCarga.LbObs.Text = TxMemo.Text
                ComprasCarga.CbImp.Text = CbImp.Text
                Rs = Fondo.OpenRecordset("Select count(cuit) from " & MNube & "CCuit where proveedor<'" & Replace(TxNombre.Text, "'", "''") & "'", RecordsetTypeEnum.dbOpenSnapshot)
                PunteProve = Rs.Fields(0).Value
                Rs.Close()
                Fondo.Close()
            ElseIf Lbmotivo.Text = "modif x proveedores" Or Lbmotivo.Text = "alta x proveedores" Then
                Fondo.Close()
                Proveedores.GetData()
                Ubicarse(0, -1, True, Proveedores.DGV, MaskCuit.Text)
            ElseIf Lbmotivo.Text = "alta x stock" Then
                Fondo.Close()
                StockCarga.LbProveedor.Text = TxNombre.Text
            ElseIf Lbmotivo.Text = "modif x orden de pago" Or Lbmotivo.Text = "modif x info" Then
                Fondo.Close()
                ' Supplier type "C" sets RG2616 to 2. Any other type resets it to 0 only when it
                ' was 2, so other values are kept.
                If Microsoft.VisualBasic.Left(Combotipoprove.Text, 1) = "C" Then
                    RG2616 = 2
                Else
                    If RG2616 = 2 Then RG2616 = 0
                End If
            ElseIf Lbmotivo.Text = "modif x domicilio" Then
                Fondo.Close()
            End If
            RemoveHandler MaskCuit.Validating, AddressOf MaskCuit_Validating ' saved: Mono's Close validates every control, and the CUIT is now in use
            Close()
        End If
    End Sub

    Private Sub Cancela_Click(Sender As System.Object, e As System.EventArgs) Handles Cancela.Click
        Close()
    End Sub

    Private Sub CbImp_SelectedIndexChanged(Sender As System.Object, e As System.EventArgs) Handles CbImp.SelectedIndexChanged
        CbImp.BackColor = SystemColors.Window
    End Sub

    Private Sub CmAFIP_Click(Sender As System.Object, e As System.EventArgs) Handles CmAFIP.Click
        ' With WSConsultaPadron at 0, the CUIT without dashes is put on the clipboard and the AFIP
        ' constancia page is opened with xdg-open for manual pasting. Otherwise ProcesarConstancia
        ' is called with this form's name.
        If WSConsultaPadron = 0 Then
            Clipboard.Clear()
            Clipboard.SetText(Replace(MaskCuit.Text, "-", ""))
            Process.Start("xdg-open", "https://seti.afip.gob.ar/padron-puc-constancia-internet/ConsultaConstanciaAction.do")
        Else
            ProcesarConstancia(MaskCuit.Text, "Proveedoresaltas", "01/01/1900")
        End If
    End Sub

    Private Sub CmATM_Click(sender As Object, e As EventArgs) Handles CmATM.Click
        ' Shows the summary that Declaraciones.ProcesarConstanciaATM returns for the typed CUIT.
        Dim Datos As DatosATM = Declaraciones.ProcesarConstanciaATM(MaskCuit.Text)
        MsgBox(Datos.ResumenATM, MsgBoxStyle.Information)
    End Sub

    Private Sub Proveedoresaltas_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Runs in Shown rather than Load because the grid query needs the CUIT that Load places in
        ' MaskCuit.
        GetData()
        ' A locked name means one of the "modif x" modes, so focus starts on the registry button.
        If TxNombre.Enabled = False Then CmAFIP.Focus()
        ' In this mode MaskCuit is disabled and its Validating handler never runs, so the registry
        ' is queried here instead.
        If Lbmotivo.Text = "alta x comprobante" And WSConsultaPadron = 1 Then
            ProcesarConstancia(MaskCuit.Text, "Proveedoresaltas", "01/01/1900")
        ElseIf Lbmotivo.Text = "modif x domicilio" Then
            If TxDomicilio.Text = "" Then TxDomicilio.Focus() Else TxLocalidad.Focus()
        End If
    End Sub

    Private Sub Proveedoresaltas_KeyDown(Sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F4 starts Calc.exe and F1 opens help topic 3210.
        If e.KeyCode = Keys.F4 Then
            Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me.ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3210")
        End If
    End Sub

    Private Sub Proveedoresaltas_Load(Sender As Object, e As System.EventArgs) Handles Me.Load
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' When Liberado is false, NoLiberado is applied to the mail, memo and AFIP controls.
        If Not Liberado Then
            NoLiberado(TxMail, Me, ToolTip1)
            NoLiberado(TxMemo, Me, ToolTip1)
            NoLiberado(CmAFIP, Me, ToolTip1)
        End If
        Owner = Principal
        AjustaFondo(Me, LetraGrande, True)
        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from CCuenta where usa=1 order by codigo", CbImp, 0)
        LlenaCombo(StrConexion, "Select tipo+'- '+concepto from CGcias group by tipo, concepto order by tipo", Combotipoprove, 0)
        ' Preselects the item at index 5 as the default type. The modes that load an existing
        ' supplier overwrite it below.
        Combotipoprove.SelectedIndex = 5
        ' The blank first item lets IVA be left empty, which Acepta_Click treats as "do not
        ' change".
        CbIVA.Items.Add("")
        LlenaCombo(StrConexion, "Select tipo+'- '+concepto from VTipocl", CbIVA, 0)
        ' With RG1361 at 0, the CAI number and expiry columns of the grid are read-only.
        If RG1361 = 0 Then
            DGVT.Columns("DGVTCAI").ReadOnly = True
            DGVT.Columns("DGVTVto").ReadOnly = True
        End If

        Dim Fondo As Database, Registro As Recordset
        Select Case Lbmotivo.Text
            Case "alta x comprobante"
                ' The CUIT comes from the purchase voucher being entered and cannot be changed
                ' here.
                MaskCuit.Text = ComprasCarga.MaskCuit.Text 'el de comprobantes
                MaskCuit.Enabled = False
                Text = "Alta de proveedor"
            Case "modif x proveedores"
                ' All values come from the current row of the Proveedores grid. The registered
                ' checkbox is cleared only when the value is "N" and is otherwise left as
                ' designed.
                MaskCuit.Text = Proveedores.DGV.Item("DGVCuit", Proveedores.DGV.CurrentRow.Index).Value.ToString
                TxNombre.Text = Proveedores.DGV.Item("DGVProveedor", Proveedores.DGV.CurrentRow.Index).Value.ToString
                If Proveedores.DGV.Item("DGVInscripto", Proveedores.DGV.CurrentRow.Index).Value = "N" Then CheckTipo.CheckState = CheckState.Unchecked
                TxDomicilio.Text = Proveedores.DGV.Item("DGVDomicilio", Proveedores.DGV.CurrentRow.Index).Value.ToString
                TxLocalidad.Text = Proveedores.DGV.Item("DGVCiudad", Proveedores.DGV.CurrentRow.Index).Value.ToString
                TxMail.Text = Proveedores.DGV.Item("DGVEmail", Proveedores.DGV.CurrentRow.Index).Value.ToString
                TxTelefono.Text = Proveedores.DGV.Item("DGVTelefono", Proveedores.DGV.CurrentRow.Index).Value.ToString
                TxContacto.Text = Proveedores.DGV.Item("DGVContacto", Proveedores.DGV.CurrentRow.Index).Value.ToString
                TxMemo.Text = Proveedores.DGV.Item("DGVMemo", Proveedores.DGV.CurrentRow.Index).Value.ToString
                TxActIIBB.Text = Proveedores.DGV.Item("DGVIB", Proveedores.DGV.CurrentRow.Index).Value.ToString
                If Proveedores.DGV.Item("DGVConstancia", Proveedores.DGV.CurrentRow.Index).Value.ToString <> "" Then
                    MaskFecha.Text = Proveedores.DGV.Item("DGVConstancia", Proveedores.DGV.CurrentRow.Index).Value.ToString
                End If
                Fondo = ConectarBD(MiRuta)
                ' The grid holds bare codes, so each one is looked up in CCuenta, CGcias and
                ' VTipocl to rebuild the "code- name" text the combos display. IVA is set only
                ' when a matching VTipocl row exists.
                Registro = Fondo.OpenRecordset("Select * from CCuenta where codigo='" + Proveedores.DGV.Item("DGVImputacion", Proveedores.DGV.CurrentRow.Index).Value.ToString + "'", RecordsetTypeEnum.dbOpenSnapshot)
                CbImp.Text = Registro!codigo + "- " + Registro!nombre
                Registro.Close()
                Registro = Fondo.OpenRecordset("Select * from CGcias where tipo='" + Proveedores.DGV.Item("DGVTipoProve", Proveedores.DGV.CurrentRow.Index).Value.ToString + "'", RecordsetTypeEnum.dbOpenSnapshot)
                Combotipoprove.Text = Registro!tipo + "- " + Registro!concepto
                Registro.Close()
                Registro = Fondo.OpenRecordset("Select * from VTipocl where tipo='" + Proveedores.DGV.Item("DGVIVA", Proveedores.DGV.CurrentRow.Index).Value.ToString + "'", RecordsetTypeEnum.dbOpenSnapshot)
                If Not Registro.EOF Then
                    CbIVA.Text = Registro!tipo + "- " + Registro!concepto
                End If
                Registro.Close()
                Fondo.Close()
            Case "alta x stock"
                MaskCuit.Text = StockCarga.MaskCuit.Text
                MaskCuit.Enabled = False
                Text = "Alta de proveedor"
                ' The imputation comes from the Tag the caller set on this form and is locked.
                CbImp.Text = Me.Tag
                CbImp.Enabled = False
            Case "modif x orden de pago", "modif x info", "modif x domicilio" 'porque es por lo menos un alta por stock o comprobante de compra
                TxNombre.Enabled = False
                MaskCuit.Enabled = False
                Fondo = ConectarBD(MiRuta)
                ' One join returns the supplier row plus the display texts V1 (type) and V2
                ' (imputation). If the join finds no row, the fields stay blank.
                Registro = Fondo.OpenRecordset("Select *, cgcias.tipo+'- '+cgcias.concepto as V1, CCuenta.codigo+'- '+CCuenta.nombre as V2 from " & MNube & "CCuit, CGcias, CCuenta where cuit='" & MaskCuit.Text & "' and CGcias.tipo=tipo_prove and imputacion=CCuenta.codigo", RecordsetTypeEnum.dbOpenSnapshot)
                If Not Registro.EOF Then
                    Combotipoprove.Text = Registro!V1
                    CbImp.Text = Registro!V2
                    TxNombre.Text = Registro!proveedor
                    If Registro!inscripto = "N" Then CheckTipo.CheckState = CheckState.Unchecked
                    TxDomicilio.Text = Registro!domicilio.Value.ToString
                    TxLocalidad.Text = Registro!ciudad.Value.ToString
                    TxMail.Text = Registro!email.Value.ToString
                    TxTelefono.Text = Registro!telefonos.Value.ToString
                    TxContacto.Text = Registro!contacto.Value.ToString
                    TxMemo.Text = Registro!Cmemo.Value.ToString
                    TxActIIBB.Text = Registro!IB.Value.ToString
                    ' A null expiry date becomes the empty date mask.
                    MaskFecha.Text = IIf(IsDBNull(Registro!vto_ci.value), "  /  /    ", Registro!vto_ci.value)
                    Dim Ib = Registro!ib.Value.ToString
                End If
                Registro.Close()
                ' IVA is read in its own query so that a supplier with no matching IVA type still
                ' loads its other fields above.
                Registro = Fondo.OpenRecordset("Select vtipocl.tipo+'- '+vtipocl.concepto as V2 from " & MNube & "CCuit, VtipoCl where cuit='" & MaskCuit.Text & "' and vtipocl.tipo=IVA", RecordsetTypeEnum.dbOpenSnapshot)
                If Not Registro.EOF Then CbIVA.Text = Registro!V2
                Registro.Close()
                Fondo.Close()
                If Lbmotivo.Text = "modif x domicilio" Then
                    Text = "Ingrese domicilio y/o localidad"
                    ' Missing fields are coloured coral. TxDomicilio_TextChanged restores each
                    ' one's colour once it is filled.
                    If TxDomicilio.Text = "" Then TxDomicilio.BackColor = Color.LightCoral
                    If TxLocalidad.Text = "" Then TxLocalidad.BackColor = Color.LightCoral
                Else
                    Text = "Modificación de proveedor"
                End If
        End Select
        CargaEMailsEC_E()
        ' Groups CCuit by city and takes the 100 most frequent non-null values.
        LlenaAutocomplete(AutoCompleteLocalidad, "Select TOP 100 ciudad from " & MNube & "CCuit where not isnull(ciudad) group by ciudad order by count(*) desc")
        TxLocalidad.AutoCompleteCustomSource = AutoCompleteLocalidad
    End Sub

    Private Sub Proveedoresaltas_FormClosed(Sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        SaleForm(Me, False)
    End Sub

    Private Sub Proveedoresaltas_LocationChanged(sender As Object, e As System.EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 0)
    End Sub

    Private Sub Proveedoresaltas_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        TooltipOnDisabled(sender, e, Me.ToolTip1, Me)
    End Sub

    Private Sub TxContacto_Enter(Sender As Object, e As EventArgs) Handles TxContacto.Enter, TxLocalidad.Enter, TxMail.Enter, TxNombre.Enter, TxTelefono.Enter, MaskCuit.Enter, MaskFecha.Enter
        Resaltar(Me.ActiveControl)
    End Sub

    Private Sub MaskCuit_TextChanged(Sender As Object, e As System.EventArgs) Handles MaskCuit.TextChanged
        ' The CUIT box stays coral while the mask has no digits.
        MaskCuit.BackColor = IIf(MaskCuit.Text = "  -        - ", Color.LightCoral, SystemColors.Window)
    End Sub

    ''' <summary>
    ''' An empty mask passes without checks, and Acepta_Click catches it instead. A CUIT that fails
    ''' Validacuit cancels leaving the field. A CUIT already in CCuit is a conflict for new
    ''' suppliers, and for grid edits only when it differs from the row's original CUIT; Utilizado's
    ''' result then decides whether focus stays. An unused CUIT loads e-mails and may query the
    ''' registry.
    ''' </summary>
    Private Sub MaskCuit_Validating(Sender As Object, e As CancelEventArgs) Handles MaskCuit.Validating
        If MaskCuit.Text <> "  -        - " Then
            If Validacuit(MaskCuit, ToolTip1) Then
                Dim Fondo As Database, Rs As Recordset
                Fondo = ConectarBD(MiRuta)
                Rs = Fondo.OpenRecordset("Select * from " & MNube & "CCuit where cuit='" & MaskCuit.Text & "'", RecordsetTypeEnum.dbOpenSnapshot)
                If Lbmotivo.Text = "modif x proveedores" Then
                    If MaskCuit.Text <> Proveedores.DGV.Item("DGVCuit", Proveedores.DGV.CurrentRow.Index).Value.ToString Then
                        If Not Rs.EOF Then
                            Rs.Close()
                            Fondo.Close()
                            e.Cancel = Utilizado()
                            MaskCuit.BackColor = Color.LightCoral
                            Resaltar(MaskCuit)
                            Exit Sub
                        End If
                    End If
                    Rs.Close()
                    Fondo.Close()
                Else
                    If Not Rs.EOF Then
                        Rs.Close()
                        Fondo.Close()
                        e.Cancel = Utilizado()
                        Resaltar(MaskCuit)
                        MaskCuit.BackColor = Color.LightCoral
                    Else
                        Rs.Close()
                        Fondo.Close()
                        CargaEMailsEC_E()
                        If WSConsultaPadron = 1 Then ProcesarConstancia(MaskCuit.Text, "Proveedoresaltas", "01/01/1900")
                    End If
                End If
            Else
                e.Cancel = True
                Resaltar(MaskCuit)
                MaskCuit.BackColor = Color.LightCoral
            End If
        End If
    End Sub

    ''' <summary>
    ''' PrimeraMayúscula handles each keystroke in these text boxes.
    ''' </summary>
    Private Sub TxDomicilio_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxDomicilio.KeyPress, TxContacto.KeyPress, TxLocalidad.KeyPress, TxMemo.KeyPress
        PrimeraMayúscula(sender, e)
    End Sub

    Private Sub MaskFecha_Validating(Sender As Object, e As CancelEventArgs) Handles MaskFecha.Validating
        ' The date is checked only when digits were typed, and ControlFecha's result decides
        ' whether leaving is cancelled.
        If MaskFecha.Text <> "  /  /" Then
            e.Cancel = ControlFecha(MaskFecha, ToolTip1)
        End If
    End Sub

    Private Sub TxNombre_TextChanged(Sender As Object, e As EventArgs) Handles TxNombre.TextChanged
        Me.TxNombre.BackColor = IIf(Trim(Me.TxNombre.Text) = "", Color.LightCoral, SystemColors.Window)
    End Sub

    Private Sub TxNombre_Validating(Sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxNombre.Validating
        ' Single quotes are turned into backticks when the user leaves the name field.
        TxNombre.Text = Replace(Me.TxNombre.Text, "'", "`")
    End Sub

    Private Sub TxDomicilio_TextChanged(Sender As Object, e As EventArgs) Handles TxLocalidad.TextChanged, TxDomicilio.TextChanged
        ' Only in "modif x domicilio" mode, each box's colour follows its own text, so it turns
        ' normal once filled and coral again if emptied.
        If Lbmotivo.Text = "modif x domicilio" Then Sender.BackColor = IIf(Trim(Sender.Text) = "", Color.LightCoral, SystemColors.Window) ' Esto sirve para ir liberando cada uno
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' CopiaPantalla copies the form's screen image, and Button8 prints it through
        ' ImprimePantalla.
        CopiaPantalla(Me, ToolTip1, Nothing)
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        ImprimePantalla(Me, True, True)
    End Sub

    Private Sub GetData()
        ' Selects the CAI rows of the current CUIT ordered by tipo_compr. LlenaDGV loads them into
        ' DGVT.
        MiSql = "Select * from cai where cuit='" & MaskCuit.Text & "' order by tipo_compr"
        LlenaDGV(StrConexion, MiSql, DGVT, True)
    End Sub

    Private Sub CargaEMailsEC_E()
        ' Runs only when MiCommand equals a specific launch key and a CUIT has been typed.
        ' Addresses come from Herramientas.mdb and must contain "@" and be flagged Contable or
        ' Avisos for a client with this CUIT.
        If MiCommand = "<CLAVE_DE_ARRANQUE>" Then
            If MaskCuit.Text <> "  -        - " Then
                Dim Fondo = ConectarBD(MIRutaECE & "\Herramientas.mdb")
                Dim Rs As Recordset = Fondo.OpenRecordset("Select mail from EMail, EmailTipo, Clientes where vínculo=numero and mail=mailv and cliente=clientev and cuit='" & MaskCuit.Text & "' and (Contable or Avisos) and instr(mail,'@')>0 order by nombre, nombrem")
                ' When no address is found, TxMail is enabled again and its tooltip removed.
                If Rs.EOF Then
                    TxMail.Enabled = True
                    ToolTip1.SetToolTip(TxMail, Nothing)
                Else
                    ToolTip1.SetToolTip(TxMail, "Importante: Se han considerado datos que surgen del padrón de clientes del sistema EC-Estudios.")
                    Do While Rs.EOF = False
                        If InStr(TxMail.Text, Rs.Fields(0).Value) = 0 Then
                            ' A "; " separator is added unless the text is empty or already ends in ";".
                            If Trim(TxMail.Text) <> "" And Microsoft.VisualBasic.Right(RTrim(TxMail.Text), 1) <> ";" Then TxMail.Text = TxMail.Text & "; "
                            TxMail.Text = TxMail.Text & Rs.Fields(0).Value
                        End If
                        Rs.MoveNext()
                    Loop
                End If
                Rs.Close()
                Fondo.Close()
            End If
        End If
    End Sub

End Class
