' Pop-up editing form for a purchase entry's net amounts: each grid row holds an amount
' (DGVImporte) and a rate (DGVTasa), and every edit pushes totals back into ComprasCarga's
' TextNeto_0 and TextNeto_1. The user edits a cell, CellValidating converts and stores it, then
' DGV_CellValidated recomputes both totals. Load hides the form, and Shown sizes it to the grid,
' places it over ComprasCarga's CmDetalleNeto button and selects an amount cell. Closing commits
' any pending edit and recomputes once more.
Imports System.Windows.Forms.DataGridViewAutoSizeColumnMode

Friend Class Comprascarga_Neto
    Inherits System.Windows.Forms.Form
    Private ReadOnly Mdb As New DAO.DBEngine
    Protected Overrides Function ProcessCmdKey(ByRef msg As Windows.Forms.Message, ByVal keyData As Windows.Forms.Keys) As Boolean
        Dim Teclapulsada As Boolean = False
        ' When Sep is "." the comma key sends "."; otherwise the numpad decimal or period key
        ' sends ",", so either key types the current separator.
        If Sep = "." Then
            If ((keyData = Windows.Forms.Keys.Oemcomma)) Then
                Teclapulsada = True
                EnviaSeparador(Me, ".")
            End If
        Else
            If (keyData = Windows.Forms.Keys.Decimal) Or (keyData = Windows.Forms.Keys.OemPeriod) Then
                Teclapulsada = True
                EnviaSeparador(Me, ",")
            End If
        End If
        Return Teclapulsada   'devolver  True es para evitar que se propague la tecla presionada.
    End Function
    Private Sub Cerrar_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles Cerrar.Click
        Me.Close()
    End Sub
    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        Dim grilla As DataGridView = TryCast(ActiveControl, DataGridView)
        If grilla Is Nothing Then e.Cancel = True : Exit Sub
        ManejarContextMenu(ContextMenuStrip1, grilla)
    End Sub
    Private Sub DGV_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles DGV.Leave
        DGV.CurrentCell = Nothing
    End Sub
    Private Sub DGV_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles DGV.CellFormatting
        PintaDGV(sender, e, False)
    End Sub
    Private Sub DGV_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGV.CellValidating
        ' Acts only on cells the user is editing, and only in the amount column.
        If sender.IscurrentCellInEditMode Then
            If DGV.CurrentCell.ColumnIndex = DGV.Columns("DGVImporte").Index Then
                DGV("DGVImporte", e.RowIndex).Value = Convierte(e.FormattedValue, 0)
                ' Recomputes totals at once, while the cell is still in edit mode, which
                ' DGV_CellValidated requires.
                DGV_CellValidated(sender, New DataGridViewCellEventArgs(DGV.CurrentCell.ColumnIndex, DGV.CurrentCell.RowIndex))
            End If
        End If
    End Sub
    Public Sub DGV_CellValidated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellValidated
        If sender.IscurrentCellInEditMode Then  'le cambiaron el valor
            Dim Neto As Double = 0
            Dim Fila As Integer = 0
            If ComprasCarga.CmDetalleNeto.Enabled Or Modal Then ' shown by that button; Mono disables its form meanwhile
                ' The total is the Sum over column Importe of table "table1" behind the grid.
                ComprasCarga.TextNeto_0.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Importe)", ""), 0)
            End If
            ' Runs ComprasCarga's own validation on the new total; the Cancel flag it may set is
            ' never read here.
            ComprasCarga.Textneto_Validating(ComprasCarga.TextNeto_0, New System.ComponentModel.CancelEventArgs)
            Do While Fila < DGV.Rows.Count
                If Not IsDBNull(DGV("DGVImporte", Fila).Value) And NulltoNada(DGV("DGVImporte", Fila).Value) <> "" Then
                    ' Each row adds amount × rate / 100, rounded to 2 decimals, times TxCambio,
                    ' rounded again; e.g. 100 at rate 21 gives 21.00, and with TxCambio 2 gives
                    ' 42.00.
                    Neto += Math.Round(((Math.Round(((DGV("DGVImporte", Fila).FormattedValue * Nulo(DGV("DGVTasa", Fila).Value, 0)) / 100), 2)) * ComprasCarga.TxCambio.Text), 2)
                End If
                Fila += 1
            Loop
            ' The first three characters of CbTC are looked up in this quoted list; a match, e.g.
            ' text starting "003", shows the sum negated, such as -42.00.
            If InStr("'003','008','013','021','053','077','095','110','112','113','114','119','197','203','208'", Strings.Left(ComprasCarga.CbTC.Text, 3)) > 0 Then
                ComprasCarga.TextNeto_1.Text = Microsoft.VisualBasic.Strings.Format((-Neto), "Fixed")
            Else
                ComprasCarga.TextNeto_1.Text = Microsoft.VisualBasic.Strings.Format((Neto), "Fixed")
            End If
        End If
    End Sub
    Private Sub DGV_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGV.DataError
        e.Cancel = False
    End Sub
    Private Sub DGV_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV.SelectionChanged
        SumaCeldas(sender, ToolTip1)
    End Sub
    Private Sub ComprasCarga_Neto_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F4 Then
            Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then
            Windows.Forms.Help.ShowHelp(Me.ParentForm, "HelpG.chm", Windows.Forms.HelpNavigator.TopicId, "2810")
        ElseIf e.KeyCode = Keys.C And e.Control Then
            ' Ctrl+C, Ctrl+V and Delete are marked handled only when the helper returns True, so
            ' other keys keep their normal behaviour.
            If CopiaCeldasDGV(ActiveControl) Then e.Handled = True
        ElseIf e.KeyValue = Keys.V And e.Control Then
            If PegaExcelaDGV(ActiveControl) Then e.Handled = True
        ElseIf e.KeyValue = Keys.Delete Then
            If BorraCeldasDGV(ActiveControl) Then e.Handled = True
        End If
    End Sub
    Private Sub Comprascarga_Neto_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Shown sizes and places the form before calling AjustaOpacidad, so it starts at opacity
        ' 0.
        Me.Opacity = 0
    End Sub
    Private Sub Comprascarga_Neto_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        If Not IsNothing(DGV.CurrentCell) Then
            DGV.CommitEdit(DataGridViewDataErrorContexts.CurrentCellChange)
            ' Commits a pending edit and recomputes; DGV_CellValidated reads nothing from e, so
            ' Nothing is accepted.
            DGV_CellValidated(DGV, Nothing)
        End If
    End Sub
    Private Sub ComprasCarga_Neto_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        Dim rect As Rectangle = DGV.GetRowDisplayRectangle(DGV.Rows.Count - 1, False)
        ' A last row that is not displayed gives height 0 and leaves the height unchanged;
        ' otherwise the client area ends 1 pixel below that row.
        If rect.Height <> 0 Then Me.Height = rect.Top + rect.Height + Me.Height - Me.ClientRectangle.Height + 1
        rect = DGV.GetColumnDisplayRectangle(DGV.Columns("DGVImporte").Index, False)
        ' Width stops 1 pixel past the right edge of DGVImporte, so columns to its right are cut
        ' off.
        Me.Width = rect.Left + DGV.Columns("DGVImporte").Width + Me.Width - Me.ClientRectangle.Width + 1
        Me.Location = ComprasCarga.CmDetalleNeto.PointToScreen(New Point(0, 0))
        MetoEnPantalla(Me)
        Ubicarse(DGV.Columns("DGVTasa").Index, -1, True, DGV, "21,00", 0, "", 0, "", 0, "")
        ' Whatever column Ubicarse left current, editing starts in the amount column of that row.
        DGV.CurrentCell = DGV("DGVImporte", DGV.CurrentRow.Index)
        AjustaOpacidad(Me)
    End Sub
    Private Sub CopiarTSM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopiarTSM.Click
        CopiaCeldasDGV(ActiveControl)
    End Sub
    Private Sub CortarTSM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CortarTSM.Click
        ' Cut is a copy followed by clearing the same cells.
        CopiaCeldasDGV(ActiveControl)
        BorraCeldasDGV(ActiveControl)
    End Sub
    Private Sub PegarTSM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PegarTSM.Click
        PegaExcelaDGV(ActiveControl)
    End Sub
    Private Sub Comprascarga_nETO_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 0)
    End Sub
End Class
