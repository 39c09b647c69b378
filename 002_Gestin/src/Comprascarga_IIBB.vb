''' <summary>
''' A dialog grid for entering per-row retention amounts whose Importe total is pushed back into the
''' form that opened it. Tag "x Cobranzas" sends the total to ZOrdencobro; any other Tag sends it to
''' ComprasCarga. In both cases the total goes into a text box, and that box's validating handler is
''' then called. Shown sizes the form to fit the rows and the DGVImporte column and places it over
''' the caller's CmDetalleIIBB control. Closing commits any pending edit and pushes the total once
''' more.
''' </summary>
Friend Class Comprascarga_IIBB
    Private ReadOnly Mdb As DAO.DBEngine = New DAO.DBEngineClass

    ' No descartar el punto decimal para camuflar el separador de miles
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        ' Set to True only when the key is replaced by the separator in Sep.
        Dim res0 As Boolean = False

        ' Returning True swallows the pressed key and EnviaSeparador types the separator in Sep instead,
        ' so either key gives the right decimal mark. All other keys return False and go through
        ' normal processing.
        If Sep = "." Then
            If keyData = Keys.Oemcomma Then
                res0 = True
                EnviaSeparador(Me, ".")
            End If
        Else
            ' For example, with Sep = "," both the numpad decimal key and the period key produce
            ' ",".
            If keyData = Keys.Decimal Or keyData = Keys.OemPeriod Then
                res0 = True
                EnviaSeparador(Me, ",")
            End If
        End If

        ' OrElse skips the base processing entirely when the key was swallowed.
        Return res0 OrElse MyBase.ProcessCmdKey(msg, keyData)
    End Function
    Private Sub Cerrar_Click(Sender As Object, e As EventArgs) Handles Cerrar.Click
        Me.Close()
    End Sub

    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' The menu acts on whichever grid currently has focus.
        Dim Actual As DataGridView = ActiveControl
        ManejarContextMenu(ContextMenuStrip1, Actual)
    End Sub

    Private Sub DGV_Leave(sender As Object, e As EventArgs) Handles DGV.Leave
        ' Para que me agregue la fila
        DGV.CurrentCell = Nothing
    End Sub

    Private Sub DGV_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGV.CellFormatting
        PintaDGV(sender, e, False)
    End Sub

    Private Sub DGV_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles DGV.CellValidating
        ' While DGVImporte is being edited, the value converted by Convierte is written into the
        ' cell before validation ends. DGV_CellValidated is then called so the caller's total
        ' reflects the typed amount at once.
        If sender.IsCurrentCellInEditMode Then
            If DGV.CurrentCell.ColumnIndex = DGV.Columns("DGVImporte").Index Then
                DGV.Item("DGVImporte", e.RowIndex).Value = Convierte(e.FormattedValue, 0)
                DGV_CellValidated(sender, New DataGridViewCellEventArgs(DGV.CurrentCell.ColumnIndex, DGV.CurrentCell.RowIndex))
            End If
        End If
    End Sub

    Public Sub DGV_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellValidated

        ' OJO sólo en la columna DGVImporte
        If sender.IsCurrentCellInEditMode Then
            ' The same Tag test in Shown decides which caller form is updated.
            If Me.Tag = "x Cobranzas" Then
                ' Actualizo el grid de la OC
                ZOrdencobro.TxRetIva_2.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Importe)", ""), 0)
                ' Actualizo el grid de los conceptos e importe neto para el IVA
                ZOrdencobro.TextRetIva_Validating(ZOrdencobro.TxRetIva_2, New System.ComponentModel.CancelEventArgs())
            Else
                ' Actualizo el grid de la OC
                ComprasCarga.TextNeto_3.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Importe)", ""), 0)
                ' Actualizo el grid de los conceptos e importe neto para el IVA
                ComprasCarga.Textneto_Validating(ComprasCarga.TextNeto_3, New System.ComponentModel.CancelEventArgs())
            End If
        End If
    End Sub

    Private Sub DGV_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGV.DataError
        ' Handling this event at all stops the grid from raising its default data-error dialog.
        e.Cancel = False
    End Sub

    Private Sub DGV_SelectionChanged(sender As Object, e As EventArgs) Handles DGV.SelectionChanged
        SumaCeldas(sender, ToolTip1)
    End Sub

    Private Sub ComprasCarga_IIBB_KeyDown(Sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F4 Then
            Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(ParentForm, "HelpG.chm", HelpNavigator.TopicId, "2810")
        ElseIf e.KeyCode = Keys.C And e.Control Then
            ' e.Handled is set only when the helper reports it acted, so otherwise the key
            ' proceeds normally.
            If CopiaCeldasDGV(ActiveControl) Then
                e.Handled = True
            End If
        ElseIf e.KeyValue = Keys.V And e.Control Then
            If PegaExcelaDGV(ActiveControl) Then
                e.Handled = True
            End If
        ElseIf e.KeyValue = Keys.Delete Then
            If BorraCeldasDGV(ActiveControl) Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub Comprascarga_IIBB_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The form stays invisible while Shown resizes and moves it; Shown calls AjustaOpacidad as
        ' its last step.
        Me.Opacity = 0
    End Sub

    Private Sub Comprascarga_IIBB_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        If Not (IsNothing(DGV.CurrentCell)) Then
            ' The pending edit is committed before the total is pushed, so the last typed amount
            ' is included. DGV_CellValidated never reads e, so Nothing is passed.
            DGV.CommitEdit(DataGridViewDataErrorContexts.CurrentCellChange)
            DGV_CellValidated(DGV, Nothing)
        End If
    End Sub

    Private Sub ComprasCarga_IIBB_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Suppose the last row's rectangle has top 22 and height 22, and the form is 39 pixels
        ' taller than its client area. The height then becomes 22+22+39+1 = 84. The rectangle
        ' height is 0 when the last row is not displayed, and then the height is left unchanged.
        Dim r As Rectangle = DGV.GetRowDisplayRectangle(DGV.Rows.Count - 1, False)
        If r.Height <> 0 Then Me.Height = r.Top + r.Height + Me.Height - Me.ClientRectangle.Height + 1
        r = DGV.GetColumnDisplayRectangle(DGV.Columns("DGVImporte").Index, False)
        ' The width ends at the right edge of DGVImporte, plus the form's border width and 1
        ' pixel.
        Me.Width = r.Left + DGV.Columns("DGVImporte").Width + Me.Width - Me.ClientRectangle.Width + 1
        If Me.Tag = "x Cobranzas" Then
            Me.Text = "Detalle de retenciones de II.BB."
            Me.Location = ZOrdencobro.CmDetalleIIBB.PointToScreen(New Point(0, 0))
        Else
            Me.Location = ComprasCarga.CmDetalleIIBB.PointToScreen(New Point(0, 0))
        End If
        MetoEnPantalla(Me)
        ' Focus lands on the amount cell of the current row.
        DGV.CurrentCell = DGV.Item("DGVImporte", DGV.CurrentRow.Index)
        AjustaOpacidad(Me)
    End Sub

    Private Sub CopiarTSM_Click(sender As Object, e As EventArgs) Handles CopiarTSM.Click
        CopiaCeldasDGV(ActiveControl)
    End Sub

    Private Sub CortarTSM_Click(sender As Object, e As EventArgs) Handles CortarTSM.Click
        ' Cut is a copy followed by clearing the same cells.
        CopiaCeldasDGV(ActiveControl)
        BorraCeldasDGV(ActiveControl)
    End Sub

    Private Sub PegarTSM_Click(sender As Object, e As EventArgs) Handles PegarTSM.Click
        PegaExcelaDGV(ActiveControl)
    End Sub

    Private Sub Comprascarga_IIBB_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 0)
    End Sub

End Class
