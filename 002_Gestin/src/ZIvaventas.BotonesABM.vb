' Handles every toolbar click on the sales grid form. A single handler picks the action by the
' clicked item's position in its own strip, then works on the row or rows selected in DGV: add,
' copy, modify, delete, void, search, report printing, voucher printing and batch authorization.
' Before a delete or a void, it reads the collection order linked to the current row through
' ConsultaConParametros and the shared ParamComprobante header. It refuses when that order is
' split, grouped or holds values already handed out. Each database branch opens its own connection
' with ConectarBD(MiRuta) and closes it on the paths it takes. HabilitaControles then runs for the
' current row, or for 0 when there is none.
Imports System.Windows.Forms.DataVisualization.Charting
Imports Dotnetrix
Imports DAO

Partial Friend Class ZIvaventas
    Inherits Form

    ''' <summary>
    ''' The action comes from Botones.Owner.Items.IndexOf, not from which control raised the event,
    ''' so inserting or reordering items in a strip changes the action that runs. The index is
    ''' counted within the item's own strip. Indexes with no Case (5, 7, 9, 11 and so on) do nothing
    ''' but refresh the controls at the end.
    ''' </summary>
    Private Sub Tlb_ButtonClick(Sender As Object, e As EventArgs) Handles _Tlb_SendFact.Click, _Tlb_Anula.Click, _Tlb_M.Click, _Tlb_A.Click, _Tlb_AfipFact.Click, _Tlb_B.Click, _Tlb_C.Click, _Tlb_Info.ButtonClick, _Tlb_Busqueda.ButtonClick, _Tlb_Impresion.ButtonClick, _Tlb_Filtro.ButtonClick
        Cursor.Current = Cursors.WaitCursor
        Dim DbPres As Database
        Dim RsPres As Recordset
        Dim RsAux As Recordset
        Dim Botones As ToolStripItem

        ' Sender is converted implicitly to ToolStripItem, and every handled item is one, so Owner
        ' is always available here.
        Botones = Sender
        DGV.Focus()
        Select Case Botones.Owner.Items.IndexOf(Botones)
            Case 0
                'ALTA		
                If VerificoPermiso("VentasVenta", "A", "B", ToolTip1, DGV) Then
                    ' This handler only ever sets EsPresup to 1; it never clears it.
                    If Tag = "Presup" Then EsPresup = 1
                    ' Add opens ZVentascarga without setting Text or LbABM, so the load form keeps
                    ' whatever caption and mode label it currently holds.
                    ZVentascarga.ShowDialog()
                End If

            Case 1
                'COPIA		
                If VerificoPermiso("VentasVenta", "A", "B", ToolTip1, DGV) Then
                    If Tag = "Presup" Then
                        EsPresup = 1
                        ZVentascarga.Text = "Modificación de presupuesto"
                    Else
                        ZVentascarga.Text = "Modificación de comprobantes de ventas o ingresos"
                    End If
                    ' LbABM.Text carries the mode into ZVentascarga: "Copia" here, "Modifica" in
                    ' the modify branch.
                    ZVentascarga.LbABM.Text = "Copia"
                    ZVentascarga.ShowDialog()
                End If
            Case 2
                'MODIFICACION		
                If VerificoPermiso("VentasVenta", "M", "B", ToolTip1, DGV) Then
                    If Tag = "Presup" Then
                        EsPresup = 1
                        ZVentascarga.Text = "Modificación de presupuesto"
                    Else
                        ' The "PresupF" tag only changes the caption; unlike "Presup", it leaves
                        ' EsPresup untouched.
                        If Tag = "PresupF" Then
                            ZVentascarga.Text = "Facturación de presupuesto"
                        Else
                            ZVentascarga.Text = "Modificación de comprobantes de ventas o ingresos"
                        End If
                    End If
                    ZVentascarga.LbABM.Text = "Modifica"
                    ZVentascarga.ShowDialog()
                End If
            Case 3
                'Eliminar
                If VerificoPermiso("VentasVenta", "B", "B", ToolTip1, DGV) Then
                    If Tag = "Presup" Then
                        If MsgBox("¿Desea eliminar este presupuesto?", vbExclamation + vbYesNo) = vbYes Then
                            BorraComplementos(0)
                        End If
                    Else
                        ' A row whose DGVNeto is 0 skips every collection check and is removed
                        ' after a plain confirmation as an annulled voucher. Any other row must
                        ' first pass the collection-order checks below.
                        If DGV.Item("DGVNeto", DGV.CurrentRow.Index).Value <> 0 Then
                            Dim DbCent As Database = ConectarBD(MiRuta)
                            ' Joins VCobros to FImppag on imputac=codigo and filters by the row's
                            ' day plus the three ParamComprobante values, given in the order cuit,
                            ' type, number. The dynaset uses dbSeeChanges.
                            Dim RsCent As Recordset = ConsultaConParametros(DbCent, ParamComprobante & "Select * from " & MNube & "VCobros, FImppag where imputac=codigo and dia=#" & AFechaServer(DGV.Item("DGVDia", DGV.CurrentRow.Index).Value) & "# and cuit=pCuit and tipo_compr=pTipo and numero=pNumero", DGV.Item("DGVCuit", DGV.CurrentRow.Index).Value, DGV.Item("DGVTipoCompr", DGV.CurrentRow.Index).Value, DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value).OpenRecordset(RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges)
                            If Not RsCent.EOF Then
                                ' DAO only counts records already visited, so MoveLast is needed
                                ' before RecordCount gives the full number of collection lines for
                                ' this voucher.
                                RsCent.MoveLast()
                                ' More than one collection line means the voucher was settled
                                ' across several collection orders, so deletion stops here and
                                ' both objects are closed before the message.
                                If RsCent.RecordCount > 1 Then
                                    RsCent.Close()
                                    DbCent.Close()
                                    MsgBox("El sistema no puede eliminar un comprobante que ha sido cancelado" & Chr(13) & "con múltiples Ordenes de cobro." & Chr(13) & Chr(13) &
                            "Verifique las Ordenes de cobro antes de proceder.", vbCritical)
                                Else
                                    ' Second check: it counts VCobros lines on the same day with
                                    ' the same num_op. A count above 1 means this order also
                                    ' settles other vouchers. num_op is concatenated as a number,
                                    ' not passed as a parameter.
                                    Dim RsAuxi As Recordset = DbCent.OpenRecordset("Select num_op from " & MNube & "VCobros where dia=#" &
                                               AFechaServer(DGV.Item("DGVDia", DGV.CurrentRow.Index).Value) & "# and num_op=" & RsCent.Fields("num_op").Value)
                                    RsAuxi.MoveLast()
                                    If RsAuxi.RecordCount > 1 Then
                                        RsAuxi.Close()
                                        DbCent.Close()
                                        MsgBox("El sistema no puede eliminar un comprobante que ha sido cancelado" & Chr(13) & "con una Orden de cobro que agrupa otros comprobantes." & Chr(13) & Chr(13) &
                                               "Verifique las Ordenes de cobro antes de proceder.", vbCritical)
                                    Else
                                        RsAuxi.Close()
                                        ' The values module key is "OC" plus num_op right-aligned
                                        ' to 4 characters. For example, num_op 27 gives Str " 27",
                                        ' padded "     27", and Right 4 gives "  27", so the
                                        ' filter is modulo='OC  27'. Only rows with a non-null op
                                        ' count.
                                        RsAuxi = DbCent.OpenRecordset("Select op from " & MNube & "VValore where dia=#" &
                                                AFechaServer(RsCent.Fields("fecha_pago").Value) & "# and modulo='OC" & Strings.Right("    " & Str(RsCent.Fields("num_op").Value), 4) & "' and not isnull(op)")
                                        ' No MoveLast is needed: a non-empty result already
                                        ' reports RecordCount of at least 1, which is all this
                                        ' existence test needs.
                                        If RsAuxi.RecordCount > 0 Then
                                            MsgBox("El sistema no puede eliminar un comprobante que ha sido cancelado" & Chr(13) &
                                                   "con una Orden de cobro que contiene valores que ya han sido entregados." & Chr(13) & Chr(13) & "Verifique " & RsAuxi.Fields("op").Value & " antes de proceder.", vbCritical)
                                            RsAuxi.Close()
                                            DbCent.Close()
                                        Else
                                            RsAuxi.Close()
                                            ' A second permission, modify rights on "VentasCobro",
                                            ' is required because the collection order is removed
                                            ' along with the voucher. If it is denied, nothing is
                                            ' deleted and the branch only closes its objects.
                                            If VerificoPermiso("VentasCobro", "M", "M", ToolTip1, DGV) Then
                                                If MsgBox("¿Desea eliminar este comprobante y la Orden de cobro " & LTrim(Str(RsCent.Fields("num_op").Value)) & "?", vbQuestion + vbYesNo) = vbYes Then
                                                    ' Only when the joined tipo field equals "6" are the
                                                    ' value rows under the same "OC" module key deleted
                                                    ' before the collection lines.
                                                    If RsCent.Fields("tipo").Value = "6" Then
                                                        DbCent.Execute("Delete from " & MNube & "VValore where dia=#" & AFechaServer(RsCent.Fields("fecha_pago").Value) & "# and modulo='OC" & Strings.Right("    " & Str(RsCent.Fields("num_op").Value), 4) & "'", RecordsetOptionEnum.dbSeeChanges)
                                                    End If
                                                    ' Deletes this voucher's VCobros lines through a
                                                    ' parameterized query, using the same three values
                                                    ' as the lookup. BorraComplementos(0) then runs, the
                                                    ' same call used for unpaid and annulled deletions.
                                                    ConsultaConParametros(DbCent, ParamComprobante & "Delete from " & MNube & "VCobros where dia=#" &
                                                       AFechaServer(DGV.Item("DGVDia", DGV.CurrentRow.Index).Value) & "# and cuit=pCuit and tipo_compr=pTipo and numero=pNumero", DGV.Item("DGVCuit", DGV.CurrentRow.Index).Value, DGV.Item("DGVTipoCompr", DGV.CurrentRow.Index).Value, DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value).Execute(RecordsetOptionEnum.dbSeeChanges)
                                                    BorraComplementos(0)
                                                End If
                                            End If
                                            RsCent.Close()
                                            DbCent.Close()
                                        End If
                                    End If
                                End If
                            Else
                                ' An empty lookup means no collection order points at this
                                ' voucher, so the connection is released before asking.
                                DbCent.Close()
                                If MsgBox("¿Desea eliminar este comprobante no cobrado?", vbExclamation + vbYesNo) = vbYes Then
                                    BorraComplementos(0)
                                End If
                            End If
                        Else
                            If MsgBox("¿Desea eliminar este comprobante anulado?", vbQuestion + vbYesNo) = vbYes Then
                                BorraComplementos(0)
                            End If
                        End If

                    End If
                    ' After a deletion the grid may have no rows left, so a missing CurrentRow
                    ' falls back to HabilitaControles(0).
                    If IsNothing(DGV.CurrentRow) = True Then
                        HabilitaControles(0)
                    Else
                        HabilitaControles(DGV.CurrentRow.Index)
                    End If
                End If

            Case 4
                'ANULA		
                If VerificoPermiso("VentasVenta", "M", "B", ToolTip1, DGV) Then
                    Dim DbCent As Database = ConectarBD(MiRuta)
                    ' Same joined lookup as in delete, but opened with DAO's default recordset
                    ' type. The checks that follow mirror the delete branch; the difference is
                    ' that void keeps the voucher and passes 1 to BorraComplementos.
                    Dim RsCent As Recordset = ConsultaConParametros(DbCent, ParamComprobante & "Select * from " & MNube & "VCobros, FImppag where imputac=codigo and dia=#" & AFechaServer(DGV.Item("DGVDia", DGV.CurrentRow.Index).Value) & "# and cuit=pCuit and tipo_compr=pTipo and numero=pNumero", DGV.Item("DGVCuit", DGV.CurrentRow.Index).Value, DGV.Item("DGVTipoCompr", DGV.CurrentRow.Index).Value, DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value).OpenRecordset()
                    If Not RsCent.EOF Then
                        RsCent.MoveLast()
                        If RsCent.RecordCount > 1 Then
                            RsCent.Close()
                            DbCent.Close()
                            MsgBox("El sistema no puede anular un comprobante que ha sido cancelado" & Chr(13) & "con múltiples Ordenes de cobro." & Chr(13) & Chr(13) &
                            "Verifique las Ordenes de cobro antes de proceder.", vbCritical)
                        Else
                            Dim RsAuxi As Recordset = DbCent.OpenRecordset("Select num_op from " & MNube & "VCobros where dia=#" &
                                            AFechaServer(DGV.Item("DGVDia", DGV.CurrentRow.Index).Value) & "# and num_op=" & RsCent.Fields("num_op").Value)
                            ' MoveLast again forces a full count before comparing RecordCount with
                            ' 1.
                            RsAuxi.MoveLast()
                            If RsAuxi.RecordCount > 1 Then
                                RsAuxi.Close()
                                RsCent.Close()
                                DbCent.Close()
                                MsgBox("El sistema no puede anular un comprobante que ha sido cancelado" & Chr(13) & "con una Orden de cobro que agrupa otros comprobantes." & Chr(13) & Chr(13) & "Verifique las Ordenes de cobro antes de proceder.", vbCritical)
                            Else
                                RsAuxi.Close()
                                RsAuxi = DbCent.OpenRecordset("Select op from " & MNube & "VValore where dia=#" &
                                                   AFechaServer(RsCent.Fields("fecha_pago").Value) & "# and modulo='OC" & Strings.Right("    " & Str(RsCent.Fields("num_op").Value), 4) & "' and not isnull(op)")
                                If RsAuxi.RecordCount > 0 Then
                                    MsgBox("El sistema no puede anular un comprobante que ha sido cancelado" & Chr(13) & "con una Orden de cobro que contiene valores entregados" & Chr(13) & "en ordenes de pago." & Chr(13) & Chr(13) & "Verifique la Orden de pago " & RsAuxi.Fields("op").Value & " antes de proceder.", vbCritical)
                                    RsCent.Close()
                                    RsAuxi.Close()
                                    DbCent.Close()
                                Else
                                    RsAuxi.Close()
                                    ' Voiding also removes the collection order, so modify rights
                                    ' on "VentasCobro" are required as well.
                                    If VerificoPermiso("VentasCobro", "M", "M", ToolTip1, DGV) Then
                                        If MsgBox("¿Desea anular este comprobante y la Orden de cobro " & LTrim(Str(RsCent.Fields("num_op").Value)) & "?", vbQuestion + vbYesNo) = vbYes Then
                                            If RsCent.Fields("tipo").Value = "6" Then
                                                DbCent.Execute("Delete from " & MNube & "VValore where dia=#" & AFechaServer(RsCent.Fields("fecha_pago").Value) & "# and modulo='OC" & Strings.Right("    " & Str(RsCent.Fields("num_op").Value), 4) & "'", RecordsetOptionEnum.dbSeeChanges)
                                            End If
                                            RsCent.Close()
                                            'Anulo la OC
                                            RsCent = ConsultaConParametros(DbCent, ParamComprobante & "Select * from " & MNube & "VCobros where dia=#" &
                                                       AFechaServer(DGV.Item("DGVDia", DGV.CurrentRow.Index).Value) & "# and cuit=pCuit and tipo_compr=pTipo and numero=pNumero", DGV.Item("DGVCuit", DGV.CurrentRow.Index).Value, DGV.Item("DGVTipoCompr", DGV.CurrentRow.Index).Value, DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value).OpenRecordset(RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges)
                                            RsCent.Delete()
                                            ' Argument 1 distinguishes a void from a delete (0)
                                            ' for BorraComplementos.
                                            BorraComplementos(1)
                                        End If
                                    End If
                                    RsCent.Close()
                                    DbCent.Close()
                                End If
                            End If
                        End If
                    Else
                        RsCent.Close()
                        DbCent.Close()
                        'No se canceló. Requiero bandera para este caso porque no tiene Orden de Cobro asociada para eliminar.
                        If MsgBox("¿Desea anular este comprobante no cobrado?", vbExclamation + vbYesNo) = vbYes Then
                            BorraComplementos(1)
                        End If
                    End If
                End If
            Case 6
                ' Forwards to the first drop-down item, so clicking the button body acts like
                ' choosing _Tlb_Info0.
                _Tlb_Info0.PerformClick()

            Case 8
                'Buscar Numérico
                If FiltradoN(DGV, StB.Items(0), 2, MiBusca, MiFiltroN) Then
                    If Not IsNothing(DGV.CurrentRow) Then
                        DGV.CurrentCell = DGV.Item(ColFiltro, 0)
                    End If
                    GetData()
                End If
            Case 10
                'Buscar alfanumérico
                If _Tlb_Busqueda.Tag = "Repite" Then
                    _Tlb_Busqueda1.PerformClick()
                Else
                    _Tlb_Busqueda0.PerformClick()
                End If
            Case 12
                'Imprimir reporte del DGV
                _Tlb_Impresion0.PerformClick()
            Case 16
                'Imprimir factura o presupuesto
                If Tag = "Presup" Then
                    ' ZImprimeFact receives its input through its labels. For a quote, LbDatos_1
                    ' holds the literal "Presupuesto" instead of a voucher type, and only the
                    ' current row is printed.
                    ZImprimeFact.TxCopias.Text = Factura
                    ZImprimeFact.LbDatos_0.Text = DGV.Item("DGVDia", DGV.CurrentRow.Index).Value
                    ZImprimeFact.LbDatos_1.Text = "Presupuesto"
                    ZImprimeFact.LbDatos_2.Text = DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value
                    ZImprimeFact.LbDatos_3.Text = DGV.Item("DGVCuit", DGV.CurrentRow.Index).Value
                    ZImprimeFact.LbDatos_5.Text = DGV.Item("DGVDescCl", DGV.CurrentRow.Index).Value
                    ZImprimeFact.LbDatos_6.Text = DGV.Item("DGVDescOp", DGV.CurrentRow.Index).Value
                    DbPres = ConectarBD(MiRuta)
                    ' The currency name and DGVC1 are filled only when DGVMoneda is not "0".
                    ' Unlike the voucher branch, LbDatos_7 and LbDatos_8 are not cleared first.
                    If DGV.Item("DGVMoneda", DGV.CurrentRow.Index).Value <> "0" Then
                        RsPres = DbPres.OpenRecordset("Select * from " & MNube & "VMonedas where codigo=" & DGV.Item("DGVMoneda", DGV.CurrentRow.Index).Value, RecordsetTypeEnum.dbOpenSnapshot)
                        ZImprimeFact.LbDatos_7.Text = RsPres.Fields("nombre").Value
                        ZImprimeFact.LbDatos_8.Text = DGV.Item("DGVC1", DGV.CurrentRow.Index).Value
                        RsPres.Close()
                    End If
                    ' The CUIT's tipo_prove goes into LbDatos_9 only when the CUIT exists in
                    ' VCuit; otherwise the label keeps its prior text.
                    RsPres = ConsultaConParametros(DbPres, "PARAMETERS pCuit Text ( 255 ); Select tipo_prove from " & MNube & "VCuit where cuit=pCuit", DGV.Item("DGVCuit", DGV.CurrentRow.Index).Value).OpenRecordset(RecordsetTypeEnum.dbOpenSnapshot)
                    If Not RsPres.EOF Then
                        ZImprimeFact.LbDatos_9.Text = RsPres.Fields(0).Value
                    End If
                    RsPres.Close()
                    DbPres.Close()
                    ZImprimeFact.CmEMail.Enabled = Liberado
                    ZImprimeFact.CmPDF.Enabled = Liberado
                    ZImprimeFact.ShowDialog()
                    ' Disposing the default instance after the modal dialog makes the next
                    ' reference build a fresh form, so no label values carry over.
                    ZImprimeFact.Dispose()
                Else
                    ' Rows whose DGVProveedor reads "*** ANULADO ***" cannot be printed at all.
                    If DGV.Item("DGVProveedor", DGV.CurrentRow.Index).Value <> "*** ANULADO ***" Then
                        Dim Controla As Integer

                        ZImprimeFact.TxCopias.Text = Factura
                        ZImprimeFact.LbMúltiples.Text = "Primera"
                        ' Controla is the index of the last entry in SelectedCells, and MiCol is
                        ' that cell's column. The loop keeps only selected cells in that column,
                        ' so each row prints once even when a block spanning several columns is
                        ' selected. For example, column 2 selected on rows 1 to 3 gives Controla 2
                        ' and three prints.
                        Controla = DGV.GetCellCount(DataGridViewElementStates.Selected) - 1
                        Dim MiCol = DGV.SelectedCells(Controla).ColumnIndex
                        For i As Integer = Controla To 0 Step -1
                            If MiCol = DGV.SelectedCells(i).ColumnIndex Then
                                ZImprimeFact.LbDatos_0.Text = DGV.Item("DGVDia", DGV.SelectedCells(i).RowIndex).Value
                                ZImprimeFact.LbDatos_1.Text = DGV.Item("DGVTipoCompr", DGV.SelectedCells(i).RowIndex).Value
                                ZImprimeFact.LbDatos_2.Text = DGV.Item("DGVNumero", DGV.SelectedCells(i).RowIndex).Value
                                ZImprimeFact.LbDatos_3.Text = DGV.Item("DGVCuit", DGV.SelectedCells(i).RowIndex).Value

                                Dim DbCent As Database = ConectarBD(MiRuta)
                                Dim RsCent As Recordset = ConsultaConParametros(DbCent, ParamComprobante & "Select * from " & MNube & "VCobros, FImppag where imputac=codigo and dia=#" & AFechaServer(DGV.Item("DGVDia", DGV.SelectedCells(i).RowIndex).Value) & "# and cuit=pCuit and tipo_compr=pTipo and numero=pNumero",
                                    DGV.Item("DGVCuit", DGV.SelectedCells(i).RowIndex).Value, DGV.Item("DGVTipoCompr", DGV.SelectedCells(i).RowIndex).Value, DGV.Item("DGVNumero", DGV.SelectedCells(i).RowIndex).Value).OpenRecordset(RecordsetTypeEnum.dbOpenSnapshot)
                                If RsCent.EOF = True Then
                                    ' LbDatos_4 is set to True when the voucher has no collection
                                    ' line or was paid on a different day from its own date. It is
                                    ' set to False only when fecha_pago equals DGVDia.
                                    ZImprimeFact.LbDatos_4.Text = True
                                Else
                                    If RsCent.Fields("fecha_pago").Value = CDate(DGV.Item("DGVDia", DGV.SelectedCells(i).RowIndex).Value) Then
                                        ZImprimeFact.LbDatos_4.Text = False
                                    Else
                                        ZImprimeFact.LbDatos_4.Text = True
                                    End If
                                End If
                                RsCent.Close()
                                ' Currency and type labels are cleared on each pass so that a
                                ' previous row's values cannot leak into the next print.
                                ZImprimeFact.LbDatos_7.Text = "" : ZImprimeFact.LbDatos_8.Text = ""
                                If DGV.Item("DGVMoneda", DGV.SelectedCells(i).RowIndex).Value <> 0 Then
                                    RsCent = DbCent.OpenRecordset("Select * from " & MNube & "VMonedas where codigo=" & DGV.Item("DGVMoneda", DGV.SelectedCells(i).RowIndex).Value, RecordsetTypeEnum.dbOpenSnapshot)
                                    ZImprimeFact.LbDatos_7.Text = RsCent.Fields("nombre").Value
                                    ZImprimeFact.LbDatos_8.Text = DGV.Item("DGVC1", DGV.SelectedCells(i).RowIndex).Value
                                    RsCent.Close()
                                End If
                                ZImprimeFact.LbDatos_9.Text = ""
                                RsCent = ConsultaConParametros(DbCent, "PARAMETERS pCuit Text ( 255 ); Select tipo_prove from " & MNube & "VCuit where cuit=pCuit", DGV.Item("DGVCuit", DGV.SelectedCells(i).RowIndex).Value).OpenRecordset(RecordsetTypeEnum.dbOpenSnapshot)
                                If Not RsCent.EOF Then
                                    ZImprimeFact.LbDatos_9.Text = RsCent.Fields(0).Value
                                End If
                                RsCent.Close()
                                DbCent.Close()
                                ' Email and PDF follow Liberado only for rows with a DGVVTOCAE
                                ' value.
                                If DGV.Item("DGVVTOCAE", DGV.SelectedCells(i).RowIndex).Value.ToString <> "" Then
                                    ZImprimeFact.CmEMail.Enabled = Liberado
                                    ZImprimeFact.CmPDF.Enabled = Liberado
                                End If
                                ' The first pass shows the dialog. Later passes print directly
                                ' through Imprime, passing whatever LbMúltiples now holds.
                                If ZImprimeFact.LbMúltiples.Text = "Primera" Then
                                    'Primera vez en una múltiple o impresión simple
                                    ZImprimeFact.ShowDialog()
                                Else
                                    'Impresiones subsiguientes
                                    ZImprimeFact.Imprime(ZImprimeFact.LbMúltiples.Text)
                                End If
                            End If
                            ' An empty LbMúltiples after a pass ends the batch early.
                            If ZImprimeFact.LbMúltiples.Text = "" Then Exit For
                        Next
                        ZImprimeFact.Dispose()
                    Else
                        MsgBox("Imposible visualizar este comprobante.", MsgBoxStyle.Critical)
                    End If
                End If
            Case 17
                Dim MiError As String = ""
                Dim Controla As Integer
                Dim j As Integer
                ' CantRel counts the selected cells in MiCol, i.e. the number of vouchers to
                ' authorize. The progress bar is started with Barra(0) only when there is more
                ' than one.
                Controla = DGV.GetCellCount(DataGridViewElementStates.Selected) - 1
                Dim MiCol = DGV.SelectedCells(Controla).ColumnIndex
                Dim CantRel As Integer
                For i As Integer = Controla To 0 Step -1
                    If MiCol = DGV.SelectedCells(i).ColumnIndex Then
                        CantRel = CantRel + 1
                    End If
                Next
                If CantRel > 1 Then Barra(0)
                ' In the order of selection: .NET lists the latest selected cell first, Mono lists them in row order.
                Dim EnMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing
                For k As Integer = Controla To 0 Step -1
                    Dim i As Integer = If(EnMono, Controla - k, k)
                    If MiCol = DGV.SelectedCells(i).ColumnIndex Then
                        Text = "Autorizando " & DGV.Item("DGVTipoCompr", DGV.SelectedCells(i).RowIndex).Value & " " & DGV.Item("DGVNumero", DGV.SelectedCells(i).RowIndex).Value & " ..."
                        ' Each ProcesarCAE result is appended followed by Chr(13). It receives the
                        ' number, the type and the current CAE text, which is empty when the cell
                        ' is null.
                        MiError = MiError & ProcesarCAE(DGV.Item("DGVNumero", DGV.SelectedCells(i).RowIndex).Value, DGV.Item("DGVTipoCompr", DGV.SelectedCells(i).RowIndex).Value, DGV.Item("DGVCAE", DGV.SelectedCells(i).RowIndex).Value.ToString) & Chr(13)
                        j = j + 1
                        ' Progress is j over CantRel as a percentage: the second of four vouchers
                        ' gives Barra(50).
                        Barra(j / CantRel * 100)
                        Dim DbCent As Database = ConectarBD(MiRuta)
                        ' The voucher is reread from VVentas after authorization so that the
                        ' grid's CAE, Vtocae and Imputacion cells show the stored result. The
                        ' recordset is read without an EOF check.
                        Dim RsCent As Recordset = ConsultaConParametros(DbCent, "PARAMETERS pNumero Text ( 255 ), pTipo Text ( 255 ); Select * from " & MNube & "VVentas where numero=pNumero and tipo_compr=pTipo", DGV.Item("DGVNumero", DGV.SelectedCells(i).RowIndex).Value, DGV.Item("DGVTipoCompr", DGV.SelectedCells(i).RowIndex).Value).OpenRecordset(RecordsetTypeEnum.dbOpenSnapshot)
                        DGV.Item("DGVCAE", DGV.SelectedCells(i).RowIndex).Value = RsCent.Fields("cae").Value
                        DGV.Item("DGVVTOCAE", DGV.SelectedCells(i).RowIndex).Value = RsCent.Fields("Vtocae").Value
                        DGV.Item("DGVImputacion", DGV.SelectedCells(i).RowIndex).Value = RsCent.Fields("Imputacion").Value
                        RsCent.Close()
                        DbCent.Close()
                    End If
                Next
                Text = "Modificación y consulta de comprobantes de ventas"
                ' With one voucher and an empty result, MiError is just Chr(13), so nothing is
                ' shown.
                If MiError <> Chr(13) Then
                    ' A single newly authorized voucher whose result contains " CAE--> " is
                    ' reported by tooltip on the grid. Any text containing "Autorizado
                    ' previamente." uses an information box, and anything else an exclamation box.
                    If CantRel = 1 And InStr(MiError, "Autorizado previamente.") = 0 And InStr(MiError, " CAE--> ") > 0 Then
                        MuestraTooltip(MiError, DGV, 0)
                    Else
                        If InStr(MiError, "Autorizado previamente.") <> 0 Then
                            MsgBox(MiError, MsgBoxStyle.Information, "Resultado de la solicitud de autorización...")
                        Else
                            MsgBox(MiError, MsgBoxStyle.Exclamation, "Resultado de la solicitud de autorización...")
                        End If
                    End If
                End If
        End Select
        If IsNothing(DGV.CurrentRow) = True Then
            HabilitaControles(0)
        Else
            HabilitaControles(DGV.CurrentRow.Index)
        End If

    End Sub

    ''' <summary>
    ''' Declares three text parameters in a fixed order. Every caller passes cuit, type and number
    ''' in that order, because ConsultaConParametros assigns values by position.
    ''' </summary>
    Private Const ParamComprobante As String = "PARAMETERS pCuit Text ( 255 ), pTipo Text ( 255 ), pNumero Text ( 255 ); "

    ''' <summary>
    ''' Creates a temporary QueryDef; an empty name keeps it from being saved in the database.
    ''' Values are assigned by position as strings, so Nothing becomes an empty string. The caller
    ''' decides whether to open it or Execute it.
    ''' </summary>
    Private Function ConsultaConParametros(Db As Database, Sql As String, ParamArray Valores() As Object) As QueryDef
        Dim Qd As QueryDef = Db.CreateQueryDef("", Sql)
        For k As Integer = 0 To Valores.Length - 1
            Qd.Parameters(k).Value = Convert.ToString(Valores(k))
        Next
        Return Qd
    End Function

End Class
