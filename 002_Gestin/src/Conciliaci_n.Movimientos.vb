Partial Class Conciliación
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the tab chosen in SSMovimfondos (index 0, 1 or 2) only when that tab's condition
    ''' string differs from the one saved after its last build. Otherwise it restores MiSql from the
    ''' saved copy. In either case it then refreshes the status bar, control states and focus for
    ''' that tab's grid.
    ''' </summary>
    Public Sub SSMovimfondos_SelectedIndexChanged(Sender As Object, e As EventArgs) Handles SSMovimfondos.SelectedIndexChanged
        Cursor.Current = Cursors.WaitCursor
        ' CuentaPago is the first two characters of the selected account text. Every query below
        ' matches it against imputacion, banco or imputac, so an account text such as "12 ..."
        ' selects rows with code "12".
        CuentaPago = Microsoft.VisualBasic.Left(DbCuentas.Text, 2)
        ' Takes the first 33 characters of the account text with trailing spaces removed, and
        ' copies the result to two more labels.
        Lbcuenta.Text = RTrim(Microsoft.VisualBasic.Left(DbCuentas.Text, 33))
        Lbcuenta1.Text = Lbcuenta.Text
        Lbcuenta3.Text = Lbcuenta.Text
        ' Repaints the labels before the database work starts.
        Me.Refresh()
        Dim MiDb As DAO.Database
        Dim MiRs As DAO.Recordset
        ' Holds the progress value passed to Barra at each stage. On tab 0 it rises from 0 to 100.
        Dim MiBarra As Byte
        Select Case SSMovimfondos.SelectedIndex
            Case 0
                ' The key joins the account text, three checkbox states, and either "True"
                ' (ChTodos checked) or Controlt. With ChTodos checked, a change of Controlt alone
                ' leaves the key unchanged, so no rebuild happens.
                If UltimasCondiciones0 <> DbCuentas.Text + CStr(ChDiferidos.Checked) + CStr(ChAgrupado.Checked) + CStr(ChMonedaE.Checked) + Iif(ChTodos.Checked, ChTodos.Checked.ToString, Controlt) Then
                    MiBarra = 0 : Barra(MiBarra)
                    MiDb = ConectarBD(MiRuta)
                    ' The drop error is ignored so a first run, when the table does not exist yet,
                    ' still goes on. CrearTabla then recreates it, so each rebuild starts from an
                    ' empty table.
                    Try : MiDb.Execute("Drop table " + UID + "Bco") : Catch : End Try
                    CrearTabla(MiDb, UID + "Bco")
                    ' TipoCta is the single character at position 105 of the account text. "7" or
                    ' "8" takes the branch that reads only FIngegr.
                    TipoCta = Mid(DbCuentas.Text, 105, 1)
                    MiBarra = 5 : Barra(MiBarra)
                    If TipoCta = "7" Or TipoCta = "8" Then
                        ChDiferidos.CheckState = 0
                        ' With ChTodos unchecked, only rows in month Controlm of year Controla are
                        ' loaded; checked, all dates are loaded. Zona 4 fills debe and zona 2
                        ' fills haber.
                        If ChTodos.CheckState = 0 Then
                            MiDb.Execute("Insert into [" + UID + "Bco] Select dia as fecha, modulo, valor, detalle, '' as vto, '' as saldo, iif(zona=4,ingreso,Null) as debe, iif(zona=2,ingreso,Null) as haber From " + MNube + "FIngegr where month(dia)=" + CStr(Controlm) + " and year(dia)=" + CStr(Controla) + " and imputacion='" + CuentaPago + "'")
                        Else
                            MiDb.Execute("Insert into [" + UID + "Bco] Select dia as fecha, modulo, valor, detalle, '' as vto, '' as saldo, iif(zona=4,ingreso,Null) as debe, iif(zona=2,ingreso,Null) as haber From " + MNube + "FIngegr where imputacion='" + CuentaPago + "'")
                        End If
                        MiBarra = 30 : Barra(MiBarra)
                        ' subdiario becomes year*100+month as a number, e.g. month 7 gives the
                        ' year digits followed by "07". The ascending sort at 91 relies on this
                        ' column.
                        MiDb.Execute("Update " + UID + "Bco set subdiario=val(cstr(year(fecha))+right('00'+cstr(month(fecha)),2))")
                        MiBarra = 45 : Barra(MiBarra)
                        If ChAgrupado.Checked Then Agrupa()
                        MiBarra = 65 : Barra(MiBarra)
                        ' The second argument is True only when ChTodos is unchecked. No
                        ' opening-balance row is inserted in this branch, and the balance column
                        ' is hidden.
                        ArmaSaldos("Bco", Iif(ChTodos.CheckState = 0, True, False), SaldoInicial)
                        MiBarra = 80 : Barra(MiBarra)
                        DGVResC.Columns("DGVCSaldo").Visible = False
                        Lb1_2.Visible = False
                    Else
                        ' SaldoInicial starts at zero. When ChTodos is checked it is not computed
                        ' and no "Saldo inicial" row is written.
                        SaldoInicial = 0
                        If ChTodos.CheckState = 0 Then
                            ' Tab 0 asks CalculaSaldo for "<" Controldi, while tab 2 uses "<="
                            ' Controld. Both write to the same SaldoInicial.
                            CalculaSaldo("<", Controldi)
                            MiBarra = 10 : Barra(MiBarra)
                            If ChDiferidos.Checked Then
                                ' Deferred adjustments are applied as three signed sums over
                                ' CValore. The first subtracts values dated on or before Controld
                                ' that fall due after it. The second adds those dated in the
                                ' period that fall due after Controld. The third subtracts those
                                ' falling due in the period but dated before Controldi.
                                MiSaldo("-sum(ingreso) from " + MNube + "CValore where banco='" + CuentaPago + "' And dia<=#" + AFechaServer(Controld) + "# and baja>#" + AFechaServer(Controld) + "#")
                                MiSaldo("sum(ingreso) from " + MNube + "CValore where banco='" + CuentaPago + "' And month(dia)=" + CStr(Controlm) + " And year(dia)=" + CStr(Controla) + " And baja>#" + AFechaServer(Controld) + "#")
                                MiSaldo("-sum(ingreso) from " + MNube + "CValore where banco='" + CuentaPago + "' And month(baja)=" + CStr(Controlm) + " And year(baja)=" + CStr(Controla) + " And dia<#" + AFechaServer(Controldi) + "#")
                            End If
                            MiBarra = 25 : Barra(MiBarra)
                            ' Writes the opening row, with detalle "Saldo inicial" and only saldo
                            ' filled, ahead of any movement rows.
                            MiRs = MiDb.OpenRecordset(UID + "Bco", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
                            MiRs.AddNew()
                            MiRs.Fields("detalle").Value = "Saldo inicial"
                            MiRs.Fields("saldo").Value = SaldoInicial
                            MiRs.Update()
                            MiRs.Close()
                        End If
                        ' With deferred values shown, CValore rows are dated by dia and keep baja
                        ' as vto. Otherwise they are dated by baja and have no vto. Both cases
                        ' prefix the detail with "(d) " and post the amount to haber.
                        If ChDiferidos.Checked Then
                            If ChTodos.CheckState = 0 Then
                                MiDb.Execute("Insert into [" + UID + "Bco] Select dia as fecha, baja as vto, modulo, valor, '(d) '+" + MNube + "cvalore.detalle as detalle, ingreso as haber from " + MNube + "CValore where month(dia)=" + CStr(Controlm) + " and year(dia)=" + CStr(Controla) + "and banco='" + CuentaPago + "'")
                            Else
                                MiDb.Execute("Insert into [" + UID + "Bco] Select dia as fecha, baja as vto, modulo, valor, '(d) '+" + MNube + "cvalore.detalle as detalle, ingreso as haber from " + MNube + "CValore where banco='" + CuentaPago + "'")
                            End If
                        Else
                            If ChTodos.CheckState = 0 Then
                                MiDb.Execute("Insert into [" + UID + "Bco] Select baja as fecha, modulo, valor, ('(d) '+ " + MNube + "cvalore.detalle) as detalle, ingreso as haber from " + MNube + "CValore where month(baja)=" + CStr(Controlm) + " and year(baja)=" + CStr(Controla) + " and banco='" + CuentaPago + "'")
                            Else
                                MiDb.Execute("Insert into [" + UID + "Bco] Select baja as fecha, modulo, valor, ('(d) '+ " + MNube + "cvalore.detalle) as detalle, ingreso as haber from " + MNube + "CValore where banco='" + CuentaPago + "'")
                            End If
                        End If
                        MiBarra = 40 : Barra(MiBarra)
                        ' Movimientos appends the FIngegr, payment and collection rows for the
                        ' same account and period choice.
                        Movimientos(MiDb)
                        MiBarra = 55 : Barra(MiBarra)
                        ' In this branch Agrupa runs before subdiario is filled at 76, the reverse
                        ' of the order at 32–34.
                        If ChAgrupado.Checked Then Agrupa()
                        MiBarra = 75 : Barra(MiBarra)
                        MiDb.Execute("Update " + UID + "Bco set subdiario=val(cstr(year(fecha))+right('00'+cstr(month(fecha)),2))")
                        ArmaSaldos("Bco", Iif(ChTodos.CheckState = 0, True, False), SaldoInicial)
                        MiBarra = 80 : Barra(MiBarra)
                        Lb1_2.Text = Format(SaldoInicial, "Fixed")
                        ' Shows red whenever the opening balance is zero or negative, since only
                        ' values above 0 get the normal colour.
                        If SaldoInicial > 0 Then Lb1_2.ForeColor = SystemColors.WindowText Else Lb1_2.ForeColor = Color.Red
                        DGVResC.Columns("DGVCSaldo").Visible = True
                        DGVResC.Columns("DGVCVto").Visible = False
                        Lb1_2.Visible = True
                    End If
                    If ChDiferidos.Checked Then DGVResC.Columns("DGVCVto").Visible = True
                    ' The filter text is appended after "where 1=1 ", so an empty
                    ' MiFiltroN.Resultado totals every row. Nulo turns the null sums of an empty
                    ' selection into 0.
                    MiRs = MiDb.OpenRecordset("Select sum(debe), sum(haber) from " + UID + "Bco where 1=1 " + MiFiltroN.Resultado)
                    Lb1_0.Text = Nulo(MiRs.Fields(0).Value, 0)
                    Lb1_1.Text = Nulo(MiRs.Fields(1).Value, 0)
                    MiRs.Close()
                    MiDb.Close()
                    DGVResC.Sort(DGVResC.Columns("DGVResCSubdiario"), System.ComponentModel.ListSortDirection.Ascending)
                    GetData()
                    ' Passes the detail column index and a marker text built from Controlt, framed
                    ' by underscores.
                    Ubicarse(DGVResC.Columns("DGVResCDetalle").Index, -1, True, DGVResC, "______________ " + Controlt + " ______________", 0, "", 0, "", 0, "")
                    MiBarra = 100 : Barra(MiBarra)
                    UltimasCondiciones0 = DbCuentas.Text + CStr(ChDiferidos.Checked) + CStr(ChAgrupado.Checked) + CStr(ChMonedaE.Checked) + Iif(ChTodos.Checked, ChTodos.Checked.ToString, Controlt)
                    UltimoSql0 = MiSql
                Else
                    MiSql = UltimoSql0
                End If
                StB.Items(0).Text = MiFiltroN.TextoFiltro
                ' The sort text gets " (descendente)" appended whenever the order is not
                ' ascending.
                StB.Items(1).Text = "Orden: " + DGVResC.SortedColumn.HeaderText & Iif(DGVResC.SortOrder = SortOrder.Ascending, "", " (descendente)")
                StB.Items(2).Text = "Total: " + CStr(DGVResC.RowCount) + " registros"
                HabilitaControles()
                DGVResC.Focus()
            Case 1
                ' The key is only the account text plus Controlt, so checkbox changes do not
                ' rebuild this tab.
                If UltimasCondiciones1 <> DbCuentas.Text + Controlt Then
                    ' Cierre decides whether statement rows can be added or deleted.
                    DGVExt.AllowUserToDeleteRows = Cierre
                    DGVExt.AllowUserToAddRows = Cierre
                    LbSaldoBancoInicial.Text = "Saldo según extracto bancario al " + Controldi + ":"
                    LbSaldoBancoFinal.Text = "Saldo según extracto bancario al " + Controld + ":"
                    AjustaSaldoExtracto()
                    GetData()
                    UltimasCondiciones1 = DbCuentas.Text + Controlt
                    UltimoSql1 = MiSql
                Else
                    MiSql = UltimoSql1
                End If
                StB.Items(0).Text = MiFiltroN1.TextoFiltro
                StB.Items(1).Text = "Orden: " + DGVExt.SortedColumn.HeaderText & Iif(DGVExt.SortOrder = SortOrder.Ascending, "", " (descendente)")
                ' Subtracts the blank new-row line shown when adding is allowed, e.g. 10 grid rows
                ' are reported as 9.
                StB.Items(2).Text = "Total: " + CStr(DGVExt.RowCount - Iif(DGVExt.AllowUserToAddRows, 1, 0)) + " registros"
                HabilitaControles()
                DGVExt.Focus()
            Case 2
                ' Including LbConSaldoExt.Text forces a recompute whenever the statement balance
                ' label changes.
                If UltimasCondiciones2 <> DbCuentas.Text + Controlt + LbConSaldoExt.Text Then
                    AjustaSaldoExtracto()
                    ' Recomputes the shared SaldoInicial up to and including Controld and shows it
                    ' as the book balance.
                    SaldoInicial = 0
                    CalculaSaldo("<=", Controld)
                    LbConSaldoBanco.Text = Format(SaldoInicial, "Fixed")
                    Label14.Text = "Saldo según extracto bancario al " + Controld + ":"
                    Label13.Text = "Saldo según libro banco al " + Controld + ":"
                    DiferenciaConciliación()
                    Conciliar.Enabled = Cierre
                    TxDif.Visible = False
                    LbDif.Visible = False
                    TxDifT.Visible = False
                    LbDifT.Visible = False
                    GetData()
                    DGVConc.AllowUserToDeleteRows = Cierre
                    ' Warns only when Avisar is 1, the final statement balance text is not 0, and
                    ' this tab is still selected. Setting Avisar to 0 afterwards limits the
                    ' message to one showing until Avisar is set again.
                    If Avisar = 1 And LbExtSaldoExtFin.Text <> 0 And SSMovimfondos.SelectedIndex = 2 Then
                        MsgBox("IMPORTANTE:" + Chr(13) + "Para completar esta conciliación recuerde ingresar en la pestaña 'Extracto' el saldo según extracto bancario al " + Controldi + ".", MsgBoxStyle.Exclamation)
                    End If
                    Avisar = 0
                    Conciliación_Resize(SSMovimfondos, New System.EventArgs)
                    UltimasCondiciones2 = DbCuentas.Text + Controlt + LbConSaldoExt.Text
                    UltimoSql2 = MiSql
                Else
                    MiSql = UltimoSql2
                End If
                StB.Items(0).Text = MiFiltroN2.TextoFiltro
                StB.Items(1).Text = "Orden: " + DGVConc.SortedColumn.HeaderText & Iif(DGVConc.SortOrder = SortOrder.Ascending, "", " (descendente)")
                StB.Items(2).Text = "Total: " + CStr(DGVConc.RowCount) + " registros"
                HabilitaControles()
                DGVConc.Focus()
        End Select
        Conciliación_Resize(SSMovimfondos, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Appends four groups of rows to the UID+"Bco" table. FIngegr zona 2 goes to haber and zona 4
    ''' to debe. CPagos adds "OP" rows and VCobros adds "OC" rows, both grouped by fecha_pago,
    ''' num_op, cheque and cuit. When ChTodos is checked the Iif yields "" and no month/year filter
    ''' is added.
    ''' </summary>
    Private Sub Movimientos(MiDb As DAO.Database)
        ' Both conditions must hold. Amounts are then divided by TCME for FIngegr rows and by the
        ' me column for payments and collections.
        If ChMonedaE.Checked And ChMonedaE.Enabled Then
            MiDb.Execute("Insert into [" + UID + "Bco] Select dia as fecha, modulo, valor, detalle, ingreso/TCME as haber from " + MNube + "FIngegr where zona=2 " & Iif(ChTodos.CheckState = 0, " and month(dia)=" + CStr(Controlm) + " and year(dia)=" + CStr(Controla), "") & " and imputacion='" & CuentaPago & "'")
            MiDb.Execute("Insert into [" + UID + "Bco] Select dia as fecha, modulo, valor, detalle, ingreso/TCME as debe from " + MNube + "FIngegr where zona=4 " & Iif(ChTodos.CheckState = 0, " and month(dia)=" + CStr(Controlm) + " and year(dia)=" + CStr(Controla), "") & " and imputacion='" & CuentaPago & "'")

            ' Net is pagos-iva-gcias-ibrutos-sijp. A negative group sum goes negated to debe (sum
            ' -50 gives debe 50), otherwise to haber. num_op 7 becomes "OP   7". The detail is the
            ' supplier name, or the "varios" text when the group spans more than one supplier.
            MiDb.Execute("Insert into [" + UID + "Bco] Select fecha_pago as fecha, 'OP'+right('    '+str(num_op),4) as modulo, cheque as valor, iif(min(proveedor)<>max(proveedor),'Pagos varios (ver detalle en Info)', min(proveedor)) as detalle, iif(sum(pagos-iva-gcias-ibrutos-sijp)<0,-sum((pagos-iva-gcias-ibrutos-sijp)/me),'') as debe, iif(sum(pagos-iva-gcias-ibrutos-sijp)<0,'',sum((pagos-iva-gcias-ibrutos-sijp)/me)) as haber, cuit from " + MNube + "CPagos where " & Iif(ChTodos.CheckState = 0, "month(fecha_pago)=" + CStr(Controlm) + " and year(fecha_pago)=" + CStr(Controla) + "and", "") & " imputac='" & CuentaPago & "' group by fecha_pago, num_op, cheque, cuit")
            ' Collections mirror payments: a negative net sum goes negated to haber and a positive
            ' one to debe.
            MiDb.Execute("Insert into [" + UID + "Bco] Select fecha_pago as fecha, 'OC'+right('    '+str(num_op),4) as modulo, cheque as valor, iif(min(proveedor)<>max(proveedor),'Cobranzas varias (ver detalle en Info)', min(proveedor)) as detalle, iif(sum(pagos-iva-gcias-ibrutos-sijp)<0,-sum((pagos-iva-gcias-ibrutos-sijp)/me),'') as haber, iif(sum(pagos-iva-gcias-ibrutos-sijp)<0,'',sum((pagos-iva-gcias-ibrutos-sijp)/me)) as debe, cuit from " + MNube + "VCobros where " & Iif(ChTodos.CheckState = 0, "month(fecha_pago)=" + CStr(Controlm) + " and year(fecha_pago)=" + CStr(Controla) + " and", "") & " imputac='" & CuentaPago & "' group by fecha_pago, num_op, cheque, cuit")
        Else
            ' Same four inserts as above, keeping the amounts as stored, with no division.
            MiDb.Execute("Insert into [" + UID + "Bco] Select dia as fecha, modulo, valor, detalle, ingreso as haber from " + MNube + "FIngegr where zona=2 " & Iif(ChTodos.CheckState = 0, " and month(dia)=" + CStr(Controlm) + " and year(dia)=" + CStr(Controla), "") & " and imputacion='" & CuentaPago & "'")
            MiDb.Execute("Insert into [" + UID + "Bco] Select dia as fecha, modulo, valor, detalle, ingreso as debe from " + MNube + "FIngegr where zona=4 " & Iif(ChTodos.CheckState = 0, " and month(dia)=" + CStr(Controlm) + " and year(dia)=" + CStr(Controla), "") & " and imputacion='" & CuentaPago & "'")

            MiDb.Execute("Insert into [" + UID + "Bco] Select fecha_pago as fecha, 'OP'+right('    '+str(num_op),4) as modulo, cheque as valor, iif(min(proveedor)<>max(proveedor),'Pagos varios (ver detalle en Info)', min(proveedor)) as detalle, iif(sum(pagos-iva-gcias-ibrutos-sijp)<0,-sum(pagos-iva-gcias-ibrutos-sijp),'') as debe, iif(sum(pagos-iva-gcias-ibrutos-sijp)<0,'',sum(pagos-iva-gcias-ibrutos-sijp)) as haber, cuit from " + MNube + "CPagos where " & Iif(ChTodos.CheckState = 0, "month(fecha_pago)=" + CStr(Controlm) + " and year(fecha_pago)=" + CStr(Controla) + "and", "") & " imputac='" & CuentaPago & "' group by fecha_pago, num_op, cheque, cuit")
            MiDb.Execute("Insert into [" + UID + "Bco] Select fecha_pago as fecha, 'OC'+right('    '+str(num_op),4) as modulo, cheque as valor, iif(min(proveedor)<>max(proveedor),'Cobranzas varias (ver detalle en Info)', min(proveedor)) as detalle, iif(sum(pagos-iva-gcias-ibrutos-sijp)<0,-sum(pagos-iva-gcias-ibrutos-sijp),'') as haber, iif(sum(pagos-iva-gcias-ibrutos-sijp)<0,'',sum(pagos-iva-gcias-ibrutos-sijp)) as debe, cuit from " + MNube + "VCobros where " & Iif(ChTodos.CheckState = 0, "month(fecha_pago)=" + CStr(Controlm) + " and year(fecha_pago)=" + CStr(Controla) + " and", "") & " imputac='" & CuentaPago & "' group by fecha_pago, num_op, cheque, cuit")
        End If
    End Sub
End Class
