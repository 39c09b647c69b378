Partial Friend Class Datosempresa
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared in this part but used by the handlers of the other part for validation and
    ''' permission tooltips.
    ''' </summary>
    Public ToolTip1 As ToolTip

    Private Sub CmModifica_Click(sender As Object, e As EventArgs) Handles CmModifica.Click
        Me.DGVUsuarios.Focus()
        ' Access is granted when the first SeguridadR cell is "Administrador" or either flag
        ' is set. Or evaluates every operand, not short-circuiting.
        If SeguridadR(0, 0) = "Administrador" Or SoloUnUser Or Super Then
            ' The button stays disabled after the dialog even when nothing changed. The users grid
            ' state decides whether editing continues.
            CmModifica.Enabled = False
            SeguridadAltas.Text = "Modificación de perfil de seguridad"
            ' The name of the "Administrador" profile is locked in the dialog so it cannot be
            ' renamed.
            If DGVUsuarios.Item("DGVUsuariosUsuario", DGVUsuarios.CurrentRow.Index).Value = "Administrador" Then
                SeguridadAltas.TxNombre.Enabled = False
            End If
            SeguridadAltas.ShowDialog()

            ' The edit goes on to permission editing, marked "M", only if the users grid is
            ' disabled once the dialog closes.
            If DGVUsuarios.Enabled = False Then
                LbABM.Text = "M"
                CmPermisos.PerformClick()
            End If
        Else
            MuestraTooltip("Sólo el 'Administrador' del sistema puede efectuar cambios en la configuración de seguridad.", sender, 1)
        End If
    End Sub

    Private Sub CmElimina_Click(sender As Object, e As EventArgs) Handles CmElimina.Click
        Me.DGVUsuarios.Focus()
        If SeguridadR(0, 0) = "Administrador" Or SoloUnUser Or Super Then
            ' Read the row's old user name before RemoveAt. LbABM then holds "E" plus that
            ' name encrypted.
            LbABM.Text = "E" & Encriptacion(DGVUsuarios.Item("DGVUsuariosViejoUsuario", DGVUsuarios.CurrentRow.Index).Value.ToString, "SISTEMAS INFORMACION")
            ' Removing the row changes only the grid. The tables change when Acepta_Click finds
            ' the "E" mark.
            DGVUsuarios.Rows.RemoveAt(DGVUsuarios.CurrentRow.Index)
            ' RowEnter is called directly to refresh the view for the row that becomes current
            ' after the removal.
            DGVUsuarios_RowEnter(Nothing, New DataGridViewCellEventArgs(DGVUsuarios.CurrentCell.ColumnIndex, DGVUsuarios.CurrentRow.Index))
            ' These stay disabled so no other operation starts while the deletion is pending.
            CmAgrega.Enabled = False
            CmModifica.Enabled = False
            CmElimina.Enabled = False
            CmPermisos.Enabled = False
        Else
            MuestraTooltip("Sólo el 'Administrador' del sistema puede efectuar cambios en la configuración de seguridad.", sender, 1)
        End If
    End Sub

    'Graba los datos y la configuración de la empresa y, si se editaron, el usuario y sus permisos (LbABM: A, M o E + usuario).
    Private Sub Acepta_Click(sender As Object, e As EventArgs) Handles Acepta.Click
        Dim Db As DAO.Database, Rs As DAO.Recordset, Fila As Integer, Nombre As String, Viejo As String = ""

        ' The form values are first copied to the program-wide settings so the rest of the program
        ' uses them at once, before the row is written. TasaIVA goes through CDbl, so a rate that
        ' does not convert raises an error before anything is saved.
        Usuario = TxNombre.Text : Cuit = MaskCuit_0.Text : Domicilio = TxDomicilio.Text : Telefonos = TxTelefono.Text : TasaIVA = CDbl(TextTasaIva.Text)
        Factura = Val(TextCd_1.Text) : Recibos = Val(TextCd_2.Text) : OPago = Val(TextCd_0.Text) : Remitos = Val(TextCd_3.Text)
        Ret_IVA = Check6.CheckState : RetGcias = Check7.CheckState : RetIB = Check2.CheckState : Ret_SUSS = Check9.CheckState : CatIva = ChRI.CheckState : NoRegFuturo = ChRegistroFuturo.CheckState
        RG1361 = Check8.CheckState : CatStock = CheckSt.CheckState : StNegativo = Check11.CheckState : Lector = Check1.CheckState : VtaCdo = ChContado.CheckState : AjStock = Check3.CheckState
        ImpAjMan = Check10.CheckState : PerIVA = Check12.CheckState : PerIB = Check13.CheckState : PerGc = Check16.CheckState : ListaCosto = Check14.CheckState : RECE = ChFE.CheckState
        WSConsultaPadron = Check17.CheckState : DescUnif = ChDesc.CheckState : DetalleCompras = ChDetalles.CheckState : CompraCdo = CheckBox1.CheckState : TipoMail = CbTipoMail.SelectedIndex
        Leyenda = TxLeyenda.Text : LeyendaME = TxLeyendaME.Text : NombrePresup = TxPresup.Text : CBU = MaskCBU.Text : NombreE = TxEstudio.Text : MailE = TxMail_0.Text : MailS = TxMail_1.Text
        SqlServer = TxSqlServer.Text : SqlDatabase = TxSqlDatabase.Text : SqlUsuario = TxSqlUsuario.Text : SqlPassword = TxSqlPassword.Text
        SaveSetting("EC Gestión" & NroEmpresa, "Settings", "CUIT", TxCUIT.Text)
        SaveSetting("EC Gestión" & NroEmpresa, "Settings", "ClaveF", TxClave.Text)
        ' The setting is stored as 1 only for the second combo entry, which Load reads back as "2-
        ' Servicios". Anything else stores 0.
        SaveSetting("EC Gestión" & NroEmpresa, "Settings", "FE-Servicios", IIf(CbTipoFE.SelectedIndex = 1, 1, 0))

        ' Campos and Valores are parallel: each field name takes the value at the same index. A
        ' new field must be added to both arrays at the same position.
        Dim Campos() As String = {"nro", "nombre", "cuit", "direccion", "telefonos", "NombreE", "cuite", "MailE", "MailS", "TasaIVA", "Factura", "Recibos", "OPago", "Remitos", "Ret_IVA", "RetGcias", "RetIB",
            "Ret_SUSS", "CatIva", "NoRegFuturo", "RG1361", "CatStock", "StNegativo", "Lector", "VtaCdo", "AjStock", "ImpAjMan", "PerIVA", "PerIB", "PerGc", "ListaCosto", "RECE", "WSConsultaPadron",
            "DescUnif", "DetalleCompras", "CompraCdo", "TipoMail", "Leyenda", "LeyendaME", "NombrePresup", "CBU", "SqlServer", "SqlDatabase", "SqlUsuario", "SqlPassword"}
        ' The four SQL connection values are the only ones stored through Encriptacion here, and
        ' it is called without a key.
        Dim Valores() As Object = {MaskNumero.Text, Usuario, Cuit, Domicilio, Telefonos, NombreE, MaskCuit_1.Text, MailE, MailS, TasaIVA, Factura, Recibos, OPago, Remitos, Ret_IVA, RetGcias, RetIB,
            Ret_SUSS, CatIva, NoRegFuturo, RG1361, CatStock, StNegativo, Lector, VtaCdo, AjStock, ImpAjMan, PerIVA, PerIB, PerGc, ListaCosto, RECE, WSConsultaPadron,
            DescUnif, DetalleCompras, CompraCdo, TipoMail, Leyenda, LeyendaME, NombrePresup, CBU, Encriptacion((SqlServer)), Encriptacion((SqlDatabase)), Encriptacion((SqlUsuario)), Encriptacion((SqlPassword))}
        Db = ConectarBD(MiRuta)
        Rs = Db.OpenRecordset("Select top 1 * from " & MNube & "FEmpres", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
        Rs.Edit()
        ' Every field is set on the first FEmpres row inside one Edit and saved by a single
        ' Update.
        For Fila = 0 To Campos.Length - 1
            Rs.Fields(Campos(Fila)).Value = Valores(Fila)
        Next
        ' Rs is reused for each later table, while Db stays open until the end.
        Rs.Update() : Rs.Close()

        ' Only a pending user or permission change touches the security tables.
        If LbABM.Text <> "A/B/M" Then
            ' El usuario eliminado, o el de la fila actual con su nombre anterior, sale de ZUsuarios y ZPermisos.
            If Strings.Left(LbABM.Text, 1) = "E" Then
                Viejo = Encriptacion(Mid(LbABM.Text, 2), "SISTEMAS INFORMACION")
            ElseIf LbABM.Text = "M" Then
                ' For a modification, the old stored name comes from ViejoUsuario, so a rename
                ' removes the rows filed under the former name.
                Viejo = NulltoNada(DGVUsuarios.Item("DGVUsuariosViejoUsuario", DGVUsuarios.CurrentRow.Index).Value)
            End If
            ' Both tables are scanned in full, and every row whose user field equals Viejo is
            ' deleted. With "A", Viejo stays empty, so only rows with an empty or null user match.
            For Each Tabla As String In {"ZUsuarios", "ZPermisos"}
                Rs = Db.OpenRecordset("Select * from " & MNube & Tabla, DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
                Do While Not Rs.EOF
                    If NulltoNada(Rs.Fields(If(Tabla = "ZUsuarios", "Usuario", "PUsuario")).Value) = Viejo Then Rs.Delete()
                    ' After Delete the current record is gone, and MoveNext steps to the next one.
                    Rs.MoveNext()
                Loop
                Rs.Close()
            Next
            ' The user and every permission row shown in DGVPermisos are written back anew, so the
            ' grids must hold the complete profile.
            If LbABM.Text = "A" Or LbABM.Text = "M" Then
                ' Nombre is the name as the grid shows it. Each column below stores it through
                ' Encriptacion with the fixed key.
                Nombre = DGVUsuarios.Item("DGVUsuariosUsuario", DGVUsuarios.CurrentRow.Index).Value
                Rs = Db.OpenRecordset("Select * from " & MNube & "ZUsuarios", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
                Rs.AddNew()
                Rs.Fields("Usuario").Value = Encriptacion((Nombre), "SISTEMAS INFORMACION")
                Rs.Fields("Contraseña").Value = Encriptacion(NulltoNada(DGVUsuarios.Item("DGVUsuariosContraseña", DGVUsuarios.CurrentRow.Index).Value), "SISTEMAS INFORMACION")
                Rs.Update() : Rs.Close()
                Rs = Db.OpenRecordset("Select * from " & MNube & "ZPermisos", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
                For Fila = 0 To DGVPermisos.Rows.Count - 1
                    Dim Modulo As String = NulltoNada(DGVPermisos.Item("DGVPermisosPModulo", Fila).Value)
                    Rs.AddNew()
                    Rs.Fields("PUsuario").Value = Encriptacion((Nombre), "SISTEMAS INFORMACION")
                    Rs.Fields("PModulo").Value = Encriptacion((Modulo), "SISTEMAS INFORMACION")
                    ' PTipo's key is the last two characters of the name followed by the module:
                    ' user "Ana" with module "Ventas" gives "naVentas".
                    Rs.Fields("PTipo").Value = Encriptacion(NulltoNada(DGVPermisos.Item("DGVPermisosPTipo", Fila).Value), Strings.Right(Nombre, 2) & Modulo)
                    Rs.Fields("PObsNombre").Value = Encriptacion(NulltoNada(DGVPermisos.Item("DGVPermisosPObsNombre", Fila).Value), "SISTEMAS INFORMACION")
                    Rs.Fields("PObsDetalle").Value = Encriptacion(NulltoNada(DGVPermisos.Item("DGVPermisosPObsDetalle", Fila).Value), "SISTEMAS INFORMACION")
                    Rs.Update()
                Next
                Rs.Close()
            End If
            ' Rango guarda cuántos permisos de usuarios hay, como lo controla el ingreso al sistema.
            Rs = Db.OpenRecordset("Select count(*) from " & MNube & "ZUsuarios, " & MNube & "ZPermisos where PUsuario=Usuario", DAO.RecordsetTypeEnum.dbOpenSnapshot)
            ' The count is read from the first column of the single result row.
            Fila = Rs.Fields(0).Value : Rs.Close()
            Rs = Db.OpenRecordset("Select top 1 * from " & MNube & "FEmpres", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
            ' The count is stored as text through Encriptacion in the first FEmpres row, with Fila
            ' reused to hold it.
            Rs.Edit() : Rs.Fields("rango").Value = Encriptacion(CStr(Fila), "SISTEMAS INFORMACION") : Rs.Update() : Rs.Close()
        End If
        Db.Close()
        ' This tag makes FormClosing show the restart notice instead of the discard question.
        Me.Tag = "AceptaSalir"
        Me.Close()
    End Sub

    Private Sub CopiarTSM_Click(sender As Object, e As EventArgs) Handles CopiarTSM.Click
        ' Copies from whichever control has focus, passed as is to CopiaCeldasDGV.
        CopiaCeldasDGV(ActiveControl)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        CopiaPantalla(Me, ToolTip1, Nothing)
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        ImprimePantalla(Me, True, True)
    End Sub

    Private Sub CmPermisos_Click(sender As Object, e As EventArgs) Handles CmPermisos.Click
        Me.DGVPermisos.Focus()

        If SeguridadR(0, 0) = "Administrador" Or SoloUnUser Or Super Then
            ' The users grid is locked so the selected user cannot change while permissions
            ' are edited.
            DGVUsuarios.Enabled = False
            DGVPermisos.ReadOnly = False
            ' Only the type column is editable. The module names stay fixed.
            DGVPermisos.Columns("DGVPermisosPModulo").ReadOnly = True
            CmAgrega.Enabled = False
            ' Only adding and reopening permissions are locked. CmModifica and CmElimina keep
            ' their current state.
            CmPermisos.Enabled = False

            ' The cursor moves to the type cell of the current permission row, ready for editing.
            DGVPermisos.CurrentCell = DGVPermisos.Item(Me.DGVPermisos.Columns("DGVPermisosPTipo").Index, Me.DGVPermisos.CurrentRow.Index)

            ' A pending add ("A") keeps its mark. Anything else becomes a modification.
            If LbABM.Text <> "A" Then LbABM.Text = "M"
        Else
            MuestraTooltip("Sólo el 'Administrador' del sistema puede efectuar cambios en la configuración de seguridad.", sender, 1)
        End If
    End Sub

End Class
