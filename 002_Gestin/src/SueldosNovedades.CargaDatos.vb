Partial Class SueldosNovedades
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' An empty TxLT is painted LightCoral only when _Option2_1 is checked. CommandExporta_Click
    ''' refuses to send while any of these fields is LightCoral.
    ''' </summary>
    Private Sub TextLT_TextChanged(Sender As Object, e As EventArgs) Handles TxLT.TextChanged
        TxLT.BackColor = IIf(Trim(TxLT.Text) = "" And _Option2_1.Checked, Color.LightCoral, SystemColors.Window)
    End Sub
    Private Sub TextNombre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextNombre.KeyPress, TxDomicilio.KeyPress, TxCategoria.KeyPress, TxLT.KeyPress, TextOS.KeyPress
        PrimeraMayúscula(sender, e)
    End Sub
    Private Sub TextNombre_TextChanged(Sender As Object, e As EventArgs) Handles TextNombre.TextChanged, TxDomicilio.TextChanged, TxCategoria.TextChanged, TxSueldo.TextChanged
        ' Sender is late-bound, so this one handler serves all four text boxes.
        Sender.BackColor = IIf(Trim(Sender.Text) = "", Color.LightCoral, SystemColors.Window)
    End Sub
    Private Sub TextOS_TextChanged(Sender As Object, e As EventArgs) Handles TextOS.TextChanged
        TextOS.BackColor = IIf(Trim(TextOS.Text) = "" And _Option1_1.Checked, Color.LightCoral, SystemColors.Window)
    End Sub
    Private Sub GetDataNovedades()
        ' Pending grid edits are saved before reloading, using the command builder made on the
        ' previous load. On the first load adaptador is Nothing, so nothing is saved.
        If CanFocus And Not IsNothing(adaptador) Then
            adaptador.Update(copia, "OP")
            copia.Tables("OP").AcceptChanges()
        End If
        Cursor.Current = Cursors.WaitCursor
        DGVN.DataSource = Nothing ' left bound while the table is emptied and filled again, Mono's grid shows one row fewer
        copia.Clear()
        ' An entry is loaded if it overlaps the period, by the same rule the mail uses. The filter
        ' text is appended directly after the date condition, so it must be empty or start with
        ' its own connective.
        adaptador = New OleDb.OleDbDataAdapter("Select * from " & MNube & "SNovedades where ((desde>=#" & AFechaServer(Controldi) & "# and desde<=#" & AFechaServer(Controld) & "#) or (hasta>=#" & AFechaServer(Controldi) & "# and hasta<=#" & AFechaServer(Controld) & "#) or (desde<=#" & AFechaServer(Controldi) & "# and hasta>#" & AFechaServer(Controld) & "#)) " & MiFiltroN.Resultado & " order by nombre, novedad", StrConexion)
        constructor = New OleDb.OleDbCommandBuilder(adaptador)
        adaptador.Fill(copia, "OP")
        DGVN.DataSource = copia.Tables("OP")
        ' Adding, editing and deleting are allowed only when Controli is above Limite.
        If Controli > Limite Then
            DGVN.AllowUserToAddRows = True
            DGVN.ReadOnly = False
            DGVN.AllowUserToDeleteRows = True
        Else
            DGVN.AllowUserToAddRows = False
            DGVN.ReadOnly = True
            DGVN.AllowUserToDeleteRows = False
        End If
    End Sub
    Private Sub GetDataLegajos()
        If CanFocus And Not IsNothing(adaptadorL) Then
            adaptadorL.Update(copiaL, "OP")
            copiaL.Tables("OP").AcceptChanges()
        End If
        Cursor.Current = Cursors.WaitCursor
        copiaL.Clear()
        ' _Option4_0 lists every employee. Otherwise an employee is listed only if they had not
        ' left before the period began and had not started after it ended, with a null date
        ' counting as open.
        If _Option4_0.Checked Then
            ' "where 1=1" lets the filter text, which is appended next, follow a condition.
            adaptadorL = New OleDb.OleDbDataAdapter("Select * from " & MNube & "SLegajos where 1=1 " & MiFiltroN1.Resultado & " order by legajo", StrConexion)
        Else
            adaptadorL = New OleDb.OleDbDataAdapter("Select * from " & MNube & "SLegajos where 1=1 and (isnull(egreso) or egreso>=#" & AFechaServer(Controldi) & "#) and (isnull(ingreso) or ingreso<=#" & AFechaServer(Controld) & "#) " & MiFiltroN1.Resultado & " order by legajo", StrConexion)
        End If
        constructorL = New OleDb.OleDbCommandBuilder(adaptadorL)
        adaptadorL.Fill(copiaL, "OP")
        DGV.DataSource = copiaL.Tables("OP")
        Frame7.Text = "Total de empleados: " & DGV.Rows.Count()
    End Sub
    Private Sub CopiarTSM_Click(sender As Object, e As EventArgs) Handles CopiarTSM.Click
        CopiaCeldasDGV(ActiveControl)
    End Sub
    Private Sub CortarTSM_Click(sender As Object, e As EventArgs) Handles CortarTSM.Click
        ' Cut copies the selected cells first and then clears them.
        CopiaCeldasDGV(ActiveControl) : BorraCeldasDGV(ActiveControl)
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        CopiaPantalla(Me, ToolTip1, Nothing)
    End Sub
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        ImprimePantalla(Me, True, True)
    End Sub
    Private Sub PegarTSM_Click(sender As Object, e As EventArgs) Handles PegarTSM.Click
        PegaExcelaDGV(ActiveControl)
    End Sub
    Private Sub EliminarFilaTSM_Click(sender As Object, e As EventArgs) Handles EliminarFilaTSM.Click
        Dim grilla As DataGridView = CType(ActiveControl, DataGridView)
        ' ContextMenuStrip1 does not open unless a grid is active, so this cast has a grid to work
        ' on. Switching to full-row selection makes the simulated Delete key go to whole rows.
        grilla.SelectionMode = DataGridViewSelectionMode.FullRowSelect : DGVN_KeyDown(grilla, New KeyEventArgs(Keys.Delete))
    End Sub
End Class
