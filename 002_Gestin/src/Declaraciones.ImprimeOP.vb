' Prints a payment order by staging its invoices and payment instruments in a per-user scratch
' table, filling a DataSet from it and passing that to the report routine, and adds grid and
' account helpers plus a machine registration check. ImprimeOP creates and drops its own table
' named UID & "1", while ArmaSaldos expects a table named UID & Sql to exist already.
' Posicionamiento relies on v_texto and v_tiempo keeping their values between keystrokes. Bloqueo
' registers this machine in the shared ZPC table and sets Liberado, calling BloquearSistema to
' write the markers it later checks.
Imports DAO.OleDb
Imports System.Drawing.Printing
Imports System.Net.Mail
Imports System.Data.Odbc

Partial Module Declaraciones


    Sub ImprimeOP(ByRef OPFecha As Date, ByRef OPNro As Integer, ByRef Copias As Integer, Optional ObsAdicional As String = "")
        Dim RRecor As DAO.Recordset, RsTemp As DAO.Recordset, WIndice As Integer
        Dim Tb1 As DAO.TableDef, WPrv As String, WImporte As String, WIva As String, WRetGan As String, WRetIIBB As String, RsRepo As DAO.Recordset
        Dim WValFF As Boolean = False, WOcho As Boolean = False, WValUa As Boolean = False, WChe As Boolean = False, WRetSijp As String = ""
        Dim WSumaImp As Integer, WObsPago As String
        Dim DBEI As DAO.Database

        DBEI = ConectarBD(MiRuta)
        Try
            ' Dropping first clears a table left by an interrupted earlier run; the empty Catch
            ' swallows the error raised when no such table exists.
            DBEI.Execute("DROP table " & UID & "1")
        Catch

        End Try
        Tb1 = DBEI.CreateTableDef(UID & "1")
        With Tb1
            .Fields.Append(.CreateField("Proveedor", DAO.DataTypeEnum.dbText))
            .Fields.Append(.CreateField("Fechacomp", DAO.DataTypeEnum.dbDate))
            .Fields.Append(.CreateField("Tipocomp", DAO.DataTypeEnum.dbText))
            .Fields.Append(.CreateField("Numerocomp", DAO.DataTypeEnum.dbText))
            .Fields.Append(.CreateField("Pagocomp", DAO.DataTypeEnum.dbDouble))
            .Fields.Append(.CreateField("Obscomp", DAO.DataTypeEnum.dbMemo))
            .Fields.Append(.CreateField("Detallepago", DAO.DataTypeEnum.dbText))
            .Fields.Append(.CreateField("Valorpago", DAO.DataTypeEnum.dbDouble))
            .Fields.Append(.CreateField("Vtopago", DAO.DataTypeEnum.dbDate))
            .Fields.Append(.CreateField("Importepago", DAO.DataTypeEnum.dbDouble))
            .Fields.Append(.CreateField("Numero", DAO.DataTypeEnum.dbInteger))
        End With
        DBEI.TableDefs.Append(Tb1)

        ' Groups the order's CPagos rows by invoice, so each invoice gives one row with its summed
        ' payment; Numero starts at 1000 so invoice rows never paired with an instrument sort
        ' after the paired ones in the final query.
        DBEI.Execute("Insert into " & UID & "1 Select proveedor, dia as fechacomp, tipo_compr as tipocomp, " & _
                         MNube & "CPagos.numero as numerocomp, sum(pagos) as pagocomp, 1000 as Numero from " & MNube & "CPagos where fecha_pago=#" & AFechaServer(OPFecha) & "# and num_op=" & OPNro & " group by proveedor, dia, tipo_compr, numero")

        RRecor = DBEI.OpenRecordset("Select * from " & UID & "1 order by fechacomp, tipocomp, numerocomp", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
        ' MoveFirst fails when the order has no payment rows; WPrv takes the supplier of the first
        ' sorted invoice.
        RRecor.MoveFirst()
        WPrv = CStr(RRecor.Fields("proveedor").Value)
        While Not RRecor.EOF
            ' Rows whose number begins "Anticipo" or "Ajuste  " (eight characters, two of them
            ' trailing spaces) are not looked up in CCompras and keep a null observation.
            If Left(CStr(RRecor.Fields("numerocomp").Value), 8) <> "Anticipo" And Left(CStr(RRecor.Fields("numerocomp").Value), 8) <> "Ajuste  " Then
                ' Single quotes in text values are doubled so they stay inside the SQL string
                ' literals.
                RsRepo = DBEI.OpenRecordset("Select memo from " & MNube & "CCompras where dia=#" & AFechaServer(RRecor.Fields("fechacomp").Value) & "# and tipo_compr='" & Replace(RRecor.Fields("tipocomp").Value & "", "'", "''") & "' and numero='" & Replace(RRecor.Fields("numerocomp").Value & "", "'", "''") & "' and proveedor='" & Replace(RRecor.Fields("proveedor").Value & "", "'", "''") & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                RRecor.Edit()
                If RsRepo.Fields("memo").Value.ToString = "" Or IsDBNull(RsRepo.Fields("memo").Value) Then
                    RRecor.Fields("obscomp").Value = "Sin observaciones"
                Else
                    RRecor.Fields("obscomp").Value = RsRepo.Fields("memo").Value
                End If
                RsRepo.Close()
                RRecor.Update()
            End If
            RRecor.MoveNext()
        End While
        ' Rewinds so instruments are written onto the invoice rows from the top, pairing one
        ' instrument with each invoice line before new rows are appended.
        RRecor.MoveFirst()

        ' Lists the distinct instrument types of the order; the flags below make each source query
        ' run once even when several names share a type.
        RsTemp = DBEI.OpenRecordset("Select tipo, nombre from FImppag, " & MNube & "CPagos where codigo=imputac and fecha_pago=#" & AFechaServer(OPFecha) & "# and num_op=" & OPNro & " group by tipo, nombre", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
        Do While Not RsTemp.EOF
            ' Types 5, 6 and 9 read their details from CValore, VValore and CValore2; any other
            ' type reads from CPagos itself.
            Select Case RsTemp.Fields(0).Value
                Case 5
                    If Not WValFF Then
                        WValFF = True
                        WSumaImp = 1
                        ' The order number is the modulo text after its first two characters, so a
                        ' modulo of "OP  45" gives Val("  45") = 45.
                        RsRepo = DBEI.OpenRecordset("Select nombre, valor, baja, ingreso from " & MNube & "CValore, FImppag where banco=codigo and dia=#" & AFechaServer(OPFecha) & "# and val(right(modulo,len(modulo)-2))=" & OPNro & " order by baja, valor", DAO.RecordsetTypeEnum.dbOpenForwardOnly)
                    Else
                        GoTo SiguienteReg
                    End If
                Case 6
                    If Not WOcho Then
                        WOcho = True
                        WSumaImp = 1
                        ' The op column holds "OP" plus the number right-aligned in four
                        ' characters, so order 45 is matched as 'OP  45'.
                        RsRepo = DBEI.OpenRecordset("Select detalle, valor, vto, ingreso from " & MNube & "VValore where baja=#" & AFechaServer(OPFecha) & "# and op='OP" & Right("   " & OPNro, 4) & "' order by vto, detalle, valor", DAO.RecordsetTypeEnum.dbOpenForwardOnly)
                    Else
                        GoTo SiguienteReg
                    End If
                Case 9
                    If Not WValUa Then
                        WValUa = True
                        WSumaImp = 1
                        RsRepo = DBEI.OpenRecordset("Select garante, valor, vto, ingreso from " & MNube & "CValore2 where dia=#" & AFechaServer(OPFecha) & "# and val(right(modulo,len(modulo)-2))=" & OPNro & " order by vto, valor", DAO.RecordsetTypeEnum.dbOpenForwardOnly)
                    Else
                        GoTo SiguienteReg
                    End If
                Case Else
                    If Not WChe Then
                        WChe = True
                        ' WSumaImp of 0 leaves WIndice unchanged, so every check row shares one
                        ' Numero while rows from types 5, 6 and 9 get 1, 2, 3 in turn; the amount
                        ' is the payment net of IVA and the three withholdings, with null as the
                        ' due date.
                        WSumaImp = 0
                        RsRepo = DBEI.OpenRecordset("Select nombre, cheque, null, sum(pagos)-sum(iva)-sum(gcias)-sum(ibrutos)-sum(sijp) from " & MNube & "CPagos, FImppag where imputac=codigo and fecha_pago=#" & AFechaServer(OPFecha) & "# and num_op=" & OPNro & " and tipo<>'5' and tipo<>'6' and tipo<>'9' group by nombre, cheque", DAO.RecordsetTypeEnum.dbOpenForwardOnly)
                    Else
                        GoTo SiguienteReg
                    End If
            End Select
            Do While Not RsRepo.EOF
                If RRecor.EOF Then
                    RRecor.AddNew()
                Else
                    ' An existing invoice row with a nonzero (or non-null) payment is filled in
                    ' place; rows with zero payment, or the end of the table, get a new row
                    ' instead.
                    If Nulo(RRecor.Fields("Pagocomp").Value, 0) <> 0 Then
                        RRecor.Edit()
                    Else
                        RRecor.AddNew()
                    End If
                End If
                WIndice += WSumaImp
                ' Source fields are read by position: detail, value, due date, amount, matching
                ' the column order of each of the four queries.
                RRecor.Fields("Detallepago").Value = RsRepo.Fields(0).Value
                RRecor.Fields("Valorpago").Value = RsRepo.Fields(1).Value
                RRecor.Fields("Vtopago").Value = RsRepo.Fields(2).Value
                RRecor.Fields("Importepago").Value = RsRepo.Fields(3).Value
                RRecor.Fields("Numero").Value = WIndice
                RRecor.Update()
                RsRepo.MoveNext()
                ' The invoice cursor advances only while rows remain; past the end, every further
                ' instrument is appended.
                If Not RRecor.EOF Then RRecor.MoveNext()
            Loop
            RsRepo.Close()
SiguienteReg:
            RsTemp.MoveNext()
        Loop

        ' Totals IVA and the three withholdings for the whole order, later formatted with two
        ' decimals for the report header.
        RsRepo = DBEI.OpenRecordset("Select sum(iva), sum(gcias), sum(ibrutos), sum(sijp) from " & MNube & "CPagos where fecha_pago=#" _
                                        & AFechaServer(OPFecha) & "# and num_op=" & OPNro, DAO.RecordsetTypeEnum.dbOpenSnapshot)
        RsTemp.MoveFirst()
        RRecor.Close()
        WIva = Format(RsRepo.Fields(0).Value, "Standard")
        WRetGan = Format(RsRepo.Fields(1).Value, "Standard")
        WRetIIBB = Format(RsRepo.Fields(2).Value, "Standard")
        WRetSijp = Format(RsRepo.Fields(3).Value, "Standard")
        ' Uses the first type row again: when its type is 5, 6 or 9 its name is printed as the
        ' payment means, otherwise the text is empty.
        WImporte = CStr(IIf(RsTemp.Fields(0).Value = 5 Or RsTemp.Fields(0).Value = 6 Or RsTemp.Fields(0).Value = 9, RsTemp.Fields(1).Value, ""))
        RsRepo.Close()
        RsTemp.Close()
        ' Takes the first non-empty ObsPago among the order's rows; the order of rows here is not
        ' fixed.
        RsRepo = DBEI.OpenRecordset("Select ObsPago from " & MNube & "CPagos where fecha_pago=#" & AFechaServer(OPFecha) & "# and num_op=" & OPNro & " and not isnull(ObsPago) and cstr(obspago)<>''", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        WObsPago = ""
        If Not RsRepo.EOF Then WObsPago = RsRepo.Fields("ObsPago").Value.ToString
        RsRepo.Close()

        Dim TempDS As New DataSet
        ' Reads the staged table through a separate OleDb connection, so it must run before the
        ' table is dropped; sorting by numero groups instrument lines before unpaired invoice
        ' rows.
        Dim TempDA As New OleDbDataAdapter("Select * from " & UID & "1 order by numero, fechacomp, tipocomp, numerocomp", StrConexion)
        TempDA.Fill(TempDS, "Clientes")

        DBEI.Execute("DROP table " & UID & "1")
        DBEI.Close()

        ' The extra observation is appended on a new line only when it is not empty.
        ImprimeRep("Orden de pago " & OPNro & " (" & Usuario & ")", "ReportOPago.rdlc", TempDS, True, True, WPrv, WIva, "", 0, Copias, OrdenPago, OPFecha, WRetGan, WRetIIBB, WRetSijp, Usuario, WImporte, True, WObsPago & IIf(ObsAdicional <> "", vbCrLf & ObsAdicional, ""))
    End Sub

    ''' <summary>
    ''' Writes a running balance into each row in subdiario, date and order sequence; Saldo is
    ''' ByRef, so the caller passes the opening balance and gets the closing one back, e.g. 100 with
    ''' rows debe 50 then haber 30 gives 150 and 120.
    ''' </summary>
    Sub ArmaSaldos(ByRef Sql As String, ByRef XMes As Boolean, ByRef Saldo As Double)
        Dim DBDL As DAO.Database, RRecor As DAO.Recordset, RTemp As DAO.Recordset
        DBDL = ConectarBD(MiRuta)
        RRecor = DBDL.OpenRecordset("Select * from " & UID & Sql & " order by subdiario, fecha, orden, modulo, detalle, debe, haber", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
        Do While Not RRecor.EOF
            RRecor.Edit()
            ' Null debe or haber counts as zero.
            Saldo = Saldo +
                    IIf(IsDBNull(RRecor.Fields("Debe").Value), 0, RRecor.Fields("Debe").Value) -
                    IIf(IsDBNull(RRecor.Fields("Haber").Value), 0, RRecor.Fields("haber").Value)
            RRecor.Fields("Saldo").Value = Saldo
            RRecor.Update()
            RRecor.MoveNext()
        Loop
        ' When XMes is False, one separator row is added per subdiario, showing its last two
        ' characters, a slash and its first four, e.g. "123456" becomes "56/1234"; these rows
        ' carry no balance.
        If Not XMes Then
            RTemp = DBDL.OpenRecordset("Select subdiario from " & UID & Sql & " group by subdiario", DAO.RecordsetTypeEnum.dbOpenSnapshot)
            Do While Not RTemp.EOF
                RRecor.AddNew()
                RRecor.Fields("subdiario").Value = RTemp.Fields("subdiario").Value
                RRecor.Fields("detalle").Value = "______________ " & Right(RTemp.Fields("subdiario").Value, 2) & "/" & Left(RTemp.Fields("subdiario").Value, 4) & " ______________"
                RRecor.Update()
                RTemp.MoveNext()
            Loop
            RTemp.Close()
        End If
        RRecor.Close()
        DBDL.Close()
    End Sub

    ''' <summary>
    ''' Keys below 31 are ignored; a key within 1100 ms of the previous one extends the search text,
    ''' otherwise it starts over, so typing A then B quickly searches for "AB".
    ''' </summary>
    Sub Posicionamiento(ByVal Columna As Integer, ByVal Grid As DataGridView, ByVal Tecla As Short)
        If Tecla < 31 Then Exit Sub
        If TimeSpan.FromTicks(Date.Now.Ticks - v_tiempo.Ticks).TotalMilliseconds < 1100 Then
            v_texto = v_texto & Chr(Tecla)
        Else
            v_texto = Chr(Tecla)
        End If
        v_tiempo = Date.Now
        For WIndice As Integer = 0 To Grid.Rows.Count - 1
            With Grid.Item(Columna, WIndice)
                ' Matches a case-insensitive prefix of the displayed value, skipping null cells;
                ' the first matching row becomes current, and Beep signals no match.
                If Not .Value Is DBNull.Value AndAlso
                   Left(CStr(.FormattedValue), Len(v_texto)).ToUpper = v_texto.ToUpper Then
                    Grid.CurrentCell = Grid.Item(Columna, WIndice)
                    Exit Sub
                End If
            End With
        Next WIndice
        Beep()
    End Sub

    ''' <summary>
    ''' Builds tab-separated text of visible columns, header first, ending each line with a carriage
    ''' return only, and puts it on the clipboard.
    ''' </summary>
    Sub ExpExcel(ByVal Grid As DataGridView, ByVal MiTooltip As ToolTip)
        Dim Contenido As String = "", wi As Integer = 0, v_columna As Integer = 0

        Cursor.Current = Cursors.WaitCursor
        Grid.Enabled = False
        Do While v_columna < Grid.ColumnCount
            If Grid.Columns.Item(v_columna).Visible Then
                Contenido = Contenido & Grid.Columns.Item(v_columna).HeaderText & Chr(9)
            End If
            v_columna += 1
        Loop
        Contenido = Contenido & Chr(13)
        Do While wi < Grid.Rows.Count
            v_columna = 0
            Do While v_columna < Grid.ColumnCount
                If Grid.Columns.Item(v_columna).Visible Then
                    ' Line breaks and double quotes inside a cell become spaces so each value
                    ' pastes into a single cell.
                    Contenido = Contenido & Replace(Replace(Grid.Item(v_columna, wi).FormattedValue.ToString, vbCrLf, " "), Chr(34), " ") & vbTab
                End If
                v_columna += 1
            Loop
            wi += 1
            Contenido = Contenido & Chr(13)
        Loop
        Clipboard.Clear()
        Clipboard.SetText(Contenido)
        Grid.Enabled = True
        ' Cell tooltips are turned off so they do not cover the five-second notice shown at the
        ' grid's top-left.
        Grid.ShowCellToolTips = False
        MiTooltip.Show("Los datos han sido copiados en su portapapeles." & Chr(13) & "Utilice el comando 'pegar (Ctrl+V)' para transcribirlos al EXCEL o a cualquier otro aplicativo (WORD, OUTLOOK, etc.).", Grid, New Point(0, 0), 5000)
    End Sub

    Public Function TotalizaColumnaGrid(ByRef Grid As DataGridView, ByRef Columna As Integer) As Double
        For WRowP As Integer = 0 To Grid.Rows.Count - 1
            If Not IsDBNull(Grid.Item(Columna, WRowP).Value) And NulltoNada(Grid.Item(Columna, WRowP).Value) <> "" Then
                ' Adds the formatted text of each non-null, non-empty cell, converted implicitly
                ' to Double, so the column's display format must parse as a number in the current
                ' culture; an empty grid returns 0.
                TotalizaColumnaGrid += Grid.Item(Columna, WRowP).FormattedValue
            End If
        Next WRowP
    End Function

    Sub Bloqueo()
        Dim DB As DAO.Database, RsCaja As DAO.Recordset, WPosAcual As Long, WSi As Boolean

        ' Past the Caducadi date, Terminar is set to 1 before the update dialog is shown.
        If Today > Caducadi Then
            Terminar = 1
            UpdateSV.ShowDialog()
        End If

        DB = ConectarBD(MiRuta)
        RsCaja = DB.OpenRecordset("Select * from " & MNube & "ZPC", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
        Do While Not RsCaja.EOF
            If NulltoNada(RsCaja.Fields("id").Value) = IdBloqueo Then
                ' The machine name is UID from its third character on; a row already holding this
                ' id for this machine ends the search.
                If NulltoNada(RsCaja.Fields("maquina").Value) = Mid(UID, 3) Then
                    Exit Do
                Else
                    ' When this id sits on another machine's row, the rest of the table is
                    ' scanned; if the id appears again, this row is skipped, otherwise it is
                    ' reassigned to this machine.
                    WPosAcual = RsCaja.AbsolutePosition
                    RsCaja.MoveNext()
                    While Not RsCaja.EOF
                        If NulltoNada(RsCaja.Fields("id").Value) = IdBloqueo Then
                            RsCaja.AbsolutePosition = WPosAcual
                            GoTo LegoDano
                        End If
                        RsCaja.MoveNext()
                    End While
                    RsCaja.AbsolutePosition = WPosAcual
                    RsCaja.Edit()
                    RsCaja.Fields("maquina").Value = Mid(UID, 3)
                    RsCaja.Update()
                    Exit Do
                End If
            End If
LegoDano:
            RsCaja.MoveNext()
        Loop
        ' No row claimed by id: the row already registered for this machine, compared
        ' case-insensitively, takes the id instead.
        If RsCaja.EOF Then
            If RsCaja.RecordCount > 0 Then RsCaja.MoveFirst()
            Do While Not RsCaja.EOF
                If NulltoNada(RsCaja.Fields("maquina").Value).ToUpper = Mid(UID, 3).ToUpper Then
                    RsCaja.Edit()
                    RsCaja.Fields("id").Value = IdBloqueo
                    RsCaja.Fields("maquina").Value = Mid(UID, 3)
                    RsCaja.Update()
                    Exit Do
                End If
                RsCaja.MoveNext()
            Loop
        End If
        ' Still nothing found: a new row is added and MoveLast keeps a current record for the id2
        ' check below.
        If RsCaja.EOF Then
            RsCaja.AddNew()
            RsCaja.Fields("maquina").Value = Mid(UID, 3)
            RsCaja.Fields("id").Value = IdBloqueo
            RsCaja.Fields("id2").Value = Encriptacion(Encriptacion(IdBloqueo, "CLAVE_ENCRIPTACION") & MiTextBloqueo(False), "CLAVE_ENCRIPTACION")
            RsCaja.Fields("UltimoAcceso").Value = Today
            RsCaja.Update()
            RsCaja.MoveLast()
        End If
        ' Refreshes the last access date and executable path on every row of this machine.
        DB.Execute("Update " & MNube & "ZPC set UltimoAcceso=#" & AFechaServer(Today) & "#, RutaExe='" & Replace(MiRutaS, "'", "''") & "' where maquina='" & Replace(Mid(UID, 3), "'", "''") & "'")

        ' Any of three markers sets WSi: the saved setting, a Leame.txt file in the program
        ' folder, or a decoded id2 whose last twelve characters read as zero.
        If GetSetting("LorroVan", "Settings", "StatusG" & NroEmpresa, "") = "o.k." Then WSi = True
        If Dir(MiRutaS & "\Leame.txt") <> "" Then WSi = True
        If Val(Right(Encriptacion(RsCaja.Fields("id2").Value.ToString, "CLAVE_ENCRIPTACION"), 12)) = 0 Then WSi = True
        RsCaja.Close()
        DB.Close()

        ' When IdBloqueoPuro equals the fixed identifier, the markers are ignored and Liberado is
        ' always True.
        If IdBloqueoPuro <> "D85ED30F9CD9" Then
            If WSi Then
                BloquearSistema()
                Liberado = False
            Else
                Liberado = True
            End If
        Else
            Liberado = True
        End If
    End Sub

    ''' <summary>
    ''' Writes the same two markers Bloqueo checks, the saved setting and Leame.txt, so the locked
    ''' state persists across later runs.
    ''' </summary>
    Sub BloquearSistema()
        SaveSetting("LorroVan", "Settings", "StatusG" & NroEmpresa, "o.k.")
        Dim outputFile As New System.IO.StreamWriter(MiRutaS & "\Leame.txt")
        outputFile.WriteLine("Para asistencia: LorroVan +54 (000) 555-0100 (de 7.00 a 16.00 horas)")
        outputFile.Flush()
        outputFile.Dispose()
        Liberado = False
    End Sub

End Module
