Partial Friend Class Conciliación
    Inherits System.Windows.Forms.Form

    Public WithEvents PicLoading As PictureBox
    Public WithEvents TxDif As TextBox
    Public WithEvents TxDifT As TextBox
    Public WithEvents ToolStripSeparator2 As ToolStripSeparator

    Public WithEvents ToolStripSeparator3 As ToolStripSeparator

    Public WithEvents _Tlb_Link As ToolStripButton

    ''' <summary>
    ''' The default handling runs first. Win32 sends WM_PARENTNOTIFY (&amp;H210) when a child
    ''' control is clicked, and the low word 513 is WM_LBUTTONDOWN, so a left click on any child is
    ''' passed to ClickLikeWeb at form coordinates.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        MyBase.WndProc(m)

        If m.Msg = &H210 Then
            If m.WParam.ToInt32 = 513 Then
                ClickLikeWeb(Me, PointToClient(Cursor.Position))
            End If
        End If
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        Dim ret = False

        ' Inside DGVExt, Enter is swallowed and a TAB is sent in its place, so editing moves to
        ' the next cell instead of committing and dropping a row.
        If Me.ActiveControl.Name = "DGVExt" Then
            If keyData = Keys.Enter Then
                If Not TypeOf Me.ActiveControl Is Button Then
                    ret = True
                    SendKeys.Send("{TAB}")
                End If
            ElseIf keyData = Keys.Escape Then
                ' ret stays False here, so Escape still gets its normal handling after the form is
                ' asked to close.
                Cerrar.PerformClick()
            End If
        End If

        ' The pressed key is swallowed and the separator for the locale is typed instead. Only one
        ' key is remapped for each separator; the other passes through unchanged.
        If Sep = "." Then
            If keyData = Keys.OemComma Then
                ret = True
                SendKeys.Send(".")
            End If
        Else
            If keyData = Keys.Decimal Then
                ret = True
                SendKeys.Send(",")
            End If
        End If

        Return ret

    End Function

    ''' <summary>
    ''' One handler serves three menu items. CanFocus is False while the form is hidden or disabled,
    ''' so toggling during setup does not reload the movements.
    ''' </summary>
    Private Sub ChAgrupado_CheckStateChanged(Sender As System.Object, e As System.EventArgs) Handles ChAgrupado.CheckStateChanged, ChTodos.CheckStateChanged, ChMonedaE.CheckStateChanged
        If CanFocus Then SSMovimfondos_SelectedIndexChanged(SSMovimfondos, New System.EventArgs)
    End Sub


    Private Sub Cerrar_Click(Sender As System.Object, e As System.EventArgs) Handles Cerrar.Click
        ' Escape also closes through here, so nothing closes while the form is disabled.
        If Enabled Then Close()
    End Sub
End Class
