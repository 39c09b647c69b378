' Decides which toolbar buttons on the purchases summary form can be used, based on the selected
' tab and whether that tab's grid has rows. Tabs 0, 1 and 2 pair with DGV, DGVComp and DGVPerc and
' their own filter objects, and any other tab index uses DGVP. An empty grid turns off the info,
' search and print buttons. A grid with rows turns on filter, search and print, while info also
' depends on ChAño and Declaraciones.Liberado.
Partial Class ResumenCompras
    Inherits System.Windows.Forms.Form

    Private Sub HabilitaControles()

        If SSTab1.SelectedIndex = 0 Then
            If DGV.Rows.Count = 0 Then
                _Tlb_Info.Enabled = False
                ' The filter button is turned off only when neither this tab's filter result nor
                ' Filtros holds any text; otherwise it keeps its current state, so a filter that
                ' leaves no rows can still be reached and changed. Example: Resultado "" joined
                ' with Filtros "" gives "", which disables the button.
                If MiFiltroN.Resultado & Filtros = "" Then
                    _Tlb_Filtro.Enabled = False
                End If
                _Tlb_Busqueda.Enabled = False
                _Tlb_Impresion3.Enabled = False
            Else
                ' While ChAño is checked, info stays off even when there are rows; otherwise it
                ' follows Declaraciones.Liberado.
                If ChAño.Checked = True Then
                    _Tlb_Info.Enabled = False
                Else
                    _Tlb_Info.Enabled = Declaraciones.Liberado
                End If
                _Tlb_Filtro.Enabled = True
                _Tlb_Busqueda.Enabled = True
                _Tlb_Impresion3.Enabled = True
            End If
        ElseIf SSTab1.SelectedIndex = 1 Then
            If DGVComp.Rows.Count = 0 Then
                _Tlb_Info.Enabled = False
                If MiFiltroN1.Resultado & Filtros = "" Then
                    _Tlb_Filtro.Enabled = False
                End If
                _Tlb_Busqueda.Enabled = False
                _Tlb_Impresion3.Enabled = False
            Else
                If ChAño.Checked = True Then
                    _Tlb_Info.Enabled = False
                Else
                    _Tlb_Info.Enabled = Declaraciones.Liberado
                End If
                _Tlb_Filtro.Enabled = True
                _Tlb_Busqueda.Enabled = True
                _Tlb_Impresion3.Enabled = True
            End If
        ElseIf SSTab1.SelectedIndex = 2 Then
            If DGVPerc.Rows.Count = 0 Then
                _Tlb_Info.Enabled = False
                If MiFiltroN2.Resultado & Filtros = "" Then
                    _Tlb_Filtro.Enabled = False
                End If
                _Tlb_Busqueda.Enabled = False
                _Tlb_Impresion3.Enabled = False
            Else
                If ChAño.Checked = True Then
                    _Tlb_Info.Enabled = False
                Else
                    _Tlb_Info.Enabled = Declaraciones.Liberado
                End If
                _Tlb_Filtro.Enabled = True
                _Tlb_Busqueda.Enabled = True
                _Tlb_Impresion3.Enabled = True
            End If
        Else
            If DGVP.Rows.Count = 0 Then
                _Tlb_Info.Enabled = False
                ' Unlike the other tabs, Filtros is not joined in here, so only MiFiltroN3 decides
                ' whether the filter button is turned off.
                If MiFiltroN3.Resultado = "" Then
                    _Tlb_Filtro.Enabled = False
                End If
                _Tlb_Busqueda.Enabled = False
                _Tlb_Impresion3.Enabled = False
            Else
                If ChAño.Checked = True Then
                    _Tlb_Info.Enabled = False
                Else
                    _Tlb_Info.Enabled = Declaraciones.Liberado
                End If
                _Tlb_Filtro.Enabled = True
                _Tlb_Busqueda.Enabled = True
                _Tlb_Impresion3.Enabled = True
            End If
        End If

    End Sub
End Class
