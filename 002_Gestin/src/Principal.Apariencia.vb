' Handles the main form's appearance menu: zoom level, background theme, opacity, minimizing or
' restoring the other open forms, and the full-version information button. Zoom, background and
' opacity choices are written with SaveSetting under the "Settings" section. They are then applied
' through the helpers AjustaFondo, CambiaFondo, CambiaFondoMDI and AjustaOpacidad, after the
' shared values LetraGrande, FondoClaro and FondoOpaco are set. The zoom handler first puts the
' form back to MiOriginalSize at scale 1, so the chosen level always starts from the same
' baseline.
Partial Friend Class Principal
    ''' <summary>
    ''' Used only by the zoom handler to scale every control of the form back to factor 1.
    ''' </summary>
    ReadOnly myResizer As Resizer

    Private Sub Tsm80_Click(sender As Object, e As EventArgs) Handles Tsm80.Click, Tsm110.Click,
        Tsm120.Click, Tsm130.Click, Tsm100.Click
        ' The form stays hidden while sizes, fonts and images are reset, and is shown again as the
        ' last step.
        Me.Visible = False
        ' A new Size does not show on a maximized window, so the window is set to Normal first.
        If WindowState = FormWindowState.Maximized Then WindowState = FormWindowState.Normal
        SuspendLayout()
        ' Going back to the original size at scale 1,1 keeps one zoom from stacking on top of the
        ' previous one. Going from 130% to 110% starts again from the base size, not from the 130%
        ' layout.
        Size = MiOriginalSize
        myResizer.ResizeAllControls(Me, 1, 1)
        ' Resets the period label to 24 points and keeps its font family and style.
        TlbPeríodo.Font = New Font(TlbPeríodo.Font.FontFamily, 24, TlbPeríodo.Font.Style)
        _TlbClientes.Image = My.Resources.Clientes
        _TlbUpdate.Image = My.Resources.Conectarse
        _TlbAtención.Image = My.Resources.Nodedad
        TSBRemitosCarga.Image = My.Resources.Add
        TSBStockC.Image = My.Resources.VerGrillaWellow
        TSBListas.Image = My.Resources.SignDollar
        TSBRA.Image = My.Resources.FiltrarWellow
        TSBInvStock.Image = My.Resources.ResumenWellow
        TSBMargStock.Image = My.Resources.SignPercent
        TSBComprasCarga.Image = My.Resources.AddRed
        TSBIvaC.Image = My.Resources.VerGrillaRed
        TSBOP.Image = My.Resources.DollarAddRed
        TSBSubP.Image = My.Resources.DollarFindRed
        TSBRP.Image = My.Resources.ResumenRed
        TSBCxP.Image = My.Resources.FiltrarRed
        TSBCronPagos.Image = My.Resources.ForwardRed
        TSBResCompras.Image = My.Resources.Folder_red
        TlbPresupAltas.Image = My.Resources.AddWhite
        TlbPresupConsulta.Image = My.Resources.VerGrillaWhite
        TSBVentasCarga.Image = My.Resources.AddGreen
        TSBIvaV.Image = My.Resources.VerGrilla
        TSBOC.Image = My.Resources.DollarAddGreen
        TSBSubC.Image = My.Resources.DollarFindGreen
        TSBRC.Image = My.Resources.ResumenGreen
        TSBCxC.Image = My.Resources.FiltrarGreen
        TSBCronCobro.Image = My.Resources.Forward
        TSBResVentas.Image = My.Resources.Folder_green
        TSBTransf.Image = My.Resources.Transferencias
        TSBAsientos.Image = My.Resources.DiarioAdd
        TSBPresup.Image = My.Resources.Flujo
        TSBCaja.Image = My.Resources.RCaja
        TSBBancos.Image = My.Resources.RBancos
        TSBValores.Image = My.Resources.RValores
        TlbSueldosForm.Image = My.Resources.VerGrillaGris
        TlbSueldosNov.Image = My.Resources.Sueldos
        TSBCalc.Image = My.Resources.LineChart
        TSBPosicionIva.Image = My.Resources.Sumarios
        TSBTareasFinancieras.Image = My.Resources.Importar
        TSBEstadisticas.Image = My.Resources.Estadisticas
        TsButtonMas.Image = My.Resources.Plus
        TsButtonMenos.Image = My.Resources.Minus
        ' This runs after the images are reassigned, so anything NoLiberado sets on these buttons
        ' is not replaced by the reset above.
        If Not Liberado Then
            NoLiberado(TlbClientes, Me, ToolTip1, 0)
            NoLiberado(TSBRemitosCarga, Me, ToolTip1, 0)
            NoLiberado(TSBStockC, Me, ToolTip1, 0)
            NoLiberado(TSBRA, Me, ToolTip1, 0)
            NoLiberado(TSBInvStock, Me, ToolTip1, 0)
            NoLiberado(TSBMargStock, Me, ToolTip1, 0)
            NoLiberado(TSBCronPagos, Me, ToolTip1, 0)
            NoLiberado(TSBResCompras, Me, ToolTip1, 0)
            NoLiberado(TlbPresupAltas, Me, ToolTip1, 0)
            NoLiberado(TlbPresupConsulta, Me, ToolTip1, 0)
            NoLiberado(TSBCronCobro, Me, ToolTip1, 0)
            NoLiberado(TSBResVentas, Me, ToolTip1, 0)
            NoLiberado(TSBTransf, Me, ToolTip1, 0)
            NoLiberado(TSBPresup, Me, ToolTip1, 0)
            NoLiberado(TlbSueldosForm, Me, ToolTip1, 0)
            NoLiberado(TlbSueldosNov, Me, ToolTip1, 0)
            NoLiberado(TSBPosicionIva, Me, ToolTip1, 0)
            NoLiberado(TSBTareasFinancieras, Me, ToolTip1, 0)
            NoLiberado(TSBEstadisticas, Me, ToolTip1, 0)
        End If
        ' The zoom level is read from the item's name, starting at its fourth character. "Tsm80"
        ' gives "80" and "Tsm110" gives "110", so the label shows "110%". sender.name is
        ' late-bound.
        TsmZoom.Text = Mid(sender.name, 4, 3) & "%"
        ' Turns the percentage into the index 0–4 that AjustaFondo and the saved setting use. Each
        ' of the five handled items matches one Case.
        Select Case Mid(sender.name, 4, 3)
            Case "80" : LetraGrande = 0
            Case "100" : LetraGrande = 1
            Case "110" : LetraGrande = 2
            Case "120" : LetraGrande = 3
            Case "130" : LetraGrande = 4
        End Select
        ' The index is stored before it is applied, so the next start-up can reuse it.
        SaveSetting("EC Gestión", "Settings", "Letra", LetraGrande)
        AjustaFondo(Me, LetraGrande, False)
        AjustesVisuales()
        Me.Visible = True
    End Sub

    ''' <summary>
    ''' FondoClaro is 0 for dark and 1 for light. A value of 2 means "follow Windows", and it is
    ''' resolved to 0 or 1 below.
    ''' </summary>
    Private Sub TsmClaro_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TsmOscuro.Click, TsmClaro.Click, TsmWindows.Click
        Select Case sender.name
            Case "TsmOscuro" : FondoClaro = 0 : TsmFondo.Text = "Dark"
            Case "TsmClaro" : FondoClaro = 1 : TsmFondo.Text = "Light"
            Case Else : FondoClaro = 2 : TsmFondo.Text = "Fondo"
        End Select
        ' The setting is saved before value 2 is resolved, so the stored choice stays "follow
        ' Windows" and is not fixed to the current theme.
        SaveSetting("EC Gestión", "Settings", "Fondo", FondoClaro)
        If FondoClaro = 2 Then
            ' Registry.GetValue returns Nothing when the Personalize key is missing, and light is
            ' assumed in that case. When only the value is missing, the default "1" also gives
            ' light.
            If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Themes\Personalize", "AppsUseLightTheme", "1") Is Nothing Then
                FondoClaro = 1
            Else
                ' AppsUseLightTheme is 0 or 1, which maps straight onto the dark and light codes.
                FondoClaro = CByte(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Themes\Personalize", "AppsUseLightTheme", "1"))
            End If
        End If
        ' Both the form and its MDI client area are repainted with the new background.
        CambiaFondo(Me)
        CambiaFondoMDI(Me)
    End Sub


    ''' <summary>
    ''' FondoOpaco is 0 for opaque, 1 for translucent and 2 for transparent. Here it is applied
    ''' first and saved afterwards.
    ''' </summary>
    Private Sub TsmTransp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TsmOpaco.Click, TsmTranslúcido.Click, TsmTransparente.Click
        Select Case sender.name
            Case "TsmOpaco" : FondoOpaco = 0 : TsmTransp.Text = "Opaco"
            Case "TsmTranslúcido" : FondoOpaco = 1 : TsmTransp.Text = "Translúcido"
            Case Else : FondoOpaco = 2 : TsmTransp.Text = "Transparente"
        End Select
        AjustaOpacidad(Me)
        SaveSetting("EC Gestión", "Settings", "Opacidad", FondoOpaco)
    End Sub


    Private Sub MinimizarTodoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MinimizarTodoToolStripMenuItem.Click
        For Each frm As Form In My.Application.OpenForms
            If frm Is Me Then Continue For
            ' The main form and any form named "Obs" keep their current state.
            If frm.Name <> "Obs" Then frm.WindowState = FormWindowState.Minimized
        Next
    End Sub

    Private Sub RestaurarTodoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RestaurarTodoToolStripMenuItem.Click
        For Each frm As Form In My.Application.OpenForms
            If frm Is Me Then Continue For
            ' Unlike minimizing, this also restores the "Obs" form.
            frm.WindowState = FormWindowState.Normal
        Next
    End Sub

    Private Sub MVersiónPremium_Click(sender As Object, e As EventArgs) Handles MVersiónPremium.Click
        ' Only when MiCommand starts with this 25-character text does the user get a message box
        ' instead of the UpdateNA dialog.
        If Microsoft.VisualBasic.Left(MiCommand, 25) = "ArrancaSinControlECSoFaLe" Then
            ' DateDiff counts the days from Today to Caducadi. With 10 days left, 10 < 15 shows
            ' the expiry notice. A date already past gives a negative count, which also shows the
            ' notice.
            If DateDiff(DateInterval.Day, Today, Caducadi) < 15 Then
                MsgBox("¡Su licencia de uso Full! está próxima a vencer (" & Caducadi & ")!" & vbCrLf & vbCrLf &
                       "Presione este mismo botón dentro de su EC-Herramientas para recibir información adicional referida a precios y condiciones de prórroga.",
                       MsgBoxStyle.Information, "Prorrogue su licencia Full!")
            Else
                MsgBox("¡Comience de inmediato a disfrutar de todas las emocionantes funciones de su Sistema EC-Estudios!" & vbCrLf & vbCrLf &
                        "Presione este mismo botón dentro de su EC-Herramientas para recibir información adicional referida a precios y condiciones de activación.",
                        MsgBoxStyle.Information, "Actualice ya a versión Full!")
            End If
        Else
            With UpdateNA
                ' When the terminal is already Liberado, the dialog's title and label are changed
                ' before it opens modally.
                If Liberado Then
                    .Text = "Terminal habilitada con Versión Full!"
                    .Label1.Text = "EC-Gestión está configurado para un uso liberado (pero con cargos) en esta terminal."
                End If
                .ShowDialog()
            End With
        End If
    End Sub

End Class
