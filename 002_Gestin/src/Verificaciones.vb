''' <summary>
''' A dialog that shows verification text in Text1 and lets the user accept it, cancel it, print it,
''' copy it or search it. Toolbar split buttons and keyboard shortcuts forward to specific dropdown
''' items through PerformClick, so each action runs in one place. Accepting stamps
''' Principal.TlbPeríodo.Tag before closing, and a plain close leaves that tag untouched.
''' </summary>
Friend Class Verificaciones
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        MyBase.WndProc(m)
        ' The base handler runs first. A left click on any child control reaches the form as a
        ' parent notification, and the cursor position, converted to client coordinates, is passed
        ' on to ClickLikeWeb.
        If m.Msg = WM_PARENTNOTIFY Then
            If m.WParam.ToInt32 = WM_LBUTTONDOWN Then ClickLikeWeb(Me, PointToClient(Cursor.Position))
        End If
    End Sub

    Private Sub Acepta_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Acepta.Click
        ' Only this path sets the tag. Cancel, Escape and the window's own close button leave its
        ' previous value in place.
        Principal.TlbPeríodo.Tag = "Sigue"
        Me.Close()
    End Sub
    '
    Private Sub Cancela_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Cancela.Click
        Me.Close()
    End Sub
    '
    Private Sub Verificaciones_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form only while Cancela is hidden.
        If e.KeyCode = System.Windows.Forms.Keys.Escape And Not Cancela.Visible Then
            Me.Close()
        ElseIf e.KeyCode = System.Windows.Forms.Keys.F4 Then
            Dim NewProcess As Process = System.Diagnostics.Process.Start("Calc.exe")
        ElseIf e.KeyCode = System.Windows.Forms.Keys.F1 Then
            Help.ShowHelp(Me.ParentForm, "Help.chm", HelpNavigator.TopicId, "2630")
        Else
            ' Ctrl+F starts a search only while the search button is enabled. Ctrl+G repeats the
            ' search without that check.
            If e.KeyCode = Keys.F And e.Control Then
                If _Tlb_Busqueda.Enabled Then _Tlb_Busqueda0.PerformClick()
            ElseIf e.KeyCode = Keys.G And e.Control Then
                _Tlb_Busqueda1.PerformClick()
            End If
        End If
    End Sub
    '
    Private Sub Verificaciones_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Owner = Principal
        AjustaFondo(Me, LetraGrande, True)
    End Sub
    '
    Private Sub Verificaciones_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        SaleForm(Me, False)
    End Sub
    '
    Private Sub Tlb_ButtonClick(ByVal Sender As Object, ByVal e As EventArgs) Handles _Tlb_Impresion.ButtonClick, _Tlb_Busqueda.ButtonClick
        Cursor.Current = Cursors.WaitCursor
        Dim BtEvt As ToolStripItem = CType(Sender, ToolStripItem)
        Text1.Focus()
        ' Items are matched by their position on the toolbar: 1 is the search split button and 3
        ' is the print split button. The search button's Tag "Repite" sends it to item 1 (repeat)
        ' instead of item 0.
        Select Case BtEvt.Owner.Items.IndexOf(BtEvt)
            Case 1
                If _Tlb_Busqueda.Tag = "Repite" Then
                    _Tlb_Busqueda1.PerformClick()
                Else
                    _Tlb_Busqueda0.PerformClick()
                End If
            Case 3
                _Tlb_Impresion0.PerformClick()
        End Select
    End Sub

    Private Sub Tlb_Impresion(ByVal Sender As Object, ByVal e As EventArgs) Handles _Tlb_Impresion4.Click, _Tlb_Impresion3.Click, _Tlb_Impresion2.Click, _Tlb_Impresion1.Click, _Tlb_Impresion0.Click, _Tlb_Impresion5.Click
        Cursor.Current = Cursors.WaitCursor
        Dim BtEvt As ToolStripItem = CType(Sender, ToolStripItem)
        Text1.Focus()
        Select Case BtEvt.Owner.Items.IndexOf(BtEvt)
            Case 0, 1, 2
                ' Item 1 sets GoPr to 1 and item 2 sets it to -1. Item 0 leaves GoPr at whatever
                ' value it last held.
                If BtEvt.Owner.Items.IndexOf(BtEvt) = 1 Then GoPr = 1
                If BtEvt.Owner.Items.IndexOf(BtEvt) = 2 Then GoPr = -1
                ImprimeRep("Resultado de verificaciones " + Controlt + " (" + Usuario + ")",
                           "ReportErrores.rdlc", Nothing, True, True, Text1.Text, "", "", 0,
                           GoPr, Me, Controlt, "", "", "", Usuario, "", True, "")
            Case 4
                ' A carriage return is appended after the text.
                My.Computer.Clipboard.SetText(Me.Text1.Text + Chr(13))
            Case 6
                CopiaPantalla(Me, ToolTip1, Tlb)
            Case 7
                ImprimePantalla(Me, True, True)
        End Select
    End Sub

    Private Sub Tlb_Busqueda(sender As Object, e As EventArgs) Handles _Tlb_Busqueda0.Click, _Tlb_Busqueda1.Click
        Cursor.Current = Cursors.WaitCursor
        Dim BtEvt As ToolStripItem = CType(sender, ToolStripItem)
        Text1.Focus()
        Select Case BtEvt.Owner.Items.IndexOf(BtEvt)
            Case 0, 1
                ' Item 0 passes True to BuscadoTx and item 1 passes False.
                BuscadoTx(Text1, IIf(BtEvt.Owner.Items.IndexOf(BtEvt) = 0, True, False), _Tlb_Busqueda, ToolTip1)
        End Select
    End Sub
End Class
