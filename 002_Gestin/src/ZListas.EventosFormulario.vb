' Runs the price-list form across three tabs: lists, groups and the articles of the chosen group
' and list. Load fills the list and group grids, gives the article grid its columns and sets those
' columns by cost mode. Shown then reads the form's Tag to learn which calling form opened it and
' moves to the group and article found in that caller's current code. Changing tabs updates the
' status bar and reloads the articles. The adjust button scales the cost and price of the filtered
' articles and then reloads them.
Imports System.ComponentModel

Partial Class ZListas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs before Shown, so the grids and sort order set here are ready when Shown places the
    ''' rows. The articles tab starts disabled and Shown enables it only when a caller's code leads
    ''' to a group.
    ''' </summary>
    Private Sub ZListas_Load(Sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Me.Icon = IconoDe(Principal.TSBListas.Image)

        ' When Liberado is false, the five print buttons and the adjust button go through
        ' NoLiberado.
        If Not Liberado Then
            NoLiberado(_Tlb_Impresion1, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion2, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion3, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion4, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion5, Me, ToolTip1, 0)
            NoLiberado(Tlb_AjustaValores, Me, ToolTip1, 0)
        End If

        Me.Owner = Principal
        AjustaFondo(Me, LetraGrande, True)

        ' Any non-empty Tag means another form opened this one, and ChEnUso is ticked to show
        ' that.
        If Me.Tag <> "" Then
            ChEnUso.Checked = True
        End If

        SSTab1.TabPages(2).Enabled = False
        SSTab1.Refresh()
        LlenaCombo(StrConexion, "Select format(tasa,'Fixed') from VTasiva", DGVAIVA, 0, False)
        GetData(0)
        GetData(1)
        ' The condition 1=2 returns no rows, so this call only gives DGVA its columns; GetDataArts
        ' fills the rows later.
        LlenaDGV(StrConexion, "Select codigo, nombre, costo, margen, precio, format(" + MNube + "vcodigo.iva,'Fixed') as iva, iibb, costoad, costoporc, usa, obs, grupo, ID from " + MNube + "VCodigo where 1=2", DGVA, True)
        DGVL.Sort(DGVL.Columns(ColumnaL), DireccionL)
        DGVG.Sort(DGVG.Columns(ColumnaG), DireccionG)

        ' With ListaCosto 0, cost and margin are hidden and price stays editable; otherwise price
        ' is read-only.
        If ListaCosto = 0 Then
            DGVA.Columns("DGVACosto").Visible = False
            DGVA.Columns("DGVAMargen").Visible = False
        Else
            DGVA.Columns("DGVAPrecio").ReadOnly = True
        End If

        StB.Items(2).Text = "Total: " & DGVL.RowCount & " registros"
    End Sub

    Private Sub ZListas_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 1)
    End Sub

    Private Sub ZListas_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The three Tag values differ only in their spacing, and that spacing picks the caller. In
        ' this one the code comes from the SResumenArticulos combo: its first 2 characters are the
        ' group and characters 3 to 10 are the article. For example, "0512345678" gives group "05"
        ' and article "12345678".
        If Me.Tag = " and 1 = 1 " Then
            DGVA.EditMode = DataGridViewEditMode.EditOnF2
            SSTab1.TabPages(0).Enabled = False
            Ubicarse(DGVG.Columns("DGVGCodigo").Index, -1, True, DGVG, Microsoft.VisualBasic.Left(SResumenArticulos.CbArt.Text, 2), 0, "", 0, "", 0, "")

            ' Group "99" stops at the groups tab and loads no articles.
            If Microsoft.VisualBasic.Left(SResumenArticulos.CbArt.Text, 2) = "99" Then
                SSTab1.SelectTab(1)
            Else
                GetDataArts(True)
                SSTab1.TabPages(2).Enabled = True
                SSTab1.SelectTab(2)
                Ubicarse(DGVA.Columns("DGVACodigo").Index, -1, True, DGVA, Mid(SResumenArticulos.CbArt.Text, 3, 8), 0, "", 0, "", 0, "")
            End If
        ElseIf Me.Tag = " and 1=1 " Then
            DGVA.EditMode = DataGridViewEditMode.EditOnF2
            SSTab1.TabPages(0).Enabled = False

            If NulltoNada(StockCarga.DGV("DGVCodigo", StockCarga.DGV.CurrentRow.Index).Value) <> "" Then
                If StockCarga.DGV("DGVCodigo", StockCarga.DGV.CurrentRow.Index).Value <> "9999999999" Then
                    ' And does not short-circuit, so Ubicarse runs even for a code shorter than 2
                    ' characters. If the group is not found, or the code is too short, the user
                    ' stays on the groups tab.
                    If Ubicarse(DGVG.Columns("DGVGCodigo").Index, -1, True, DGVG, Microsoft.VisualBasic.Left(StockCarga.DGV("DGVCodigo", StockCarga.DGV.CurrentRow.Index).Value, 2), 0, "", 0, "", 0, "") And Len(StockCarga.DGV("DGVCodigo", StockCarga.DGV.CurrentRow.Index).Value) >= 2 Then
                        GetDataArts(True)
                        SSTab1.TabPages(2).Enabled = True
                        SSTab1.SelectTab(2)

                        ' A complete 10-character code with the cursor in column 2 of the stock
                        ' grid is selected at once. Exit Sub then skips the navigation label,
                        ' resize and opacity steps below. The pick waits for the dialog's loop, from
                        ' which .NET raises Shown (Mono raises it before, and the closed dialog ended
                        ' ShowDialog with an error).
                        If Ubicarse(DGVA.Columns("DGVACodigo").Index, -1, True, DGVA, Mid(StockCarga.DGV("DGVCodigo", StockCarga.DGV.CurrentRow.Index).Value, 3, 8), 0, "", 0, "", 0, "") And Len(StockCarga.DGV("DGVCodigo", StockCarga.DGV.CurrentRow.Index).Value) = 10 And StockCarga.DGV.CurrentCell.ColumnIndex = 2 Then
                            BeginInvoke(New MethodInvoker(AddressOf _Tlb_Selecciona.PerformClick))
                            Exit Sub
                        End If
                    Else
                        SSTab1.SelectTab(1)
                    End If
                Else
                    Ubicarse(DGVG.Columns("DGVGCodigo").Index, -1, True, DGVG, "99", 0, "", 0, "", 0, "")
                    SSTab1.SelectTab(1)
                End If
            Else
                SSTab1.SelectTab(1)
            End If
        ElseIf Me.Tag = " and 1 =1 " Then
            DGVA2.Visible = True
            DGVA2.Rows.Add()
            DGVA2.Rows.Add()
            DGVA2.Rows.Add()
            DGVA2.Rows.Add()
            DGVA2.Rows.Add()
            DGVA2.Rows.Add()
            DGVA2("DGVA2Detalle", 0).Value = "Precio según lista original:"
            DGVA2("DGVA2Detalle", 1).Value = "Ajuste por lista especial:"
            DGVA2("DGVA2Detalle", 2).Value = "Sub-total:"
            DGVA2("DGVA2Detalle", 3).Value = "Recargo (desc) x cliente:"
            DGVA2("DGVA2Detalle", 4).Value = "Recargo (desc) x operación:"
            DGVA2("DGVA2Detalle", 5).Value = "Precio final:"
            DGVA2("DGVA2Formula", 3).Value = ZVentascarga.LbDescCl.Text
            DGVA2("DGVA2Formula", 4).Value = ZVentascarga.TxDescOp.Text
            ' DGVA is shortened so that it ends where DGVA2 begins.
            DGVA.Height = DGVA2.Top - DGVA.Top

            ' A DescUnif of 1 labels the discounts as unified; any other value labels them as
            ' cascaded.
            If DescUnif = 1 Then
                Label4.Text = "Calculo de descuentos unificados."
            Else
                Label4.Text = "Calculo de descuentos en cascada."
            End If

            Ubicarse(DGVL.Columns("DGVLCodigo").Index, -1, True, DGVL, Microsoft.VisualBasic.Left(ZVentascarga.CbLista.Text, 2), 0, "", 0, "", 0, "")
            DGVA.EditMode = DataGridViewEditMode.EditOnF2
            SSTab1.TabPages(0).Enabled = False

            If NulltoNada(ZVentascarga.DGV("DGVCodigo", ZVentascarga.DGV.CurrentRow.Index).Value) <> "" Then
                If ZVentascarga.DGV("DGVCodigo", ZVentascarga.DGV.CurrentRow.Index).Value <> "9999999999" Then
                    If Ubicarse(DGVG.Columns("DGVGCodigo").Index, -1, True, DGVG, Microsoft.VisualBasic.Left(ZVentascarga.DGV("DGVCodigo", ZVentascarga.DGV.CurrentRow.Index).Value, 2), 0, "", 0, "", 0, "") And Len(ZVentascarga.DGV("DGVCodigo", ZVentascarga.DGV.CurrentRow.Index).Value) >= 2 Then
                        GetDataArts(True)
                        SSTab1.TabPages(2).Enabled = True
                        SSTab1.SelectTab(2)

                        ' Works like the stock-grid branch: a full 10-character code with column 2
                        ' current is picked at once.
                        If Ubicarse(DGVA.Columns("DGVACodigo").Index, -1, True, DGVA, Mid(ZVentascarga.DGV("DGVCodigo", ZVentascarga.DGV.CurrentRow.Index).Value, 3, 8), 0, "", 0, "", 0, "") And Len(ZVentascarga.DGV("DGVCodigo", ZVentascarga.DGV.CurrentRow.Index).Value) = 10 And ZVentascarga.DGV.CurrentCell.ColumnIndex = 2 Then
                            BeginInvoke(New MethodInvoker(AddressOf _Tlb_Selecciona.PerformClick))
                            Exit Sub
                        End If
                    Else
                        SSTab1.SelectTab(1)
                    End If
                Else
                    Ubicarse(DGVG.Columns("DGVGCodigo").Index, -1, True, DGVG, "99", 0, "", 0, "", 0, "")
                    SSTab1.SelectTab(1)
                End If
            Else
                SSTab1.SelectTab(1)
            End If
        Else
            ' With no recognised Tag the form opens in plain use, with focus on the lists grid.
            DGVL.Focus()
        End If

        ' Each of the three caller branches sets EditOnF2, and that setting makes LbNavega
        ' visible.
        If DGVA.EditMode = DataGridViewEditMode.EditOnF2 Then
            LbNavega.Visible = True
        End If

        ' Resize is called directly to lay out the selected tab. This step is reached only when no
        ' immediate pick has exited above.
        ZListas_Resize(SSTab1, New System.EventArgs)
        Me.Opacity = 100
    End Sub

    Private Sub SSTab1_SelectedIndexChanged(Sender As Object, e As EventArgs) Handles SSTab1.SelectedIndexChanged
        Cursor.Current = Cursors.WaitCursor
        Me.Refresh()

        ' The status bar shows the filter text, the sort column and the row count of the active
        ' grid.
        Select Case SSTab1.SelectedIndex
            Case 0
                DGVL.Focus()
                ' Going back to lists disables the articles tab, so a group has to be reached
                ' again first.
                SSTab1.TabPages(2).Enabled = False
                StB.Items(0).Text = MiFiltroN.TextoFiltro
                StB.Items(1).Text = "Orden: " & DGVL.SortedColumn.HeaderText & IIf(DGVL.SortOrder = SortOrder.Ascending, "", " (descendente)")
                StB.Items(2).Text = "Total: " & DGVL.RowCount & " registros"
            Case 1
                DGVG.Focus()
                StB.Items(0).Text = MiFiltroN1.TextoFiltro
                StB.Items(1).Text = "Orden: " & DGVG.SortedColumn.HeaderText & IIf(DGVG.SortOrder = SortOrder.Ascending, "", " (descendente)")
                StB.Items(2).Text = "Total: " & DGVG.RowCount & " registros"
            Case 2
                ' Case 2 reads the current rows of DGVL and DGVG for the labels, so both grids
                ' need a current row. Articles are reloaded on every entry and then sorted by
                ' ColumnaA and DireccionA.
                GetDataArts(True)
                DGVA.Focus()
                Label1.Text = "Lista:   " + DGVL("DGVLCodigo", DGVL.CurrentRow.Index).Value + "- " + DGVL("DGVLNombre", DGVL.CurrentRow.Index).Value
                Label2.Text = "Grupo: " + DGVG("DGVGCodigo", DGVG.CurrentRow.Index).Value + "- " + DGVG("DGVGNombre", DGVG.CurrentRow.Index).Value
                DGVA.Sort(DGVA.Columns(ColumnaA), DireccionA)
        End Select

        ZListas_Resize(SSTab1, New System.EventArgs)
        HabilitaControles()
        SSTab1.Refresh()
    End Sub

    Private Sub Tlb_AjustaValores_Click(sender As Object, e As EventArgs) Handles Tlb_AjustaValores.Click
        Dim d As DAO.Database, r As DAO.Recordset
        Dim seguir As String

        ' The default is 1. Cancel returns an empty string, which skips the whole adjustment.
        seguir = InputBox("Ingrese el coeficiente de ajuste que se aplicará sobre los datos mostrados (ejemplos: 1.50 ; 0.98).", "Ajuste de valores", 1)
        ' Dots become commas, so input like "1.50" is read with the comma as the decimal
        ' separator.
        seguir = Replace(seguir, ".", ",")

        If seguir <> "" Then
            ' Only values above 0 and up to 2 pass; for example 1.50 or 0.98 pass, while 0 or 2.5
            ' bring up the message below.
            If IsNumeric(seguir) AndAlso (CType(seguir, Double) > 0 And CType(seguir, Double) <= 2) Then
                d = ConectarBD(MiRuta)
                Try
                ' The query joins the current group's code, with quotes doubled, to
                ' MiFiltroN2.Resultado and Filtros, so only rows matching those filters change.
                r = d.OpenRecordset("Select costo, precio from " & MNube & "VCodigo where grupo='" + Replace(NulltoNada(DGVG("DGVGCodigo", DGVG.CurrentRow.Index).Value), "'", "''") + "'" & MiFiltroN2.Resultado & Filtros)

                Do While Not r.EOF
                    r.Edit()
                    ' Null fields are left as they are, and the string seguir is converted to a
                    ' number when it is multiplied. For example, a cost of 12.34 × 1.50 rounds to
                    ' 18.51, and a price of 100 × 0.98 gives 98.00.
                    If Not IsDBNull(r.Fields("Costo").Value) Then r.Fields("Costo").Value = Math.Round(r.Fields("Costo").Value * seguir, 2)
                    If Not IsDBNull(r.Fields("Precio").Value) Then r.Fields("Precio").Value = Math.Round(r.Fields("Precio").Value * seguir, 2)
                    r.Update(, 0)
                    r.MoveNext()
                Loop

                Finally
                    ' r is checked because OpenRecordset may fail before r is assigned; the
                    ' database is closed in either case.
                    If r IsNot Nothing Then r.Close()
                    d.Close()
                End Try
                ' The grid is reloaded so it shows the stored values after the adjustment.
                GetDataArts(True)
                DGVA.Focus()
            Else
                MsgBox("Se ha detectado un error en el ingreso de los parámetros de ajuste (el coeficiente no puede ser inferior a cero ni superior a dos). No se ha efectuado ajuste alguno.", vbExclamation)
            End If
        End If
    End Sub
End Class
