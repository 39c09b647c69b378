' Shows one sales record in a tabbed inquiry window, together with the quotes, delivery notes and
' receipts linked to it. On load, the key in Principal.Tag picks which record to show; the
' routines that follow enable the tabs whose linked records exist. Summary grids are filled
' through Carga with DAO query parameters. ProcesaCo and ProcesaPr then fill the detail grids with
' concatenated SQL through LlenaDGV and compute a currency rate line. MiCuit holds the customer
' CUIT shared by the customer, advances and account-statement buttons.
Imports DAO

Partial Class ZInfoVentas
    Inherits System.Windows.Forms.Form

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents DGVPr1Nombrecuenta As DataGridViewTextBoxColumn
    Friend WithEvents DGVPr1Nombresucursal As DataGridViewTextBoxColumn
    Friend WithEvents DGVIvaProveedor As DataGridViewTextBoxColumn
    Friend WithEvents DGVIvaTipoCompr As DataGridViewTextBoxColumn
    Friend WithEvents DGVIvaNumero As DataGridViewTextBoxColumn
    Friend WithEvents DGVIvaNeto As DataGridViewTextBoxColumn
    Friend WithEvents DGVIvaIvaRI As DataGridViewTextBoxColumn
    Friend WithEvents DGVIvaCUIT As DataGridViewTextBoxColumn
    Friend WithEvents DGVIvaNombrecuenta As DataGridViewTextBoxColumn

    ''' <summary>
    ''' Each tab index is checked against a permission key: 0 and 2 use VentasVenta, 1 uses
    ''' StockCarga, and 3 and 4 use VentasCobro. Setting e.Cancel on a refusal keeps the previous
    ''' tab selected.
    ''' </summary>
    Private Sub SSResumen_Selecting(sender As Object, e As System.Windows.Forms.TabControlCancelEventArgs) Handles SSResumen.Selecting
        Select Case e.TabPageIndex
            Case 0
                If Not VerificoPermiso("VentasVenta", "C", "B", ToolTip1, SSResumen, "") Then
                    e.Cancel = True
                End If
            Case 1
                If Not VerificoPermiso("StockCarga", "C", "B", ToolTip1, SSResumen, "") Then
                    e.Cancel = True
                End If
            Case 2
                If Not VerificoPermiso("VentasVenta", "C", "B", ToolTip1, SSResumen, "") Then
                    e.Cancel = True
                End If
            Case 3
                If Not VerificoPermiso("VentasCobro", "C", "B", ToolTip1, SSResumen, "") Then
                    e.Cancel = True
                End If
            Case 4
                If Not VerificoPermiso("VentasCobro", "C", "B", ToolTip1, SSResumen, "") Then
                    e.Cancel = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Needs DGVIva.CurrentRow to be set; both callers make sure of this before calling. It fills
    ''' DGVC2 with the lines of the current voucher and rewrites LbMoneda with the rate between the
    ''' voucher and its detail.
    ''' </summary>
    Private Sub ProcesaCo()
        Dim MaDB As Database
        Dim RsVt As Recordset
        ' The values tab is disabled each time a voucher's detail is reloaded.
        SSResumen.TabPages(4).Enabled = False
        Label3.Text = DGVIva("DGVIvaNombrecuenta", DGVIva.CurrentRow.Index).Value
        Label4.Text = DGVIva("DGVIvaNombreSucursal", DGVIva.CurrentRow.Index).Value
        Label5.Text = DGVIva("DGVIvaNombreVende", DGVIva.CurrentRow.Index).Value
        LbMoneda.Text = DGVIva("DGVIvaNombreMoneda", DGVIva.CurrentRow.Index).Value
        MaDB = ConectarBD(MiRuta)
        ' The sum of the stored line amounts is the divisor for the rate shown in LbMoneda.
        RsVt = MaDB.OpenRecordset(("Select sum(importe) from " & MNube) &
                                  ("VDetall where tipo_compr='" + TextoSql(DGVIva("DGVIvaTipoCompr", DGVIva.CurrentRow.Index).Value) + "' and numero='" + TextoSql(DGVIva("DGVIvaNumero", DGVIva.CurrentRow.Index).Value) + "'"), RecordsetTypeEnum.dbOpenSnapshot)
        ' For voucher types found in this fixed code list, line amounts are taken as stored and
        ' VAT is added on top. Example: importe 100 with iva 21 gives montoiva 21 and montototal
        ' 121. A null iva counts as 0.
        If InStr("'001','002','003','004','017','039','060','063','081','095','112','115','201','202','203''051','052','053','054','057','058','059','118','119','120''075','076','077''099''195','196','197'",
                  DGVIva("DGVIvaTipoCompr", DGVIva.CurrentRow.Index).Value.ToString) > 0 Then
            LlenaDGV(StrConexion, ("Select cantidad," & MNube & "VDetall.codigo as codigo, detalle, unitario, iva, importe, iif(isnull(iva),0,iva)*importe/100 as montoiva, importe*(1+iif(isnull(iva),0,iva)/100) as montototal from " & MNube) &
                                  ("VDetall where tipo_compr='" + TextoSql(DGVIva("DGVIvaTipoCompr", DGVIva.CurrentRow.Index).Value) + "' and numero='" + TextoSql(DGVIva("DGVIvaNumero", DGVIva.CurrentRow.Index).Value) + "' order by orden"), DGVC2, False)
            If Not IsDBNull(RsVt.Fields(0).Value) And RsVt.EOF = False Then
                ' The rate is net over the detail sum. Example: neto 2000 with a line sum of 100
                ' shows the currency name followed by "= $ 20.0000".
                LbMoneda.Text = DGVIva("DGVIvaNombreMoneda", DGVIva.CurrentRow.Index).Value + " = $ " + Format(CDbl(DGVIva("DGVIvaNeto", DGVIva.CurrentRow.Index).Value) / RsVt.Fields(0).Value, "0.0000")
            End If
        Else
            ' For any other type, VAT is removed from the unit price. It is also removed from the
            ' amount unless VTipoco.condicion is 1; the join with VTipoco supplies that flag.
            ' Example: importe 121 with iva 21 and condicion 2 gives importe 100, montoiva 21 and
            ' montototal 121.
            LlenaDGV(StrConexion, ("Select cantidad," & MNube & "VDetall.codigo as codigo, detalle," & MNube & "VDetall.unitario/(1+iif(isnull(iva),0,iva)/100) as unitario, iva, " +
                                   "iif(condicion=1," & MNube & "VDetall.importe," & MNube & "VDetall.importe/(1+iif(isnull(iva),0,iva)/100)) as importe, " +
                                   "iif(isnull(iva),0,iva)*iif(condicion=1," & MNube & "VDetall.importe," & MNube & "VDetall.importe/(1+iif(isnull(iva),0,iva)/100))/100 as montoiva, " +
                                   "iif(condicion=1," & MNube & "VDetall.importe," & MNube & "VDetall.importe/(1+iif(isnull(iva),0,iva)/100))+montoiva as montototal from " & MNube & "VDetall, VTipoco where " & MNube) &
                                  ("VDetall.tipo_compr=vtipoco.codigo and tipo_compr='" + TextoSql(DGVIva("DGVIvaTipoCompr", DGVIva.CurrentRow.Index).Value) + "' and numero='" + TextoSql(DGVIva("DGVIvaNumero", DGVIva.CurrentRow.Index).Value) + "' order by orden"), DGVC2, False)
            If Not IsDBNull(RsVt.Fields(0).Value) And RsVt.EOF = False Then
                ' Here the stored amounts include VAT, so the numerator is net plus IVA RI.
                ' Example: (1000 + 210) / 60.5 shows "= $ 20.0000".
                LbMoneda.Text = DGVIva("DGVIvaNombreMoneda", DGVIva.CurrentRow.Index).Value + " = $ " + Format((CDbl(DGVIva("DGVIvaNeto", DGVIva.CurrentRow.Index).Value) + CDbl(DGVIva("DGVIvaIvaRI", DGVIva.CurrentRow.Index).Value)) / RsVt.Fields(0).Value, "0.0000")
            End If
        End If
        RsVt.Close()
        MaDB.Close()
        SSResumen.Refresh()
    End Sub

    ''' <summary>
    ''' Loads the current quote's lines into DGVPr2 and its rate into Label9. The VAT handling
    ''' depends on max(tipo_prove) for the quote's CUIT in VCuit.
    ''' </summary>
    Private Sub ProcesaPr()
        Dim MaDB As Database, RsPr As Recordset, Precio As Recordset
        SSResumen.TabPages(4).Enabled = False
        MaDB = ConectarBD(MiRuta)
        Try
        RsPr = MaDB.OpenRecordset(("Select max(tipo_prove) from " & MNube) & ("VCuit where cuit='" + TextoSql(DGVPr1("DGVPr1Cuit", DGVPr1.CurrentRow.Index).Value) + "'"), RecordsetTypeEnum.dbOpenSnapshot)
        ' Convert.ToString turns a null aggregate (no VCuit row) into "", so a CUIT with no tax
        ' type falls into Case Else.
        Select Case Convert.ToString(RsPr.Fields(0).Value)
            Case "RI"
                ' For "RI", amounts are kept as stored and VAT is added on top, as in ProcesaCo.
                LlenaDGV(StrConexion, ("Select cantidad, " & MNube & "VPresupDet.codigo as codigo, detalle, unitario, iva, importe, iif(isnull(iva),0,iva)*importe/100 as montoiva, importe*(1+iif(isnull(iva),0,iva)/100) as montototal from " & MNube) & ("VPresupDet where numero='" + TextoSql(DGVPr1("DGVPr1Numero", DGVPr1.CurrentRow.Index).Value) + "' order by orden"), DGVPr2, False)
            Case Else
                ' For every other tax type, VAT is removed from the unit price and the amount. The
                ' total is the stripped amount plus montoiva.
                LlenaDGV(StrConexion, ("Select cantidad, " & MNube & "VPresupDet.codigo as codigo, detalle, " & MNube & "VPresupdet.unitario/(1+iif(isnull(iva),0,iva)/100) as unitario, iva, " & MNube & "VPresupDet.importe/(1+iif(isnull(iva),0,iva)/100) as importe, iif(isnull(iva),0,iva)*importe/100 as montoiva, importe+montoiva as montototal from " & MNube) & ("VPresupDet where numero='" + TextoSql(DGVPr1("DGVPr1Numero", DGVPr1.CurrentRow.Index).Value) + "' order by orden"), DGVPr2, False)
        End Select
        Label16.Text = DGVPr1("DGVPr1Nombrecuenta", DGVPr1.CurrentRow.Index).Value
        Label17.Text = DGVPr1("DGVPr1Nombresucursal", DGVPr1.CurrentRow.Index).Value
        Label13.Text = DGVPr1("DGVPr1Nombrevende", DGVPr1.CurrentRow.Index).Value
        Precio = MaDB.OpenRecordset(("Select sum(importe) from " & MNube) & ("VPresupDet where numero='" + TextoSql(DGVPr1("DGVPr1Numero", DGVPr1.CurrentRow.Index).Value) + "'"), RecordsetTypeEnum.dbOpenSnapshot)
        If Not IsDBNull(Precio.Fields(0).Value) And Precio.EOF = False Then
            ' For "RI" the numerator is net alone; otherwise quote VAT is added. Example: neto
            ' 500, iva 105 and a line sum of 30.25 give "= $ 20.0000".
            Label9.Text = DGVPr1("DGVPr1Nombremoneda", DGVPr1.CurrentRow.Index).Value + " = $ " + Format((CDbl(DGVPr1("DGVPr1Neto", DGVPr1.CurrentRow.Index).Value) + IIf(Convert.ToString(RsPr.Fields(0).Value) = "RI", 0, CDbl(DGVPr1("DGVPr1Iva", DGVPr1.CurrentRow.Index).Value))) / Precio.Fields(0).Value, "0.0000")
        Else
            ' With no line sum, only the currency name is shown.
            Label9.Text = DGVPr1("DGVPr1Nombremoneda", DGVPr1.CurrentRow.Index).Value
        End If
        Finally
            ' The Nothing checks let the Finally block run even when a query failed before its
            ' recordset was assigned.
            If Not RsPr Is Nothing Then RsPr.Close()
            If Not Precio Is Nothing Then Precio.Close()
            If Not MaDB Is Nothing Then MaDB.Close()
        End Try
        SSResumen.Refresh()
    End Sub

    ''' <summary>
    ''' Returns True when any quote's factura field equals Numero. Callers pass "type number" for a
    ''' voucher and " R number" for a delivery note. Single quotes are doubled before the value goes
    ''' into the SQL.
    ''' </summary>
    Private Function HayPresup(ByRef Numero As String) As Boolean
        Dim DBBs As Database, RsP1 As Recordset
        DBBs = ConectarBD(MiRuta)
        RsP1 = DBBs.OpenRecordset("Select cuit from " & MNube & "VPresup where factura='" & Replace(Numero, "'", "''") & "'", RecordsetTypeEnum.dbOpenSnapshot)
        If Not RsP1.EOF Then HayPresup = True Else HayPresup = False
        RsP1.Close()
        DBBs.Close()
    End Function

    Private Function HayRemito(ByRef Tipo As String, ByRef Numero As String) As Boolean
        Dim DBBs As Database, RsP1 As Recordset
        DBBs = ConectarBD(MiRuta)
        ' Delivery notes are SStock rows with tipo=2 whose tipo_compr and nrofact match the
        ' voucher.
        RsP1 = DBBs.OpenRecordset("Select numero from " & MNube & "SStock where tipo_compr='" & Replace(Tipo, "'", "''") & "' and nrofact='" & Replace(Numero, "'", "''") & "' and tipo=2", RecordsetTypeEnum.dbOpenSnapshot)
        If Not RsP1.EOF Then
            HayRemito = True
            ' If the first matching delivery note has a quote, stored under " R " plus the note
            ' number, the quote tab is enabled even when the voucher itself had none.
            If HayPresup(" R " & RsP1.Fields("numero").Value) Then
                SSResumen.TabPages(0).Enabled = True
            End If
        Else
            HayRemito = False
        End If
        RsP1.Close()
        DBBs.Close()
    End Function

    ''' <summary>
    ''' True when at least one VCobros row collects this voucher type and number.
    ''' </summary>
    Private Function HayCobro(ByRef Tipo As String, ByRef Numero As String) As Boolean
        Dim Msdb As Database, RsCo As Recordset
        Msdb = ConectarBD(MiRuta)
        RsCo = Msdb.OpenRecordset("Select cuit from " & MNube & "VCobros where tipo_compr='" & Replace(Tipo, "'", "''") & "' and numero='" & Replace(Numero, "'", "''") & "'", RecordsetTypeEnum.dbOpenSnapshot)
        If Not RsCo.EOF Then HayCobro = True Else HayCobro = False
        RsCo.Close()
        Msdb.Close()
    End Function

    ''' <summary>
    ''' Doubles single quotes for literals inside concatenated SQL. A Nothing or DBNull value
    ''' becomes "" through Convert.ToString.
    ''' </summary>
    Private Shared Function TextoSql(ByVal Valor As Object) As String
        Return Convert.ToString(Valor).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Copies the cells of whichever control has focus.
    ''' </summary>
    Private Sub CopiarTSM_Click(sender As Object, e As EventArgs) Handles CopiarTSM.Click
        CopiaCeldasDGV(Me.ActiveControl)
    End Sub

    ''' <summary>
    ''' Each grid's main column is set to Fill and then back to NotSet. It takes the spare width
    ''' once and then keeps that width as a normal column.
    ''' </summary>
    Private Sub ZInfoVentas_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        DGVPr1.Columns("DGVPr1Proveedor").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGVPr1.Columns("DGVPr1Proveedor").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        DGVPr2.Columns("DGVPr2Nombre").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGVPr2.Columns("DGVPr2Nombre").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        DGVR1.Columns("DGVR1Arts").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGVR1.Columns("DGVR1Arts").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        DGVR2.Columns("DGVR2Nombre").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGVR2.Columns("DGVR2Nombre").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        DGVC2.Columns("DGVC2Nombre").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGVC2.Columns("DGVC2Nombre").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        DGVPagos.Columns("DGVPagosProvee").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGVPagos.Columns("DGVPagosProvee").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        DGVP2.Columns("DGVP2Pagos").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGVP2.Columns("DGVP2Pagos").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        DGV90.Columns("DGV90detalle").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGV90.Columns("DGV90detalle").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
    End Sub

    ''' <summary>
    ''' Copies the form's screen image; ToolTip1 is passed to CopiaPantalla.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        CopiaPantalla(Me, ToolTip1, Nothing)
    End Sub

    ''' <summary>
    ''' Fills the customer form with the CUIT and name from the current row of the grid that matches
    ''' the open tab. Index 4 sets nothing, but SSResumen_SelectedIndexChanged disables this button
    ''' on that tab.
    ''' </summary>
    Private Sub BtProveedor_Click(sender As Object, e As EventArgs) Handles BtProveedor.Click
        ZClientesaltas.Lbmotivo.Text = "modif x info"
        Select Case SSResumen.SelectedIndex
            Case 0 'Pedido
                DGVPr1.Focus()
                ZClientesaltas.MaskCuit.Text = DGVPr1("DGVPr1Cuit", DGVPr1.CurrentCell.RowIndex).Value
                ZClientesaltas.TxNombre.Text = DGVPr1("DGVPr1Proveedor", DGVPr1.CurrentCell.RowIndex).Value
            Case 1 'Remito
                DGVR1.Focus()
                ZClientesaltas.MaskCuit.Text = DGVR1("DGVR1CUIT", DGVR1.CurrentCell.RowIndex).Value
                ZClientesaltas.TxNombre.Text = DGVR1("DGVR1Proveedor", DGVR1.CurrentCell.RowIndex).Value
            Case 2 'Factura
                DGVIva.Focus()
                ZClientesaltas.MaskCuit.Text = DGVIva("DGVIvaCUIT", DGVIva.CurrentCell.RowIndex).Value
                ZClientesaltas.TxNombre.Text = DGVIva("DGVIvaProveedor", DGVIva.CurrentCell.RowIndex).Value
            Case 3 'Cobro
                DGVPagos.Focus()
                ZClientesaltas.MaskCuit.Text = DGVPagos("DGVPagosCUIT", DGVPagos.CurrentCell.RowIndex).Value
                ZClientesaltas.TxNombre.Text = DGVPagos("DGVPagosProvee", DGVPagos.CurrentCell.RowIndex).Value
        End Select
        ' When the CUIT box holds this literal mask value, a tooltip is shown and the customer
        ' dialog is not opened.
        If ZClientesaltas.MaskCuit.Text = "00-00000000-0" Then
            MuestraTooltip("No existen datos registrados para el CUIT " & ZClientesaltas.MaskCuit.Text & ".", BtProveedor, 1)
        Else
            ZClientesaltas.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' CUIT of the customer being shown. It is set on load for Co, Vr, Pr and Rv keys, taken from
    ''' the first receipt row when still empty, and replaced when a receipt voucher row is entered.
    ''' While it is empty, Info stays disabled.
    ''' </summary>
    Private MiCuit As String = ""

    ''' <summary>
    ''' Fills an unbound grid from a query whose values go as parameters p0, p1... in the order given.
    ''' </summary>
    Private Sub Carga(ByVal Grilla As DataGridView, ByVal SQL As String, ByVal ParamArray Valores() As Object)
        ' Builds one Text(255) parameter declaration per value. Example: two values give
        ' "PARAMETERS p0 Text(255), p1 Text(255); " before the SQL, which refers to them as [p0]
        ' and [p1].
        Dim Decl As String = "", MiBD As Database = ConectarBD(MiRuta)
        For N As Integer = 0 To Valores.Length - 1
            Decl &= If(N = 0, "", ", ") & "p" & N & " Text(255)"
        Next
        ' With no values, the SQL is used with no PARAMETERS clause. The empty QueryDef name makes
        ' it a temporary query that is not saved.
        Dim Qd As QueryDef = MiBD.CreateQueryDef("", If(Decl = "", "", "PARAMETERS " & Decl & "; ") & SQL)
        For N As Integer = 0 To Valores.Length - 1
            Qd.Parameters("p" & N).Value = Valores(N)
        Next
        Dim Rs As Recordset = Qd.OpenRecordset(RecordsetTypeEnum.dbOpenSnapshot)
        ' Old rows are cleared first so the grid shows only this result. The grid is unbound, so
        ' rows are added by LlenaDGVUnbound.
        Grilla.Rows.Clear()
        LlenaDGVUnbound(Rs, Grilla)
        ' Closes the recordset, then the query, then the database.
        Rs.Close() : Qd.Close() : MiBD.Close()
    End Sub

    ' Name of a code from a table, empty when the code is not there.
    Private Shared Function Nombre(Tabla As String, Campo As String) As String
        ' Returns SQL text, not a value. The subquery becomes an output column, and iif returns ''
        ' when the code has no matching row. Tabla and Campo are joined in as they are, and every
        ' call here passes fixed names.
        Return "iif(isnull((select nombre from " & Tabla & " where codigo=" & Campo & ")),'',(select nombre from " & Tabla & " where codigo=" & Campo & "))"
    End Function

    ''' <summary>
    ''' Principal.Tag carries the key: "Co"/"Vr" a sales voucher (date, CUIT at 13, type and number),
    ''' "Pr" a quote (date, CUIT, "00", number), "Rv" a delivery note (CUIT, number, date), "OC"/"VV" a
    ''' receipt (number, then the 10-character date) shown with its vouchers or its values.
    ''' </summary>
    Private Sub ZInfoVentas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Principal becomes the owner so this window stays above it.
        Cursor.Current = Cursors.WaitCursor
        Owner = Principal
        AjustaFondo(Me, LetraGrande, True)
        ' The first two characters choose the record kind. An unknown prefix loads nothing and
        ' leaves the default tab.
        Dim Clave As String = Principal.Tag.ToString, Tipo As String = Strings.Left(Clave, 2)
        Select Case Tipo
            Case "Co", "Vr"
                ' Example for a voucher key: characters 13 to 25 hold the CUIT, 26 to 28 the type,
                ' and 29 to 41 the number.
                MiCuit = Mid(Clave, 13, 13)
                CargaComprobante(Mid(Clave, 26, 3), Mid(Clave, 29, 13))
                SSResumen.SelectedIndex = 2
            Case "Pr"
                MiCuit = Mid(Clave, 13, 13)
                CargaPresup("numero=[p0]", Mid(Clave, 28, 8))
                SSResumen.SelectedIndex = 0
            Case "Rv"
                MiCuit = Mid(Clave, 3, 13)
                ' The delivery note is found by CUIT and number. The grouping gives one row per
                ' note, with arts counting its stock rows.
                Carga(DGVR1, "Select numero, fecha, count(*) as arts, cuit, tipo_compr, nrofact, fechafact, '' as proveedor from " & MNube & "SStock where cuit=[p0] and numero=[p1] and tipo=2 group by numero, fecha, cuit, tipo_compr, nrofact, fechafact", MiCuit, Mid(Clave, 16, 13))
                SSResumen.SelectedIndex = 1
            Case "OC", "VV"
                ' The receipt number is everything between the two-letter prefix and the final
                ' 10-character date, so its length is Len(Clave) - 12. MiCuit is not set here;
                ' DGVPagos_RowEnter fills it from the first receipt row.
                CargaCobros("num_op=val([p0]) and format(fecha_pago,'dd/MM/yyyy')=[p1]", Mid(Clave, 3, Len(Clave) - 12), Strings.Right(Clave, 10))
                ' OC opens the receipt's voucher tab (3) and VV opens its values tab (4).
                SSResumen.SelectedIndex = IIf(Tipo = "OC", 3, 4)
        End Select
    End Sub

    ''' <summary>
    ''' Condition names its values [p0], [p1] and so on. Passing Valores as an array hands it to
    ''' Carga's ParamArray as is.
    ''' </summary>
    Private Sub CargaPresup(ByVal Condicion As String, ByVal ParamArray Valores() As Object)
        Carga(DGVPr1, "Select dia, proveedor, numero, imputacion, sucursal, vende, neto, iva_ri, iva_perc, ib_perc, gcia_perc, otros_perc, bruto, cuit, status, " & Nombre("VCuenta", "imputacion") & ", " &
              Nombre("FSucurs", "sucursal") & ", " & Nombre("VVende", "vende") & ", " & Nombre("VMonedas", "moneda") & " from " & MNube & "VPresup where " & Condicion, Valores)
        ' ProcesaPr is called directly because during Load the form is not yet visible. CanFocus
        ' is False then, so DGV_SelectionChanged skips the detail.
        If DGVPr1.Rows.Count > 0 Then DGVPr1.CurrentCell = DGVPr1(0, 0) : ProcesaPr()
    End Sub

    ''' <summary>
    ''' Shows a sales voucher with its detail, and the quote, delivery notes and receipts tied to it.
    ''' </summary>
    Private Sub CargaComprobante(ByVal Tc As String, ByVal Nro As String)
        Carga(DGVIva, "Select dia, proveedor, tipo_compr, numero, neto, iva_ri, bruto, cuit, " & Nombre("VCuenta", "imputacion") & ", " & Nombre("FSucurs", "sucursal") & ", " & Nombre("VVende", "vende") & ", " &
              Nombre("VMonedas", "moneda") & " from " & MNube & "VVentas where tipo_compr=[p0] and numero=[p1]", Tc, Nro)
        ' If the voucher is not found, the linked grids and tabs are left as they were.
        If DGVIva.Rows.Count = 0 Then Exit Sub
        ' Called directly for the same CanFocus reason as in CargaPresup.
        DGVIva.CurrentCell = DGVIva(0, 0) : ProcesaCo()
        ' A quote linked to the voucher stores "type number" in its factura field. The quote grid
        ' is loaded only when such a quote exists.
        SSResumen.TabPages(0).Enabled = HayPresup(Tc & " " & Nro)
        If SSResumen.TabPages(0).Enabled Then CargaPresup("factura=[p0]", Tc & " " & Nro)
        SSResumen.TabPages(1).Enabled = HayRemito(Tc, Nro)
        ' The delivery note grid is loaded even when HayRemito left its tab disabled.
        Carga(DGVR1, "Select numero, fecha, count(*) as arts, cuit, tipo_compr, nrofact, fechafact, '' as proveedor from " & MNube & "SStock where tipo_compr=[p0] and nrofact=[p1] and tipo=2 group by numero, fecha, cuit, tipo_compr, nrofact, fechafact", Tc, Nro)
        SSResumen.TabPages(3).Enabled = HayCobro(Tc, Nro)
        CargaCobros("tipo_compr=[p0] and numero=[p1]", Tc, Nro)
    End Sub

    Private Sub CargaCobros(ByVal Condicion As String, ByVal ParamArray Valores() As Object)
        ' The unnamed seventh column is pagos minus the iva, gcias, ibrutos and sijp columns. Rows
        ' are ordered by payment date, then receipt number.
        Carga(DGVPagos, "Select num_op, fecha_pago, proveedor, " & Nombre("FImppag", "imputac") & ", cheque, cobra, pagos-iva-gcias-ibrutos-sijp, iva, gcias, ibrutos, sijp, pagos, tipo_compr, numero, cuit, ME, ObsPago from " &
              MNube & "VCobros where " & Condicion & " order by fecha_pago, num_op", Valores)
        ' Runs the row handler by hand for the first receipt so its observations, vouchers and
        ' values are shown without waiting for a RowEnter event.
        If DGVPagos.Rows.Count > 0 Then DGVPagos_RowEnter(DGVPagos, New DataGridViewCellEventArgs(0, 0))
    End Sub

    Private Sub SSResumen_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SSResumen.SelectedIndexChanged
        ' The values tab names no customer.
        BtProveedor.Enabled = SSResumen.SelectedIndex < 4
        ' Info also needs a known customer CUIT.
        Info.Enabled = SSResumen.SelectedIndex < 4 And MiCuit <> ""
    End Sub

    Private Sub DGV_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGV90.CellFormatting, DGVC2.CellFormatting, DGVIva.CellFormatting, DGVP2.CellFormatting, DGVPagos.CellFormatting, DGVPr1.CellFormatting, DGVPr2.CellFormatting, DGVR1.CellFormatting, DGVR2.CellFormatting
        ' Every grid uses the shared cell painter.
        PintaDGV(sender, e, True)
    End Sub

    ''' <summary>
    ''' Sums the selected cells; moving on the voucher or quote grid shows its detail.
    ''' </summary>
    Private Sub DGV_SelectionChanged(sender As Object, e As EventArgs) Handles DGV90.SelectionChanged, DGVC2.SelectionChanged, DGVIva.SelectionChanged, DGVP2.SelectionChanged, DGVPagos.SelectionChanged, DGVPr1.SelectionChanged, DGVPr2.SelectionChanged, DGVR1.SelectionChanged, DGVR2.SelectionChanged
        ' The sum of selected cells runs for every grid. Detail loading is skipped while the form
        ' cannot take focus or the grid has no current row, as after Rows.Clear.
        SumaCeldas(sender, ToolTip1)
        If Not CanFocus Or sender.CurrentRow Is Nothing Then Exit Sub
        If sender Is DGVIva Then ProcesaCo()
        If sender Is DGVPr1 Then ProcesaPr()
    End Sub

    Private Sub DGVR1_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DGVR1.RowEnter
        ' Items of the delivery note in the current row; total is cantidad*importe.
        Carga(DGVR2, "Select cantidad, codigo, detalle, importe, cantidad*importe as total, depósito from " & MNube & "SStock where cuit=[p0] and numero=[p1] and tipo=2", DGVR1("DGVR1CUIT", e.RowIndex).Value.ToString, DGVR1("DGVR1Numero", e.RowIndex).Value.ToString)
    End Sub

    ''' <summary>
    ''' Shows the vouchers, observations and values of the receipt of the row.
    ''' </summary>
    Private Sub DGVPagos_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DGVPagos.RowEnter
        Dim Oc As String = DGVPagos("DGVPagosNum_op", e.RowIndex).Value.ToString
        ' Only fills MiCuit when the load key did not give one (OC and VV keys).
        If MiCuit = "" Then MiCuit = DGVPagos("DGVPagosCUIT", e.RowIndex).Value.ToString
        TxObsPago.Text = DGVPagos("DGVPagosObsPago", e.RowIndex).Value.ToString
        ' The receipt's vouchers share its number and payment date. The date is compared as
        ' dd/MM/yyyy text on both sides.
        Carga(DGVP2, "Select dia, tipo_compr, numero, pagos, cuit, proveedor from " & MNube & "VCobros where num_op=val([p0]) and format(fecha_pago,'dd/MM/yyyy')=[p1]", Oc, Format(DGVPagos("DGVPagosFecha_pago", e.RowIndex).Value, "dd/MM/yyyy"))
        ' The values key is "OC" plus the receipt number right-aligned in four characters.
        ' Example: Oc "12" gives Str " 12", then "  12", then "OC  12". Longer numbers keep only
        ' their last four characters.
        Carga(DGV90, "Select modulo, dia, vto, valor, detalle, plaza, endosante, titular, endosable, ingreso, baja, op, '' as obs1 from " & MNube & "VValore where modulo=[p0]", "OC" & Strings.Right("    " & Str(Val(Oc)), 4))
    End Sub

    ''' <summary>
    ''' A voucher collected by the receipt is shown in the voucher tab.
    ''' </summary>
    Private Sub DGVP2_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DGVP2.RowEnter
        ' Rows with no voucher type, and rows entered while the form cannot take focus, load
        ' nothing.
        If Not CanFocus Or DGVP2("DGVP2Tipocompr", e.RowIndex).Value.ToString = "" Then Exit Sub
        ' MiCuit follows the entered voucher, so Info and the advances button then use that
        ' customer.
        MiCuit = DGVP2("DGVP2CUIT", e.RowIndex).Value.ToString
        Carga(DGVIva, "Select dia, proveedor, tipo_compr, numero, neto, iva_ri, bruto, cuit, " & Nombre("VCuenta", "imputacion") & ", " & Nombre("FSucurs", "sucursal") & ", " & Nombre("VVende", "vende") & ", " &
              Nombre("VMonedas", "moneda") & " from " & MNube & "VVentas where tipo_compr=[p0] and numero=[p1]", DGVP2("DGVP2Tipocompr", e.RowIndex).Value.ToString, DGVP2("DGVP2Numero", e.RowIndex).Value.ToString)
    End Sub

    ''' <summary>
    ''' Lists the customer's advance receipts in the receipt's voucher grid.
    ''' </summary>
    Private Sub CommandAnticipos_Click(sender As Object, e As EventArgs) Handles CommandAnticipos.Click
        ' Advance receipts are VCobros rows for MiCuit whose numero starts with "Anticipo", listed
        ' by payment date.
        Carga(DGVP2, "Select dia, tipo_compr, numero, pagos, cuit, proveedor from " & MNube & "VCobros where cuit=[p0] and left(numero,8)='Anticipo' order by fecha_pago", MiCuit)
    End Sub

    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        Dim Grilla As DataGridView = TryCast(ActiveControl, DataGridView)
        ' The menu opens only over a grid.
        If Grilla Is Nothing Then e.Cancel = True : Exit Sub
        ManejarContextMenu(ContextMenuStrip1, Grilla)
    End Sub

    ''' <summary>
    ''' Opens the customer's account statement at the shown voucher or receipt.
    ''' </summary>
    Private Sub Info_Click(sender As Object, e As EventArgs) Handles Info.Click
        ' On the receipt tab, the statement opens at the receipt's payment date and total with
        ' mode 1. Otherwise it opens at the voucher's day and gross amount with mode 0.
        If SSResumen.SelectedIndex = 3 And DGVPagos.CurrentRow IsNot Nothing Then
            LlamaInfoProv("OC", MiCuit, DGVPagos("DGVPagosFecha_pago", DGVPagos.CurrentRow.Index).Value.ToString, DGVPagos("DGVPagosTotal", DGVPagos.CurrentRow.Index).FormattedValue, 1)
        ElseIf DGVIva.CurrentRow IsNot Nothing Then
            LlamaInfoProv("OC", MiCuit, DGVIva("DGVIvaDia", DGVIva.CurrentRow.Index).Value.ToString, DGVIva("DGVIvaBruto", DGVIva.CurrentRow.Index).FormattedValue, 0)
        End If
        ' The form closes whether or not a statement was opened.
        Close()
    End Sub

    Private Sub CmEstadística_Click(sender As Object, e As EventArgs) Handles CmEstadística.Click
        ' Forwards to Principal's statistics menu handler.
        Principal.MEstadísticas_Click(Principal.MEstadísticas, e)
    End Sub

    Private Sub Command2_Click(sender As Object, e As EventArgs) Handles Command2.Click
        Close()
    End Sub

    Private Sub ZInfoVentas_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' SaleForm runs its closing work for this form.
        SaleForm(Me, False)
    End Sub

End Class
