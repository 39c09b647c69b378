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
    ''' Cancelling the event keeps the current tab selected. Tabs 0 and 2 share the VentasVenta
    ''' permission, tab 1 uses StockCarga, and tabs 3 and 4 use VentasCobro. The check runs again on
    ''' every selection, not once per form.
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
    ''' Loads the invoice detail for the current DGVIva row into DGVC2. Requires DGVIva.CurrentRow
    ''' to be set.
    ''' </summary>
    Private Sub ProcesaCo()
        Dim MaDB As Database
        Dim RsVt As Recordset
        SSResumen.TabPages(4).Enabled = False
        Label3.Text = DGVIva("DGVIvaNombrecuenta", DGVIva.CurrentRow.Index).Value
        Label4.Text = DGVIva("DGVIvaNombreSucursal", DGVIva.CurrentRow.Index).Value
        Label5.Text = DGVIva("DGVIvaNombreVende", DGVIva.CurrentRow.Index).Value
        ' The plain currency name is set first so it stays in place when the sum below yields no
        ' rate.
        LbMoneda.Text = DGVIva("DGVIvaNombreMoneda", DGVIva.CurrentRow.Index).Value
        MaDB = ConectarBD(MiRuta)
        ' Sum of the stored line amounts, later used as the divisor for the exchange rate. A sum
        ' over no detail lines comes back Null.
        RsVt = MaDB.OpenRecordset(("Select sum(importe) from " & MNube) &
                                  ("VDetall where tipo_compr='" + TextoSql(DGVIva("DGVIvaTipoCompr", DGVIva.CurrentRow.Index).Value) + "' and numero='" + TextoSql(DGVIva("DGVIvaNumero", DGVIva.CurrentRow.Index).Value) + "'"), RecordsetTypeEnum.dbOpenSnapshot)
        ' InStr matches the code anywhere in this string, so any value found inside it counts as a
        ' listed type. For listed types the stored amounts are treated as net, and VAT is added on
        ' top.
        If InStr("'001','002','003','004','017','039','060','063','081','095','112','115','201','202','203''051','052','053','054','057','058','059','118','119','120''075','076','077''099''195','196','197'",
                  DGVIva("DGVIvaTipoCompr", DGVIva.CurrentRow.Index).Value.ToString) > 0 Then
            LlenaDGV(StrConexion, ("Select cantidad," & MNube & "VDetall.codigo as codigo, detalle, unitario, iva, importe, iif(isnull(iva),0,iva)*importe/100 as montoiva, importe*(1+iif(isnull(iva),0,iva)/100) as montototal from " & MNube) &
                                  ("VDetall where tipo_compr='" + TextoSql(DGVIva("DGVIvaTipoCompr", DGVIva.CurrentRow.Index).Value) + "' and numero='" + TextoSql(DGVIva("DGVIvaNumero", DGVIva.CurrentRow.Index).Value) + "' order by orden"), DGVC2, False)
            If Not IsDBNull(RsVt.Fields(0).Value) And RsVt.EOF = False Then
                ' Rate is net over the line sum. For example, net 120000 over a line sum of 100
                ' gives "= $ 1200.0000".
                LbMoneda.Text = DGVIva("DGVIvaNombreMoneda", DGVIva.CurrentRow.Index).Value + " = $ " + Format(CDbl(DGVIva("DGVIvaNeto", DGVIva.CurrentRow.Index).Value) / RsVt.Fields(0).Value, "0.0000")
            End If
        Else
            ' Unlisted types store VAT-inclusive amounts unless VTipoco.condicion=1. Null iva
            ' counts as 0. Example: importe 121 with iva 21 gives importe 100, montoiva 21 and
            ' montototal 121.
            LlenaDGV(StrConexion, ("Select cantidad," & MNube & "VDetall.codigo as codigo, detalle," & MNube & "VDetall.unitario/(1+iif(isnull(iva),0,iva)/100) as unitario, iva, " +
                                   "iif(condicion=1,importe,importe/(1+iif(isnull(iva),0,iva)/100)) as importe, " +
                                   "iif(isnull(iva),0,iva)*iif(condicion=1,importe,importe/(1+iif(isnull(iva),0,iva)/100))/100 as montoiva, " +
                                   "iif(condicion=1,importe,importe/(1+iif(isnull(iva),0,iva)/100))+montoiva as montototal from " & MNube & "VDetall, VTipoco where " & MNube) &
                                  ("VDetall.tipo_compr=vtipoco.codigo and tipo_compr='" + TextoSql(DGVIva("DGVIvaTipoCompr", DGVIva.CurrentRow.Index).Value) + "' and numero='" + TextoSql(DGVIva("DGVIvaNumero", DGVIva.CurrentRow.Index).Value) + "' order by orden"), DGVC2, False)
            If Not IsDBNull(RsVt.Fields(0).Value) And RsVt.EOF = False Then
                ' Here the rate uses net plus VAT, because the line amounts include VAT. Example:
                ' (100000 + 21000) / 100 = 1210.0000.
                LbMoneda.Text = DGVIva("DGVIvaNombreMoneda", DGVIva.CurrentRow.Index).Value + " = $ " + Format((CDbl(DGVIva("DGVIvaNeto", DGVIva.CurrentRow.Index).Value) + CDbl(DGVIva("DGVIvaIvaRI", DGVIva.CurrentRow.Index).Value)) / RsVt.Fields(0).Value, "0.0000")
            End If
        End If
        ' Recordset is closed before its database.
        RsVt.Close()
        MaDB.Close()
        SSResumen.Refresh()
    End Sub

    ''' <summary>
    ''' Loads the quote detail for the current DGVPr1 row into DGVPr2. Requires DGVPr1.CurrentRow to
    ''' be set.
    ''' </summary>
    Private Sub ProcesaPr()
        Dim MaDB As Database, RsPr As Recordset, Precio As Recordset
        SSResumen.TabPages(4).Enabled = False
        MaDB = ConectarBD(MiRuta)
        ' max() reduces all VCuit rows for the CUIT to a single tipo_prove value.
        RsPr = MaDB.OpenRecordset(("Select max(tipo_prove) from " & MNube) & ("VCuit where cuit='" + TextoSql(DGVPr1("DGVPr1CUIT", DGVPr1.CurrentRow.Index).Value) + "'"), RecordsetTypeEnum.dbOpenSnapshot)
        ' For "RI" the amounts are shown as stored, with VAT added on top. Any other value divides
        ' VAT out of unitario and importe.
        Select Case RsPr.Fields(0).Value
            Case "RI"
                LlenaDGV(StrConexion, ("Select cantidad, " & MNube & "VPresupDet.codigo as codigo, detalle, unitario, iva, importe, iif(isnull(iva),0,iva)*importe/100 as montoiva, importe*(1+iif(isnull(iva),0,iva)/100) as montototal from " & MNube) & ("VPresupDet where numero='" + TextoSql(DGVPr1("DGVPr1Numero", DGVPr1.CurrentRow.Index).Value) + "' order by orden"), DGVPr2, False)
            Case Else
                LlenaDGV(StrConexion, ("Select cantidad, " & MNube & "VPresupDet.codigo as codigo, detalle, " & MNube & "VPresupdet.unitario/(1+iif(isnull(iva),0,iva)/100) as unitario, iva, " & MNube & "VPresupDet.importe/(1+iif(isnull(iva),0,iva)/100) as importe, iif(isnull(iva),0,iva)*importe/100 as montoiva, importe+montoiva as montototal from " & MNube) & ("VPresupDet where numero='" + TextoSql(DGVPr1("DGVPr1Numero", DGVPr1.CurrentRow.Index).Value) + "' order by orden"), DGVPr2, False)
        End Select
        Label16.Text = DGVPr1("DGVPr1Nombrecuenta", DGVPr1.CurrentRow.Index).Value
        Label17.Text = DGVPr1("DGVPr1Nombresucursal", DGVPr1.CurrentRow.Index).Value
        Label13.Text = DGVPr1("DGVPr1Nombrevende", DGVPr1.CurrentRow.Index).Value
        Precio = MaDB.OpenRecordset(("Select sum(importe) from " & MNube) & ("VPresupDet where numero='" + TextoSql(DGVPr1("DGVPr1Numero", DGVPr1.CurrentRow.Index).Value) + "'"), RecordsetTypeEnum.dbOpenSnapshot)
        If Not IsDBNull(Precio.Fields(0).Value) And Precio.EOF = False Then
            ' Non-RI adds the quote's VAT to the net before dividing, matching the VAT-inclusive
            ' line amounts. Example: (1000 + 210) / 1 = 1210.0000.
            Label9.Text = DGVPr1("DGVPr1Nombremoneda", DGVPr1.CurrentRow.Index).Value + " = $ " + Format((CDbl(DGVPr1("DGVPr1Neto", DGVPr1.CurrentRow.Index).Value) + IIf(RsPr.Fields(0).Value = "RI", 0, CDbl(DGVPr1("DGVPr1Iva", DGVPr1.CurrentRow.Index).Value))) / Precio.Fields(0).Value, "0.0000")
        Else
            ' Without detail lines only the currency name is shown.
            Label9.Text = DGVPr1("DGVPr1Nombremoneda", DGVPr1.CurrentRow.Index).Value
        End If
        RsPr.Close()
        Precio.Close()
        MaDB.Close()
        SSResumen.Refresh()
    End Sub

    ''' <summary>
    ''' True when any quote references this number in its factura field.
    ''' </summary>
    Private Function HayPresup(ByRef Numero As String) As Boolean
        Dim DBBs As Database, RsP1 As Recordset
        DBBs = ConectarBD(MiRuta)
        RsP1 = DBBs.OpenRecordset("Select cuit from " & MNube & "VPresup where factura='" & Replace(Numero, "'", "''") & "'", RecordsetTypeEnum.dbOpenSnapshot)
        If Not RsP1.EOF Then HayPresup = True Else HayPresup = False
        RsP1.Close()
        DBBs.Close()
    End Function

    ''' <summary>
    ''' Looks for a stock movement of tipo=2 linked to this invoice. When one exists, quotes
    ''' referencing it with the " R " prefix enable tab 0. This only ever enables tab 0, never
    ''' disables it.
    ''' </summary>
    Private Function HayRemito(ByRef Tipo As String, ByRef Numero As String) As Boolean
        Dim DBBs As Database, RsP1 As Recordset
        DBBs = ConectarBD(MiRuta)
        RsP1 = DBBs.OpenRecordset("Select numero from " & MNube & "SStock where tipo_compr='" & Replace(Tipo, "'", "''") & "' and nrofact='" & Replace(Numero, "'", "''") & "' and tipo=2", RecordsetTypeEnum.dbOpenSnapshot)
        If Not RsP1.EOF Then
            HayRemito = True
            ' The leading and trailing spaces in " R " must match how factura is stored, or no
            ' quote is found.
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
    ''' True when at least one VCobros row matches the type and number.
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
    ''' Doubles single quotes so the value can sit inside a quoted SQL literal. Nothing and DBNull
    ''' become an empty string.
    ''' </summary>
    Private Shared Function TextoSql(ByVal Valor As Object) As String
        Return Convert.ToString(Valor).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Copies from whichever control has focus, which is not necessarily a grid.
    ''' </summary>
    Private Sub CopiarTSM_Click(sender As Object, e As EventArgs) Handles CopiarTSM.Click
        CopiaCeldasDGV(Me.ActiveControl)
    End Sub

    ''' <summary>
    ''' Switching to Fill stretches the column over the spare width. Switching back to NotSet
    ''' returns sizing to the grid's own setting, so the user can still resize the column.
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
        DGV90.Columns("DGV90Detalle").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGV90.Columns("DGV90Detalle").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        CopiaPantalla(Me, ToolTip1, Nothing)
    End Sub

    ''' <summary>
    ''' The tab index selects which grid supplies the CUIT and name: 0 quote, 1 delivery note, 2
    ''' invoice, 3 payment. Other tabs leave the previous values in ZClientesaltas.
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
        ' An all-zero masked CUIT means no tax ID is recorded, so a tooltip is shown instead of
        ' the edit dialog.
        If ZClientesaltas.MaskCuit.Text = "00-00000000-0" Then
            MuestraTooltip("No existen datos registrados para el CUIT " & ZClientesaltas.MaskCuit.Text & ".", BtProveedor, 1)
        Else
            ZClientesaltas.ShowDialog()
        End If
    End Sub

End Class
