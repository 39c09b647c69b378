' Handles the imputation combos and key handling of a collection receipt form. Pressing Enter
' moves focus onward, and the decimal key is rewritten to the local separator `Sep`. When the
' collector or imputation combo gets focus while empty, it is pre-filled from this CUIT's
' most-used past choice, and a tooltip lists its history. The trailing characters of the
' imputation text decide which frame shows and how the form is sized. Cancel either re-dates or
' deletes this receipt's VValore rows, which are keyed by module "OC" plus `Puntero`, depending on
' whether `Principal.Tag` marks the form as opened from ZSubdiarioCobros.
Partial Friend Class ZOrdencobro
    Inherits System.Windows.Forms.Form

    Public WithEvents Lbtotal90 As TextBox
    Public WithEvents LbCuit As Label
    Public WithEvents BtContinúa As Button
    Public WithEvents CmDetalleIIBB As Button
    Public WithEvents TxCambio As TextBox
    Public WithEvents Label26 As Label
    Public WithEvents Text1 As TextBox
    Public WithEvents Label14 As Label
    Public WithEvents TxTotal As TextBox
    Public WithEvents CbImppagEf As ComboBox

    ''' <summary>
    ''' Returns True only for keys it has handled itself; False lets the key go on to the focused
    ''' control's normal handling, so a focused Button still gets its Enter.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        Dim yaProcesada As Boolean = False

        If keyData = Keys.Enter Then
            If TypeOf ActiveControl Is Button Then

            Else
                yaProcesada = True
                ' Enter in any non-button control acts as Tab, moving focus to the next field.
                SendKeys.Send("{TAB}")
            End If
        End If

        ' Whichever separator `Sep` holds, the other separator key is replaced: with `Sep` "." the
        ' comma key sends ".", and otherwise the numeric-pad Decimal key sends ",".
        If Sep = "." Then
            If keyData = Keys.Oemcomma Then
                yaProcesada = True
                EnviaSeparador(Me, ".")
            End If
        Else
            If keyData = Keys.Decimal Then
                yaProcesada = True
                EnviaSeparador(Me, ",")
            End If
        End If

        Return yaProcesada
    End Function

    Private Sub Cancela_Click(sender As Object, e As EventArgs) Handles Cancela.Click

        ' Under Mono the button's result closes the form before its click: the closing asked already and the form is gone.
        If IsDisposed Then Exit Sub
        ' 6 is the Yes result of MsgBox, so opening from ZSubdiarioCobros acts as a confirmed
        ' cancel without asking.
        If Principal.Tag = "x ZSubdiarioCobros" Then
            Mivar = 6
        Else
            Mivar = MsgBox("¿Desea abandonar este Recibo de cobro?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
        End If

        If Principal.Tag = "x ZSubdiarioCobros" Then
            ' For imputation type "6", matching rows get the current ZSubdiarioCobros row's
            ' payment date: module, first two imputation characters, and dates later than
            ' `Limited`.
            If Microsoft.VisualBasic.Right(CbImppag.Text, 1) = "6" Then
                Dim DAnterior As DAO.Database = ConectarBD(MiRuta)
                ' Single quotes are doubled so the values cannot break the SQL string literals.
                ' With `Puntero` 5, `Str` gives " 5", and `Right` of the padded text leaves "
                ' 5", so the module is "OC   5".
                DAnterior.Execute("Update " + MNube + "VValore set dia='" &
                                     Replace(ZSubdiarioCobros.DGV.Item("DGVFecha_pago", ZSubdiarioCobros.DGV.CurrentRow.Index).Value & "", "'", "''") & "' where imputacion='" & Replace(Microsoft.VisualBasic.Left(CbImppag.Text, 2), "'", "''") & "' and modulo='OC" & Microsoft.VisualBasic.Right("    " + Str(Puntero), 4) & "' and dia>#" & AFechaServer(Limited) & "#")
                DAnterior.Close()
            End If
        Else
            If Mivar = 6 Then
                Dim DAnterior As DAO.Database = ConectarBD(MiRuta)
                ' Deletes the receipt's VValore rows for this module on the date in `MaskFecha`.
                DAnterior.Execute("Delete from " + MNube + "VValore where modulo='OC" & Microsoft.VisualBasic.Right("    " + Str(Puntero), 4) & "' and dia=#" & AFechaServer(MaskFecha.Text) & "#", DAO.RecordsetOptionEnum.dbSeeChanges)
                DAnterior.Close()
                If MaskFecha.Enabled = False Then
                    ContinúaOC = True
                Else
                    ContinúaOC = False
                End If
            Else
                ' Answering No marks the Cancel button with "NoSale".
                Cancela.Tag = "NoSale"
            End If
        End If

        ' This runs on every path that reaches it, whatever the answer was.
        Registra.Tag = "Salir sin controlar"
        Exit Sub
    End Sub

    Private Sub ComboCobrador_SelectedIndexChanged(Sender As Object, e As EventArgs) Handles CbCobrador.SelectedIndexChanged
        CbCobrador.BackColor = System.Drawing.SystemColors.Window
    End Sub

    Private Sub ComboCobrador_Enter(Sender As Object, e As EventArgs) Handles CbCobrador.Enter
        ' "00-00000000-0" is the placeholder CUIT, which skips the history lookup.
        If CbCobrador.Text = "" And LbCuit.Text <> "00-00000000-0" Then
            Dim DL As DAO.Database, Rl As DAO.Recordset, Linea As String = ""
            DL = ConectarBD(MiRuta)
            ' Groups past VCobros rows of this CUIT by collector and sorts by use count,
            ' descending, so the first row is the most-used collector.
            Rl = DL.OpenRecordset("Select codigo+'- '+nombre, count(tipo_compr), codigo+'- '+nombre from VCobra, " + MNube + "VCobros where usa=1 and codigo=cobra and cuit='" & Replace(LbCuit.Text, "'", "''") & "' group by codigo+'- '+nombre, codigo+'- '+nombre order by count(tipo_compr) desc", DAO.RecordsetTypeEnum.dbOpenForwardOnly)
            If Rl.RecordCount > 0 Then
                CbCobrador.Text = Rl(0).Value
                While Rl.EOF = False
                    ' Two rows, "01- A" used 3 times and "02- B" once, give " - 01- A (3 veces)."
                    ' and " - 02- B (1 vez)." on separate lines.
                    Linea = Linea + " - " + Rl(2).Value + " (" + Rl(1).Value.ToString + IIf(Rl(1).Value = 1, " vez).", " veces).")
                    Rl.MoveNext()
                    If Not Rl.EOF Then Linea = Linea + vbCr
                End While
                If Linea <> "" Then
                    ' The tooltip stays up for 7200 ms, unless the Leave handler hides it sooner.
                    ToolTip1.Show("Los cobros de este cliente han sido imputados anteriormente en:" & vbCr & Linea, CbCobrador, 7200)
                End If
            End If
            Rl.Close()
            DL.Close()
        End If
    End Sub

    ''' <summary>
    ''' One handler serves both combos, so leaving either one hides both tooltips.
    ''' </summary>
    Private Sub ComboCobrador_Leave(Sender As Object, e As EventArgs) Handles CbCobrador.Leave, CbImppag.Leave
        ToolTip1.Hide(CbCobrador)
        ToolTip1.Hide(CbImppag)
    End Sub

    Private Sub Comboimppag_Enter(sender As Object, e As EventArgs) Handles CbImppag.Enter
        If CbImppag.Text = "" And LbCuit.Text <> "00-00000000-0" Then
            Dim DL As DAO.Database, Rl As DAO.Recordset, Linea As String = ""
            DL = ConectarBD(MiRuta)
            ' The first column pads the name with spaces and then appends `FImppag.me` and `tipo`.
            ' The chosen text therefore ends with the codes that SelectedIndexChanged and
            ' Validating read from the right.
            Rl = DL.OpenRecordset("Select codigo+'- '+nombre+'                                                                                                    '+cstr(FImppag.me)+tipo, count(tipo_compr), codigo+'- '+nombre from FImppag, " + MNube + "VCobros where usa=1 and codigo=imputac and cuit='" & Replace(LbCuit.Text, "'", "''") & "' group by codigo+'- '+nombre+'                                                                                                    '+cstr(FImppag.me)+tipo, codigo+'- '+nombre order by count(tipo_compr) desc", DAO.RecordsetTypeEnum.dbOpenForwardOnly)
            If Rl.RecordCount > 0 Then
                CbImppag.Text = Rl(0).Value
                While Rl.EOF = False
                    Linea = Linea + " - " + Rl(2).Value + " (" + Rl(1).Value.ToString + IIf(Rl(1).Value = 1, " vez).", " veces).")
                    Rl.MoveNext()
                    If Not Rl.EOF Then Linea = Linea + vbCr
                End While
                If Linea <> "" Then
                    ToolTip1.Show("Los cobros de este cliente han sido imputados anteriormente en:" & vbCr & Linea, CbImppag, 7200)
                End If
            End If
            Rl.Close()
            DL.Close()
        End If
    End Sub

    Private Sub Comboimppag_SelectedIndexChanged(Sender As Object, e As EventArgs) Handles CbImppag.SelectedIndexChanged
        Select Case Microsoft.VisualBasic.Right(CbImppag.Text, 1)
            Case "0", "1"
                Frame90.Visible = False
                FrameValor.Visible = True
                ' Height minus `ClientRectangle.Height` is the border and title overhead. Adding
                ' it to `Frame90.Top` makes the client area end just above `Frame90`, which hides
                ' it.
                Me.Height = Frame90.Top + Me.Height - Me.ClientRectangle.Height
                MaskValor.BackColor = System.Drawing.SystemColors.Window
            Case "6"
                ' Here the client area is sized to end at the bottom of `Frame90`, so the grid
                ' shows.
                Me.Height = Frame90.Top + Frame90.Height + Me.Height - Me.ClientRectangle.Height
                Frame90.Visible = True
                FrameValor.Visible = False
                GetData()
                ' Totals the "DGV90ingreso" column of the grid just loaded by `GetData`.
                Lbtotal90.Text = Format(TotalizaColumnaGrid(DGV90, DGV90.Columns("DGV90ingreso").Index), "Fixed")
                LbVuelto.Text = Format(0, "Fixed")
                ' The value is the total minus the four IVA retentions; for example, 1000 − 21 − 0
                ' − 0 − 0 gives "979.00". `CDbl` fails if any of these boxes holds non-numeric
                ' text.
                LbValor.Text = Format(CDbl(TxTotal.Text) - CDbl(TxRetIva_0.Text) - CDbl(TxRetIva_1.Text) - CDbl(TxRetIva_2.Text) - CDbl(TxRetIva_3.Text), "Fixed")
            Case Else
                Frame90.Visible = False
                Me.Height = Frame90.Top + Me.Height - Me.ClientRectangle.Height
                FrameValor.Visible = True
                LbVuelto.Text = Format(0, "Fixed")
                LbValor.Text = Format(CDbl(TxTotal.Text) - CDbl(TxRetIva_0.Text) - CDbl(TxRetIva_1.Text) - CDbl(TxRetIva_2.Text) - CDbl(TxRetIva_3.Text), "Fixed")
                ' Type 3 needs a value, so an empty `MaskValor` is flagged in LightCoral.
                If Val(Microsoft.VisualBasic.Right(CbImppag.Text, 1)) = 3 Then
                    If Trim(MaskValor.Text) = "" Then
                        MaskValor.BackColor = System.Drawing.Color.LightCoral
                    End If
                Else
                    MaskValor.BackColor = System.Drawing.SystemColors.Window
                End If
        End Select

        CbImppag.BackColor = System.Drawing.SystemColors.Window

        ' The next-to-last character of the imputation text decides whether the exchange-rate
        ' field and its label show: it is shown only when that character is "1".
        If Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right(CbImppag.Text.ToString, 2), 1) = "1" Then
            Label26.Visible = True
            TxCambio.Visible = True
        Else
            Label26.Visible = False
            TxCambio.Visible = False
        End If
        ToolTip1.Hide(CbImppag)
    End Sub

    Private Sub Comboimppag_Validating(Sender As Object, e As System.ComponentModel.CancelEventArgs) Handles CbImppag.Validating
        If Microsoft.VisualBasic.Right(CbImppag.Text, 1) = "6" Then
            ' Type "6" uses the `Frame90` grid instead of a single value, so `MaskValor` is
            ' blanked to eight spaces.
            MaskValor.Text = "        "
        End If
    End Sub

    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        Dim Grilla As DataGridView = TryCast(ActiveControl, DataGridView)
        ' The menu opens only when the focused control is a DataGridView; otherwise the opening is
        ' cancelled.
        If Grilla Is Nothing Then e.Cancel = True : Exit Sub
        ManejarContextMenu(ContextMenuStrip1, Grilla)
    End Sub

End Class
