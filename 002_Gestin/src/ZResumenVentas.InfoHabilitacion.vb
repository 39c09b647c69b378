' Handles the Info toolbar button of a tabbed sales summary form, and decides which toolbar
' buttons are usable. On the first button of the strip, the selected tab picks the action. Most
' tabs open a related form and prefill it from the selected grid row; the Facturas and Subdiario
' tabs look up "code- name" text in database tables for this. HabilitaControles enables or
' disables the Info, Filter, Search and Print buttons from the active tab's row count, its filter
' text and Declaraciones.Liberado. It shares state with other forms through the form's Tag
' ("Presup"), Declaraciones.EsPresup and Principal.Tag.
Imports DAO

Partial Friend Class ZResumenVentas
    Inherits Form

#Region " Toolbar "

    Private Sub Tlb_Info(sender As Object, e As EventArgs) Handles _Tlb_Info0.Click, _Tlb_Info1.Click
        Cursor.Current = Cursors.WaitCursor

        Dim i As System.Windows.Forms.ToolStripItem
        Dim indice As Integer

        i = CType(sender, System.Windows.Forms.ToolStripItem)
        ' The position of the clicked item within its owning strip selects the action. Only
        ' position 0 does anything, so a click on an item at any other position just returns.
        indice = (i.Owner.Items.IndexOf(i))

        Select Case indice
            Case 0 'Facturas
                ' Each tab reads the current row of its own grid. A row must be selected, because
                ' CurrentRow is dereferenced directly.
                Select Case SSTab1.SelectedIndex
                    Case 0
                        Dim MiBase As Database
                        Dim MiRs As Recordset
                        MiBase = Declaraciones.ConectarBD(Declaraciones.MiRuta)
                        ' Appending "" turns an empty cell into an empty code, and doubling
                        ' apostrophes keeps the quoted literal intact: a code O'K becomes 'O''K'.
                        ' The query returns one column of code and name joined by "- ".
                        MiRs = MiBase.OpenRecordset("Select codigo+'- '+nombre from VCuenta where codigo='" & Replace(DGV.Item("DGVImputacion", DGV.CurrentRow.Index).Value & "", "'", "''") & "'", RecordsetTypeEnum.dbOpenSnapshot)
                        If Not MiRs.EOF Then
                            ' A form tagged "Presup" fills ZIvaventas2 and marks
                            ' Declaraciones.EsPresup as 1. Any other tag fills ZIvaventas. The
                            ' chosen form is shown only when the imputation lookup finds a row.
                            If Tag = "Presup" Then
                                Declaraciones.MuestraForm(Declaraciones.ZIvaventas2) : Declaraciones.EsPresup = 1
                                Declaraciones.ZIvaventas2.CbImp.Text = MiRs.Fields(0).Value
                            Else
                                Declaraciones.MuestraForm(ZIvaventas)
                                ZIvaventas.CbImp.Text = MiRs.Fields(0).Value
                            End If
                        End If
                        MiRs.Close()
                        ' The same lookup pattern, run against branches for the row's DGVSucursal
                        ' value, fills the branch combo of whichever form the tag selected.
                        MiRs = MiBase.OpenRecordset("Select codigo+'- '+nombre from FSucurs where codigo='" & Replace(DGV.Item("DGVSucursal", DGV.CurrentRow.Index).Value & "", "'", "''") & "'", RecordsetTypeEnum.dbOpenSnapshot)
                        If Not MiRs.EOF Then
                            If Tag = "Presup" Then
                                Declaraciones.EsPresup = 1
                                Declaraciones.ZIvaventas2.CbSuc.Text = MiRs.Fields(0).Value
                            Else
                                ZIvaventas.CbSuc.Text = MiRs.Fields(0).Value
                            End If
                        End If
                        MiRs.Close()
                        ' The salesperson lookup reuses the open connection, and both the
                        ' recordset and the database are closed after it.
                        MiRs = MiBase.OpenRecordset("Select codigo+'- '+nombre from VVende where codigo='" & Replace(DGV.Item("DGVVende", DGV.CurrentRow.Index).Value & "", "'", "''") & "'", RecordsetTypeEnum.dbOpenSnapshot)
                        If Not MiRs.EOF Then
                            If Tag = "Presup" Then
                                Declaraciones.EsPresup = 1
                                Declaraciones.ZIvaventas2.CbVen.Text = MiRs.Fields(0).Value
                            Else
                                ZIvaventas.CbVen.Text = MiRs.Fields(0).Value
                            End If
                        End If
                        MiRs.Close() : MiBase.Close()
                    Case 1 ' Articulo
                        ' Article detail opens only while Option3 is checked. CbTipo is reset to
                        ' its first entry before the article text is set.
                        If Option3.Checked Then
                            Declaraciones.MuestraForm(SResumenArticulos)
                            If SResumenArticulos.WindowState = FormWindowState.Minimized Then SResumenArticulos.WindowState = FormWindowState.Normal
                            SResumenArticulos.CbTipo.SelectedIndex = 0
                            ' The combo text is the article code and its detail, joined by a
                            ' space.
                            SResumenArticulos.CbArt.Text = DGVA.Item("DGVACodigo", DGVA.CurrentRow.Index).Value + " " + DGVA.Item("DGVADetalle", DGVA.CurrentRow.Index).Value
                        End If
                    Case 2 'Comprobante
                        If ChAgrupaNro.Checked Then
                            ' The selected row is packed into Principal.Tag as "Co" followed by
                            ' day, CUIT, imputation, number and the formatted gross amount, with
                            ' no separators. ZInfoVentas is then opened modally to read that key.
                            Principal.Tag = "Co" + DGVComp.Item("DGVCompDia", DGVComp.CurrentRow.Index).Value + DGVComp.Item("DGVCompCUIT", DGVComp.CurrentRow.Index).Value + DGVComp.Item("DGVCompImputacion", DGVComp.CurrentRow.Index).Value + DGVComp.Item("DGVCompNumero", DGVComp.CurrentRow.Index).Value + DGVComp.Item("DGVCompBruto", DGVComp.CurrentRow.Index).FormattedValue
                            ZInfoVentas.ShowDialog()
                        End If
                    Case 3 ' Percepciones
                        If ChAgrupaJur.Checked Then
                            ' With grouping by jurisdiction, the key is "OC" followed by the OP
                            ' value and the day.
                            Principal.Tag = "OC" + DGVPerc.Item("DGVPercOP", DGVPerc.CurrentRow.Index).Value.ToString + DGVPerc.Item("DGVPercDia", DGVPerc.CurrentRow.Index).Value
                            ZInfoVentas.ShowDialog()
                        End If
                    Case 4 'SubDIARIO
                        ' The cash-collection subdiary form is shown first, so its imputation
                        ' combo can be filled from the FImppag lookup right after.
                        Declaraciones.MuestraForm(ZSubdiarioCobros)
                        Dim MiBase As Database
                        Dim MiRs As Recordset
                        MiBase = Declaraciones.ConectarBD(Declaraciones.MiRuta)
                        MiRs = MiBase.OpenRecordset("Select codigo+'- '+nombre from FImppag where codigo='" & Replace(DGVP.Item("DGVPImputacion", DGVP.CurrentRow.Index).Value & "", "'", "''") & "'", RecordsetTypeEnum.dbOpenSnapshot)
                        If Not MiRs.EOF Then ZSubdiarioCobros.CbImp.Text = MiRs.Fields(0).Value
                        MiRs.Close() : MiBase.Close()
                End Select
        End Select
    End Sub
    Private Sub HabilitaControles()

        ' The four branches below repeat one rule for the grid of each tab. The final Else covers
        ' every index from 4 on.
        If SSTab1.SelectedIndex = 0 Then
            If DGV.Rows.Count = 0 Then
                _Tlb_Info.Enabled = False
                ' With no rows, the filter button is disabled only when both the tab's filter
                ' result and Filtros are empty. Otherwise it keeps its current state, so the user
                ' can still change a filter that produced an empty grid.
                If MiFiltroN.Resultado + Filtros = "" Then _Tlb_Filtro.Enabled = False
                _Tlb_Busqueda.Enabled = False
                _Tlb_Impresion3.Enabled = False
            Else
                ' With rows present, Info stays off while ChAño is checked. Otherwise it follows
                ' Declaraciones.Liberado, and the other three buttons are enabled.
                If ChAño.Checked Then _Tlb_Info.Enabled = False Else _Tlb_Info.Enabled = Declaraciones.Liberado
                _Tlb_Filtro.Enabled = True
                _Tlb_Busqueda.Enabled = True
                _Tlb_Impresion3.Enabled = True
            End If
        ElseIf SSTab1.SelectedIndex = 1 Then
            If DGVA.Rows.Count = 0 Then
                _Tlb_Info.Enabled = False
                If MiFiltroN1.Resultado + Filtros = "" Then _Tlb_Filtro.Enabled = False
                _Tlb_Busqueda.Enabled = False
                _Tlb_Impresion3.Enabled = False
            Else
                If ChAño.Checked Then _Tlb_Info.Enabled = False Else _Tlb_Info.Enabled = Declaraciones.Liberado
                _Tlb_Filtro.Enabled = True
                _Tlb_Busqueda.Enabled = True
                _Tlb_Impresion3.Enabled = True
            End If
        ElseIf SSTab1.SelectedIndex = 2 Then
            If DGVComp.Rows.Count = 0 Then
                _Tlb_Info.Enabled = False
                If MiFiltroN2.Resultado + Filtros = "" Then _Tlb_Filtro.Enabled = False
                _Tlb_Busqueda.Enabled = False
                _Tlb_Impresion3.Enabled = False
            Else
                If ChAño.Checked Then _Tlb_Info.Enabled = False Else _Tlb_Info.Enabled = Declaraciones.Liberado
                _Tlb_Filtro.Enabled = True
                _Tlb_Busqueda.Enabled = True
                _Tlb_Impresion3.Enabled = True
            End If
        ElseIf SSTab1.SelectedIndex = 3 Then
            If DGVPerc.Rows.Count = 0 Then
                _Tlb_Info.Enabled = False
                If MiFiltroN3.Resultado + Filtros = "" Then _Tlb_Filtro.Enabled = False
                _Tlb_Busqueda.Enabled = False
                _Tlb_Impresion3.Enabled = False
            Else
                If ChAño.Checked Then _Tlb_Info.Enabled = False Else _Tlb_Info.Enabled = Declaraciones.Liberado
                _Tlb_Filtro.Enabled = True
                _Tlb_Busqueda.Enabled = True
                _Tlb_Impresion3.Enabled = True
            End If
        Else
            If DGVP.Rows.Count = 0 Then
                _Tlb_Info.Enabled = False
                ' On the last tab, only MiFiltroN4 is checked, and Filtros is not taken into
                ' account.
                If MiFiltroN4.Resultado = "" Then _Tlb_Filtro.Enabled = False
                _Tlb_Busqueda.Enabled = False
                _Tlb_Impresion3.Enabled = False
            Else
                If ChAño.Checked Then _Tlb_Info.Enabled = False Else _Tlb_Info.Enabled = Declaraciones.Liberado
                _Tlb_Filtro.Enabled = True
                _Tlb_Busqueda.Enabled = True
                _Tlb_Impresion3.Enabled = True
            End If
        End If
    End Sub

#End Region
End Class
