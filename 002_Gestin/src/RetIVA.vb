' Works out and records the VAT withholding for a payment order. The caller runs PreCálculo first
' to fill the base amount, VAT, rate, minimum and suggested withholding from the purchase or
' order-payment screen and the regime flags (Ret_IVA, RG1575, RG2616). The option buttons can then
' recompute the rate. Registra_Click caps the amount, posts it to OrdenPago, checks the supplier's
' address and prints the certificate. The Retuvo flag, shared with FormClosed, tells closing
' whether a withholding was registered; if not, the order's VAT figure is cleared and its net
' value recomputed.
Imports System.ComponentModel
Imports DAO
Friend Class RetIVA
    Private ReadOnly Mdb As New DAO.DBEngine
    ''' <summary>
    ''' Set only by Registra_Click just before closing; FormClosed reads it to decide whether to
    ''' undo the withholding on OrdenPago.
    ''' </summary>
    Dim Retuvo As Boolean = False
    ''' <summary>
    ''' Makes Enter act as Tab on every control except buttons, so Enter still presses a focused
    ''' button; returning True swallows the original Enter key.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ProcessCmdKey = False
        If keyData = Keys.Enter Then
            If TryCast(ActiveControl, Button) Is Nothing Then
                ProcessCmdKey = True
                SendKeys.Send("{TAB}")
            End If
        End If
    End Function
    Private Sub Cancela_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Cancela.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' F4 opens the system calculator and F1 opens the help file at this screen's topic.
    ''' </summary>
    Private Sub RetIVA_KeyDown(ByVal Sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown

        If e.KeyCode = Keys.F4 Then
            Call Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then
            Call Help.ShowHelp(ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3280")
        End If

    End Sub
    Private Sub RetIVA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Owner = Principal
        AjustaFondo(Me, LetraGrande, True)
    End Sub
    ''' <summary>
    ''' Runs only when the form closes without registering and the order screen is still open. The
    ''' button turns gold when a non-zero withholding reached the minimum under an active regime;
    ''' the order's VAT withholding is then zeroed. Net value = total − profits − VAT − SUSS − IB,
    ''' with the label texts converted to numbers implicitly.
    ''' </summary>
    Private Sub RetIVA_FormClosed(ByVal Sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        If Not Retuvo And OrdenPago.Visible Then
            If CDbl(TxRetencion.Text) >= CDbl(LbRetMin.Text) Then
                If (Ret_IVA = 1 Or RG1575 = 1 Or RG1575 = 2 Or RG2616 = 1 Or RG2616 = 2) And CDbl(TxRetencion.Text) > 0 Then
                    OrdenPago.CmRetIVA.BackColor = Color.Gold
                Else
                    OrdenPago.CmRetIVA.BackColor = OrdenPago.Registra.BackColor
                End If
            Else
                OrdenPago.CmRetIVA.BackColor = OrdenPago.Registra.BackColor
            End If
            OrdenPago.LbIVA.Text = Format(0, "Fixed")
            OrdenPago.Lbvalor.Text = Format(OrdenPago.TxTotal.Text - OrdenPago.Lbgcias.Text - OrdenPago.LbIVA.Text - OrdenPago.LbSUSS.Text - OrdenPago.LbIB.Text, "Fixed")
        End If
        SaleForm(Me, False)
    End Sub
    ''' <summary>
    ''' Shared Click handler for the five rate options; the last character of the sender's name
    ''' picks the case, so Option1_0 falls to Case Else at 10.5%.
    ''' </summary>
    Private Sub Option1_CheckedChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Option1_4.Click, Option1_3.Click, Option1_2.Click, Option1_1.Click, Option1_0.Click
        ' CanFocus is false while the form is hidden or disabled, so clicks then leave the figures
        ' untouched.
        If Me.CanFocus = False Then Exit Sub
        Select Case Strings.Right(Sender.name, 1)
            Case "1"
                Lbtasa.Text = 16.8
            Case "2"
                Lbtasa.Text = 8.4
            ' Option 3 derives the rate from VAT over the paid base. Example: VAT 210, base 1000
            ' gives 21, so the withholding becomes 210.00. Under RG2616 = 1 the rate fixed by
            ' PreCálculo is kept.
            Case "3"
                If RG2616 = 1 Then Exit Sub
                If Principal.Tag = "x ComprasCarga" Then
                    Lbtasa.Text = (CDbl(ComprasCarga.TextNeto_1.Text) / CDbl(LbPagoAct.Text)) * 100
                ElseIf Principal.Tag = "x OPCarga" Then
                    Lbtasa.Text = (CDbl(LbIva.Text) / CDbl(LbPagoAct.Text)) * 100
                End If
            Case "4"
                Lbtasa.Text = 0
            Case Else
                Lbtasa.Text = 10.5
        End Select
        ' Withholding = base × rate / 100, e.g. 2000 × 10.5 / 100 = 210.00. The rate label is
        ' formatted only afterwards, so the unrounded rate is used here.
        TxRetencion.Text = Format(CDbl(LbPagoAct.Text) * CDbl(Lbtasa.Text) / 100, "Fixed")
        Lbtasa.Text = Format(Lbtasa.Text, "Fixed")
    End Sub
    Private Sub Registra_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Registra.Click
        Dim MiSql As String
        Dim MiTabla As String = ""
        ' Any of the agent flags enables registering; otherwise only a tooltip is shown.
        If Ret_IVA = 1 Or RG1575 = 1 Or RG1575 = 2 Or RG2616 = 1 Or RG2616 = 2 Then
            Cursor.Current = Cursors.WaitCursor
            ' The withholding is capped at the order total minus the other withholdings on it. The gold
            ' button flags that the rest must be withheld later.
            If CDbl(TxRetencion.Text) > OrdenPago.TxTotal.Text - OrdenPago.Lbgcias.Text - OrdenPago.LbIB.Text - OrdenPago.LbSUSS.Text Then
                TxRetencion.Text = Format(OrdenPago.TxTotal.Text - OrdenPago.Lbgcias.Text - OrdenPago.LbIB.Text - OrdenPago.LbSUSS.Text, "Fixed")
                MsgBox("La retención supera el monto del pago a efectuar. " & Chr(13) & "El remanente no retenido deberá ser agregado 'MANUALMENTE' en los próximos pagos a efectuar.", MsgBoxStyle.Exclamation)
                OrdenPago.CmRetIVA.BackColor = Color.Gold
            Else
                OrdenPago.CmRetIVA.BackColor = OrdenPago.Registra.BackColor
            End If
            ' The comparison is strict, while FormClosed uses >=. When PreCálculo set the minimum
            ' to 99999999, nothing is posted or printed, but the form still closes as registered.
            If CDbl(TxRetencion.Text) > CDbl(LbRetMin.Text) Then
                OrdenPago.LbIVA.Text = TxRetencion.Text
                OrdenPago.Lbvalor.Text = Format(OrdenPago.TxTotal.Text - OrdenPago.Lbgcias.Text - OrdenPago.LbIB.Text - OrdenPago.LbSUSS.Text - OrdenPago.LbIVA.Text, "Fixed")
                ' The supplier is read by CUIT because the certificate needs its name, address and
                ' CUIT.
                Dim MDBN As Database = ConectarBD(MiRuta)
                Dim cNube2 As Recordset = MDBN.OpenRecordset("Select * from " & MNube & "CCuit where cuit='" & TextoSql(OrdenPago.LbCuit.Text) & "'", RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges)
                ' A missing street or city opens the supplier form modally. Requery rereads the
                ' row afterwards; if either is still blank, the method leaves with the form open
                ' and Retuvo false, so a later close clears the order's VAT figure.
                If cNube2.Fields("domicilio").Value.ToString = "" Or cNube2.Fields("ciudad").Value.ToString = "" Then
                    Proveedoresaltas.Lbmotivo.Text = "modif x domicilio"
                    Proveedoresaltas.MaskCuit.Text = cNube2.Fields("CUIT").Value
                    Proveedoresaltas.ShowDialog()
                    cNube2.Requery()
                    If cNube2.Fields("domicilio").Value.ToString = "" Or cNube2.Fields("ciudad").Value.ToString = "" Then
                        cNube2.Close()
                        MDBN.Close()
                        MsgBox("Falta completar el domicilio del proveedor en el sistema. Registre en 'Configuración', 'Datos de proveedores'.", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                End If
                ' The certificate number is characters 15 to 18 of the order screen's caption,
                ' with the letters "e" and "n" removed and spaces trimmed.
                Dim SNroCert As String = Trim(Replace(Replace(Mid(OrdenPago.Text, 15, 4), "e", ""), "n", ""))
                ' MiTabla collects constant columns that are appended to every report row, so each
                ' detail line carries the supplier, certificate, date, option text, base, rate and
                ' withholding. Text is escaped by TextoSql, and option captions swap quotes for
                ' backticks.
                MiTabla = ", '" & TextoSql(cNube2.Fields("proveedor").Value) & "' as PNombreCl"
                ' The address joins street and city, adding " - " and the phones only when the
                ' phone field is not empty.
                MiTabla = MiTabla + ", '" + TextoSql(cNube2.Fields("domicilio").Value) + ", " & TextoSql(cNube2.Fields("ciudad").Value + IIf(NulltoNada(cNube2.Fields("telefonos").Value) = "", "", " - " + cNube2.Fields("telefonos").Value)) & "'as PDomicilioCl"
                MiTabla = MiTabla + ", '" & TextoSql(cNube2.Fields("Cuit").Value) & "' as PCuitCl"
                MiTabla = MiTabla + ", '" + SNroCert + "' as PCertificado"
                MiTabla = MiTabla + ", '" + OrdenPago.MaskFecha.Text + "' as PFechaRet"
                If Option1_0.Checked Then
                    MiTabla = MiTabla + ", '" + Replace(Option1_0.Text, "'", "`") + "' as PTipoRet"
                ElseIf Option1_1.Checked Then
                    MiTabla = MiTabla + ", '" + Replace(Option1_1.Text, "'", "`") + "' as PTipoRet"
                ElseIf Option1_2.Checked Then
                    MiTabla = MiTabla + ", '" + Replace(Option1_2.Text, "'", "`") + "' as PTipoRet"
                ElseIf Option1_3.Checked Then
                    MiTabla = MiTabla + ", '" + Replace(Option1_3.Text, "'", "`") + "' as PTipoRet"
                Else
                    MiTabla = MiTabla + ", '" + Replace(Option1_4.Text, "'", "`") + "' as PTipoRet"
                End If
                MiTabla = MiTabla + ", '" + LbPagoAct.Text + "' as PPagoAct"
                MiTabla = MiTabla + ", '" + Lbtasa.Text + "' as PTasaRet"
                MiTabla = MiTabla + ", '" + TxRetencion.Text + "' as PRetención"
                ' The DAO connection is closed here because the report query below runs through a
                ' separate OleDb connection built from StrConexion.
                cNube2.Close()
                MDBN.Close()
                ' From the purchase screen the report row is the purchase itself, matched by CUIT,
                ' date, first three characters of the voucher type, number and net. RG2616 = 2
                ' reports the gross amount as the taxable column.
                If Principal.Tag = "x ComprasCarga" Then
                    If RG2616 = 2 Then
                        MiSql = "Select dia, cuit, tipo_compr, numero, bruto, bruto as neto1" + MiTabla + " from " & MNube & "CCompras where cuit='" & TextoSql(OrdenPago.LbCuit.Text) & "' and dia=#" & AFechaServer(ComprasCarga.MaskFecha.Text) & "# and tipo_compr='" & TextoSql(Strings.Left(ComprasCarga.CbTC.Text, 3)) & "' and numero='" & TextoSql(ComprasCarga.MaskNumero.Text) & "' and neto=" & Invierte(ComprasCarga.TxNeto.Text)
                    Else
                        MiSql = "Select dia, cuit, tipo_compr, numero, bruto, neto as neto1" + MiTabla + " from " & MNube & "CCompras where cuit='" & TextoSql(OrdenPago.LbCuit.Text) & "' and dia=#" & AFechaServer(ComprasCarga.MaskFecha.Text) & "# and tipo_compr='" & TextoSql(Strings.Left(ComprasCarga.CbTC.Text, 3)) & "' and numero='" & TextoSql(ComprasCarga.MaskNumero.Text) & "' and neto=" & Invierte(ComprasCarga.TxNeto.Text)
                    End If
                ElseIf Principal.Tag = "x OPCarga" Then
                    If OPCarga.lbTipoPago.Text = "Facturas" Then
                        ' Net is prorated to the part paid, neto/bruto × pago. Example: neto 1000,
                        ' bruto 1210, pago 605 gives 500.
                        MiSql = "Select dia, tipo_compr, numero, pago as bruto, neto/bruto * pago as neto1" + MiTabla + " from " & UID & "OP where pago<>0"
                    Else
                        ' Advance payments have no invoice rows, so "top 1" over CCompras yields a
                        ' single row made only of constants. It returns a row only while CCompras
                        ' holds at least one record.
                        MiSql = "Select top 1 '" & OrdenPago.MaskFecha.Text & "' as dia, '' as tipo_compr, '" & "Anticipo " + Mid(OrdenPago.Text, 15, 4) & "' as numero, " & Invierte(LbPagoAct.Text) & " as bruto, " & Invierte(LbPagoAct.Text) & " as neto1" & MiTabla & " from " & MNube & "CCompras"
                    End If
                    ' Under either RG2616 mode this replaces both order-payment queries, reporting
                    ' each paid line with its paid amount and its gross.
                    If RG2616 = 1 Or RG2616 = 2 Then MiSql = "Select dia, tipo_compr, numero, pago as bruto, bruto as neto1" + MiTabla + " from " & UID & "OP where pago<>0"
                End If
                Dim ObjDs As New DataSet
                Dim comando As New OleDb.OleDbDataAdapter(MiSql, StrConexion)
                ' The dataset table name "Clientes" is what the report is filled from; the report
                ' title carries the certificate number and the current user.
                comando.Fill(ObjDs, "Clientes")
                ImprimeRep("Constancia de retención de Impuesto al Valor Agregado " + SNroCert + " (" + Usuario + ")", "ReportRetIva.rdlc", ObjDs, True, True, Domicilio, Cuit, "", 0, GoPr, Me, RG2616, "Impuesto al Valor Agregado", "", "", Usuario, "", True, "")
            End If
            ' Set even when the withholding stayed at or below the minimum and nothing was
            ' printed, so closing leaves OrdenPago as posted.
            Retuvo = True
            Me.Close()
        Else
            MuestraTooltip("Esta empresa no está configurada como agente de retención de I.V.A.", Sender, 1)
        End If
    End Sub
    Private Sub TxRetencion_Enter(ByVal Sender As Object, ByVal e As System.EventArgs) Handles TxRetencion.Enter
        Resaltar(TxRetencion)
    End Sub
    ''' <summary>
    ''' The entered text is passed through Convierte before focus leaves, so the other handlers read
    ''' it as a number.
    ''' </summary>
    Private Sub TxRetencion_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxRetencion.Validating
        Sender.Text = Convierte(TxRetencion.Text, 1)
    End Sub
    ''' <summary>
    ''' Must run before the form is shown: the RG1575 setup below only applies while Visible is
    ''' false. It fills the base (LbPagoAct), VAT (LbIva), minimum (LbRetMin), rate and suggested
    ''' withholding from whichever screen Principal.Tag names.
    ''' </summary>
    Sub PreCálculo()
        Cursor.Current = Cursors.WaitCursor
        Dim RRet As Recordset = Nothing, rMinimos As Recordset = Nothing
        Dim MDBN As Database = ConectarBD(MiRuta)
        If Principal.Tag = "x ComprasCarga" Then
            If RG1575 = 1 Or RG1575 = 2 Then
                LbIva.Text = ComprasCarga.TextNeto_1.Text
                LbPagoAct.Text = Format(ComprasCarga.TxNeto.Text, "Fixed")
            ElseIf RG2616 = 1 Then
                RRet = MDBN.OpenRecordset("Select tipo_prove from " & MNube & "CCuit where cuit='" & TextoSql(ComprasCarga.MaskCuit.Text) & "'", RecordsetTypeEnum.dbOpenSnapshot)
                If RRet.Fields(0).Value = "5" Then
                    RRet.Close()
                    rMinimos = MDBN.OpenRecordset("Select minimos from CGcias where tipo='B' and hastaperiodo>=" & FechaaCadena6(ComprasCarga.MaskFecha.Text) & " order by hastaperiodo", RecordsetTypeEnum.dbOpenSnapshot)
                Else
                    RRet.Close()
                    rMinimos = MDBN.OpenRecordset("Select minimos from CGcias where tipo='A' and hastaperiodo>=" & FechaaCadena6(ComprasCarga.MaskFecha.Text) & " order by hastaperiodo", RecordsetTypeEnum.dbOpenSnapshot)
                End If
                RRet = MDBN.OpenRecordset("Select sum(bruto) as pagosant, 0 as retant from " & MNube & "CCompras where cuit='" & TextoSql(ComprasCarga.MaskCuit.Text) & "' and tipo_compr IN ('011','012','013','015','041','111','114','117','211','212','213') and dia>=#" & AFechaServer(ComprasCarga.MaskFecha.Text) & "#-365", RecordsetTypeEnum.dbOpenSnapshot)
                ' Past total above the minimum sets LbRetMin to 0, so any amount is withheld;
                ' otherwise 99999999 blocks the withholding. Example: minimum 100000 and past
                ' gross 120000 gives 0. A null sum counts as 0 here but as 1 in the order-payment
                ' branch.
                If rMinimos.Fields(0).Value < Nulo(RRet.Fields(0).Value, 0) Then
                    LbRetMin.Text = Format(0, "Fixed")
                Else
                    LbRetMin.Text = Format(99999999, "Fixed")
                End If
                rMinimos.Close()
                RRet.Close()
                LbPagoAct.Text = Format(ComprasCarga.TxNeto.Text, "Fixed")
            ElseIf RG2616 = 2 Then
                LbPagoAct.Text = Format(ComprasCarga.TxTotal.Text, "Fixed")
            End If
        ElseIf Principal.Tag = "x OPCarga" Then
            ' Invoice payments sum the current order's paid lines from the user's OP table; other
            ' payments use the advance amount with no VAT.
            If OPCarga.lbTipoPago.Text = "Facturas" Then
                If RG1575 = 1 Or RG1575 = 2 Then
                    RRet = MDBN.OpenRecordset("Select sum(iif(total=0,pago,neto)) as pagoneto, sum(iva_ri) as iva from " & UID & "OP where pago<>0", RecordsetTypeEnum.dbOpenSnapshot)
                ElseIf RG2616 = 1 Then
                    RRet = MDBN.OpenRecordset("Select tipo_prove from " & MNube & "CCuit where cuit='" & TextoSql(OrdenPago.LbCuit.Text) & "'", RecordsetTypeEnum.dbOpenSnapshot)
                    If RRet.Fields(0).Value = "5" Then
                        RRet.Close()
                        rMinimos = MDBN.OpenRecordset("Select minimos from CGcias where tipo='B' and hastaperiodo>=" & FechaaCadena6(OrdenPago.MaskFecha.Text) & " order by hastaperiodo", RecordsetTypeEnum.dbOpenSnapshot)
                    Else
                        RRet.Close()
                        rMinimos = MDBN.OpenRecordset("Select minimos from CGcias where tipo='A' and hastaperiodo>=" & FechaaCadena6(OrdenPago.MaskFecha.Text) & " order by hastaperiodo", RecordsetTypeEnum.dbOpenSnapshot)
                    End If
                    RRet = MDBN.OpenRecordset("Select sum(bruto) as pagosant, 0 as retant from " & MNube & "CCompras where cuit='" & TextoSql(OrdenPago.LbCuit.Text) & "' and tipo_compr IN ('011','012','013','015','041','111','114','117','211','212','213') and dia>=#" & AFechaServer(OrdenPago.MaskFecha.Text) & "#-365", RecordsetTypeEnum.dbOpenSnapshot)
                    If rMinimos.Fields(0).Value < Nulo(RRet.Fields(0).Value, 1) Then
                        LbRetMin.Text = Format(0, "Fixed")
                    Else
                        LbRetMin.Text = Format(99999999, "Fixed")
                    End If
                    RRet.Close()
                    rMinimos.Close()
                    RRet = MDBN.OpenRecordset("Select sum(bruto) as pagoneto, 0 as iva from " & UID & "OP where pago<>0", RecordsetTypeEnum.dbOpenSnapshot)
                ElseIf RG2616 = 2 Then
                    RRet = MDBN.OpenRecordset("Select sum(bruto) as pagoneto, 0 as iva from " & UID & "OP where pago<>0", RecordsetTypeEnum.dbOpenSnapshot)
                Else
                    ' Lines with total 0 count their whole payment as base and add no VAT.
                    ' Example: such a line with payment 300 adds 300 to the base and 0 to VAT;
                    ' other lines add prorated net and their full VAT.
                    RRet = MDBN.OpenRecordset("Select sum(iif(total=0,pago,neto/bruto*pago)) as pagoneto, sum(iif(total=0,0,iva_ri)) as iva from " & UID & "OP where pago<>0", RecordsetTypeEnum.dbOpenSnapshot)
                End If
                LbPagoAct.Text = Format(RRet.Fields("pagoneto").Value, "Fixed")
                LbIva.Text = Format(RRet.Fields("iva").Value, "Fixed")
                RRet.Close()
            Else
                LbPagoAct.Text = Format(OPCarga.TextAnticipo.Text, "Fixed")
                LbIva.Text = 0
            End If
        End If
        ' RG1575 fixes the option. Mode 1 withholds the whole VAT and mode 2 half of it, e.g. VAT
        ' 210 gives 105.00. No minimum applies in either mode.
        If Me.Visible = False And (RG1575 = 1 Or RG1575 = 2) Then
            Option1_1.Enabled = False
            Option1_2.Enabled = False
            Option1_4.Enabled = False
            If RG1575 = 1 Then
                Lbtasa.Text = "100% (del IVA)"
                Option1_0.Enabled = False
                Option1_3.Checked = True
                Option1_3.Text = "100% del IVA - RG 1575 Pago comprobantes 'M'."
                TxRetencion.Text = Format(LbIva.Text, "Fixed")
            Else
                Lbtasa.Text = "50% (del IVA)"
                Option1_3.Enabled = False
                Option1_0.Checked = True
                Option1_0.Text = "50% del IVA - RG 1575 Pago comprobantes 'A' (sujeto retención)."
                TxRetencion.Text = Format(LbIva.Text / 2, "Fixed")
            End If
            LbRetMin.Text = Format(0, "Fixed")
        ElseIf RG2616 = 1 Then
            Lbtasa.Text = Format(21, "Fixed")
            Label7.Text = "Operación actual:"
            Option1_0.Enabled = False
            Option1_1.Enabled = False
            Option1_2.Enabled = False
            Option1_4.Enabled = False
            Option1_3.Checked = True
            Option1_3.Text = "RG 2616 - Retención por pagos a monotributistas."
            LbRetMin.Text = Format(0, "Fixed")
            TxRetencion.Text = Format(0, "Fixed")
        ElseIf RG2616 = 2 Then
            Lbtasa.Text = Format(21, "Fixed")
            Label7.Text = "Operación actual:"
            Option1_0.Enabled = False
            Option1_1.Enabled = False
            Option1_2.Enabled = False
            Option1_4.Enabled = False
            Option1_3.Checked = True
            Option1_3.Text = "RG 2616 - Retención por pagos a no inscriptos."
            LbRetMin.Text = Format(0, "Fixed")
            TxRetencion.Text = Format(CDbl(LbPagoAct.Text) * CDbl(Lbtasa.Text) / 100, "Fixed")
        Else
            ' General case: 10.5% with a minimum of 160 before a fixed cutoff date and 400 from
            ' then on. Example: base 2000 gives 210.00, which is below 400 and so is not withheld.
            Lbtasa.Text = Format(10.5, "Fixed")
            If CDate(OrdenPago.MaskFecha.Text) < CDate("24/05/2016") Then
                LbRetMin.Text = Format(160, "Fixed")
            Else
                LbRetMin.Text = Format(400, "Fixed")
            End If
            TxRetencion.Text = Format(CDbl(LbPagoAct.Text) * CDbl(Lbtasa.Text) / 100, "Fixed")
        End If
        MDBN.Close()
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        CopiaPantalla(Me, ToolTip1, Nothing)
    End Sub
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        ImprimePantalla(Me, True, True)
    End Sub
    ''' <summary>
    ''' With no registry web service configured, the CUIT is copied to the clipboard without dashes
    ''' and the tax authority's lookup page is opened. Otherwise ProcesarConstancia queries it
    ''' directly.
    ''' </summary>
    Private Sub CmAFIP_Click(sender As Object, e As EventArgs) Handles CmAFIP.Click
        If WSConsultaPadron = 0 Then
            Clipboard.Clear()
            Clipboard.SetText(Replace(OrdenPago.LbCuit.Text, "-", ""))
            Process.Start("xdg-open", "https://seti.afip.gob.ar/padron-puc-constancia-internet/ConsultaConstanciaAction.do")
        Else
            ProcesarConstancia(OrdenPago.LbCuit.Text, "", "01/01/1900")
        End If
    End Sub
    ''' <summary>
    ''' Shows the summary text returned by ProcesarConstanciaATM for the order's CUIT.
    ''' </summary>
    Private Sub CmATM_Click(sender As Object, e As EventArgs) Handles CmATM.Click
        Dim enjsonATM As DatosATM = ProcesarConstanciaATM(OrdenPago.LbCuit.Text, Nothing)
        MsgBox(enjsonATM.ResumenATM, MsgBoxStyle.Information)
    End Sub
    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a quoted SQL literal; Convert.ToString turns
    ''' Nothing or DBNull into an empty string.
    ''' </summary>
    Private Function TextoSql(ByVal Valor As Object) As String
        Return Replace(Convert.ToString(Valor), "'", "''")
    End Function
End Class
