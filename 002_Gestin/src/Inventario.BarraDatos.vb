' Runs a securities-inventory form with two tabs: tab 0 shows one of three grids, picked by the
' type character at position 105 of the account combo text ("5" DGV89, "6" DGV90, otherwise
' DGV88), and tab 1 shows the account summary in DGVResC. The toolbar handlers pick that same
' grid, then act on the clicked item's position among its owner's items to run info, filter,
' search and print actions. GetData builds the SQL for the visible tab into MiSql or MiSql1, fills
' the grid and restores the scroll position and selection. Printing reuses that SQL, so reports
' match the grid. Search and filter state is kept per tab (MiBusca/MiFiltroN versus
' MiBusca1/MiFiltroN1), and HabilitaControles resets which buttons can be used after each toolbar
' action.
Imports DAO
Imports Microsoft.Reporting.WinForms
Imports Gestión.Declaraciones
Imports DataTable = System.Data.DataTable
Imports System.Net.Mail
Imports System.ComponentModel
Imports DAO.OleDb
Imports AFIPWSClient
Imports DGVPrinterHelper
Imports System.Drawing.Printing
Imports ICSharpCode.SharpZipLib
Imports ICSharpCode.SharpZipLib.Zip
Imports System.ComponentModel.Design
Imports QRCoder

Partial Friend Class Inventario
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The action is chosen by the item's position in its owner's Items collection, not by its
    ''' name, so reordering the toolbar changes behaviour. Only positions 0, 2, 3 and 5 do anything
    ''' here.
    ''' </summary>
    Private Sub Tlb_ButtonClick(Sender As Object, e As System.EventArgs) Handles _Tlb_Info.ButtonClick, _Tlb_Busqueda.ButtonClick, _Tlb_Filtro.Click, _Tlb_Impresion.ButtonClick
        Cursor.Current = Cursors.WaitCursor
        Dim i As ToolStripItem = CType(Sender, ToolStripItem)
        Dim vdv As DataGridView
        If SSValores.SelectedIndex = 0 Then
            Select Case Mid(DbCuentas.Text, 105, 1)
                Case "5"
                    vdv = DGV89
                Case "6"
                    vdv = DGV90
                Case Else
                    vdv = DGV88
            End Select
        Else
            vdv = DGVResC
        End If
        vdv.Focus()
        Select Case i.Owner.Items.IndexOf(i)
            Case 0 'Información
                _Tlb_Info0.PerformClick()
            Case 2 'Filtro
                If SSValores.SelectedIndex = 0 Then
                    ' The grid is reloaded, and the cursor put on the filter column of the first
                    ' row, only when FiltradoN returns True.
                    If FiltradoN(vdv, StB.Items(0), 1, MiBusca, MiFiltroN) Then
                        GetData()
                        If Not IsNothing(vdv.CurrentRow) Then vdv.CurrentCell = vdv(ColFiltro, 0)
                    End If
                Else
                    If FiltradoN(vdv, StB.Items(0), 1, MiBusca1, MiFiltroN1) Then
                        GetData()
                        If Not IsNothing(vdv.CurrentRow) Then vdv.CurrentCell = vdv(ColFiltro, 0)
                    End If
                End If
            Case 3 'Búsqueda
                ' A Tag of "Repite" sends the click to the repeat-search item. Any other Tag value
                ' starts a new search.
                If _Tlb_Busqueda.Tag = "Repite" Then
                    _Tlb_Busqueda1.PerformClick()
                Else
                    _Tlb_Busqueda0.PerformClick()
                End If
            Case 5 'Imprimir
                _Tlb_Impresion0.PerformClick()
        End Select
        ' This runs after every toolbar action, so the button states follow the grid's new row
        ' count and filter.
        HabilitaControles()
    End Sub

    Private Sub Tlb_Impresion(Sender As Object, e As EventArgs) Handles _
    _Tlb_Impresion0.Click,
    _Tlb_Impresion1.Click,
    _Tlb_Impresion2.Click,
    _Tlb_Impresion3.Click,
    _Tlb_Impresion4.Click,
    _Tlb_Impresion5.Click
        Cursor.Current = Cursors.WaitCursor
        Dim i As ToolStripItem = CType(Sender, ToolStripItem)
        Dim vdv As DataGridView
        If SSValores.SelectedIndex = 0 Then
            Select Case Mid(DbCuentas.Text, 105, 1)
                Case "5"
                    vdv = DGV89
                Case "6"
                    vdv = DGV90
                Case Else
                    vdv = DGV88
            End Select
        Else
            vdv = DGVResC
        End If

        Select Case i.Owner.Items.IndexOf(i)
            Case 0, 1, 2
                ' Index 0 leaves GoPr at its current value; index 1 sets it to 1 and index 2 to
                ' -1. ImprimeRep receives it after the sort column and order.
                If i.Owner.Items.IndexOf(i) = 1 Then GoPr = 1
                If i.Owner.Items.IndexOf(i) = 2 Then GoPr = -1
                Dim Ds As New DataSet
                ' Reuses the last query GetData built for the tab shown (MiSql, MiSql1), including
                ' the active filter, so the report covers the same rows as the grid.
                Dim AdaptadorGr As New OleDbDataAdapter(IIf(SSValores.SelectedIndex = 0, MiSql, MiSql1), StrConexion)
                AdaptadorGr.Fill(Ds, "Clientes")
                ' On tab 0 a report is produced only for type codes 5, 6 and 9. The subtitle
                ' passed for each names what that type's query puts in OBS1: bank,
                ' place-endorser-holder, or guarantor.
                If SSValores.SelectedIndex = 0 Then
                    Select Case Mid(DbCuentas.Text, 105, 1)
                        Case "5"
                            ' SortedColumn is read without a check. GetData sorts the grid on its
                            ' due-date column after every load, so a sorted column exists once
                            ' data has been loaded.
                            ImprimeRep("Inventario de valores " + Controlt + " (" + Usuario + ")", "ReportValores.rdlc", Ds, True, True, StB.Items(0).Text, StB.Items(1).Text, DGV89.SortedColumn.DataPropertyName, CType(DGV89.SortOrder, System.Byte), GoPr, Me, Strings.Left(DbCuentas.Text, 50), Controlt, "Banco girado", "", Usuario, "", True, "")
                        Case "6"
                            ImprimeRep("Inventario de valores " + Controlt + " (" + Usuario + ")", "ReportValores.rdlc", Ds, True, True, StB.Items(0).Text, StB.Items(1).Text, DGV90.SortedColumn.DataPropertyName, CType(DGV90.SortOrder, System.Byte), GoPr, Me, Strings.Left(DbCuentas.Text, 50), Controlt, "Plaza - Recibido de - Titular", "", Usuario, "", True, "")
                        Case "9"
                            ImprimeRep("Inventario de valores " + Controlt + " (" + Usuario + ")", "ReportValores.rdlc", Ds, True, True, StB.Items(0).Text, StB.Items(1).Text, DGV88.SortedColumn.DataPropertyName, CType(DGV88.SortOrder, System.Byte), GoPr, Me, Strings.Left(DbCuentas.Text, 50), Controlt, "Garante", "", Usuario, "", True, "")
                    End Select
                Else
                    ' The summary title includes the account name only when ChTodos is unchecked.
                    ImprimeRep("Resumen de cuenta" & IIf(ChTodos.Checked, "", " " & Controlt) & " (" & Usuario & ")", "ReportBancos.rdlc", Ds, True, True, StB.Items(0).Text, StB.Items(1).Text, DGVResC.SortedColumn.DataPropertyName, DGVResC.SortOrder, GoPr, Me, Strings.Left(DbCuentas.Text, 50), Controlt, 0, "", Usuario, "", True, "")
                End If
            Case 4
                ' Cases 4, 6 and 7 work on the grid or the whole form, not on the stored query.
                ExpExcel(vdv, ToolTip1)
            Case 6
                CopiaPantalla(Me, ToolTip1, Tlb)
            Case 7
                ImprimePantalla(Me, True, True)
        End Select

    End Sub

    ''' <summary>
    ''' In each inner Select both branches make the same call. The IIf passes True for item 0 (new
    ''' search) and False for item 1 (repeat), so each case comes down to Buscado(grid, index = 0,
    ''' ...). The result is stored per tab and later passed to FiltradoN.
    ''' </summary>
    Private Sub Tlb_Busqueda(sender As Object, e As EventArgs) Handles _Tlb_Busqueda1.Click, _Tlb_Busqueda0.Click
        Cursor.Current = Cursors.WaitCursor
        Dim i As ToolStripItem = CType(sender, ToolStripItem)
        ' MiBusca serves tab 0 whichever of the three grids is shown, so switching type codes
        ' keeps one shared search state.
        If SSValores.SelectedIndex = 0 Then
            Select Case Mid(DbCuentas.Text, 105, 1)
                Case "5"
                    Select Case i.Owner.Items.IndexOf(i)
                        Case 0 'buscar
                            MiBusca = Buscado(DGV89, IIf(i.Owner.Items.IndexOf(i) = 0, True, False), _Tlb_Busqueda, ToolTip1)
                        Case 1 'buscar repite
                            MiBusca = Buscado(DGV89, IIf(i.Owner.Items.IndexOf(i) = 0, True, False), _Tlb_Busqueda, ToolTip1)
                    End Select
                Case "6"
                    Select Case i.Owner.Items.IndexOf(i)
                        Case 0 'buscar
                            MiBusca = Buscado(DGV90, IIf(i.Owner.Items.IndexOf(i) = 0, True, False), _Tlb_Busqueda, ToolTip1)
                        Case 1 'buscar repite
                            MiBusca = Buscado(DGV90, IIf(i.Owner.Items.IndexOf(i) = 0, True, False), _Tlb_Busqueda, ToolTip1)
                    End Select
                Case Else
                    Select Case i.Owner.Items.IndexOf(i)
                        Case 0 'buscar
                            MiBusca = Buscado(DGV88, IIf(i.Owner.Items.IndexOf(i) = 0, True, False), _Tlb_Busqueda, ToolTip1)
                        Case 1 'buscar repite
                            MiBusca = Buscado(DGV88, IIf(i.Owner.Items.IndexOf(i) = 0, True, False), _Tlb_Busqueda, ToolTip1)
                    End Select
            End Select
        Else
            Select Case i.Owner.Items.IndexOf(i)
                Case 0 'buscar
                    MiBusca1 = Buscado(DGVResC, IIf(i.Owner.Items.IndexOf(i) = 0, True, False), _Tlb_Busqueda, ToolTip1)
                Case 1 'buscar repite
                    MiBusca1 = Buscado(DGVResC, IIf(i.Owner.Items.IndexOf(i) = 0, True, False), _Tlb_Busqueda, ToolTip1)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' CurrentRow is read without a check, so the grid needs a current row. HabilitaControles
    ''' disables the Info button whenever the grid has no rows.
    ''' </summary>
    Private Sub Tlb_Info(sender As Object, e As EventArgs) Handles _Tlb_Info1.Click, _Tlb_Info0.Click
        Cursor.Current = Cursors.WaitCursor
        Dim i As ToolStripItem = CType(sender, ToolStripItem)
        If SSValores.SelectedIndex = 0 Then
            Select Case Mid(DbCuentas.Text, 105, 1)
                Case "5"
                    Select Case i.Owner.Items.IndexOf(i)
                        Case 0 'info
                            ' For pagarés, the module prefix decides what opens. "OP" entries go
                            ' to LlamaInfo with the first six characters and the row date; "Rg"
                            ' entries open TareasAsientos. Any other prefix does nothing.
                            If Strings.Left(DGV89.Item("DGV89modulo", DGV89.CurrentRow.Index).Value, 2) = "OP" Then
                                LlamaInfo(Strings.Left(DGV89.Item("DGV89modulo", DGV89.CurrentRow.Index).Value, 6), DGV89.Item("DGV89dia", DGV89.CurrentRow.Index).Value, "", 1, 5)
                            ElseIf Strings.Left(DGV89.Item("DGV89modulo", DGV89.CurrentRow.Index).Value, 2) = "Rg" Then
                                ' The module text and the row date are joined into Principal.Tag
                                ' before the form is shown. Closing first shuts any open instance,
                                ' so MuestraForm shows it again at a manual position after the new
                                ' Tag is set.
                                Principal.Tag = DGV89.Item("DGV89modulo", DGV89.CurrentRow.Index).Value + DGV89.Item("DGV89dia", DGV89.CurrentRow.Index).Value
                                TareasAsientos.Close()
                                TareasAsientos.StartPosition = FormStartPosition.Manual
                                MuestraForm(TareasAsientos)
                            End If
                        Case 1 'info cta.cte.
                            'Sin info cta.cte. para pagarés
                    End Select
                Case "6"
                    Select Case i.Owner.Items.IndexOf(i)
                        Case 0 'info
                            LlamaInfo(Strings.Left(DGV90.Item("DGV90modulo", DGV90.CurrentRow.Index).Value, 6), DGV90.Item("DGV90dia", DGV90.CurrentRow.Index).Value, "", 1, 6)
                        Case 1 'info cta.cte.
                            'Sin info cta.cte. para cheques de terceros
                    End Select
                Case "9"
                    Select Case i.Owner.Items.IndexOf(i)
                        Case 0 'info
                            LlamaInfo(Strings.Left(DGV88.Item("DGV88modulo", DGV88.CurrentRow.Index).Value, 6), DGV88.Item("DGV88dia", DGV88.CurrentRow.Index).Value, "", 1, 9)
                        Case 1 'info cta.cte.
                            'Sin info cta.cte. para documentos garantía
                    End Select
            End Select
        Else
            ' In the summary, index 0 passes the first six characters of the module and index 1
            ' the last six, with the type character from the account text as the last argument.
            ' For example, a module "AAAAAA-BBBBBB" gives "AAAAAA" and "BBBBBB".
            Select Case i.Owner.Items.IndexOf(i)
                Case 0 'Info recibe el formulario de Resumen de cuenta
                    LlamaInfo(Strings.Left(DGVResC.Item("DGVResCmodulo", DGVResC.CurrentRow.Index).Value, 6), DGVResC.Item("DGVResCfecha", DGVResC.CurrentRow.Index).Value, "", 1, Mid(DbCuentas.Text, 105, 1))
                Case 1 'info cta. cte. Recibe el formulario Principal
                    LlamaInfo(Strings.Right(DGVResC.Item("DGVResCmodulo", DGVResC.CurrentRow.Index).Value, 6), DGVResC.Item("DGVResCfecha", DGVResC.CurrentRow.Index).Value, "", 1, Mid(DbCuentas.Text, 105, 1))
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Adds (Signo = 0) or subtracts (any other Signo) the total of the ingreso column of Cadena to
    ''' or from SaldoInicial. It reads a snapshot on a new DAO connection, which is closed at the
    ''' end. Cadena is placed right after "from", so it must be a table name or join expression. For
    ''' example, SaldoInicial 100, a sum of 30 and Signo 1 leave 70.
    ''' </summary>
    Private Sub MiSaldo(ByRef Cadena As String, ByRef Signo As Byte)
        Dim CnBD As Database = ConectarBD(MiRuta)

        Dim rsPlaneo As Recordset
        rsPlaneo = CnBD.OpenRecordset("Select sum(ingreso) from " + Cadena, RecordsetTypeEnum.dbOpenSnapshot)

        If Signo = 0 Then
            ' When no rows match, SUM returns Null, whose ToString is empty. Nulo gets 0 as the
            ' fallback for that case.
            SaldoInicial += Nulo(rsPlaneo(0).Value.ToString, 0)
        Else
            SaldoInicial -= Nulo(rsPlaneo(0).Value.ToString, 0)
        End If
        CnBD.Close()
    End Sub

    ''' <summary>
    ''' Shows the option checkboxes for the tab (cut-off and base on tab 0, all-accounts and grouped
    ''' on tab 1). It then sets toolbar availability from the row count of the grid in use.
    ''' </summary>
    Private Sub HabilitaControles()
        Dim vdv As DataGridView
        If SSValores.SelectedIndex = 0 Then
            ChCortes.Visible = True
            ChBase.Visible = True
            ChTodos.Visible = False
            ChAgrupado.Visible = False
            Select Case Mid(DbCuentas.Text, 105, 1)
                Case "5"
                    vdv = DGV89
                Case "6"
                    vdv = DGV90
                Case Else
                    vdv = DGV88
            End Select
        Else
            ChCortes.Visible = False
            ChBase.Visible = False
            ChTodos.Visible = True
            ChAgrupado.Visible = True
            vdv = DGVResC
        End If
        If vdv.Rows.Count = 0 Then
            _Tlb_Info.Enabled = False
            _Tlb_Filtro.Enabled = True
            ' With no rows, Filter stays enabled only while a filter is active, so a filter that
            ' emptied the grid can still be changed.
            If SSValores.SelectedIndex = 0 Then
                If MiFiltroN.Resultado = "" Then _Tlb_Filtro.Enabled = False
            Else
                If MiFiltroN1.Resultado = "" Then _Tlb_Filtro.Enabled = False
            End If
            _Tlb_Busqueda.Enabled = False
            _Tlb_Impresion3.Enabled = False
        Else
            ' With rows, Info and the print item at index 3 follow Liberado, while Filter and
            ' Search are always enabled.
            _Tlb_Info.Enabled = Liberado
            _Tlb_Filtro.Enabled = True
            _Tlb_Busqueda.Enabled = True
            _Tlb_Impresion3.Enabled = Liberado
        End If
    End Sub

    ''' <summary>
    ''' Reloads the visible grid. It saves the first displayed cell and the current cell, rebuilds
    ''' the query from the checkboxes and the active filter, then fills and sorts the grid. It then
    ''' updates the record count and total and tries to restore the saved position.
    ''' </summary>
    Private Sub GetData()
        If SSValores.SelectedIndex = 0 Then
            Select Case Mid(DbCuentas.Text, 105, 1)
                Case "5"
                    Dim vColumn, vRow, vColSel, vRowSel As Integer

                    ' If either cell is Nothing, the four indexes stay 0, so the restore step
                    ' moves to the top-left cell.
                    If DGV89.CurrentCell IsNot Nothing And DGV89.FirstDisplayedCell IsNot Nothing Then
                        vColumn = DGV89.FirstDisplayedCell.ColumnIndex
                        vRow = DGV89.FirstDisplayedCell.RowIndex
                        vColSel = DGV89.CurrentCell.ColumnIndex
                        vRowSel = DGV89.CurrentCell.RowIndex
                    End If

                    DGV89.Visible = True
                    ' ChBase lists every row of the type. ChCortes lists rows dated on or before
                    ' FechaCorte whose BAJA is after it. Otherwise only rows with no BAJA date are
                    ' listed. With a cut-off of 31 March, a row dated 10 March with BAJA 5 April
                    ' is listed and one with BAJA 20 March is not. The filter text is added
                    ' straight after the conditions, so it must be empty or begin with its own
                    ' connector.
                    If ChBase.Checked Then
                        ' The bank name comes from FImppag joined on banco = codigo, and OBS1
                        ' joins that code and name with a dash.
                        MiSql = "Select MODULO, DIA, BAJA as VTO, NOMBRE, Valor, DETALLE, Ingreso, codigo+'-'+nombre as OBS1 from " & MNube & "CValore, FImppag where banco=codigo" + MiFiltroN.Resultado
                    ElseIf ChCortes.Checked Then
                        MiSql = "Select MODULO, DIA, BAJA as VTO, NOMBRE, Valor, DETALLE, Ingreso, codigo+'-'+nombre as OBS1 from " & MNube & "CValore, FImppag where banco=codigo and dia<=#" + AFechaServer(FechaCorte) + "# and baja>#" +
                                AFechaServer(FechaCorte) + "#" + MiFiltroN.Resultado
                    Else
                        MiSql = "Select MODULO, DIA, BAJA as VTO, NOMBRE, Valor, DETALLE, Ingreso, codigo+'-'+nombre as OBS1 from " & MNube & "CValore, FImppag where banco=codigo and isnull(baja)" + MiFiltroN.Resultado
                    End If
                    LlenaDGV(StrConexion, MiSql, DGV89, False)
                    DGV89.Sort(DGV89.Columns("DGV89vto"), System.ComponentModel.ListSortDirection.Ascending)
                    StB.Items(2).Text = "Total: " & DGV89.RowCount & " registros"
                    DGV89.Focus()
                    ' The footer total is the sum of Ingreso over the table named "table1" in the
                    ' grid's DataSource, with 0 as the Nulo fallback when there is nothing to sum.
                    Lb1.Text = Nulo(DGV89.DataSource.Tables("table1").Compute("Sum(Ingreso)", ""), 0)

                    ' The restore can fail when the reload returns fewer rows or the saved cell is
                    ' not visible. The exception is swallowed, so the grid keeps its default
                    ' position.
                    Try
                        DGV89.FirstDisplayedCell = DGV89(vColumn, vRow)
                        DGV89.CurrentCell = DGV89(vColSel, vRowSel)
                    Catch
                    End Try
                Case "6"
                    Dim vColumn, vRow, vColSel, vRowSel As Integer

                    If DGV90.CurrentCell IsNot Nothing And DGV90.FirstDisplayedCell IsNot Nothing Then
                        vColumn = DGV90.FirstDisplayedCell.ColumnIndex
                        vRow = DGV90.FirstDisplayedCell.RowIndex
                        vColSel = DGV90.CurrentCell.ColumnIndex
                        vRowSel = DGV90.CurrentCell.RowIndex
                    End If

                    DGV90.Visible = True
                    If ChBase.Checked Then
                        ' CuentaPago is embedded as a literal with each single quote doubled.
                        ' MODULO is the module plus, when op is not Null, a dash and op: module
                        ' "X" with op "12" shows "X-12".
                        MiSql = "Select " & MNube & "VValore.modulo+iif(isnull(op),'','-'+op) as MODULO, DIA, VTO, Valor, DETALLE, PLAZA, ENDOSANTE, TITULAR, ENDOSABLE, Ingreso, BAJA, plaza+' - '+endosante+' - '+titular as OBS1 from " & MNube + "VValore where imputacion='" + Replace(CuentaPago, "'", "''") + "'" + MiFiltroN.Resultado
                        ' In this mode HeaderCell.Tag holds the SQL expression behind MODULO; the
                        ' other two modes clear it, so the tag always matches the current query.
                        DGV90.Columns("DGV90modulo").HeaderCell.Tag = "vvalore.modulo+iif(isnull(op),'','-'+op)"
                    ElseIf ChCortes.Checked Then
                        MiSql = "Select MODULO, DIA, VTO, Valor, DETALLE, PLAZA, ENDOSANTE, TITULAR, ENDOSABLE, Ingreso, BAJA, plaza+' - '+endosante+' - '+titular as OBS1 from " & MNube & "VValore where imputacion='" + Replace(CuentaPago, "'", "''") + "' and dia<=#" + AFechaServer(FechaCorte) + "# and (baja>#" +
                                AFechaServer(FechaCorte) + "# or isnull(baja))" + MiFiltroN.Resultado
                        DGV90.Columns("DGV90modulo").HeaderCell.Tag = ""
                    Else
                        MiSql = "Select MODULO, DIA, VTO, Valor, DETALLE, PLAZA, ENDOSANTE, TITULAR, ENDOSABLE, Ingreso, BAJA, plaza+' - '+endosante+' - '+titular as OBS1 from " & MNube & "VValore where imputacion='" + Replace(CuentaPago, "'", "''") + "' and isnull(baja)" + MiFiltroN.Resultado
                        DGV90.Columns("DGV90modulo").HeaderCell.Tag = ""
                    End If
                    LlenaDGV(StrConexion, MiSql, DGV90, False)
                    DGV90.Sort(DGV90.Columns("dgv90vto"), System.ComponentModel.ListSortDirection.Ascending)
                    StB.Items(2).Text = "Total: " & DGV90.RowCount & " registros"
                    DGV90.Focus()
                    Lb1.Text = Nulo(DGV90.DataSource.Tables("table1").Compute("Sum(Ingreso)", ""), 0)

                    Try
                        DGV90.FirstDisplayedCell = DGV90(vColumn, vRow)
                        DGV90.CurrentCell = DGV90(vColSel, vRowSel)
                    Catch
                    End Try
                Case "9"
                    Dim vColumn, vRow, vColSel, vRowSel As Integer

                    If DGV88.CurrentCell IsNot Nothing And DGV88.FirstDisplayedCell IsNot Nothing Then
                        vColumn = DGV88.FirstDisplayedCell.ColumnIndex
                        vRow = DGV88.FirstDisplayedCell.RowIndex
                        vColSel = DGV88.CurrentCell.ColumnIndex
                        vRowSel = DGV88.CurrentCell.RowIndex
                    End If

                    DGV88.Visible = True
                    If ChBase.Checked Then
                        ' Same layout as DGV90, with GARANTE in place of place, endorser and
                        ' holder; OBS1 is the guarantor.
                        MiSql = "Select " & MNube & "CValore2.modulo+iif(isnull(op),'','-'+op) as MODULO, DIA, VTO, Valor, DETALLE, GARANTE, Ingreso, BAJA, garante as OBS1 from " & MNube + "CValore2 where imputacion='" + Replace(CuentaPago, "'", "''") + "'" + MiFiltroN.Resultado
                        DGV88.Columns("DGV88modulo").HeaderCell.Tag = "CValore2.modulo+iif(isnull(op),'','-'+op)"
                    ElseIf ChCortes.Checked Then
                        MiSql = "Select MODULO, DIA, VTO, Valor, DETALLE, GARANTE, Ingreso, BAJA, garante as OBS1 from " & MNube & "CValore2 where imputacion='" + Replace(CuentaPago, "'", "''") +
                                "' and dia<=#" + AFechaServer(FechaCorte) + "# and (baja>#" + AFechaServer(FechaCorte) + "# or isnull(baja))" + MiFiltroN.Resultado
                        DGV88.Columns("DGV88modulo").HeaderCell.Tag = ""
                    Else
                        MiSql = "Select MODULO, DIA, VTO, Valor, DETALLE, GARANTE, Ingreso, BAJA, garante as OBS1 from " & MNube & "CValore2 where imputacion='" + Replace(CuentaPago, "'", "''") + "' and isnull(baja) " + MiFiltroN.Resultado
                        DGV88.Columns("DGV88modulo").HeaderCell.Tag = ""
                    End If
                    LlenaDGV(StrConexion, MiSql, DGV88, False)
                    DGV88.Sort(DGV88.Columns("DGV88vto"), System.ComponentModel.ListSortDirection.Ascending)
                    StB.Items(2).Text = "Total: " & DGV88.RowCount & " registros"
                    DGV88.Focus()
                    Lb1.Text = Nulo(DGV88.DataSource.Tables("table1").Compute("Sum(Ingreso)", ""), 0)

                    Try
                        DGV88.FirstDisplayedCell = DGV88(vColumn, vRow)
                        DGV88.CurrentCell = DGV88(vColSel, vRowSel)
                    Catch
                    End Try
            End Select
        Else
            ' Tab 1 has no checkbox modes. Its query always reads the table named by UID followed
            ' by Inv, and "where 1=1" lets the filter text be added unchanged.
            Dim vColumn, vRow, vColSel, vRowSel As Integer
            If DGVResC.CurrentCell IsNot Nothing And DGVResC.FirstDisplayedCell IsNot Nothing Then
                vColumn = DGVResC.FirstDisplayedCell.ColumnIndex
                vRow = DGVResC.FirstDisplayedCell.RowIndex
                vColSel = DGVResC.CurrentCell.ColumnIndex
                vRowSel = DGVResC.CurrentCell.RowIndex
            End If

            MiSql1 = "Select fecha, modulo, valor, detalle, obs, debe, haber, saldo, subdiario, op from " & UID & "Inv where 1=1 " +
                    MiFiltroN1.Resultado + " order by subdiario, fecha, orden, detalle, debe, haber"
            LlenaDGV(StrConexion, MiSql1, DGVResC, True)
            StB.Items(2).Text = "Total: " & DGVResC.RowCount & " registros"


            ' After the query's ORDER BY, the grid is sorted again on the subdiario column,
            ' ascending.
            DGVResC.Sort(DGVResC.Columns("DGVResCSubdiario"), System.ComponentModel.ListSortDirection.Ascending)
            Try
                DGVResC.FirstDisplayedCell = DGVResC(vColumn, vRow)
                DGVResC.CurrentCell = DGVResC(vColSel, vRowSel)
            Catch
            End Try
        End If
        ' Layout is recalculated before AjustaTx lines the total labels up with their columns.
        Inventario_Resize(SSValores, New EventArgs)
        AjustaTx()
    End Sub

    ''' <summary>
    ''' Places the total labels under their columns. On tab 0, Lb1 goes under the ingreso column of
    ''' the visible grid (DGV88 when neither of the other two is visible). On tab 1, three labels go
    ''' under debe, haber and saldo.
    ''' </summary>
    Private Sub AjustaTx()
        If SSValores.SelectedIndex = 0 Then
            If DGV89.Visible Then
                UbicaTx(DGV89, "DGV89ingreso", Lb1)
            ElseIf DGV90.Visible Then
                UbicaTx(DGV90, "DGV90ingreso", Lb1)
            Else
                UbicaTx(DGV88, "DGV88ingreso", Lb1)
            End If
        Else
            UbicaTx(DGVResC, "DGVResCdebe", Lb2_0)
            UbicaTx(DGVResC, "DGVResChaber", Lb2_1)
            UbicaTx(DGVResC, "DGVResCsaldo", Lb2_2)
        End If
    End Sub

    ''' <summary>
    ''' Copies from whatever control is active, which after the toolbar handlers' Focus call is the
    ''' grid just used.
    ''' </summary>
    Private Sub CopiarTSM_Click(sender As Object, e As EventArgs) Handles CopiarTSM.Click
        CopiaCeldasDGV(Me.ActiveControl)
    End Sub

End Class
