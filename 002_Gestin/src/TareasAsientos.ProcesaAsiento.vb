' Rebuilds and edits the accounting entries shown in grid DGV. Procesa drops and recreates a
' per-user scratch table named UID plus "Asientos" from FIngegr, VValore, CValore and CValore2
' joined to the FImppag account list. It balances a single register with an automatic
' counter-entry, then calls GetData and fills the header controls from the current row.
' VerificaTipo maps a row's account tipo to the same DGVTipo labels Procesa writes (Normal,
' NormalME, Debe, Haber89, Haber88) and loads matching autocomplete lists. Both methods open their
' own DAO connection with ConectarBD(MiRuta) and close it before calling GetData or PreparaGrid.
' Registers, tags and account codes placed into SQL go through EscapaComillas.
Partial Friend Class TareasAsientos
    Inherits System.Windows.Forms.Form
#Region "Procesa"
    Private Sub Procesa()
        Dim DetalleHaber As String = ""
        Cursor.Current = Cursors.WaitCursor
        Dim Fecha As String
        Dim BaseTemporal As DAO.Database = ConectarBD(MiRuta)
        Try
            ' The empty Catch lets this pass when there is no scratch table yet, so the SELECT
            ' INTO below always starts from a fresh table.
            BaseTemporal.Execute("Drop table " & UID & "Asientos")
        Catch ex As Exception
        End Try
        ' The first account with tipo '5', as "codigo- nombre", becomes the cuenta of every cheque
        ' row; it stays empty when no such account exists.
        Dim rTabla As DAO.Recordset = BaseTemporal.OpenRecordset("Select codigo+'- '+nombre from FImppag where tipo='5'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        If rTabla.EOF = False Then DetalleHaber = rTabla.Fields(0).Value.ToString
        rTabla.Close()
        ' A Tag beginning with "Rg" selects one entry: a register code plus a dd/MM/yyyy day. For
        ' example "Rg0012" followed by a day gives RegistroActual "Rg0012", and rows match when
        ' modulo plus their formatted dia equal the whole Tag.
        If Strings.Left(Principal.Tag, 2) = "Rg" Then
            RegistroActual = Strings.Left(Principal.Tag, 6)
            ' SELECT INTO defines the scratch table's columns. The zona value picks the side (4
            ' goes to debe, 2 to haber), and ME=1 marks foreign-currency rows. The empty-string
            ' columns exist so the later inserts have vto, plaza, banco and similar fields to
            ' fill.
            BaseTemporal.Execute("Select modulo, codigo +'- '+nombre as cuenta, dia, detalle, valor, iif(zona=4,ingreso,Null) as debe, iif(zona=2,ingreso,Null) as haber, iif(ME=1,'NormalME','Normal') as tipo, '' as vto, '' as plaza, '' as endosante, '' as titular, '' as endosable, '' as banco, '' as OP, '' as baja, '' as Garante, TCME as TC, '" & EscapaComillas(RegistroActual) & "' as Registro into [" & UID & "Asientos] from " & MNube & "FIngegr, FImppag where imputacion=codigo and modulo + format(dia,'dd/MM/yyyy')='" & EscapaComillas(CStr(Principal.Tag)) & "'")
            'Valores
            BaseTemporal.Execute("Insert into " & UID & "Asientos Select modulo, codigo+'- '+nombre as cuenta, dia, detalle, valor, ingreso as debe, 'Debe' as tipo, vto, plaza, titular, endosante, endosable, baja, modulo as Registro from " & MNube & "VValore, FImppag where imputacion=codigo and modulo + format(dia,'dd/MM/yyyy')='" & EscapaComillas(CStr(Principal.Tag)) & "'")
            ' Values also appear on the haber side of the register named in op, dated by baja. A
            ' value entered in one register and given out in another therefore shows in both. The
            ' iif makes values with no op match nothing.
            BaseTemporal.Execute("Insert into " & UID & "Asientos Select op as modulo, codigo +'- '+nombre as cuenta, baja as dia, detalle, valor, ingreso as haber, 'Haber' as tipo, vto, plaza, titular, endosante, endosable, op, baja, op as Registro from " & MNube & "VValore, FImppag where imputacion=codigo and iif(isnull(op),'',op + format(baja,'dd/MM/yyyy'))='" & EscapaComillas(CStr(Principal.Tag)) & "'")
            'Cheques
            BaseTemporal.Execute("Insert into " & UID & "Asientos Select modulo, '" & EscapaComillas(DetalleHaber) & "' as cuenta, dia, detalle, valor, ingreso as haber, 'Haber89' as tipo, baja as vto, codigo+'- '+nombre as banco, modulo as Registro from " & MNube & "CValore, FImppag where " & MNube & "cvalore.banco=codigo and modulo + format(dia,'dd/MM/yyyy')='" & EscapaComillas(CStr(Principal.Tag)) & "'")
            'Gastos
            BaseTemporal.Execute("Insert into " & UID & "Asientos Select modulo, codigo+'- '+nombre as cuenta, dia, detalle, valor, garante, ingreso as haber, 'Haber88' as tipo, baja as vto, op, modulo as Registro from " & MNube & "CValore2, FImppag where imputacion=codigo and modulo + format(dia,'dd/MM/yyyy')='" & EscapaComillas(CStr(Principal.Tag)) & "'")
            ' Expenses closed by an op register appear on that register's debe side, dated by
            ' baja, mirroring the haber row inserted by modulo just above.
            BaseTemporal.Execute("Insert into " & UID & "Asientos Select op as modulo, codigo+'- '+nombre as cuenta, baja as dia, detalle, valor, ingreso as debe, vto, garante, op, baja, op as Registro from " & MNube & "CValore2, FImppag where imputacion=codigo and iif(isnull(op),'',op + format(baja,'dd/MM/yyyy'))='" & EscapaComillas(CStr(Principal.Tag)) & "'")
        Else
            ' The outer IIf chooses the filter. ChTodos keeps any modulo containing "Rg".
            ' Otherwise ChTodosAct drops the register filter and the plain case keeps only
            ' RegistroActual, followed by the month and year in Controlm and Controla.
            BaseTemporal.Execute("Select modulo, codigo +'- '+nombre as cuenta, dia, detalle, valor, iif(zona=4,ingreso,Null) as debe, iif(zona=2,ingreso,Null) as haber, iif(ME=1,'NormalME','Normal') as tipo, '' as vto, '' as plaza, '' as endosante, '' as titular, '' as endosable, '' as banco, '' as OP, '' as baja, '' as Garante, TCME as TC, modulo as Registro into [" & UID & "Asientos] from " & MNube & "FIngegr, FImppag where imputacion=codigo " & IIf(ChTodos.Checked, "and instr(modulo,'Rg')", IIf(ChTodosAct.Checked, "", "and modulo='" & EscapaComillas(RegistroActual) & "'") & " and month(dia)=" & Controlm & " and year(dia)=" & Controla))
            'Valores
            BaseTemporal.Execute("Insert into " & UID & "Asientos Select modulo, codigo+'- '+nombre as cuenta, dia, detalle, valor, ingreso as debe, 'Debe' as tipo, vto, plaza, titular, endosante, endosable, OP, baja, modulo as Registro from " & MNube & "VValore, FImppag where imputacion=codigo " & IIf(ChTodos.Checked, "and instr(modulo,'Rg')", IIf(ChTodosAct.Checked, "", "and modulo='" & EscapaComillas(RegistroActual) & "'") & " and month(dia)=" & Controlm & " and year(dia)=" & Controla))
            ' Here the register and period are taken from op and baja rather than modulo and dia,
            ' because this is the side where the value leaves.
            BaseTemporal.Execute("Insert into " & UID & "Asientos Select op as modulo, codigo +'- '+nombre as cuenta, baja as dia, detalle, valor, ingreso as haber, 'Haber' as tipo, vto, plaza, titular, endosante, endosable, op, baja, op as Registro from " & MNube & "VValore, FImppag where imputacion=codigo " & IIf(ChTodos.Checked, "and instr(op,'Rg')", IIf(ChTodosAct.Checked, "", "and op='" & EscapaComillas(RegistroActual) & "'") & " and month(baja)=" & Controlm & " and year(baja)=" & Controla))

            'Cheques
            BaseTemporal.Execute("Insert into " & UID & "Asientos Select modulo, '" & EscapaComillas(DetalleHaber) & "' as cuenta, dia, detalle, valor, ingreso as haber, 'Haber89' as tipo, baja as vto, codigo+'- '+nombre as banco, modulo as Registro from " & MNube & "CValore, FImppag where " & MNube & "cvalore.banco=codigo " & IIf(ChTodos.Checked, "and instr(modulo,'Rg')", IIf(ChTodosAct.Checked, "", "and modulo='" & EscapaComillas(RegistroActual) & "'") & " and month(dia)=" & Controlm & " and year(dia)=" & Controla))
            'Gastos
            BaseTemporal.Execute("Insert into " & UID & "Asientos Select modulo, codigo+'- '+nombre as cuenta, dia, detalle, valor, garante, ingreso as haber, 'Haber88' as tipo, baja as vto, op, modulo as Registro from " & MNube & "CValore2, FImppag where imputacion=codigo " & IIf(ChTodos.Checked, "and instr(modulo,'Rg')", IIf(ChTodosAct.Checked, "", "and modulo='" & EscapaComillas(RegistroActual) & "'") & " and month(dia)=" & Controlm & " and year(dia)=" & Controla))
            BaseTemporal.Execute("Insert into " & UID & "Asientos Select op as modulo, codigo+'- '+nombre as cuenta, baja as dia, detalle, valor, ingreso as debe, 'Haber' as tipo, vto, garante, op, baja, op as Registro from " & MNube & "CValore2, FImppag where imputacion=codigo " & IIf(ChTodos.Checked, "and instr(op,'Rg')", IIf(ChTodosAct.Checked, "", "and op='" & EscapaComillas(RegistroActual) & "'") & " and month(baja)=" & Controlm & " and year(baja)=" & Controla))
        End If
        ' Null valor becomes 0, so later reads of valor always get a number.
        BaseTemporal.Execute("Update " & UID & "Asientos set valor=0 where isnull(valor)")
        ' Balancing only runs when exactly one register is shown. Totals across many registers
        ' would mix unrelated entries.
        If ChTodos.Checked = False And ChTodosAct.Checked = False Then
            ' The latest dia is kept so the counter-entry is dated inside the same entry.
            rTabla = BaseTemporal.OpenRecordset("Select sum(debe), sum(haber), max(dia) from " & UID & "Asientos where modulo='" & EscapaComillas(RegistroActual) & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
            LbDebe.Text = Nulo(rTabla.Fields(0).Value, 0)
            LbHaber.Text = Nulo(rTabla.Fields(1).Value, 0)
            Fecha = rTabla.Fields(2).Value.ToString
            rTabla.Close()
            ' Equal totals need no counter-entry, so this branch does nothing.
            If CDbl(LbDebe.Text) = CDbl(LbHaber.Text) Then
            Else
                ' With debe 100 and haber 150, a row of 50 is added to debe against each account
                ' with tipo '1'. With debe 150 and haber 100, the 50 goes to haber instead.
                If CDbl(LbDebe.Text) < CDbl(LbHaber.Text) Then
                    BaseTemporal.Execute("Insert into " & UID & "Asientos Select 'Contrapartida automática' as detalle, codigo +'- '+nombre as cuenta, 0 as valor, " & Invierte((LbHaber.Text - LbDebe.Text)) & " as debe, 'Normal' as tipo, '" & EscapaComillas(RegistroActual) & "' as modulo, cdate('" & Fecha & "') as dia from FImppag where tipo='1'")
                Else
                    BaseTemporal.Execute("Insert into " & UID & "Asientos Select 'Contrapartida automática' as detalle, codigo +'- '+nombre as cuenta, 0 as valor, " & Invierte((LbDebe.Text - LbHaber.Text)) & " as haber, 'Normal' as tipo, '" & EscapaComillas(RegistroActual) & "' as modulo, cdate('" & Fecha & "') as dia from FImppag where tipo='1'")
                End If
            End If
        End If
        ' Only haber-side value rows with a vto count. Both VValore and CValore2 rows can carry
        ' the 'Haber' tipo.
        rTabla = BaseTemporal.OpenRecordset("Select * from " & UID & "Asientos where tipo='Haber' and not isnull(vto)")
        If rTabla.EOF = False Then
            LbTipoAsiento2.Text = "Tiene valores"
        Else
            LbTipoAsiento2.Text = "Sin valores"
        End If
        rTabla.Close()
        ' The connection is closed before GetData, which refills the grid from the scratch table.
        BaseTemporal.Close()
        Call GetData()
        If DGV.Rows.Count = 0 Then
            ' Headers are cleared only when the grid cannot add rows. An empty grid open for new
            ' rows keeps its header values.
            If DGV.AllowUserToAddRows = False Then
                Maskdia.Text = "  "
                NroRg = ""
                MaskRg.Text = "    "
                LbDiaSemana.Text = ""
                LbAsiento.Text = "Sin registros"
            End If
        Else
            If Cancela.Visible = False Then
                If ChTodos.Checked = False And ChTodosAct.Checked = False Then
                    ' The day shown comes from the current row's dia, so moving the current row
                    ' before this call changes the header.
                    Maskdia.Text = Strings.Right(Replace(CStr(CDate(DGV.Item("DGVDia", DGV.CurrentRow.Index).Value).Day), " ", "0"), 2)
                    NroRg = DGV.Item("DGVModulo", DGV.CurrentRow.Index).Value
                    ' The last four characters of the register code feed the mask, e.g. "Rg0012"
                    ' gives "0012".
                    MaskRg.Text = LTrim(Strings.Right(NroRg, 4))
                    ' Appending Lblcontroli's text to the day yields the full payment date. Its
                    ' weekday name is then shown in proper case using system settings.
                    FechaPago = CDate(Maskdia.Text & Lblcontroli.Text)
                    LbDiaSemana.Text = StrConv(WeekdayName(Weekday(FechaPago, vbSystem), False, vbSystem), vbProperCase)
                    TotalAsientos(NroRg)
                End If
            End If
        End If
    End Sub
#End Region
#Region "VerificaTipo"
    ''' <summary>
    ''' Sets a grid row's entry type from its account's FImppag tipo and ME flags. It also fills
    ''' defaults such as valor 0 and refreshes the autocomplete sources for detalle and the value
    ''' fields, then hands the row to PreparaGrid.
    ''' </summary>
    Private Sub VerificaTipo(ByVal Fila As Integer)
        Dim TipoNumero As String
        Dim BaseTemporal As DAO.Database = ConectarBD(MiRuta)
        ' The account code is taken as the first two characters of the cuenta text, which Procesa
        ' builds as codigo+'- '+nombre. This relies on codes being two characters long.
        Dim Cuenta As String = EscapaComillas(Strings.Left(DGV.Item("DGVCuenta", Fila).Value, 2))
        Dim rTabla As DAO.Recordset = BaseTemporal.OpenRecordset("Select tipo, ME from FImppag where codigo='" & Cuenta & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        TipoNumero = rTabla.Fields(0).Value.ToString
        Select Case TipoNumero
            Case "6"
                'Numero 6 es contable
                DGV.Item("DGVTipo", DGV.CurrentRow.Index).Value = "Debe"
                If DGV.Item("DGVValor", DGV.CurrentRow.Index).Value.ToString = "" Then DGV.Item("DGVValor", DGV.CurrentRow.Index).Value = 0
                If DGV.Item("DGVEndosable", DGV.CurrentRow.Index).Value.ToString = "" Then DGV.Item("DGVEndosable", DGV.CurrentRow.Index).Value = "Si"
                ' Each list holds at most the 100 most frequent entries used with this account in
                ' the last 550 days, most common first.
                Call LlenaAutocomplete(AutoCompletePlaza, "Select TOP 100 plaza from " & MNube & "VValore where dia>=#" & AFechaServer(DateAdd(DateInterval.Day, -550, Today.Date)) & "# and imputacion='" & Cuenta & "' and not isnull(plaza) group by plaza order by count(*) desc")
                Call LlenaAutocomplete(AutoCompleteEndosante, "Select TOP 100 endosante from " & MNube & "VValore where dia>=#" & AFechaServer(DateAdd(DateInterval.Day, -550, Today.Date)) & "# and imputacion='" & Cuenta & "' and not isnull(endosante) group by endosante order by count(*) desc")
                Call LlenaAutocomplete(AutoCompleteDetalle, "Select TOP 100 detalle from " & MNube & "VValore where dia>=#" & AFechaServer(DateAdd(DateInterval.Day, -550, Today.Date)) & "# and imputacion='" & Cuenta & "' and not isnull(detalle) group by detalle order by count(*) desc")
            Case "5"
                'Ajuste de tipo de cambio
                DGV.Item("DGVTipo", DGV.CurrentRow.Index).Value = "Haber89"
                If DGV.Item("DGVValor", DGV.CurrentRow.Index).Value.ToString = "" Then DGV.Item("DGVValor", DGV.CurrentRow.Index).Value = 0
                ' Cheque details are suggested from all of CValore, with no account or date limit.
                Call LlenaAutocomplete(AutoCompleteDetalle, "Select TOP 100 detalle from " & MNube & "CValore where not isnull(detalle) group by detalle order by count(*) desc")
            Case "9"
                'Gastos
                DGV.Item("DGVTipo", DGV.CurrentRow.Index).Value = "Haber88"
                If DGV.Item("DGVValor", DGV.CurrentRow.Index).Value.ToString = "" Then DGV.Item("DGVValor", DGV.CurrentRow.Index).Value = 0
                Call LlenaAutocomplete(AutoCompleteGarante, "Select TOP 100 garante from " & MNube & "CValore2 where dia>=#" & AFechaServer(DateAdd(DateInterval.Day, -550, Today.Date)) & "# and imputacion='" & Cuenta & "' and not isnull(garante) group by garante order by count(*) desc")
                Call LlenaAutocomplete(AutoCompleteDetalle, "Select TOP 100 detalle from " & MNube & "CValore2 where dia>=#" & AFechaServer(DateAdd(DateInterval.Day, -550, Today.Date)) & "# and imputacion='" & Cuenta & "' and not isnull(detalle) group by detalle order by count(*) desc")
            Case Else
                'Tipos 1 y 2
                If CDbl(rTabla.Fields("ME").Value.ToString) = 1 Then
                    DGV.Item("DGVTipo", DGV.CurrentRow.Index).Value = "NormalME"
                    DGV.Item("DGVTC", DGV.CurrentRow.Index).Value = 0
                Else
                    DGV.Item("DGVTipo", DGV.CurrentRow.Index).Value = "Normal"
                    DGV.Item("DGVTC", DGV.CurrentRow.Index).Value = DBNull.Value
                End If
                ' Plain entries carry no value data, so any fields left from a previous account
                ' type are cleared.
                DGV.Item("DGVVto", DGV.CurrentRow.Index).Value = DBNull.Value
                DGV.Item("DGVPlaza", DGV.CurrentRow.Index).Value = DBNull.Value
                DGV.Item("DGVTitular", DGV.CurrentRow.Index).Value = DBNull.Value
                DGV.Item("DGVEndosante", DGV.CurrentRow.Index).Value = DBNull.Value
                DGV.Item("DGVEndosable", DGV.CurrentRow.Index).Value = DBNull.Value
                DGV.Item("DGVBanco", DGV.CurrentRow.Index).Value = DBNull.Value
                DGV.Item("DGVGarante", DGV.CurrentRow.Index).Value = DBNull.Value
                Call LlenaAutocomplete(AutoCompleteDetalle, "Select TOP 100 detalle from " & MNube & "FIngegr where imputacion='" & Cuenta & "' and not isnull(detalle) group by detalle order by count(*) desc")
        End Select
        rTabla.Close()
        BaseTemporal.Close()
        ' A non-empty Detalle fills the row's detail only when the user has not typed one.
        If Detalle <> "" And DGV.Item("DGVDetalle", Fila).Value.ToString = "" Then DGV.Item("DGVDetalle", Fila).Value = Detalle
        If Trim(DGV.Item("DGVValor", Fila).Value.ToString) = "" Then DGV.Item("DGVValor", Fila).Value = 0
        Call PreparaGrid(Fila)
    End Sub
#End Region
#Region "EscapaComillas"
    ''' <summary>
    ''' Doubles each single quote so the text can sit inside a quoted Access SQL literal, e.g. it's
    ''' becomes it''s. Nothing becomes an empty string.
    ''' </summary>
    Private Function EscapaComillas(ByVal Texto As String) As String
        If Texto Is Nothing Then Return ""
        Return Texto.Replace("'", "''")
    End Function
#End Region

End Class
