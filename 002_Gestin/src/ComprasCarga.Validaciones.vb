' Handles the closing of the purchase entry form and validates its fields as the user leaves each
' one. The CUIT check looks the supplier up, fills in its name, tax condition, notes and default
' account, and loads the list of voucher types allowed for that condition. The date, number of
' instalments, grace days, interval and due date boxes recompute one another, so that a single
' instalment always carries a due date. Leaving either CAI box rewrites the one cai row kept per
' CUIT and voucher type. Closing asks for confirmation on new entries and drops the temporary
' stock table when stock entry is active.
Option Strict Off
Option Explicit On

Imports DAO

Partial Friend Class ComprasCarga
    Inherits System.Windows.Forms.Form

    Private Sub ComprasCarga_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 1)
    End Sub

    Private Sub ComprasCarga_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles _SSTab1_TabPage0.MouseMove, _SSTab1_TabPage1.MouseMove, Framevtos.MouseMove
        TooltipOnDisabled(sender, e, ToolTip1, Me)
    End Sub

    ''' <summary>
    ''' Focus goes to the date first, so the MaskFecha_Enter selection logic runs as soon as the
    ''' form appears.
    ''' </summary>
    Private Sub ComprasCarga_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        MaskFecha.Focus()
    End Sub

    Private Sub ComprasCarga_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Cursor.Current = Cursors.WaitCursor
        ' The confirmation is asked only for a new entry that already has a CUIT typed; the mask
        ' showing just its separators means nothing was entered. An edit ("Modifica") skips the
        ' question and reloads Ivacompras instead.
        If LbABM.Text <> "Modifica" And MaskCuit.Text <> "  -        - " Then 'Va A Registrado NO modificado Solo Para Nuevos
            If MsgBox("¿Desea abandonar la registración de este comprobante?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Else
                e.Cancel = True : Exit Sub
            End If
        ElseIf LbABM.Text = "Modifica" Then
            Ivacompras.GetData()
        End If
        ' With stock entry active the per-user table named UID & "St" is dropped. Errors are
        ' swallowed so that closing still goes on if the table is already gone, and the stock form
        ' is then closed as well.
        If CatStock = 1 Then
            'SI está haciendo stocks, hay que borrar la tabla temporal que está abierta
            Dim Mibasepro As Database = ConectarBD(MiRuta)
            Try
                Mibasepro.Execute("Drop table " & UID & "St")
            Catch
            End Try
            Mibasepro.Close()
            StockCarga.Close() : StockCarga.Dispose()
        End If
    End Sub

    Private Sub ComprasCarga_FormClosed(ByVal Sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Comprascarga_Neto.Dispose() : Comprascarga_IIBB.Dispose() ' before Me goes: under Mono a form made here asks the dialog being closed for its handle
        SaleForm(Me, True)
    End Sub

    Private Sub Maskañodesp_Enter(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MaskDifiere.Enter, MaskFinDespacho.Enter, MaskDespacho.Enter, Maskañodesp.Enter,
    MaskFechaDespacho.Enter, MaskCAI.Enter, TextNeto_5.Enter, TextBarras.Enter, MaskVtoCAI.Enter, TxLitros.Enter, TxCambio.Enter, TextNeto_1.Enter, TextNeto_2.Enter,
    TextNeto_3.Enter, TextNeto_4.Enter, TextProveedor.Enter,
    MaskVto.Enter, MaskGracia.Enter, MaskCuotas.Enter, MaskLapso.Enter
        Resaltar(Sender)
    End Sub

    Private Sub MaskFinDespacho_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MaskFinDespacho.KeyPress
        ' Each key typed into the end-of-dispatch box is converted with ProperCase, so a letter
        ' becomes upper case.
        e.KeyChar = StrConv(e.KeyChar, VbStrConv.ProperCase, 0)
    End Sub

    Private Sub MaskCAI_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MaskCAI.Validating
        Dim Mibase As Database = ConectarBD(MiRuta)
        ' Deleting before inserting keeps a single cai row per CUIT and voucher-type code, which
        ' is the first 3 characters of CbTC. The point of sale is stored as the first 4 characters
        ' of MaskNumero. MaskVtoCAI_Validating runs the same pair of statements, so leaving either
        ' box saves both values.
        Mibase.Execute("Delete from cai where cuit='" & Replace(MaskCuit.Text, "'", "''") & "' and tipo_compr='" & Replace(Strings.Left(CbTC.Text, 3), "'", "''") & "'", RecordsetOptionEnum.dbSeeChanges)
        Mibase.Execute("Insert into cai select '" & Replace(MaskCAI.Text, "'", "''") & "' as cai, '" & Replace(MaskVtoCAI.Text, "'", "''") & "' as vto, '" & Replace(MaskCuit.Text, "'", "''") & "' as cuit, '" &
        Replace(Strings.Left(CbTC.Text, 3), "'", "''") & "' as tipo_compr, '" & Replace(Strings.Left(Me.MaskNumero.Text, 4), "'", "''") & "' as pv")
        Mibase.Close()
    End Sub

    Private Sub MaskCuit_TextChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MaskCuit.TextChanged
        ' Coral marks an empty CUIT (only the mask separators showing); any other text turns the
        ' box white.
        MaskCuit.BackColor = CType(IIf(MaskCuit.Text = "  -        - ", System.Drawing.Color.LightCoral, System.Drawing.SystemColors.Window), System.Drawing.Color)
    End Sub

    Private Sub MaskCuit_Enter(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MaskCuit.Enter
        Resaltar(MaskCuit)
    End Sub

    Private Sub MaskCuit_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MaskCuit.Validating
        Dim Valido As Boolean
        ' There are three branches: an empty CUIT clears and locks the supplier name, the all-zero
        ' CUIT lets a name be typed freely under voucher type 099 only, and any other CUIT is
        ' looked up in CCuit.
        If MaskCuit.Text = "  -        - " Then
            TextProveedor.Enabled = False : TextProveedor.Text = ""
        ElseIf MaskCuit.Text = "00-00000000-0" Then
            'Esto Debería saltear el proceso para que pueda escribirirse el nombre y apellido pero tiene que activarse el resto para hacer la carga
            CbTC.Enabled = False
            TextProveedor.Enabled = True : LbIVA.Text = ""
            CbTC.Items.Clear() : CbTC.Items.Add("099- Otros comprobantes")
            CbTC.Text = "099- Otros comprobantes"
            MaskNumero.BackColor = System.Drawing.SystemColors.Window
            LbTP.Text = 0 : LbObs.Text = ""
            TextProveedor.Focus()
        Else
            ' The tax condition shown before the lookup is kept here, so the voucher-type list
            ' further down is rebuilt only when the condition actually changes.
            Dim alIVA As String = LbIVA.Text
            TextProveedor.Enabled = False : CbTC.Enabled = True
            'Añadido para que traiga los datos por Padrón.
            Dim Mibase As Database = ConectarBD(MiRuta),
            rsProv As Recordset = Mibase.OpenRecordset("Select proveedor, tipo_prove, IVA, CMemo, Vto_CI, Imputacion from " & MNube & "CCuit where cuit='" & Replace(MaskCuit.Text, "'", "''") & "'", RecordsetTypeEnum.dbOpenSnapshot)
            ' An unknown CUIT is first checked by Validacuit. If it passes, the supplier sign-up
            ' dialog opens, and validation stays cancelled unless TextProveedor has text once the
            ' dialog closes. If it fails, the box is highlighted and focus is held.
            If rsProv.EOF Then
                rsProv.Close() : Mibase.Close()
                Valido = Validacuit(MaskCuit, ToolTip1, True)
                If Valido Then
                    TextProveedor.Text = ""
                    Proveedoresaltas.Lbmotivo.Text = "alta x comprobante"
                    Proveedoresaltas.ShowDialog()
                    If TextProveedor.Text = "" Then e.Cancel = True
                Else
                    e.Cancel = True : MaskCuit_Enter(MaskCuit, New System.EventArgs) : MaskCuit.BackColor = System.Drawing.Color.LightCoral : Exit Sub
                End If
            Else
                ' The padron constancy is processed only when the WSConsultaPadron setting is 1,
                ' using the stored Vto_CI value.
                If WSConsultaPadron = 1 Then ProcesarConstancia(MaskCuit.Text, "Comprascarga", rsProv.Fields("Vto_CI").Value.ToString())
                TextProveedor.Text = rsProv.Fields("proveedor").Value : LbTP.Text = rsProv.Fields("tipo_prove").Value
                If IsDBNull(rsProv.Fields("IVA").Value) Then
                    LbIVA.Text = ""
                Else
                    LbIVA.Text = rsProv.Fields("IVA").Value
                    ' If no condition was shown before, the new one becomes the baseline. Then
                    ' only a list with one item or fewer triggers a reload further down.
                    If alIVA = "" Then alIVA = LbIVA.Text
                End If
                LbObs.Text = rsProv.Fields("cmemo").Value.ToString()
                ' The Frame1 tag makes the cash/credit default apply only once per entry, so a
                ' later change of CUIT does not override a choice the user made.
                If Frame1.Tag <> "Ya eligió" Then
                    If CompraCdo = 0 Then OptionCC.Checked = True Else OptionOP.Checked = True
                    Frame1.Tag = "Ya eligió"
                End If
                Dim rsCta As DAO.Recordset = Mibase.OpenRecordset("Select * from CCuenta where codigo='" & Replace(rsProv.Fields("imputacion").Value & "", "'", "''") & "'", RecordsetTypeEnum.dbOpenSnapshot)
                ' The supplier's imputation account is proposed only when CbImp is still empty and
                ' that account's usa field is 1.
                If Not rsCta.EOF And CbImp.Text = "" AndAlso rsCta.Fields("usa").Value = 1 Then CbImp.Text = rsCta.Fields("codigo").Value + "- " + rsCta.Fields("nombre").Value + "                                                                                                    " + rsCta.Fields("memo").Value.ToString()
                rsCta.Close() : rsProv.Close() : Mibase.Close()
            End If
            '*****************************************************************************************
            If ReCierre = False Then
                ' While ReCierre is False and the period combo is locked, the list is reduced to
                ' voucher type 099.
                If ComboMes.Enabled = False Then
                    CbTC.Items.Clear() : LlenaCombo(StrConexion, "Select codigo+'- '+nombre from vtipoco where codigo='099' order by codigo", CbTC, 2, False)
                End If
            Else
                ' The list is rebuilt by tax condition: RI gets types with condicion<=2, an empty
                ' or NC condition gets every type with tipo<=0, and any other condition gets
                ' condicion 0 or 3.
                If LbIVA.Text <> alIVA Or CbTC.Items.Count <= 1 Then
                    CbTC.Items.Clear()
                    If LbIVA.Text = "RI" Then
                        LlenaCombo(StrConexion, "Select codigo+'- '+nombre as C1 from vtipoco where tipo<=0 and condicion<=2 order by codigo", CbTC, 0, False)
                    ElseIf LbIVA.Text = "" Or LbIVA.Text = "NC" Then
                        LlenaCombo(StrConexion, "Select codigo+'- '+nombre as C1 from vtipoco where tipo<=0 order by codigo", CbTC, 0, False)
                    Else
                        LlenaCombo(StrConexion, "Select codigo+'- '+nombre as C1 from vtipoco where tipo<=0 and (condicion=0 or condicion=3) order by codigo", CbTC, 0, False)
                    End If
                    CbTC.Focus()
                End If
            End If
            '****************************************************************************************
        End If
    End Sub

    Private Sub MaskCuotas_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MaskCuotas.Validating
        ' A zero or blank count becomes "1" padded with two spaces, so the comparison with 1 below
        ' and the checks in MaskFecha_Validating see the same text.
        If Val(MaskCuotas.Text) = 0 Then MaskCuotas.Text = "1" & Chr(32) & Chr(32)
        If MaskCuotas.Text = 1 Then
            MaskVto.Enabled = True : Label13.Enabled = True
            ' The OLE date serial plus the grace text gives the due date; for example, a grace of
            ' 15 puts it 15 days after the voucher date.
            MaskVto.Text = Date.FromOADate(CDate(MaskFecha.Text).ToOADate + MaskGracia.Text)
            MaskLapso.Enabled = False : Label16.Enabled = False : MaskLapso.Text = "0" & Chr(32) & Chr(32)
        Else
            ' With more than one instalment there is no single due date, so the box is blanked and
            ' the interval box is enabled. A zero interval defaults to 30.
            MaskVto.Text = "  /  /    " : MaskVto.Enabled = False : Label13.Enabled = False : MaskLapso.Enabled = True : Label16.Enabled = True
            If Val(MaskLapso.Text) = 0 Then MaskLapso.Text = "30" & Chr(32) ' a lapse typed stays (Registra validates every box again)
        End If
    End Sub

    Private Sub MaskDespacho_TextChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MaskDespacho.TextChanged, MaskFinDespacho.TextChanged, Maskañodesp.TextChanged
        ' An enabled dispatch box turns coral until its trimmed text is as long as its mask; for
        ' example, 3 characters in a 4-character mask stay coral.
        Sender.BackColor = CType(IIf(Not Len(Trim(Sender.text)) = Len(Sender.mask) And Sender.enabled, System.Drawing.Color.LightCoral, System.Drawing.SystemColors.Window), System.Drawing.Color)
    End Sub

    Private Sub MaskFechaDespacho_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MaskFechaDespacho.Validating
        Try
            ' Passing the text through CDate rewrites it in the standard date form. An unparsable
            ' text makes CDate throw and leaves the box coral, without cancelling validation.
            MaskFechaDespacho.Text = CDate(MaskFechaDespacho.Text)
            MaskFechaDespacho.BackColor = System.Drawing.SystemColors.Window
        Catch
            MaskFechaDespacho.BackColor = System.Drawing.Color.LightCoral
        End Try
    End Sub

    Private Sub MaskGracia_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MaskGracia.Validating
        If Val(MaskGracia.Text) = 0 Then MaskGracia.Text = "0" & Chr(32) & Chr(32)
        ' Like MaskCuotas_Validating, a zero count is reset to one, and the due date for a single
        ' instalment follows the new grace days.
        If MaskCuotas.Text = 0 Then MaskCuotas.Text = "1" & Chr(32) & Chr(32)
        If MaskCuotas.Text = 1 Then MaskVto.Text = Date.FromOADate(CDate(MaskFecha.Text).ToOADate + MaskGracia.Text)
    End Sub

    Private Sub MaskFecha_Enter(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MaskFecha.Enter
        MaskFecha.SelectionStart = 0 'Siempre va a estar la fecha, salvo cheques de pago diferido
        Try
            ' When the typed month differs from Controlm, the first two fields of the date mask
            ' are selected (5 characters); otherwise only the first field is (2 characters).
            If Month(CDate(MaskFecha.Text)) <> Controlm Then
                MaskFecha.SelectionLength = 5
            Else
                MaskFecha.SelectionLength = 2
            End If
        Catch
        End Try
    End Sub

    Private Sub MaskFecha_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MaskFecha.Validating
        e.Cancel = ControlFecha(MaskFecha, ToolTip1, "")
        If Not e.Cancel Then
            ' The limit is the last day of the active period. The first of the month given by
            ' ComboMes is built, one month is added and one day is subtracted, so a later date is
            ' rejected and refocused.
            If CDate(MaskFecha.Text) > Date.FromOADate(DateAdd(DateInterval.Month, 1, CDate("1/" & Strings.Left(ComboMes.Text, 7))).ToOADate - 1) Then
                MuestraTooltipUnico("La fecha de registración no puede ser posterior a la del período activo seleccionado.", Sender, ToolTip1, 1)
                e.Cancel = 1 : MaskFecha_Enter(MaskFecha, New System.EventArgs)
            ElseIf MaskCuotas.Text = "1" & Chr(32) & Chr(32) And MaskLapso.Text = "0" & Chr(32) & Chr(32) Then
                MaskCuotas_Validating(MaskCuotas, New System.ComponentModel.CancelEventArgs())
            End If
            ComboMes_SelectedIndexChanged(ComboMes, New System.EventArgs())
        End If
    End Sub

    Private Sub MaskLapso_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MaskLapso.Validating
        ' A blank or zero interval is normalised to "0" padded to the mask width.
        If Val(MaskLapso.Text) = 0 Then MaskLapso.Text = "0" & Chr(32) & Chr(32)
    End Sub

    Private Sub MaskVto_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MaskVto.Validating
        ' A blank due-date mask is accepted without any check.
        If MaskVto.Text <> "  /  /    " Then
            e.Cancel = ControlFecha(MaskVto, ToolTip1, "")
            If Not e.Cancel Then
                If CDate(MaskVto.Text) < CDate(MaskFecha.Text) Then
                    MuestraTooltipUnico("La fecha no puede ser anterior a la del comprobante.", Sender, ToolTip1, 1)
                    e.Cancel = 1 : Resaltar(MaskVto)
                Else
                    ' A typed due date implies a single instalment. The grace days become the gap
                    ' between the two dates; for example, a due date 20 days after the voucher
                    ' date gives "20".
                    MaskCuotas.Text = "1" & Chr(32) & Chr(32)
                    ' A zero gap converts to the OLE base date, so that case stores a padded "0"
                    ' instead of DateDiff's bare number.
                    If Date.FromOADate(CDate(MaskVto.Text).ToOADate - CDate(MaskFecha.Text).ToOADate) = Date.FromOADate(0) Then '30/12/1899
                        MaskGracia.Text = "0" & Chr(32) & Chr(32)
                    Else
                        MaskGracia.Text = DateDiff(DateInterval.Day, CDate(MaskFecha.Text), CDate(MaskVto.Text))
                    End If
                    MaskLapso.Enabled = False : Label16.Enabled = False : MaskLapso.Text = "0" & Chr(32) & Chr(32)
                End If
            End If
        End If
    End Sub

    Private Sub MaskVtoCAI_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MaskVtoCAI.Validating
        Dim Mibase As Database = ConectarBD(MiRuta)
        Mibase.Execute("Delete from cai where cuit='" & Replace(MaskCuit.Text, "'", "''") & "' and tipo_compr='" & Replace(Strings.Left(CbTC.Text, 3), "'", "''") & "'", RecordsetOptionEnum.dbSeeChanges)
        Mibase.Execute("Insert into cai select '" & Replace(MaskCAI.Text, "'", "''") & "' as cai, '" & Replace(MaskVtoCAI.Text, "'", "''") & "' as vto, '" & Replace(MaskCuit.Text, "'", "''") & "' as cuit, '" &
        Replace(Strings.Left(CbTC.Text, 3), "'", "''") & "' as tipo_compr, '" & Replace(Strings.Left(Me.MaskNumero.Text, 4), "'", "''") & "' as pv")
        Mibase.Close()
    End Sub

    Private Sub OptionCC_CheckedChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles OptionCC.CheckedChanged,
    OptionOP.CheckedChanged
        ' Both buttons are handled because each fires CheckedChanged. The due-date frame is
        ' visible only for the OptionCC choice.
        If OptionCC.Checked = True Then
            Framevtos.Visible = True
        Else
            Framevtos.Visible = False
        End If
    End Sub
End Class
