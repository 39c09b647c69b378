' Computes a gross-income (Ingresos Brutos) withholding for the payment order open in OrdenPago,
' prints its certificate and writes the amounts back to that order. PreCálculo is called from
' outside to seed the form: it reads the supplier's padrón data, the next order number, the
' month's earlier payments and the current net payment, then calls ComboIB_SelectedIndexChanged.
' That handler is where the base, effective rate and withholding are recomputed, and the
' validating handlers and grid row changes all run it again. Registra_Click caps and stores the
' withholding, builds the report rows, prints, and sets Retuvo so FormClosed leaves the order's
' withholding in place.
Imports DAO


Partial Class RetIBrutos
    ''' <summary>
    ''' Order number set in PreCálculo and joined unquoted into CPagos queries in PreCálculo and
    ''' Registra_Click.
    ''' </summary>
    Private NumOp As String
    ''' <summary>
    ''' Becomes True only after Registra_Click finishes; FormClosed reads it to decide whether to
    ''' clear the withholding on OrdenPago.
    ''' </summary>
    Private Retuvo As Boolean = False

    ''' <summary>
    ''' Enter on any control except a button is swallowed and sent as Tab, so focus moves on and the
    ''' Validating handlers below run; buttons still get Enter as a click, and every other key
    ''' returns False.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal KeyData As System.Windows.Forms.Keys) As Boolean
        Dim blnRet As Boolean = False
        If KeyData = Keys.Enter Then
            If Not TypeOf ActiveControl Is Button Then
                blnRet = True
                SendKeys.Send("{TAB}")
            End If
        End If
        Return blnRet
    End Function

    ''' <summary>
    ''' Closing runs FormClosed, which resets the order's withholding to zero because Retuvo is
    ''' still False here.
    ''' </summary>
    Private Sub Cancela_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Cancela.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Base is LbPagoAct × TxCoef only when LbPagoAnt is strictly above TxLímite, otherwise zero.
    ''' Example: month 150000, limit 100000, payment 80000, coefficient 0.5 gives 40000.00; rate
    ''' 3.00 with risk gives 4.50, so withholding is 1800.00.
    ''' </summary>
    Private Sub ComboIB_SelectedIndexChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles _
                    ChSimplificado.CheckedChanged, ChRiesgo.CheckedChanged, ChNoInscripto.CheckedChanged
        LbBaseImp.Text = Format(IIf(CDbl(LbPagoAnt.Text) > CDbl(TxLímite.Text), LbPagoAct.Text * TxCoef.Text, 0), "Fixed")
        TxTasaEfectiva.Text = Format(CDbl(TxTasa.Text), "Fixed")
        ' The not-registered case is tested first and doubles the rate, e.g. 3.00 becomes 6.00;
        ' ChSimplificado is then disabled by ChInscripción_CheckedChanged.
        If ChNoInscripto.Checked Then
            TxTasaEfectiva.Text = Format(Convierte(TxTasaEfectiva.Text, 0) * 2, "Fixed")
        Else
            If ChSimplificado.Checked Then
                ' Simplified regime locks the other options and the coefficient and zeroes the
                ' rate, which makes the withholding zero.
                ChNoInscripto.Enabled = False
                ChRiesgo.Enabled = False
                TxCoef.Enabled = False
                TxTasaEfectiva.Text = Format(0, "Fixed")
            Else
                ChNoInscripto.Enabled = True
                ChRiesgo.Enabled = True
                ' The coefficient is editable only when LbLocal is "CM", the padrón type set in
                ' PreCálculo.
                If LbLocal.Text = "CM" Then TxCoef.Enabled = True Else TxCoef.Enabled = False
                If ChRiesgo.Checked Then TxTasaEfectiva.Text = Format(Convierte(TxTasaEfectiva.Text, 0) * 1.5, "Fixed")
            End If
        End If
        TxRetencion.Text = Format(LbBaseImp.Text * TxTasaEfectiva.Text / 100, "Fixed")
    End Sub

    Private Sub DGV_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DGV.CellFormatting
        PintaDGV(sender, e, True)
    End Sub

    ''' <summary>
    ''' Loads the row's rate and calls the validating handler directly with Nothing; that handler
    ''' never reads e, so the rate is normalized and everything recomputed.
    ''' </summary>
    Private Sub DGV_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.RowEnter
        TxTasa.Text = CStr(DGV.Item("DGVMiAlícuota", e.RowIndex).Value)
        TxTasa_Validating(TxTasa, Nothing)
    End Sub

    Private Sub DGV_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV.SelectionChanged
        SumaCeldas(sender, ToolTip1)
    End Sub

    Private Sub RetIBrutos_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F4 Then
            System.Diagnostics.Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me.ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3290")
        End If
    End Sub

    Private Sub RetIBrutos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Owner = Principal
    End Sub

    ''' <summary>
    ''' When closed without registering while OrdenPago is open, the order's IB line is zeroed and
    ''' its net recomputed, e.g. total 1000, gcias 10, IVA 20, SUSS 5 gives 965.00. The button turns
    ''' gold only for an agent company whose month payments reach the limit with a positive
    ''' withholding.
    ''' </summary>
    Private Sub RetIBrutos_FormClosed(ByVal Sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If Not Retuvo And OrdenPago.Visible Then
            If Nulo(CDbl(LbPagoAnt.Text), 0) >= CDbl(Convierte(TxLímite.Text, 0)) And TxRetencion.Text > 0 Then
                If RetIB = 1 Then OrdenPago.CmRetIB.BackColor = Color.Gold Else OrdenPago.CmRetIB.BackColor = OrdenPago.Registra.BackColor
            Else
                OrdenPago.CmRetIB.BackColor = OrdenPago.Registra.BackColor
            End If
            OrdenPago.LbIB.Text = Format(0, "Fixed")
            OrdenPago.Lbvalor.Text = Format(CDbl(OrdenPago.TxTotal.Text) - CDbl(OrdenPago.Lbgcias.Text) - CDbl(OrdenPago.LbIVA.Text) - CDbl(OrdenPago.LbSUSS.Text) - CDbl(OrdenPago.LbIB.Text), "Fixed")
        End If
        SaleForm(Me, False)
    End Sub

    Private Sub LbLinkConstancia_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles LbLinkConstancia.Click
        Process.Start("xdg-open", "https://atm.mendoza.gov.ar/ingresos-brutos/")
    End Sub

    Private Sub LbLinkRiesgo_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles LbLinkRiesgo.Click
        Process.Start("xdg-open", "https://atm.mendoza.gov.ar/riesgofiscal/")
    End Sub

    Private Sub LbLinkAlícuota_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles LbLinkAlícuota.Click
        ' Downloads the rate spreadsheet only when it is not already in MiDownPath; Sleep(3)
        ' pauses three milliseconds before the local copy is opened with its path quoted.
        If Not IO.File.Exists(MiDownPath + "\RG-5-2023-ALICUOTAS-A-RETENER.xls") Then Process.Start("xdg-open", "https://atm.mendoza.gov.ar/wp-content/uploads/2023/02/RG-5-2023-ALICUOTAS-A-RETENER.xls")
        Threading.Thread.Sleep(3)
        Process.Start("xdg-open", """" & IO.Path.Combine(MiDownPath, "RG-5-2023-ALICUOTAS-A-RETENER.xls") & """")
    End Sub

    ''' <summary>
    ''' Nothing and DBNull become empty text; single quotes are doubled so the value fits inside a
    ''' quoted SQL literal, e.g. a'b becomes a''b.
    ''' </summary>
    Private Function TextoSQL(ByVal Valor As Object) As String
        If Valor Is Nothing OrElse IsDBNull(Valor) Then Return ""
        Return Valor.ToString.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Works only when RetIB is 1, and it rejects a full coefficient for CM suppliers.
    ''' </summary>
    Private Sub Registra_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Registra.Click
        Dim DT As String, ss As String = ""
        If RetIB = 1 Then
            Cursor.Current = Cursors.WaitCursor
            If TxCoef.Enabled And TxCoef.Text = 1 Then
                MsgBox("El coeficiente atribuíble a Mendoza debe ser inferior a 1,0000. Solicite el formulario CM-05 al proveedor para validar este dato.", vbOKOnly + vbInformation)
                TxCoef.Focus()
            Else
                ' The withholding is capped at the order total less the other withholdings on it,
                ' e.g. total 1000.00 and withholding 1200.00 becomes 1000.00; the gold button
                ' marks the remainder to add by hand later.
                If TxRetencion.Text > OrdenPago.TxTotal.Text - OrdenPago.Lbgcias.Text - OrdenPago.LbIVA.Text - OrdenPago.LbSUSS.Text Then
                    TxRetencion.Text = Format(CDbl(OrdenPago.TxTotal.Text) - CDbl(OrdenPago.Lbgcias.Text) - CDbl(OrdenPago.LbIVA.Text) - CDbl(OrdenPago.LbSUSS.Text), "Fixed")
                    MsgBox("La retención supera el monto del pago a efectuar. " & Chr(13) & "El remanente no retenido deberá ser agregado 'MANUALMENTE' en los próximos pagos a efectuar.", vbOKOnly + vbExclamation)
                    OrdenPago.CmRetIB.BackColor = Color.Gold
                Else
                    OrdenPago.CmRetIB.BackColor = OrdenPago.Registra.BackColor
                End If
                ' The stored withholding goes to the order and its net is recomputed with the same
                ' subtraction FormClosed uses.
                OrdenPago.LbIB.Text = TxRetencion.Text
                OrdenPago.Lbvalor.Text = Format(CDbl(OrdenPago.TxTotal.Text) - CDbl(OrdenPago.Lbgcias.Text) - CDbl(OrdenPago.LbIB.Text) - CDbl(OrdenPago.LbSUSS.Text) - CDbl(OrdenPago.LbIVA.Text), "Fixed")
                Dim wk As Database = ConectarBD(MiRuta)
                Dim WR As Recordset
                ' A zero withholding skips the address check and the certificate but still sets
                ' Retuvo and closes.
                If CDbl(TxRetencion.Text) > 0 Then
                    WR = wk.OpenRecordset("Select * from " & MNube & "CCuit where cuit='" & TextoSQL(OrdenPago.LbCuit.Text) & "'", RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges)
                    ' The certificate needs address and city; the supplier form is shown modally,
                    ' then the same recordset fields are checked again, and if they are still
                    ' blank the method exits without setting Retuvo.
                    If WR.Fields("domicilio").Value.ToString = "" Or WR.Fields("ciudad").Value.ToString = "" Then
                        Proveedoresaltas.Lbmotivo.Text = "modif x domicilio"
                        Proveedoresaltas.MaskCuit.Text = WR.Fields("CUIT").Value
                        Proveedoresaltas.ShowDialog()
                        If WR.Fields("domicilio").Value.ToString = "" Or WR.Fields("ciudad").Value.ToString = "" Then
                            WR.Close()
                            wk.Close()
                            MsgBox("Falta completar el domicilio del proveedor en el sistema. Registre en 'Configuración', 'Datos de proveedores'.", vbOKOnly + vbExclamation)
                            Exit Sub
                        End If
                    End If
                    ' Certificate number: characters 15 to 18 of the order window's title, with
                    ' every "e" and "n" removed and then trimmed.
                    Dim stm As String = Trim(Replace(Replace(Mid(OrdenPago.Text, 15, 4), "e", ""), "n", ""))
                    ' DT is a list of constant columns added to every report query, so each row
                    ' carries the certificate header; the phone is added after " - " only when it
                    ' is non-empty.
                    DT = ", '" & TextoSQL(WR.Fields("proveedor").Value) & "' as PNombreCl"
                    DT = DT & ", '" & TextoSQL(WR.Fields("domicilio").Value.ToString & ", " & WR.Fields("ciudad").Value + IIf(NulltoNada(WR.Fields("telefonos").Value) = "", "", " - " + WR.Fields("telefonos").Value)) & "'" & "as PDomicilioCl"
                    DT = DT & ", '" & TextoSQL(WR.Fields("Cuit").Value) & "' as PCuitCl"
                    DT = DT & ", '" & TextoSQL(stm) & "' as PCertificado"
                    DT = DT & ", '" & TextoSQL(OrdenPago.MaskFecha.Text) & "' as PFechaRet"
                    DT = DT & ", '" & TextoSQL(LbCat.Text) & "' as PTipoRet"
                    DT = DT & ", '" & TextoSQL(LbPagoAct.Text) & "' as PPagoAct"
                    DT = DT & ", '" & TextoSQL(TxTasaEfectiva.Text) & "' as PTasaRet"
                    DT = DT & ", '" & TextoSQL(TxRetencion.Text) & "' as PRetención"
                    WR.Close()
                    ' Opened from purchase entry, the report row is the single purchase matched by
                    ' CUIT, date, the first three characters of the type, the number and the net
                    ' amount.
                    If Principal.Tag = "x ComprasCarga" Then
                        ss = "Select dia, cuit, tipo_compr, numero, bruto, neto as neto1" & DT & " from " & MNube & "CCompras where cuit='" & TextoSQL(OrdenPago.LbCuit.Text) & "' and dia=#" & AFechaServer(ComprasCarga.MaskFecha.Text) & "# and tipo_compr='" & TextoSQL(Strings.Left(ComprasCarga.CbTC.Text, 3)) & "' and numero='" & TextoSQL(ComprasCarga.MaskNumero.Text) & "' and neto=" & Invierte(ComprasCarga.TxNeto.Text)
                    End If
                    ' Opened from order entry, a SELECT INTO builds UID & "Ret" from the unpaid
                    ' invoice rows with net prorated, e.g. neto 826.45, bruto 1000, pago 500 gives
                    ' 413.22, or builds one advance row.
                    If Principal.Tag = "x OPCarga" Then
                        If OPCarga.lbTipoPago.Text = "Facturas" Then
                            wk.Execute("Select dia, tipo_compr, numero, pago as bruto, neto/bruto*pago as neto1 " & DT & " into " & UID & "Ret from " & UID & "OP where pago<>0")
                        Else
                            ' TOP 1 from CCompras only supplies one row to carry the constant
                            ' columns; if CCompras has no rows, the table gets none.
                            wk.Execute("Select top 1 '" & TextoSQL(OrdenPago.MaskFecha.Text) & "' as dia, '' as tipo_compr, 'Anticipo " & TextoSQL(Mid(OrdenPago.Text, 15, 4)) & "' as numero, " & Invierte(LbPagoAct.Text) & " as bruto, " & Invierte(LbPagoAct.Text) & " as neto1" & DT & " into " & UID & "Ret from " & MNube & "CCompras")
                        End If
                        ' Adds the payments already saved in CPagos under this order's date and
                        ' NumOp.
                        wk.Execute("Insert into " & UID & "Ret " & "Select dia, tipo_compr, numero, pagos as bruto, neto as neto1 " & DT & " from " & MNube & "CPagos where fecha_pago=#" & AFechaServer(OrdenPago.MaskFecha.Text) & "# and num_op=" & NumOp)
                        ss = "Select dia, tipo_compr, numero, bruto, neto1 " & DT & " from " & UID & "Ret"
                        ' With RG2616 set, the report reads UID & "OP" directly instead, and its
                        ' bruto column becomes neto1; the Ret table is still built and later
                        ' dropped.
                        If RG2616 = 1 Then ss = "Select dia, tipo_compr, numero, pago as bruto, bruto as neto1" & DT & " from " & UID & "OP where pago<>0"
                    End If
                    ' The DAO database is closed before the OleDb adapter reads through
                    ' StrConexion, a separate connection, into a dataset table named "Clientes".
                    wk.Close()
                    Dim RepData As New DataSet
                    Dim RepAp As New OleDb.OleDbDataAdapter(ss, StrConexion)
                    RepAp.Fill(RepData, "Clientes")
                    ImprimeRep("Constancia de retención de Impuesto sobre los Ingresos Brutos " & stm & " (" & Usuario & ")", "ReportRetIva.rdlc", RepData, True, True, Domicilio, Cuit, "", 0, GoPr, Me, RG2616, "Ingresos Brutos", "", "", Usuario, "", True, "")
                    ' Reopened only to drop the temporary table; the empty Catch absorbs the error
                    ' on the purchase path, where no table was created.
                    wk = ConectarBD(MiRuta)
                    Try
                        wk.Execute("Drop table " + UID + "Ret")
                    Catch
                    End Try

                    ' When the rate grid is shown, the chosen activity code is saved to CCuit.ib,
                    ' so the next PreCálculo places the grid on it through Ubicarse.
                    If DGV.Visible Then wk.Execute("Update " & MNube & "CCuit set ib=" & DGV.Item("DGVCódigo", DGV.CurrentRow.Index).Value & " where CUIT='" & TextoSQL(OrdenPago.LbCuit.Text) & "'")
                End If
                wk.Close()
                ' Set before Close so FormClosed keeps the amounts just written to OrdenPago.
                Retuvo = True
                Me.Close()
            End If
        Else
            MuestraTooltip("Esta empresa no está configurada como agente de retención de Ingresos Brutos.", Sender, 1)
        End If
    End Sub

    ''' <summary>
    ''' The same highlight is applied to all five editable amount boxes when they get focus.
    ''' </summary>
    Private Sub TxLímite_Enter(ByVal Sender As Object, ByVal e As System.EventArgs) Handles TxRetencion.Enter, TxTasaEfectiva.Enter, TxLímite.Enter, TxTasa.Enter, TxCoef.Enter
        Resaltar(Sender)
    End Sub

    ''' <summary>
    ''' Rounds to four decimals; a value outside 0 to 1 cancels validation and keeps focus, but the
    ''' recalculation still runs.
    ''' </summary>
    Private Sub TxCoef_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxCoef.Validating
        sender.text = FormatNumber(Convierte(sender.Text, 0), 4)
        If CDbl(sender.text) > 1 Or CDbl(sender.text) < 0 Then
            MuestraTooltipUnico("El coeficiente debe estar comprendido entre 0 y 1.", sender, ToolTip1, 1)
            e.Cancel = True
        Else
            ToolTip1.Hide(sender)
        End If
        ComboIB_SelectedIndexChanged(sender, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Normalizes the limit and recomputes, because the limit decides whether there is any base at
    ''' all.
    ''' </summary>
    Private Sub TxLímite_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxLímite.Validating
        Sender.text = Convierte(TxLímite.Text, 1)
        ComboIB_SelectedIndexChanged(Sender, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Only normalized, with no recalculation, so a withholding typed by hand is kept until another
    ''' field changes.
    ''' </summary>
    Private Sub TxRetencion_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxRetencion.Validating
        Sender.text = Convierte(TxRetencion.Text, 1)
    End Sub

    ''' <summary>
    ''' Shared by both rate boxes; the recalculation rebuilds TxTasaEfectiva from TxTasa, so a value
    ''' typed into the effective rate is replaced.
    ''' </summary>
    Private Sub TxTasa_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxTasa.Validating, TxTasaEfectiva.Validating
        Sender.Text = Convierte(Sender.Text, 1)
        ComboIB_SelectedIndexChanged(Sender, New System.EventArgs)
        TxRetencion.Text = Format(LbBaseImp.Text * TxTasaEfectiva.Text / 100, "Fixed")
    End Sub

    ''' <summary>
    ''' Must run before the form is used: it sets the defaults (coefficient 1.0000, rate 3.00) and
    ''' fills every label the calculation reads.
    ''' </summary>
    Public Sub PreCálculo()
        Cursor.Current = Cursors.WaitCursor
        Dim wk As Database
        Dim wr As Recordset
        ' While the form cannot take focus yet, it is given its owner and the background layout is
        ' applied.
        If Not Me.CanFocus Then
            Me.Owner = Principal
            AjustaFondo(Me, LetraGrande, True)
        End If
        TxCoef.Text = FormatNumber(1, 4)
        TxTasa.Text = FormatNumber(3, 2)
        ' The padrón lookup runs only when mum.txt exists beside the program; without it the
        ' defaults and the current options stay.
        If IO.File.Exists(My.Application.Info.DirectoryPath + "\mum.txt") Then
            Dim WRATM As DatosATM = ProcesarConstanciaATM(OrdenPago.LbCuit.Text, DGV)
            ' The padrón's summary is the supplier's category on the certificate, whatever it says.
            LbCat.Text = WRATM.ResumenATM
            ' Three outcomes: simplified; registered, which shows the grid of activity rates in
            ' place of the manual rate and selects the stored code; or not registered, which
            ' doubles the rate.
            If WRATM.SimplificadoATM Then
                ChSimplificado.Checked = True
                ChNoInscripto.Checked = False
            Else
                If WRATM.InscriptoATM Then
                    ChSimplificado.Checked = False
                    ChNoInscripto.Checked = False
                    ChRiesgo.Checked = WRATM.RiesgoATM
                    wk = ConectarBD(MiRuta)
                    wr = wk.OpenRecordset("Select ib from " & MNube & "CCuit where cuit='" & TextoSQL(OrdenPago.LbCuit.Text) & "'", RecordsetTypeEnum.dbOpenSnapshot)
                    Dim lCod As String = wr.Fields(0).Value.ToString
                    wr.Close()
                    wk.Close()
                    DGV.Visible = True
                    TxTasa.Visible = False
                    LbAlícuota.Visible = False
                    LbLocal.Text = WRATM.TipoATM

                    If LbLocal.Text = "CM" Then TxCoef.Enabled = True Else TxCoef.Enabled = False
                    Ubicarse(DGV.Columns("DGVCódigo").Index, DGV.Columns("DGVMiAlícuota").Index, True, DGV, lCod, 0, "", 0, "", 0, "")
                Else
                    ChSimplificado.Checked = False
                    ChNoInscripto.Checked = True
                End If
            End If
        End If
        wk = ConectarBD(MiRuta)
        wr = wk.OpenRecordset("Select top 1 num_op from " & MNube & "FEmpres", RecordsetTypeEnum.dbOpenSnapshot)
        ' The next order number wraps after 9999, e.g. 41 gives 42 and 9999 gives 1.
        NumOp = IIf(wr.Fields(0).Value = 9999, 1, wr.Fields(0).Value + 1)
        wr.Close()
        ' Sums this month's earlier payments to the supplier, leaving out rows whose number starts
        ' with "Ajuste" padded to eight characters, then adds this order's total, e.g. 60000 +
        ' 50000 = 110000.00.
        wr = wk.OpenRecordset("Select sum(iif(left(numero,8)='Ajuste  ',0,pagos)) as pagosant from " & MNube & "CPagos where cuit='" & TextoSQL(OrdenPago.LbCuit.Text) & "' and month(fecha_pago)=" & Month(OrdenPago.MaskFecha.Text) & " and year(fecha_pago)=" & Year(OrdenPago.MaskFecha.Text), RecordsetTypeEnum.dbOpenSnapshot)
        LbPagoAnt.Text = Format(Nulo(wr.Fields("pagosant").Value, 0) + CDbl(OrdenPago.TxTotal.Text), "Fixed")
        wr.Close()
        ' The current payment is the purchase net, or the prorated invoice net plus nets already
        ' saved under this order, or the advance amount.
        If Principal.Tag = "x ComprasCarga" Then
            LbPagoAct.Text = Format(ComprasCarga.TxNeto.Text, "Fixed")
        ElseIf Principal.Tag = "x OPCarga" Then
            If OPCarga.lbTipoPago.Text = "Facturas" Then
                wr = wk.OpenRecordset("Select sum(neto/bruto*pago) as pagoneto from " & UID & "OP", RecordsetTypeEnum.dbOpenSnapshot)
                LbPagoAct.Text = Format(wr.Fields("pagoneto").Value, "Fixed")
                wr.Close()
                wr = wk.OpenRecordset("Select sum(neto) from " & MNube & "CPagos where fecha_pago=#" & AFechaServer(OrdenPago.MaskFecha.Text) & "# and num_op=" & NumOp, RecordsetTypeEnum.dbOpenSnapshot)
                LbPagoAct.Text = Format(CDbl(LbPagoAct.Text) + Nulo(wr.Fields(0).Value, 0), "Fixed")
                wr.Close()
            Else
                LbPagoAct.Text = Format(OPCarga.TextAnticipo.Text, "Fixed")
            End If
        End If
        wk.Close()
        ' Final recalculation from the loaded values; the sender is not read.
        ComboIB_SelectedIndexChanged(Nothing, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Not registered disables risk, its link and the simplified option, so that case always uses
    ''' the doubled rate alone.
    ''' </summary>
    Private Sub ChInscripción_CheckedChanged(sender As Object, e As System.EventArgs) Handles ChNoInscripto.CheckedChanged
        If ChNoInscripto.Checked Then ChRiesgo.Enabled = False Else ChRiesgo.Enabled = True
        LbLinkRiesgo.Enabled = ChRiesgo.Enabled
        ChSimplificado.Enabled = ChRiesgo.Enabled
    End Sub

    Private Sub Button2_Click(sender As Object, e As System.EventArgs) Handles Button2.Click
        CopiaPantalla(Me, ToolTip1, Nothing)
    End Sub

    Private Sub Button8_Click(sender As Object, e As System.EventArgs) Handles Button8.Click
        ImprimePantalla(Me, True, True)
    End Sub

    ''' <summary>
    ''' With no web-service lookup configured, the CUIT is copied without dashes for pasting into
    ''' the public query page; otherwise the lookup runs with a fixed date argument.
    ''' </summary>
    Private Sub CmAFIP_Click(sender As Object, e As System.EventArgs) Handles CmAFIP.Click
        If WSConsultaPadron = 0 Then
            Clipboard.Clear()
            Clipboard.SetText(Replace(OrdenPago.LbCuit.Text, "-", ""))
            Process.Start("xdg-open", "https://seti.afip.gob.ar/padron-puc-constancia-internet/ConsultaConstanciaAction.do")
        Else
            ProcesarConstancia(OrdenPago.LbCuit.Text, "", "01/01/1900")
        End If
    End Sub

    ''' <summary>
    ''' Shows the padrón summary that PreCálculo stored as the supplier's category.
    ''' </summary>
    Private Sub CmATM_Click(sender As Object, e As System.EventArgs) Handles CmATM.Click
        MsgBox(LbCat.Text, vbOKOnly + vbInformation)
    End Sub

End Class
