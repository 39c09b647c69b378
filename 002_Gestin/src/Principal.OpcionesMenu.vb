' Click handlers for the main form's menus, toolbar buttons and status-bar panels, plus a balance
' accumulator. Most handlers first call VerificoPermiso with a section name and letter codes, and
' open a form only when it returns True. The form opens either modally with ShowDialog or through
' MuestraForm. Some handlers prepare state before the form opens: Me.Tag is set before
' Cuentascompras opens, EsPresup is raised around the shared sales forms, and an empty per-user
' table is built before stock entry.
Imports dao
Partial Friend Class Principal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds 100 accumulators, indices 0 to 99, indexed by account number; MiSaldo only adds to
    ''' them and nothing here resets them.
    ''' </summary>
    Private ReadOnly Saldo(99) As Double

    ''' <summary>
    ''' Cadena is the query without its leading "Select ", so the caller supplies the expression and
    ''' its From clause. Field 0 of the first row is added to Saldo at index Val(Cuenta); for
    ''' example Cuenta "12" adds to Saldo(12). Cuenta must evaluate to 0–99 to fit the array.
    ''' </summary>
    Private Sub MiSaldo(ByVal Cadena As String, ByVal Cuenta As String)
        Dim Midb As Database = ConectarBD(MiRuta)
        Dim Mirs As Recordset = Midb.OpenRecordset("Select " & Cadena, RecordsetTypeEnum.dbOpenSnapshot)

        Saldo(Val(Cuenta)) += Nulo(Mirs.Fields(0).Value.ToString, 0)
        ' The recordset is closed before the database it was opened from.
        Mirs.Close()
        Midb.Close()
    End Sub
    ''' <summary>
    ''' The same handler serves the menu item and both toolbar buttons listed in Handles.
    ''' </summary>
    Sub MenuArt_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MenuArt.Click, TSBListas.Click, Listasprecios.Click 'listas
        If VerificoPermiso("VentasConfigura", "C", "T", ToolTip1, Label2, "") Then ZListas.ShowDialog()
    End Sub
    Sub MenuCommando_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MenuCommando.Click
        ' Unlike the other checks, this one passes the form itself rather than Label2 as the
        ' control argument.
        If VerificoPermiso("Otros", "M", "B", ToolTip1, Me, "") Then TareasSelect.ShowDialog()
    End Sub
    Sub MenuDebeHaber_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MenuDebeHaber.Click, TSBAsientos.Click
        If VerificoPermiso("FondosCarga", "C", "T", ToolTip1, Label2, "") Then MuestraForm(TareasAsientos)
    End Sub
    Sub MenuFormNotas_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MenuFormNotas.Click, TlbSueldosForm.Click
        ' Opens with no VerificoPermiso check, as does MenuNov_Click.
        PlanillaHoraria.ShowDialog()
    End Sub
    Sub MenuImpVentas_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MenuImpVentas.Click
        ' Cuentascompras is shared with MenuTasIva_Click and MMoneda_Click; the value put in
        ' Me.Tag before ShowDialog is the only thing that differs between them.
        If VerificoPermiso("VentasConfigura", "C", "T", ToolTip1, Label2, "") Then Me.Tag = MNube & "VCuenta" : Cuentascompras.ShowDialog()
    End Sub
    Sub MenuMargenes_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MenuMargenes.Click, TSBMargStock.Click
        If VerificoPermiso("StockProceso", "C", "T", ToolTip1, Label2, "") Then MuestraForm(StockMargenes)
    End Sub
    Sub Menumasiva_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Menumasiva.Click
        If VerificoPermiso("VentasVenta", "A", "T", ToolTip1, Label2, "") Then MuestraForm(ZVentasmasivas)
    End Sub
    Sub MenuNov_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MenuNov.Click, TlbSueldosNov.Click
        MuestraForm(SueldosNovedades)
    End Sub
    Sub Menust2_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Menust2.Click, TSBRemitosCarga.Click
        If VerificoPermiso("StockCarga", "A", "T", ToolTip1, Label2, "") Then
            Dim MiDB As Database = ConectarBD(MiRuta)
            ' SELECT INTO with the always-false 1=2 copies no rows and only creates an empty table
            ' named from UID plus "St". Its columns are typed by the literals: cdbl(0) gives
            ' Double columns, '' gives text columns and date() gives a date column.
            MiDB.Execute("Select cdbl(0) as CANTIDAD, '' as CODIGO, nombre as Detalle, cdbl(0) as IMPORTE, cdbl(0) as TOTAL, '' as NUMERO, date() as FECHA, '' as depósito into " & UID & "St from " & MNube & "VCodigo where 1=2")
            MiDB.Close()
            ' These properties are set before ShowDialog, so StockCarga opens in entry mode with
            ' Frame1 showing and List1 hidden.
            StockCarga.Frame1.Visible = True
            StockCarga.List1.Visible = False
            StockCarga.Cancela.Visible = True
            StockCarga.Text = "Carga de movimientos de stock"
            ' Once today is past Controld, the default date is "01/" followed by Controlt rather
            ' than today's date.
            If Today > Controld Then
                StockCarga.MaskFecha.Text = "01/" & Controlt
            Else
                StockCarga.MaskFecha.Text = Today
            End If
            StockCarga.ShowDialog()
        End If
    End Sub
    Sub Menust3_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Menust3.Click, TSBStockC.Click
        If VerificoPermiso("StockCarga", "C", "T", ToolTip1, Label2, "") Then MuestraForm(StockCargaConsulta)
    End Sub
    Sub Menust5_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Menust5.Click, TSBRA.Click
        If VerificoPermiso("StockProceso", "C", "T", ToolTip1, Label2, "") Then MuestraForm(SResumenArticulos)
    End Sub
    Sub MenuSt6_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MenuSt6.Click, TSBInvStock.Click
        If VerificoPermiso("StockProceso", "C", "T", ToolTip1, Label2, "") Then MuestraForm(StockInventario)
    End Sub
    Sub MenuTasIva_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MenuTasIva.Click
        ' Here Tag gets no MNube prefix, unlike the other two uses of Cuentascompras.
        If VerificoPermiso("VentasConfigura", "C", "T", ToolTip1, Label2, "") Then Me.Tag = "VTasiva" : Cuentascompras.ShowDialog()
    End Sub
    Sub MenuTransferencias_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MenuTransferencias.Click, TSBTransf.Click
        If VerificoPermiso("FondosCarga", "A", "T", ToolTip1, Label2, "") Then TareasTransferencia.ShowDialog()
    End Sub
    Sub Menuvtocomprobantes_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MenuVtoComprobantes.Click
        If VerificoPermiso("VentasConfigura", "C", "T", ToolTip1, Label2, "") Then ZPV.ShowDialog()
    End Sub
    Sub MEstadísticas_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MEstadísticas.Click, TSBEstadisticas.Click
        If VerificoPermiso("Otros", "C", "T", ToolTip1, Label2, "") Then
            Estadísticas.Option1_0.Checked = True
            Estadísticas.Option2_0.Checked = True
            Estadísticas.Option2_1.Enabled = False
            ' The statistics date range defaults to Controldi through Controld.
            Estadísticas.MaskFecha_0.Text = Controldi
            Estadísticas.MaskFecha_1.Text = Controld
            Estadísticas.ShowDialog()
        End If
    End Sub
    Sub MMoneda_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MMoneda.Click
        If VerificoPermiso("FondosConfigura", "C", "T", ToolTip1, Label2, "") Then Me.Tag = MNube & "VMonedas" : Cuentascompras.ShowDialog()
    End Sub
    Sub MPeriodo_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MPeriodo.Click, TlbPeríodo.Click
        If VerificoPermiso("Otros", "C", "T", ToolTip1, Label2, "") Then MuestraForm(Mesactivo)
    End Sub
    Sub MPresup1_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MPresup1.Click, TlbPresupAltas.Click
        ' EsPresup is left at 1 after this dialog closes; the two handlers below reset it.
        If VerificoPermiso("VentasVenta", "A", "T", ToolTip1, Label2, "") Then EsPresup = 1 : ZVentascarga.ShowDialog()
    End Sub
    Sub MPresup2_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MPresup2.Click, TlbPresupConsulta.Click
        If VerificoPermiso("VentasVenta", "C", "T", ToolTip1, Label2, "") Then
            EsPresup = 1
            ' A second ZIvaventas instance is kept separate from the ZIvaventas used by
            ' Registroventas_Click. It is created again when it was never built or has been
            ' disposed, because a closed form cannot be shown again.
            If Not IsNothing(ZIvaventas2) Then
                If ZIvaventas2.IsDisposed Then ZIvaventas2 = New ZIvaventas
            Else
                ZIvaventas2 = New ZIvaventas
            End If
            MuestraForm(ZIvaventas2)
            ' EsPresup is 1 only while MuestraForm runs.
            EsPresup = 0
        End If
    End Sub
    Sub MPresup3_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MPresup3.Click
        If VerificoPermiso("VentasProceso", "C", "T", ToolTip1, Label2, "") Then
            EsPresup = 1
            ' The same create-or-recreate pattern, for a second ZResumenVentas instance alongside
            ' the one Resumenimputacionesv_Click shows.
            If Not IsNothing(ZResumenVentas2) Then
                If ZResumenVentas2.IsDisposed Then ZResumenVentas2 = New ZResumenVentas
            Else
                ZResumenVentas2 = New ZResumenVentas
            End If
            MuestraForm(ZResumenVentas2)
            EsPresup = 0
        End If
    End Sub
    Sub Posiciónimpuestos_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles TsmPosiciónIVA.Click, TSBPosicionIva.Click
        If VerificoPermiso("Otros", "C", "T", ToolTip1, Label2, "") Then MuestraForm(PosicionIva)
    End Sub
    Sub Regcompras_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles RegCompras.Click, TSBIvaC.Click
        If VerificoPermiso("ComprasCompra", "C", "T", ToolTip1, Label2, "") Then MuestraForm(Ivacompras)
    End Sub
    Sub Registroventas_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Registroventas.Click, TSBIvaV.Click
        If VerificoPermiso("VentasVenta", "C", "T", ToolTip1, Label2, "") Then MuestraForm(ZIvaventas)
    End Sub
    Sub Repararycompactar_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Repararycompactar.Click
        ' Style 64 is the information icon; no message appears when Reparar returns False.
        If Reparar(True) Then MsgBox("Las bases de datos del sistema han sido compactadas.", 64)
    End Sub
    Sub Restore_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Restore.Click
        If Dir(MiRutaS & "\Backup.mdb") <> "" Then
            ' The prompt shows the backup file's date and time. Because And evaluates both sides,
            ' ControlUso(True) runs even when the user answers No. The copy runs only on Yes with
            ' ControlUso returning False.
            If MsgBox("Este proceso sustituirá los datos actuales con los de la última copia" & Chr(13) & _
            "de seguridad efectuada el " & Format$(CStr(FileDateTime(MiRutaS & "\Backup.mdb")), "Long date") & " a las " & Format$(CStr(FileDateTime(MiRutaS & "\Backup.mdb")), "Short time") & "." & Chr(13) & Chr(13) & _
            "¿Desea realmente continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation) = MsgBoxResult.Yes And Not ControlUso(True) Then
                ' Overwrite is True, so the current database file at MiRuta is replaced by the
                ' backup.
                System.IO.File.Copy(MiRutaS & "\Backup.mdb", MiRuta, True)
                MsgBox("Base de datos restaurada.", 64)
            End If
        Else
            ' Dir returning "" means Backup.mdb is not in MiRutaS.
            MsgBox("No hay ninguna copia de seguridad de su sistema.", MsgBoxStyle.Exclamation)
        End If
    End Sub
    Sub Resumenimputacionesc_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Resumenimputacionesc.Click, TSBResCompras.Click
        If VerificoPermiso("ComprasProceso", "C", "T", ToolTip1, Label2, "") Then MuestraForm(ResumenCompras)
    End Sub
    Sub Resumenimputacionesv_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Resumenimputacionesv.Click, TSBResVentas.Click
        If VerificoPermiso("VentasProceso", "C", "T", ToolTip1, Label2, "") Then MuestraForm(ZResumenVentas)
    End Sub
    Sub Salir_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Salir.Click
        Me.Close()
    End Sub
    Private Sub StatusBar1_PanelClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles _StatusBar1_Panel3.Click, _StatusBar1_Panel2.Click, _StatusBar1_Panel4.Click
        ' Sender is always one of the three status panels listed in Handles.
        Dim Panel As ToolStripStatusLabel = Sender
        ' Panels are told apart by their current text, so changing the text shown in a panel
        ' changes which action runs.
        If Panel.Text = "Sistema EC-Gestión" Then MAcercaDe.PerformClick()
        ' Any panel whose text starts with "Período" opens Mesactivo, whatever follows.
        If Strings.Left(Panel.Text, 7) = "Período" Then MuestraForm(Mesactivo)
        ' This matches only when the panel text equals NroEmpresa, a dash and a space, and Usuario
        ' exactly.
        If Panel.Text = NroEmpresa & "- " & Usuario Then Empresa.PerformClick()
    End Sub
    Private Sub TlbAtención_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles TlbAtención.Click
        ' TlbAtención.Tag holds the message text; if it mentions "necesita actualizarse", the
        ' tooltip uses the error icon and a stronger title.
        If InStr(TlbAtención.Tag, "necesita actualizarse") > 0 Then
            ToolTip1.ToolTipIcon = ToolTipIcon.Error
            ToolTip1.ToolTipTitle = "MUY IMPORTANTE:"
        Else
            ToolTip1.ToolTipIcon = ToolTipIcon.Warning
            ToolTip1.ToolTipTitle = "Atención:"
        End If
        ToolTip1.SetToolTip(Label2, TlbAtención.Tag)
        ' The tooltip is shown on Label2 for 7200 milliseconds.
        ToolTip1.Show(TlbAtención.Tag, Label2, 7200)
    End Sub

End Class
