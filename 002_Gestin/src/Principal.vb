' Main application window: most members are click handlers that tie a menu item and a toolbar
' button to one handler through several Handles clauses, check access with VerificoPermiso and
' then open another form. Each check passes a permission area name, a code, "T", this form's
' ToolTip1 and Label2, and the form opens only when the check returns True. Data entry forms open
' modally with ShowDialog, while most lookup and report forms go through MuestraForm. WndProc also
' watches window messages so it can save client data and pass clicks on child controls to
' ClickLikeWeb. Backup_Click copies the database file into the working folder.
Imports System.IO
Partial Class Principal
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' These controls are declared WithEvents so the Handles clauses below can attach to them.
	''' TSBCaja, TSBBancos, TSBCxC, TSBRC, TSBCronCobro, TSBCalc and TlbClientes each share a
	''' handler with a menu item, so either one opens the same form.
	''' </summary>
	Friend WithEvents Tls13 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents TSBRC As System.Windows.Forms.ToolStripButton
	Friend WithEvents TSBCxC As System.Windows.Forms.ToolStripButton
	Friend WithEvents TSBCronCobro As System.Windows.Forms.ToolStripButton
	Friend WithEvents TSBResVentas As System.Windows.Forms.ToolStripButton
	Friend WithEvents Tls14 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents Tls15 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents Tls16 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents TlbSueldosForm As System.Windows.Forms.ToolStripButton
	Friend WithEvents TSBCalc As System.Windows.Forms.ToolStripButton
	Friend WithEvents TSBPosicionIva As System.Windows.Forms.ToolStripButton
	Friend WithEvents TSBCaja As System.Windows.Forms.ToolStripButton
	Friend WithEvents TSBBancos As System.Windows.Forms.ToolStripButton
	Friend WithEvents TSBValores As System.Windows.Forms.ToolStripButton
	Friend WithEvents TlbSueldosNov As System.Windows.Forms.ToolStripButton
	Friend WithEvents TSBTareasFinancieras As System.Windows.Forms.ToolStripButton
	Friend WithEvents TSBEstadisticas As System.Windows.Forms.ToolStripButton
	Friend WithEvents ToolBar11 As System.Windows.Forms.ToolStrip
	Friend WithEvents TsButtonMenos As System.Windows.Forms.ToolStripButton
	Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
	Friend WithEvents TSBMargStock As System.Windows.Forms.ToolStripButton
	Friend WithEvents TsmTransp As System.Windows.Forms.ToolStripDropDownButton
	Friend WithEvents TsmTransparente As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents TsmTranslúcido As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents TsmOpaco As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents Picture1 As System.Windows.Forms.PictureBox
	Public WithEvents Toolbar1_AE As System.Windows.Forms.ToolStrip
	Public WithEvents TlbBotones As System.Windows.Forms.ToolStripSeparator
	Public WithEvents TlbPeríodo As System.Windows.Forms.ToolStripButton
	Public WithEvents TlbPeríodoBotones As System.Windows.Forms.ToolStripSeparator
	Public WithEvents TlbClientes As System.Windows.Forms.ToolStripButton
	Public WithEvents TlbUpdate As System.Windows.Forms.ToolStripButton
	Public WithEvents TlbAtención As System.Windows.Forms.ToolStripButton
	Friend WithEvents MVersiónPremium As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents TlbProgressBar As System.Windows.Forms.ProgressBar

	''' <summary>
	''' The base class handles the message first, and then two extra checks run. Message &amp;H1C
	''' with a nonzero WParam calls GuardaCliente. And does not short-circuit, so WParam is read for
	''' every message. For WM_PARENTNOTIFY whose WParam equals WM_LBUTTONDOWN, the current cursor
	''' position is converted to client coordinates and passed to ClickLikeWeb.
	''' </summary>
	Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
		MyBase.WndProc(m)
		If m.Msg = &H1C And m.WParam.ToInt32() <> 0 Then GuardaCliente()
		If m.Msg = WM_PARENTNOTIFY Then
			Select Case m.WParam.ToInt32()
				Case WM_LBUTTONDOWN
					ClickLikeWeb(Me, Me.PointToClient(Cursor.Position))
			End Select
		End If
	End Sub

	''' <summary>
	''' The Yes/No answer and ControlUso(True) are joined with And, which evaluates both sides.
	''' ControlUso therefore runs even when the user answers No. The backup proceeds only on Yes
	''' with ControlUso returning False.
	''' </summary>
	Sub Backup_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Backup.Click
		' Hace un backup de la base datos en la carpeta de trabajo

		' Pide confirmación
		' =================
		If MsgBox("Este proceso efectuará una copia de seguridad de los datos de su empresa." & vbNewLine _
				  & "¿Desea realmente continuar?", vbQuestion + vbYesNo) = MsgBoxResult.Yes And Not ControlUso(True) Then

			' Cambio el cursor a Reloj de Arena
			' =================================
			Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

			' Efectúa el backup
			' =================
			System.IO.File.Copy(MiRuta, MiRutaS & "\Backup.mdb", True)
			' Overwrite is True, so any earlier Backup.mdb is replaced and the folder keeps only
			' the latest copy. BackupDatosNube then receives that same file path.
			BackupDatosNube(MiRutaS & "\Backup.mdb")

			If MsgBox("Backup finalizado exitosamente. Se ha generado el archivo de copia de seguridad 'Backup.mdb'." & vbNewLine _
					  & "¿Desea abrir la carpeta para ver los archivos?", vbInformation + vbYesNo) = vbYes Then
				' Chr(34) wraps the folder path in quotes, so Explorer receives it as one argument
				' even when the path contains spaces.
				System.Diagnostics.Process.Start("Explorer.exe", Chr(34) & MiRutaS & Chr(34))
			End If
		End If
	End Sub

	Sub Cajadiaria_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles CajaDiaria.Click, TSBCaja.Click
		' Caja, and Conciliación below, open only when VerificoPermiso allows the "FondosProceso"
		' area with code "C".
		If VerificoPermiso("FondosProceso", "C", "T", Me.ToolTip1, Me.Label2, "") Then
			MuestraForm(Caja)
		End If
	End Sub

	Sub CargaCompras_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles TSBComprasCarga.Click, Cargacompras.Click
		' ShowDialog is modal, so this handler waits until the purchase entry form closes. The
		' sales and receipt entry handlers below use code "A" and open their forms the same way.
		If VerificoPermiso("ComprasCompra", "A", "T", Me.ToolTip1, Me.Label2, "") Then ComprasCarga.ShowDialog()
	End Sub

	Sub Cargarecibosv_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Cargarecibosv.Click, TSBOC.Click
		' Receipt entry shares the "VentasCobro" area with the receipt lookup in
		' Consultarecibosv_Click, but uses code "A" instead of "C".
		If VerificoPermiso("VentasCobro", "A", "T", Me.ToolTip1, Me.Label2, "") Then ZOCCarga.ShowDialog()
	End Sub

	Sub Cargaventas_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Cargaventas.Click, TSBVentasCarga.Click
		If VerificoPermiso("VentasVenta", "A", "T", Me.ToolTip1, Me.Label2, "") Then ZVentascarga.ShowDialog()
	End Sub

	Sub Concilia_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Concilia.Click, TSBBancos.Click
		If VerificoPermiso("FondosProceso", "C", "T", Me.ToolTip1, Me.Label2, "") Then
			MuestraForm(Conciliación)
		End If
	End Sub

	Sub Consultarecibosc_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles TSBSubP.Click, ConsultaRecibosC.Click
		If VerificoPermiso("ComprasPago", "C", "T", Me.ToolTip1, Me.Label2, "") Then
			MuestraForm(SubdiarioPagos)
		End If
	End Sub

	Sub Consultarecibosv_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles TSBSubC.Click, Consultarecibosv.Click
		If VerificoPermiso("VentasCobro", "C", "T", Me.ToolTip1, Me.Label2, "") Then
			MuestraForm(ZSubdiarioCobros)
		End If
	End Sub

	Sub Cronocobros_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Cronocobros.Click, TSBCronCobro.Click
		' Collection schedule, client account summary and receivables (ZCronogramaCobros,
		' ZResumenCliente, ZCxC) all use the "VentasProceso" area. The matching supplier forms use
		' "ComprasProceso".
		If VerificoPermiso("VentasProceso", "C", "T", Me.ToolTip1, Me.Label2, "") Then
			MuestraForm(ZCronogramaCobros)
		End If
	End Sub

	Sub Cronopagos_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles TSBCronPagos.Click, Cronopagos.Click
		If VerificoPermiso("ComprasProceso", "C", "T", Me.ToolTip1, Me.Label2, "") Then
			MuestraForm(CronogramaPagos)
		End If
	End Sub

	Sub Cuentacliente_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Cuentacliente.Click, TSBRC.Click
		If VerificoPermiso("VentasProceso", "C", "T", Me.ToolTip1, Me.Label2, "") Then
			MuestraForm(ZResumenCliente)
		End If
	End Sub

	Sub Cuentaprov_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles TSBRP.Click, Cuentaprov.Click
		If VerificoPermiso("ComprasProceso", "C", "T", Me.ToolTip1, Me.Label2, "") Then
			MuestraForm(Resumenproveedor)
		End If
	End Sub

	Sub Datosclientes_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles DatosClientes.Click, TlbClientes.Click
		If VerificoPermiso("VentasConfigura", "C", "T", Me.ToolTip1, Me.Label2, "") Then
			MuestraForm(ZClientes)
		End If
	End Sub

	Sub Datoscobradores_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MDatosCobradores.Click
		If VerificoPermiso("VentasConfigura", "C", "T", Me.ToolTip1, Me.Label2, "") Then
			' The main form's Tag is set just before the shared Cuentascompras dialog opens. Here
			' it is MNube followed by "VCobra", and Datosvendedores_Click uses "VVende" on the
			' same dialog under the same permission area.
			Me.Tag = MNube & "VCobra"
			Cuentascompras.ShowDialog()
		End If
	End Sub

	Sub Datosprove_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Datosprove.Click
		' Supplier data uses its own "ComprasConfigura" area, while client, collector and seller
		' data use "VentasConfigura".
		If VerificoPermiso("ComprasConfigura", "C", "T", Me.ToolTip1, Me.Label2, "") Then
			MuestraForm(Proveedores)
		End If
	End Sub

	Sub Datosvendedores_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MDatosVendedores.Click
		If VerificoPermiso("VentasConfigura", "C", "T", Me.ToolTip1, Me.Label2, "") Then
			Me.Tag = MNube & "VVende"
			Cuentascompras.ShowDialog()
		End If
	End Sub

	Sub Deudaclientes_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles TSBCxC.Click, Deudaclientes.Click
		If VerificoPermiso("VentasProceso", "C", "T", Me.ToolTip1, Me.Label2, "") Then
			MuestraForm(ZCxC)
		End If
	End Sub

	Sub Deudaprov_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles TSBCxP.Click, Deudaprov.Click
		If VerificoPermiso("ComprasProceso", "C", "T", Me.ToolTip1, Me.Label2, "") Then
			MuestraForm(CxP)
		End If
	End Sub

	Sub Empresa_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Empresa.Click
		' Company data is checked under the "Otros" area and opens modally.
		If VerificoPermiso("Otros", "C", "T", Me.ToolTip1, Me.Label2, "") Then
			Datosempresa.ShowDialog()
		End If
	End Sub

	''' <summary>
	''' Both the budget toolbar button and TsmFlujo open PresupuestoFin modally, under the same
	''' "FondosProceso" area as cash and bank reconciliation.
	''' </summary>
	Sub Flujo_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles TSBPresup.Click, TsmFlujo.Click
		If VerificoPermiso("FondosProceso", "C", "T", Me.ToolTip1, Me.Label2, "") Then
			PresupuestoFin.ShowDialog()
		End If
	End Sub

	''' <summary>
	''' Unlike the other handlers, this one opens Obs without any permission check.
	''' </summary>
	Sub Calc_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles m_calc.Click, TSBCalc.Click
		MuestraForm(Obs)
	End Sub

End Class
