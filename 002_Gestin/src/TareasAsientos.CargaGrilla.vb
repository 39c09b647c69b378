' Shows an accounting entry's lines in a grid loaded from a per-user Asientos table, locks cells
' row by row according to each line's type, totals debits and credits, and writes the grid back to
' the table. The toolbar handlers act by each item's position in its strip: adding or copying an
' entry, modifying, deleting, opening the related account form, filtering, searching and printing.
' The handlers share form state such as NroRg, Marcador, MiFiltroN and ControlOption.
' HabilitaControles runs after each toolbar action and, through PreparaGrid, applies the current
' row's locks; ModificaDBGrid switches the form between browsing and editing.
Imports DAO

Partial Friend Class TareasAsientos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the form that manages the current line's account, chosen by that account's type in
    ''' FImppag. The clicked item's position in its dropdown picks the action, and position 1 does
    ''' nothing.
    ''' </summary>
    Private Sub Tlb_Info(sender As Object, e As EventArgs) Handles _Tlb_Info0.Click, _Tlb_Info1.Click
        Dim tsb As ToolStripItem
        Dim Opcion As Integer

        Cursor.Current = Cursors.WaitCursor
        tsb = CType(sender, ToolStripItem)
        Opcion = tsb.Owner.Items.IndexOf(tsb)
        Select Case Opcion
            Case 0
                ' The outer Finally closes Db and the inner one closes Rs, so both run even on the
                ' early Exit Sub when no code matches.
                Dim Db As Database = Declaraciones.ConectarBD(MiRuta)
                Try
                ' The account code is the first two characters of DGVCuenta, with quotes doubled.
                ' Fields 0 to 2 are the code and name padded with spaces, cut to 50 or 100
                ' characters, with the type appended. Field 1 also carries ME. Each target form
                ' takes the text its DbCuentas list expects, and field 3, the bare type, picks the
                ' form.
                Dim Rs As Recordset = Db.OpenRecordset("Select codigo+'- '+left(nombre+'                                                                                                    ',50)+tipo, codigo+'- '+left(nombre+'                                                                                                                                                                                                        ',100)+tipo+cstr(ME), codigo+'- '+left(nombre+'                                                                                                                                                                                                        ',100)+tipo, tipo from FImppag where codigo='" & Replace(Microsoft.VisualBasic.Left(DGV.Item("DGVCuenta", DGV.CurrentRow.Index).Value, 2), "'", "''") & "'", RecordsetTypeEnum.dbOpenSnapshot)

                Try
                If Rs.EOF Then Exit Sub
                ' Types 0 and 1 open Caja, 3, 4, 7 and 8 open Conciliación, and 5, 6 and 9 open
                ' Inventario. Any other type opens nothing.
                Select Case Rs.Fields.Item(3).Value
                    Case 0, 1
                        MuestraForm(Caja)
                        Caja.DbCuentas.Text = Rs.Fields.Item(0).Value
                        EsperaCarga(Caja)
                        ' Ubicarse is given the module column of Caja's grid and this row's
                        ' register, with no extra columns to match.
                        Ubicarse(Caja.DGVResC.Columns("DGVResCModulo").Index, -1, True, Caja.DGVResC, DGV.Item("DGVRegistro", DGV.CurrentRow.Index).Value, 0, "", 0, "", 0, "")
                        Caja.DGVResC.Focus()
                        Caja.BringToFront()

                    Case 3, 4, 7, 8
                        MuestraForm(Conciliación)
                        Conciliación.DbCuentas.Text = Rs.Fields.Item(1).Value
                        Conciliación.ChTodos.Checked = ChTodos.Checked
                        EsperaCarga(Conciliación)
                        ' Besides the register, the Debe and Haber texts are passed as shown
                        ' (FormattedValue), paired with the reconciliation grid's debit and credit
                        ' columns.
                        Ubicarse(Conciliación.DGVResC.Columns("DGVResCModulo").Index, -1, True, Conciliación.DGVResC, DGV.Item("DGVRegistro", DGV.CurrentRow.Index).Value, Conciliación.DGVResC.Columns("DGVCDebe").Index, DGV.Item("DGVDebe", DGV.CurrentRow.Index).FormattedValue, Conciliación.DGVResC.Columns("DGVCHaber").Index, DGV.Item("DGVHaber", DGV.CurrentRow.Index).FormattedValue, 0, "")
                        Conciliación.DGVResC.Focus()
                        Conciliación.BringToFront()
                    Case 5, 6, 9
                        MuestraForm(Inventario)
                        Inventario.DbCuentas.Text = Rs.Fields.Item(2).Value
                        Inventario.ChTodos.Checked = ChTodos.Checked
                        Inventario.SSValores.SelectedIndex = 1

                        ' A value this register used is recorded under the OP column rather than
                        ' the module column (see the deletion in Tlb_ButtonClick). So when the
                        ' module search returns False, the same search is repeated on OP.
                        If Ubicarse(Inventario.DGVResC.Columns("DGVResCmodulo").Index, -1, True, Inventario.DGVResC, DGV.Item("DGVRegistro", DGV.CurrentRow.Index).Value, Inventario.DGVResC.Columns("DGVResCvalor").Index, DGV.Item("DGVValor", DGV.CurrentRow.Index).Value.ToString, 0, "", 0, "") = False Then
                            Ubicarse(Inventario.DGVResC.Columns("DGVResCOP").Index, -1, True, Inventario.DGVResC, DGV.Item("DGVRegistro", DGV.CurrentRow.Index).Value, Inventario.DGVResC.Columns("DGVResCvalor").Index, DGV.Item("DGVValor", DGV.CurrentRow.Index).Value.ToString, 0, "", 0, "")
                        End If
                        Inventario.DGVResC.Focus()
                        Inventario.BringToFront()
                End Select
                Finally
                Rs.Close()
                End Try
                Finally
                Db.Close()
                End Try
            Case 1
        End Select
    End Sub
    ''' <summary>
    ''' Reloads the grid from the table with the active filter and keeps the user's place. It saves
    ''' the first displayed cell and the current cell, then restores them after the reload.
    ''' </summary>
    Sub GetData()
        Dim filaCer As Integer, ColumnaCer As Integer, Filaact As Integer, Columnaact As Integer
        Cursor.Current = Cursors.WaitCursor
        If Not DGV.CurrentCell Is Nothing And Not DGV.FirstDisplayedCell Is Nothing Then
            ' filaCer receives the column and ColumnaCer the row; DGV.Item takes the column first,
            ' so the cell restored on the next use is the same one.
            filaCer = DGV.FirstDisplayedCell.ColumnIndex
            ColumnaCer = DGV.FirstDisplayedCell.RowIndex

            Columnaact = DGV.CurrentCell.ColumnIndex
            Filaact = DGV.CurrentCell.RowIndex
        End If

        ' "where 1=1" lets the filter text be appended as further conditions; with no filter,
        ' every row of the user's table is loaded.
        LlenaDGV(StrConexion, "Select * from " & UID & "Asientos where 1=1 " & MiFiltroN.Resultado, DGV, False)
        AjustaTx()
        ' After a reload the saved cell may no longer exist, for example when the grid has fewer
        ' rows, and the error is then ignored. The same happens when nothing was saved and the
        ' indexes are zero on an empty grid.
        Try
            DGV.FirstDisplayedCell = DGV.Item(filaCer, ColumnaCer)
            DGV.CurrentCell = DGV.Item(Columnaact, Filaact)
        Catch
        End Try
        TotalizaColumnas()
        ' RowCount includes the new-row placeholder while the grid lets the user add rows.
        StB.Items.Item(2).Text = "Total: " & DGV.RowCount & " registros"
    End Sub
    ''' <summary>
    ''' Sets which cells of row Fila can be edited, keyed on the line's DGVTipo. It acts only while
    ''' the Registra/Cancela frame is showing. DGV.ReadOnly applies to the whole grid, so the
    ''' settings are redone for each row the user moves to.
    ''' </summary>
    Private Sub PreparaGrid(ByVal Fila As Integer)
        If Cancela.Visible = True Then
            Select Case NulltoNada(DGV.Item("DGVTipo", Fila).Value)
                Case "Debe"
                    CmValores.Enabled = False
                    ' While an entry is modified, a line whose DGVOp is filled is locked, and
                    ' Label7 names the OP shown in that cell. Only DGV.ReadOnly is set; the column
                    ' flags keep their earlier values.
                    If LbTipoAsiento.Text = "Modifica" And DGV.Item("DGVOp", Fila).Value.ToString <> "" Then
                        Label7.Visible = True
                        Label7.Text = "Imposible modificar este valor. Se encuentra utilizado en " + DGV.Item("DGVOp", Fila).Value + "."
                        DGV.ReadOnly = True
                        DGV.AllowUserToDeleteRows = False
                    Else
                        Label7.Visible = False
                        DGV.ReadOnly = False
                        DGV.AllowUserToDeleteRows = True
                        DGV.Columns("DGVDebe").ReadOnly = False
                        DGV.Columns("DGVHaber").ReadOnly = True
                        DGV.Columns("DGVVto").ReadOnly = False
                        DGV.Columns("DGVPlaza").ReadOnly = False
                        DGV.Columns("DGVTitular").ReadOnly = False
                        DGV.Columns("DGVEndosante").ReadOnly = False
                        DGV.Columns("DGVEndosable").ReadOnly = False
                        DGV.Columns("DGVBanco").ReadOnly = True
                        DGV.Columns("DGVGarante").ReadOnly = True
                        DGV.Columns("DGVTC").ReadOnly = True
                    End If
                ' Haber88 lines may use Haber, Vto and Garante, and they follow the same OP lock
                ' as Debe lines.
                Case "Haber88"
                    If LbTipoAsiento.Text = "Modifica" And DGV.Item("DGVOp", Fila).Value.ToString <> "" Then
                        Label7.Visible = True
                        Label7.Text = "Imposible modificar este valor. Se encuentra utilizado en " + DGV.Item("DGVOp", Fila).Value + "."
                        DGV.ReadOnly = True
                        DGV.AllowUserToDeleteRows = False
                    Else
                        Label7.Visible = False
                        DGV.ReadOnly = False
                        DGV.AllowUserToDeleteRows = True
                        CmValores.Enabled = False
                        DGV.Columns("DGVDebe").ReadOnly = True
                        DGV.Columns("DGVHaber").ReadOnly = False
                        DGV.Columns("DGVVto").ReadOnly = False
                        DGV.Columns("DGVPlaza").ReadOnly = True
                        DGV.Columns("DGVTitular").ReadOnly = True
                        DGV.Columns("DGVEndosante").ReadOnly = True
                        DGV.Columns("DGVEndosable").ReadOnly = True
                        DGV.Columns("DGVBanco").ReadOnly = True
                        DGV.Columns("DGVGarante").ReadOnly = False
                        DGV.Columns("DGVTC").ReadOnly = True
                    End If
                ' Haber89 lines are never OP-locked; they may use Haber, Vto and Banco.
                Case "Haber89"
                    Label7.Visible = False
                    DGV.ReadOnly = False
                    DGV.AllowUserToDeleteRows = True
                    CmValores.Enabled = False
                    DGV.Columns("DGVDebe").ReadOnly = True
                    DGV.Columns("DGVHaber").ReadOnly = False
                    DGV.Columns("DGVVto").ReadOnly = False
                    DGV.Columns("DGVPlaza").ReadOnly = True
                    DGV.Columns("DGVTitular").ReadOnly = True
                    DGV.Columns("DGVEndosante").ReadOnly = True
                    DGV.Columns("DGVEndosable").ReadOnly = True
                    DGV.Columns("DGVBanco").ReadOnly = False
                    DGV.Columns("DGVGarante").ReadOnly = True
                    DGV.Columns("DGVTC").ReadOnly = True
                ' Haber lines are always locked. CmValores is enabled, since they can be changed
                ' only through the list of values.
                Case "Haber"
                    Label7.Visible = True
                    Label7.Text = "Imposible editar manualmente esta línea. Elimine el asiento o ingrese nuevamente a la lista de valores para poder efectuar modificaciones."
                    CmValores.Enabled = True
                    DGV.ReadOnly = True
                    DGV.AllowUserToDeleteRows = False
                ' NormalME lines are the only type with an editable TC column. CmValores is
                ' enabled only while the account cell is empty.
                Case "NormalME"
                    Label7.Visible = False
                    DGV.ReadOnly = False
                    DGV.AllowUserToDeleteRows = True
                    DGV.Columns("DGVDebe").ReadOnly = False
                    DGV.Columns("DGVHaber").ReadOnly = False
                    DGV.Columns("DGVVto").ReadOnly = True
                    DGV.Columns("DGVPlaza").ReadOnly = True
                    DGV.Columns("DGVTitular").ReadOnly = True
                    DGV.Columns("DGVEndosante").ReadOnly = True
                    DGV.Columns("DGVEndosable").ReadOnly = True
                    DGV.Columns("DGVBanco").ReadOnly = True
                    DGV.Columns("DGVGarante").ReadOnly = True
                    If NulltoNada(DGV.Item("DGVCuenta", Fila).Value) = "" Then
                        CmValores.Enabled = True
                    Else
                        CmValores.Enabled = False
                    End If
                    DGV.Columns("DGVTC").ReadOnly = False
                ' Any other type, including an empty one, may use both amount columns.
                Case Else
                    Label7.Visible = False
                    DGV.ReadOnly = False
                    DGV.AllowUserToDeleteRows = True
                    DGV.Columns("DGVDebe").ReadOnly = False
                    DGV.Columns("DGVHaber").ReadOnly = False
                    DGV.Columns("DGVVto").ReadOnly = True
                    DGV.Columns("DGVPlaza").ReadOnly = True
                    DGV.Columns("DGVTitular").ReadOnly = True
                    DGV.Columns("DGVEndosante").ReadOnly = True
                    DGV.Columns("DGVEndosable").ReadOnly = True
                    DGV.Columns("DGVBanco").ReadOnly = True
                    DGV.Columns("DGVGarante").ReadOnly = True
                    If NulltoNada(DGV.Item("DGVCuenta", Fila).Value) = "" Then
                        CmValores.Enabled = True
                    Else
                        CmValores.Enabled = False
                    End If
                    DGV.Columns("DGVTC").ReadOnly = True
                    ' Only this branch sets DGVDetalle and DGVValor. Other line types keep
                    ' whatever flags the last row of this kind left. An account starting with "10"
                    ' gets its detail written into the row, and both columns are locked.
                    If Microsoft.VisualBasic.Left(NulltoNada(DGV.Item("DGVCuenta", Fila).Value), 2) = "10" Then
                        DGV.Item("DGVDetalle", Fila).Value = "Contrapartida automática"
                        DGV.Columns("DGVDetalle").ReadOnly = True
                        DGV.Columns("DGVValor").ReadOnly = True
                    Else
                        DGV.Columns("DGVDetalle").ReadOnly = False
                        DGV.Columns("DGVValor").ReadOnly = False
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Each total is rounded to two decimals by "Fixed" before the difference is taken from the
    ''' label texts. For example, Debe 150.00 and Haber 120.00 give 30.00, which enables CmCuadrar;
    ''' an exact 0.00 disables it.
    ''' </summary>
    Private Sub TotalizaColumnas()
        LbDebe.Text = Format(TotalizaColumnaGrid(DGV, DGV.Columns("DGVDebe").Index), "Fixed")
        LbHaber.Text = Format(TotalizaColumnaGrid(DGV, DGV.Columns("DGVHaber").Index), "Fixed")
        LbDif.Text = Format(CDbl(LbDebe.Text) - CDbl(LbHaber.Text), "Fixed")
        If CDbl(LbDif.Text) = 0 Then
            CmCuadrar.Enabled = False
        Else
            CmCuadrar.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Replaces the whole per-user Asientos table with the grid's contents, field by field. Each
    ''' grid column's DataPropertyName must name a field of the table. All rows but the grid's last
    ''' are written.
    ''' </summary>
    Private Sub LlenaMdb()
        Dim Fila As Integer, Columna As Integer
        Dim Db As Database = ConectarBD(MiRuta)

        Db.Execute("Delete from " & UID & "Asientos", RecordsetOptionEnum.dbSeeChanges)
        Dim Rs As Recordset = Db.OpenRecordset("Select * from " & UID & "Asientos", RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges)
        While Fila < DGV.Rows.Count - 1
            Columna = 0
            Rs.AddNew()
            While Columna < DGV.ColumnCount
                Rs.Fields(DGV.Columns.Item(Columna).DataPropertyName).Value = DGV.Item(Columna, Fila).Value
                Columna += 1
            End While
            Fila += 1
            Rs.Update(, False)
        End While
        Rs.Close()
        Db.Close()

    End Sub
    Private Sub CopiarTSM_Click(sender As Object, e As EventArgs) Handles CopiarTSM.Click
        CopiaCeldasDGV(Me.ActiveControl)
    End Sub
    ''' <summary>
    ''' Cut is a copy followed by clearing the same cells of the active control.
    ''' </summary>
    Private Sub CortarTSM_Click(sender As Object, e As EventArgs) Handles CortarTSM.Click
        CopiaCeldasDGV(Me.ActiveControl)
        BorraCeldasDGV(Me.ActiveControl)
    End Sub
    Private Sub PegarTSM_Click(sender As Object, e As EventArgs) Handles PegarTSM.Click
        PegaExcelaDGV(Me.ActiveControl)
    End Sub

    Private Sub TsbExpande_Click(sender As Object, e As EventArgs) Handles TsbExpande.Click
        ExpandeGrids(Me, DGV, TsbExpande)
    End Sub
    ''' <summary>
    ''' Fills the current row with the amount that balances the entry. cuadra is the difference with
    ''' this row's own amount taken out. A positive result goes to Haber, and zero or a negative
    ''' result goes to Debe, with the other side cleared.
    ''' </summary>
    Private Sub CmCuadrar_Click(sender As Object, e As EventArgs) Handles CmCuadrar.Click
        DGV.Focus()
        ' For example, totals of Debe 150 and Haber 120 give a difference of 30. With a current
        ' row of Haber 20, cuadra is 30 - 0 + 20 = 50. Haber becomes 50, and both totals end at
        ' 150.
        Dim cuadra As Double = Nulo(LbDif.Text, 0) - Nulo(DGV.Item("DGVDebe", DGV.CurrentRow.Index).Value, 0) + Nulo(DGV.Item("DGVHaber", DGV.CurrentRow.Index).Value, 0)
        If cuadra > 0 Then
            DGV.Item("DGVHaber", DGV.CurrentRow.Index).Value = cuadra
            DGV.Item("DGVDebe", DGV.CurrentRow.Index).Value = DBNull.Value
        Else
            DGV.Item("DGVDebe", DGV.CurrentRow.Index).Value = -cuadra
            DGV.Item("DGVHaber", DGV.CurrentRow.Index).Value = DBNull.Value
        End If
        TotalizaColumnas()
    End Sub
    ''' <summary>
    ''' Keeps the two checkboxes exclusive and then reloads. When one is checked while the other
    ''' already is, ControlOption is cleared and the other is unchecked. That raises this handler
    ''' again, which skips the check, sets ControlOption back and runs Procesa once for the pair of
    ''' changes. The outer call then exits.
    ''' </summary>
    Private Sub ChTodos_CheckedChanged(sender As Object, e As EventArgs) Handles ChTodos.CheckedChanged, ChTodosAct.CheckedChanged
        ' While the form cannot take focus, no change is processed.
        If Me.CanFocus = True Then
            If ControlOption = True Then
                If sender.name = "ChTodos" Then
                    If ChTodos.Checked = True And ChTodosAct.Checked = True Then
                        ControlOption = False
                        ChTodosAct.Checked = False
                        Exit Sub
                    End If
                Else
                    If ChTodosAct.Checked = True And ChTodos.Checked = True Then
                        ControlOption = False
                        ChTodos.Checked = False
                        Exit Sub
                    End If
                End If
            End If
            ControlOption = True
            Procesa()
            HabilitaControles()
            ' With either box checked, the grid spans many entries, so the single-entry controls
            ' and totals hide and each line shows its day and register.
            If ChTodos.Checked = True Or ChTodosAct.Checked = True Then
                MaskRg.Visible = False
                Maskdia.Visible = False
                Lblcontroli.Visible = False
                LbDiaSemana.Visible = False
                Frame1.Visible = False
                Label2.Visible = False
                Label5.Visible = False
                LbAsiento.Visible = False
                LbDebe.Visible = False
                LbHaber.Visible = False
                DGV.Columns("DGVDia").Visible = True
                DGV.Columns("DGVRegistro").Visible = True
            Else
                MaskRg.Visible = True
                Maskdia.Visible = True
                Lblcontroli.Visible = True
                LbDiaSemana.Visible = True
                Frame1.Visible = True
                Label2.Visible = True
                Label5.Visible = True
                LbAsiento.Visible = True
                LbDebe.Visible = True
                LbHaber.Visible = True
                DGV.Columns("DGVDia").Visible = False
                DGV.Columns("DGVRegistro").Visible = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Places the total labels under their columns. The difference label and its caption line up
    ''' with the credit total.
    ''' </summary>
    Private Sub AjustaTx()

        UbicaTx(DGV, "DGVHaber", LbHaber)
        UbicaTx(DGV, "DGVDebe", LbDebe)
        LbDif.Width = LbHaber.Width
        LbDif.Left = LbHaber.Left
        Label4.Left = LbDif.Left - Label4.Width
    End Sub
    ''' <summary>
    ''' Deletes whole rows by switching the active grid to full-row selection and passing it a
    ''' Delete key to DGV_KeyDown.
    ''' </summary>
    Private Sub EliminarFilaTSM_Click(sender As Object, e As EventArgs) Handles EliminarFilaTSM.Click
        Dim y As DataGridView = Me.ActiveControl
        y.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DGV_KeyDown(y, New KeyEventArgs(Keys.Delete))
    End Sub
    ''' <summary>
    ''' The entry Procesa loads: the register number held in A.
    ''' </summary>
    Private Property RegistroActual As String
        Get
            Return A
        End Get
        Set(value As String)
            A = value
        End Set
    End Property
    Private Sub Tlb_ButtonClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles _Tlb_A.Click, _Tlb_C.Click, _Tlb_M.Click, _Tlb_B.Click, _Tlb_Button4.Click, _Tlb_Info.ButtonClick, _Tlb_Filtro.Click, _Tlb_Busqueda.ButtonClick, _Tlb_Button10.Click, _Tlb_Impresion.ButtonClick
        Cursor.Current = Cursors.WaitCursor
        Dim Btn As ToolStripItem = Sender
        DGV.Focus()
        ' The cases follow the item order in Tlb: 0 add, 1 copy, 2 modify, 3 delete, 5 info, 7
        ' filter, 8 search, 10 print.
        Select Case Btn.Owner.Items.IndexOf(Btn)
            Case 0, 1 'Añade o copia
                ' A failed permission check does nothing here, but HabilitaControles still runs at
                ' the end.
                If VerificoPermiso("FondosCarga", "A", "B", ToolTip1, DGV, "") Then
                    Dim MBase As Database = ConectarBD(MiRuta)
                    ' The new register number follows the num_fo value in the first row of
                    ' FEmpres; a null counts as 1.
                    Dim Rs As Recordset = MBase.OpenRecordset("Select top 1 num_fo from " & MNube & "FEmpres", RecordsetTypeEnum.dbOpenSnapshot)
                    ' After 9999 the numbering wraps to 1.
                    Puntero = IIf(Nulo(Rs.Fields(0).Value, 1) = 9999, 1, Nulo(Rs.Fields(0).Value, 1) + 1)
                    Rs.Close()
                    ' A copy keeps the lines but not the values given out, which belong to the old entry.
                    If Btn Is _Tlb_A Then
                        ' A new entry clears the per-user table entirely.
                        MBase.Execute("Delete from " & UID & "Asientos")
                    Else
                        MBase.Execute("Delete from " & UID & "Asientos where tipo='Haber'")
                        MBase.Execute("Update " & UID & "Asientos set op=Null, baja=Null")
                    End If
                    MBase.Close()
                    ' The previous register is kept in OldNroRg before NroRg changes.
                    OldNroRg = NroRg
                    ' The number is right-aligned in four characters. For example, Puntero 12
                    ' gives "Rg  12" and MaskRg shows "12".
                    NroRg = "Rg" & Strings.Right("    " & Puntero, 4)
                    Marcador = NroRg
                    MaskRg.Text = LTrim(Strings.Right(NroRg, 4))
                    Lblcontroli.Text = "/ " & Controlt
                    ' The day defaults to the working date when that date falls in the control
                    ' month and year, and to Controldi otherwise.
                    If Month(FechaTrabajo) = Controlm And Year(FechaTrabajo) = Controla Then Maskdia.Text = Format(FechaTrabajo, "dd") Else Maskdia.Text = Format(Controldi, "dd")
                    LbTipoAsiento.Text = "Alta"
                    ' Loads the cleared or trimmed table into the grid, then opens it for editing.
                    GetData()
                    ModificaDBGrid(True)
                    Maskdia.Focus()
                End If
            Case 2 'Modifica
                If VerificoPermiso("FondosCarga", "M", "B", ToolTip1, DGV, "") Then
                    ' The values this entry gave out stay marked with its own number.
                    Marcador = NroRg
                    LbTipoAsiento.Text = "Modifica"
                    ModificaDBGrid(True)
                    DGV.Focus()
                End If
            Case 3 'Elimina
                If VerificoPermiso("FondosCarga", "B", "B", ToolTip1, DGV, "") Then
                    ' Characters 3 and 4 of Lblcontroli give the month, and its last four
                    ' characters give the year. Rows the register created are deleted, and values
                    ' it used in VValore and CValore2 get their baja and op cleared.
                    ' CommandAnterior then moves to another entry.
                    If MsgBox("¿Desea eliminar el registro " & MaskRg.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        Dim MBase As Database = ConectarBD(MiRuta)
                        ' The values go as parameters: p0 the register, p1 and p2 its month and year.
                        For Each Sql As String In New String() {"Delete from " & MNube & "FIngegr where modulo=p0 and month(dia)=p1 and year(dia)=p2",
                                "Delete from " & MNube & "VValore where modulo=p0 and month(dia)=p1 and year(dia)=p2",
                                "Update " & MNube & "VValore set baja=Null, op=Null where op=p0 and month(baja)=p1 and year(baja)=p2",
                                "Delete from " & MNube & "CValore where modulo=p0 and month(dia)=p1 and year(dia)=p2",
                                "Delete from " & MNube & "CValore2 where modulo=p0 and month(dia)=p1 and year(dia)=p2",
                                "Update " & MNube & "CValore2 set baja=Null, op=Null where op=p0 and month(baja)=p1 and year(baja)=p2"}
                            Consulta(MBase, Sql, NroRg, Val(Mid(Lblcontroli.Text, 3, 2)), Val(Strings.Right(Lblcontroli.Text, 4))).Execute(RecordsetOptionEnum.dbSeeChanges)
                        Next
                        MBase.Close()
                        CommandAnterior_Click(CommandAnterior, New System.EventArgs)
                    End If
                End If
            Case 5 : _Tlb_Info0.PerformClick()
            Case 7
                ' When the filter changes, the grid reloads and the current cell goes to the
                ' ColFiltro column of the first row.
                If FiltradoN(DGV, StB.Items(0), 1, MiBusca, MiFiltroN) Then
                    GetData()
                    If Not IsNothing(DGV.CurrentRow) Then DGV.CurrentCell = DGV.Item(ColFiltro, 0)
                End If
            Case 8
                ' When the search button's Tag is "Repite", the last search is repeated; otherwise
                ' a new one starts.
                If _Tlb_Busqueda.Tag = "Repite" Then _Tlb_Busqueda1.PerformClick() Else _Tlb_Busqueda0.PerformClick()
            Case 10 : _Tlb_Impresion0.PerformClick()
        End Select
        HabilitaControles()
    End Sub
    ''' <summary>
    ''' Items 0 to 2 print the report from the filtered table. Item 1 sets GoPr to 1, item 2 to -1,
    ''' and item 0 leaves it unchanged. Item 4 exports to Excel, item 6 copies the screen, and item
    ''' 7 prints it; other positions do nothing.
    ''' </summary>
    Private Sub Tlb_Impresion(ByVal Sender As Object, ByVal e As System.EventArgs) Handles _Tlb_Impresion0.Click, _Tlb_Impresion1.Click, _Tlb_Impresion2.Click, _Tlb_Impresion3.Click, _Tlb_Impresion4.Click, _Tlb_Impresion5.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Btn As ToolStripItem = Sender
        Select Case Btn.Owner.Items.IndexOf(Btn)
            Case 0, 1, 2
                If Btn.Owner.Items.IndexOf(Btn) = 1 Then GoPr = 1
                If Btn.Owner.Items.IndexOf(Btn) = 2 Then GoPr = -1
                Dim Ds As New DataSet
                Dim Da As New OleDb.OleDbDataAdapter("Select dia as fecha, vto, modulo, valor, cuenta+' - '+detalle as detalle, '' as obs, debe, haber, Registro from " & UID & "Asientos where 1=1 " & MiFiltroN.Resultado, StrConexion)
                Da.Fill(Ds, "Clientes")
                ' The title carries the register only when a single entry is shown. The grid's
                ' sort column and order are passed so the report can follow them.
                ImprimeRep("Registro de asientos " & IIf(ChTodos.Checked Or ChTodosAct.Checked, "", NroRg & " ") & "(" & Usuario & ")", "ReportBancos.rdlc", Ds, True, True, StB.Items(0).Text, StB.Items(1).Text, If(DGV.SortedColumn Is Nothing, "", DGV.SortedColumn.DataPropertyName), DGV.SortOrder, GoPr, Me, Strings.Right(Lblcontroli.Text, 7), "", "", "", Usuario, "", True, "")
            Case 4 : ExpExcel(DGV, ToolTip1)
            Case 6 : CopiaPantalla(Me, ToolTip1, Tlb)
            Case 7 : ImprimePantalla(Me, True, True)
        End Select
    End Sub
    Private Sub Tlb_Busqueda(sender As Object, e As EventArgs) Handles _Tlb_Busqueda0.Click, _Tlb_Busqueda1.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Btn As ToolStripItem = sender
        ' Position 0 in the dropdown passes True to Buscado, and the result stays in MiBusca for
        ' the filter.
        MiBusca = Buscado(DGV, Btn.Owner.Items.IndexOf(Btn) = 0, _Tlb_Busqueda, ToolTip1)
    End Sub
    ''' <summary>
    ''' Toolbar and navigation follow the entry shown and the user's rights. MaskRg is disabled while
    ''' an entry is edited and when a single given entry is shown, and then nothing new is offered.
    ''' </summary>
    Private Sub HabilitaControles()
        Dim Hay As Boolean = DGV.Rows.Count > 0
        Dim Libre As Boolean = MaskRg.Enabled And Not ChTodos.Checked And Not ChTodosAct.Checked
        ' Cierre and Liberado gate the actions on top of the grid state.
        _Tlb_A.Enabled = MaskRg.Enabled And Cierre
        _Tlb_C.Enabled = Libre And Hay And Cierre
        _Tlb_M.Enabled = Libre And Hay And Cierre
        _Tlb_B.Enabled = Libre And Hay And Cierre
        _Tlb_Info.Enabled = Hay And Liberado
        ' Filtering stays enabled on an empty grid while a filter is active, so that filter can
        ' still be changed.
        _Tlb_Filtro.Enabled = Hay Or MiFiltroN.Resultado <> ""
        _Tlb_Busqueda.Enabled = Hay
        _Tlb_Impresion3.Enabled = Hay And Liberado
        If Hay And Not DGV.CurrentRow Is Nothing Then PreparaGrid(DGV.CurrentRow.Index)
    End Sub
    ''' <summary>
    ''' Switches between browsing and editing an entry: the grid, the day and the Registra/Cancela
    ''' frame open for editing, while the navigation buttons and the toolbar close.
    ''' </summary>
    Private Sub ModificaDBGrid(ByVal Edita As Boolean)
        Frame2.Visible = Edita
        Frame1.Visible = Not Edita
        Tlb.Enabled = Not Edita
        Maskdia.Enabled = Edita
        MaskRg.Enabled = Not Edita
        ' The entry's month, which Registra reads with the day.
        ComboMes.Items.Clear() : ComboMes.Items.Add(Strings.Right(Lblcontroli.Text, 7)) : ComboMes.SelectedIndex = 0
        DGV.ReadOnly = Not Edita
        DGV.AllowUserToAddRows = Edita
        DGV.AllowUserToDeleteRows = Edita
        DGV.RowHeadersVisible = Edita
        LbDif.Visible = Edita
        Label4.Visible = Edita
        ' Totals are recomputed so the difference label, shown only while editing, is current.
        TotalizaColumnas()
        If Edita And Not DGV.CurrentRow Is Nothing Then PreparaGrid(DGV.CurrentRow.Index)
    End Sub
    ''' <summary>
    ''' Shows where the entry stands among the period's entries, as the navigation buttons go
    ''' through them. Nro is the register ("Rg  12") or its number alone ("12").
    ''' </summary>
    Private Sub TotalAsientos(ByVal Nro As String)
        Dim MBase As Database = ConectarBD(MiRuta)
        ' The union lists each register of the control month and year once. It takes them from the
        ' FIngegr modules other than 'Fondos', the VValore rows created by an Rg register, and the
        ' VValore rows an Rg register used, dated by baja. The count is their total. The sum
        ' counts those up to this one, because the right-aligned numbers sort as text: "Rg   9"
        ' comes before "Rg  12", since a space sorts before a digit.
        Dim Rs As Recordset = Consulta(MBase, "Select count(*), sum(iif(modulo<=p0,1,0)) from (Select modulo from " & MNube & "FIngegr where modulo<>'Fondos' and month(dia)=p1 and year(dia)=p2 union Select modulo from " & MNube & "VValore where left(modulo,2)='Rg' and month(dia)=p1 and year(dia)=p2 union Select op as modulo from " & MNube & "VValore where left(op,2)='Rg' and month(baja)=p1 and year(baja)=p2)",
                                       "Rg" & Strings.Right("    " & Trim(Strings.Right(Nro, 4)), 4), Controlm, Controla).OpenRecordset(RecordsetTypeEnum.dbOpenSnapshot)
        ' A null sum or count is shown as 1.
        LbAsiento.Text = "Registro " & Nulo(Rs.Fields(1).Value, 1) & " de " & Nulo(Rs.Fields(0).Value, 1)
        Rs.Close()
        MBase.Close()
    End Sub
    ''' <summary>
    ''' Temporary querydef whose values go as parameters p0, p1... in the order given.
    ''' </summary>
    Private Function Consulta(ByVal Db As Database, ByVal Sql As String, ByVal ParamArray Valores() As Object) As QueryDef
        ' Decl declares p0, p1... in order, as Text(255) for strings and Double for anything else.
        ' For example, the values ("Rg  12", Controlm, Controla) give "PARAMETERS p0 Text(255), p1
        ' Double, p2 Double; " before the SQL.
        Dim Decl As String = ""
        For N As Integer = 0 To Valores.Length - 1 : Decl &= If(N = 0, "", ", ") & "p" & N & If(TypeOf Valores(N) Is String, " Text(255)", " Double") : Next
        ' An empty name makes DAO create the querydef without saving it in the database.
        Dim Qd As QueryDef = Db.CreateQueryDef("", "PARAMETERS " & Decl & "; " & Sql)
        For N As Integer = 0 To Valores.Length - 1 : Qd.Parameters("p" & N).Value = Valores(N) : Next
        Return Qd
    End Function
End Class
