Imports System.Data.OleDb

Partial Friend Class Caja
    Inherits System.Windows.Forms.Form
#Region "FUNCIONES"

    ''' <summary>
    ''' Expense text goes beside income already written: when positioned on an existing row it fills
    ''' eDetalle there and advances. Income, or expense once rows run out, always appends a new row.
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
    ''' Copies every remaining row of Mirs1 into the sheet, using the same side-by-side rule as
    ''' Titulo, and adds each amount to Parcial rounded to 2 decimals.
    ''' </summary>
    Private Sub PasaMov(ByRef Tipo As String, ByVal Mirs1 As DAO.Recordset, ByVal Mirs3 As DAO.Recordset)
        Do While Not Mirs1.EOF
            If Mirs3.AbsolutePosition < Mirs3.RecordCount And Mirs3.AbsolutePosition <> -1 And Tipo = "e" Then
                Mirs3.Edit()
                Mirs3.Fields("emodulo").Value = Mirs1.Fields("modulo").Value
                Mirs3.Fields("evalor").Value = Mirs1.Fields("valor").Value
                Mirs3.Fields("edetalle").Value = Mirs1.Fields("detalle").Value
                Mirs3.Fields("Egreso").Value = Math.Round(Mirs1.Fields("ingreso").Value, 2)
                Mirs3.Update(, False)
                Mirs3.MoveNext()
            Else
                Mirs3.AddNew()
                Mirs3.Fields(Tipo & "modulo").Value = Mirs1.Fields("modulo").Value
                Mirs3.Fields(Tipo & "valor").Value = Mirs1.Fields("valor").Value
                Mirs3.Fields(Tipo & "detalle").Value = Mirs1.Fields("detalle").Value
                ' Tipo "e" writes to Egreso and any other prefix to Ingreso, matching the field
                ' used on the edit path.
                Mirs3.Fields(IIf(Tipo = "e", "E", "In") & "greso").Value = Math.Round(Mirs1.Fields("ingreso").Value, 2)
                Mirs3.Update(, False)
            End If
            Parcial = Math.Round(Parcial + Mirs1.Fields("ingreso").Value, 2)
            Mirs1.MoveNext()
        Loop
    End Sub

    Private Sub LineaIngresos(ByVal Mirs3 As DAO.Recordset)
        Mirs3.AddNew()
        ' Right-aligns the amount in 12 characters, e.g. Parcial 1234.5 gives "Subtotal " plus
        ' five spaces and "1234.50".
        Mirs3.Fields("iDetalle").Value = "Subtotal " & Microsoft.VisualBasic.Right("            " & Format(CStr(Parcial), "Fixed"), 12)
        Mirs3.Update(, False)
        Mirs3.AddNew()
        Mirs3.Fields("idetalle").Value = "_________________________________"
        Mirs3.Update(, False)
        ' Parcial is added to Ingresos but not cleared here.
        Ingresos += Parcial
    End Sub

    Private Sub LineaEgresos(ByVal Mirs3 As DAO.Recordset)
        ' As with the expense movements, the subtotal and separator reuse income rows while they
        ' exist and are appended only at EOF.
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
    ''' Opening balance is the sum of every movement dated strictly before F1, so F1's own entries
    ''' stay on that day's sheet. Each query adds onto SaldoInicial, which is not reset here.
    ''' </summary>
    Private Sub CalculaSaldo(ByRef F1 As String, ByVal Midb As DAO.Database)
        Dim MiSql As String

        ' Zona 2 rows count as income and all other zones as outflow.
        MiSql = "sum(iif(zona=2,ingreso,-ingreso)) from " & MNube & "FIngegr where dia<#" & AFechaServer(F1) & "#"
        MiSaldo(MiSql, Midb)

        MiSql = "sum(ingreso) from " & MNube & "CValore where dia<#" & AFechaServer(F1) & "#"
        MiSaldo(MiSql, Midb)

        MiSql = "sum(ingreso) from " & MNube & "CValore2 where dia<#" & AFechaServer(F1) & "#"
        MiSaldo(MiSql, Midb)

        ' Issued values leave the balance on their issue date. The same rows add back once their
        ' baja date is reached.
        MiSql = "-sum(ingreso) from " & MNube & "VValore where dia<#" & AFechaServer(F1) & "#" & FiltroValores
        MiSaldo(MiSql, Midb)

        MiSql = "sum(ingreso) from " & MNube & "VValore where baja<#" & AFechaServer(F1) & "#" & FiltroValores
        MiSaldo(MiSql, Midb)

        ' Values from CValore2 entered on their dia and leave again on their baja date.
        MiSql = "-sum(ingreso) from " & MNube & "CValore2 where baja<#" & AFechaServer(F1) & "#"
        MiSaldo(MiSql, Midb)

        ' Payments count net of iva, gcias, ibrutos and sijp. Quotes in CuentaPago are doubled so
        ' the SQL literal stays closed.
        MiSql = "-sum(pagos-iva-gcias-ibrutos-sijp) from " & MNube & "CPagos, FImppag where imputac=codigo and (imputac='" & Replace(CuentaPago, "'", "''") & "' or tipo IN ('5','6','9')) and fecha_pago<#" & AFechaServer(F1) & "#"
        MiSaldo(MiSql, Midb)

        ' Collections count net of the same deductions and add to the balance.
        MiSql = "sum(pagos-iva-gcias-ibrutos-sijp) from " & MNube & "VCobros, FImppag where codigo=imputac and (imputac='" & Replace(CuentaPago, "'", "''") & "' or tipo='6') and fecha_pago<#" & AFechaServer(F1) & "#"
        MiSaldo(MiSql, Midb)
    End Sub

    ''' <summary>
    ''' Applies the same kind of movements as CalculaSaldo, limited to the CuentaPago account. The
    ''' FIngegr sum takes the opposite sign.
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
    ''' Cadena is the expression and FROM part. "Select " is prefixed here.
    ''' </summary>
    Private Sub MiSaldo(ByRef Cadena As String, ByVal Midb As DAO.Database)
        Dim MiRs As DAO.Recordset = Midb.OpenRecordset("Select " & Cadena, DAO.RecordsetTypeEnum.dbOpenSnapshot)
        ' SUM over no matching rows returns Null, so the value passes through Nulo before being
        ' added.
        SaldoInicial += Nulo(MiRs.Fields(0).Value, 1)
        MiRs.Close()
    End Sub
#End Region

#Region "BOTONES"

    Private Sub Tlb_ButtonClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Tlb_Todas.Click, Tlb_Filtro.Click, Tlb_Info.ButtonClick, Tlb_Busqueda.ButtonClick, Tlb_Impresion.ButtonClick
        Cursor.Current = Cursors.WaitCursor
        Dim Btn As ToolStripItem = Sender
        If SSResumen.SelectedIndex = 0 Then DGVResC.Focus() Else If DGV.Enabled Then DGV.Focus()
        ' The action depends on the button's position in its toolstrip, so reordering items
        ' changes behaviour.
        Select Case Btn.Owner.Items.IndexOf(Btn)
            Case 0 : Tlb_Info0.PerformClick()
            Case 2
                If SSResumen.SelectedIndex = 0 Then
                    If FiltradoN(DGVResC, StB.Items(0), 1, MiBusca, MiFiltroN) Then
                        GetData()
                        ' After a new filter the cursor goes to the first row, in column
                        ' ColFiltro.
                        If Not IsNothing(DGVResC.CurrentRow) Then DGVResC.CurrentCell = DGVResC.Item(ColFiltro, 0)
                    End If
                Else
                    If FiltradoN(DGV, StB.Items(0), 1, MiBusca1, MiFiltroN1) Then
                        GetData()
                        If Not IsNothing(DGV.CurrentRow) Then DGV.CurrentCell = DGV.Item(ColFiltro, 0)
                    End If
                End If
            Case 3
                If Tlb_Busqueda.Tag = "Repite" Then Tlb_Busqueda1.PerformClick() Else Tlb_Busqueda0.PerformClick()
            Case 5 : Tlb_Impresion0.PerformClick()
            Case 7
                ' Chr(13) splits the confirmation text onto two lines.
                If MsgBox("Este proceso imprimirá la totalidad de las planillas de caja" & Chr(13) &
                          "del período " & Controlt & ".", MsgBoxStyle.OkCancel + MsgBoxStyle.Information) = MsgBoxResult.Ok Then
                    Cursor.Current = Cursors.WaitCursor
                    ' The form stays disabled while every day is selected and printed in turn, so
                    ' the user cannot change the day mid-run.
                    Me.Enabled = False

                    For i = 0 To CbDia.Items.Count - 1
                        CbDia.SelectedIndex = i
                        ' Recursive call with Tlb_Todas as sender, dispatched by that button's
                        ' position. Days whose sheet has no rows are skipped.
                        If DGV.Rows.Count > 0 Then Tlb_ButtonClick(Tlb_Todas, New System.EventArgs)
                        ' Lets the day change and printing finish processing before the next day
                        ' is selected.
                        Application.DoEvents()
                    Next
                    Me.Enabled = True
                End If
        End Select
    End Sub

    Private Sub Tlb_Impresion(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Tlb_Impresion0.Click, Tlb_Impresion1.Click, Tlb_Impresion2.Click, Tlb_Impresion3.Click, Tlb_Impresion4.Click, Tlb_Impresion5.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Btn As ToolStripItem = Sender
        Select Case Btn.Owner.Items.IndexOf(Btn)
            Case 0, 1, 2
                ' Index 0 leaves GoPr at whatever value it already holds.
                If Btn.Owner.Items.IndexOf(Btn) = 1 Then GoPr = 1
                If Btn.Owner.Items.IndexOf(Btn) = 2 Then GoPr = -1
                If SSResumen.SelectedIndex = 0 Then
                    ' Same filter and ordering as GetData, so the report lists rows in the order
                    ' the grid loads them.
                    Dim MiAdapBco As OleDbDataAdapter = New OleDbDataAdapter("Select *, '' as obs from " & UID & "Caja1 where 1=1" & MiFiltroN.Resultado & " order by subdiario, fecha, orden, modulo, detalle, debe, haber", StrConexion)
                    Dim DsBco As DataSet = New DataSet
                    MiAdapBco.Fill(DsBco, "Clientes")
                    ImprimeRep("Resumen de cuenta" & IIf(ChTodos.Checked, "", " " & Controlt) & " (" & Usuario & ")", "ReportBancos.rdlc", DsBco, True, True, StB.Items(0).Text, StB.Items(1).Text, DGVResC.SortedColumn.DataPropertyName, DGVResC.SortOrder, GoPr, Me, Microsoft.VisualBasic.Left(DbCuentas.Text, 50), "", "", "", Usuario, "", True, "")
                Else
                    Dim MiAdapBco As OleDbDataAdapter = New OleDbDataAdapter("Select * from " & UID & "Caja where 1=1 " & MiFiltroN1.Resultado, StrConexion)
                    Dim DsBco As DataSet = New DataSet
                    MiAdapBco.Fill(DsBco, "Clientes")
                    ImprimeRep("Planilla de caja diaria " & Microsoft.VisualBasic.Left(CbDia.Text, 10) & " (" & Usuario & ")", "ReportCaja.rdlc", DsBco, True, True, StB.Items(0).Text, "-", DGV.SortedColumn.DataPropertyName, DGV.SortOrder, GoPr, Me, Microsoft.VisualBasic.Left(DbCuentas.Text, 50), CbDia.Text, "", "", Usuario, "", True, "")
                End If
            Case 4 : If SSResumen.SelectedIndex = 0 Then ExpExcel(DGVResC, ToolTip1) Else ExpExcel(DGV, ToolTip1)
            Case 6 : CopiaPantalla(Me, ToolTip1, Tlb)
            Case 7 : ImprimePantalla(Me, True, True)
        End Select
    End Sub

    Private Sub Tlb_Busqueda(sender As Object, e As EventArgs) Handles Tlb_Busqueda0.Click, Tlb_Busqueda1.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Btn As ToolStripItem = sender
        Select Case Btn.Owner.Items.IndexOf(Btn)
            Case 0, 1 : If SSResumen.SelectedIndex = 0 Then MiBusca = Buscado(DGVResC, IIf(Btn.Owner.Items.IndexOf(Btn) = 0, True, False), Tlb_Busqueda, ToolTip1) Else MiBusca1 = Buscado(DGV, IIf(Btn.Owner.Items.IndexOf(Btn) = 0, True, False), Tlb_Busqueda, ToolTip1)
        End Select
    End Sub

    Private Sub Tlb_Info(sender As Object, e As EventArgs) Handles Tlb_Info0.Click, Tlb_Info1.Click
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
                    ' Columns 0 to 3 are the income side of the sheet and the rest the expense
                    ' side.
                    If DGV.CurrentCell.ColumnIndex < 4 Then
                        MiDet = Microsoft.VisualBasic.Left(DGV.Item("IModulo", DGV.CurrentRow.Index).Value, 6)
                        MiDia = Microsoft.VisualBasic.Left(CbDia.Text, 10)
                        MiMod = DGV.Item("IDetalle", DGV.CurrentRow.Index).Value : Y = DGV.Item("IDetalle", DGV.CurrentRow.Index)
                        ' The variable names are swapped, but the call still passes module, day
                        ' and detail in the same order as the other branches.
                        LlamaInfo(MiDet, MiDia, MiMod, 0, 0)
                        Y.Value = MiMod
                    Else
                        MiMod = Microsoft.VisualBasic.Left(DGV.Item("EModulo", DGV.CurrentRow.Index).Value, 6)
                        MiDia = Microsoft.VisualBasic.Left(CbDia.Text, 10)
                        MiDet = DGV.Item("EDetalle", DGV.CurrentRow.Index).Value : Y = DGV.Item("EDetalle", DGV.CurrentRow.Index)
                        LlamaInfo(MiMod, MiDia, MiDet, 0, 0)
                        Y.Value = MiDet
                    End If
                End If
            Case 1
                If SSResumen.SelectedIndex = 0 Then
                    ' OP rows pass the Haber amount and flag 0. All other rows are sent as "OC"
                    ' with the Debe amount and flag 1.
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
                        MiMod = Microsoft.VisualBasic.Left(CbDia.Text, 10)
                        MiDet = DGV.Item("IDetalle", DGV.CurrentRow.Index).Value : Y = DGV.Item("IDetalle", DGV.CurrentRow.Index)
                        LlamaInfo(MiDia, MiMod, MiDet, 0, 0)
                        Y.Value = MiDet
                    Else
                        MiDet = Microsoft.VisualBasic.Left(DGV.Item("EModulo", DGV.CurrentRow.Index).Value, 6)
                        MiMod = Microsoft.VisualBasic.Left(CbDia.Text, 10)
                        MiDia = DGV.Item("EDetalle", DGV.CurrentRow.Index).Value : Y = DGV.Item("EDetalle", DGV.CurrentRow.Index)
                        LlamaInfo(MiDet, MiMod, MiDia, 0, 0)
                        Y.Value = MiDia
                    End If
                End If
        End Select
    End Sub
#End Region

#Region "PROCEDIMIENTOS"

    Private Sub HabilitaControles()
        If SSResumen.SelectedIndex = 0 Then
            Tlb_Todas.Enabled = False : Tlb_Herramientas.Enabled = True
            ' On the summary tab a single row is treated as empty.
            If DGVResC.Rows.Count <= 1 Then
                ' Filter stays enabled while a filter is applied, so an empty filtered result can
                ' still be changed or cleared.
                If MiFiltroN.Resultado = "" Then Tlb_Filtro.Enabled = False
                Tlb_Busqueda.Enabled = False : Tlb_Impresion3.Enabled = False
            Else
                Tlb_Filtro.Enabled = True : Tlb_Busqueda.Enabled = True : Tlb_Impresion3.Enabled = Liberado
            End If
        Else
            Tlb_Info.Enabled = False : Tlb_Herramientas.Enabled = False
            If DGV.Rows.Count = 0 Then
                If MiFiltroN1.Resultado = "" Then Tlb_Filtro.Enabled = False
                Tlb_Busqueda.Enabled = False : Tlb_Impresion3.Enabled = False : Tlb_Todas.Enabled = False
            Else
                Tlb_Filtro.Enabled = True : Tlb_Busqueda.Enabled = True : Tlb_Impresion3.Enabled = Liberado : Tlb_Todas.Enabled = Liberado
            End If
        End If
    End Sub

    Private Sub GetData()
        If SSResumen.SelectedIndex = 0 Then
            ' Scroll position and current cell are saved before reloading so the view can be
            ' restored afterwards.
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
            ' Rows with null tipo fill the sheet. Rows with tipo 1 fill the totals grid DGVT.
            LlenaDGV(StrConexion, "Select * from " & UID & "Caja where isnull(tipo)" & MiFiltroN1.Resultado, DGV, False)
            LlenaDGV(StrConexion, "Select * from " & UID & "Caja where tipo=1" & MiFiltroN1.Resultado, DGVT, True)
            StB.Items(2).Text = "Total: " & CStr(DGV.RowCount) & " registros"
            DGV.Sort(DGV.Columns(9), System.ComponentModel.ListSortDirection.Ascending)
            ' Saved positions may no longer exist after a reload with fewer rows. In that case the
            ' view simply stays at the top.
            Try
                DGV.FirstDisplayedCell = DGV.Item(y1, x1)
                DGV.CurrentCell = DGV.Item(y2, x2)
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' DGVT columns 0 to 7 copy DGV's widths so totals line up under their columns. Label4 spans
    ''' the four income columns plus 2 pixels.
    ''' </summary>
    Private Sub Ajusta()
        i = 0
        Do While i <= 7
            DGVT.Columns(i).Width = DGV.Columns(i).Width : i = i + 1
        Loop
        Label4.Width = DGV.Columns(0).Width + DGV.Columns(1).Width + DGV.Columns(2).Width + DGV.Columns(3).Width + 2
        Label5.Width = Lbcuenta_0.Width - Label4.Width + 2 : Label5.Left = Label4.Width - 2
    End Sub

    Private Sub AjustaTx()
        UbicaTx(DGVResC, "DGVResCDebe", LbT_0)
        UbicaTx(DGVResC, "DGVResCHaber", LbT_1)
        UbicaTx(DGVResC, "DGVResCSaldo", LbT_2)
    End Sub

#End Region

    Private Sub CopiarTSM_Click(sender As Object, e As EventArgs) Handles CopiarTSM.Click
        CopiaCeldasDGV(Me.ActiveControl)
    End Sub

    Public Sub CambioPeríodo()
        CbDia.Items.Clear()
        ' OA dates step one whole day per unit, giving one entry per day from Controldi to
        ' Controld inclusive.
        For i = Controldi.ToOADate To Controld.ToOADate
            CbDia.Items.Add(CStr(Date.FromOADate(i).Date) & " - " & StrConv(WeekdayName(Weekday(Date.FromOADate(i), FirstDayOfWeek.System), , FirstDayOfWeek.System), VbStrConv.ProperCase))
        Next
        ' The starting day is FechaTrabajo if it falls in the control month and year, otherwise
        ' today if that falls in it, otherwise the first day.
        If Month(FechaTrabajo) <> Controlm Or Year(FechaTrabajo) <> Controla Then
            If Month(Today()) <> Controlm Or Year(Today()) <> Controla Then
                CbDia.SelectedIndex = 0
            Else
                CbDia.Text = Format(Today, "short date") & " - " & StrConv(WeekdayName(Weekday(Today, FirstDayOfWeek.System), , FirstDayOfWeek.System), VbStrConv.ProperCase)
            End If
        Else
            CbDia.Text = Format(FechaTrabajo, "short date") & " - " & StrConv(WeekdayName(Weekday(FechaTrabajo, FirstDayOfWeek.System), , FirstDayOfWeek.System), VbStrConv.ProperCase)
        End If
        ' Left 10 assumes the short date format takes exactly 10 characters, such as dd/mm/yyyy.
        FechaPlanilla = Microsoft.VisualBasic.Left(CbDia.Text, 10)
        FechaTrabajo = FechaPlanilla
        ' On the summary tab the data is reloaded by calling the tab-change handler directly.
        If SSResumen.SelectedIndex = 0 Then SSResumen_SelectedIndexChanged(SSResumen, New System.EventArgs)
    End Sub

End Class
