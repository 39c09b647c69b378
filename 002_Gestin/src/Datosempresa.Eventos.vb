Option Explicit On

Imports System.IO
Imports System.ComponentModel

Partial Friend Class Datosempresa
    Inherits System.Windows.Forms.Form

    Private Sub Cancela_Click(Sender As Object, e As EventArgs) Handles Cancela.Click

        ' A pending user or permission change leaves LbABM with something other than "A/B/M". Any
        ' tag other than "AceptaSalir" then makes FormClosing ask before the changes are lost.
        If LbABM.Text <> "A/B/M" Then Me.Tag = "Saleconcambios"
        Me.Close()

    End Sub

    Private Sub ContextMenuStrip1_Opening(sender As Object, e As CancelEventArgs) Handles ContextMenuStrip1.Opening

        ' The menu acts on whichever grid has focus. Over any other control it is cancelled and
        ' never shown.
        Dim dgv As DataGridView = TryCast(Me.ActiveControl, DataGridView)
        If dgv Is Nothing Then e.Cancel = True : Exit Sub
        ManejarContextMenu(ContextMenuStrip1, dgv)

    End Sub

    Private Sub ChRI_CheckStateChanged(Sender As Object, e As EventArgs) Handles ChRI.CheckStateChanged

        If ChRI.Checked Then
            TextTasaIva.Enabled = True
        Else
            TextTasaIva.Enabled = False
            ' When ChRI is cleared, the rate is locked and forced to 0, shown in Fixed format with
            ' two decimals.
            TextTasaIva.Text = Format(0, "Fixed")
        End If

    End Sub

    Private Sub CheckSt_CheckStateChanged(Sender As Object, e As EventArgs) Handles CheckSt.CheckStateChanged

        ' The three dependent boxes follow CheckSt only when Liberado is true. The CheckState is
        ' converted to Boolean, so Checked and Indeterminate enable them and Unchecked disables
        ' them.
        Check3.Enabled = IIf(Liberado = True, CheckSt.CheckState, False)
        Check10.Enabled = IIf(Liberado = True, CheckSt.CheckState, False)
        Check11.Enabled = IIf(Liberado = True, CheckSt.CheckState, False)

    End Sub

    Private Sub Command4_Click(Sender As Object, e As EventArgs) Handles Command4.Click

        Dim Aux As Boolean

        ' Changing the logo needs the "Otros" permission checked by VerificoPermiso. Without it
        ' nothing happens here.
        Aux = VerificoPermiso("Otros", "M", "B", ToolTip1, Me, "")
        If Aux = True Then

            CMDOpen.DefaultExt = ".jpg"
            CMDOpen.Title = "Seleccione el logotipo de su empresa (formato 'JPG'):"
            CMDOpen.Filter = "Documentos gráficos (*.JPG) | *.JPG|Todos los documentos (*.*) | *.*"

            If CMDOpen.ShowDialog() = DialogResult.OK Then

                ' Only the last four characters are checked, case-insensitively, so "logo.JPG"
                ' passes but "logo.jpeg" is refused.
                If Microsoft.VisualBasic.Right(CMDOpen.FileName, 4).ToUpper <> ".JPG" Then
                    MsgBox("El archivo seleccionado no tiene el formato 'JPG' requerido.", vbCritical)
                ElseIf CMDOpen.FileName.ToUpper = (MiRutaS & "\Logo.jpg").ToUpper Then
                    MsgBox("El archivo seleccionado es el mismo que el que se desea reemplazar.", vbExclamation)
                Else
                    ' The shown bitmap is disposed and detached before the copy. An image loaded
                    ' with Bitmap.FromFile keeps its file open, so overwriting Logo.jpg would
                    ' otherwise fail.
                    If Not IsNothing(PicDestino.Image) Then PicDestino.Image.Dispose()
                    PicDestino.Image = Nothing
                    File.Copy(CMDOpen.FileName, MiRutaS & "\Logo.jpg", True)
                    PicDestino.Image = Drawing.Bitmap.FromFile(IO.Path.Combine(MiRutaS, "Logo.jpg"))
                End If
            End If

        End If

    End Sub

    Private Sub DGV_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGVPermisos.CellFormatting, DGVUsuarios.CellFormatting, DGVRutas.CellFormatting

        ' All three grids share one painting routine, with False passed through to PintaDGV.
        PintaDGV(sender, e, False)

    End Sub

    Private Sub DGVUsuarios_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DGVUsuarios.RowEnter

        Dim i As Integer

        ' RowEnter can fire while the form cannot take focus, such as during loading, and such
        ' calls change nothing.
        If Not Me.CanFocus Then Exit Sub

        If IsNothing(DGVUsuarios.Item("DGVUsuariosUsuario", e.RowIndex).Value) Then Exit Sub

        ' The Administrador profile can neither be deleted nor have its permissions edited.
        If DGVUsuarios.Item("DGVUsuariosUsuario", e.RowIndex).Value = "Administrador" Then
            CmElimina.Enabled = False
            CmPermisos.Enabled = False
        Else
            CmElimina.Enabled = True
            CmPermisos.Enabled = True
        End If

        If IsNothing(DGVUsuarios.CurrentRow) Then Exit Sub
        ' Permissions are fetched by the user name passed through Encriptacion with the same key
        ' used when they are saved, quoted with Chr(34).
        LlenaDGV(StrConexion, "Select * from " & MNube & "ZPermisos where PUsuario=" & Chr(34) & Encriptacion(DGVUsuarios.Item("DGVUsuariosUsuario", e.RowIndex).Value.ToString, "SISTEMAS INFORMACION").ToString & Chr(34), DGVPermisos, False)

        ' Each stored permission cell goes through Encriptacion with the key Acepta_Click uses to
        ' write that column. PTipo's key is the last two characters of the user cell followed by
        ' the module cell.
        For i = 0 To DGVPermisos.Rows.Count - 1
            With DGVPermisos.Item("DGVPermisosPUsuario", i)
                Encriptacion(.Value, "SISTEMAS INFORMACION")
            End With
            With DGVPermisos.Item("DGVPermisosPModulo", i)
                Encriptacion(.Value, "SISTEMAS INFORMACION")
            End With
            With DGVPermisos.Item("DGVPermisosPTipo", i)
                Encriptacion(.Value, Microsoft.VisualBasic.Right(DGVPermisos.Item("DGVPermisosPUsuario", i).Value, 2) & DGVPermisos.Item("DGVPermisosPModulo", i).Value)
            End With
            With DGVPermisos.Item("DGVPermisosPObsNombre", i)
                Encriptacion(.Value, "SISTEMAS INFORMACION")
            End With
            With DGVPermisos.Item("DGVPermisosPObsDetalle", i)
                Encriptacion(.Value, "SISTEMAS INFORMACION")
            End With
        Next i

        ' Rows are ordered by module once every cell has been passed through the loop above.
        DGVPermisos.Sort(DGVPermisos.Columns("DGVPermisosPModulo"), System.ComponentModel.ListSortDirection.Ascending)

    End Sub

    Private Sub DGVPermisos_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DGVPermisos.RowEnter

        ' A row with a null observation name leaves the label and the detail column as they were.
        If IsNothing(DGVPermisos.Item("DGVPermisosPObsNombre", e.RowIndex).Value) Then Exit Sub

        LbPermisos.Text = DGVPermisos.Item("DGVPermisosPObsNombre", e.RowIndex).Value.ToString
        ' The detail can be typed only on rows that carry an observation name.
        If LbPermisos.Text = "" Then
            DGVPermisos.Columns("DGVPermisosPObsDetalle").ReadOnly = True
        Else
            DGVPermisos.Columns("DGVPermisosPObsDetalle").ReadOnly = False
        End If

    End Sub

    Private Sub Datosempresa_KeyDown(Sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.F4 Then
            Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 opens the help file at a fixed topic for this form.
            Help.ShowHelp(Me.ParentForm, "HelpG.chm", HelpNavigator.TopicId, CStr(2830))
        End If

    End Sub

    Private Sub Datosempresa_Load(Sender As Object, e As EventArgs) Handles MyBase.Load

        Dim Midb As DAO.Database
        Dim MiRec As DAO.Recordset
        Dim Cont As Integer

        Cursor.Current = Cursors.WaitCursor
        Me.Icon = IconoDe(My.Resources.Office)

        ' When Liberado is false, each listed control is handed to NoLiberado together with the
        ' form's tooltip.
        If Liberado = False Then
            NoLiberado(Command4, Me, ToolTip1, 0)
            NoLiberado(CbTipoMail, Me, ToolTip1, 0)
            NoLiberado(TxCUIT, Me, ToolTip1, 0)
            NoLiberado(TxClave, Me, ToolTip1, 0)
            NoLiberado(Button5, Me, ToolTip1, 0)
            NoLiberado(Check17, Me, ToolTip1, 0)
            NoLiberado(TxLeyendaME, Me, ToolTip1, 0)
            NoLiberado(TxPresup, Me, ToolTip1, 0)
            NoLiberado(MaskCBU, Me, ToolTip1, 0)
            NoLiberado(ChFE, Me, ToolTip1, 0)
            NoLiberado(Check1, Me, ToolTip1, 0)
            NoLiberado(CbTipoFE, Me, ToolTip1, 0)
            NoLiberado(CheckSt, Me, ToolTip1, 0)
            NoLiberado(Check11, Me, ToolTip1, 0)
            NoLiberado(Check3, Me, ToolTip1, 0)
            NoLiberado(Check10, Me, ToolTip1, 0)
            NoLiberado(CmAgrega, Me, ToolTip1, 0)
            NoLiberado(CmModifica, Me, ToolTip1, 0)
            NoLiberado(CmElimina, Me, ToolTip1, 0)
            NoLiberado(CmPermisos, Me, ToolTip1, 0)
            NoLiberado(TxMail_1, Me, ToolTip1, 0)
            NoLiberado(TxMail_0, Me, ToolTip1, 0)
            NoLiberado(TxSqlDatabase, Me, ToolTip1, 0)
            NoLiberado(TxSqlServer, Me, ToolTip1, 0)
            NoLiberado(TxSqlUsuario, Me, ToolTip1, 0)
            NoLiberado(TxSqlPassword, Me, ToolTip1, 0)
        End If

        Me.Owner = Principal
        AjustaFondo(Me, LetraGrande, True)

        ' The default password is shown only for a single-user install whose CUIT is still the
        ' empty mask and whose access password is still "admin".
        If SoloUnUser And (CuitE = "  -        - " And MiContraAcceso = "admin") Then
            LbContra.Visible = True
            LbContra.Text = LbContra.Text & MiContraAcceso
        End If

        ' When Super is true, the accountant's name, CUIT and both mail boxes become editable.
        ' Otherwise they keep the state the designer gave them.
        If Super Then
            TxMail_0.Enabled = True
            TxMail_1.Enabled = True
            TxEstudio.Enabled = True
            MaskCuit_1.Enabled = True
        End If

        Midb = ConectarBD(MiRuta)
        ' Company data lives in the first row of FEmpres, and Acepta_Click writes back to that
        ' same first row.
        MiRec = Midb.OpenRecordset("Select top 1 * from " & MNube & "FEmpres")
        MaskNumero.Text = MiRec.Fields("nro").Value
        TxNombre.Text = MiRec.Fields("nombre").Value
        MaskCuit_0.Text = MiRec.Fields("CUIT").Value
        TxDomicilio.Text = MiRec.Fields("direccion").Value.ToString
        TxTelefono.Text = MiRec.Fields("telefonos").Value.ToString
        TextTasaIva.Text = Format(TasaIVA, "Fixed")
        TextCd_1.Text = Factura
        Check6.CheckState = CType(Ret_IVA, CheckState)
        Check7.CheckState = CType(RetGcias, CheckState)
        Check2.CheckState = CType(RetIB, CheckState)
        Check9.CheckState = CType(Ret_SUSS, CheckState)
        TextCd_2.Text = Recibos
        TextCd_0.Text = OPago
        ChRI.CheckState = CType(CatIva, CheckState)
        If ChRI.CheckState = CheckState.Unchecked Then TextTasaIva.Enabled = False
        ChRegistroFuturo.CheckState = CType(NoRegFuturo, CheckState)
        Check8.CheckState = CType(RG1361, CheckState)
        CheckSt.CheckState = CType(CatStock, CheckState)
        Check11.CheckState = CType(StNegativo, CheckState)
        TxLeyenda.Text = Leyenda
        TxLeyendaME.Text = LeyendaME
        Label2.Text = MiRec.Fields("num_oc").Value
        Label3.Text = MiRec.Fields("num_op").Value
        Label4.Text = MiRec.Fields("num_fo").Value
        ' The database file size is shown in megabytes: 5,242,880 bytes gives 5, shown in Fixed
        ' format as 5.00.
        Label1.Text = Format(FileLen(MiRuta) / 1024 / 1024, "Fixed")
        Check1.CheckState = CType(Lector, CheckState)
        ChContado.CheckState = CType(VtaCdo, CheckState)
        TextCd_3.Text = Remitos
        Check3.CheckState = CType(AjStock, CheckState)
        Check10.CheckState = CType(ImpAjMan, CheckState)
        TxEstudio.Text = MiRec.Fields("NombreE").Value
        MaskCuit_1.Text = MiRec.Fields("CUITE").Value
        TxMail_0.Text = MiRec.Fields("MailE").Value
        TxMail_1.Text = MiRec.Fields("MailS").Value
        MiRec.Close()
        Check12.CheckState = CType(PerIVA, CheckState)
        Check13.CheckState = CType(PerIB, CheckState)
        Check16.CheckState = CType(PerGc, CheckState)
        Check14.CheckState = CType(ListaCosto, CheckState)
        ChFE.CheckState = CType(RECE, CheckState)
        Check17.CheckState = CType(WSConsultaPadron, CheckState)
        ChDesc.CheckState = CType(DescUnif, CheckState)
        ' The stored FE-Servicios setting defaults to 1. A value of 0 selects products and 1
        ' selects services; any other value leaves the combo text untouched.
        Select Case CShort(GetSetting("EC Gestión" & NroEmpresa, "Settings", "FE-Servicios", 1))
            Case 0
                CbTipoFE.Text = "1- Productos"
            Case 1
                CbTipoFE.Text = "2- Servicios"
        End Select
        ' The dependent stock boxes are synced by hand, because setting CheckSt to the state it
        ' already has raises no change event.
        CheckSt_CheckStateChanged(CheckSt, New System.EventArgs)
        CbTipoMail.SelectedIndex = CInt(TipoMail)
        ChDetalles.CheckState = CType(DetalleCompras, CheckState)
        CheckBox1.CheckState = CType(CompraCdo, CheckState)
        TxPresup.Text = NombrePresup
        MaskCBU.Text = CBU
        TxSqlServer.Text = SqlServer
        TxSqlDatabase.Text = SqlDatabase
        TxSqlUsuario.Text = SqlUsuario
        TxSqlPassword.Text = SqlPassword
        TxCUIT.Text = GetSetting("EC Gestión" & NroEmpresa, "Settings", "CUIT", "")
        TxClave.Text = GetSetting("EC Gestión" & NroEmpresa, "Settings", "ClaveF", "")
        PicDestino.Image = Drawing.Bitmap.FromFile(IO.Path.Combine(MiRutaS, "Logo.jpg"))

        ' ViejoUsuario repeats the stored name in a column of its own. After a rename,
        ' Acepta_Click can still find and delete the rows filed under the old name.
        MiRec = Midb.OpenRecordset("Select Usuario, Contraseña, Usuario as ViejoUsuario from " & MNube & "ZUsuarios", DAO.RecordsetTypeEnum.dbOpenForwardOnly)
        LlenaDGVUnbound(MiRec, DGVUsuarios)
        MiRec.Close()
        MiRec = Midb.OpenRecordset("Select Maquina, RutaExe from " & MNube & "ZPC", DAO.RecordsetTypeEnum.dbOpenForwardOnly)
        LlenaDGVUnbound(MiRec, DGVRutas)
        MiRec.Close()
        Midb.Close()

        ' Only the name and password cells are converted here; ViejoUsuario keeps the form it has
        ' in the table.
        For Cont = 0 To DGVUsuarios.Rows.Count - 1
            With DGVUsuarios.Item("DGVUsuariosUsuario", Cont)
                Encriptacion(.Value, "SISTEMAS INFORMACION")
            End With
            With DGVUsuarios.Item("DGVUsuariosContraseña", Cont)
                Encriptacion(.Value, "SISTEMAS INFORMACION")
            End With
        Next Cont

        ' When Super is false, the SQL connection fields are masked and locked.
        If Super = False Then
            TxSqlServer.PasswordChar = "*"
            TxSqlDatabase.PasswordChar = "*"
            TxSqlUsuario.PasswordChar = "*"
            TxSqlPassword.PasswordChar = "*"
            TxSqlServer.Enabled = False
            TxSqlDatabase.Enabled = False
            TxSqlUsuario.Enabled = False
            TxSqlPassword.Enabled = False
        End If

        ' The handler is called with Nothing so the loaded CUIT is checked and its tooltip shown
        ' without cancelling anything. The handler sets Cancel only when it is given event
        ' arguments.
        MaskCuit_0_Validating(MaskCuit_0, Nothing)

    End Sub

    Private Sub Datosempresa_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        Dim Sale As Byte

        ' Before the company is configured (default name and empty CUIT mask), closing asks
        ' whether to quit the whole program. Yes ends the process with End, No keeps the form
        ' open, and the later checks are skipped either way.
        If Usuario = "Su empresa " And Cuit = "  -        - " Then
            Sale = MsgBox("¿Desea realmente salir ahora de EC-Gestión?" & vbCrLf & vbCrLf & "Podrá configurar los datos necesarios para su correcto funcionamiento en cualquier otro momento de su agrado.", vbQuestion + vbYesNo + vbDefaultButton2, "Configurando EC-Gestión...")
            If Sale = vbYes Then
                End
            Else
                e.Cancel = True
            End If
            Exit Sub
        End If

        ' With no user or permission change pending, the form closes without asking.
        If LbABM.Text = "A/B/M" Then Exit Sub

        If Me.Tag = "AceptaSalir" Then
            ' After Acepta_Click the tag is AceptaSalir, so only the restart notice is shown. Any
            ' other close asks before discarding.
            MsgBox("Las nuevas configuraciones de seguridad tendrán efecto cuando se reinicie su EC-Gestión.", vbInformation)
        Else
            If MsgBox("Si cierra el formulario se perderán los cambios efectuados." & vbCrLf & "¿Desea continuar?", vbQuestion + vbYesNo) = MsgBoxResult.No Then e.Cancel = True
        End If

    End Sub

    Private Sub Datosempresa_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged

        MueveForms(Me, 1)

    End Sub

    Private Sub Datosempresa_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove, _SSTab1_TabPage0.MouseMove, _SSTab1_TabPage1.MouseMove, TabPage1.MouseMove,
                         TabPage2.MouseMove, GroupBox3.MouseMove, GroupBox2.MouseMove, TabPage3.MouseMove

        ' Disabled controls raise no mouse events, so movement over the form, tabs and group boxes
        ' is used to show their tooltips.
        TooltipOnDisabled(sender, e, ToolTip1, Me)

    End Sub

    Private Sub Datosempresa_FormClosed(Sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        SaleForm(Me, True)

    End Sub

    Private Sub MaskCuit_0_TextChanged(sender As Object, e As EventArgs) Handles MaskCuit_0.TextChanged

        ' A blank mask trims to the bare separators. It is painted red without running the CUIT
        ' check.
        If Trim(sender.Text) = "-        -" Then
            sender.BackColor = Color.LightCoral
        Else
            If Validacuit(sender, Nothing, False) Then
                sender.BackColor = System.Drawing.SystemColors.Window
            Else
                sender.BackColor = Color.LightCoral
            End If
        End If

    End Sub

    Private Sub MaskCuit_0_Validating(Sender As Object, e As CancelEventArgs) Handles MaskCuit_0.Validating, MaskCuit_1.Validating

        ' An empty CUIT is allowed here, so only a filled but invalid one can hold the focus.
        If Trim(Sender.Text) = "-        -" Then Exit Sub
        If Validacuit(Sender, ToolTip1, False) = False Then
            If Not IsNothing(e) Then e.Cancel = True
        End If

    End Sub

    Private Sub SSTab1_SelectedIndexChanged(Sender As Object, e As System.EventArgs) Handles SSTab1.SelectedIndexChanged

        Cursor.Current = Cursors.WaitCursor

        Me.Refresh()
        ' Tab 2, and any tab beyond 4, has no focus target.
        If SSTab1.SelectedIndex = 0 Then
            TxNombre.Focus()
        ElseIf SSTab1.SelectedIndex = 1 Then
            TextTasaIva.Focus()
        ElseIf SSTab1.SelectedIndex = 3 Then
            DGVUsuarios.Focus()
        ElseIf SSTab1.SelectedIndex = 4 Then
            TxEstudio.Focus()
        End If

    End Sub

    Private Sub TextCd_Enter(Sender As Object, e As System.EventArgs) Handles TxDomicilio.Enter, TxNombre.Enter, TxMail_1.Enter,
        TxEstudio.Enter, TxMail_0.Enter, MaskCBU.Enter, TxTelefono.Enter

        Resaltar(ActiveControl)

    End Sub

    Private Sub TextCd_0_Validating(Sender As Object, e As CancelEventArgs) Handles TextCd_1.Validating, TextCd_0.Validating

        ' Val keeps only the leading number: "12abc" becomes "12" and an empty box becomes "0".
        Sender.Text = CStr(Val(Sender.Text))

    End Sub

    Private Sub TextTasaIva_Validating(Sender As Object, e As CancelEventArgs) Handles TextTasaIva.Validating

        Sender.Text = Convierte(TextTasaIva.Text, 1)

    End Sub

    Private Sub TxMail_0_Validating(Sender As Object, e As CancelEventArgs) Handles TxMail_1.Validating, TxMail_0.Validating

        If Trim(Sender.Text) = "" And Sender.Enabled Then e.Cancel = Obligatorio(TxMail_0, ToolTip1) ' a disabled box (free version) is not asked for: Mono's Close validates it too

    End Sub

    Private Sub TxNombre_TextChanged(Sender As Object, e As EventArgs) Handles TxNombre.TextChanged,
        MaskNumero.TextChanged

        ' Required fields turn red while they are empty or hold only spaces.
        Sender.BackColor = IIf(Trim(Sender.Text) = "", Color.LightCoral, Drawing.SystemColors.Window)

    End Sub

    Private Sub Masknumero_Validating(Sender As Object, e As CancelEventArgs) Handles MaskNumero.Validating

        ' The number is padded to three digits: "7" becomes "007", while "1234" keeps only "234".
        MaskNumero.Text = Microsoft.VisualBasic.Right("000" & MaskNumero.Text, 3)

    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click

        Dim Aux As Boolean

        Aux = VerificoPermiso("Otros", "M", "B", ToolTip1, Me, "")
        If Aux = True Then
            ClaveFiscal(0)
        End If

    End Sub

    Private Sub ChFE_CheckedChanged(sender As Object, e As EventArgs) Handles ChFE.CheckedChanged

        If ChFE.Checked Then
            ' CbTipoFE follows ChFE only when Liberado is true. Clearing ChFE always locks it.
            CbTipoFE.Enabled = Liberado
        Else
            CbTipoFE.Enabled = False
        End If

    End Sub

    Private Sub CmAgrega_Click(sender As Object, e As EventArgs) Handles CmAgrega.Click

        DGVUsuarios.Focus()
        ' Only the Administrador profile (the first SeguridadR cell), a single-user install or
        ' Super may add. The button then stays disabled whatever the dialog returns.
        If SeguridadR(0, 0) = "Administrador" Or SoloUnUser Or Super Then
            CmAgrega.Enabled = False
            SeguridadAltas.ShowDialog()
            ' A disabled users grid after the dialog is taken as an accepted addition. It is
            ' marked "A" and goes straight into permission editing.
            If Not DGVUsuarios.Enabled Then
                LbABM.Text = "A"
                CmPermisos.PerformClick()
            End If
        Else
            MuestraTooltip("Sólo el 'Administrador' del sistema puede efectuar cambios en la configuración de seguridad.", sender, 1)
        End If

    End Sub

End Class
