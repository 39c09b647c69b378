''' <summary>
''' Adds a new user or edits the selected one in the Datosempresa users grid, choosing the mode by
''' whether its caption starts with "Modificación". In edit mode, loading copies the current row's
''' name and password into the fields. Accepting validates them, writes them back to the grid, and
''' stamps the name into every permissions row. Accepting also disables the users grid and some
''' Datosempresa buttons depending on mode, while closing re-enables the add or modify button. The
''' text boxes turn light coral while input is too short or the confirmation differs.
''' </summary>
Friend Class SeguridadAltas

    ''' <summary>
    ''' Enter in any control other than a button is turned into Tab, moving focus forward, and
    ''' returning True consumes it; on a button the method returns False and does not handle the key
    ''' here.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        Dim Dev As Boolean = False
        If keyData = Keys.[Return] Then
            If TryCast(Me.ActiveControl, Button) Is Nothing Then
                Dev = True
                SendKeys.Send("{TAB}")
            End If
        End If

        Return Dev
    End Function

    Private Sub Acepta_Click(Sender As Object, e As EventArgs) Handles Acepta.Click

        ' Checks run in order (empty, under two characters, confirmation mismatch), and the first
        ' failure shows a tooltip on the accept button and stops without changing the grids.
        If Len(TxNombre.Text) = 0 Or Len(t_password.Text) = 0 Then
            MuestraTooltip("Faltan completar datos obligatorios.", Sender, 1)
            Exit Sub
        End If
        If Len(TxNombre.Text) < 2 Or Len(t_password.Text) < 2 Then
            MuestraTooltip("El nombre y/o contraseña son demasiado cortos.", Sender, 1)
            Exit Sub
        End If
        If t_password.Text <> TxConfirma.Text Then
            MuestraTooltip("La contraseña y su confirmación deben ser idénticas.", Sender, 1)
            Exit Sub
        End If

        ' The mode is taken from the first 12 characters of the caption, while Load compares the
        ' whole caption before prefilling.
        If Strings.Left(Me.Text, 12) = "Modificación" Then

            Datosempresa.DGVUsuarios("DGVUsuariosUsuario", Datosempresa.DGVUsuarios.CurrentRow.Index).Value = TxNombre.Text
            Datosempresa.DGVUsuarios("DGVUsuariosContraseña", Datosempresa.DGVUsuarios.CurrentRow.Index).Value = t_password.Text
            ' Every row of the permissions grid is set to the edited name, so it matches the user
            ' being saved.
            For i = 0 To Datosempresa.DGVPermisos.Rows.Count - 1
                Datosempresa.DGVPermisos.Item("DGVPermisosPUsuario", i).Value = TxNombre.Text
            Next
            Datosempresa.DGVUsuarios.Enabled = False
            Datosempresa.CmAgrega.Enabled = False
        Else
            ' The new row holds name, password and Nothing; Ubicarse then receives the users grid
            ' and the new name.
            Datosempresa.DGVUsuarios.Rows.Add(New String() {TxNombre.Text, t_password.Text, Nothing})
            Ubicarse(0, -1, True, Datosempresa.DGVUsuarios, TxNombre.Text, 0, "", 0, "", 0, "")
            For i = 0 To Datosempresa.DGVPermisos.Rows.Count - 1
                Datosempresa.DGVPermisos.Item("DGVPermisosPUsuario", i).Value = TxNombre.Text
            Next
            Datosempresa.DGVUsuarios.Enabled = False
            Datosempresa.CmModifica.Enabled = False
            Datosempresa.CmElimina.Enabled = False
            ' Only the add path enables CmPermisos and makes the permissions module column
            ' read-only.
            Datosempresa.CmPermisos.Enabled = True
            Datosempresa.DGVPermisos.Columns("DGVPermisosPModulo").ReadOnly = True
        End If

        Me.Close()
    End Sub

    Private Sub Cancela_Click(Sender As Object, e As EventArgs) Handles Cancela.Click
        Me.Close()
    End Sub

    Private Sub ChVerContraseña_CheckedChanged(sender As Object, e As EventArgs) Handles ChVerContraseña.CheckedChanged
        If ChVerContraseña.Checked Then
            ' An empty string becomes the null character, which shows the password plainly; the
            ' confirmation box always copies the same setting.
            t_password.PasswordChar = ""
        Else
            t_password.PasswordChar = "*"
        End If
        TxConfirma.PasswordChar = t_password.PasswordChar
    End Sub

    Private Sub SeguridadAltas_KeyDown(Sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F4 Then
            Process.Start("Calc.exe")
        End If
        If e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me.ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3195")
        End If
    End Sub

    Private Sub SeguridadAltas_Load(Sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Me.Owner = Principal

        AjustaFondo(Me, LetraGrande, True)
        If Me.Text = "Modificación de perfil de seguridad" Then

            ' The confirmation is prefilled with the stored password, so accepting without edits
            ' passes the match check.
            TxNombre.Text = Datosempresa.DGVUsuarios("DGVUsuariosUsuario", Datosempresa.DGVUsuarios.CurrentRow.Index).Value
            t_password.Text = Datosempresa.DGVUsuarios("DGVUsuariosContraseña", Datosempresa.DGVUsuarios.CurrentRow.Index).Value
            TxConfirma.Text = t_password.Text
        End If

    End Sub
    Private Sub SeguridadAltas_FormClosed(Sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Uses the same 12-character caption test as Acepta to re-enable the button for the mode
        ' that was used.
        If Strings.Left(Me.Text, 12) <> "Modificación" Then
            Datosempresa.CmAgrega.Enabled = True
        Else
            Datosempresa.CmModifica.Enabled = True
        End If

        SaleForm(Me, False)
    End Sub

    Private Sub SeguridadAltas_LocationChanged(sender As Object, e As EventArgs) Handles MyBase.LocationChanged
        MueveForms(Me, 0)
    End Sub


    Private Sub TxNombre_Enter(sender As Object, e As EventArgs) Handles TxConfirma.Enter, TxNombre.Enter, t_password.Enter
        Resaltar(Me.ActiveControl)
    End Sub

    Private Sub TxNombre_TextChanged(Sender As Object, e As EventArgs) Handles TxNombre.TextChanged, t_password.TextChanged
        ' Colours the name or password box while it has fewer than two characters, the same limit
        ' Acepta enforces.
        Sender.BackColor = IIf(Len(Sender.Text) < 2, Color.LightCoral, SystemColors.Window)
    End Sub
    Private Sub TxNombre_KeyPress(Sender As Object, e As KeyPressEventArgs) Handles TxNombre.KeyPress
        PrimeraMayúscula(Sender, e)
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        CopiaPantalla(Me, ToolTip1, Nothing)
    End Sub
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        ImprimePantalla(Me, True, True)
    End Sub

    ''' <summary>
    ''' Also handles password changes, so the confirmation colour refreshes when either box is
    ''' edited.
    ''' </summary>
    Private Sub TxConfirma_TextChanged(Sender As Object, e As EventArgs) Handles TxConfirma.TextChanged, t_password.TextChanged
        TxConfirma.BackColor = IIf(TxConfirma.Text <> t_password.Text, Color.LightCoral, SystemColors.Window)
    End Sub
End Class
