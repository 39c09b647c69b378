''' <summary>
''' A dialog that adds or edits one account record in the table named by Principal.Tag, storing its
''' code, name, usage flag, memo, single-digit type, two type-dependent flags, a web profile and
''' three passwords passed through Encriptacion. The title decides the mode: Load fills the fields
''' from the current row of the Cuentascompras grid when the title is "Modificación", and
''' Acepta_Click reads the same row to find the record to edit. Acepta_Click validates and saves,
''' then makes the grid reload and reselect the saved code before the form closes.
''' Cbtipo_SelectedIndexChanged enables the controls that the save checks allow for the chosen type.
''' </summary>
Friend Class CuentasComprasAltasFondos
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Enter acts as Tab on every control except buttons, so it moves between fields and still
    ''' presses a focused button; returning True stops the Enter from being processed further.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As Keys) As Boolean
        ProcessCmdKey = False

        Select Case keyData
            Case Keys.Enter
                If TypeOf Me.ActiveControl Is Button = False Then
                    ProcessCmdKey = True
                    System.Windows.Forms.SendKeys.Send("{TAB}")
                End If
        End Select


    End Function

    Private Sub Acepta_Click(Sender As Object, e As EventArgs) Handles Acepta.Click
        Dim Bases As DAO.Database
        Dim Rs As DAO.Recordset

        ' A name made only of spaces counts as empty. The type is the first character of the combo
        ' text, so "3 ..." gives 3 and "5 ..." gives 5.
        If Len(Replace$(TxNombre.Text, " ", "")) = 0 Or Cbtipo.Text = "" Then
            MuestraTooltip("Faltan completar datos obligatorios.", Sender, 1)
            Exit Sub
        ElseIf (CDbl(Microsoft.VisualBasic.Left(Cbtipo.Text, 1)) <> 3 And CDbl(Microsoft.VisualBasic.Left(Cbtipo.Text, 1)) <> 4) And ChME.Checked = True Then
            MuestraTooltip("Sólamente pueden identificarse como 'Moneda extranjera' los tipos de cuenta 3 o 4.", Sender, 1)
            Exit Sub
        ElseIf CDbl(Microsoft.VisualBasic.Left(Cbtipo.Text, 1)) <> 3 And ChDif.Checked = True Then
            MuestraTooltip("Sólamente pueden emitirse cheques diferidos desde los tipos de cuenta 3.", Sender, 1)
            Exit Sub
        End If

        ' Comparing only 12 characters matches both "Modificación" and the "Modificación de
        ' cuenta" title that Load sets.
        If Microsoft.VisualBasic.Left(Text, 12) = "Modificación" Then
            Cursor.Current = Cursors.WaitCursor
            Bases = ConectarBD(MiRuta)
            ' Changing the type away from 6, 5 or 9 is refused while related rows exist. For 6 and
            ' 9 the search is for rows whose imputacion equals this account's code. For 5 any row
            ' in CValore blocks the change. The connection is closed before each early exit.
            If Cuentascompras.DGV.Item("DGVTipo", Cuentascompras.DGV.CurrentRow.Index).Value = 6 And Cuentascompras.DGV.Item("DGVTipo", Cuentascompras.DGV.CurrentRow.Index).Value <> Microsoft.VisualBasic.Left(Cbtipo.Text, 1) Then
                Rs = Bases.OpenRecordset("Select * from " & MNube & "VValore where imputacion='" & Replace(Convert.ToString(Cuentascompras.DGV.Item("DGVCodigo", Cuentascompras.DGV.CurrentRow.Index).Value), "'", "''") & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                If Rs.EOF = False Then
                    Rs.Close()
                    Bases.Close()
                    MuestraTooltip("No se puede modificar el tipo de esta cuenta. Existen registros tratados bajo esta tipología.", Sender, 1)
                    Exit Sub
                Else
                    Rs.Close()
                End If
            ElseIf Cuentascompras.DGV.Item("DGVTipo", Cuentascompras.DGV.CurrentRow.Index).Value = 5 And Cuentascompras.DGV.Item("DGVTipo", Cuentascompras.DGV.CurrentRow.Index).Value <> Microsoft.VisualBasic.Left(Cbtipo.Text, 1) Then
                Rs = Bases.OpenRecordset("Select * from " & MNube & "CValore", DAO.RecordsetTypeEnum.dbOpenSnapshot)

                If Rs.EOF = False Then
                    Rs.Close()
                    Bases.Close()
                    MuestraTooltip("No se puede modificar el tipo de esta cuenta. Existen registros tratados bajo esta tipología.", Sender, 1)
                    Exit Sub
                Else
                    Rs.Close()
                End If
            ElseIf Cuentascompras.DGV.Item("DGVTipo", Cuentascompras.DGV.CurrentRow.Index).Value = 9 And Cuentascompras.DGV.Item("DGVTipo", Cuentascompras.DGV.CurrentRow.Index).Value <> Microsoft.VisualBasic.Left(Cbtipo.Text, 1) Then
                Rs = Bases.OpenRecordset("Select * from " & MNube & "CValore2 where imputacion='" & Replace(Convert.ToString(Cuentascompras.DGV.Item("DGVCodigo", Cuentascompras.DGV.CurrentRow.Index).Value), "'", "''") & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                If Rs.EOF = False Then
                    Rs.Close()
                    Bases.Close()
                    MuestraTooltip("No se puede modificar el tipo de esta cuenta. Existen registros tratados bajo esta tipología.", Sender, 1)
                    Exit Sub
                Else
                    Rs.Close()
                End If
            End If
            ' Only reached when no check blocked the change; the record is then opened again on a
            ' new connection below.
            Bases.Close()
        Else
            ' When adding, types 5 and 1 are refused if Ubicarse returns True on the grid's type
            ' column for the chosen digit.
            If (CDbl(Microsoft.VisualBasic.Left(Cbtipo.Text, 1)) = 5 Or CDbl(Microsoft.VisualBasic.Left(Cbtipo.Text, 1)) = 1) And Ubicarse(Cuentascompras.DGV.Columns("DGVTipo").Index, -1, False, Cuentascompras.DGV, Microsoft.VisualBasic.Left(Cbtipo.Text, 1), 0, "", 0, "", 0, "") = True Then
                MuestraTooltip("No se puede agregar una cuenta con el tipo indicado. Ya existe una cuenta similar.", Sender, 1)
                Exit Sub
            End If
        End If

        Bases = ConectarBD(MiRuta)
        If Microsoft.VisualBasic.Left(Text, 12) = "Modificación" Then
            ' The code is compared as text (cstr) against the two-digit string kept in the grid,
            ' and that row is opened in place for editing; in add mode the whole table is opened
            ' only so that AddNew can append.
            Rs = Bases.OpenRecordset("Select * from " & Principal.Tag & " where cstr(codigo)='" & Replace(Convert.ToString(Cuentascompras.DGV.Item("DGVCodigo", Cuentascompras.DGV.CurrentRow.Index).Value), "'", "''") & "'", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
            Rs.Edit()
        Else
            Rs = Bases.OpenRecordset("Select * from " & Principal.Tag, DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
            Rs.AddNew()
        End If

        ' Validating has already padded the code, so typing "7" stores "07".
        Rs.Fields("codigo").Value = MaskCodigo.Text
        Rs.Fields("nombre").Value = TxNombre.Text
        Rs.Fields("Usa").Value = ChUso.CheckState
        Rs.Fields("Memo").Value = TxMemo.Text
        ' Load selects the combo item whose index equals the stored type, and this line saves the
        ' first character of the text. The two agree only while the item at index n begins with
        ' the digit n.
        Rs.Fields("tipo").Value = Microsoft.VisualBasic.Left(Cbtipo.Text, 1)
        Rs.Fields("ME").Value = ChME.CheckState
        Rs.Fields("ChDiferido").Value = ChDif.CheckState
        Rs.Fields("CnWeb").Value = CbPerfilWeb.Text
        ' All three passwords go through the same Encriptacion call and key that Load applies when
        ' it fills the boxes.
        Rs.Fields("Clave1").Value = Encriptacion(TxClave1.Text, "ENCRYPTION_KEY")
        Rs.Fields("Clave2").Value = Encriptacion(TxClave2.Text, "ENCRYPTION_KEY")
        Rs.Fields("Clave3").Value = Encriptacion(TxClave3.Text, "ENCRYPTION_KEY")


        Try
            ' If Update fails, the form stays open so the user can retry. Finally closes the
            ' recordset and the connection on both paths.
            Rs.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
        Catch ex As Exception
            MuestraTooltip("No se pudo guardar la cuenta. Vuelva a intentarlo.", Sender, 1)
            Exit Sub
        Finally
            Rs.Close()
            Bases.Close()
        End Try
        ' The grid is reloaded first so that Ubicarse can find and select the code that was just
        ' saved.
        Cuentascompras.GetData() : Ubicarse(Cuentascompras.Tlb.Tag, -1, True, Cuentascompras.DGV, MaskCodigo.Text, 0, "", 0, "", 0, "")
        RemoveHandler MaskCodigo.Validating, AddressOf MaskCodigo_Validating ' saved: Mono's Close validates every control, and the code is now in use
        Me.Close()
    End Sub

    Private Sub Cancela_Click(Sender As Object, e As EventArgs) Handles Cancela.Click
        Me.Close()
    End Sub
    Private Sub ChUso_CheckStateChanged(Sender As Object, e As EventArgs) Handles ChUso.CheckStateChanged
        ' CanFocus is False while Load fills the form, so the warning appears only for changes the
        ' user makes (Enfocable: under Mono CanFocus is True already in Load).
        If Enfocable(Me) Then
            ' Only unticking the box shows the warning; ticking it again shows nothing.
            If ChUso.CheckState = Windows.Forms.CheckState.Unchecked Then
                MsgBox("IMPORTANTE:" & Chr(13) & _
                    "PREVIO a desactivar el uso de esta cuenta, CONSULTE en " & NombreE & " las consecuencias de esta acción.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            End If
            ChUso.Focus()
        End If
    End Sub

    Private Sub Cbtipo_SelectedIndexChanged(Sender As Object, e As EventArgs) Handles Cbtipo.SelectedIndexChanged
        Cbtipo.BackColor = SystemColors.Window
        ' Type 3 allows foreign currency, deferred cheques and the web profile; type 4 allows the
        ' same except deferred cheques. The currency flag and the web profile also depend on
        ' Liberado.
        Select Case Microsoft.VisualBasic.Left(Cbtipo.Text, 1)
            Case 3
                ChME.Enabled = Liberado
                ChDif.Enabled = True
                CbPerfilWeb.Enabled = Liberado
            Case 4
                ChME.Enabled = Liberado
                ChDif.Enabled = False
                CbPerfilWeb.Enabled = Liberado
            Case Else
                ChME.Enabled = False
                ChDif.Enabled = False
                CbPerfilWeb.Enabled = False
        End Select
        ' The three password boxes and the link test button follow whether the web profile is
        ' enabled, so they cannot be edited without a profile.
        TxClave1.Enabled = CbPerfilWeb.Enabled
        TxClave2.Enabled = CbPerfilWeb.Enabled
        TxClave3.Enabled = CbPerfilWeb.Enabled
        CmLinkTest.Enabled = CbPerfilWeb.Enabled
    End Sub
    Private Sub ChVerContraseña_CheckedChanged(sender As Object, e As EventArgs) Handles ChVerContraseña.CheckedChanged
        If ChVerContraseña.Checked Then
            ' Nothing removes the mask so the typed text is visible. The other two boxes copy the
            ' first box's setting, so all three always match.
            TxClave1.PasswordChar = Nothing
        Else
            TxClave1.PasswordChar = "*"
        End If
        TxClave2.PasswordChar = TxClave1.PasswordChar
        TxClave3.PasswordChar = TxClave1.PasswordChar
    End Sub

    Private Sub Cuentasfondosaltas_KeyDown(Sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' F4 opens the system calculator and F1 opens a fixed topic in the help file.
        If e.KeyCode = Keys.F4 Then
            Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me.ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3070")
        End If
    End Sub

    Private Sub Cuentasfondosaltas_Load(Sender As Object, e As EventArgs) Handles MyBase.Load

        Cursor.Current = Cursors.WaitCursor

        ' Without Liberado, NoLiberado is applied to the seven optional controls; type changes can
        ' also disable some of them.
        If Liberado = False Then
            NoLiberado(ChME, Me, ToolTip1, 0) : NoLiberado(TxMemo, Me, ToolTip1, 0)
            NoLiberado(ChUso, Me, ToolTip1, 0) : NoLiberado(CbPerfilWeb, Me, ToolTip1, 0)
            NoLiberado(TxClave1, Me, ToolTip1, 0) : NoLiberado(TxClave2, Me, ToolTip1, 0)
            NoLiberado(TxClave3, Me, ToolTip1, 0)
        End If
        Me.Owner = Principal : AjustaFondo(Me, LetraGrande, True)

        ' An exact match is required because the title is still the one the caller set; the next
        ' lines replace it with "Modificación de cuenta".
        If Text = "Modificación" Then
            ChUso.CheckState = Cuentascompras.DGV.Item("DGVUsa", Cuentascompras.DGV.CurrentRow.Index).Value
            TxMemo.Text = Cuentascompras.DGV.Item("DGVMemo", Cuentascompras.DGV.CurrentRow.Index).Value.ToString
            Text = "Modificación de cuenta"
            MaskCodigo.Text = Cuentascompras.DGV.Item("DGVCodigo", Cuentascompras.DGV.CurrentRow.Index).Value
            TxNombre.Text = Cuentascompras.DGV.Item("DGVNombre", Cuentascompras.DGV.CurrentRow.Index).Value
            ' Setting SelectedIndex raises Cbtipo_SelectedIndexChanged, which enables or disables
            ' the type-dependent controls before their values are filled in.
            Cbtipo.SelectedIndex = Cuentascompras.DGV.Item("DGVTipo", Cuentascompras.DGV.CurrentRow.Index).Value
            ChME.CheckState = Cuentascompras.DGV.Item("DGVME", Cuentascompras.DGV.CurrentRow.Index).Value
            ChDif.CheckState = Cuentascompras.DGV.Item("DGVChDif", Cuentascompras.DGV.CurrentRow.Index).Value
            CbPerfilWeb.Text = Cuentascompras.DGV.Item("DGVCnWeb", Cuentascompras.DGV.CurrentRow.Index).Value.ToString
            ' The stored values go through the same Encriptacion call used when saving, before
            ' they are shown in the password boxes.
            TxClave1.Text = Encriptacion(Cuentascompras.DGV.Item("DGVClave1", Cuentascompras.DGV.CurrentRow.Index).Value.ToString, "ENCRYPTION_KEY")
            TxClave2.Text = Encriptacion(Cuentascompras.DGV.Item("DGVClave2", Cuentascompras.DGV.CurrentRow.Index).Value.ToString, "ENCRYPTION_KEY")
            TxClave3.Text = Encriptacion(Cuentascompras.DGV.Item("DGVClave3", Cuentascompras.DGV.CurrentRow.Index).Value.ToString, "ENCRYPTION_KEY")
        End If

    End Sub

    Private Sub Cuentasfondosaltas_FormClosed(Sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        SaleForm(Me, False)
    End Sub

    Private Sub Cuentasfondosaltas_LocationChanged(sender As Object, e As EventArgs) Handles MyBase.LocationChanged
        MueveForms(Me, 0)
    End Sub

    Private Sub Cuentasfondosaltas_MouseMove(sender As Object, e As MouseEventArgs) Handles MyBase.MouseMove
        TooltipOnDisabled(sender, e, ToolTip1, Me)
    End Sub

    Private Sub MaskCodigo_TextChanged(Sender As Object, e As EventArgs) Handles MaskCodigo.TextChanged
        ' An empty or all-space code turns the box red as a visual sign only; saving does not
        ' check the code.
        MaskCodigo.BackColor = IIf(Trim(MaskCodigo.Text) = "", Color.LightCoral, SystemColors.Window)
    End Sub
    Private Sub MaskCodigo_Enter(Sender As Object, e As EventArgs) Handles MaskCodigo.Enter, TxNombre.Enter, TxMemo.Enter
        Resaltar(Me.ActiveControl)
    End Sub
    Private Sub MaskCodigo_Validating(Sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MaskCodigo.Validating
        ' Val keeps the leading number, so "7" becomes "07" and text with no leading digits
        ' becomes "00".
        MaskCodigo.Text = Format(Val(MaskCodigo.Text), "00")
        If Microsoft.VisualBasic.Left(Text, 12) = "Modificación" Then
            ' When editing, a code found in the grid is a conflict only if it differs from the
            ' row's own code, so keeping the current code passes.
            If Ubicarse(Cuentascompras.Tlb.Tag, -1, False, Cuentascompras.DGV, MaskCodigo.Text, 0, "", 0, "", -1, "") _
            And MaskCodigo.Text <> Cuentascompras.DGV.Item("DGVCodigo", Cuentascompras.DGV.CurrentRow.Index).Value Then
                ' Whether focus stays in the box depends on the value that Utilizado returns.
                MaskCodigo.BackColor = Color.LightCoral : e.Cancel = Utilizado() : Resaltar(MaskCodigo)
            End If
        Else
            If Ubicarse(Cuentascompras.Tlb.Tag, -1, False, Cuentascompras.DGV, MaskCodigo.Text, 0, "", 0, "", -1, "") Then
                MaskCodigo.BackColor = Color.LightCoral : e.Cancel = Utilizado() : Resaltar(MaskCodigo)
            End If
        End If
    End Sub
    Private Sub TxNombre_TextChanged(Sender As Object, e As EventArgs) Handles TxNombre.TextChanged
        TxNombre.BackColor = IIf(Trim(TxNombre.Text) = "", Color.LightCoral, SystemColors.Window)
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        CopiaPantalla(Me, ToolTip1, Nothing)
    End Sub
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        ImprimePantalla(Me, True, True)
    End Sub
    Private Sub TxNombre_KeyPress(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxNombre.KeyPress
        PrimeraMayúscula(Sender, e)
    End Sub
    Private Sub CmLinkTest_Click(sender As Object, e As EventArgs) Handles CmLinkTest.Click
        ' The test uses the passwords as shown in the boxes, not the stored encrypted values, so
        ' unsaved edits are tried as typed.
        If CbPerfilWeb.Text <> "" Then
            LinkBancos(CbPerfilWeb.Text, TxClave1.Text, TxClave2.Text, TxClave3.Text)
        Else
            MsgBox("No ha definido un perfil de conexión a una web para esta cuenta.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        End If
    End Sub
End Class
