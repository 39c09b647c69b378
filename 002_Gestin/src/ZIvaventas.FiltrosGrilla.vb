' Event handlers for a form built around the grid DGV, covering its filter controls, toolbar
' actions, context menu and painting. Combo and checkbox changes rebuild the shared Filtros string
' or toggle the period checkboxes, then call GetData to reload. The remit action copies a budget's
' detail rows into a table named from UID before opening StockCarga. Grid events recolour rows,
' keep the sort state in Columna and Direccion, and refresh toolbar state through
' HabilitaControles.
Imports System.ComponentModel
Partial Friend Class ZIvaventas
    Inherits System.Windows.Forms.Form
    Public WithEvents ToolStripSeparator6 As ToolStripSeparator

    ''' <summary>
    ''' The parent receives WM_PARENTNOTIFY when a child control is clicked, so clicks on child
    ''' controls are caught here. The cursor position is converted to client coordinates before
    ''' ClickLikeWeb is called.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)

        MyBase.WndProc(m)
        If m.Msg = WM_PARENTNOTIFY Then
            ' Clic izquierdo sobre un control hijo
            If m.WParam.ToInt32 = WM_LBUTTONDOWN Then
                ClickLikeWeb(Me, PointToClient(Cursor.Position)) ' Detecta el control bajo el cursor
            End If

        End If

    End Sub


    Private Sub CbImp_SelectedIndexChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles CbImp.SelectedIndexChanged, CbMon.SelectedIndexChanged, CbPV.SelectedIndexChanged, CbSuc.SelectedIndexChanged, CbVen.SelectedIndexChanged
        ' CanFocus is false while the form is hidden or disabled, so changes made then trigger no
        ' filtering or reload.
        If Not Me.CanFocus Then Exit Sub

        ' Filtros is rebuilt from every combo each time, and each clause starts with " and " so it
        ' can be appended to an existing condition. Index 0 adds no filter. For example, CbSuc
        ' text "03 - X" gives " and sucursal='03'".
        Filtros = ""
        If CbImp.SelectedIndex > 0 Then Filtros &= " and imputacion='" & Replace(Microsoft.VisualBasic.Left(CbImp.Text, 2), "'", "''") & "'"
        If CbSuc.SelectedIndex > 0 Then Filtros &= " and sucursal='" & Replace(Microsoft.VisualBasic.Left(CbSuc.Text, 2), "'", "''") & "'"
        If CbVen.SelectedIndex > 0 Then Filtros &= " and vende='" & Replace(Microsoft.VisualBasic.Left(CbVen.Text, 2), "'", "''") & "'"
        ' The column checked depends on Me.Tag: the budget table's numero for "Presup" or
        ' "PresupF", otherwise the sales table's. Its first four characters are compared with the
        ' CbPV text.
        If CbPV.SelectedIndex > 0 Then Filtros &= " and left(" & IIf(Me.Tag = "Presup" Or Me.Tag = "PresupF", MNube & "vpresup.numero", MNube & "vventas.numero") & ",4)='" & Replace(CbPV.Text, "'", "''") & "'"
        ' moneda is compared unquoted with the first character of the CbMon text.
        If CbMon.SelectedIndex > 0 Then Filtros &= " and moneda=" & Microsoft.VisualBasic.Left(CbMon.Text, 1)
        Sender.tooltiptext = Sender.text
        GetData()
    End Sub

    Private Sub ChTodos_CheckedChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles ChTodos.CheckedChanged, ChAño.CheckedChanged
        If Not Me.CanFocus Then Exit Sub
        ' The two checkboxes exclude each other. Checking one while the other is set clears the
        ' other and exits. Clearing it raises this handler again, and that second pass calls
        ' GetData, so only one reload happens.
        If Sender.name = "ChTodos" Then
            If ChTodos.Checked And ChAño.Checked Then
                ChAño.Checked = False
                Exit Sub
            End If
        ElseIf Sender.name = "ChAño" Then
            If ChAño.Checked And ChTodos.Checked Then
                If ChTodos.Checked Then
                    ChTodos.Checked = False
                    Exit Sub
                End If
            End If
        End If

        GetData()

        ' DGVSubdiario is shown only while either checkbox is set.
        If ChTodos.Checked Or ChAño.Checked Then
            DGV.Columns("DGVSubdiario").Visible = True
        Else
            DGV.Columns("DGVSubdiario").Visible = False
        End If
        DGV.Focus()
    End Sub

    Private Sub Command1_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles Command1.Click
        Me.Close()
    End Sub

    Private Sub TlbFacturar_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles TlbFacturar.Click
        DGV.Focus()
        ' Tag is set to "PresupF" only for the Tlb_ButtonClick call on _Tlb_M, then set back to
        ' "Presup".
        Me.Tag = "PresupF"
        Tlb_ButtonClick(_Tlb_M, New System.EventArgs())
        Me.Tag = "Presup"
        HabilitaControles(DGV.CurrentRow.Index)
    End Sub

    Private Sub TlbRemitir_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles TlbRemitir.Click
        DGV.Focus()
        Dim M As DAO.Database = ConectarBD(MiRuta)
        Dim Rs As DAO.Recordset = M.OpenRecordset("Select * from " & MNube & "VPresupDet where orden=255 and numero='" & Replace(NulltoNada(DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value), "'", "''") & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        ' If the budget has no detail row with orden 255, all its rows are copied with their unit
        ' prices unchanged. Otherwise the rows with orden 255 are left out and the footer
        ' discounts are folded into each unit price. Each SELECT INTO creates the UID & "St" table
        ' with empty NUMERO and depósito columns.
        If Rs.EOF Then
            M.Execute("Select date() as FECHA, CANTIDAD, " & MNube & "VPresupdet.codigo as CODIGO, Detalle, unitario as IMPORTE, importe as TOTAL, '' as NUMERO, '' as depósito into " & UID & "St from " & MNube & "VPresupDet where numero='" & Replace(NulltoNada(DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value), "'", "''") & "'")
        Else
            MsgBox("Importante:" & vbCrLf & "Los descuentos efectuados al pie del presupuesto serán prorrateados entre todos los artículos remitidos.", MsgBoxStyle.Information)
            ' With DescUnif = 1 the two discounts are added before being applied; otherwise they
            ' are compounded. For example, unitario 100 with DescOp 10 and DescCl 5 gives 115 when
            ' added and 100*1.1*1.05 = 115.5 when compounded.
            If DescUnif = 1 Then
                M.Execute("Select date() as FECHA, CANTIDAD, " & MNube & "VPresupdet.codigo as CODIGO, Detalle, unitario*(1+(DescOp+DescCl)/100) as IMPORTE, importe as TOTAL, '' as NUMERO, '' as depósito into " & UID & "St from " & MNube & "VPresupDet, " & MNube & "VPresup where " & MNube & "VPresupdet.numero=" & MNube & "VPresup.numero and " & MNube & "VPresupdet.numero='" & Replace(NulltoNada(DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value), "'", "''") & "' and orden<>255")
            Else
                M.Execute("Select date() as FECHA, CANTIDAD, " & MNube & "VPresupdet.codigo as CODIGO, Detalle, unitario*(1+DescOp/100)*(1+DescCl/100) as IMPORTE, importe as TOTAL, '' as NUMERO, '' as depósito into " & UID & "St from " & MNube & "VPresupDet, " & MNube & "VPresup where " & MNube & "VPresupdet.numero=" & MNube & "VPresup.numero and " & MNube & "VPresupdet.numero='" & Replace(NulltoNada(DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value), "'", "''") & "' and orden<>255")
            End If
        End If
        Rs.Close()
        Rs = M.OpenRecordset("Select codigo from FSucurs where (usa=1 and depósito=1)", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        ' A DAO snapshot's RecordCount counts only the records visited so far, so MoveLast is
        ' needed first. depósito is filled only when exactly one branch matches.
        If Not Rs.EOF Then Rs.MoveLast(0)
        If Rs.RecordCount = 1 Then M.Execute("update " & UID & "St set depósito='" & Replace(NulltoNada(Rs.Fields("Codigo").Value), "'", "''") & "'")
        Rs.Close()
        M.Close()
        StockCarga.Text = "Carga de movimientos de stock (por presupuesto)"
        StockCarga.ShowDialog()
        ' Falls back to row 0 when the grid has no current row after the dialog closes.
        If IsNothing(DGV.CurrentRow) Then
            HabilitaControles(0)
        Else
            HabilitaControles(DGV.CurrentRow.Index)
        End If
    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ContextMenuStrip1.Opening
        Dim mac As DataGridView = TryCast(ActiveControl, DataGridView)
        ' The menu opens only when the active control is a DataGridView; otherwise opening is
        ' cancelled.
        If mac Is Nothing Then e.Cancel = True : Exit Sub
        ManejarContextMenu(ContextMenuStrip1, mac)
    End Sub

    Private Sub DGV_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles DGV.CellFormatting
        If DGV.CurrentCell Is Nothing Then Exit Sub
        PintaDGV(sender, e, True)
        If RECE = 1 Then
            Try
                ' MiMatrizRECE is joined with vbNullChar delimiters and searched for the number's
                ' first four characters wrapped in the same delimiter. Only whole entries match,
                ' so "0001" does not match an entry "00012". Matching rows with an empty DGVCAE
                ' turn red, or orange on the current row.
                If InStr(1, vbNullChar & Join(MiMatrizRECE, vbNullChar) & vbNullChar, vbNullChar & Microsoft.VisualBasic.Left(NulltoNada(DGV.Item("DGVNumero", e.RowIndex).Value), 4) & vbNullChar) > 0 And NulltoNada(DGV.Item("DGVCAE", e.RowIndex).Value) = "" Then
                    If e.RowIndex = DGV.CurrentRow.Index Then
                        e.CellStyle.ForeColor = Color.Orange
                        e.CellStyle.SelectionForeColor = Color.Orange
                    Else
                        e.CellStyle.ForeColor = Color.Red
                    End If
                Else
                    ' Rows that do not match reset the grid's default text colours, based on
                    ' FondoClaro.
                    If FondoClaro = 0 Then
                        DGV.RowsDefaultCellStyle.ForeColor = Color.White
                    Else
                        DGV.RowsDefaultCellStyle.ForeColor = Color.Black
                    End If
                    DGV.RowsDefaultCellStyle.SelectionForeColor = Color.White
                End If

            Catch
            End Try
        End If
    End Sub

    Private Sub DGV_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs) Handles DGV.CellPainting
        ResaltaDGV(e, MiBusca)
    End Sub


    Private Sub DGV_ColumnWidthChanged(ByVal sender As Object, ByVal e As DataGridViewColumnEventArgs) Handles DGV.ColumnWidthChanged
        ' Skipped while the grid has fewer than 12 columns or the form cannot take focus.
        If DGV.Columns.Count < 12 Or Not Me.CanFocus Then Exit Sub
        AjustaTx()
    End Sub

    Private Sub DGV_RowEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DGV.RowEnter
        ' sender(0, 0) is the grid's default indexer, giving the cell at column 0, row 0. Nothing
        ' happens while that cell has no value.
        If IsNothing(sender(0, 0).Value) Then Exit Sub
        If ChTodos.Checked Then
            ' With ChTodos set, _Tlb_B is enabled only when DGVSubdiario exceeds Limite or Super
            ' is true.
            If DGV.Item("DGVSubdiario", e.RowIndex).Value > Limite Or Super Then
                _Tlb_B.Enabled = True
            Else
                _Tlb_B.Enabled = False
            End If
        End If
        HabilitaControles(e.RowIndex)
    End Sub

    Private Sub DGV_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles DGV.Scroll
        If e.ScrollOrientation = ScrollOrientation.HorizontalScroll Then AjustaTx()
    End Sub

    Private Sub DGV_Sorted(ByVal sender As Object, ByVal e As EventArgs) Handles DGV.Sorted
        StB.Items(1).Text = "Orden: " & DGV.SortedColumn.HeaderText & IIf(DGV.SortOrder = SortOrder.Ascending, "", " (descendente)")
        Columna = DGV.SortedColumn.Index
        ' SortOrder has Ascending = 1 and Descending = 2, so Direccion becomes 0 for ascending and
        ' 1 for descending.
        Direccion = DGV.SortOrder - 1
    End Sub

    Private Sub DGV_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DGV.SelectionChanged
        SumaCeldas(sender, ToolTip1)
    End Sub
End Class
