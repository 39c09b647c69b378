Imports DAO

Partial Class InfoCompras
    Inherits System.Windows.Forms.Form

    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Shared supplier CUIT. Load sets it for "Co", "Cr" and "Rc" keys, and DGVPagos_RowEnter fills
    ''' it only while it is still empty. DGVP2_RowEnter overwrites it with the voucher last entered.
    ''' ProcesaCo, CommandAnticipos_Click and BtProveedor_Click read it.
    ''' </summary>
    Private MiCuit As String = ""

    ''' <summary>
    ''' Fills a grid from a query whose values go as parameters p0, p1... in the order given.
    ''' </summary>
    Private Sub Carga(ByVal Grilla As DataGridView, ByVal SQL As String, ByVal ParamArray Valores() As Object)
        ' Each value is declared as a Text(255) parameter, so everything reaches Jet as text. For
        ' example, three values give "PARAMETERS p0 Text(255), p1 Text(255), p2 Text(255); ".
        ' Numeric columns must convert the value themselves, as val([p0]) does for num_op.
        Dim Decl As String = "", MiBD As Database = ConectarBD(MiRuta)
        For N As Integer = 0 To Valores.Length - 1
            Decl &= If(N = 0, "", ", ") & "p" & N & " Text(255)"
        Next
        ' With no values, Decl stays empty and the SQL goes without a PARAMETERS clause. The empty
        ' name makes a temporary QueryDef that is not saved in the database.
        Dim Qd As QueryDef = MiBD.CreateQueryDef("", If(Decl = "", "", "PARAMETERS " & Decl & "; ") & SQL)
        For N As Integer = 0 To Valores.Length - 1
            Qd.Parameters("p" & N).Value = Valores(N)
        Next
        Dim Rs As Recordset = Qd.OpenRecordset(RecordsetTypeEnum.dbOpenSnapshot)
        ' Rows are cleared before refilling. Columns are only added, named "C" plus the index with
        ' no heading, until the grid has at least as many columns as the recordset has fields.
        Grilla.Rows.Clear()
        Do While Grilla.ColumnCount < Rs.Fields.Count
            Grilla.Columns.Add("C" & Grilla.ColumnCount, "")
        Loop
        LlenaDGVUnbound(Rs, Grilla)
        Rs.Close() : Qd.Close() : MiBD.Close()
    End Sub

    Private Function Nombre(ByVal Tabla As String, ByVal Codigo As String) As String
        ' Only the code goes as a parameter; the table name is placed in the SQL text itself.
        Dim MiBD As Database = ConectarBD(MiRuta), Qd As QueryDef = MiBD.CreateQueryDef("", "PARAMETERS p0 Text(255); Select nombre from " & Tabla & " where codigo=[p0]")
        Qd.Parameters("p0").Value = Codigo
        Dim Rs As Recordset = Qd.OpenRecordset(RecordsetTypeEnum.dbOpenSnapshot)
        ' A code with no row gives an empty name rather than an error.
        Nombre = If(Rs.EOF, "", Rs.Fields(0).Value.ToString)
        Rs.Close() : Qd.Close() : MiBD.Close()
    End Function

    ' Principal.Tag carries the key: "Co"/"Cr" a purchase voucher (cuit at 13, then type and number),
    ' "OP"/"Va"/"V1"/"V2" a payment order (number then the 10-character date), "Rc" a delivery note
    ' (cuit, number, date).
    Private Sub InfoCompras_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Owner = Principal
        AjustaFondo(Me, LetraGrande, True)
        ' The key is read from Principal.Tag, so the caller must set it before showing the form.
        Dim Clave As String = Principal.Tag.ToString, Tipo As String = Strings.Left(Clave, 2)
        Select Case Tipo
            Case "Co", "Cr"
                MiCuit = Mid(Clave, 13, 13)
                ' The text from position 26 on is searched for each voucher's type followed by its
                ' number, so one key can bring several vouchers of the same supplier.
                Carga(DGVIva, "Select subdiario, dia, proveedor, tipo_compr, numero, imputacion, sucursal, neto, iva_ri, iva_perc, ib_perc, gcia_perc, otros_perc, bruto, cuotas from " & MNube & "CCompras where cuit=[p0] and instr([p1], tipo_compr+numero)>0", MiCuit, Mid(Clave, 26))
                ' Only the first voucher's detail is loaded at start; entering other rows does not
                ' reload it.
                If DGVIva.Rows.Count > 0 Then ProcesaCo(0)
                SSResumen.SelectedIndex = 1
            Case "OP", "Va", "V1", "V2"
                ' The order number lies between the two-character prefix and the final
                ' ten-character date, so Len - 12 characters are taken from position 3.
                CargaPagos("num_op=val([p0])", Mid(Clave, 3, Len(Clave) - 12))
                ' "OP" opens the payments tab; "Va", "V1" and "V2" open the values tab.
                SSResumen.SelectedIndex = IIf(Tipo = "OP", 2, 3)
            Case "Rc"
                MiCuit = Mid(Clave, 3, 13)
                ' The number is the 13 characters after the CUIT; the date that follows the number
                ' is not used in the query.
                Carga(DGVR1, "Select numero, fecha, count(*) as arts, cuit, tipo_compr, nrofact, fechafact, '' as proveedor from " & MNube & "SStock where cuit=[p0] and numero=[p1] and tipo=1 group by numero, fecha, cuit, tipo_compr, nrofact, fechafact", MiCuit, Mid(Clave, 16, 13))
                SSResumen.SelectedIndex = 0
        End Select
    End Sub

    Private Sub CargaPagos(ByVal Condicion As String, ByVal ParamArray Valores() As Object)
        ' Condicion is inserted as text, while its values are bound through Carga's parameters.
        ' The total is pagos less iva, gcias, ibrutos and sijp.
        Carga(DGVPagos, "Select num_op, fecha_pago, proveedor, (select nombre from FImppag where codigo=imputac) as nombre, cheque, pagos, iva, gcias, ibrutos, sijp, pagos-iva-gcias-ibrutos-sijp as total, imputac, cuit, ME, ObsPago from " & MNube & "CPagos where " & Condicion & " order by fecha_pago, num_op", Valores)
        ' Calls the row handler for row 0 directly, so the first order's detail shows at once.
        ' With no rows, the detail grids keep what they held.
        If DGVPagos.Rows.Count > 0 Then DGVPagos_RowEnter(DGVPagos, New DataGridViewCellEventArgs(0, 0))
    End Sub

    ''' <summary>
    ''' Shows the voucher of the given DGVIva row: rate detail, stock lines and the payments made on it.
    ''' </summary>
    Private Sub ProcesaCo(ByVal Fila As Integer)
        ' Type and number, together with MiCuit, form the key for every query below.
        Dim Tc As String = DGVIva("DGVIvaTipoCompr", Fila).Value.ToString, Nro As String = DGVIva("DGVIvaNumero", Fila).Value.ToString
        Carga(DGVAlicuotas, "Select alicuota, importe from " & MNube & "CDetall where cuit=[p0] and tipo_compr=[p1] and numero=[p2]", MiCuit, Tc, Nro)
        Carga(DGVC2, "Select cantidad, codigo, detalle, numero, importe, cantidad*importe as montototal, fecha from " & MNube & "SStock where cuit=[p0] and tipo_compr=[p1] and nrofact=[p2] and tipo=1", MiCuit, Tc, Nro)
        Label3.Text = Nombre("CCuenta", DGVIva("DGVIvaImputacion", Fila).Value.ToString)
        Label4.Text = Nombre("FSucurs", DGVIva("DGVIvaSucursal", Fila).Value.ToString)
        ' CargaPagos also loads the detail of the first payment found for this voucher.
        CargaPagos("cuit=[p0] and tipo_compr=[p1] and numero=[p2]", MiCuit, Tc, Nro)
    End Sub

    ''' <summary>
    ''' Each tab needs its own permission, and tabs 2 and 3 share one. Cancelling keeps the tab that
    ''' was showing. Setting SelectedIndex in Load also passes through this check.
    ''' </summary>
    Private Sub SSResumen_Selecting(sender As Object, e As System.Windows.Forms.TabControlCancelEventArgs) Handles SSResumen.Selecting
        Select Case e.TabPageIndex
            Case 0
                If Not VerificoPermiso("StockCarga", "C", "B", ToolTip1, SSResumen, "") Then e.Cancel = True
            Case 1
                If Not VerificoPermiso("ComprasCompra", "C", "B", ToolTip1, SSResumen, "") Then e.Cancel = True
            Case 2, 3
                If Not VerificoPermiso("ComprasPago", "C", "B", ToolTip1, SSResumen, "") Then e.Cancel = True
        End Select
    End Sub

    Private Sub SSResumen_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SSResumen.SelectedIndexChanged
        ' The values tab names no supplier.
        BtProveedor.Enabled = SSResumen.SelectedIndex < 3
    End Sub

    Private Sub DGVR1_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DGVR1.RowEnter
        ' The note's lines are reloaded on each row entered, keyed by that row's CUIT and number.
        Carga(DGVR2, "Select cantidad, codigo, detalle, importe, cantidad*importe as total, depósito from " & MNube & "SStock where cuit=[p0] and numero=[p1] and tipo=1", DGVR1("DGVR1CUIT", e.RowIndex).Value.ToString, DGVR1("DGVR1Numero", e.RowIndex).Value.ToString)
    End Sub

    ''' <summary>
    ''' Shows the vouchers, observations and values of the payment order of the row.
    ''' </summary>
    Private Sub DGVPagos_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DGVPagos.RowEnter
        ' The order number is right-aligned in four characters after "OP". For example, "15" gives
        ' Str " 15", and Right of "     15" is "  15", so the module is "OP  15".
        Dim Op As String = DGVPagos("DGVPagosNum_op", e.RowIndex).Value.ToString, Modulo As String = "OP" & Strings.Right("    " & Str(Val(Op)), 4)
        If MiCuit = "" Then MiCuit = DGVPagos("DGVPagosCUIT", e.RowIndex).Value.ToString
        TxObsPago.Text = DGVPagos("DGVPagosObsPago", e.RowIndex).Value.ToString
        ' Lists every voucher paid by this order, matched on the numeric order number.
        Carga(DGVP2, "Select dia, tipo_compr, numero, pagos, cuit, proveedor from " & MNube & "CPagos where num_op=val([p0])", Op)
        ' CValore2 and CValore are matched on modulo, but VValore is matched on its op column.
        Carga(DGV88, "Select modulo, dia, vto, valor, detalle, garante, ingreso, baja, '' as obs1 from " & MNube & "CValore2 where modulo=[p0]", Modulo)
        Carga(DGV89, "Select modulo, dia, baja, banco, valor, detalle, ingreso, '' as obs1 from " & MNube & "CValore where modulo=[p0]", Modulo)
        Carga(DGV90, "Select modulo, dia, vto, valor, detalle, plaza, endosante, titular, endosable, ingreso, baja, op, '' as obs1 from " & MNube & "VValore where op=[p0]", Modulo)
    End Sub

    ''' <summary>
    ''' A paid voucher of the order is shown in the voucher tab.
    ''' </summary>
    Private Sub DGVP2_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DGVP2.RowEnter
        ' A row with no voucher type leaves the voucher tab as it was.
        If DGVP2("DGVP2Tipocompr", e.RowIndex).Value.ToString = "" Then Exit Sub
        MiCuit = DGVP2("DGVP2CUIT", e.RowIndex).Value.ToString
        Carga(DGVIva, "Select subdiario, dia, proveedor, tipo_compr, numero, imputacion, sucursal, neto, iva_ri, iva_perc, ib_perc, gcia_perc, otros_perc, bruto, cuotas from " & MNube & "CCompras where cuit=[p0] and tipo_compr=[p1] and numero=[p2]", MiCuit, DGVP2("DGVP2Tipocompr", e.RowIndex).Value.ToString, DGVP2("DGVP2Numero", e.RowIndex).Value.ToString)
        ' Rate detail is loaded only when the voucher exists in CCompras.
        If DGVIva.Rows.Count > 0 Then
            Carga(DGVAlicuotas, "Select alicuota, importe from " & MNube & "CDetall where cuit=[p0] and tipo_compr=[p1] and numero=[p2]", MiCuit, DGVP2("DGVP2Tipocompr", e.RowIndex).Value.ToString, DGVP2("DGVP2Numero", e.RowIndex).Value.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Lists the supplier's advance payments in the order's voucher grid.
    ''' </summary>
    Private Sub CommandAnticipos_Click(sender As Object, e As EventArgs) Handles CommandAnticipos.Click
        Carga(DGVP2, "Select dia, tipo_compr, numero, pagos, cuit, proveedor from " & MNube & "CPagos where cuit=[p0] and left(numero,8)='Anticipo' order by fecha_pago", MiCuit)
    End Sub

    Private Sub DGV_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGV88.CellFormatting, DGV89.CellFormatting, DGV90.CellFormatting, DGVAlicuotas.CellFormatting, DGVC2.CellFormatting, DGVIva.CellFormatting, DGVP2.CellFormatting, DGVPagos.CellFormatting, DGVR1.CellFormatting, DGVR2.CellFormatting
        ' All ten grids share one formatting routine.
        PintaDGV(sender, e, True)
    End Sub

    Private Sub DGV_MouseUp(sender As Object, e As MouseEventArgs) Handles DGV88.MouseUp, DGV89.MouseUp, DGV90.MouseUp, DGVAlicuotas.MouseUp, DGVC2.MouseUp, DGVIva.MouseUp, DGVP2.MouseUp, DGVPagos.MouseUp, DGVR1.MouseUp, DGVR2.MouseUp
        ' Focus on mouse up makes the clicked grid the ActiveControl, which the context menu uses.
        sender.focus()
    End Sub

    Private Sub DGV_SelectionChanged(sender As Object, e As EventArgs) Handles DGV88.SelectionChanged, DGV89.SelectionChanged, DGV90.SelectionChanged, DGVAlicuotas.SelectionChanged, DGVC2.SelectionChanged, DGVIva.SelectionChanged, DGVP2.SelectionChanged, DGVPagos.SelectionChanged, DGVR1.SelectionChanged, DGVR2.SelectionChanged
        ' Each selection change in any grid goes through SumaCeldas with the form's tooltip.
        SumaCeldas(sender, ToolTip1)
    End Sub

    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        Dim Grilla As DataGridView = TryCast(ActiveControl, DataGridView)
        ' The menu opens only over a grid; this relies on the MouseUp handler having focused it.
        If Grilla Is Nothing Then e.Cancel = True : Exit Sub
        ManejarContextMenu(ContextMenuStrip1, Grilla)
    End Sub

    Private Sub CopiarTSM_Click(sender As Object, e As EventArgs) Handles CopiarTSM.Click
        CopiaCeldasDGV(Me.ActiveControl)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        CopiaPantalla(Me, ToolTip1, Nothing)
    End Sub

    ''' <summary>
    ''' Opens the supplier of the shown voucher or payment for editing.
    ''' </summary>
    Private Sub BtProveedor_Click(sender As Object, e As EventArgs) Handles BtProveedor.Click
        ' The default instance is filled before the check, so these values stay set even when no
        ' dialog opens.
        Proveedoresaltas.Lbmotivo.Text = "modif x info"
        Proveedoresaltas.MaskCuit.Text = MiCuit
        If MiCuit = "00-00000000-0" Or MiCuit = "" Then
            MuestraTooltip("No existen datos registrados para el CUIT " & MiCuit & ".", BtProveedor, 1)
        Else
            Proveedoresaltas.ShowDialog()
        End If
    End Sub

    Private Sub InfoCompras_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Closing the form hands it to SaleForm with False.
        SaleForm(Me, False)
    End Sub
End Class
