Partial Friend Class Datosempresa
    Inherits System.Windows.Forms.Form

    Public ToolTip1 As ToolTip

    Private Sub CmModifica_Click(sender As Object, e As EventArgs) Handles CmModifica.Click
        Me.DGVUsuarios.Focus()
        ' Access is granted when the first SeguridadR cell is "Administrador" or either flag
        ' is set. Or evaluates every operand, not short-circuiting.
        If SeguridadR(0, 0) = "Administrador" Or SoloUnUser Or Super Then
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
            CmPermisos.Enabled = False

            DGVPermisos.CurrentCell = DGVPermisos.Item(Me.DGVPermisos.Columns("DGVPermisosPTipo").Index, Me.DGVPermisos.CurrentRow.Index)

            ' A pending add ("A") keeps its mark. Anything else becomes a modification.
            If LbABM.Text <> "A" Then LbABM.Text = "M"
        Else
            MuestraTooltip("Sólo el 'Administrador' del sistema puede efectuar cambios en la configuración de seguridad.", sender, 1)
        End If
    End Sub

End Class
