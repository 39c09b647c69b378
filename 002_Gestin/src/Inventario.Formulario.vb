' Shows the value movements of the account picked in DbCuentas on two tabs. Load fills the account
' combo, selects the last used account and calls SSValores_SelectedIndexChanged. On tab 0 that
' handler calls GetData. On tab 1 it rebuilds a per-user DAO table named UID & "Inv", can merge
' entries with equal valor, adds an opening-balance row and running balances, then calls GetData.
' Each tab stores a string of its last conditions, so returning to a tab with unchanged conditions
' reuses the grids instead of querying again. FormClosed drops the temporary table and saves the
' chosen account code in PunteFondos for the next opening.
Imports DAO
Imports DAO.OleDb
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices.Marshal

Partial Friend Class Inventario
    Inherits System.Windows.Forms.Form
#Region "FORM"
    Private Sub Inventario_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F4 and F1 return at once. Ctrl+C sets Handled only when CopiaCeldasDGV reports a copy,
        ' so otherwise the focused control still does its own copy.
        If e.KeyCode = Keys.F4 Then
            Process.Start("Calc.exe")
            Exit Sub
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3120")
            Exit Sub
        ElseIf e.KeyCode = Keys.C And e.Control Then
            If CopiaCeldasDGV(ActiveControl) Then e.Handled = True
        ElseIf e.KeyCode = Keys.F And e.Control Then
            ' The search button is clicked only while its toolbar is enabled, while Ctrl+G clicks
            ' its button without any check.
            If _Tlb_Busqueda.Enabled Then _Tlb_Busqueda0.PerformClick()
        ElseIf e.KeyCode = Keys.G And e.Control Then
            _Tlb_Busqueda1.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' Typing in a grid jumps to a row. Characters strictly between Chr(47) and Chr(58), the digits
    ''' 0 to 9, search the date or expiry column, and any other character searches the detail
    ''' column. For example, '3' (code 51) in DGV89 searches DGV89vto, and its code 51 is passed to
    ''' Posicionamiento.
    ''' </summary>
    Private Sub Inventario_KeyPress(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If ActiveControl.Name = "DGVResC" Then
            Posicionamiento(IIf(e.KeyChar > Chr(47) And e.KeyChar < Chr(58), DGVResC.Columns("DGVResCfecha").Index, DGVResC.Columns("DGVResCDetalle").Index), DGVResC, AscW(e.KeyChar))
        ElseIf ActiveControl.Name = "DGV89" Then
            Posicionamiento(IIf(e.KeyChar > Chr(47) And e.KeyChar < Chr(58), DGV89.Columns("DGV89vto").Index, DGV89.Columns("DGV89detalle").Index), DGV89, AscW(e.KeyChar))
        ElseIf ActiveControl.Name = "DGV90" Then
            Posicionamiento(IIf(e.KeyChar > Chr(47) And e.KeyChar < Chr(58), DGV90.Columns("dgv90vto").Index, DGV90.Columns("DGV90detalle").Index), DGV90, AscW(e.KeyChar))
        ElseIf ActiveControl.Name = "DGV88" Then
            Posicionamiento(IIf(e.KeyChar > Chr(47) And e.KeyChar < Chr(58), DGV88.Columns("DGV88vto").Index, DGV88.Columns("DGV88detalle").Index), DGV88, AscW(e.KeyChar))
        End If
    End Sub
    Private Sub Inventario_Load(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Icon = IconoDe(Principal.TSBValores.Image)
        ' When Liberado is false, NoLiberado is applied to the tools toolbar, the info toolbar and
        ' five print toolbars.
        If Not Liberado Then
            NoLiberado(_Tlb_Herramientas, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Info, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion1, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion2, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion3, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion4, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion5, Me, ToolTip1, 0)
        End If
        Owner = Principal
        AjustaFondo(Me, LetraGrande, True)
        ' Each item is codigo, '- ', nombre padded and cut to 100 characters, then the
        ' one-character tipo. With a two-character codigo, tipo lands at position 2+2+100+1 = 105,
        ' which is where Mid(DbCuentas.Text, 105, 1) reads it, and Left(..., 2) gives the code.
        ' Only tipos 5, 6 and 9 are loaded, matching the three Select Case branches.
        LlenaCombo(StrConexion, "Select codigo+'- '+left(nombre+'                                                                                                                                                                                                        ',100)+tipo" + _
            " from FImppag where usa=1 and tipo IN ('5','6','9') order by codigo", DbCuentas, 1, False)
        ' With no accounts, both tabs, the print and tools toolbars and the combo are disabled.
        ' The text then stays empty, so the initial load further down is skipped.
        If DbCuentas.Items.Count = 0 Then
            SSValores.TabPages(0).Enabled = False
            SSValores.TabPages(1).Enabled = False
            HabilitaControles()
            _Tlb_Impresion.Enabled = False : _Tlb_Herramientas.Enabled = False : DbCuentas.Enabled = False
        End If
        ' Preselects the account whose two-character code equals PunteFondos, which FormClosed
        ' sets from CuentaPago. If none matches, nothing is selected and no data is loaded.
        For i = 0 To DbCuentas.Items.Count - 1
            If Microsoft.VisualBasic.Left(DbCuentas.Items(i).ToString, 2) = PunteFondos Then DbCuentas.SelectedIndex = i : Exit For
        Next
        Lbcuenta.Text = RTrim(Microsoft.VisualBasic.Left(DbCuentas.Text, 33))
        ' Setting SelectedIndex does not raise the tab control's event, so the handler is called
        ' directly to fill the current tab.
        If DbCuentas.Text <> "" Then SSValores_SelectedIndexChanged(SSValores, New EventArgs)
        DGV89.Columns("DGV89vto").HeaderCell.Tag = "baja"
    End Sub
    Private Sub Inventario_FormClosed(ByVal Sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Cursor.Current = Cursors.WaitCursor
        Dim B As Database = ConectarBD(MiRuta)
        Try
            ' The empty Catch covers the case where the table was never created, for example when
            ' tab 1 was never opened.
            B.Execute("DROP table " & UID & "Inv")
        Catch
        End Try
        B.Close()
        ' Saves the current account so that the next Load preselects it.
        PunteFondos = CuentaPago
        SaleForm(Me, True)
    End Sub
    Private Sub Inventario_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 1)
    End Sub
    Private Sub Inventario_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove, _SSValores_TabPage0.MouseMove, _SSValores_TabPage1.MouseMove
        TooltipOnDisabled(sender, e, ToolTip1, Me)
    End Sub
    Private Sub Inventario_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' At most one grid is visible after the tab handler runs, so only that grid takes focus
        ' when the combo is disabled.
        If DbCuentas.Enabled Then
            DbCuentas.Focus()
        Else
            If DGV89.Visible Then DGV89.Focus()
            If DGV88.Visible Then DGV88.Focus()
            If DGV90.Visible Then DGV90.Focus()
        End If
    End Sub
#End Region
#Region "LISTADOS"
    Public Sub SSValores_SelectedIndexChanged(ByVal Sender As Object, e As EventArgs) Handles SSValores.SelectedIndexChanged
        Cursor.Current = Cursors.WaitCursor
        ' CuentaPago takes the two-character account code, which the tab 1 queries use to filter
        ' on imputacion.
        Lbcuenta.Text = RTrim(Microsoft.VisualBasic.Left(DbCuentas.Text, 33)) : Lbcuenta2.Text = Lbcuenta.Text : FechaCorte = Controld : CuentaPago = Microsoft.VisualBasic.Left(DbCuentas.Text, 2)
        ' All three grids are hidden first. Only the grid that matches the account tipo is shown
        ' again.
        DGV88.Visible = False : DGV89.Visible = False : DGV90.Visible = False
        Select Case SSValores.SelectedIndex
            Case 0
                ' The cache key joins the account text, the period Controlt and the two check
                ' boxes. A change in any of them forces GetData, and otherwise the grid that is
                ' already loaded is shown again.
                If UltimasCondiciones0 <> DbCuentas.Text & Controlt & ChBase.Checked.ToString & ChCortes.Checked.ToString Then
                    GetData()
                    UltimasCondiciones0 = DbCuentas.Text & Controlt & ChBase.Checked.ToString & ChCortes.Checked.ToString
                Else
                    ' In the cached case, tipo 5 uses DGV89, tipo 6 uses DGV90 and tipo 9 uses
                    ' DGV88. DGV88_RowEnter is called for whichever grid is shown, with its
                    ' current cell, to refresh what depends on the current row.
                    Select Case Mid(DbCuentas.Text, 105, 1)
                        Case "5"
                            StB.Items(2).Text = "Total: " & DGV89.RowCount & " registros"
                            StB.Items(1).Text = "Orden: " & DGV89.SortedColumn.HeaderText & IIf(DGV89.SortOrder = SortOrder.Ascending, "", " (descendente)")
                            DGV89.Visible = True
                            If DGV89.Rows.Count > 0 Then DGV88_RowEnter(DGV89, New DataGridViewCellEventArgs(DGV89.CurrentCell.ColumnIndex, DGV89.CurrentCell.RowIndex))
                            DGV89.Focus()
                        Case "6"
                            StB.Items(2).Text = "Total: " & DGV90.RowCount & " registros"
                            StB.Items(1).Text = "Orden: " & DGV90.SortedColumn.HeaderText & IIf(DGV90.SortOrder = SortOrder.Ascending, "", " (descendente)")
                            DGV90.Visible = True
                            If DGV90.Rows.Count > 0 Then DGV88_RowEnter(DGV90, New DataGridViewCellEventArgs(DGV90.CurrentCell.ColumnIndex, DGV90.CurrentCell.RowIndex))
                            DGV90.Focus()
                        Case "9"
                            StB.Items(2).Text = "Total: " & DGV88.RowCount & " registros"
                            StB.Items(1).Text = "Orden: " & DGV88.SortedColumn.HeaderText & IIf(DGV88.SortOrder = SortOrder.Ascending, "", " (descendente)")
                            DGV88.Visible = True
                            If DGV88.Rows.Count > 0 Then DGV88_RowEnter(DGV88, New DataGridViewCellEventArgs(DGV88.CurrentCell.ColumnIndex, DGV88.CurrentCell.RowIndex))
                            DGV88.Focus()
                    End Select
                End If
            Case 1
                ' When ChTodos is checked, the key holds "True" instead of the period, so changing
                ' the period does not force a rebuild because every date is included anyway.
                If UltimasCondiciones1 <> DbCuentas.Text + IIf(ChTodos.Checked, ChTodos.Checked.ToString, Controlt) Then
                    Dim B As Database = ConectarBD(MiRuta), Aux As Recordset
                    Try
                        ' Dropping the table and calling CrearTabla gives each rebuild an empty
                        ' table, and SaldoInicial starts again from 0.
                        B.Execute("Drop table " & UID & "Inv")
                    Catch
                    End Try
                    CrearTabla(B, UID & "Inv") : SaldoInicial = 0
                    Select Case Mid(DbCuentas.Text, 105, 1)
                        Case "5"
                            If ChTodos.CheckState = CheckState.Unchecked Then
                                ' When limited to a period, MiSaldo receives the rows dated before
                                ' Controldi, once filtered by baja and once by dia, each with its
                                ' own flag. Only rows whose dia or baja falls in month Controlm of
                                ' year Controla are inserted. Each value can give two rows: one on
                                ' its dia date in haber and one on its baja date in debe.
                                MiSaldo(MNube & "CValore where baja<#" & AFechaServer(Controldi) & "#", 0)
                                MiSaldo(MNube & "CValore where dia<#" & AFechaServer(Controldi) & "#", 1)
                                B.Execute("Insert into [" & UID & "Inv] Select dia as fecha, modulo, valor, banco + '- ' + " & MNube & "CValore.detalle as detalle, 'Vencimiento '+cstr(baja) as obs, ingreso as haber from " & MNube & "CValore where month(dia)=" & Controlm & " and year(dia)=" & CStr(Controla) & " order by valor")
                                B.Execute("Insert into [" & UID & "Inv] Select baja as fecha, modulo, valor, banco + '- ' + " & MNube & "CValore.detalle as detalle, 'Emitido el '+cstr(dia) as obs, ingreso as debe from " & MNube & "CValore where month(baja)=" & Controlm & " and year(baja)=" & CStr(Controla) & " order by valor")
                            Else
                                ' All-dates mode drops every date filter, so every value gives its
                                ' dia row and its baja row.
                                B.Execute("Insert into [" & UID & "Inv] Select dia as fecha, modulo, valor, banco + '- ' + " & MNube & "CValore.detalle as detalle, 'Vencimiento '+cstr(baja) as obs, ingreso as haber from " & MNube & "CValore order by valor")
                                B.Execute("Insert into [" & UID & "Inv] Select baja as fecha, modulo, valor, banco + '- ' + " & MNube & "CValore.detalle as detalle, 'Emitido el '+cstr(dia) as obs, ingreso as debe from " & MNube & "CValore  order by valor")
                            End If
                        Case "6"
                            If ChTodos.CheckState = CheckState.Unchecked Then
                                ' Tipo 6 reads VValore filtered by imputacion = CuentaPago, with
                                ' the sides reversed: dia rows go to debe and baja rows to haber,
                                ' and the MiSaldo flags are swapped to match. When op is not null,
                                ' modulo gets '-' plus op appended.
                                MiSaldo(MNube & "VValore where imputacion='" & CuentaPago & "' and baja<#" & AFechaServer(Controldi) & "#", 1)
                                MiSaldo(MNube & "VValore where imputacion='" & CuentaPago & "' and dia<#" & AFechaServer(Controldi) & "#", 0)
                                B.Execute("Insert into [" & UID & "Inv] Select dia as fecha, " & MNube & "vvalore.modulo + iif(isnull(op),'','-'+op) as modulo, valor, " & MNube & "vvalore.detalle+', '+endosante as detalle, 'Vencimiento '+cstr(vto) as obs, ingreso as debe, op from " & MNube & "VValore where imputacion='" & CuentaPago & "' and month(dia)=" & Controlm & " and year(dia)=" & CStr(Controla) & " order by valor")
                                B.Execute("Insert into [" & UID & "Inv] Select baja as fecha, " & MNube & "vvalore.modulo + iif(isnull(op),'','-'+op) as modulo, valor, " & MNube & "vvalore.detalle+', '+endosante as detalle, 'Emitido el '+cstr(dia) as obs, ingreso as haber, op from " & MNube & "VValore where imputacion='" & CuentaPago & "' and month(baja)=" & Controlm & " and year(baja)=" & CStr(Controla) & " order by valor")
                            Else
                                B.Execute("Insert into [" & UID & "Inv] Select dia as fecha, " & MNube & "vvalore.modulo + iif(isnull(op),'','-'+op) as modulo, valor, " & MNube & "vvalore.detalle+', '+endosante as detalle, 'Vencimiento '+cstr(vto) as obs, ingreso as debe, op from " & MNube & "VValore where imputacion='" & CuentaPago & "' order by valor")
                                ' In all-dates mode the baja rows need a non-null baja, so values
                                ' without one give no row with an empty date. In period mode,
                                ' month(baja) on a null baja also excludes them.
                                B.Execute("Insert into [" & UID & "Inv] Select baja as fecha, " & MNube & "vvalore.modulo + iif(isnull(op),'','-'+op) as modulo, valor, " & MNube & "vvalore.detalle+', '+endosante as detalle, 'Emitido el '+cstr(dia) as obs, ingreso as haber, op from " & MNube & "VValore where imputacion='" & CuentaPago & "' and not isnull(baja) order by valor")
                            End If
                        Case "9"
                            If ChTodos.CheckState = CheckState.Unchecked Then
                                ' Tipo 9 uses the same sides as tipo 5 (dia to haber, baja to
                                ' debe) but reads CValore2 filtered by imputacion and carries op
                                ' like tipo 6.
                                MiSaldo(MNube & "CValore2 where imputacion='" & CuentaPago & "' and baja<#" & AFechaServer(Controldi) & "#", 0)
                                MiSaldo(MNube & "CValore2 where imputacion='" & CuentaPago & "' and dia<#" & AFechaServer(Controldi) & "#", 1)
                                B.Execute("Insert into [" & UID & "Inv] Select dia as fecha, " & MNube & "CValore2.modulo + iif(isnull(op),'','-'+op) as modulo, valor, detalle, 'Vencimiento '+cstr(vto) as obs, ingreso as haber, op from " & MNube & "CValore2 where imputacion='" & CuentaPago & "' and month(dia)=" & Controlm & " and year(dia)=" & CStr(Controla) & " order by valor")
                                B.Execute("Insert into [" & UID & "Inv] Select baja as fecha, " & MNube & "CValore2.modulo + iif(isnull(op),'','-'+op) as modulo, valor, detalle, 'Emitido el '+cstr(dia) as obs, ingreso as debe, op from " & MNube & "CValore2 where imputacion='" & CuentaPago & "' and month(baja)=" & Controlm & " and year(baja)=" & CStr(Controla) & " order by valor")
                            Else
                                B.Execute("Insert into [" & UID & "Inv] Select dia as fecha, " & MNube & "CValore2.modulo + iif(isnull(op),'','-'+op) as modulo, valor, detalle, 'Vencimiento '+cstr(vto) as obs, ingreso as haber, op from " & MNube & "CValore2 where imputacion='" & CuentaPago & "' order by valor")
                                B.Execute("Insert into [" & UID & "Inv] Select baja as fecha, " & MNube & "CValore2.modulo + iif(isnull(op),'','-'+op) as modulo, valor, detalle, 'Emitido el '+cstr(dia) as obs, ingreso as debe, op from " & MNube & "CValore2 where imputacion='" & CuentaPago & "' and not isnull(baja) order by valor")
                            End If
                    End Select
                    ' Grouping merges entries that share a valor into a single "Varios" row per
                    ' side. For example, two debe rows with valor 100 and amounts 50 and 30 become
                    ' one row with debe 80, while rows with valor 0 are never merged.
                    If ChAgrupado.Checked Then
                        ' Ordering by valor puts equal values next to each other, so each record
                        ' only has to be compared with the one before it, held in VAx.
                        Dim A As Recordset = B.OpenRecordset("Select * from " & UID & "Inv where debe<>0 order by valor", RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges)
                        If A.RecordCount > 0 Then
                            Dim VAx As Object = A.Fields("valor").Value
                            A.MoveNext()
                            While Not A.EOF
                                If CBool(A.Fields("valor").Value = VAx And A.Fields("valor").Value <> 0) Then
                                    Dim DE As Double = A.Fields("debe").Value
                                    ' Deletes the duplicate, steps back to the row that is kept
                                    ' and adds the deleted amount to it. VAx is then read from the
                                    ' kept row before moving on.
                                    A.Delete() : A.MovePrevious() : A.Edit()
                                    A.Fields("debe").Value = A.Fields("debe").Value + DE : A.Fields("detalle").Value = "Varios" : A.Fields("modulo").Value = "Varios" : A.Update()
                                End If
                                VAx = A.Fields("valor").Value : A.MoveNext()
                            End While
                        End If
                        A.Close()
                        ' Same merge for the haber side, run on its own recordset so that debe and
                        ' haber entries are never combined.
                        A = B.OpenRecordset("Select * from " & UID & "Inv where haber<>0 order by valor", RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges)
                        If A.RecordCount > 0 Then
                            Dim VAx As Object = A.Fields("valor").Value
                            A.MoveNext()
                            While Not A.EOF
                                If CBool(A.Fields("valor").Value = VAx And A.Fields("valor").Value <> 0) Then
                                    Dim HA As Double = A.Fields("haber").Value
                                    A.Delete() : A.MovePrevious() : A.Edit()
                                    A.Fields("haber").Value = A.Fields("haber").Value + HA : A.Fields("detalle").Value = "Varios" : A.Fields("modulo").Value = "Varios" : A.Update()
                                End If
                                VAx = A.Fields("valor").Value : A.MoveNext()
                            End While
                        End If
                        A.Close()
                    End If
                    ' The opening-balance row is added only in period mode. It has no fecha and
                    ' carries SaldoInicial in saldo.
                    If ChTodos.CheckState = CheckState.Unchecked Then
                        Dim A As Recordset = B.OpenRecordset(UID & "Inv", RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges)
                        A.AddNew()
                        A.Fields("detalle").Value = "Saldo inicial" : A.Fields("saldo").Value = SaldoInicial : A.Update()
                        A.Close()
                    End If
                    ' subdiario becomes year and two-digit month as a number. Month 3 gives
                    ' '00'+'3' = '003', its right two characters '03' follow the year, and Val
                    ' turns the string into year*100+3.
                    B.Execute("Update " & UID & "Inv set subdiario=val(cstr(year(fecha))+right('00'+cstr(month(fecha)),2))")
                    ' ArmaSaldos is told whether to start from the opening balance, which is true
                    ' only in period mode.
                    ArmaSaldos("Inv", IIf(ChTodos.CheckState = CheckState.Unchecked, True, False), SaldoInicial)
                    Lb2_2.Text = Format(SaldoInicial, "Fixed")
                    ' 'where 1=1' lets the text of MiFiltroN1.Resultado be appended as further
                    ' conditions. Nulo turns the null sums of an empty or fully filtered table
                    ' into 0.
                    Aux = B.OpenRecordset("Select sum(debe), sum(haber) from " & UID & "Inv where 1=1 " & MiFiltroN1.Resultado, RecordsetTypeEnum.dbOpenSnapshot)
                    Lb2_0.Text = Nulo(Aux.Fields(0).Value, 0)
                    Lb2_1.Text = Nulo(Aux.Fields(1).Value, 0)
                    Aux.Close() : B.Close()
                    GetData()
                    UltimasCondiciones1 = DbCuentas.Text + IIf(ChTodos.Checked, ChTodos.Checked.ToString, Controlt)
                Else
                    ' In the cached case only the status bar is refreshed, and the grid keeps its
                    ' rows and sort order.
                    StB.Items(2).Text = "Total: " & DGVResC.RowCount & " registros"
                    StB.Items(1).Text = "Orden: " & DGVResC.SortedColumn.HeaderText & IIf(DGVResC.SortOrder = SortOrder.Ascending, "", " (descendente)")
                End If
                ' In all-dates mode the grid moves to the row whose detail is the period Controlt
                ' framed by underscores, and that row is scrolled to the top.
                If ChTodos.Checked Then Ubicarse(DGVResC.Columns("DGVResCDetalle").Index, -1, True, DGVResC, "______________ " & Controlt & " ______________", 0, "", 0, "", 0, "") : DGVResC.FirstDisplayedCell = DGVResC.CurrentCell
                DGVResC.Focus()
        End Select
        ' Runs after either tab is handled, so control states follow the data that was just
        ' loaded.
        HabilitaControles()
    End Sub
#End Region
End Class
