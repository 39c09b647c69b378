Partial Friend Class OrdenPago
    Inherits System.Windows.Forms.Form

    Private Sub DGV89_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV89.CellEnter
        ' Entering any cell switches back to CellSelect and editing, so row deletion works only while
        ' a full row is selected.
        DGV89.SelectionMode = DataGridViewSelectionMode.CellSelect : DGV89.ReadOnly = False
        Try
            DGV89.CurrentCell.Selected = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DGV89_CellValidated_Foco(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DGV89.CellValidated, DGV88.CellValidated
        ' Mono's grid takes its edit box away before it takes the focus back, and meanwhile the focus goes to the form's first box,
        ' the date, whose leaving validates it (its withholdings asked again in the middle of a Tab): as on .NET the grid takes it first.
        If sender.EditingControl IsNot Nothing AndAlso sender.EditingControl.ContainsFocus Then sender.Focus()
    End Sub

    Private Sub DGV89_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGV89.KeyDown

        ' Delete removes the whole row only in FullRowSelect mode. In cell-selection mode it is
        ' left to the form's KeyDown, which clears the selected cells.
        If e.KeyCode = Keys.Delete And DGV89.SelectionMode = DataGridViewSelectionMode.FullRowSelect Then        'Borramos la línea completa
            e.Handled = True
            ' The row index is read before the current cell moves, so QuitaLinea targets the row on
            ' which Delete was pressed.
            i = CType(sender, DataGridView).CurrentRow.Index
            Try
                DGV89.CurrentCell = DGV89(1, DGV89.CurrentRow.Index)
                If DGV89.AllowUserToDeleteRows Then
                    QuitaLinea(DGV89, i)
                    ' The total is recalculated after every removal. "Fixed" gives two decimals,
                    ' for example 1234.5 becomes "1234.50".
                    LbTotal89.Text = Format$(TotalizaColumnaGrid(DGV89, DGV89.Columns("DGV89ingreso").Index), "Fixed")
                Else : Beep()
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            End Try

        ElseIf e.KeyValue = Keys.Tab Or e.KeyValue = Keys.Down Then
            ' On an empty bank cell in column 1, this opens the combo list.
            If DGV89.CurrentCell.ColumnIndex = 1 And DGV89.CurrentCell.Value.ToString = "" Then        ' Macheamos automáticamente el primer item del cmbbanco al tabular la primera vez
                DGV89.BeginEdit(True)
                CType(DGV89.EditingControl, ComboBox).DroppedDown = True
                e.Handled = True        ' La natural no la hace, pero por las dudas
            End If

        End If

    End Sub

    Private Sub DGV89_RowValidating(sender As Object, e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DGV89.RowValidating
        ' Only a line with a due date is checked. An amount of zero blocks leaving the row without
        ' showing the tooltip.
        If NulltoNada(DGV89("DGV89Vto", e.RowIndex).Value) <> "" Then
            If Nulo(DGV89("DGV89ingreso", e.RowIndex).Value, 1) = 0 Then e.Cancel = True
            If DGV89("DGV89banco", e.RowIndex).Value.ToString = "" Or
        DGV89("DGV89Vto", e.RowIndex).Value.ToString = "" Then
                e.Cancel = True
                MuestraTooltip(
            "Faltan datos necesarios para registrar esta línea. Presione 'Escape' si desea eliminar la línea completa.",
            sender, 1)
            End If
        End If
    End Sub

    Private Sub DGV_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV89.SelectionChanged,
    DGV90.SelectionChanged, DGV88.SelectionChanged
        SumaCeldas(sender, ToolTip1)
    End Sub

    Private Sub DGV89_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DGV89.Scroll
        If Me.CanFocus And e.ScrollOrientation = ScrollOrientation.HorizontalScroll Then _
      UbicaTx(DGV89, "DGV89ingreso", LbTotal89)
    End Sub

    Private Sub DGV89_UserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles DGV89.UserAddedRow
        If Me.CanFocus Then DGV89("DGV89ingreso", DGV89.CurrentRow.Index).Value = 0
    End Sub

    Private Sub OrdenPago_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing runs Cancela's click unless Registra.Tag allows leaving. If Cancela sets
        ' "NoSale", the close is vetoed and the tag is reset for the next attempt.
        If Registra.Tag <> "Salir sin controlar" Then Cancela.PerformClick()
        If Cancela.Tag = "NoSale" Then
            e.Cancel = True
            Cancela.Tag = ""
        End If
    End Sub

    Private Sub OrdenPago_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F4 Then
            Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3010")
        ElseIf e.KeyCode = Keys.C And e.Control = True Then
            ' e.Handled is set only when the helper returns True, so otherwise the key passes on
            ' normally.
            If CopiaCeldasDGV(ActiveControl) Then e.Handled = True
        ElseIf e.KeyValue = Keys.V And e.Control = True Then
            If PegaExcelaDGV(ActiveControl) Then e.Handled = True
        ElseIf e.KeyValue = Keys.Delete Then
            If BorraCeldasDGV(ActiveControl) Then e.Handled = True
        End If
    End Sub

End Class
