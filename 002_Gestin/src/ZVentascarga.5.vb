Partial Friend Class ZVentascarga
    Inherits System.Windows.Forms.Form

    Private Sub MaskVto_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MaskVto.Validating
        ' An empty mask skips validation, so the due date can stay blank.
        If MaskVto.Text = "  /  /" Then Exit Sub
        e.Cancel = ControlFecha(MaskVto, ToolTip1, "")
        If Not e.Cancel Then
            If CDate(MaskVto.Text) < CDate(MaskFecha.Text) Then
                MuestraTooltipUnico("La fecha no puede ser anterior a la del comprobante.", Sender, ToolTip1, 1)
                e.Cancel = True : Resaltar(MaskVto) : Exit Sub
            End If
            MaskCuotas.Text = "1  "
            ' A zero difference means the due date equals the invoice date, so there are no grace
            ' days.
            If Date.FromOADate(CDate(MaskVto.Text).ToOADate - CDate(MaskFecha.Text).ToOADate) = Date.FromOADate(0) Then
                MaskGracia.Text = "0  "
            Else
                ' The day count comes from the leading digits of the date text of
                ' FromOADate(difference + 1). With a day-first format, dates 10 days apart give 10
                ' Jan 1900, so 10.
                MaskGracia.Text = Val(Strings.Left(CStr(Date.FromOADate(CDate(MaskVto.Text).ToOADate - CDate(MaskFecha.Text).ToOADate + 1)) + "   ", 3))
            End If
            ' A single instalment has no interval, so that field is locked at zero.
            MaskLapso.Enabled = False : Label16.Enabled = False
            MaskLapso.Text = "0  "
        End If
    End Sub

    Private Sub OptionCC_CheckedChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles OptionCC.CheckedChanged
        If Sender.Checked Then
            ' Forms tagged "Presup" never show the due-date panel.
            If Me.Tag <> "Presup" Then Framevtos.Visible = True
        End If
    End Sub

    Private Sub OptionOP_CheckedChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles OptionOP.CheckedChanged
        If Sender.Checked Then
            If Not Agrega.Visible Then Framevtos.Visible = False
        End If
    End Sub


End Class
