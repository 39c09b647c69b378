Option Strict Off
Option Explicit On
Imports DAO

'Subdiario de cobranzas: una fila por recibo (orden de cobro) e imputación, como SubdiarioPagos para los pagos.
Friend Class ZSubdiarioCobros

    ''' <summary>
    ''' Filtros holds the account condition from CbImp and is rebuilt on each selection. MiFiltro is
    ''' set only in Load and is applied to the outer query over the grouped rows. MiSql keeps the
    ''' last query built, so printing reuses the same rows the grid shows.
    ''' </summary>
    Private Filtros As String = "", MiFiltro As String = "", MiSql As String

    Private Sub ZSubdiarioCobros_Load(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Cursor.Current = Cursors.WaitCursor
        Me.Icon = IconoDe(Principal.TSBSubC.Image)
        If Not Liberado Then NoLiberado(ChTodos, Me, ToolTip1, 0)
        Me.Owner = Principal
        AjustaFondo(Me, LetraGrande, True)
        CbImp.Items.Add("Imputación: Todas")
        ' Only FImppag accounts whose tipo value is 6 or less and that have usa=1 are listed, as
        ' "codigo- nombre" after the "Todas" item at index 0.
        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from FImppag where val(tipo)<=6 and usa=1 order by codigo", CbImp, 3, False)
        ' Desde la posición de IVA se muestran sólo los recibos con retenciones de IVA sufridas.
        If Tag = "x PosiciónIva" Then
            MiFiltro = " and retiva<>0"
            ' Tag is cleared once it has been read, so the retention filter request does not carry
            ' over to a later load.
            Tag = ""
        End If
        GetData()
    End Sub

    Private Sub ZSubdiarioCobros_FormClosed(Sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        SaleForm(Me, True)
    End Sub

    Private Sub ZSubdiarioCobros_LocationChanged(sender As Object, e As System.EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 1)
    End Sub

    Private Sub CbImp_SelectedIndexChanged(Sender As Object, e As System.EventArgs) Handles CbImp.SelectedIndexChanged
        ' CanFocus is false during Load, so filling the combo does not run a query per item. The
        ' account code is the first two characters of the item text, with quotes doubled.
        If CanFocus Then
            Filtros = ""
            If CbImp.SelectedIndex > 0 Then Filtros = " and imputac='" & Replace(Strings.Left(CbImp.Text, 2), "'", "''") & "'"
            GetData()
        End If
    End Sub

    Private Sub ChTodos_CheckedChanged(Sender As Object, e As System.EventArgs) Handles ChTodos.CheckedChanged, ChAño.CheckedChanged
        If CanFocus Then
            ' ChTodos and ChAño exclude each other. If ChAño is checked and the user checks
            ' ChTodos, ChAño is cleared and this call exits. The nested event for ChAño, now
            ' unchecked, fails both tests and runs the single GetData.
            If Sender Is ChTodos And ChTodos.Checked And ChAño.Checked Then ChAño.Checked = False : Exit Sub
            If Sender Is ChAño And ChAño.Checked And ChTodos.Checked Then ChTodos.Checked = False : Exit Sub
            GetData() : DGV.Focus()
        End If
    End Sub

    Private Sub Command1_Click(Sender As Object, e As EventArgs) Handles Command1.Click
        Me.Close()
    End Sub

    Private Sub DGV_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles DGV.CellFormatting
        PintaDGV(sender, e, True)
    End Sub

    Private Sub DGV_SelectionChanged(sender As Object, e As EventArgs) Handles DGV.SelectionChanged
        SumaCeldas(sender, ToolTip1)
    End Sub

    Private Sub HabilitaControles()
        ' Add and delete also depend on Cierre, and info also depends on Liberado. Modify and
        ' receipt only need rows in the grid.
        _Tlb_A.Enabled = Cierre
        _Tlb_M.Enabled = DGV.Rows.Count > 0
        _Tlb_B.Enabled = DGV.Rows.Count > 0 And Cierre
        _Tlb_Info.Enabled = DGV.Rows.Count > 0 And Liberado
        _Tlb_Recibo.Enabled = DGV.Rows.Count > 0
    End Sub

    Public Sub GetData()
        Cursor.Current = Cursors.WaitCursor
        ' Periodo is empty when ChTodos is checked and is year-only when ChAño is checked.
        ' Otherwise it has month and year, so Controlm=3 gives " and month(fecha_pago)=3" followed
        ' by the year condition.
        Dim Periodo As String = IIf(ChTodos.CheckState, "", IIf(ChAño.Checked, "", " and month(fecha_pago)=" & Controlm) & " and year(fecha_pago)=" & Controla)
        ' Importe es lo cobrado menos las cuatro retenciones sufridas; Total es lo cobrado.
        MiSql = "Select * from (Select num_op, fecha_pago, iif(min(proveedor)<>max(proveedor),iif(cuit='00-00000000-0','VARIOS',min(proveedor)), min(proveedor)) as provee, " &
                "nombre, cheque, recibo, sum(pagos-iva-gcias-ibrutos-sijp) as importe, sum(iva) as retiva, sum(gcias) as retgcias, sum(ibrutos) as retib, sum(sijp) as retsijp, " &
                "sum(pagos) as total, imputac, cobra, cuit, " & MNube & "VCobros.ME as me, max(obspago) as obspago from " & MNube & "VCobros, FImppag " &
                "where " & MNube & "VCobros.imputac=FImppag.codigo" & Periodo & Filtros &
                " group by num_op, fecha_pago, nombre, cheque, recibo, imputac, cobra, cuit, " & MNube & "VCobros.ME) as SubCo where 1=1" & MiFiltro & " order by fecha_pago, num_op, imputac"
        ' The inner query groups by receipt and account. provee shows "VARIOS" only when the
        ' grouped names differ and the CUIT is the generic one. MiFiltro sits outside, so it can
        ' test the summed retiva.
        LlenaDGV(StrConexion, MiSql, DGV, False)
        HabilitaControles()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub Tlb_ButtonClick(ByVal Sender As Object, ByVal e As EventArgs) Handles _Tlb_A.Click, _Tlb_M.Click, _Tlb_B.Click, _Tlb_Info.Click, _Tlb_Impresion.Click, _Tlb_Recibo.Click
        Cursor.Current = Cursors.WaitCursor
        DGV.Focus()
        If Sender Is _Tlb_A Then
            If VerificoPermiso("VentasCobro", "A", "B", ToolTip1, DGV, "") Then
                ZOCCarga.ShowDialog()
                ' The grid is reloaded only after an add; a modify leaves the grid as it was.
                GetData()
            End If
        ElseIf Sender Is _Tlb_M Then
            If VerificoPermiso("VentasCobro", "M", "B", ToolTip1, DGV, "") Then
                Principal.Tag = "x ZSubdiarioCobros"
                ZOrdencobro.ShowDialog()
                ContinúaOCImputaciones = ""
            End If
        ElseIf Sender Is _Tlb_B Then
            If VerificoPermiso("VentasCobro", "B", "B", ToolTip1, DGV, "") Then
                If MsgBox("¿Desea eliminar la Orden de cobro " & DGV.Item("DGVNum_op", DGV.CurrentRow.Index).Value & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                    Dim Mi As Database = ConectarBD(MiRuta)
                    ' Both sides of each date test are formatted as dd/MM/yyyy text, so rows match
                    ' on the calendar day whatever their time part.
                    Dim Fecha As String = Format(CDate(DGV.Item("DGVFecha_pago", DGV.CurrentRow.Index).Value), "dd/MM/yyyy")
                    Dim Nro As Integer = DGV.Item("DGVNum_op", DGV.CurrentRow.Index).Value
                    ' Los valores recibidos se guardan con el módulo "OC" y el número en cuatro posiciones.
                    For Each Sql As String In {"Delete from " & MNube & "VValore where modulo=[pModulo] and format(dia,'dd/MM/yyyy')=[pFecha]",
                                               "Delete from " & MNube & "VRetIIBB where op=val([pNro]) and format(fecha,'dd/MM/yyyy')=[pFecha]",
                                               "Delete from " & MNube & "VCobros where num_op=val([pNro]) and format(fecha_pago,'dd/MM/yyyy')=[pFecha]"}
                        ' All three parameters are declared for every statement even though each
                        ' statement uses only some of them. Values are passed as text, and val()
                        ' turns the number back into a numeric value.
                        Dim Qd As QueryDef = Mi.CreateQueryDef("", "PARAMETERS pModulo Text ( 255 ), pNro Text ( 255 ), pFecha Text ( 255 ); " & Sql)
                        ' Str puts a space before a positive number, and Right keeps four
                        ' characters. For example Nro=25 gives "OC  25", while Nro=12345 keeps
                        ' only "2345".
                        Qd.Parameters("pModulo").Value = "OC" & Strings.Right("    " & Str(Nro), 4)
                        Qd.Parameters("pNro").Value = CStr(Nro)
                        Qd.Parameters("pFecha").Value = Fecha
                        Qd.Execute(RecordsetOptionEnum.dbSeeChanges) : Qd.Close()
                    Next
                    ' The connection is closed only after all three deletes have run, and the grid
                    ' is then reloaded.
                    Mi.Close()
                    GetData()
                End If
            End If
        ElseIf Sender Is _Tlb_Info Then
            ' The key is "OC", then the receipt number, then the date text, with no separator. It
            ' is read by ZInfoVentas through Principal.Tag.
            Principal.Tag = "OC" + DGV.Item("DGVNum_op", DGV.CurrentRow.Index).Value.ToString + CStr(DGV.Item("DGVFecha_pago", DGV.CurrentRow.Index).Value)
            ZInfoVentas.ShowDialog()
        ElseIf Sender Is _Tlb_Impresion Then
            Dim Ds As New DataSet
            ' The same MiSql is run again through an OleDb adapter into a table named "Clientes"
            ' for the report.
            Dim DAr As New DAO.OleDb.OleDbDataAdapter(MiSql, StrConexion)
            DAr.Fill(Ds, "Clientes")
            ImprimeRep("Subdiario de cobranzas" & IIf(ChTodos.Checked, "", " " & Controlt) & " (" & Usuario & ")", "ReportPagos.rdlc", Ds, True, True, Trim(CbImp.Text), "", "num_op", 0, 0, Me, Controlt, "Forma de cobro", "", "", Usuario, "", True, "")
        ElseIf Sender Is _Tlb_Recibo Then
            With ZImprimeFact
                ' The copy count comes from Recibos, and the date, number and CUIT come from the
                ' current row.
                .TxCopias.Text = CStr(Recibos)
                .LbDatos_0.Text = CStr(DGV.Item("DGVFecha_pago", DGV.CurrentRow.Index).Value)
                .LbDatos_1.Text = "Recibo"
                .LbDatos_2.Text = CStr(DGV.Item("DGVNum_op", DGV.CurrentRow.Index).Value)
                .LbDatos_3.Text = CStr(DGV.Item("DGVCuit", DGV.CurrentRow.Index).Value)
                .TxLeyenda.Text = ""
                .CmEMail.Enabled = Liberado
                .CmPDF.Enabled = Liberado
                .ShowDialog()
                .Dispose() ' as ZIvaventas does: a closed dialog left owned by Principal breaks MueveForms
            End With
        End If
        ' The toolbar state is recomputed after every button, since adds and deletes change the
        ' row count.
        HabilitaControles()
    End Sub

End Class
