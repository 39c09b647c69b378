' Computes, posts and prints a withholding for the payment order shown in OrdenPago, reading that
' form's CUIT, date, total and other withholdings and writing back its LbSUSS, Lbvalor and
' CmRetSUSS color. PreCálculo must run once OrdenPago holds CUIT, date and total: it sums the
' month's earlier payments into LbPagoAnt and takes the current net payment from ComprasCarga or
' OPCarga according to Principal.Tag. The option buttons and the validating handlers then set
' rate, minimum and threshold and recompute TxRetencion. Registra_Click caps and posts the
' retention and prints the certificate before closing, and the Retuvo flag tells the closing
' handler whether to undo the posting.
Imports System.ComponentModel
Imports DAO.OleDb

Friend Class RetSUSS
    Inherits Form

    Private ReadOnly Mdb As New DAO.DBEngine
    ''' <summary>
    ''' Set to True only by Registra_Click just before Close; FormClosed reads it to tell a
    ''' registered close from a cancelled one.
    ''' </summary>
    Private Retuvo As Boolean = False

    Sub New()
        MyBase.New()

        'Llamada necesaria para el diseñador.
        InitializeComponent()
        'agrega cualquier inicialización después de la llamada a InitializeComponent()
    End Sub

    ''' <summary>
    ''' Enter on any control except a Button is consumed (True) and replaced by a Tab, so Enter
    ''' moves focus between fields; on a Button it returns False so the button still reacts, and
    ''' every other key also returns False.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message,
                                               ByVal keyData As Keys) As Boolean
        ProcessCmdKey = False
        If keyData = Keys.Enter Then
            If TypeOf Me.ActiveControl Is Button Then
                ' por si el usuario lo hace sobre un botón enter queda ok
            Else
                ProcessCmdKey = True
                SendKeys.Send("{TAB}")
            End If
        End If
    End Function

    Private Sub Cancela_Click(ByVal Sender As Object,
                              ByVal e As EventArgs) Handles Cancela.Click
        Close()
    End Sub

    ''' <summary>
    ''' F4 launches the calculator and F1 opens the help topic for this form; other keys are
    ''' ignored.
    ''' </summary>
    Private Sub RetI_V_A_KeyDown(ByVal Sender As Object,
                                 ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F4 Then
            Call Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3280")
        End If

    End Sub

    Private Sub RetSUSS_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Owner = Principal
        AjustaFondo(Me, LetraGrande, True) ' obliga a que quede dentro del formulario 'OrdenPago'

    End Sub

    ''' <summary>
    ''' On a close without registering, OrdenPago loses any posted retention: LbSUSS goes to 0 and
    ''' Lbvalor is recomputed, e.g. total 1000 minus 50 ganancias, 30 IVA, 0 SUSS and 20 IB gives
    ''' 900. The button turns gold only if a retention was due and the company flags make it an
    ''' agent.
    ''' </summary>
    Private Sub RetSUSS_FormClosed(ByVal Sender As Object,
                                   ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        If Not Retuvo And OrdenPago.Visible Then
            ' Due means accumulated payments reach the threshold and the retention reaches the
            ' minimum, e.g. general regime: limit 0, minimum 400, retention 500 qualifies, 350
            ' does not.
            If (Nulo(CDbl(LbPagoAnt.Text), 0) >= CDbl(Convierte(TxLímite.Text, 0))) And
                                             (CDbl(TxRetencion.Text) >= CDbl(LbRetMin.Text)) Then
                If Ret_SUSS = 1 Or RG1575 = 1 Or RG2616 = 1 Or RG2616 = 2 Then
                    OrdenPago.CmRetSUSS.BackColor = Color.Gold
                Else
                    OrdenPago.CmRetSUSS.BackColor = OrdenPago.Registra.BackColor
                End If
            Else
                OrdenPago.CmRetSUSS.BackColor = OrdenPago.Registra.BackColor
            End If
            OrdenPago.LbSUSS.Text = Format(0, "Fixed")
            OrdenPago.Lbvalor.Text = Format(CDbl(OrdenPago.TxTotal.Text) - CDbl(OrdenPago.Lbgcias.Text) - CDbl(OrdenPago.LbIVA.Text) - CDbl(OrdenPago.LbSUSS.Text) - CDbl(OrdenPago.LbIB.Text), "Fixed")
        End If
        ' Runs whether or not the retention was registered.
        SaleForm(Me, False)
    End Sub

    ''' <summary>
    ''' Ignores clicks while the form cannot take focus; the case is chosen by the last character of
    ''' the clicked option's name, so Option1_5 falls into Case Else.
    ''' </summary>
    Private Sub Option1_CheckedChanged(ByVal Sender As Object,
                                       ByVal e As EventArgs) Handles Option1_5.Click, Option1_4.Click, Option1_3.Click, Option1_2.Click, Option1_1.Click, Option1_0.Click
        If Not CanFocus Then
            Exit Sub
        End If

        Select Case Strings.Right(Sender.name, 1)
            Case "0" ' Régimen general
                TxTasa.Text = 1
                LbRetMin.Text = "400,00"
                TxLímite.Text = "0,00"
            Case "1" ' SERES - empresas de serv. seguridad (6%)
                TxTasa.Text = 6
                LbRetMin.Text = "0,00"
                TxLímite.Text = "80000,00"
            Case "2" ' servicios eventuales (cálculo manual)
                TxTasa.Text = 0
                LbRetMin.Text = "0,00"
                TxLímite.Text = "0,00"
            Case "3" ' constructoras (cálculo manual)
                TxTasa.Text = 0
                LbRetMin.Text = "0,00"
                TxLímite.Text = "0,00"
            Case "4" ' limpieza de inmuebles
                TxTasa.Text = 6
                LbRetMin.Text = "0,00"
                TxLímite.Text = "0,00"
            Case Else
                TxTasa.Text = "0"
                LbRetMin.Text = "0,00"
                TxLímite.Text = "0,00"
        End Select

        ' The rate applies only when LbPagoAnt strictly exceeds the limit, e.g. SERES with
        ' LbPagoAnt 90000, LbPagoAct 10000 and 6% gives 600,00, while LbPagoAnt exactly 80000
        ' gives 0,00.
        TxRetencion.Text = Format(IIf(CDbl(LbPagoAnt.Text) > CDbl(TxLímite.Text), CDbl(LbPagoAct.Text) * CDbl(TxTasa.Text) / 100, 0), "Fixed")
        ' Reformatted after the calculation above has already used the raw rate.
        TxTasa.Text = Format(TxTasa.Text, "Fixed")
    End Sub

    ''' <summary>
    ''' Returns an empty string for Nothing or DBNull and doubles each single quote so the value
    ''' fits inside a quoted SQL literal, e.g. O'Neil becomes O''Neil.
    ''' </summary>
    Private Shared Function TextoSQL(ByVal Valor As Object) As String
        If Valor Is Nothing OrElse IsDBNull(Valor) Then Return ""
        Return CStr(Valor).Replace("'", "''")
    End Function

    Private Sub Registra_Click(ByVal Sender As Object,
                               ByVal e As EventArgs) Handles Registra.Click

        Dim StrSQLAux As String
        Dim ClS_ As String = ""
        ' Only the general regime option demands that the company be configured as agent (Ret_SUSS
        ' = 1); the other options go ahead.
        If Ret_SUSS <> 1 And Option1_0.Checked Then
            MuestraTooltip("Esta empresa no está configurada como agente de retención de S.U.S.S.", Sender, 1)
            Exit Sub
        End If
        Cursor.Current = Cursors.WaitCursor

        ' The retention is capped at the order total minus the other withholdings on the
        ' order, and the order's button turns gold so the unretained remainder is noticed.
        If CDbl(TxRetencion.Text) > CDbl(OrdenPago.TxTotal.Text) - CDbl(OrdenPago.Lbgcias.Text) - CDbl(OrdenPago.LbIB.Text) - CDbl(OrdenPago.LbIVA.Text) Then
            TxRetencion.Text = Format(CDbl(OrdenPago.TxTotal.Text) - CDbl(OrdenPago.Lbgcias.Text) - CDbl(OrdenPago.LbIB.Text) - CDbl(OrdenPago.LbIVA.Text), "Fixed")
            MsgBox("La retención supera el monto del pago a efectuar. " & vbCr & "El remanente no retenido deberá ser agregado 'MANUALMENTE' en los próximos pagos a efectuar.", MsgBoxStyle.Exclamation)
            OrdenPago.CmRetSUSS.BackColor = Color.Gold
        Else
            OrdenPago.CmRetSUSS.BackColor = OrdenPago.Registra.BackColor
        End If

        ' A retention not strictly above the minimum is neither posted nor printed; the form still
        ' closes with Retuvo True, so FormClosed leaves OrdenPago's LbSUSS untouched.
        If CDbl(TxRetencion.Text) > CDbl(LbRetMin.Text) Then
            OrdenPago.LbSUSS.Text = TxRetencion.Text
            OrdenPago.Lbvalor.Text = Format(CDbl(OrdenPago.TxTotal.Text) - CDbl(OrdenPago.Lbgcias.Text) - CDbl(OrdenPago.LbIB.Text) - CDbl(OrdenPago.LbSUSS.Text) - CDbl(OrdenPago.LbIVA.Text), "Fixed")

            Dim dbsCuit As DAO.Database = ConectarBD(MiRuta)
            ' The supplier row is read by CUIT and supplies the name, address and CUIT printed on
            ' the certificate.
            Dim docsprueba As DAO.Recordset = dbsCuit.OpenRecordset("Select * from " & MNube & "CCuit where cuit='" & TextoSQL(OrdenPago.LbCuit.Text) & "'", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
            ' When address or city is blank the supplier dialog opens for editing and the row is
            ' requeried; if still blank the method exits with Retuvo False, so the form stays open
            ' and nothing is printed.
            If docsprueba.Fields("domicilio").Value.ToString = "" Or docsprueba.Fields("ciudad").Value.ToString = "" Then ' encontrado en Octubre2019
                Proveedoresaltas.Lbmotivo.Text = "modif x domicilio"
                Proveedoresaltas.MaskCuit.Text = docsprueba.Fields("CUIT").Value
                Proveedoresaltas.ShowDialog()
                docsprueba.Requery()
                If docsprueba.Fields("domicilio").Value.ToString = "" Or docsprueba.Fields("ciudad").Value.ToString = "" Then ' encontrado en Octubre2019
                    docsprueba.Close()
                    dbsCuit.Close()
                    MsgBox("Falta completar el domicilio del proveedor en el sistema. Registre en 'Configuración', 'Datos de proveedores'.", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            End If

            ' Certificate number is the four characters from position 15 of OrdenPago's caption,
            ' with every 'e' and 'n' removed and then trimmed.
            Dim PCertificado As String = Trim(Replace(Replace(Mid(OrdenPago.Text, 15, 4), "e", ""), "n", ""))
            ' StrSQLAux collects literal columns appended to the report query's select list, so
            ' every returned row carries the same supplier and certificate data.
            StrSQLAux = ", '" & TextoSQL(docsprueba.Fields("proveedor").Value) & "' as PNombreCl"
            ' Address prints as "domicilio, ciudad", with " - telefonos" added only when the phone
            ' is not empty.
            StrSQLAux = StrSQLAux & ", '" & TextoSQL(docsprueba.Fields("domicilio").Value.ToString & ", " & docsprueba.Fields("ciudad").Value + IIf(NulltoNada(docsprueba.Fields("telefonos").Value) = "", "", " - " + docsprueba.Fields("telefonos").Value)) & "'" & "as PDomicilioCl"
            StrSQLAux = StrSQLAux & ", '" & TextoSQL(docsprueba.Fields("Cuit").Value) & "' as PCuitCl"
            StrSQLAux = StrSQLAux & ", '" & TextoSQL(PCertificado) & "' as PCertificado"
            StrSQLAux = StrSQLAux & ", '" & TextoSQL(OrdenPago.MaskFecha.Text) & "' as PFechaRet"
            ' The option captions have quotes swapped for backticks instead of doubled, and the
            ' unchecked fallthrough uses Option1_5's caption.
            If Option1_0.Checked Then
                StrSQLAux = StrSQLAux & ", '" & Replace(Option1_0.Text, "'", "`") & "' as PTipoRet"
            ElseIf Option1_1.Checked Then
                StrSQLAux = StrSQLAux & ", '" & Replace(Option1_1.Text, "'", "`") & "' as PTipoRet"
            ElseIf Option1_2.Checked Then
                StrSQLAux = StrSQLAux & ", '" & Replace(Option1_2.Text, "'", "`") & "' as PTipoRet"
            ElseIf Option1_3.Checked Then
                StrSQLAux = StrSQLAux & ", '" & Replace(Option1_3.Text, "'", "`") & "' as PTipoRet"
            ElseIf Option1_4.Checked Then
                StrSQLAux = StrSQLAux & ", '" & Replace(Option1_4.Text, "'", "`") & "' as PTipoRet"
            Else
                StrSQLAux = StrSQLAux & ", '" & Replace(Option1_5.Text, "'", "`") & "' as PTipoRet"
            End If
            StrSQLAux = StrSQLAux & ", '" & TextoSQL(LbPagoAct.Text) & "' as PPagoAct"
            StrSQLAux = StrSQLAux & ", '" & TextoSQL(TxTasa.Text) & "' as PTasaRet"
            StrSQLAux = StrSQLAux & ", '" & TextoSQL(TxRetencion.Text) & "' as PRetención"
            ' Both DAO objects are closed here because the report data comes through a separate
            ' OleDb connection.
            docsprueba.Close()
            dbsCuit.Close()

            ' From ComprasCarga the query matches one purchase by CUIT, date, first three
            ' characters of the voucher type, number and net.
            If Principal.Tag = "x ComprasCarga" Then
                ClS_ = "Select dia, cuit, tipo_compr, numero, bruto, neto as neto1" & StrSQLAux &
                       " from " & MNube & "CCompras where cuit='" & TextoSQL(OrdenPago.LbCuit.Text) & "' and dia=#" & AFechaServer(ComprasCarga.MaskFecha.Text) & "# and tipo_compr='" & TextoSQL(Strings.Left(ComprasCarga.CbTC.Text, 3)) &
                       "' and numero='" & TextoSQL(ComprasCarga.MaskNumero.Text) & "' and neto=" & Invierte(ComprasCarga.TxNeto.Text)
            ElseIf Principal.Tag = "x OPCarga" Then
                If OPCarga.lbTipoPago.Text = "Facturas" Then
                    ' Net is prorated to the amount paid, e.g. bruto 1210, neto 1000 and pago 605
                    ' give neto1 500.
                    ClS_ = "Select dia, tipo_compr, numero, pago as bruto, neto/bruto * pago as neto1" & StrSQLAux &
                           " from " & UID & "OP where pago<>0"
                Else
                    ' An advance has no vouchers, so one row of literals is built with TOP 1 over
                    ' CCompras, using the advance amount as both bruto and neto1.
                    ClS_ = "Select top 1 '" & TextoSQL(OrdenPago.MaskFecha.Text) & "' as dia, '' as tipo_compr, 'Anticipo " & TextoSQL(Mid(OrdenPago.Text, 15, 4)) & "' as numero, " & Invierte(LbPagoAct.Text) &
                           " as bruto, " & Invierte(LbPagoAct.Text) & " as neto1" &
                            StrSQLAux & " from " & MNube & "CCompras"
                End If
            End If
            Dim Adtemp As New DataSet
            Dim Ltemp As New OleDbDataAdapter(ClS_, StrConexion)
            ' The table name "Clientes" is the name the filled data carries into ImprimeRep with
            ' ReportRetIva.rdlc.
            Ltemp.Fill(Adtemp, "Clientes")
            ImprimeRep("Constancia de retención de Contribuciones Patronales " & PCertificado & " (" & Usuario & ")", "ReportRetIva.rdlc", Adtemp, True, True, Domicilio, Cuit, "", 0, GoPr, Me, RG2616, "Contribuciones patronales", "", "", Usuario, "", True, "")
        End If

        ' Set before Close so the FormClosed handler keeps the retention just posted on OrdenPago.
        Retuvo = True
        Close()

    End Sub

    ''' <summary>
    ''' Normalizes the limit text and recomputes the retention with the same strict-greater
    ''' threshold rule as the option handler.
    ''' </summary>
    Private Sub TxLímite_Validating(ByVal Sender As Object,
                                    ByVal e As CancelEventArgs) Handles TxLímite.Validating
        Sender.Text = Convierte(TxLímite.Text, 1)
        TxRetencion.Text = Format(IIf(CDbl(LbPagoAnt.Text) > CDbl(Convierte(TxLímite.Text, 0)), CDbl(LbPagoAct.Text) * CDbl(TxTasa.Text) / 100, 0), "Fixed")
    End Sub

    Private Sub TxRetencion_Enter(ByVal Sender As Object,
                                  ByVal e As EventArgs) Handles TxTasa.Enter, TxRetencion.Enter, TxLímite.Enter
        Resaltar(Sender)
    End Sub

    ''' <summary>
    ''' Only normalizes the text, so a retention typed by hand is kept until a rate, limit or option
    ''' change recomputes it.
    ''' </summary>
    Private Sub TxRetencion_Validating(ByVal Sender As Object,
                                       ByVal e As CancelEventArgs) Handles TxRetencion.Validating
        Sender.Text = Convierte(TxRetencion.Text, 1)
    End Sub
    ''' <summary>
    ''' A new rate recomputes the retention against the current limit, and the limit text is then
    ''' normalized as well.
    ''' </summary>
    Private Sub TxTasa_Validating(ByVal Sender As Object,
                                  ByVal e As CancelEventArgs) Handles TxTasa.Validating
        Sender.Text = Convierte(TxTasa.Text, 1)
        TxRetencion.Text = Format(IIf(CDbl(LbPagoAnt.Text) > CDbl(Convierte(TxLímite.Text, 0)), CDbl(LbPagoAct.Text) * CDbl(TxTasa.Text) / 100, 0), "Fixed")
        TxLímite.Text = Convierte(TxLímite.Text, 1)
    End Sub

    ''' <summary>
    ''' LbPagoAnt is the sum of CPagos for this CUIT in the month and year of the order date plus
    ''' the current order total, e.g. 30000 earlier plus 5000 now gives 35000.
    ''' </summary>
    Public Sub PreCálculo()
        Dim RsAux As DAO.Recordset
        Dim Db As DAO.Database
        Cursor.Current = Cursors.WaitCursor
        Db = ConectarBD(MiRuta)

        RsAux = Db.OpenRecordset("Select sum(pagos) as pagosant " &
                                   "from " & MNube & "CPagos where cuit='" & TextoSQL(OrdenPago.LbCuit.Text) & "' and month(fecha_pago)=" & Month(CDate(OrdenPago.MaskFecha.Text)) &
                                   " and year(fecha_pago)=" & Year(CDate(OrdenPago.MaskFecha.Text)), DAO.RecordsetTypeEnum.dbOpenSnapshot)
        LbPagoAnt.Text = Nulo(RsAux.Fields("pagosant").Value, 0) + CDbl(OrdenPago.TxTotal.Text)
        RsAux.Close()

        If Principal.Tag = "x ComprasCarga" Then ' viene de CargaCompras (pago de comprobantes..
            LbIva.Text = ComprasCarga.TextNeto_1.Text
            LbPagoAct.Text = Format(ComprasCarga.TxNeto.Text, "Fixed")
        ElseIf Principal.Tag = "x OPCarga" Then ' viene de OPCarga (anticipo o pago de comprobantes)
            If OPCarga.lbTipoPago.Text = "Facturas" Then
                ' Rows with total 0 count their whole pago as net and add no IVA; other rows
                ' prorate pago by neto/bruto and add their full iva_ri.
                RsAux = Db.OpenRecordset("Select sum(iif(total=0,pago,neto/bruto*pago)) as pagoneto, sum(iif(total=0,0,iva_ri)) as iva from " & UID & "OP where pago<>0", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                LbPagoAct.Text = Format(RsAux.Fields("pagoneto").Value, "Fixed")
                LbIva.Text = Format(RsAux.Fields("iva").Value, "Fixed")
                RsAux.Close()
            Else
                LbPagoAct.Text = Format(OPCarga.TextAnticipo.Text, "Fixed")
                LbIva.Text = 0
            End If
        End If
        ' This first retention applies the current rate without comparing LbPagoAnt to the limit;
        ' the comparison happens only when an option or a validating handler recomputes it.
        TxRetencion.Text = Format(CDbl(LbPagoAct.Text) * CDbl(TxTasa.Text) / 100, "Fixed")
        Db.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        CopiaPantalla(Me, ToolTip1, Nothing)
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        ImprimePantalla(Me, True, True)
    End Sub

    Private Sub CmAFIP_Click(sender As Object, e As EventArgs) Handles CmAFIP.Click
        ' With WSConsultaPadron at 0 the CUIT, hyphens removed, goes to the clipboard and the
        ' public constancia page opens; any other value queries the registry through
        ' ProcesarConstancia.
        If WSConsultaPadron = 0 Then
            Clipboard.Clear()
            Clipboard.SetText(Replace(OrdenPago.LbCuit.Text, "-", ""))
            Process.Start("xdg-open", "https://seti.afip.gob.ar/padron-puc-constancia-internet/ConsultaConstanciaAction.do")
        Else
            ProcesarConstancia(OrdenPago.LbCuit.Text, "", "01/01/1900")
        End If
    End Sub

    Private Sub CmATM_Click(sender As Object, e As EventArgs) Handles CmATM.Click
        ' Shows the ResumenATM text returned for the order's CUIT.
        Dim DatosATM As DatosATM = ProcesarConstanciaATM(OrdenPago.LbCuit.Text, Nothing)
        MsgBox(DatosATM.ResumenATM, MsgBoxStyle.Information)
    End Sub
End Class
