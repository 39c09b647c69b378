' Builds and shows a cash account's movements on two tabs of the Caja form: an account summary in
' table UID & "Caja1" (tab 0) and a daily cash sheet with income and expenses side by side in
' table UID & "Caja" (tab 1). SSResumen_SelectedIndexChanged drops and rebuilds the active tab's
' table from the SQL sources that Movimientos returns, run as parameter queries through Consulta,
' and CalculaSaldo or CalculaSaldo2 adds the opening balance into SaldoInicial. For the daily
' sheet, Titulo, PasaMov, LineaIngresos and LineaEgresos write the rows and share Parcial,
' Ingresos and Egresos as running totals. GetData then loads the grids, and the toolbar handlers
' filter, search, print, export and open details from the current row.
Imports DAO.OleDb

Partial Friend Class Caja
    Inherits System.Windows.Forms.Form
#Region "FUNCIONES"

    ''' <summary>
    ''' Writes a section title. An expense title reuses the row under the cursor when there is one,
    ''' so it sits beside income rows already written. AbsolutePosition is -1 on an empty set or
    ''' past the last row, and then a new row is appended, as it always is for income titles. The
    ''' cursor moves on only in the reuse case, which keeps the next expense line on the following
    ''' row.
    ''' </summary>
    Private Sub Titulo(ByRef Nombre As String, ByRef Tipo As String, ByVal Mirs3 As DAO.Recordset)
        If Mirs3.AbsolutePosition < Mirs3.RecordCount And Mirs3.AbsolutePosition <> -1 And Tipo = "e" Then
            Mirs3.Edit()
            Mirs3.Fields("eDetalle").Value = Nombre
            Mirs3.Update(, False)
            Mirs3.MoveNext()
        Else
            Mirs3.AddNew()
            Mirs3.Fields(Tipo & "Detalle").Value = Nombre
            Mirs3.Update(, False)
        End If
    End Sub

    ''' <summary>
    ''' Copies every row of Mirs1 (modulo, valor, detalle, ingreso) to the side named by Tipo, with
    ''' the same reuse-or-append rule as Titulo, and adds each amount to Parcial. Mirs1 is left at
    ''' EOF. Amounts are rounded to two decimals when stored and after each addition, so a Parcial
    ''' of 100.1 plus 0.25 becomes 100.35.
    ''' </summary>
    Private Sub PasaMov(ByRef Tipo As String, ByVal Mirs1 As DAO.Recordset, ByVal Mirs3 As DAO.Recordset)
        Do While Not Mirs1.EOF
            If Mirs3.AbsolutePosition < Mirs3.RecordCount And Mirs3.AbsolutePosition <> -1 And Tipo = "e" Then
                Mirs3.Edit()
                Mirs3.Fields("emodulo").Value = Mirs1.Fields("modulo").Value
                Mirs3.Fields("evalor").Value = Mirs1.Fields("valor").Value
                Mirs3.Fields("edetalle").Value = Mirs1.Fields("detalle").Value
                ' This branch runs only for Tipo "e", so the fixed e-field names match the names
                ' the append branch builds.
                Mirs3.Fields("Egreso").Value = Math.Round(Mirs1.Fields("ingreso").Value, 2)
                Mirs3.Update(, False)
                Mirs3.MoveNext()
            Else
                Mirs3.AddNew()
                Mirs3.Fields(Tipo & "modulo").Value = Mirs1.Fields("modulo").Value
                Mirs3.Fields(Tipo & "valor").Value = Mirs1.Fields("valor").Value
                Mirs3.Fields(Tipo & "detalle").Value = Mirs1.Fields("detalle").Value
                ' The amount column is Ingreso on the income side and Egreso on the expense side,
                ' so its name is "In" or "E" plus "greso". The other fields just take the side
                ' letter as prefix.
                Mirs3.Fields(IIf(Tipo = "e", "E", "In") & "greso").Value = Math.Round(Mirs1.Fields("ingreso").Value, 2)
                Mirs3.Update(, False)
            End If
            Parcial = Math.Round(Parcial + Mirs1.Fields("ingreso").Value, 2)
            Mirs1.MoveNext()
        Loop
    End Sub

    ''' <summary>
    ''' Closes an income section by appending a subtotal row and a separator row, then adds the
    ''' section's Parcial to Ingresos. The amount is right-aligned in 12 characters after "Subtotal
    ''' ": 1234.5 formats as 1234.50, which is seven characters, so it gets five leading spaces.
    ''' </summary>
    Private Sub LineaIngresos(ByVal Mirs3 As DAO.Recordset)
        Mirs3.AddNew()
        Mirs3.Fields("iDetalle").Value = "Subtotal " & Microsoft.VisualBasic.Right("            " & Format(CStr(Parcial), "Fixed"), 12)
        Mirs3.Update(, False)
        Mirs3.AddNew()
        Mirs3.Fields("idetalle").Value = "_________________________________"
        Mirs3.Update(, False)
        Ingresos += Parcial
    End Sub

    ''' <summary>
    ''' Writes the same two closing lines for an expense section, but in the expense column. Each
    ''' line edits the row under the cursor and moves on, or is appended when the cursor is past the
    ''' end. Here EOF, not AbsolutePosition, picks between the two. The section total is then added
    ''' to Egresos.
    ''' </summary>
    Private Sub LineaEgresos(ByVal Mirs3 As DAO.Recordset)
        If Mirs3.EOF Then
            Mirs3.AddNew()
            Mirs3.Fields("eDetalle").Value = "Subtotal " & Microsoft.VisualBasic.Right("            " & Format(CStr(Parcial), "Fixed"), 12)
            Mirs3.Update(, False)
        Else
            Mirs3.Edit()
            Mirs3.Fields("eDetalle").Value = "Subtotal " & Microsoft.VisualBasic.Right("            " & Format(CStr(Parcial), "Fixed"), 12)
            Mirs3.Update(, False)
            Mirs3.MoveNext()
        End If

        If Mirs3.EOF Then
            Mirs3.AddNew()
            Mirs3.Fields("edetalle").Value = "_________________________________"
            Mirs3.Update(, False)
        Else
            Mirs3.Edit()
            Mirs3.Fields("edetalle").Value = "_________________________________"
            Mirs3.Update(, False)
            Mirs3.MoveNext()
        End If
        Egresos += Parcial
    End Sub

    ''' <summary>
    ''' Adds to SaldoInicial the main cash balance before F1, with one MiSaldo query per source,
    ''' each signed the way Movimientos places that source on the sheet. Value tables count on two
    ''' dates: VValore is subtracted on dia and added on baja, and CValore2 is added on dia and
    ''' subtracted on baja. A value that both entered and left before F1 therefore nets to zero.
    ''' </summary>
    Private Sub CalculaSaldo(ByRef F1 As String, ByVal Midb As DAO.Database)
        Dim MiSql As String

        ' FIngegr rows of zona 2 add their amount and rows of every other zona subtract it.
        MiSql = "sum(iif(zona=2,ingreso,-ingreso)) from " & MNube & "FIngegr where dia<#" & AFechaServer(F1) & "#"
        MiSaldo(MiSql, Midb)

        MiSql = "sum(ingreso) from " & MNube & "CValore where dia<#" & AFechaServer(F1) & "#"
        MiSaldo(MiSql, Midb)

        MiSql = "sum(ingreso) from " & MNube & "CValore2 where dia<#" & AFechaServer(F1) & "#"
        MiSaldo(MiSql, Midb)

        MiSql = "-sum(ingreso) from " & MNube & "VValore where dia<#" & AFechaServer(F1) & "#" & FiltroValores
        MiSaldo(MiSql, Midb)

        MiSql = "sum(ingreso) from " & MNube & "VValore where baja<#" & AFechaServer(F1) & "#" & FiltroValores
        MiSaldo(MiSql, Midb)

        MiSql = "-sum(ingreso) from " & MNube & "CValore2 where baja<#" & AFechaServer(F1) & "#"
        MiSaldo(MiSql, Midb)

        ' Payments and collections count net of iva, gcias, ibrutos and sijp. The FImppag joins
        ' and tipo lists are the same as in the Pagos and Cobranzas sources of Movimientos.
        MiSql = "-sum(pagos-iva-gcias-ibrutos-sijp) from " & MNube & "CPagos, FImppag where imputac=codigo and (imputac='" & Replace(CuentaPago, "'", "''") & "' or tipo IN ('5','6','9')) and fecha_pago<#" & AFechaServer(F1) & "#"
        MiSaldo(MiSql, Midb)

        MiSql = "sum(pagos-iva-gcias-ibrutos-sijp) from " & MNube & "VCobros, FImppag where codigo=imputac and (imputac='" & Replace(CuentaPago, "'", "''") & "' or tipo='6') and fecha_pago<#" & AFechaServer(F1) & "#"
        MiSaldo(MiSql, Midb)
    End Sub

    ''' <summary>
    ''' Opening balance for a type 0 account, limited to movements imputed to CuentaPago. Against
    ''' CalculaSaldo the FIngegr sign is reversed: zona 2 subtracts and other zonas add. This
    ''' matches the Ingresos (zona 4) and Egresos (zona 2) sections that Movimientos lists for this
    ''' type.
    ''' </summary>
    Private Sub CalculaSaldo2(ByRef F1 As String, ByVal Midb As DAO.Database)
        Dim MiSql As String

        MiSql = "-sum(iif(zona=2,ingreso,-ingreso)) from " & MNube & "FIngegr where imputacion='" & Replace(CuentaPago, "'", "''") & "' and dia<#" & AFechaServer(F1) & "#"
        MiSaldo(MiSql, Midb)

        MiSql = "-sum(pagos-iva-gcias-ibrutos-sijp) from " & MNube & "CPagos where imputac='" & Replace(CuentaPago, "'", "''") & "' and fecha_pago<#" & AFechaServer(F1) & "#"
        MiSaldo(MiSql, Midb)

        MiSql = "sum(pagos-iva-gcias-ibrutos-sijp) from " & MNube & "VCobros where imputac='" & Replace(CuentaPago, "'", "''") & "' and fecha_pago<#" & AFechaServer(F1) & "#"
        MiSaldo(MiSql, Midb)
    End Sub

    ''' <summary>
    ''' Runs "Select " &amp; Cadena as a read-only snapshot and adds its single value to
    ''' SaldoInicial. The value passes through Nulo first, since SUM over no matching rows yields
    ''' Null.
    ''' </summary>
    Private Sub MiSaldo(ByRef Cadena As String, ByVal Midb As DAO.Database)
        Dim MiRs As DAO.Recordset = Midb.OpenRecordset("Select " & Cadena, DAO.RecordsetTypeEnum.dbOpenSnapshot)
        SaldoInicial += Nulo(MiRs.Fields(0).Value, 1)
        MiRs.Close()
    End Sub
#End Region

#Region "BOTONES"

    ''' <summary>
    ''' Dispatches toolbar buttons by their index in the owning strip, so reordering the strip's
    ''' items, separators included, changes which case runs. The active tab's grid takes focus
    ''' first. Item 0 opens details, 2 filters, 3 searches, 5 prints and 9 prints every day's sheet
    ''' of the period.
    ''' </summary>
    Private Sub Tlb_ButtonClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles _Tlb_Todas.Click, _Tlb_Filtro.Click, _Tlb_Info.ButtonClick, _Tlb_Busqueda.ButtonClick, _Tlb_Impresion.ButtonClick
        Cursor.Current = Cursors.WaitCursor
        Dim Btn As ToolStripItem = Sender
        If SSResumen.SelectedIndex = 0 Then DGVResC.Focus() Else If DGV.Enabled Then DGV.Focus()
        Select Case Btn.Owner.Items.IndexOf(Btn)
            Case 0 : _Tlb_Info0.PerformClick()
            Case 2
                If SSResumen.SelectedIndex = 0 Then
                    ' FiltradoN returns True when the filter changed, and only then is the grid
                    ' reloaded and the current cell moved to row 0 of ColFiltro. Each tab keeps
                    ' its own search and filter state: MiBusca and MiFiltroN, or MiBusca1 and
                    ' MiFiltroN1.
                    If FiltradoN(DGVResC, StB.Items(0), 1, MiBusca, MiFiltroN) Then
                        GetData()
                        If Not IsNothing(DGVResC.CurrentRow) Then DGVResC.CurrentCell = DGVResC.Item(ColFiltro, 0)
                    End If
                Else
                    If FiltradoN(DGV, StB.Items(0), 1, MiBusca1, MiFiltroN1) Then
                        GetData()
                        If Not IsNothing(DGV.CurrentRow) Then DGV.CurrentCell = DGV.Item(ColFiltro, 0)
                    End If
                End If
            Case 3
                ' The Tag picks which of the two search items runs. Both end in Buscado and differ
                ' only in the flag they pass.
                If _Tlb_Busqueda.Tag = "Repite" Then _Tlb_Busqueda1.PerformClick() Else _Tlb_Busqueda0.PerformClick()
            Case 5 : _Tlb_Impresion0.PerformClick()
            Case 9
                If MsgBox("Este proceso imprimirá la totalidad de las planillas de caja" & Chr(13) &
                          "del período " & Controlt & ".", MsgBoxStyle.OkCancel + MsgBoxStyle.Information) = MsgBoxResult.Ok Then
                    Cursor.Current = Cursors.WaitCursor
                    ' The form is disabled during the loop so that DoEvents runs pending messages
                    ' without also handling user clicks.
                    Me.Enabled = False

                    For i = 0 To CbDia.Items.Count - 1
                        CbDia.SelectedIndex = i
                        ' Each day's sheet goes to the printer. Days whose sheet has no rows
                        ' are skipped.
                        If DGV.Rows.Count > 0 Then Tlb_Impresion(_Tlb_Impresion1, New System.EventArgs)
                        ' Every print goes through _Tlb_Impresion1, which sets GoPr to 1 for each
                        ' day.
                        Application.DoEvents()
                    Next
                    Me.Enabled = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Print menu handler. Items 0 to 2 rebuild a report dataset from the active tab's table with
    ''' the same filter the grid uses. Item 1 sets GoPr to 1 and item 2 sets it to -1, while item 0
    ''' passes GoPr as it stands. Item 4 exports the active grid to Excel, 6 copies the screen and 7
    ''' prints it.
    ''' </summary>
    Private Sub Tlb_Impresion(ByVal Sender As Object, ByVal e As System.EventArgs) Handles _Tlb_Impresion0.Click, _Tlb_Impresion1.Click, _Tlb_Impresion2.Click, _Tlb_Impresion3.Click, _Tlb_Impresion4.Click, _Tlb_Impresion5.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Btn As ToolStripItem = Sender
        Select Case Btn.Owner.Items.IndexOf(Btn)
            Case 0, 1, 2
                If Btn.Owner.Items.IndexOf(Btn) = 1 Then GoPr = 1
                If Btn.Owner.Items.IndexOf(Btn) = 2 Then GoPr = -1
                If SSResumen.SelectedIndex = 0 Then
                    ' The summary report reads Caja1 in the same order GetData uses and adds an
                    ' empty obs column. Both reports get their data in a DataSet table named
                    ' "Clientes".
                    Dim MiAdapBco As OleDbDataAdapter = New OleDbDataAdapter("Select *, '' as obs from " & UID & "Caja1 where 1=1" & MiFiltroN.Resultado & " order by subdiario, fecha, orden, modulo, detalle, debe, haber", StrConexion)
                    Dim DsBco As DataSet = New DataSet
                    MiAdapBco.Fill(DsBco, "Clientes")
                    ImprimeRep("Resumen de cuenta" & IIf(ChTodos.Checked, "", " " & Controlt) & " (" & Usuario & ")", "ReportBancos.rdlc", DsBco, True, True, StB.Items(0).Text, StB.Items(1).Text, DGVResC.SortedColumn.DataPropertyName, DGVResC.SortOrder, GoPr, Me, Microsoft.VisualBasic.Left(DbCuentas.Text, 50), "", "", "", Usuario, "", True, "")
                Else
                    Dim MiAdapBco As OleDbDataAdapter = New OleDbDataAdapter("Select * from " & UID & "Caja where 1=1 " & MiFiltroN1.Resultado, StrConexion)
                    Dim DsBco As DataSet = New DataSet
                    MiAdapBco.Fill(DsBco, "Clientes")
                    ' The sheet's title uses the date part of the chosen day, the text before " -
                    ' ".
                    ImprimeRep("Planilla de caja diaria " & Split(CbDia.Text, " - ")(0) & " (" & Usuario & ")", "ReportCaja.rdlc", DsBco, True, True, StB.Items(0).Text, "-", DGV.SortedColumn.DataPropertyName, DGV.SortOrder, GoPr, Me, Microsoft.VisualBasic.Left(DbCuentas.Text, 50), CbDia.Text, "", "", Usuario, "", True, "")
                End If
            Case 4 : If SSResumen.SelectedIndex = 0 Then ExpExcel(DGVResC, ToolTip1) Else ExpExcel(DGV, ToolTip1)
            Case 6 : CopiaPantalla(Me, ToolTip1, Tlb)
            Case 7 : ImprimePantalla(Me, True, True)
        End Select
    End Sub

    ''' <summary>
    ''' Both search items call Buscado on the active tab's grid, item 0 with True and item 1 with
    ''' False. The result is kept in that tab's MiBusca or MiBusca1, which the filter step passes on
    ''' to FiltradoN.
    ''' </summary>
    Private Sub Tlb_Busqueda(sender As Object, e As EventArgs) Handles _Tlb_Busqueda0.Click, _Tlb_Busqueda1.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Btn As ToolStripItem = sender
        Select Case Btn.Owner.Items.IndexOf(Btn)
            Case 0, 1 : If SSResumen.SelectedIndex = 0 Then MiBusca = Buscado(DGVResC, IIf(Btn.Owner.Items.IndexOf(Btn) = 0, True, False), _Tlb_Busqueda, ToolTip1) Else MiBusca1 = Buscado(DGV, IIf(Btn.Owner.Items.IndexOf(Btn) = 0, True, False), _Tlb_Busqueda, ToolTip1)
        End Select
    End Sub

    ''' <summary>
    ''' Opens the detail of the current row. Item 0 calls LlamaInfo with the module's first six
    ''' characters, the day and the detail. On the daily sheet the day comes from CbDia, and a
    ''' column index below 4 means the income half, otherwise the expense half. Item 1 on the
    ''' summary calls LlamaInfoProv; on the sheet it calls LlamaInfo just as item 0 does. The X and
    ''' Y cells are reassigned from the variables after each call, so if LlamaInfo changes an
    ''' argument passed by reference, the change shows in the grid.
    ''' </summary>
    Private Sub Tlb_Info(sender As Object, e As EventArgs) Handles _Tlb_Info0.Click, _Tlb_Info1.Click
        Dim Btn As ToolStripItem = sender
        Dim MiMod As String, MiDia As String, MiDet As String, X As DataGridViewCell, Y As DataGridViewCell
        Select Case Btn.Owner.Items.IndexOf(Btn)
            Case 0
                If SSResumen.SelectedIndex = 0 Then
                    MiMod = Microsoft.VisualBasic.Left(DGVResC.Item("DGVResCModulo", DGVResC.CurrentRow.Index).Value, 6)
                    MiDia = DGVResC.Item("DGVResCFecha", DGVResC.CurrentRow.Index).Value : X = DGVResC.Item("DGVResCFecha", DGVResC.CurrentRow.Index)
                    MiDet = DGVResC.Item("DetalleC", DGVResC.CurrentRow.Index).Value : Y = DGVResC.Item("DetalleC", DGVResC.CurrentRow.Index)
                    LlamaInfo(MiMod, MiDia, MiDet, 0, 0)
                    Y.Value = MiDet : X.Value = MiDia
                Else
                    If DGV.CurrentCell.ColumnIndex < 4 Then
                        ' In these branches the variable names don't follow their content (MiDet
                        ' holds the module here). What counts is the argument order: module, day,
                        ' detail.
                        MiDet = Microsoft.VisualBasic.Left(DGV.Item("IModulo", DGV.CurrentRow.Index).Value, 6)
                        MiDia = Split(CbDia.Text, " - ")(0)
                        MiMod = DGV.Item("IDetalle", DGV.CurrentRow.Index).Value : Y = DGV.Item("IDetalle", DGV.CurrentRow.Index)
                        LlamaInfo(MiDet, MiDia, MiMod, 0, 0)
                        Y.Value = MiMod
                    Else
                        MiMod = Microsoft.VisualBasic.Left(DGV.Item("EModulo", DGV.CurrentRow.Index).Value, 6)
                        MiDia = Split(CbDia.Text, " - ")(0)
                        MiDet = DGV.Item("EDetalle", DGV.CurrentRow.Index).Value : Y = DGV.Item("EDetalle", DGV.CurrentRow.Index)
                        LlamaInfo(MiMod, MiDia, MiDet, 0, 0)
                        Y.Value = MiDet
                    End If
                End If
            Case 1
                If SSResumen.SelectedIndex = 0 Then
                    ' Payment modules are built as 'OP' plus the order number (see Movimientos),
                    ' so the first two characters tell payments from collections. Payments pass
                    ' the Haber amount with flag 0; the rest pass Debe with flag 1.
                    If Microsoft.VisualBasic.Left(DGVResC.Item("DGVResCModulo", DGVResC.CurrentRow.Index).Value.ToString, 2) = "OP" Then
                        MiDet = "OP" : MiMod = DGVResC.Item("DGVResCCuit", DGVResC.CurrentRow.Index).Value : X = DGVResC.Item("DGVResCCuit", DGVResC.CurrentRow.Index)
                        MiDia = DGVResC.Item("DGVResCFecha", DGVResC.CurrentRow.Index).Value : Y = DGVResC.Item("DGVResCFecha", DGVResC.CurrentRow.Index)
                        LlamaInfoProv(MiDet, MiMod, MiDia, DGVResC.Item("DGVResCHaber", DGVResC.CurrentRow.Index).FormattedValue, 0)
                        Y.Value = MiDia : X.Value = MiMod
                    Else
                        MiMod = "OC"
                        MiDet = DGVResC.Item("DGVResCCuit", DGVResC.CurrentRow.Index).Value.ToString
                        MiDia = DGVResC.Item("DGVResCFecha", DGVResC.CurrentRow.Index).Value.ToString
                        LlamaInfoProv(MiMod, MiDet, MiDia, DGVResC.Item("DGVResCDebe", DGVResC.CurrentRow.Index).FormattedValue, 1)
                    End If
                Else
                    If DGV.CurrentCell.ColumnIndex < 4 Then
                        MiDia = Microsoft.VisualBasic.Left(DGV.Item("IModulo", DGV.CurrentRow.Index).Value, 6)
                        MiMod = Split(CbDia.Text, " - ")(0)
                        MiDet = DGV.Item("IDetalle", DGV.CurrentRow.Index).Value : Y = DGV.Item("IDetalle", DGV.CurrentRow.Index)
                        LlamaInfo(MiDia, MiMod, MiDet, 0, 0)
                        Y.Value = MiDet
                    Else
                        MiDet = Microsoft.VisualBasic.Left(DGV.Item("EModulo", DGV.CurrentRow.Index).Value, 6)
                        MiMod = Split(CbDia.Text, " - ")(0)
                        MiDia = DGV.Item("EDetalle", DGV.CurrentRow.Index).Value : Y = DGV.Item("EDetalle", DGV.CurrentRow.Index)
                        LlamaInfo(MiDet, MiMod, MiDia, 0, 0)
                        Y.Value = MiDia
                    End If
                End If
        End Select
    End Sub
#End Region

#Region "PROCEDIMIENTOS"

    ''' <summary>
    ''' Rebuilds the active tab's table from scratch and reloads its grid; CambioPeríodo also calls
    ''' it. Account data comes from fixed positions of DbCuentas.Text: the code is characters 1-2,
    ''' the name characters 1-54 and the type digit character 55 (Val gives 0 for a non-digit).
    ''' SaldoInicial, Ingresos and Egresos are reset here because the helpers only add to them.
    ''' </summary>
    Private Sub SSResumen_SelectedIndexChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles SSResumen.SelectedIndexChanged
        Cursor.Current = Cursors.WaitCursor
        CuentaPago = Microsoft.VisualBasic.Left(DbCuentas.Text, 2)
        TipoCta = Val(Mid(DbCuentas.Text, 55, 1))
        Lbcuenta_0.Text = RTrim(Microsoft.VisualBasic.Left(DbCuentas.Text, 54)) : Lbcuenta_1.Text = Lbcuenta_0.Text
        ' Value accounts picked in List1 count as cash, so their values are not taken out.
        FiltroValores = ""
        For Each Item As Object In List1.SelectedItems
            FiltroValores = FiltroValores & ",'" & Replace(Microsoft.VisualBasic.Left(Item.ToString, 2), "'", "''") & "'"
        Next
        ' Two chosen items starting with 03 and 07 give " and imputacion not in ('03','07')",
        ' since Mid drops the leading comma.
        If FiltroValores <> "" Then FiltroValores = " and imputacion not in (" & Mid(FiltroValores, 2) & ")"
        Dim Midb As DAO.Database = ConectarBD(MiRuta), Mirs1 As DAO.Recordset, Mirs3 As DAO.Recordset
        SaldoInicial = 0 : Ingresos = 0 : Egresos = 0
        If SSResumen.SelectedIndex = 0 Then
            Try
                ' The drop fails when the table does not exist yet, and that error is ignored.
                Midb.Execute("Drop table " & UID & "Caja1")
            Catch
            End Try
            CrearTabla(Midb, UID & "Caja1")
            If Not ChTodos.Checked Then
                ' For a single period, the opening balance is the total before the period's first
                ' day, Controldi. Type 0 accounts count only their own imputations.
                If TipoCta = 0 Then CalculaSaldo2(Controldi, Midb) Else CalculaSaldo(Controldi, Midb)
            End If
            For Each Fuente As String In Movimientos(IIf(ChTodos.Checked, "1=1", "month(@)=p2 and year(@)=p3"))
                Consulta(Midb, "Insert into [" & UID & "Caja1] " & Replace(Mid(Fuente, InStr(Fuente, "Select")), "@I", IIf(Microsoft.VisualBasic.Left(Fuente, 1) = "i", " as debe", " as haber")), CuentaPago, 0, Controlm, Controla).Execute()
            Next
            If Not ChTodos.Checked Then
                Mirs3 = Midb.OpenRecordset(UID & "Caja1", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
                Mirs3.AddNew()
                Mirs3.Fields("detalle").Value = "Saldo inicial" : Mirs3.Fields("saldo").Value = SaldoInicial
                Mirs3.Update()
                Mirs3.Close()
            End If
            ' subdiario becomes the year followed by the two-digit month as a number, so a July
            ' row of year Y gives Y*100+7. The summary sorts by it first.
            Midb.Execute("Update " & UID & "Caja1 set subdiario=val(cstr(year(fecha))+right('00'+cstr(month(fecha)),2))")
            ' ArmaSaldos is told to use the opening balance only when a single period is shown.
            ArmaSaldos("Caja1", Not ChTodos.Checked, SaldoInicial)
            ' The footer totals follow the active filter, while LbT_2 shows the opening balance.
            Mirs1 = Midb.OpenRecordset("Select sum(debe), sum(haber) from " & UID & "Caja1 where 1=1 " & MiFiltroN.Resultado, DAO.RecordsetTypeEnum.dbOpenSnapshot)
            LbT_0.Text = Format(Nulo(Mirs1.Fields(0).Value, 1), "Fixed") : LbT_1.Text = Format(Nulo(Mirs1.Fields(1).Value, 1), "Fixed") : LbT_2.Text = Format(SaldoInicial, "Fixed")
            Mirs1.Close()
            Midb.Close()
            StB.Items(0).Text = MiFiltroN.TextoFiltro
            GetData()
        Else
            ' The sheet's day is the text before " - " of the chosen item, and it also becomes the
            ' working date.
            FechaPlanilla = Split(CbDia.Text, " - ")(0)
            FechaTrabajo = FechaPlanilla
            Try
                Midb.Execute("Drop table " & UID & "Caja")
            Catch
            End Try
            Dim Tabla As DAO.TableDef = Midb.CreateTableDef(UID & "Caja")
            ' The Caja table has ten fields. Names ending in "greso" (ingreso, egreso) are Double,
            ' tipo and ID are Long, and the rest are Text. tipo stays empty on movement rows and
            ' is 1 on the two total rows, which is how GetData splits them between DGV and DGVT.
            For Each Campo As String In New String() {"idetalle", "ivalor", "imodulo", "ingreso", "edetalle", "evalor", "emodulo", "egreso", "tipo", "ID"}
                Tabla.Fields.Append(Tabla.CreateField(Campo, If(Campo.EndsWith("greso"), DAO.DataTypeEnum.dbDouble, If(Campo = "tipo" Or Campo = "ID", DAO.DataTypeEnum.dbLong, DAO.DataTypeEnum.dbText))))
            Next
            Midb.TableDefs.Append(Tabla)
            ' In the shown code the sheet's opening balance always comes from CalculaSaldo,
            ' counting movements up to but not including the sheet day.
            CalculaSaldo(FechaPlanilla, Midb)
            Mirs3 = Midb.OpenRecordset(UID & "Caja", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
            ' Lado tracks the side being written. Sources come income first, so the only change of
            ' side is to "e".
            Dim Lado As String = "i"
            For Each Fuente As String In Movimientos("format(@,'yyyyMMdd')=p1")
                Dim Tipo As String = Microsoft.VisualBasic.Left(Fuente, 1)
                ' Income fills the left half from the top; expenses then start again at the first
                ' row, beside it, on the sheet opened anew.
                If Tipo <> Lado Then
                    Lado = Tipo
                    Mirs3.Close()
                    Mirs3 = Midb.OpenRecordset(UID & "Caja", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
                End If
                Mirs1 = Consulta(Midb, Replace(Mid(Fuente, InStr(Fuente, "Select")), "@I", " as ingreso"), CuentaPago, Format(FechaPlanilla, "yyyyMMdd")).OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)
                ' An empty source writes no title, movements or subtotal. Parcial restarts with
                ' each section.
                If Not Mirs1.EOF Then
                    Parcial = 0
                    ' The title is the text between the first and second "|". For
                    ' "i|Cobranzas|Select ..." the next "|" is at position 12, so the 9 characters
                    ' from position 3 give "Cobranzas".
                    Titulo(Mid(Fuente, 3, InStr(3, Fuente, "|") - 3), Tipo, Mirs3)
                    PasaMov(Tipo, Mirs1, Mirs3)
                    If Tipo = "i" Then LineaIngresos(Mirs3) Else LineaEgresos(Mirs3)
                End If
                Mirs1.Close()
            Next
            ' The two total rows are appended after all sections, with tipo 1 so they go to the
            ' totals grid. Saldo final is the opening balance plus income minus expenses: 1000 +
            ' 250 - 400 = 850.
            Mirs3.AddNew()
            Mirs3.Fields("idetalle").Value = "Saldo anterior" : Mirs3.Fields("ingreso").Value = SaldoInicial
            Mirs3.Fields("edetalle").Value = "Total egresos" : Mirs3.Fields("egreso").Value = Egresos : Mirs3.Fields("tipo").Value = 1
            Mirs3.Update(, False)
            Mirs3.AddNew()
            Mirs3.Fields("idetalle").Value = "Total ingresos" : Mirs3.Fields("ingreso").Value = Ingresos
            Mirs3.Fields("edetalle").Value = "Saldo final" : Mirs3.Fields("egreso").Value = Math.Round(SaldoInicial + Ingresos - Egresos, 2) : Mirs3.Fields("tipo").Value = 1
            Mirs3.Update(, False)
            ' Rows are numbered in the order written, which is the order the sheet shows them in.
            Mirs3.Close()
            Mirs3 = Midb.OpenRecordset(UID & "Caja", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
            i = 0
            Do While Not Mirs3.EOF
                Mirs3.Edit() : Mirs3.Fields("ID").Value = i : Mirs3.Update(, False) : i += 1 : Mirs3.MoveNext()
            Loop
            Mirs3.Close()
            Midb.Close()
            StB.Items(0).Text = MiFiltroN1.TextoFiltro
            GetData()
            ' Ajusta copies column widths from the loaded grid, so it runs after GetData.
            Ajusta()
        End If
        HabilitaControles()
        If SSResumen.SelectedIndex = 0 Then DGVResC.Focus() Else DGV.Focus()
    End Sub

    ''' <summary>
    ''' Movements of the account as "side|title|Select ...", income ("i") before expenses ("e"); @ in
    ''' Cond stands for each source's date field and @I for the alias of the amount. The values go as
    ''' parameters: p0 the account, p1 the day as yyyyMMdd, p2 and p3 month and year. Type 1 (main
    ''' cash) takes what CalculaSaldo counts, type 0 only its own movements, as CalculaSaldo2.
    ''' </summary>
    Private Function Movimientos(ByVal Cond As String) As String()
        ' Shared payment and collection columns. modulo is the order number right-aligned in 4
        ' characters, and each source prefixes it with 'OP' or 'OC': num_op 57 gives str " 57",
        ' padded to "  57", so the module is "OP  57". Amounts are net of withholdings and summed
        ' per date, order, cheque and cuit.
        Dim Pagos As String = "right('    '+str(num_op),4) as modulo, cheque as valor, min(proveedor) as detalle, sum(pagos-iva-gcias-ibrutos-sijp)@I, cuit from "
        ' Fondos ends in a WHERE clause, so each source appends its own " and ..." condition to
        ' it.
        Dim Fondos As String = "modulo, valor, detalle, ingreso@I from " & MNube & "FIngegr where " & Replace(Cond, "@", "dia")
        ' Type 0 accounts get four sources, all limited to movements imputed to p0. Any other type
        ' gets the nine main-cash sources, where the value and expense tables have no account
        ' filter.
        If TipoCta = 0 Then
            Return New String() {
                "i|Cobranzas|Select fecha_pago as fecha, 'OC'+" & Pagos & MNube & "VCobros where imputac=p0 and " & Replace(Cond, "@", "fecha_pago") & " group by fecha_pago, num_op, cheque, cuit",
                "i|Ingresos|Select dia as fecha, " & Fondos & " and imputacion=p0 and zona=4",
                "e|Pagos|Select fecha_pago as fecha, 'OP'+" & Pagos & MNube & "CPagos where imputac=p0 and " & Replace(Cond, "@", "fecha_pago") & " group by fecha_pago, num_op, cheque, cuit",
                "e|Egresos|Select dia as fecha, " & Fondos & " and imputacion=p0 and zona=2"}
        End If
        Return New String() {
            "i|Cobranzas|Select fecha_pago as fecha, 'OC'+" & Pagos & MNube & "VCobros, FImppag where codigo=imputac and (imputac=p0 or tipo='6') and " & Replace(Cond, "@", "fecha_pago") & " group by fecha_pago, num_op, cheque, cuit",
            "i|Movimientos de fondos|Select dia as fecha, " & Fondos & " and zona=2",
            "i|Cheques emitidos|Select dia as fecha, modulo, valor, detalle, ingreso@I from " & MNube & "CValore where " & Replace(Cond, "@", "dia"),
            "i|Gastos|Select dia as fecha, modulo, valor, detalle, ingreso@I from " & MNube & "CValore2 where " & Replace(Cond, "@", "dia"),
            "i|Valores entregados|Select baja as fecha, op as modulo, valor, detalle, ingreso@I from " & MNube & "VValore where " & Replace(Cond, "@", "baja") & FiltroValores,
            "e|Pagos|Select fecha_pago as fecha, 'OP'+" & Pagos & MNube & "CPagos, FImppag where imputac=codigo and (imputac=p0 or tipo IN ('5','6','9')) and " & Replace(Cond, "@", "fecha_pago") & " group by fecha_pago, num_op, cheque, cuit",
            "e|Movimientos de fondos|Select dia as fecha, " & Fondos & " and zona<>2",
            "e|Valores recibidos|Select dia as fecha, modulo, valor, detalle, ingreso@I from " & MNube & "VValore where " & Replace(Cond, "@", "dia") & FiltroValores,
            "e|Gastos pagados|Select baja as fecha, op as modulo, valor, detalle, ingreso@I from " & MNube & "CValore2 where " & Replace(Cond, "@", "baja")}
    End Function

    ''' <summary>
    ''' Temporary querydef whose values go as parameters p0, p1... in the order given.
    ''' </summary>
    Private Function Consulta(ByVal Db As DAO.Database, ByVal Sql As String, ByVal ParamArray Valores() As Object) As DAO.QueryDef
        ' Each value becomes p0, p1 and so on, in the order given: a String is declared Text(255)
        ' and any other value Double. ("01", 0, 7, 2) declares "p0 Text(255), p1 Double, p2
        ' Double, p3 Double". Because the querydef's name is empty, DAO does not save it in the
        ' database.
        Dim Decl As String = ""
        For N As Integer = 0 To Valores.Length - 1 : Decl &= If(N = 0, "", ", ") & "p" & N & If(TypeOf Valores(N) Is String, " Text(255)", " Double") : Next
        Dim Qd As DAO.QueryDef = Db.CreateQueryDef("", "PARAMETERS " & Decl & "; " & Sql)
        For N As Integer = 0 To Valores.Length - 1 : Qd.Parameters("p" & N).Value = Valores(N) : Next
        Return Qd
    End Function

    ''' <summary>
    ''' Enables toolbar items by the active tab and its row count. The summary counts one row or
    ''' fewer as empty; the sheet counts zero rows. Filter stays enabled while a filter is applied,
    ''' so it can still be removed when nothing matches. Print-all and Todas also require Liberado.
    ''' </summary>
    Private Sub HabilitaControles()
        If SSResumen.SelectedIndex = 0 Then
            _Tlb_Todas.Enabled = False : _Tlb_Herramientas.Enabled = True
            If DGVResC.Rows.Count <= 1 Then
                If MiFiltroN.Resultado = "" Then _Tlb_Filtro.Enabled = False
                _Tlb_Busqueda.Enabled = False : _Tlb_Impresion3.Enabled = False
            Else
                _Tlb_Filtro.Enabled = True : _Tlb_Busqueda.Enabled = True : _Tlb_Impresion3.Enabled = Liberado
            End If
        Else
            _Tlb_Info.Enabled = False : _Tlb_Herramientas.Enabled = False
            If DGV.Rows.Count = 0 Then
                If MiFiltroN1.Resultado = "" Then _Tlb_Filtro.Enabled = False
                _Tlb_Busqueda.Enabled = False : _Tlb_Impresion3.Enabled = False : _Tlb_Todas.Enabled = False
            Else
                _Tlb_Filtro.Enabled = True : _Tlb_Busqueda.Enabled = True : _Tlb_Impresion3.Enabled = Liberado : _Tlb_Todas.Enabled = Liberado
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reloads the active grid from its table with the tab's filter. The first visible cell and the
    ''' current cell are saved in y1/x1 and y2/x2 (column, row) before reloading. The sheet restores
    ''' them inside Try, because a new filter may leave fewer rows than the saved indexes.
    ''' </summary>
    Private Sub GetData()
        If SSResumen.SelectedIndex = 0 Then
            If DGVResC.CurrentCell IsNot Nothing And DGVResC.FirstDisplayedCell IsNot Nothing Then
                y1 = DGVResC.FirstDisplayedCell.ColumnIndex
                x1 = DGVResC.FirstDisplayedCell.RowIndex
                y2 = DGVResC.CurrentCell.ColumnIndex
                x2 = DGVResC.CurrentCell.RowIndex
            End If
            MiSql = "Select * from " & UID & "Caja1 where 1=1" & MiFiltroN.Resultado & " order by subdiario, fecha, orden, modulo, detalle, debe, haber"
            DataAdapter_Work()
        Else
            If DGV.CurrentCell IsNot Nothing And DGV.FirstDisplayedCell IsNot Nothing Then
                y1 = DGV.FirstDisplayedCell.ColumnIndex
                x1 = DGV.FirstDisplayedCell.RowIndex
                y2 = DGV.CurrentCell.ColumnIndex
                x2 = DGV.CurrentCell.RowIndex
            End If
            ' Movement rows, with an empty tipo, go to DGV; the two total rows, with tipo 1, go to
            ' DGVT.
            LlenaDGV(StrConexion, "Select * from " & UID & "Caja where isnull(tipo)" & MiFiltroN1.Resultado, DGV, False)
            LlenaDGV(StrConexion, "Select * from " & UID & "Caja where tipo=1" & MiFiltroN1.Resultado, DGVT, True)
            StB.Items(2).Text = "Total: " & CStr(DGV.RowCount) & " registros"
            ' The sort comes before the position is restored, because it reorders the rows the
            ' saved indexes refer to.
            DGV.Sort(DGV.Columns(9), System.ComponentModel.ListSortDirection.Ascending)
            Try
                DGV.FirstDisplayedCell = DGV.Item(y1, x1)
                DGV.CurrentCell = DGV.Item(y2, x2)
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' DGVT's first eight columns take DGV's widths so the totals line up under their columns.
    ''' Label4 spans the four income columns, and Label5 covers the rest of the account label's
    ''' width, starting where Label4 ends.
    ''' </summary>
    Private Sub Ajusta()
        i = 0
        Do While i <= 7
            DGVT.Columns(i).Width = DGV.Columns(i).Width : i = i + 1
        Loop
        Label4.Width = DGV.Columns(0).Width + DGV.Columns(1).Width + DGV.Columns(2).Width + DGV.Columns(3).Width + 2
        Label5.Width = Lbcuenta_0.Width - Label4.Width + 2 : Label5.Left = Label4.Width - 2
    End Sub

    ''' <summary>
    ''' Places the debe, haber and saldo footer labels under their summary columns through UbicaTx.
    ''' </summary>
    Private Sub AjustaTx()
        UbicaTx(DGVResC, "DGVResCDebe", LbT_0)
        UbicaTx(DGVResC, "DGVResCHaber", LbT_1)
        UbicaTx(DGVResC, "DGVResCSaldo", LbT_2)
    End Sub

#End Region

    ''' <summary>
    ''' Copies the selected cells of whichever control has focus.
    ''' </summary>
    Private Sub CopiarTSM_Click(sender As Object, e As EventArgs) Handles CopiarTSM.Click
        CopiaCeldasDGV(Me.ActiveControl)
    End Sub

    ''' <summary>
    ''' Refills the day list for the period from Controldi to Controld, one "date - Weekday" item
    ''' per day, stepping through OLE Automation day numbers one day at a time. The selected day is
    ''' the working date if it falls in the period's month and year, otherwise today if today does,
    ''' otherwise the first day. If the summary tab is active, it is rebuilt at once.
    ''' </summary>
    Public Sub CambioPeríodo()
        CbDia.Items.Clear()
        For i = Controldi.ToOADate To Controld.ToOADate
            CbDia.Items.Add(CStr(Date.FromOADate(i).Date) & " - " & StrConv(WeekdayName(Weekday(Date.FromOADate(i), FirstDayOfWeek.System), , FirstDayOfWeek.System), VbStrConv.ProperCase))
        Next
        If Month(FechaTrabajo) <> Controlm Or Year(FechaTrabajo) <> Controla Then
            If Month(Today()) <> Controlm Or Year(Today()) <> Controla Then
                CbDia.SelectedIndex = 0
            Else
                ' Setting Text selects the item with the same text, so the date is written in the
                ' same short-date form the items use.
                CbDia.Text = Format(Today, "short date") & " - " & StrConv(WeekdayName(Weekday(Today, FirstDayOfWeek.System), , FirstDayOfWeek.System), VbStrConv.ProperCase)
            End If
        Else
            CbDia.Text = Format(FechaTrabajo, "short date") & " - " & StrConv(WeekdayName(Weekday(FechaTrabajo, FirstDayOfWeek.System), , FirstDayOfWeek.System), VbStrConv.ProperCase)
        End If
        ' The day is the text before " - " (the short date's length varies with the culture).
        FechaPlanilla = Split(CbDia.Text, " - ")(0)
        FechaTrabajo = FechaPlanilla
        If SSResumen.SelectedIndex = 0 Then SSResumen_SelectedIndexChanged(SSResumen, New System.EventArgs)
    End Sub

End Class
