' Handles keyboard, mouse and grid events for the lists form. A non-empty Me.Tag puts the form in
' selection mode. In that mode, Enter on a grid row either triggers the select toolbar button or
' loads articles into tab index 2, and DGVG_RowEnter decides which of those two is enabled. Sort
' handlers record the sorted column and direction in ColumnaL/DireccionL and ColumnaG/DireccionG.
' DGVA edits are normalised before ActualizaMDB is called.
Partial Friend Class ZListas
    Inherits System.Windows.Forms.Form

    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents ToolStripSeparator4 As ToolStripSeparator

    Protected Overrides Sub WndProc(ByRef m As Message)
        ' The base handler runs first. A parent-notify message whose WParam is left-button-down
        ' then passes the cursor position, in this form's client coordinates, to ClickLikeWeb.
        MyBase.WndProc(m)

        If m.Msg = WM_PARENTNOTIFY Then
            If m.WParam.ToInt32 = WM_LBUTTONDOWN Then
                ClickLikeWeb(Me, Me.PointToClient(Cursor.Position))
            End If
        End If

    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Dim RET = False

        If keyData = Keys.Enter Then
            ' Enter on a Button is left to the base handler so the button still clicks. Any other
            ' control consumes the key.
            If TypeOf Me.ActiveControl Is Button Then
            Else
                RET = True

                If Me.ActiveControl.Name = "DGVG" And Me.Tag <> "" Then
                    If DGVG.CurrentRow Is Nothing Then
                    ElseIf DGVG("DGVGCodigo", DGVG.CurrentRow.Index).Value = "99" Then
                        Tlb_ButtonClick(_Tlb_Selecciona, New System.EventArgs)
                    Else
                        GetDataArts(True)
                        SSTab1.SelectTab(2)
                    End If
                ElseIf Me.ActiveControl.Name = "DGVA" And Me.Tag <> "" And _Tlb_Selecciona.Enabled Then
                    Tlb_ButtonClick(_Tlb_Selecciona, New System.EventArgs)
                Else
                    ' Outside the grid cases, Enter behaves like Tab.
                    SendKeys.Send("{TAB}")
                End If
            End If
        End If

        ' The comma key is replaced with "." when Sep is ".", and the keypad decimal key with ","
        ' otherwise.
        If Sep = "." Then
            If keyData = Keys.Oemcomma Then
                RET = True
                EnviaSeparador(Me, ".")
            End If
        Else
            If keyData = Keys.Decimal Then
                RET = True
                EnviaSeparador(Me, ",")
            End If
        End If

        ' OrElse skips the base handler once the key has been consumed.
        Return RET OrElse MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub Command1_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        Me.Close()
    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        Dim DGV As DataGridView = TryCast(Me.ActiveControl, DataGridView)
        ' The context menu opens only while a DataGridView has focus.
        If DGV Is Nothing Then e.Cancel = True : Exit Sub
        ManejarContextMenu(Me.ContextMenuStrip1, DGV)
    End Sub

    Private Sub DGVL_Sorted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DGVL.Sorted
        StB.Items(1).Text = "Orden: " & DGVL.SortedColumn.HeaderText & IIf(DGVL.SortOrder = SortOrder.Ascending, "", " (descendente)")
        ColumnaL = DGVL.SortedColumn.Index
        ' SortOrder is None=0, Ascending=1, Descending=2, so this stores 0 for ascending and 1 for
        ' descending.
        DireccionL = DGVL.SortOrder - 1
    End Sub

    Private Sub DGVG_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVG.RowEnter
        ' The guard checks cell (0,0) of the grid, not the entered row.
        If Not IsNothing(sender(0, 0).Value) Then
            ' Tab 2 is disabled for "99" rows or while tab 0 is showing. Selecting is allowed only
            ' in selection mode.
            If DGVG("DGVGCodigo", e.RowIndex).Value = "99" Or SSTab1.SelectedIndex = 0 Then
                SSTab1.TabPages(2).Enabled = False
                If Me.Tag <> "" Then
                    _Tlb_Selecciona.Enabled = True
                Else
                    _Tlb_Selecciona.Enabled = False
                End If
            Else
                SSTab1.TabPages(2).Enabled = True
                _Tlb_Selecciona.Enabled = False
            End If

            SSTab1.Refresh()
        End If
    End Sub

    Private Sub DGVG_Sorted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DGVG.Sorted
        StB.Items(1).Text = "Orden: " & DGVG.SortedColumn.HeaderText & IIf(DGVG.SortOrder = SortOrder.Ascending, "", " (descendente)")
        ColumnaG = DGVG.SortedColumn.Index
        DireccionG = DGVG.SortOrder - 1
    End Sub

    Private Sub DGVA_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVA.CellValidated
        ' These steps run only for a cell that was being edited.
        If DGVA.IsCurrentCellInEditMode Then
            If e.ColumnIndex = DGVA.Columns("DGVACodigo").Index Then
                If DGVA("DGVACodigo", e.RowIndex).Value.ToString <> "" Then
                    ' The code is zero-padded to 8 digits: "123" gives Val 123, then "
                    ' 123", then "0000000000123", and finally "00000123". Non-numeric text gives
                    ' "00000000".
                    DGVA("DGVACodigo", e.RowIndex).Value = Microsoft.VisualBasic.Right(Replace("          " & Microsoft.VisualBasic.Left(Val(DGVA("DGVACodigo", e.RowIndex).Value.ToString), 8), " ", "0"), 8)
                End If
            ElseIf e.ColumnIndex = DGVA.Columns("DGVACostoPorc").Index Then
                ' The entered percentage is stored as a fraction, so 15 becomes 0.15.
                DGVA("DGVACostoPorc", e.RowIndex).Value = DGVA("DGVACostoPorc", e.RowIndex).Value / 100
            Else
                If DGVA2.Visible = True Then LlenaDGVA2(e.RowIndex)
            End If
            ' Every edited column, not only the two handled above, is written back through
            ' ActualizaMDB.
            ActualizaMDB()
        End If
    End Sub
End Class
