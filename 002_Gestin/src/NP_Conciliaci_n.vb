' Handles the bank reconciliation form's data work: merging bank movements, building opening
' balances, adjusting the statement totals and running toolbar commands. Agrupa rewrites the
' per-user Bco table so that rows sharing a reference number in the same month become one.
' CalculaSaldo feeds one aggregate query per source table through MiSaldo, which adds each result
' to the shared SaldoInicial. AjustaSaldoExtracto and DiferenciaConciliación read the statement
' and pending tables for the month in Controlm/Controla and show the totals in the form's labels.
' The initial-balance Leave handler saves the typed value and then calls AjustaSaldoExtracto
' again.
Partial Friend Class Conciliación
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs two separate passes, one over debit rows and one over credit rows. Sorting by valor
    ''' then fecha puts rows that can be merged next to each other. Each pass compares the current
    ''' row with the key kept from the row before it.
    ''' </summary>
    Private Sub Agrupa() ' Agrupa por n° de valor los debe
        Dim M As Double, Md As Double
        Dim Fecha As Long
        Dim BD As DAO.Database = ConectarBD(MiRuta)
        Dim R As DAO.Recordset = BD.OpenRecordset("Select * from " & UID & "Bco where debe<>0 order by valor, fecha", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbConsistent)

        If R.RecordCount > 0 Then
            M = IIf(IsDBNull(R.Fields("valor").Value), 0, R.Fields("valor").Value)
            ' The key is the year followed by the two-digit month, read as one number, so any two
            ' dates in the same month give equal keys.
            Fecha = CDbl(CStr(Year(R.Fields("fecha").Value)) & Format(Month(R.Fields("fecha").Value), "00"))
            R.MoveNext()
            Do While Not R.EOF
                ' A row is merged only when its valor matches the previous row, its month key
                ' matches, and valor is not null or zero. Rows with no reference number are never
                ' merged.
                If IIf(IsDBNull(R.Fields("valor").Value), 0, R.Fields("valor").Value) = M And CDbl(CStr(Year(R.Fields("fecha").Value)) & Format(Month(R.Fields("fecha").Value), "00")) = Fecha And IIf(IsDBNull(R.Fields("valor").Value), 0, R.Fields("valor").Value) <> 0 Then
                    Md = R.Fields("debe").Value
                    ' The current row is deleted and its amount is added onto the previous row.
                    ' For example, three rows with valor 123 in one month and debe 10, 20 and 30
                    ' end as one row with debe 60.
                    R.Delete()
                    R.MovePrevious()
                    R.Edit()
                    R.Fields("debe").Value += Md
                    R.Fields("detalle").Value = "Movimiento agrupado por n° de valor"
                    R.Fields("modulo").Value = "Varios"
                    R.Update()
                End If
                ' After a merge the cursor is on the surviving row, so the key is re-read from it.
                ' The following MoveNext then skips over the deleted row.
                M = IIf(IsDBNull(R.Fields("valor").Value), 0, R.Fields("valor").Value)
                Fecha = CDbl(CStr(Year(R.Fields("fecha").Value)) & Format(Month(R.Fields("fecha").Value), "00"))
                R.MoveNext()
            Loop
        End If
        R.Close()
        ' Agrupa por n° de valor los haber
        R = BD.OpenRecordset("Select * from " & UID & "Bco where haber<>0 order by valor, fecha", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbConsistent)
        If R.RecordCount > 0 Then
            M = IIf(IsDBNull(R.Fields("valor").Value), 0, R.Fields("valor").Value)
            Fecha = CDbl(CStr(Year(R.Fields("fecha").Value)) & Format(Month(R.Fields("fecha").Value), "00"))
            R.MoveNext()
            Do While Not R.EOF
                If IIf(IsDBNull(R.Fields("valor").Value), 0, R.Fields("valor").Value) = M And CDbl(CStr(Year(R.Fields("fecha").Value)) & Format(Month(R.Fields("fecha").Value), "00")) = Fecha And IIf(IsDBNull(R.Fields("valor").Value), 0, R.Fields("valor").Value) <> 0 Then
                    Md = R.Fields("haber").Value
                    R.Delete()
                    R.MovePrevious()
                    R.Edit()
                    R.Fields("haber").Value += Md
                    R.Fields("detalle").Value = "Movimiento agrupado por n° de valor"
                    R.Fields("modulo").Value = "Varios"
                    R.Update()
                End If
                M = IIf(IsDBNull(R.Fields("valor").Value), 0, R.Fields("valor").Value)
                Fecha = CDbl(CStr(Year(R.Fields("fecha").Value)) & Format(Month(R.Fields("fecha").Value), "00"))
                R.MoveNext()
            Loop
        End If
        R.Close()
        BD.Close()
    End Sub

    ''' <summary>
    ''' S1 is a comparison operator and F1 a date, and together they set the date bound on every
    ''' query. Each query adds its part to SaldoInicial. Income rows with zona 2 count as negative,
    ''' value withdrawals and payments subtract, and collections add. Payments and collections count
    ''' only the amount left after their iva, gcias, ibrutos and sijp columns are taken off.
    ''' </summary>
    Private Sub CalculaSaldo(ByRef S1 As String, ByRef F1 As String)
        Dim CPn As String
        If ChMonedaE.Checked And ChMonedaE.Enabled Then
            ' Saldos iniciales EN ME
            CPn = "sum(iif(TCME=0,0,iif(zona=2,-ingreso,ingreso)/TCME)) from " & MNube & "FIngegr where imputacion='" & TextoSql(CuentaPago) & "' and dia" & S1 & "#" & AFechaServer(F1) & "#"
            MiSaldo(CPn)
            CPn = "-sum(ingreso) from " & MNube & "CValore where banco='" & TextoSql(CuentaPago) & "' and baja" & S1 & "#" & AFechaServer(F1) & "#"
            MiSaldo(CPn)
            CPn = "-sum((pagos-iva-gcias-ibrutos-sijp)/me) from " & MNube & "CPagos where imputac='" & TextoSql(CuentaPago) & "' and fecha_pago" & S1 & "#" & AFechaServer(F1) & "#"
            MiSaldo(CPn)
            CPn = "sum((pagos-iva-gcias-ibrutos-sijp)/me) from " & MNube & "VCobros where imputac='" & TextoSql(CuentaPago) & "' and fecha_pago" & S1 & "#" & AFechaServer(F1) & "#"
            MiSaldo(CPn)
        Else
            CPn = "sum(iif(zona=2,-ingreso,ingreso)) from " & MNube & "FIngegr where imputacion='" & TextoSql(CuentaPago) & "' and dia" & S1 & "#" & AFechaServer(F1) & "#"
            MiSaldo(CPn)
            CPn = "-sum(ingreso) from " & MNube & "CValore where banco='" & TextoSql(CuentaPago) & "' and baja" & S1 & "#" & AFechaServer(F1) & "#"
            MiSaldo(CPn)
            CPn = "-sum(pagos-iva-gcias-ibrutos-sijp) from " & MNube & "CPagos where imputac='" & TextoSql(CuentaPago) & "' and fecha_pago" & S1 & "#" & AFechaServer(F1) & "#"
            MiSaldo(CPn)
            CPn = "sum(pagos-iva-gcias-ibrutos-sijp) from " & MNube & "VCobros where imputac='" & TextoSql(CuentaPago) & "' and fecha_pago" & S1 & "#" & AFechaServer(F1) & "#"
            MiSaldo(CPn)
        End If
    End Sub

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a quoted SQL literal. For example,
    ''' a'b becomes a''b.
    ''' </summary>
    Private Function TextoSql(ByVal Valor As String) As String
        Return Replace(Valor, "'", "''")
    End Function

    ''' <summary>
    ''' Cadena must be the rest of a SELECT whose first column is a single aggregate. A null sum, as
    ''' happens when no rows match, adds 0. SaldoInicial is never reset here, and it is rounded to
    ''' two decimals after each addition.
    ''' </summary>
    Private Sub MiSaldo(ByRef Cadena As String)
        Dim BD As DAO.Database = ConectarBD(MiRuta)
        Dim R As DAO.Recordset = BD.OpenRecordset("Select " & Cadena, DAO.RecordsetTypeEnum.dbOpenSnapshot)
        SaldoInicial = Math.Round(SaldoInicial + IIf(IsDBNull(R.Fields(0).Value), 0, R.Fields(0).Value), 2)
        R.Close()
        BD.Close()
    End Sub

    Private Sub DiferenciaConciliación() ' Calcula diferencia entre 2 saldos a la fecha e indica si cambia el estado de la conciliación
        Dim BD As DAO.Database = ConectarBD(MiRuta)
        Dim R As DAO.Recordset = BD.OpenRecordset("Select sum(debe), sum(haber) from " & MNube & "FPendientes where banco='" & TextoSql(CuentaPago) & "' and month(dia)=" & Controlm & " and year(dia)=" & Controla, DAO.RecordsetTypeEnum.dbOpenSnapshot)

        ' The difference is the negative of: statement balance minus bank balance plus the pending
        ' debits and credits for the month. For example, a statement of 1000, a bank balance of
        ' 900 and pendings of 50 and 50 give -200.
        LbConDferencia.Text = Format(-(CDbl(LbConSaldoExt.Text) - CDbl(LbConSaldoBanco.Text) + IIf(IsDBNull(R.Fields(0).Value), 0, R.Fields(0).Value) + IIf(IsDBNull(R.Fields(1).Value), 0, R.Fields(1).Value)), "Fixed")
        R.Close()
        BD.Close()
        If CDbl(LbConDferencia.Text) = 0 Then
            LbConDferencia.ForeColor = System.Drawing.ColorTranslator.FromOle(&H8000&) ' Al estar conciliado cambia a verde
        Else
            ' Any difference other than zero is shown in the dark red OLE colour.
            LbConDferencia.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0&)
        End If
    End Sub

    Private Sub AjustaSaldoExtracto()
        Dim BD As DAO.Database = ConectarBD(MiRuta)

        Dim R As DAO.Recordset = BD.OpenRecordset("Select sum(debe), sum(haber) from " & MNube & "Fextractos where banco='" & TextoSql(CuentaPago) & "' and month(fecha)=" & Controlm & " and year(fecha)=" & Controla, DAO.RecordsetTypeEnum.dbOpenSnapshot)
        ' The statement's end balance is credits minus debits for the control month. Null sums
        ' count as 0.
        LbExtSaldoExtFin.Text = Format(Nulo(R.Fields(1).Value, 0) - Nulo(R.Fields(0).Value, 0), "Fixed")
        R.Close()
        LbConSaldoExt.Text = LbExtSaldoExtFin.Text

        ' Looks up the opening-balance row of the statement, which is the row dated Controldi for
        ' this account.
        R = BD.OpenRecordset("Select * from " & MNube & "Fextractos where fecha=#" & AFechaServer(Controldi) & "# and banco='" & TextoSql(CuentaPago) & "'", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbConsistent)
        If R.EOF Then
            ' When no such row exists, an empty opening row is created so that later updates have
            ' a row to change. Avisar is set to 1 to mark that the opening balance is still zero.
            BD.Execute("Insert into " & MNube & "Fextractos (Banco, Detalle, Haber, Fecha) values ('" & TextoSql(CuentaPago) & "', 'Saldo inicial', 0, #" & AFechaServer(Controldi) & "#)")
            Avisar = 1
            TxExtSaldoExtIni.Text = Format(0, "Fixed")
        Else
            ' A row whose debe and haber are both null or zero is treated like a missing one.
            If IIf(IsDBNull(R.Fields("debe").Value), 0, R.Fields("debe").Value) = 0 And IIf(IsDBNull(R.Fields("haber").Value), 0, R.Fields("haber").Value) = 0 Then
                Avisar = 1
                TxExtSaldoExtIni.Text = Format(0, "Fixed")
            Else
                If IIf(IsDBNull(R.Fields("debe").Value), 0, R.Fields("debe").Value) = 0 Then
                    ' A credit shows as a positive opening balance and a debit as a negative one.
                    ' This is the same sign rule the Leave handler uses when it saves the value.
                    TxExtSaldoExtIni.Text = Format(R.Fields("haber").Value, "Fixed")
                Else
                    TxExtSaldoExtIni.Text = Format(-R.Fields("debe").Value, "Fixed")
                End If
                Avisar = 0
            End If
        End If

        R.Close()
        BD.Close()
    End Sub

    Private Sub TextSaldoBancoInicial_Enter(ByVal Sender As Object, ByVal e As System.EventArgs) Handles TxExtSaldoExtIni.Enter
        Call Resaltar(TxExtSaldoExtIni)
    End Sub

    Private Sub TextSaldoBancoInicial_Leave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles TxExtSaldoExtIni.Leave
        ' The typed text is normalised through Convierte before it is compared or stored.
        Sender.text = Convierte(TxExtSaldoExtIni.Text, 1)
        Dim BD As DAO.Database = ConectarBD(MiRuta)

        ' Positive values are saved in haber and the debe column is cleared. Zero and negative
        ' values are saved in debe as a positive amount and haber is cleared. Only one column of
        ' the opening row is ever filled.
        If TxExtSaldoExtIni.Text > 0 Then
            BD.Execute("Update " & MNube & "fextractos set haber=" & Invierte(TxExtSaldoExtIni.Text) & ", debe=Null where banco='" & TextoSql(CuentaPago) & "' and fecha=#" & AFechaServer(Controldi) & "#")
        Else
            BD.Execute("Update " & MNube & "fextractos set debe=-" & Invierte(TxExtSaldoExtIni.Text) & ", haber=null where banco='" & TextoSql(CuentaPago) & "' and fecha=#" & AFechaServer(Controldi) & "#")
        End If
        BD.Close()
        ' Re-reads the totals so the labels and the opening field show what was actually stored.
        AjustaSaldoExtracto()
    End Sub

    Private Sub Tlb_ButtonClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles _Tlb_Filtro.Click, _Tlb_Info.ButtonClick, _Tlb_Busqueda.ButtonClick, _Tlb_Impresion.ButtonClick, _Tlb_Link.Click
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        'Saco el foco siempre del grupo de comandos
        Dim Tb As System.Windows.Forms.ToolStripItem = Sender
        ' Focus moves to the grid on the active tab, so the toolbar never keeps the focus.
        If SSMovimfondos.SelectedIndex = 0 Then
            DGVResC.Focus()
        ElseIf SSMovimfondos.SelectedIndex = 1 Then
            DGVExt.Focus()
        Else
            DGVConc.Focus()
        End If

        'Disparo el evento correspondiente a cada botón
        Select Case Tb.Owner.Items.IndexOf(Tb)
            Case 0 ' Boton Info
                _Tlb_Info0.PerformClick()
            Case 2 ' Boton Filtro
                If SSMovimfondos.SelectedIndex = 0 Then
                    ' Each tab keeps its own search and filter state. When FiltradoN reports a
                    ' change, the data is reloaded and the cursor goes to the first row in the
                    ' filter column.
                    If FiltradoN(DGVResC, StB.Items(0), 1, MiBusca, MiFiltroN) Then
                        Call GetData()
                        If Not IsNothing(DGVResC.CurrentRow) Then DGVResC.CurrentCell = DGVResC.Item(CInt(ColFiltro), 0)
                    End If
                ElseIf SSMovimfondos.SelectedIndex = 1 Then
                    If FiltradoN(DGVExt, StB.Items(0), 1, MiBusca1, MiFiltroN1) Then
                        Call GetData()
                        If Not IsNothing(DGVExt.CurrentRow) Then DGVExt.CurrentCell = DGVExt.Item(CInt(ColFiltro), 0)
                    End If
                Else
                    If FiltradoN(DGVConc, StB.Items(0), 1, MiBusca2, MiFiltroN2) Then
                        Call GetData()
                        If Not IsNothing(DGVConc.CurrentRow) Then DGVConc.CurrentCell = DGVConc.Item(CInt(ColFiltro), 0)
                    End If
                End If
            Case 3 ' Boton Busqueda
                ' A Tag of "Repite" makes the search button run the previous query again instead
                ' of opening a new search.
                If _Tlb_Busqueda.Tag = "Repite" Then
                    'Repite la Última Consulta
                    _Tlb_Busqueda1.PerformClick()
                Else
                    _Tlb_Busqueda0.PerformClick()
                End If
            Case 5 ' Boton Impresion
                _Tlb_Impresion0.PerformClick()
            Case 9 ' Boton link web bancos
                If VerificoPermiso("FondosConfigura", "C", "T", ToolTip1, _Tlb_Link, "") Then
                    Dim BD As DAO.Database = ConectarBD(MiRuta)
                    Dim R As DAO.Recordset = BD.OpenRecordset("Select * from " & MNube & "Fimppag where codigo='" & TextoSql(CuentaPago) & "'")
                    ' An account with no web connection profile only gets an explanatory message.
                    If R.Fields("CnWeb").Value.ToString = "" Then
                        R.Close()
                        BD.Close()
                        MsgBox("No ha definido un perfil de conexión a una web para esta cuenta." & vbNewLine & vbNewLine & "Puede hacerlo a través del menú Fondos, Configuración, Cuentas de fondos.", MsgBoxStyle.Information)
                    Else
                        Dim CnWeb As String = R.Fields("CnWeb").Value
                        Dim cad As String = R.Fields("Clave1").Value.ToString
                        ' Each of the three stored credential fields is passed through
                        ' Encriptacion with the same key before being handed to LinkBancos.
                        Dim c1 As String = Encriptacion(cad, "SISTEMAS INFORMACION")
                        cad = R.Fields("Clave2").Value.ToString
                        Dim c2 As String = Encriptacion(cad, "SISTEMAS INFORMACION")
                        cad = R.Fields("Clave3").Value.ToString
                        Dim c3 As String = Encriptacion(cad, "SISTEMAS INFORMACION")
                        LinkBancos(CnWeb, c1, c2, c3)
                        R.Close()
                        BD.Close()
                    End If
                End If
        End Select
    End Sub

End Class
