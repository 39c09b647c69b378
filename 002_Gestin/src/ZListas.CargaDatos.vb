' Three grids on separate tabs share one toolbar: DGVL is filled from VLista, DGVG from VGrupos,
' and DGVA from VCodigo rows of the group current in DGVG, while DGVA2 holds a price breakdown for
' one DGVA row. GetData and GetDataArts rebuild their SQL from each tab's filter Resultado plus
' Filtros (and FiltrosArt for DGVA), refill the grid through LlenaDGV, and then try to return to
' the previous scroll position and current cell. HabilitaControles sets the toolbar and the third
' tab from the selected tab and the row counts, so it must run after each reload. ActualizaMDB
' writes the current DGVA row back to VCodigo through DAO, matching on ID.
Partial Friend Class ZListas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both search buttons share this handler. The button at index 0 in its owner's items passes
    ''' True to Buscado and any other passes False, and the result goes to MiBusca, MiBusca1 or
    ''' MiBusca2, so each tab keeps its own search state.
    ''' </summary>
    Private Sub Tlb_Busqueda(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Tlb_Busqueda0.Click, _Tlb_Busqueda1.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Dim obj As ToolStripItem = DirectCast(sender, ToolStripItem)
        Select Case SSTab1.SelectedIndex
            Case 0
                MiBusca = Buscado(DGVL, IIf(obj.Owner.Items.IndexOf(obj) = 0, True, False), _Tlb_Busqueda, ToolTip1)
            Case 1
                MiBusca1 = Buscado(DGVG, IIf(obj.Owner.Items.IndexOf(obj) = 0, True, False), _Tlb_Busqueda, ToolTip1)
            Case Else
                MiBusca2 = Buscado(DGVA, IIf(obj.Owner.Items.IndexOf(obj) = 0, True, False), _Tlb_Busqueda, ToolTip1)
        End Select
    End Sub

    Private Sub HabilitaControles()
        Dim MiDGV As DataGridView
        ' Any tab index other than 0 or 1 maps to DGVA, here and in the other tab switches.
        Select Case SSTab1.SelectedIndex
            Case 0
                MiDGV = DGVL
            Case 1
                MiDGV = DGVG
            Case Else
                MiDGV = DGVA
        End Select
        'Alta 
        _Tlb_A.Enabled = True
        'Modifica o Elimina, Imprimir
        If MiDGV.Rows.Count = 0 Then
            _Tlb_M.Enabled = False
            _Tlb_B.Enabled = False
            Select Case SSTab1.SelectedIndex
                Case 0
                    If MiFiltroN.Resultado + Filtros = "" Then _Tlb_Filtro.Enabled = False
                Case 1
                    If MiFiltroN1.Resultado + Filtros = "" Then _Tlb_Filtro.Enabled = False
                Case Else
                    If MiFiltroN2.Resultado + Filtros = "" Then _Tlb_Filtro.Enabled = False
            End Select
            _Tlb_Busqueda.Enabled = False
            _Tlb_Impresion3.Enabled = False
        Else
            _Tlb_M.Enabled = True
            _Tlb_B.Enabled = True
            _Tlb_Filtro.Enabled = True
            _Tlb_Busqueda.Enabled = True
            ' Printing needs both rows and Liberado.
            _Tlb_Impresion3.Enabled = Liberado
        End If

        ' On the item tab, add, modify and delete are always disabled whatever the row count.
        ' Changes there go through the grid itself, whose ReadOnly and AllowUserToAddRows are set
        ' from the VentasConfigura checks below.
        If SSTab1.SelectedIndex = 2 Then
            LbBuscaArts.Visible = True
            TxBuscaArts.Visible = True
            _Tlb_A.Enabled = False
            _Tlb_M.Enabled = False
            _Tlb_B.Enabled = False
            _Tlb_ListaR.Enabled = True
            _Tlb_Lista.Enabled = True
            Tlb_AjustaValores.Enabled = Liberado
        Else
            LbBuscaArts.Visible = False
            TxBuscaArts.Visible = False
            ' The item tab can be entered only when both DGVL and DGVG have rows, because its
            ' query and price breakdown read DGVG's and DGVL's current rows.
            If DGVL.Rows.Count = 0 Or DGVG.Rows.Count = 0 Then
                SSTab1.TabPages.Item(2).Enabled = False
            Else
                SSTab1.TabPages.Item(2).Enabled = True
            End If
            _Tlb_ListaR.Enabled = False
            _Tlb_Lista.Enabled = False
            Tlb_AjustaValores.Enabled = False

        End If

        ' These permission checks run on every call: the "M" check controls ReadOnly and the "A"
        ' check controls the new-row line.
        DGVA.ReadOnly = Not VerificoPermiso("VentasConfigura", "M", "N", Nothing, Nothing, "")
        DGVA.AllowUserToAddRows = VerificoPermiso("VentasConfigura", "A", "N", Nothing, Nothing, "")
        If SSTab1.SelectedIndex = 2 Then
            ' Outside tab 2 Selecciona is left as it was; on tab 2 it is enabled only when the
            ' form's Tag is not empty.
            If Tag <> "" Then
                _Tlb_Selecciona.Enabled = True
            Else
                _Tlb_Selecciona.Enabled = False
            End If
        End If
    End Sub

    Public Sub GetData(Tab As Integer)
        Cursor.Current = Cursors.WaitCursor
        Dim X1, Y1 As Integer
        Dim C1, C2 As Integer
        ' If there is no current cell, X1, Y1, C1 and C2 stay 0, so the restore below aims at cell
        ' (0,0).
        If Not DGVL.CurrentCell Is Nothing Then
            If Not DGVL.FirstDisplayedCell Is Nothing Then X1 = DGVL.FirstDisplayedCell.ColumnIndex : Y1 = DGVL.FirstDisplayedCell.RowIndex
            C1 = DGVL.CurrentCell.ColumnIndex
            C2 = DGVL.CurrentCell.RowIndex
        End If
        If Tab = 0 Then
            ' "where 1=1" lets every filter fragment start with " and ..."; with all filters empty
            ' the whole view is returned, ordered by codigo.
            LlenaDGV(StrConexion, "Select codigo, nombre, formula, usa from " & MNube & "VLista where 1=1 " & MiFiltroN.Resultado & Filtros & " order by codigo", DGVL, False)
            StB.Items(2).Text = "Total: " & DGVL.RowCount & " registros"
        Else
            LlenaDGV(StrConexion, "Select codigo, nombre, usa from " & MNube & "VGrupos where 1=1 " & MiFiltroN1.Resultado & Filtros & " order by codigo", DGVG, False)
            StB.Items(2).Text = "Total: " & DGVG.RowCount & " registros"
        End If
        HabilitaControles()
        ' Errors from the restore are swallowed because the saved indices may no longer exist
        ' after the reload. For example, row 40 was current but the new filter leaves 10 rows, so
        ' the grid indexer throws.
        Try
            DGVL.FirstDisplayedCell = DGVL.Item(X1, Y1)
            DGVL.CurrentCell = DGVL.Item(C1, C2)
        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Ubica = False skips the position restore; the text search uses this because its result set
    ''' changes with every keystroke.
    ''' </summary>
    Private Sub GetDataArts(Optional Ubica As Boolean = True)
        Cursor.Current = Cursors.WaitCursor
        Dim X1, Y1 As Integer
        Dim C1, C2 As Integer
        If Not DGVA.CurrentCell Is Nothing And Not DGVA.FirstDisplayedCell Is Nothing Then
            X1 = DGVA.FirstDisplayedCell.ColumnIndex
            Y1 = DGVA.FirstDisplayedCell.RowIndex
            C1 = DGVA.CurrentCell.ColumnIndex
            C2 = DGVA.CurrentCell.RowIndex
        End If
        ' The group value comes from DGVG's current row, so DGVG must have a current row before
        ' this runs. iva is formatted with the database's Format(...,'Fixed').
        LlenaDGV(StrConexion, "Select codigo, nombre, costo, margen, precio, format(" & MNube & "vcodigo.iva,'Fixed') as iva, iibb, costoad, costoporc, usa, obs, grupo, ID from " & MNube & "VCodigo where grupo='" + DGVG.Item("DGVGCodigo", DGVG.CurrentRow.Index).Value & "'" & MiFiltroN2.Resultado & Filtros & FiltrosArt & " order by codigo",
            DGVA, False)
        StB.Items(0).Text = MiFiltroN2.TextoFiltro
        ' While AllowUserToAddRows is on, the blank new-row line counts in RowCount. For example,
        ' 11 grid rows with the new-row line show "Total: 10 registros".
        StB.Items(2).Text = "Total: " & DGVA.RowCount - IIf(DGVA.AllowUserToAddRows, 1, 0) & " registros"
        If Ubica = True Then
            Try
                DGVA.FirstDisplayedCell = DGVA.Item(X1, Y1)
                DGVA.CurrentCell = DGVA.Item(C1, C2)
            Catch

            End Try
        End If

    End Sub

    ''' <summary>
    ''' Fills the six DGVA2 rows for DGVA row Fila: 0 the item price, 1 the DGVL formula and what it
    ''' adds, 2 Neto, 3 and 4 percentages read from DGVA2Formula rows 3 and 4, and 5 their sum. Neto
    ''' is found by appending the current DGVL formula text to Invierte(price) and evaluating the
    ''' result with Convierte, which has 0 as its fallback argument.
    ''' </summary>
    Private Sub LlenaDGVA2(Fila As Integer)
        If Not NulltoNada(DGVA("DGVACodigo", Fila).Value) = "" Then
            Dim Neto As Double = CDbl(Convierte(Invierte(DGVA("DGVAPrecio", Fila).Value.ToString) & DGVL("DGVLFormula", DGVL.CurrentRow.Index).Value, 0))
            DGVA2("DGVA2Neto", 0).Value = DGVA("DGVAPrecio", Fila).Value
            DGVA2("DGVA2Formula", 1).Value = DGVL("DGVLFormula", DGVL.CurrentRow.Index).Value
            DGVA2("DGVA2Neto", 1).Value = Neto - DGVA("DGVAPrecio", Fila).Value
            DGVA2("DGVA2Neto", 2).Value = Neto
            ' With DescUnif = 1 both percentages apply to Neto: 100 with 10 and 5 gives 10, 5 and
            ' a total of 115. Otherwise the second one compounds on the first: 10, then 110 × 5% =
            ' 5.5, giving 115.5.
            If DescUnif = 1 Then
                DGVA2("DGVA2Neto", 3).Value = Neto * DGVA2("DGVA2Formula", 3).Value / 100
                DGVA2("DGVA2Neto", 4).Value = Neto * DGVA2("DGVA2Formula", 4).Value / 100
            Else
                DGVA2("DGVA2Neto", 3).Value = Neto * DGVA2("DGVA2Formula", 3).Value / 100
                DGVA2("DGVA2Neto", 4).Value = (Neto + DGVA2("DGVA2Neto", 3).Value) * DGVA2("DGVA2Formula", 4).Value / 100
            End If
            DGVA2("DGVA2Neto", 5).Value = Neto + DGVA2("DGVA2Neto", 3).Value + DGVA2("DGVA2Neto", 4).Value
            DGVA2.CurrentCell = DGVA2(0, 5)
            For i = 0 To 5
                ' Each row's IVA is its Neto times the item's IVA percentage. With 21 and row 5 =
                ' 115.5, IVA is 24.255 and the total is 139.755.
                DGVA2("DGVA2Iva", i).Value = DGVA2("DGVA2Neto", i).Value * Nulo(DGVA("DGVAIVA", Fila).Value.ToString, 0) / 100
                DGVA2("DGVA2Total", i).Value = DGVA2("DGVA2Neto", i).Value + Nulo(DGVA2("DGVA2Iva", i).Value.ToString, 0)
            Next
        Else
            ' For a row with no code, the three computed columns are blanked and DGVA2Formula is
            ' kept.
            For i = 0 To 5
                DGVA2("DGVA2Neto", i).Value = ""
                DGVA2("DGVA2Iva", i).Value = ""
                DGVA2("DGVA2Total", i).Value = ""
            Next
        End If
    End Sub

    Private Sub CopiarTSM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopiarTSM.Click

        CopiaCeldasDGV(ActiveControl)

    End Sub

    Private Sub CortarTSM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CortarTSM.Click

        CopiaCeldasDGV(ActiveControl)
        ' Copy runs before clearing, so the cells reach the clipboard before their contents are
        ' erased.
        BorraCeldasDGV(ActiveControl)

    End Sub

    Private Sub TxBuscaArts_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TxBuscaArts.TextChanged
        If TxBuscaArts.Text.Trim = "" Then
            FiltrosArt = ""
        Else
            ' Single quotes are doubled so the typed text stays inside the SQL string literals.
            Dim Busca As String = TxBuscaArts.Text.Replace("'", "''")
            FiltrosArt = " and (codigo LIKE '*" & Busca & "*' or nombre LIKE '*" & Busca &
                         "*' or obs LIKE '*" & Busca & "*') "
            FiltrosArt = " and (instr(codigo,'" & Busca & "')>0 or instr(nombre,'" & Busca &
                         "')>0 or instr(obs,'" & Busca & "')>0) "
        End If
        ' The item grid reloads on every keystroke, without restoring the old position.
        GetDataArts(False)
    End Sub

    Private Sub PegarTSM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PegarTSM.Click

        PegaExcelaDGV(ActiveControl)

    End Sub

    Private Sub ZListas_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        'Limpio el Mode, para que pueda acomodar los cellspacings....
        DGVL.Columns("DGVLFormula").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGVL.Columns("DGVLFormula").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet

        DGVG.Columns("DGVGNombre").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGVG.Columns("DGVGNombre").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet

        DGVA.Columns("DGVAObs").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGVA.Columns("DGVAObs").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet

        DGVA2.Columns("DGVA2Detalle").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGVA2.Columns("DGVA2Detalle").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
    End Sub

    Private Sub ActualizaMDB()
        ' Rows without an ID, such as the blank new-row line, are not written.
        If NulltoNada(DGVA("DGVAID", DGVA.CurrentRow.Index).Value) <> "" Then
            Dim CONSUBDIAR As DAO.Database = ConectarBD(MiRuta)
            Dim RSSUBDIAR As DAO.Recordset = CONSUBDIAR.OpenRecordset("Select * from " & MNube &
                                                                      "VCodigo where ID=" & DGVA("DGVAID", DGVA.CurrentRow.Index).Value,
                                                                      DAO.RecordsetTypeEnum.dbOpenDynaset,
                                                                      DAO.RecordsetOptionEnum.dbSeeChanges)
            Try
            RSSUBDIAR.Edit()
            RSSUBDIAR.Fields("codigo").Value = DGVA("DGVACodigo", DGVA.CurrentRow.Index).Value
            RSSUBDIAR.Fields("nombre").Value = DGVA("DGVANombre", DGVA.CurrentRow.Index).Value
            RSSUBDIAR.Fields("grupo").Value = DGVA("DGVAGrupo", DGVA.CurrentRow.Index).Value
            RSSUBDIAR.Fields("costo").Value = DGVA("DGVACosto", DGVA.CurrentRow.Index).Value
            RSSUBDIAR.Fields("margen").Value = DGVA("DGVAMargen", DGVA.CurrentRow.Index).Value
            RSSUBDIAR.Fields("precio").Value = DGVA("DGVAPrecio", DGVA.CurrentRow.Index).Value
            ' An empty IVA or IIBB cell is stored as DBNull rather than an empty string.
            RSSUBDIAR.Fields("iva").Value = IIf(DGVA("DGVAIVA", DGVA.CurrentRow.Index).Value.ToString = "", DBNull.Value, DGVA("DGVAIVA", DGVA.CurrentRow.Index).Value)
            RSSUBDIAR.Fields("iibb").Value = IIf(DGVA("DGVAIIBB", DGVA.CurrentRow.Index).Value.ToString = "", DBNull.Value, DGVA("DGVAIIBB", DGVA.CurrentRow.Index).Value)
            RSSUBDIAR.Fields("costoad").Value = DGVA("DGVACostoAd", DGVA.CurrentRow.Index).Value
            RSSUBDIAR.Fields("costoporc").Value = DGVA("DGVACostoPorc", DGVA.CurrentRow.Index).Value
            RSSUBDIAR.Fields("usa").Value = DGVA("DGVAUsa", DGVA.CurrentRow.Index).Value
            RSSUBDIAR.Fields("obs").Value = DGVA("DGVAObs", DGVA.CurrentRow.Index).Value
            RSSUBDIAR.Update()
            Finally
            RSSUBDIAR.Close()
            CONSUBDIAR.Close()
            End Try

        End If
    End Sub


    ''' <summary>
    ''' Deletion is routed through DGVA_KeyDown with a synthetic Delete key. Full-row selection is
    ''' forced first so the current selection covers whole rows. ActiveControl must be a
    ''' DataGridView for the cast to succeed.
    ''' </summary>
    Private Sub EliminarFilaTSM_Click(sender As Object, e As EventArgs) Handles EliminarFilaTSM.Click
        Dim D2 As DataGridView = ActiveControl
        D2.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DGVA_KeyDown(D2, New KeyEventArgs(Keys.Delete))
    End Sub

    Private Sub TsbExpande_Click(sender As Object, e As EventArgs) Handles TsbExpande.Click
        ExpandeGrids(Me, DGVA, TsbExpande)
    End Sub
End Class
