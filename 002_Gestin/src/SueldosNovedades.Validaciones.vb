' Handles editing, validation and saving for two grids (DGVN for novedades, DGV for legajos), for
' the masked date and CUIT fields, and for tab switching on the form. A DGVN row's Novedad value
' decides its kind: one ending in a space is amount-based and uses Importe, any other is
' date-based and uses Desde, Hasta and Días. Each cell edit goes through CellValidating, which
' checks it and stores the value, and then CellValidated, which fills the dependent columns.
' RowValidating refuses incomplete rows, and each grid's Validated event writes pending changes
' through its adapter (adaptador with copia, adaptadorL with copiaL) and accepts them.
Imports DAO.OleDb
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Net.Mail

Partial Friend Class SueldosNovedades
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Acts only on a cell in edit mode, in a row with a name, in an editable column. Desde and
    ''' Hasta are rejected when ControlFecha cancels or when the date is on or before Limited. Hasta
    ''' must also not be earlier than the row's stored Desde: with Desde 10/03 and Hasta 05/03,
    ''' Incorrecto cancels the edit.
    ''' </summary>
    Private Sub DGVN_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles DGVN.CellValidating
        If sender.IsCurrentCellInEditMode Then
            If NulltoNada(DGVN.Item("DGVNNombre", e.RowIndex).Value) <> "" Then
                If DGVN.Item(e.ColumnIndex, e.RowIndex).ReadOnly = False Then
                    ' Novedad has no check of its own here; its effects on the other columns are
                    ' applied in CellValidated.
                    If e.ColumnIndex = DGVN.Columns("DGVNNovedad").Index Then
                    ElseIf e.ColumnIndex = DGVN.Columns("DGVNDesde").Index Then
                        ' An empty date passes unchecked, so Desde and Hasta may be cleared.
                        If NulltoNada(e.FormattedValue) <> "" Then ' Mono gives the parsed date here, .NET its text
                            e.Cancel = ControlFecha(DGVN, ToolTip1, e.FormattedValue)
                            If e.Cancel = False Then If CDate(e.FormattedValue) <= Limited Then e.Cancel = Incorrecto(DGVN, ToolTip1)
                        End If
                    ElseIf DGVN.CurrentCell.ColumnIndex = DGVN.Columns("DGVNHasta").Index Then
                        If NulltoNada(e.FormattedValue) <> "" Then
                            e.Cancel = ControlFecha(DGVN, ToolTip1, e.FormattedValue)
                            If e.Cancel = False Then
                                If CDate(e.FormattedValue) <= Limited Then
                                    e.Cancel = Incorrecto(DGVN, ToolTip1)
                                Else
                                    ' Equal dates pass, giving a one-day range.
                                    If CDate(DGVN.Item("DGVNDesde", e.RowIndex).Value) > CDate(e.FormattedValue) Then
                                        e.Cancel = Incorrecto(DGVN, ToolTip1)
                                    Else
                                    End If
                                End If
                            Else
                            End If
                        Else
                        End If
                    ElseIf e.ColumnIndex = DGVN.Columns("DGVNImporte").Index Then
                        ' Importe stores the result of Convierte rather than the typed text. The
                        ' final assignment after this block skips this column so that converted
                        ' value is kept.
                        DGVN.Item("DGVNImporte", e.RowIndex).Value = Convierte(e.FormattedValue, 0)
                        DGVN_CellValidated(sender, New DataGridViewCellEventArgs(DGVN.CurrentCell.ColumnIndex, DGVN.CurrentCell.RowIndex))
                    End If
                    ' Mono raises CellValidated before it sets the value: set here, CellValidated works from it as on .NET.
                    If Not e.Cancel And NulltoNada(e.FormattedValue) <> "" And e.ColumnIndex <> DGVN.Columns("DGVNImporte").Index Then DGVN.Item(e.ColumnIndex, e.RowIndex).Value = e.FormattedValue
                Else
                End If
            Else
            End If
        Else
        End If
    End Sub
    ''' <summary>
    ''' Fills the columns that follow from an edit. A new Novedad defaults Desde to today; a
    ''' date-based one gets Hasta today and Días 1 when Hasta is empty, and Importe is cleared,
    ''' while an amount-based one loses Hasta and Días. A Desde or Hasta edit recomputes Días as the
    ''' inclusive day count.
    ''' </summary>
    Private Sub DGVN_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles DGVN.CellValidated
        If sender.IsCurrentCellInEditMode Then
            If NulltoNada(DGVN.Item("DGVNNombre", e.RowIndex).Value) <> "" Then
                If e.ColumnIndex = DGVN.Columns("DGVNNovedad").Index Then
                    If DGVN.Item("DGVNNovedad", e.RowIndex).Value.ToString <> "" Then
                        If DGVN.Item("DGVNDesde", e.RowIndex).Value.ToString = "" Then
                            DGVN.Item("DGVNDesde", e.RowIndex).Value = Today
                        End If
                        If Strings.Right(DGVN.Item("DGVNNovedad", e.RowIndex).Value.ToString, 1) <> " " Then
                            If DGVN.Item("DGVNHasta", e.RowIndex).Value.ToString = "" Then
                                DGVN.Item("DGVNHasta", e.RowIndex).Value = Today
                                ' Días is set to 1 only together with a defaulted Hasta; an
                                ' existing Hasta leaves Días as it was.
                                DGVN.Item("DGVNDías", e.RowIndex).Value = 1
                            End If
                            DGVN.Item("DGVNImporte", e.RowIndex).Value = DBNull.Value
                        Else
                            DGVN.Item("DGVNHasta", e.RowIndex).Value = DBNull.Value
                            DGVN.Item("DGVNDías", e.RowIndex).Value = DBNull.Value
                        End If
                    End If
                ElseIf e.ColumnIndex = DGVN.Columns("DGVNDesde").Index Then
                    If Strings.Right(DGVN.Item("DGVNNovedad", e.RowIndex).Value.ToString, 1) <> " " Then
                        If DGVN.Item("DGVNDesde", e.RowIndex).Value.ToString <> "" Then
                            If DGVN.Item("DGVNHasta", e.RowIndex).Value.ToString = "" Then
                                ' An empty Hasta copies Desde, so a fresh range starts as a single
                                ' day.
                                DGVN.Item("DGVNHasta", e.RowIndex).Value = DGVN.Item("DGVNDesde", e.RowIndex).Value
                            End If
                            ' Hasta is moved up to Desde when it falls before it, so the count
                            ' below is never less than 1.
                            If CDate(DGVN.Item("DGVNDesde", e.RowIndex).Value) > CDate(DGVN.Item("DGVNHasta", e.RowIndex).Value) Then
                                DGVN.Item("DGVNHasta", e.RowIndex).Value = DGVN.Item("DGVNDesde", e.RowIndex).Value
                            End If
                            ' The OADate difference plus one counts both ends, and the
                            ' FromOADate/ToOADate round trip gives back that same number. Example:
                            ' Desde 01/03, Hasta 05/03 gives 4 + 1 = 5 days.
                            DGVN.Item("DGVNDías", e.RowIndex).Value = Date.FromOADate(CDate(DGVN.Item("DGVNHasta", e.RowIndex).Value).ToOADate - CDate(DGVN.Item("DGVNDesde", e.RowIndex).Value).ToOADate + 1).ToOADate
                        End If
                    End If
                ElseIf DGVN.CurrentCell.ColumnIndex = DGVN.Columns("DGVNHasta").Index Then
                    If Strings.Right(DGVN.Item("DGVNNovedad", e.RowIndex).Value.ToString, 1) <> " " Then
                        If DGVN.Item("DGVNDesde", e.RowIndex).Value.ToString <> "" Then
                            ' Calls ToOADate on the Hasta cell value directly, so that cell must
                            ' already hold a Date; CellValidating's final assignment puts the
                            ' validated value there before this runs.
                            DGVN.Item("DGVNDías", e.RowIndex).Value = Date.FromOADate(DGVN.Item("DGVNHasta", e.RowIndex).Value.ToOADate - CDate(DGVN.Item("DGVNDesde", e.RowIndex).Value).ToOADate + 1).ToOADate
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sends Home when the current row has no name; in a DataGridView this moves to the row's first
    ''' cell, so an unnamed row is filled in from its start.
    ''' </summary>
    Private Sub DGVN_CurrentCellChanged(sender As Object, e As EventArgs) Handles DGVN.CurrentCellChanged
        If Not IsNothing(DGVN.CurrentRow) Then
            If Trim(NulltoNada(DGVN.Item("DGVNNombre", DGVN.CurrentRow.Index).Value)) = "" Then
                SendKeys.Send("{HOME}")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shared by both grids. Switching to FullRowSelect here is what the Delete handlers require,
    ''' and DGV_CellEnter switches DGV back to CellSelect.
    ''' </summary>
    Private Sub DGVN_RowHeaderMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.RowHeaderMouseClick, DGVN.RowHeaderMouseClick
        sender.CurrentCell = sender(0, e.RowIndex)
        sender.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        sender.CurrentCell.Selected = True
    End Sub
    ''' <summary>
    ''' Delete removes the selected row only in full-row mode. The row index is taken before the
    ''' current cell is moved to the name column.
    ''' </summary>
    Private Sub DGVN_KeyDown(sender As Object, e As KeyEventArgs) Handles DGVN.KeyDown
        If e.KeyCode = Keys.Delete And DGVN.SelectionMode = DataGridViewSelectionMode.FullRowSelect Then
            e.Handled = True
            i = CType(sender, DataGridView).CurrentRow.Index
            Try
                DGVN.CurrentCell = DGVN.Item("DGVNNombre", DGVN.CurrentRow.Index)
                ' A row is removed only when the grid allows deletion and Desde is editable;
                ' otherwise the closed-period message is shown and nothing is deleted.
                If DGVN.AllowUserToDeleteRows And DGVN.Columns("DGVNDesde").ReadOnly = False Then
                    QuitaLinea(DGVN, i)
                Else
                    MuestraTooltip("Imposible eliminar esta línea. El rango de fechas se encuentra dentro de un período cerrado.", sender, 1)
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End Try
        End If
    End Sub
    Private Sub DGVN_HandleCreated(sender As Object, e As EventArgs) Handles DGVN.HandleCreated
        LineaNuevaMono(DGVN) : CabeceraMono(DGVN) : CabeceraMono(DGV)
    End Sub
    ''' <summary>
    ''' Handling this event keeps the grid's default data-error dialog from showing for both grids;
    ''' Cancel is set to False.
    ''' </summary>
    Private Sub DGVN_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVN.DataError, DGV.DataError
        e.Cancel = False
    End Sub
    ''' <summary>
    ''' A named row cannot be left when Novedad is empty, when a date-based Novedad has a Días value
    ''' for which Nulo gives 0, or when an amount-based one has such an Importe. A Novedad ending in
    ''' a space with Importe 0 is refused, while the same row with Importe 150 passes.
    ''' </summary>
    Private Sub DGVN_RowValidating(sender As Object, e As DataGridViewCellCancelEventArgs) Handles DGVN.RowValidating
        If NulltoNada(DGVN.Item("DGVNNombre", e.RowIndex).Value) <> "" Then
            If Not IsNothing(DGVN.Item("DGVNNovedad", e.RowIndex).Value) Then
                If DGVN.Item("DGVNNovedad", e.RowIndex).Value.ToString = "" Then e.Cancel = True Else If (Strings.Right(DGVN.Item("DGVNNovedad", e.RowIndex).Value, 1) <> " ") And (Nulo(DGVN.Item("DGVNDías", e.RowIndex).Value, 1) = 0) Then e.Cancel = True Else If (Strings.Right(DGVN.Item("DGVNNovedad", e.RowIndex).Value, 1) = " ") And (Nulo(DGVN.Item("DGVNImporte", e.RowIndex).Value, 1) = 0) Then e.Cancel = True
                If e.Cancel = True Then MuestraTooltip("Faltan datos necesarios para registrar esta línea. Presione 'Escape' si desea eliminar la línea completa.", sender, 1)
            End If
        End If
    End Sub
    Private Sub DGVN_Validated(sender As Object, e As EventArgs) Handles DGVN.Validated
        ' Pending grid edits are written to the database each time the grid finishes validating: the row being edited too, and
        ' not the empty rows that Mono's grid adds (two at each entry into its new row).
        BindingContext(DGVN.DataSource).EndCurrentEdit()
        ' Rows with a null nombre are deleted first, so Update never inserts them.
        For Each Vacía As DataRow In copia.Tables("OP").Select("nombre is null") : Vacía.Delete() : Next
        ' Update sends the inserts, updates and deletes; AcceptChanges then marks every row
        ' unchanged so the next Validated does not send them again.
        adaptador.Update(copia, "OP")
        copia.Tables("OP").AcceptChanges()
    End Sub
    Private Sub DGV_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellEnter
        ' Errors are ignored because CurrentCell can be Nothing when this runs, for example on an
        ' empty grid.
        On Error Resume Next
        DGV.SelectionMode = DataGridViewSelectionMode.CellSelect
        DGV.CurrentCell.Selected = True
        On Error GoTo 0
    End Sub
    Private Sub DGV_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellValidated
        ' Only columns after index 4 edited in edit mode lead to the question; the earlier columns
        ' never prompt.
        If e.ColumnIndex > 4 And DGV.IsCurrentCellInEditMode Then
            Mivar = MsgBox("¿Desea que este sistema informe automáticamente la modificación efectuada a " + NombreE + "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)

            ' 6 is the Yes result of MsgBox, so the mail goes out only when the user answers Yes.
            If Mivar = 6 Then
                ' The message names the legajo and employee, then the column header and the value
                ' as typed (EditedFormattedValue), since the edit may not be committed yet.
                Novedad = "Nombre: " + DGV.Item("DGVLegajo", e.RowIndex).Value + "- " + DGV.Item("DGVNombre", e.RowIndex).Value + Chr(10) + Chr(13) + DGV.Columns(e.ColumnIndex).HeaderText + ": " + DGV.Item(e.ColumnIndex, e.RowIndex).EditedFormattedValue
                MandaMail(TipoMail, True, Usuario + " - MODIFICACIÓN de Legajo", MailS, Usuario + " - MODIFICACIÓN de Legajo:" + vbCrLf + Novedad + vbCrLf, Nothing, False)
            End If
        End If
    End Sub
    Private Sub DGV_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles DGV.CellValidating
        ' Reads the stored cell Value rather than e.FormattedValue. Ingreso is required, so a
        ' blank value cancels, while Egreso may be left blank.
        If DGV.CurrentCell.ColumnIndex = DGV.Columns("DGVIngreso").Index Then
            If Trim(DGV.Item("DGVIngreso", e.RowIndex).Value) <> "" Then
                e.Cancel = ControlFecha(DGV, ToolTip1, DGV.Item("DGVIngreso", e.RowIndex).Value)
            Else
                e.Cancel = True
            End If
        ElseIf DGV.CurrentCell.ColumnIndex = DGV.Columns("DGVEgreso").Index Then
            If Trim(DGV.Item("DGVEgreso", e.RowIndex).Value.ToString) <> "" Then e.Cancel = ControlFecha(DGV, ToolTip1, DGV.Item("DGVEgreso", e.RowIndex).Value)
        End If

    End Sub
    ''' <summary>
    ''' Same full-row Delete as DGVN, but with no closed-period check; any error is shown in a
    ''' message box.
    ''' </summary>
    Private Sub DGV_KeyDown(sender As Object, e As KeyEventArgs) Handles DGV.KeyDown
        If e.KeyCode = Keys.Delete And DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect Then
            e.Handled = True
            i = CType(sender, DataGridView).CurrentRow.Index
            Try
                DGV.CurrentCell = DGV.Item("DGVLegajo", DGV.CurrentRow.Index)
                QuitaLinea(DGV, i)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End Try
        End If
    End Sub
    Private Sub DGV_Validated(sender As Object, e As EventArgs) Handles DGV.Validated
        ' Employee changes are saved whenever the grid finishes validating. Mono validates every grid on closing, also one never loaded.
        If adaptadorL Is Nothing Then Exit Sub
        BindingContext(DGV.DataSource).EndCurrentEdit() ' the row being edited too
        ' AcceptChanges after Update keeps the next save from resending the same legajo changes.
        adaptadorL.Update(copiaL, "OP")
        copiaL.Tables("OP").AcceptChanges()
    End Sub
    Private Sub DGV_SelectionChanged(sender As Object, e As EventArgs) Handles DGV.SelectionChanged, DGVN.SelectionChanged
        ' Both grids recompute the sum shown for their selected cells whenever the selection
        ' changes.
        SumaCeldas(sender, ToolTip1)
    End Sub
    ''' <summary>
    ''' The Novedades tab (index 2) filters DGVN with MiFiltroN; any other tab filters DGV with
    ''' MiFiltroN1. Data is reloaded only when FiltradoN returns True, and the first row's ColFiltro
    ''' cell then becomes current.
    ''' </summary>
    Private Sub Filtrar_Click(Sender As Object, e As EventArgs) Handles Filtrar.Click
        If SSTab1.SelectedIndex = 2 Then
            If FiltradoN(DGVN, Nothing, 1, "", MiFiltroN) Then
                GetDataNovedades()
                If Not IsNothing(DGVN.CurrentRow) Then
                    DGVN.CurrentCell = DGVN.Item(ColFiltro, 0)
                End If
            End If
        Else
            If FiltradoN(DGV, Nothing, 1, "", MiFiltroN1) Then
                GetDataLegajos()
                If Not IsNothing(DGV.CurrentRow) Then
                    DGV.CurrentCell = DGV.Item(ColFiltro, 0)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Ctrl+C, Ctrl+V and Delete are marked handled only when the grid helper reports it acted, so
    ''' otherwise the key reaches the focused control as usual.
    ''' </summary>
    Private Sub SueldosNovedades_KeyDown(Sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F4 Then
            Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.C And e.Control Then
            If CopiaCeldasDGV(Me.ActiveControl) Then e.Handled = True
        ElseIf e.KeyValue = Keys.V And e.Control Then
            If PegaExcelaDGV(Me.ActiveControl) Then e.Handled = True
        ElseIf e.KeyValue = Keys.Delete Then
            If BorraCeldasDGV(Me.ActiveControl) Then e.Handled = True
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me.ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3410")
        End If
    End Sub
    ''' <summary>
    ''' Sets the form's defaults: both date masks show today, and the year labels show Year(Today) -
    ''' 1 and Year(Today). The tab handler is then called so the initially selected tab is prepared
    ''' as if it had just been chosen.
    ''' </summary>
    Private Sub SueldosNovedades_Load(Sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Me.Icon = IconoDe(Principal.TlbSueldosNov.Image)
        Me.Owner = Principal
        AjustaFondo(Me, LetraGrande, True)
        MaskFecha.Text = CStr(Today)
        MaskBaja.Text = CStr(Today)
        _LbAño_0.Text = CStr(Year(Today) - 1) + ":"
        _LbAño_1.Text = CStr(Year(Today)) + ":"
        Combo1.SelectedIndex = 0
        Combo2.SelectedIndex = 0
        Combo4.SelectedIndex = 0
        SSTab1_SelectedIndexChanged(SSTab1, New EventArgs)
    End Sub
    Private Sub SueldosNovedades_FormClosed(Sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        SaleForm(Me, True)
    End Sub
    Private Sub SueldosNovedades_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 1)
    End Sub
    Private Sub SueldosNovedades_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        TooltipOnDisabled(sender, e, ToolTip1, Me)
    End Sub
    Private Sub MaskBaja_TextChanged(Sender As Object, e As EventArgs) Handles MaskFecha.TextChanged, MaskBaja.TextChanged

        ' "  /  /    " is the mask with no digits typed; an empty date turns light coral as a cue
        ' to fill it in.
        Sender.BackColor = IIf(Sender.Text = "  /  /    ", Color.LightCoral, SystemColors.Window)
    End Sub
    Private Sub MaskBaja_Enter(Sender As Object, e As EventArgs) Handles MaskBaja.Enter, MaskPreaviso.Enter, TxCategoria.Enter, TxLT.Enter, TxSueldo.Enter, TextOS.Enter, TextNombre.Enter, MaskFecha.Enter, MaskCuit.Enter, MaskNacimiento.Enter
        Resaltar(Sender)
    End Sub
    Private Sub MaskBaja_Validating(Sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MaskBaja.Validating
        ' An empty mask is allowed; a typed date that ControlFecha rejects keeps focus here,
        ' highlighted for correction.
        If MaskBaja.Text <> "  /  /    " Then
            e.Cancel = ControlFecha(MaskBaja, ToolTip1, "")
            If e.Cancel = True Then
                Resaltar(MaskBaja)
                MaskBaja.Focus()
            End If
        End If
    End Sub
    Private Sub MaskCuit_TextChanged(Sender As Object, e As EventArgs) Handles MaskCuit.TextChanged
        ' The CUIT mask is empty when, after trimming, only its two dashes remain.
        MaskCuit.BackColor = IIf(Trim(MaskCuit.Text) = "-        -", Color.LightCoral, SystemColors.Window)
    End Sub
    Private Sub MaskCuit_Validating(Sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MaskCuit.Validating
        ' A CUIT that Validacuit rejects keeps focus on the field and highlights it.
        If Validacuit(MaskCuit, ToolTip1, True) = False Then
            e.Cancel = True
            MaskCuit.Focus()
            Resaltar(MaskCuit)
        End If
    End Sub
    Private Sub MaskFecha_Validating(Sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MaskFecha.Validating
        If MaskFecha.Text <> "  /  /    " Then
            e.Cancel = ControlFecha(MaskFecha, ToolTip1, "")
            If e.Cancel = False Then
                ' The comparison is strict, so an alta dated today passes and only earlier dates
                ' are refused.
                If CDate(MaskFecha.Text) < Today Then
                    MuestraTooltip("Imposible registrar un alta anterior a la fecha actual.", Sender, 1)
                    e.Cancel = True
                End If
            End If
            If e.Cancel = True Then
                MaskFecha.Focus()
                Resaltar(MaskFecha)
            End If
        End If
    End Sub
    Private Sub MaskNacimiento_Validating(Sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MaskNacimiento.Validating
        If MaskNacimiento.Text <> "  /  /    " Then
            e.Cancel = ControlFecha(MaskNacimiento, ToolTip1, "")
            If e.Cancel = True Then
                Resaltar(MaskNacimiento)
                MaskNacimiento.Focus()
            End If
        End If
    End Sub
    Private Sub MaskPreaviso_Validating(Sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MaskPreaviso.Validating
        ' Unlike the other date fields, a rejected Preaviso is neither highlighted nor refocused
        ' here.
        If MaskPreaviso.Text <> "  /  /    " Then e.Cancel = ControlFecha(MaskPreaviso, ToolTip1, "")
    End Sub
    Private Sub Option1_CheckedChanged(Sender As Object, e As EventArgs) Handles _Option1_1.CheckedChanged
        ' Checking the option enables and focuses TextOS; unchecking disables and clears it.
        ' TextOS_TextChanged is then called directly so the state it maintains follows the cleared
        ' text.
        If Sender.Checked Then
            TextOS.Enabled = True
            TextOS.Focus()
        Else
            TextOS.Enabled = False
            TextOS.Text = ""
        End If
        TextOS_TextChanged(TextOS, New EventArgs)
    End Sub
    Private Sub Option2_CheckedChanged(Sender As Object, e As EventArgs) Handles _Option2_1.CheckedChanged
        ' Same pattern as Option1 for TxLT, followed by an explicit call to TextLT_TextChanged.
        If Sender.Checked Then
            TxLT.Enabled = True
            TxLT.Focus()
        Else
            TxLT.Enabled = False
            TxLT.Text = ""
        End If
        TextLT_TextChanged(TxLT, New EventArgs)
    End Sub
    Private Sub Option4_CheckedChanged(Sender As Object, e As EventArgs) Handles _Option4_1.CheckedChanged, _Option4_0.CheckedChanged
        ' CanFocus is False while the form is not yet visible or enabled, so no reload happens
        ' before the form is shown.
        If Me.CanFocus Then GetDataLegajos()
        DGV.Focus()
    End Sub
    Private Sub Option5_CheckedChanged(Sender As Object, e As EventArgs) Handles _Option5_1.CheckedChanged, _Option5_0.CheckedChanged, _Option5_2.CheckedChanged
        DGVN.Focus()
    End Sub
    ''' <summary>
    ''' Prepares the tab just selected. Tab 1 fills Combo3 with legajos whose egreso is empty or
    ''' null. Tab 2 fills the Novedad name column with legajos whose egreso is null or on or after
    ''' Controldi and whose ingreso is null or on or before Controld, then loads novedades. Any
    ''' later tab loads legajos and hides the export button.
    ''' </summary>
    Public Sub SSTab1_SelectedIndexChanged(Sender As Object, e As EventArgs) Handles SSTab1.SelectedIndexChanged
        Cursor.Current = Cursors.WaitCursor
        Me.Refresh()
        CommandExporta_0.Visible = True
        Filtrar.Visible = False
        If SSTab1.SelectedIndex = 0 Then
            TextNombre.Focus()
        ElseIf SSTab1.SelectedIndex = 1 Then
            Combo3.Items.Clear()
            ' Each entry is the legajo padded to four digits, then "- " and the name, cut to 30
            ' characters: legajo 7 gives "0007- " followed by the name.
            LlenaCombo(StrConexion, "Select left(right('0000'+legajo,4)+'- '+nombre,30) from " + MNube + "SLegajos where trim(egreso)='' or isnull(egreso) order by legajo, nombre", Combo3, 2, False)
            Combo3.Focus()
        ElseIf SSTab1.SelectedIndex = 2 Then
            DGVNNombre.Items.Clear()
            LlenaCombo(StrConexion, "Select left(right('0000'+legajo,4)+'- '+nombre,30) from " + MNube + "SLegajos where (isnull(egreso) or egreso>=#" + AFechaServer(Controldi) + "#) and (isnull(ingreso) or ingreso<=#" + AFechaServer(Controld) + "#) order by legajo, nombre", DGVNNombre, 0, False)
            Filtrar.Visible = True
            GetDataNovedades()
            DGVN.Focus()
        Else
            Filtrar.Visible = True
            CommandExporta_0.Visible = False
            GetDataLegajos()
            DGV.Focus()
        End If
    End Sub
End Class
