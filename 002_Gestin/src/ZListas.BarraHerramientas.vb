Imports System.Windows.Forms
Imports DAO.OleDb

Partial Friend Class ZListas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles every toolbar button of the form. The button's position among its owner's items, not
    ''' its name, picks the action, so reordering the toolbar changes what each button does.
    ''' </summary>
    Private Sub Tlb_ButtonClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles _Tlb_A.Click, _Tlb_M.Click, _Tlb_B.Click, _Tlb_Filtro.Click, _Tlb_ListaR.Click, _Tlb_Lista.Click, _Tlb_Selecciona.Click, _Tlb_Busqueda.ButtonClick, _Tlb_Impresion.ButtonClick
        Cursor.Current = Cursors.WaitCursor
        Dim Boton As ToolStripItem = CType(Sender, ToolStripItem)
        Dim RBD As New DataSet : Dim db As DAO.Database, Rsl, RS As DAO.Recordset, t As DataGridView
        ' The selected tab picks which grid becomes t: 0 for lists, 1 for groups, any other tab
        ' for articles. Only the filter and the other non-edit actions use t.
        Select Case SSTab1.SelectedIndex
            Case 0
                t = DGVL
            Case 1
                t = DGVG
            Case Else
                t = DGVA
        End Select
        t.Focus()
        ' Add, modify and delete each call VerificoPermiso first and do nothing when it returns
        ' False.
        Select Case Boton.Owner.Items.IndexOf(Boton)
            Case 0 'Alta
                ' For the lists tab, the add dialog shows the formula box and its label. For the
                ' groups tab, only the caption is changed.
                If VerificoPermiso("VentasConfigura", "A", "B", ToolTip1, SSTab1, "") Then
                    Select Case SSTab1.SelectedIndex
                        Case 0 : ZListasaltas.TxFormula.Visible = True : ZListasaltas.Label3.Visible = True
                        Case 1 : ZListasaltas.Text = "Alta de grupos de artículos"
                    End Select
                    ZListasaltas.ShowDialog()
                End If
            Case 1 'Modifica
                If VerificoPermiso("VentasConfigura", "M", "B", ToolTip1, SSTab1, "") Then
                    Select Case SSTab1.SelectedIndex
                        Case 0 : ZListasaltas.Text = "Modificación de lista de precios"
                        Case 1 : ZListasaltas.Text = "Modificación de grupos de artículos"
                    End Select
                    ZListasaltas.ShowDialog()
                End If
            Case 2 'Borra
                If VerificoPermiso("VentasConfigura", "B", "B", ToolTip1, SSTab1, "") Then
                    Select Case SSTab1.SelectedIndex
                        Case 0
                            ' A list cannot be deleted while any VCuit row has it in its lista
                            ' column. The check reads the code from the current row of DGVL.
                            db = Declaraciones.ConectarBD(Declaraciones.MiRuta)
                            Rsl = db.OpenRecordset("Select * from " & Declaraciones.MNube & "VCuit where lista='" & Replace(Convert.ToString(DGVL("DGVLCodigo", DGVL.CurrentRow.Index).Value), "'", "''") & "'", 4)
                            If Not Rsl.EOF Then
                                Rsl.Close() : db.Close() : MsgBox("No puede eliminar una lista que se encuentra utilizada en un cliente.", MsgBoxStyle.Critical)
                            Else
                                ' The database is closed before the confirmation and reopened only
                                ' on Yes. After the DELETE, the bound data row is also deleted so
                                ' the grid matches without a reload. If that leaves nothing
                                ' selected and rows remain, the last row is selected.
                                Rsl.Close() : db.Close() : If MsgBox("¿Desea realmente eliminar la lista de precios seleccionada?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical) = MsgBoxResult.Yes Then db = Declaraciones.ConectarBD(Declaraciones.MiRuta) : db.Execute("Delete from " & Declaraciones.MNube & "VLista where codigo='" & Replace(Convert.ToString(DGVL("DGVLCodigo", DGVL.CurrentRow.Index).Value), "'", "''") & "'", 512) : db.Close() : DGVL.CurrentRow.DataBoundItem.Delete() : If DGVL.SelectedCells.Count = 0 And DGVL.Rows.Count > 0 Then DGVL.Rows(DGVL.Rows.Count - 1).Selected = True
                            End If
                        Case 1
                            ' Codes "99" and "98" are refused before any database access. The
                            ' message names them the manual and semi-automatic groups.
                            If DGVG("DGVGCodigo", DGVG.CurrentRow.Index).Value = "99" Or DGVG("DGVGCodigo", DGVG.CurrentRow.Index).Value = "98" Then
                                MsgBox("Imposible eliminar un grupo 'manual' o 'semi-automático'.", MsgBoxStyle.Critical)
                            Else
                                Dim RDt As DAO.Recordset
                                db = Declaraciones.ConectarBD(Declaraciones.MiRuta)
                                ' The group is in use if any VDetall or SStock code starts with
                                ' the two-character group code. For example, group "05" blocks
                                ' while a code "05123" exists in either table.
                                Rsl = db.OpenRecordset("Select * from " & Declaraciones.MNube & "VDetall where left(codigo,2)='" & Replace(Convert.ToString(DGVG("DGVGCodigo", DGVG.CurrentRow.Index).Value), "'", "''") & "'", 4)
                                RDt = db.OpenRecordset("Select * from " & Declaraciones.MNube & "SStock where left(codigo,2)='" & Replace(Convert.ToString(DGVG("DGVGCodigo", DGVG.CurrentRow.Index).Value), "'", "''") & "'", 4)
                                If Rsl.EOF And RDt.EOF Then
                                    ' On Yes, only the VGrupos row is deleted here. The bound row
                                    ' is then removed and the selection is restored the same way
                                    ' as for lists.
                                    Rsl.Close() : RDt.Close() : db.Close() : If MsgBox("La eliminación del grupo eliminará todos los articulos vinculados. ¿ Desea continuar?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical) = MsgBoxResult.Yes Then db = Declaraciones.ConectarBD(Declaraciones.MiRuta) : db.Execute("Delete from " & Declaraciones.MNube & "VGrupos where codigo='" & Replace(Convert.ToString(DGVG("DGVGCodigo", DGVG.CurrentRow.Index).Value), "'", "''") & "'", 512) : db.Close() : DGVG.CurrentRow.DataBoundItem.Delete() : If DGVG.SelectedCells.Count = 0 And DGVG.Rows.Count > 0 Then DGVG.Rows(DGVG.Rows.Count - 1).Selected = True
                                Else
                                    Rsl.Close() : RDt.Close() : db.Close() : MsgBox("No puede eliminar un grupo que está utilizado en la facturación y/o stock.", MsgBoxStyle.Critical)
                                End If
                            End If
                    End Select
                End If
            Case 4
                Select Case SSTab1.SelectedIndex
                    ' When FiltradoN returns True, the tab's data is reloaded and re-sorted by its
                    ' saved column and direction. Each tab keeps its own search text and filter
                    ' object.
                    Case 0 : If Declaraciones.FiltradoN(t, StB.Items.Item(0), 1, MiBusca, MiFiltroN) Then GetData(0) : DGVL.Sort(DGVL.Columns(ColumnaL), DireccionL)
                    Case 1 : If Declaraciones.FiltradoN(t, StB.Items.Item(0), 1, MiBusca1, MiFiltroN1) Then GetData(1) : DGVG.Sort(DGVG.Columns(ColumnaG), DireccionG)
                    Case 2 : If Declaraciones.FiltradoN(t, StB.Items.Item(0), 1, MiBusca2, MiFiltroN2) Then GetDataArts(True) : DGVA.Sort(DGVA.Columns(ColumnaA), DireccionA)
                End Select
            Case 5 'Buscar
                ' A Tag of "Repite" makes the main search button repeat the last search. Any other
                ' Tag starts a new one.
                If _Tlb_Busqueda.Tag = "Repite" Then _Tlb_Busqueda1.PerformClick() Else _Tlb_Busqueda0.PerformClick()
            Case 7
                ' The main print button runs the first item of the print menu.
                _Tlb_Impresion0.PerformClick()
            Case 13, 14 ' Imprimir/mail
                ' The price column is "precio" followed by the formula text of the current DGVL
                ' row, so a formula "2" reads precio2. TOTAL adds the iva percentage, so PX 100
                ' with iva 21 gives 121.
                Dim Cm As New OleDbDataAdapter("Select " & Declaraciones.MNube & "VCodigo.*, " & Declaraciones.MNube & "VGrupos.nombre as NombreGrupo, precio" + DGVL("DGVLFormula", DGVL.CurrentRow.Index).Value + " as PX, px*(1+iva/100) as TOTAL from " & Declaraciones.MNube & "VCodigo, " & Declaraciones.MNube & "VGrupos" & " where grupo=" & Declaraciones.MNube & "VGrupos" & ".codigo order by grupo, " & Declaraciones.MNube & "VCodigo.codigo", Declaraciones.StrConexion) : Cm.Fill(RBD, "Clientes")
                ' The value passed after ListaCosto is 1 for item 14 and 2 for item 13. The print
                ' menu passes 0.
                ImprimeRep("Lista de precios " & Declaraciones.Controlt & " (" & Declaraciones.Usuario & ")", "ReportZListas.rdlc", RBD, True, True, "Todos los registros", "Grupos y códigos", "", 0, Declaraciones.GoPr, Me, Declaraciones.ListaCosto, IIf(Boton.Owner.Items.IndexOf(Boton) = 14, 1, 2), "", "", Usuario, "", True, "")
            Case 16
                ' The three Tag strings differ only in their spaces. The exact text therefore
                ' decides which calling form receives the selected article.
                If Me.Tag = " and 1 = 1 " Then
                    'Se está llamando desde SResumen de artículos, devuelvo el código seleccionado
                    If DGVG("DGVGCodigo", DGVG.CurrentRow.Index).Value = "99" Then
                        ' Group "99" returns a fixed code with a label instead of an article.
                        SResumenArticulos.CbArt.Text = "9999999999 **Manual**"
                    Else
                        ' The returned text is the group code and article code joined, then a
                        ' space and the article name.
                        SResumenArticulos.CbArt.Text = DGVG("DGVGCodigo", DGVG.CurrentRow.Index).Value + DGVA("DGVACodigo", DGVA.CurrentRow.Index).Value + " " + DGVA("DGVANombre", DGVA.CurrentRow.Index).Value
                    End If
                ElseIf Me.Tag = " and 1=1 " Then 'Lista de precios de facturación - remitos
                    If DGVG("DGVGCodigo", DGVG.CurrentRow.Index).Value = "99" Then
                        ' For group "99", the fixed code is written and the cursor moves to the
                        ' name cell, so the description can be typed.
                        StockCarga.DGV("DGVCodigo", StockCarga.DGV.CurrentRow.Index).Value = "9999999999"
                        StockCarga.DGV.CurrentCell = StockCarga.DGV("DGVNombre", StockCarga.DGV.CurrentRow.Index)
                    Else
                        ' The full code is the group code followed by the article code.
                        StockCarga.DGV("DGVCodigo", StockCarga.DGV.CurrentRow.Index).Value = DGVG("DGVGCodigo", DGVG.CurrentRow.Index).Value + DGVA("DGVACodigo", DGVA.CurrentRow.Index).Value
                        StockCarga.DGV("DGVNombre", StockCarga.DGV.CurrentRow.Index).Value = DGVA("DGVANombre", DGVA.CurrentRow.Index).Value
                        ' The cursor moves to the amount column when it is shown, and otherwise to
                        ' the name column.
                        If StockCarga.DGV.Columns("DGVImporte").Visible Then
                            StockCarga.DGV.CurrentCell = StockCarga.DGV("DGVImporte", StockCarga.DGV.CurrentRow.Index)
                        Else
                            StockCarga.DGV.CurrentCell = StockCarga.DGV("DGVNombre", StockCarga.DGV.CurrentRow.Index)
                        End If
                        ' Stock is checked only while CbTipo is visible and its index is 0, 2 or
                        ' 3. The third argument is 0 for index 0 and 1 for the others.
                        If (StockCarga.CbTipo.SelectedIndex = 2 Or StockCarga.CbTipo.SelectedIndex = 0 Or StockCarga.CbTipo.SelectedIndex = 3) And StockCarga.CbTipo.Visible Then
                            StockNegativo(StockCarga.DGV("DGVCodigo", StockCarga.DGV.CurrentRow.Index).Value, StockCarga.DGV("DGVCantidad", StockCarga.DGV.CurrentRow.Index).Value.ToString(), IIf(StockCarga.CbTipo.SelectedIndex = 0, 0, 1))
                        End If
                        If StockCarga.CbTipo.SelectedIndex = 0 Then
                            ' For index 0, the valuation is quantity times the cost from
                            ' AveriguaCosto. The label then shows the column total with two
                            ' decimals. For example, 3 units at cost 12.5 add 37.5.
                            StockCarga.DGV("DGVValuación", StockCarga.DGV.CurrentRow.Index).Value = StockCarga.DGV("DGVCantidad", StockCarga.DGV.CurrentRow.Index).Value * StockCarga.AveriguaCosto(StockCarga.DGV("DGVCodigo", StockCarga.DGV.CurrentRow.Index).Value)
                            StockCarga.Lb1_2.Text = Format(Declaraciones.TotalizaColumnaGrid(StockCarga.DGV, StockCarga.DGV.Columns("DGVValuación").Index), "F2")
                        End If
                    End If
                ElseIf Me.Tag = " and 1 =1 " Then 'Listas en carga de ventas
                    ' Same as for remitos, except the description column gets the cursor. The edit
                    ' is committed at once so the grid takes the fixed code.
                    If DGVG("DGVGCodigo", DGVG.CurrentRow.Index).Value = "99" Then
                        ZVentascarga.DGV("DGVCodigo", ZVentascarga.DGV.CurrentRow.Index).Value = "9999999999"
                        ZVentascarga.DGV.CurrentCell = ZVentascarga.DGV("DGVDetalle", ZVentascarga.DGV.CurrentRow.Index)
                        ZVentascarga.DGV.CommitEdit(DataGridViewDataErrorContexts.CurrentCellChange)
                    Else
                        ZVentascarga.DGV("DGVCodigo", ZVentascarga.DGV.CurrentRow.Index).Value = DGVG("DGVGCodigo", DGVG.CurrentRow.Index).Value + DGVA("DGVACodigo", DGVA.CurrentRow.Index).Value
                        ZVentascarga.DGV("DGVDetalle", ZVentascarga.DGV.CurrentRow.Index).Value = DGVA("DGVANombre", DGVA.CurrentRow.Index).Value
                        ' The unit price is taken from a fixed row of DGVA2, row 2 when ChDesc is
                        ' checked and row 5 otherwise.
                        If ZVentascarga.ChDesc.Checked Then
                            ZVentascarga.DGV("DGVUnitario", ZVentascarga.DGV.CurrentRow.Index).Value = DGVA2("DGVA2Neto", 2).Value
                        Else
                            ZVentascarga.DGV("DGVUnitario", ZVentascarga.DGV.CurrentRow.Index).Value = DGVA2("DGVA2Neto", 5).Value
                        End If
                        ' The article's IVA is copied, except when CbTC is visible and its first
                        ' three characters are one of the listed codes. In that case IVA is 0.
                        If Not ZVentascarga.CbTC.Visible Then
                            ZVentascarga.DGV("DGVIva", ZVentascarga.DGV.CurrentRow.Index).Value = DGVA("DGVAIVA", DGVA.CurrentRow.Index).Value
                        ElseIf InStr("'019','020','021'", Strings.Left(ZVentascarga.CbTC.Text, 3)) > 0 Then
                            ZVentascarga.DGV("DGVIva", ZVentascarga.DGV.CurrentRow.Index).Value = 0
                        Else
                            ZVentascarga.DGV("DGVIva", ZVentascarga.DGV.CurrentRow.Index).Value = DGVA("DGVAIVA", DGVA.CurrentRow.Index).Value
                        End If
                        ZVentascarga.DGV.CurrentCell = ZVentascarga.DGV("DGVDetalle", ZVentascarga.DGV.CurrentRow.Index)
                        'Llana NC ventas - descuenta no stock facturado
                        If Strings.Left(ZVentascarga.DGV("DGVCodigo", ZVentascarga.DGV.CurrentRow.Index).Value, 2) <> "98" Then
                            If InStr("'003','008','013','021','053','077','095','110','112','113','114','119','197','203','208'", Strings.Left(ZVentascarga.CbTC.Text, 3)) > 0 Then
                                StockNegativo(ZVentascarga.DGV("DGVCodigo", ZVentascarga.DGV.CurrentRow.Index).Value, ZVentascarga.DGV("DGVCantidad", ZVentascarga.DGV.CurrentRow.Index).Value.ToString(), 0)
                            Else
                                StockNegativo(ZVentascarga.DGV("DGVCodigo", ZVentascarga.DGV.CurrentRow.Index).Value, ZVentascarga.DGV("DGVCantidad", ZVentascarga.DGV.CurrentRow.Index).Value.ToString(), 1)
                            End If
                            ' The cell is committed before ChDesc_CheckedChanged runs, so that
                            ' handler sees the new values. The cursor then goes to the first
                            ' column of the last row.
                            ZVentascarga.DGV.CommitEdit(DataGridViewDataErrorContexts.CurrentCellChange)
                            If ZVentascarga.ChDesc.Checked Then
                                ZVentascarga.ChDesc_CheckedChanged(Me, Nothing) : ZVentascarga.DGV.CurrentCell = ZVentascarga.DGV(0, ZVentascarga.DGV.Rows.Count - 1)
                            End If
                        End If
                    End If
                End If
                ' A pick always closes this form and returns early, so HabilitaControles is
                ' skipped.
                Me.Close() : Exit Sub
        End Select
        ' Runs after every action except a pick, refreshing the enabled state of the controls.
        HabilitaControles()
    End Sub
    ''' <summary>
    ''' Handles the items of the print drop-down. As in Tlb_ButtonClick, the item's position picks
    ''' the action and the active tab picks the data.
    ''' </summary>
    Private Sub Tlb_Impresion(ByVal Sender As Object, ByVal e As System.EventArgs) Handles _Tlb_Impresion0.Click, _Tlb_Impresion1.Click, _Tlb_Impresion2.Click, _Tlb_Impresion3.Click, _Tlb_Impresion4.Click, _Tlb_Impresion5.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Boton As ToolStripItem = CType(Sender, ToolStripItem), t As DataGridView
        Select Case SSTab1.SelectedIndex
            Case 0 : t = DGVL
            Case 1 : t = DGVG
            Case Else : t = DGVA
        End Select
        Select Case Boton.Owner.Items.IndexOf(Boton)
            Case 0, 1, 2
                ' Items 1 and 2 set GoPr to 1 and -1 before printing. Item 0 leaves GoPr as it
                ' was, and ImprimeRep receives that value.
                If Boton.Owner.Items.IndexOf(Boton) = 1 Then Declaraciones.GoPr = 1
                If Boton.Owner.Items.IndexOf(Boton) = 2 Then Declaraciones.GoPr = -1
                Dim RBD As New DataSet
                Select Case SSTab1.SelectedIndex
                    Case 0
                        ' The grid's current filter text is appended to the query, so the report
                        ' lists the same rows as the grid. FORMULA is repeated as CUENTA to fill
                        ' the shared ReportCuentas layout.
                        Dim CmA As New OleDbDataAdapter("Select CODIGO, NOMBRE, FORMULA, Usa, vlista.FORMULA as CUENTA from " & Declaraciones.MNube & "VLista where 1=1 " & MiFiltroN.Resultado & " order by codigo", Declaraciones.StrConexion) : CmA.Fill(RBD, "Clientes")
                        ' Both status bar texts and the grid's sort column and order are passed
                        ' on. DGVL must have a sorted column at this point.
                        Declaraciones.ImprimeRep("Listas de precios " & Declaraciones.Controlt & " (" & Declaraciones.Usuario & ")", "ReportCuentas.rdlc", RBD, True, True, StB.Items.Item(0).Text, StB.Items.Item(1).Text, DGVL.SortedColumn.DataPropertyName, DGVL.SortOrder, Declaraciones.GoPr, Me, "Fórmula", "", "", "", Declaraciones.Usuario, "", True, "")
                    Case 1
                        ' Groups have no counterpart for CUENTA, so an empty string fills that
                        ' column of the shared layout.
                        Dim CmA As New OleDbDataAdapter("Select CODIGO, NOMBRE, USA, '' as CUENTA from " & Declaraciones.MNube & "VGrupos where 1=1 " & MiFiltroN1.Resultado & " order by codigo", Declaraciones.StrConexion) : CmA.Fill(RBD, "Clientes")
                        Declaraciones.ImprimeRep("Grupos de artículos " & Declaraciones.Controlt & " (" & Declaraciones.Usuario & ")", "ReportCuentas.rdlc", RBD, True, True, StB.Items.Item(0).Text, StB.Items.Item(1).Text, DGVG.SortedColumn.DataPropertyName, DGVG.SortOrder, Declaraciones.GoPr, Me, "", "", "", "", Declaraciones.Usuario, "", True, "")
                    Case 2
                        ' On the articles tab, the price formula still comes from the current row
                        ' of DGVL on the lists tab, the same as in the toolbar's print action.
                        Dim Cm As New OleDbDataAdapter("Select " & Declaraciones.MNube & "VCodigo.*, " & Declaraciones.MNube & "VGrupos.nombre as NombreGrupo, precio" + DGVL("DGVLFormula", DGVL.CurrentRow.Index).Value + " as PX, px*(1+iva/100) as TOTAL from " & Declaraciones.MNube & "VCodigo, " & Declaraciones.MNube & "VGrupos" & " where grupo=" & Declaraciones.MNube & "VGrupos" & ".codigo order by grupo, " & Declaraciones.MNube & "VCodigo.codigo", Declaraciones.StrConexion) : Cm.Fill(RBD, "Clientes")
                        Declaraciones.ImprimeRep("Lista de precios " & Declaraciones.Controlt & " (" & Declaraciones.Usuario & ")", "ReportZListas.rdlc", RBD, True, True, "Todos los registros", "Grupos y códigos", "", 0, Declaraciones.GoPr, Me, Declaraciones.ListaCosto, 0, "", "", Declaraciones.Usuario, "", True, "")
                End Select
            Case 4
                ' Exports the grid of the active tab, chosen above.
                ExpExcel(t, ToolTip1)
            Case 6
                ' CopiaPantalla and ImprimePantalla act on the whole form, not only on the active
                ' grid.
                CopiaPantalla(Me, ToolTip1, Tlb)
            Case 7
                ImprimePantalla(Me, True, True)
        End Select
    End Sub
End Class
