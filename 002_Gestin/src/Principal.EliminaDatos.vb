' Purges accounting and trade records older than a chosen cut-off month from the company database,
' after an authorization key check and a file backup. All the work runs in one DAO transaction.
' First it records each account's balance up to the cut-off in Saldo. Then it deletes dated
' movements, along with purchases, sales, advances and adjustments that are fully paid before that
' month. Stock and sale-detail lines of the purged documents are folded into one summary row per
' product code. Finally it recomputes the balances and posts each difference as an entry dated the
' day before the cut-off, then commits and runs repair-and-compact; TextoSql quotes every text
' value spliced into the SQL.
Imports System.IO
Imports System.Math

Imports System.Data.Odbc
Imports System.Reflection.Missing
Imports System.Xml.Serialization.XmlSerializer

Imports AFIPWSClient
Imports System.ServiceModel
Imports QRCoder
Imports XceedZip = ICSharpCode.SharpZipLib
Imports Microsoft.Reporting.WinForms
Imports System.Xml.Serialization
Imports System.Drawing.Imaging

Partial Friend Class Principal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The permission check comes first, and nothing else runs without it. Cancelling either input
    ''' box returns an empty string, which stops the process without a message.
    ''' </summary>
    Public Sub MeliminaDatos_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles MeliminaDatos.Click
        ' Permission is checked for module "Otros" with the codes "M" and "B"; the tooltip and
        ' this form are passed along so VerificoPermiso can report a refusal.
        If VerificoPermiso("Otros", "M", "B", ToolTip1, Me, "") Then
            ' Shared by all phases: nromes and n drive the progress bar, mimer holds one account's
            ' pre-purge balance, and acumulado totals the balance differences posted at the end.
            Dim nromes As Integer, mimer As Double, Valor As String, n As Integer, acumulado As Double, BEmpresa As DAO.Database
            Valor = InputBox("Ingrese la clave de autorización para continuar con el proceso de eliminación de datos históricos:", "Eliminar datos históricos")
            ' Three keys are accepted. The first is the integer part of a value built from today's
            ' OLE date, NroEmpresa, Calcula(NroEmpresa) and the two CUITs with dashes removed, so
            ' it changes each day. The second is a fixed literal. The third is MiContraAcceso,
            ' accepted only while CuitE is still the blank dash template.
            If Val(Valor) = Int(Today.ToOADate * (31 + Val(NroEmpresa)) / Calcula(NroEmpresa) / Val(Replace(CuitE, "-", "")) * Val(Replace(Cuit, "-", ""))) Or Valor = "CLAVE_MAESTRA" Or (Valor = MiContraAcceso And CuitE = "  -        - ") Then
                ' The default answer is the current month, two digits with a leading zero,
                ' followed by the year of the date 1460 days before today.
                Valor = InputBox("Este proceso ELIMINA DEFINITIVAMENTE los datos de su EC-Gestión que superan una determinada antigüedad." + vbCr + vbCr + "Ingrese la fecha de corte, en formato 'mm/aaaa':", "Eliminar datos históricos", Microsoft.VisualBasic.Right("0" & Month(Today), 2) & "/" & Year(Today.AddDays(-(365 * 4))))
                ' The process goes ahead only when a cut-off was entered and ControlUso(1) returns
                ' False.
                If Valor <> "" And Not ControlUso(1) Then
                    ToolTip1.Show("Eliminando datos innecesarios." + vbLf + "NO apague su PC ni detenga este proceso hasta que haya finalizado." + vbLf + "El sistema ha hecho una copia de seguridad de los datos históricos.", Label2, 12000)
                    Cursor.Current = Cursors.WaitCursor
                    ' The form stays disabled for the whole run so the user cannot start other
                    ' work while DoEvents lets the window repaint.
                    Me.Enabled = False
                    Dim tbc As DAO.Recordset, ttb As DAO.Recordset

                    ' Every failure up to the commit is routed to errores. On Error GoTo 0
                    ' after it turns the handler off, so later failures do not reach it.
                    On Error GoTo errores
                    ' The cut-off is the first day of the entered month, parsed under the current
                    ' culture. Text that cannot be parsed raises an error before the database is
                    ' opened.
                    Dim vta As Date = "01/" & Valor
                    ' The cut-off month as year then two-digit month: input "03/YYYY" gives
                    ' "YYYY03". It is compared with subdiario values and with payment months
                    ' formatted as yyyyMM.
                    Dim PAnoCpra = Year(CDate("01/" & Valor)) & Microsoft.VisualBasic.Right("00" & Month(CDate("01/" & Valor)), 2)

                    ' Hago un Backup 
                    File.Copy(MiRuta, MiRutaS & "\Reorganización al " & Replace(Today, "/", "-") & ".mdb", True)
                    ' The backup name replaces "/" in today's date with "-", and a second run on
                    ' the same day overwrites that day's copy.
                    Barra(0)

                    Barra(8)
                    BEmpresa = ConectarBD(MiRuta)
                    ' Every delete, update and insert below belongs to this transaction, so the
                    ' error path can undo all of them with Rollback.
                    BEmpresa.BeginTrans()
                    '------------------------------------------
                    tbc = BEmpresa.OpenRecordset("Select codigo, tipo from FImppag where tipo IN ('0','1','3','4') order by codigo", DAO.RecordsetTypeEnum.dbOpenForwardOnly)
                    Do While Not tbc.EOF
                        Saldo(Val(tbc.Fields(0).Value)) = 0
                        If tbc.Fields("tipo").Value = "3" Or tbc.Fields("tipo").Value = "4" Then
                            MiSaldo("sum(iif(zona=2,-ingreso,ingreso)) from " & MNube & "FIngegr where imputacion='" + TextoSql(tbc.Fields(0).Value) + "' and dia<#" & AFechaServer(vta) & "#", tbc.Fields(0).Value)
                            MiSaldo("-sum(ingreso) from " & MNube & "CValore where banco='" + TextoSql(tbc.Fields(0).Value) + "' and baja<#" & AFechaServer(vta) & "#", tbc.Fields(0).Value)
                            MiSaldo("-sum(pagos-iva-gcias-ibrutos-sijp) from " & MNube & "CPagos where imputac='" + TextoSql(tbc.Fields(0).Value) + "' and fecha_pago<#" & AFechaServer(vta) & "#", tbc.Fields(0).Value)
                            MiSaldo("sum(pagos-iva-gcias-ibrutos-sijp) from " & MNube & "VCobros where imputac='" + TextoSql(tbc.Fields(0).Value) + "' and fecha_pago<#" & AFechaServer(vta) & "#", tbc.Fields(0).Value)
                        ElseIf tbc.Fields("tipo").Value = "1" Then
                            MiSaldo("sum(iif(zona=2,ingreso,-ingreso)) from " & MNube & "FIngegr where dia<#" & AFechaServer(vta) & "#", tbc.Fields(0).Value)
                            MiSaldo("sum(ingreso) from " & MNube & "CValore where dia<#" & AFechaServer(vta) & "#", tbc.Fields(0).Value)
                            MiSaldo("sum(ingreso) from " & MNube & "CValore2 where dia<#" & AFechaServer(vta) & "#", tbc.Fields(0).Value)
                            MiSaldo("-sum(ingreso) from " & MNube & "VValore where dia<#" & AFechaServer(vta) & "#", tbc.Fields(0).Value)
                            MiSaldo("sum(ingreso) from " & MNube & "VValore where baja<#" & AFechaServer(vta) & "#", tbc.Fields(0).Value)
                            ' For type 1, payments imputed to accounts of type 5 or 6 are also
                            ' counted, through the join with FImppag.
                            MiSaldo("-sum(pagos-iva-gcias-ibrutos-sijp) from " & MNube & "CPagos, FImppag where imputac=codigo and (imputac='" + TextoSql(tbc.Fields(0).Value) + "' or tipo='5' or tipo='6') and fecha_pago<#" & AFechaServer(vta) & "#", tbc.Fields(0).Value)
                            MiSaldo("sum(pagos-iva-gcias-ibrutos-sijp) from " & MNube & "VCobros, FImppag where codigo=imputac and (imputac='" + TextoSql(tbc.Fields(0).Value) + "' or tipo='6') and fecha_pago<#" & AFechaServer(vta) & "#", tbc.Fields(0).Value)
                        Else
                            MiSaldo("-sum(iif(zona=2,ingreso,-ingreso)) from " & MNube & "FIngegr where imputacion='" + TextoSql(tbc.Fields(0).Value) + "' and dia<#" & AFechaServer(vta) & "#", tbc.Fields(0).Value)
                            MiSaldo("-sum(pagos-iva-gcias-ibrutos-sijp) from " & MNube & "CPagos where imputac='" + TextoSql(tbc.Fields(0).Value) + "' and fecha_pago<#" & AFechaServer(vta) & "#", tbc.Fields(0).Value)
                            MiSaldo("sum(pagos-iva-gcias-ibrutos-sijp) from " & MNube & "VCobros where imputac='" + TextoSql(tbc.Fields(0).Value) + "' and fecha_pago<#" & AFechaServer(vta) & "#", tbc.Fields(0).Value)
                        End If
                        tbc.MoveNext()
                    Loop
                    tbc.Close()
                    '-------------------------------------
                    BEmpresa.Execute("Delete from " & MNube & "FIngegr where dia<#" & AFechaServer(vta) & "#", DAO.RecordsetOptionEnum.dbSeeChanges)
                    BEmpresa.Execute("Delete from " & MNube & "VVentas where bruto=0 and subdiario<" & PAnoCpra, DAO.RecordsetOptionEnum.dbSeeChanges)
                    BEmpresa.Execute("Delete from " & MNube & "CValore where baja<#" & AFechaServer(vta) & "#", DAO.RecordsetOptionEnum.dbSeeChanges)
                    BEmpresa.Execute("Delete from " & MNube & "CValore2 where baja<#" & AFechaServer(vta) & "#", DAO.RecordsetOptionEnum.dbSeeChanges)
                    BEmpresa.Execute("Delete from " & MNube & "VValore where baja<#" & AFechaServer(vta) & "# and not isnull(baja)", DAO.RecordsetOptionEnum.dbSeeChanges)
                    BEmpresa.Execute("Delete from " & MNube & "FExtractos where fecha<#" & AFechaServer(vta) & "#", DAO.RecordsetOptionEnum.dbSeeChanges)
                    BEmpresa.Execute("Delete from " & MNube & "FPendientes where dia<#" & AFechaServer(vta) & "#", DAO.RecordsetOptionEnum.dbSeeChanges)
                    BEmpresa.Execute("Delete from " & MNube & "SNovedades where hasta<#" & AFechaServer(vta) & "#", DAO.RecordsetOptionEnum.dbSeeChanges)
                    ' Progress stays at 11 during the deletes, then moves from 11 to 80 over the
                    ' purchase loop.
                    Barra(11)
                    '-------------------------------------
                    ttb = BEmpresa.OpenRecordset("Select * from " & MNube & "CCompras where subdiario< " & PAnoCpra + " order by subdiario desc", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
                    ' Purchases before the cut-off month are read newest first. MoveLast then
                    ' MoveFirst fills RecordCount for the dynaset, which the progress formula
                    ' divides by.
                    If Not ttb.EOF Then
                        ttb.MoveLast(0)
                        ttb.MoveFirst()
                        nromes = ttb.RecordCount
                        Do While Not ttb.EOF
                            n += 1
                            ' Progress example: record 50 of 200 gives 11 + 50/200*69 = 28.25.
                            Barra(11 + n / nromes * 69)
                            ' Purchases with the placeholder CUIT are matched to one payment by
                            ' day, supplier name, document type (Null when absent), number and
                            ' rounded amount. The first field is aliased expr1000, so Fields(0) is
                            ' the payment amount in both branches.
                            If ttb.Fields("cuit").Value = "00-00000000-0" Then
                                tbc = BEmpresa.OpenRecordset("Select pagos as expr1000, imputac, fecha_pago, pagos-iva-gcias-ibrutos-sijp as T1 from " & MNube & "CPagos where dia=#" & AFechaServer(ttb.Fields("dia").Value) & "# and cuit='" + TextoSql(ttb.Fields("cuit").Value) + "' and proveedor='" + TextoSql(ttb.Fields("proveedor").Value) + "' and tipo_compr=" & IIf(IsDBNull(ttb.Fields("tipo_compr").Value), "Null", "'" & TextoSql(ttb.Fields("tipo_compr").Value) & "'") & " and numero='" + TextoSql(ttb.Fields("numero").Value) + "' and round(pagos,2)=" & Invierte(Math.Round(ttb.Fields("bruto").Value, 2)), DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
                            Else
                                ' For a named supplier, all payments for the document are summed,
                                ' so a purchase counts as settled only when its payments add up to
                                ' the gross amount.
                                tbc = BEmpresa.OpenRecordset("Select sum(pagos), sum(pagos-iva-gcias-ibrutos-sijp) as T1 from " & MNube & "CPagos where dia=#" & AFechaServer(ttb.Fields("dia").Value) & "# and cuit='" + TextoSql(ttb.Fields("cuit").Value) + "' and tipo_compr='" + TextoSql(ttb.Fields("tipo_compr").Value) + "' and numero='" + TextoSql(ttb.Fields("numero").Value) + "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                            End If
                            ' A sum over no payment is one Null row (Jet's aggregate), not EOF.
                            If Not tbc.EOF AndAlso Not IsDBNull(tbc.Fields(0).Value) Then
                                ' Both sides are rounded to two decimals before comparing: a gross
                                ' of 1210.004 matches payments summing to 1210.00.
                                If Math.Round(ttb.Fields("bruto").Value, 2) = Math.Round(tbc.Fields(0).Value, 2) Then
                                    If ttb.Fields("cuit").Value = "00-00000000-0" Then
                                        ' The placeholder purchase is purged only when the matched
                                        ' payment's month is before the cut-off month, for example
                                        ' 201912 < "YYYY03" for any later year.
                                        If Val(Format(tbc.Fields("fecha_pago").Value, "yyyyMM")) < PAnoCpra Then

                                            ' Only the one matched payment is deleted. This
                                            ' purchase's stock rows of tipo 1 are deleted outright
                                            ' rather than consolidated.
                                            tbc.Delete()
                                            tbc.MoveNext()
                                            BEmpresa.Execute("Delete from " & MNube + "SStock where tipo_compr='" & TextoSql(ttb.Fields("tipo_compr").Value) & "' and nrofact='" & TextoSql(ttb.Fields("numero").Value) & "' and tipo=1", DAO.RecordsetOptionEnum.dbSeeChanges)
                                            ttb.Delete()
                                        End If
                                    Else
                                        ' The payments are reopened ordered by fecha_pago so the
                                        ' test below looks at the first row, the earliest payment
                                        ' date.
                                        tbc = BEmpresa.OpenRecordset("Select fecha_pago, imputac, pagos, pagos-iva-gcias-ibrutos-sijp as T1 from " & MNube & "CPagos where dia=#" & AFechaServer(ttb.Fields("dia").Value) & "# and cuit='" + TextoSql(ttb.Fields("cuit").Value) + "' and tipo_compr='" + TextoSql(ttb.Fields("tipo_compr").Value) + "' and numero='" + TextoSql(ttb.Fields("numero").Value) + "' order by fecha_pago", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
                                        If Val(Format(tbc.Fields("fecha_pago").Value, "yyyyMM")) < PAnoCpra Then

                                            ' When the earliest payment falls before the cut-off
                                            ' month, every payment of the document is deleted
                                            ' together with the purchase itself.
                                            Do While Not tbc.EOF
                                                tbc.Delete()
                                                tbc.MoveNext()
                                            Loop
                                            BEmpresa.Execute("Update " & MNube + "SStock set tipo=9 where tipo_compr='" & TextoSql(ttb.Fields("tipo_compr").Value) & "' and nrofact='" & TextoSql(ttb.Fields("numero").Value) & "' and tipo=1")
                                            ttb.Delete()
                                        End If
                                        tbc.Close()
                                    End If
                                End If
                            End If

                            ' ttb.Delete does not move the cursor, so MoveNext is needed whether
                            ' or not the current row was deleted.
                            ttb.MoveNext()
                            Application.DoEvents()
                        Loop
                    End If
                    ttb.Close()
                    '------------------------------------------------------
                    BEmpresa.Execute("Insert into " & MNube & "SStock Select '00-00000000-0' as cuit, 'Elim-historic' as numero, #" & AFechaServer(vta.AddDays(-1)) & "# as fecha, 0 as importe, 0 as tipo, 'Eliminación datos históricos' as detalle, sum(iif(tipo_compr IN ('003','008','013','021','053','077','095','110','112','113','114','119','197','203','208'),-sstock.cantidad,sstock.cantidad)) as cantidad, codigo from " & MNube & "SStock where tipo=9 group by codigo")
                    BEmpresa.Execute("Delete from " & MNube + "SStock where tipo=9", DAO.RecordsetOptionEnum.dbSeeChanges)
                    ' Positive advances or adjustments paid before the cut-off are selected. The
                    ' 8-character prefix test means 'Ajuste' must be followed by two spaces.
                    ttb = BEmpresa.OpenRecordset("Select * from " & MNube & "CPagos where fecha_pago<#" & AFechaServer(vta) & "# and (left(numero,8)='Anticipo' or left(numero,8)='Ajuste  ') and pagos>0 order by fecha_pago desc", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
                    If Not ttb.EOF Then
                        Do While Not ttb.EOF
                            ' The offsetting rows are the negative payments with the same number.
                            ' For example, an advance of 1000 used by -600 and -400 sums to -1000,
                            ' negated to 1000, which matches.
                            tbc = BEmpresa.OpenRecordset("Select -sum(pagos) from " & MNube & "CPagos where numero='" + TextoSql(ttb.Fields("numero").Value) + "' and pagos<0", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                            If Not tbc.EOF AndAlso Not IsDBNull(tbc.Fields(0).Value) Then
                                If Math.Round(ttb.Fields("pagos").Value, 2) = Math.Round(tbc.Fields(0).Value, 2) Then
                                    tbc.Close()
                                    ' When the amounts balance, every row with that number,
                                    ' positive and negative, is reopened by date. All of them are
                                    ' deleted if the earliest falls before the cut-off month.
                                    tbc = BEmpresa.OpenRecordset("Select fecha_pago, imputac, pagos, pagos-iva-gcias-ibrutos-sijp as T1 from " & MNube & "CPagos where numero='" + TextoSql(ttb.Fields("numero").Value) + "' order by fecha_pago", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
                                    If Val(Format(tbc.Fields("fecha_pago").Value, "yyyyMM")) < PAnoCpra Then
                                        Do While Not tbc.EOF
                                            tbc.Delete()
                                            tbc.MoveNext()
                                        Loop
                                        ttb.Delete()
                                    End If
                                    tbc.Close()
                                End If
                            Else
                                tbc.Close()
                            End If
                            ttb.MoveNext()
                            Application.DoEvents()
                        Loop
                    End If
                    ttb.Close()
                    '-------------------------------------------
                    ttb = BEmpresa.OpenRecordset("Select * from " & MNube & "VVentas where subdiario< " & PAnoCpra + " order by subdiario desc", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
                    If Not ttb.EOF Then
                        ttb.MoveLast(0)
                        ttb.MoveFirst()
                        nromes = ttb.RecordCount
                        n = 0
                        Do While Not ttb.EOF
                            n += 1
                            ' Progress moves from 80 to 99 over the sales, for example record 10
                            ' of 40 gives 80 + 10/40*19 = 84.75.
                            Barra(80 + n / nromes * 19)
                            tbc = BEmpresa.OpenRecordset("Select sum(pagos) from " & MNube & "VCobros where dia=#" & AFechaServer(ttb.Fields("dia").Value) & "# and cuit='" + TextoSql(ttb.Fields("cuit").Value) + "' and tipo_compr='" + TextoSql(ttb.Fields("tipo_compr").Value) + "' and numero='" + TextoSql(ttb.Fields("numero").Value) + "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                            If Not tbc.EOF AndAlso Not IsDBNull(tbc.Fields(0).Value) Then
                                If Math.Round(ttb.Fields("bruto").Value, 2) = Math.Round(tbc.Fields(0).Value, 2) Then
                                    tbc.Close()
                                    tbc = BEmpresa.OpenRecordset("Select fecha_pago, imputac, pagos, pagos-iva-gcias-ibrutos-sijp as T1 from " & MNube & "VCobros where dia=#" & AFechaServer(ttb.Fields("dia").Value) & "# and cuit='" + TextoSql(ttb.Fields("cuit").Value) + "' and tipo_compr='" + TextoSql(ttb.Fields("tipo_compr").Value) + "' and numero='" + TextoSql(ttb.Fields("numero").Value) + "' order by fecha_pago", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
                                    If Val(Format(tbc.Fields("fecha_pago").Value, "yyyyMM")) < PAnoCpra Then

                                        Do While Not tbc.EOF
                                            tbc.Delete()
                                            tbc.MoveNext()
                                        Loop
                                        BEmpresa.Execute("Update " & MNube + "VDetall set numero=null where tipo_compr='" & TextoSql(ttb.Fields("tipo_compr").Value) & "' and numero='" & TextoSql(ttb.Fields("numero").Value) & "'")
                                        BEmpresa.Execute("Delete from " & MNube + "SStock where tipo_compr='" & TextoSql(ttb.Fields("tipo_compr").Value) & "' and nrofact='" & TextoSql(ttb.Fields("numero").Value) & "' and tipo=2", DAO.RecordsetOptionEnum.dbSeeChanges)
                                        ttb.Delete()
                                    End If
                                    tbc.Close()
                                End If
                            Else
                                tbc.Close()
                            End If
                            ttb.MoveNext()
                            Application.DoEvents()
                        Loop
                    End If
                    ttb.Close()
                    BEmpresa.Execute("Insert into " & MNube & "SStock Select '00-00000000-0' as cuit, 'Elim-historic' as numero, #" & AFechaServer(vta.AddDays(-1)) & "# as fecha, 0 as importe, 0 as tipo, 'Eliminación datos históricos' as detalle, sum(iif(tipo_compr IN ('003','008','013','021','053','077','095','110','112','113','114','119','197','203','208')," & MNube & "VDetall.cantidad,-vdetall.cantidad)) as cantidad, " + MNube + "VDetall.codigo as codigo from " & MNube & "VDetall where isnull(numero) group by " + MNube + "VDetall.codigo")
                    BEmpresa.Execute("Delete from " & MNube + "VDetall where isnull(numero)", DAO.RecordsetOptionEnum.dbSeeChanges)
                    ' The same advance and adjustment matching as for purchases, applied to
                    ' collections.
                    ttb = BEmpresa.OpenRecordset("Select * from " & MNube & "VCobros where fecha_pago<#" & AFechaServer(vta) & "# and (left(numero,8)='Anticipo' or left(numero,8)='Ajuste  ') and pagos>0 order by fecha_pago desc", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
                    If Not ttb.EOF Then
                        Do While Not ttb.EOF
                            tbc = BEmpresa.OpenRecordset("Select -sum(pagos) from " & MNube & "VCobros where numero='" + TextoSql(ttb.Fields("numero").Value) + "' and pagos<0", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                            If Not tbc.EOF AndAlso Not IsDBNull(tbc.Fields(0).Value) Then
                                If Math.Round(ttb.Fields("pagos").Value, 2) = Math.Round(tbc.Fields(0).Value, 2) Then
                                    tbc.Close()
                                    tbc = BEmpresa.OpenRecordset("Select fecha_pago, imputac, pagos, pagos-iva-gcias-ibrutos-sijp as T1 from " & MNube & "VCobros where numero='" + TextoSql(ttb.Fields("numero").Value) + "' order by fecha_pago", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
                                    If Val(Format(tbc.Fields("fecha_pago").Value, "yyyyMM")) < PAnoCpra Then
                                        Do While Not tbc.EOF
                                            tbc.Delete()
                                            tbc.MoveNext()
                                        Loop
                                        ttb.Delete()
                                    End If
                                End If
                            End If
                            ttb.MoveNext()
                            ' The lookup recordset is closed after the cursor moves, in both the
                            ' matched and unmatched paths.
                            tbc.Close()
                            Application.DoEvents()
                        Loop
                    End If
                    ttb.Close()
                    '-----------------------------------------
                    ttb = BEmpresa.OpenRecordset("Select codigo, tipo from FImppag where tipo IN ('0','1','3','4') order by codigo", DAO.RecordsetTypeEnum.dbOpenForwardOnly)
                    Do While Not ttb.EOF
                        mimer = Saldo(Val(ttb.Fields(0).Value))
                        Saldo(Val(ttb.Fields(0).Value)) = 0
                        If ttb.Fields("tipo").Value = "3" Or ttb.Fields("tipo").Value = "4" Then
                            MiSaldo("sum(iif(zona=2,-ingreso,ingreso)) from " & MNube & "FIngegr where imputacion='" + TextoSql(ttb.Fields(0).Value) + "' and dia<#" & AFechaServer(vta) & "#", ttb.Fields(0).Value)
                            MiSaldo("-sum(ingreso) from " & MNube & "CValore where banco='" + TextoSql(ttb.Fields(0).Value) + "' and baja<#" & AFechaServer(vta) & "#", ttb.Fields(0).Value)
                            MiSaldo("-sum(pagos-iva-gcias-ibrutos-sijp) from " & MNube & "CPagos where imputac='" + TextoSql(ttb.Fields(0).Value) + "' and fecha_pago<#" & AFechaServer(vta) & "#", ttb.Fields(0).Value)
                            MiSaldo("sum(pagos-iva-gcias-ibrutos-sijp) from " & MNube & "VCobros where imputac='" + TextoSql(ttb.Fields(0).Value) + "' and fecha_pago<#" & AFechaServer(vta) & "#", ttb.Fields(0).Value)
                        ElseIf ttb.Fields("tipo").Value = "1" Then
                            MiSaldo("sum(iif(zona=2,ingreso,-ingreso)) from " & MNube & "FIngegr where dia<#" & AFechaServer(vta) & "#", ttb.Fields(0).Value)
                            MiSaldo("sum(ingreso) from " & MNube & "CValore where dia<#" & AFechaServer(vta) & "#", ttb.Fields(0).Value)
                            MiSaldo("sum(ingreso) from " & MNube & "CValore2 where dia<#" & AFechaServer(vta) & "#", ttb.Fields(0).Value)
                            MiSaldo("-sum(ingreso) from " & MNube & "VValore where dia<#" & AFechaServer(vta) & "#", ttb.Fields(0).Value)
                            MiSaldo("sum(ingreso) from " & MNube & "VValore where baja<#" & AFechaServer(vta) & "#", ttb.Fields(0).Value)
                            MiSaldo("-sum(pagos-iva-gcias-ibrutos-sijp) from " & MNube & "CPagos, FImppag where imputac=codigo and (imputac='" + TextoSql(ttb.Fields(0).Value) + "' or tipo='5' or tipo='6') and fecha_pago<#" & AFechaServer(vta) & "#", ttb.Fields(0).Value)
                            MiSaldo("sum(pagos-iva-gcias-ibrutos-sijp) from " & MNube & "VCobros, FImppag where codigo=imputac and (imputac='" + TextoSql(ttb.Fields(0).Value) + "' or tipo='6') and fecha_pago<#" & AFechaServer(vta) & "#", ttb.Fields(0).Value)
                        Else
                            MiSaldo("-sum(iif(zona=2,ingreso,-ingreso)) from " & MNube & "FIngegr where imputacion='" + TextoSql(ttb.Fields(0).Value) + "' and dia<#" & AFechaServer(vta) & "#", ttb.Fields(0).Value)
                            MiSaldo("-sum(pagos-iva-gcias-ibrutos-sijp) from " & MNube & "CPagos where imputac='" + TextoSql(ttb.Fields(0).Value) + "' and fecha_pago<#" & AFechaServer(vta) & "#", ttb.Fields(0).Value)
                            MiSaldo("sum(pagos-iva-gcias-ibrutos-sijp) from " & MNube & "VCobros where imputac='" + TextoSql(ttb.Fields(0).Value) + "' and fecha_pago<#" & AFechaServer(vta) & "#", ttb.Fields(0).Value)
                        End If
                        ' The difference is what the purged rows had contributed. For example,
                        ' 1500 before and 200 after leaves 1300, which is added to acumulado and
                        ' posted to the account.
                        If Math.Round(mimer - Saldo(Val(ttb.Fields(0).Value)), 2) <> 0 Then
                            acumulado = acumulado + Math.Round(mimer - Saldo(Val(ttb.Fields(0).Value)), 2)
                            If ttb.Fields("tipo").Value <> "1" Then
                                ' The entry is dated the day before the cut-off, so the account's
                                ' running balance is unchanged. Zona is 4 when the Invierte result
                                ' of the rounded difference compares above zero and 2 otherwise,
                                ' and the amount is always positive. The insert happens after this
                                ' account's balance was recomputed, so the new row does not affect
                                ' it.
                                BEmpresa.Execute("Insert into " & MNube & "FIngegr (dia, modulo, detalle, zona, imputacion, ingreso) values (#" & AFechaServer(vta.AddDays(-1)) & "#, 'Rg0000', 'Eliminación datos históricos', " & IIf(Invierte(Math.Round(mimer - Saldo(Val(ttb.Fields(0).Value)), 2)) > 0, 4, 2) & ", '" + TextoSql(ttb.Fields(0).Value) + "', " & Invierte(Math.Abs(Math.Round(mimer - Saldo(Val(ttb.Fields(0).Value)), 2))) & ")")
                            Else
                                ' Aca se pasa todo a nada.
                            End If
                        End If
                        ttb.MoveNext()
                    Loop
                    ttb.Close()
                    ' The sum of all differences, including those of type 1 accounts that got no
                    ' entry of their own, is posted to imputación '49' with the opposite zona
                    ' choice: 4 when the total is negative, 2 otherwise.
                    If acumulado <> 0 Then
                        BEmpresa.Execute("Insert into " & MNube & "FIngegr (dia, modulo, detalle, zona, imputacion, ingreso) values (#" & AFechaServer(vta.AddDays(-1)) & "#, 'Rg0000', 'Eliminación datos históricos', " & IIf(acumulado < 0, 4, 2) & ", '49', " & Invierte(Math.Abs(acumulado)) & ")")
                    End If
                    ' The purge becomes permanent only here. An error before this point rolls
                    ' everything back through errores.
                    BEmpresa.CommitTrans(0)
                    BEmpresa.Close()
                    On Error GoTo 0
                    Me.Enabled = True
                    Barra(100)
                    ' Repair-and-compact is called after the commit and the close, so the file it
                    ' works on already reflects the deletions.
                    Repararycompactar_Click(Repararycompactar, New System.EventArgs)
                End If
            Else
                ' A wrong key shows an error; an empty answer from Cancel exits silently.
                If Valor <> "" Then MsgBox("Clave incorrecta.", MsgBoxStyle.Critical)
            End If
            Exit Sub
' This is reached when the cut-off text fails to parse or a later step fails before the commit.
' An open transaction is rolled back and the database closed. The form was already disabled by
' then, so it is re-enabled here.
errores:
            MsgBox(Err.Description, MsgBoxStyle.OkOnly)
            ' BEmpresa is still Nothing when the error comes before ConectarBD, for example from
            ' an unparsable cut-off, so no rollback is attempted then.
            If BEmpresa IsNot Nothing Then BEmpresa.Rollback() : BEmpresa.Close()
            Me.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Doubles each single quote so a value can sit inside a quoted Jet SQL literal, for example
    ''' a'b becomes a''b. Convert.ToString turns Null and DBNull into an empty string, so missing
    ''' fields compare as ''.
    ''' </summary>
    Private Shared Function TextoSql(ByVal valor As Object) As String
        Return Replace(Convert.ToString(valor), "'", "''")
    End Function

End Class
