' Handles the stock and amount side of the purchase-entry form. It checks the receipt number and
' amount boxes as they are edited, fills the header fields from a scanned 40-character barcode,
' and keeps the net, VAT and total boxes consistent through CambiaSigno. Database writes go
' through ConsultaParametros and EjecutaParametros, which bind positional values to DAO parameters
' p0, p1 and so on. ProcesaStock copies the working stock table named from UID into SStock under
' the prefix MNube, and ActualizaDb writes the per-rate and per-jurisdiction grids into CDetall
' and CPercIIBB. Callers of the two helpers open their own connection with ConectarBD(MiRuta) and
' close it before returning.
Partial Class ComprasCarga
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts a PARAMETERS clause in front of SQL that declares one Text(255) parameter per value,
    ''' named p0, p1 and so on in argument order, and then assigns the values. The SQL must refer to
    ''' them as [p0], [p1] and so on. For two values the text becomes "PARAMETERS p0 Text(255), p1
    ''' Text(255); " followed by SQL. The temporary QueryDef is returned open, so the caller must
    ''' close it.
    ''' </summary>
    Private Function ConsultaParametros(ByVal BD As DAO.Database, ByVal SQL As String, ByVal ParamArray Valores() As Object) As DAO.QueryDef
        Dim Decl As String = ""
        For N As Integer = 0 To Valores.Length - 1
            Decl &= If(N = 0, "", ", ") & "p" & N & " Text(255)"
        Next
        Dim qd As DAO.QueryDef = BD.CreateQueryDef("", "PARAMETERS " & Decl & "; " & SQL)
        For N As Integer = 0 To Valores.Length - 1
            qd.Parameters("p" & N).Value = Valores(N)
        Next
        Return qd
    End Function

    ''' <summary>
    ''' Runs a parameterised action query and closes its QueryDef. Opciones is passed unchanged to
    ''' Execute, and the values bind in order to [p0], [p1] and so on.
    ''' </summary>
    Private Sub EjecutaParametros(ByVal BD As DAO.Database, ByVal SQL As String, ByVal Opciones As Integer, ByVal ParamArray Valores() As Object)
        Dim qd As DAO.QueryDef = ConsultaParametros(BD, SQL, Valores)
        qd.Execute(Opciones)
        qd.Close()
    End Sub

    ''' <summary>
    ''' Copies the lines in the working table named UID &amp; "St" into SStock as tipo 1 rows for
    ''' the current receipt. The delete key comes from the form fields for a new receipt, or from
    ''' the current Ivacompras grid row when LbABM reads "Modifica". Inserts always use the form
    ''' fields, so rows stored under an edited CUIT, type or number are removed before the new
    ''' values are written.
    ''' </summary>
    Private Sub ProcesaStock()
        Dim BD As DAO.Database
        Dim Cliente As String
        Dim numero As String
        Dim TipoComp As String
        Dim MiRs As DAO.Recordset

        BD = ConectarBD(MiRuta)
        If LbABM.Text <> "Modifica" Then
            Cliente = MaskCuit.Text
            numero = MaskNumero.Text
            TipoComp = Microsoft.VisualBasic.Left(CbTC.Text, 3)
        Else
            Cliente = Ivacompras.DGV.Item("DGVCuit", Ivacompras.DGV.CurrentRow.Index).Value.ToString
            numero = Ivacompras.DGV.Item("DGVNumero", Ivacompras.DGV.CurrentRow.Index).Value.ToString
            TipoComp = Ivacompras.DGV.Item("DGVTipocompr", Ivacompras.DGV.CurrentRow.Index).Value.ToString
        End If

        ' With CmStock enabled, lines that carry a numero are replaced group by group, and then
        ' lines with no numero are replaced as one set keyed by invoice. With it disabled, only
        ' this receipt's no-numero rows are deleted and nothing is inserted.
        If CmStock.Enabled = True Then
            MiRs = BD.OpenRecordset("Select numero from " & UID & "St" & " where not isnull(numero) group by numero", 8)
            Do While Not MiRs.EOF
                ' Removes earlier tipo 1 rows for this supplier and numero whatever their receipt
                ' type, so saving again does not duplicate them.
                EjecutaParametros(BD, "Delete from " & MNube & "SStock where cuit=[p0] and numero=[p1] and tipo=1", 512, Cliente, MiRs.Fields(0).Value)
                ' Each copied row takes the form's CUIT, the first three characters of the type
                ' combo, the invoice number and the last six characters of ComboMes. depósito is
                ' cut to its first two characters.
                EjecutaParametros(BD, "Insert into " & MNube & "SStock Select [p0] as cuit, [p1] as tipo_compr , [p2] as numero, fecha, codigo, cantidad, importe, [p3] as nrofact, [p4] as fechafact, 1 as tipo, detalle, left(" & UID & "St" & ".depósito,2) as depósito from " & UID & "St where numero=[p2]", 0, MaskCuit.Text, Microsoft.VisualBasic.Left(CbTC.Text, 3), MiRs.Fields(0).Value, MaskNumero.Text, Microsoft.VisualBasic.Right(ComboMes.Text, 6))
                MiRs.MoveNext()
            Loop
            MiRs.Close()
            ' Rows without a numero belong to the invoice itself, so they are matched by NroFact
            ' and tipo_compr instead of numero.
            EjecutaParametros(BD, "Delete from " & MNube & "SStock where cuit=[p0] and NroFact=[p1] and tipo_compr=[p2] and tipo=1 and isnull(numero)", 512, Cliente, numero, TipoComp)
            EjecutaParametros(BD, "Insert into " & MNube & "SStock Select [p0] as cuit, [p1] as tipo_compr , [p2] as NroFact, [p3] as FechaFact, codigo, cantidad, importe, 1 as tipo, detalle, left(" & UID & "St" & ".depósito,2) as depósito from " & UID & "St" & " where isnull(numero)", 0, MaskCuit.Text, Microsoft.VisualBasic.Left(CbTC.Text, 3), MaskNumero.Text, Microsoft.VisualBasic.Right(ComboMes.Text, 6))
        Else
            EjecutaParametros(BD, "Delete from " & MNube & "SStock where cuit=[p0] and NroFact=[p1] and tipo_compr=[p2] and tipo=1 and isnull(numero)", 512, Cliente, numero, TipoComp)
        End If
        BD.Close()
    End Sub

    ''' <summary>
    ''' Sends focus to the first control of the newly selected tab. That is Text1 on tab 1; on other
    ''' tabs it is the checked option of Frame1, but only when that frame is visible.
    ''' </summary>
    Private Sub SSTab1_SelectedIndexChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles SSTab1.SelectedIndexChanged
        Cursor.Current = Cursors.WaitCursor
        If SSTab1.SelectedIndex = 1 Then
            Text1.Focus()
        Else
            If Frame1.Visible = True Then
                If OptionCC.Checked = True Then OptionCC.Focus() Else OptionOP.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Acts only once the trimmed text is exactly 40 characters, and slices it by position: 1-11
    ''' CUIT, 12-13 receipt type code, 14-17 point of sale, 18-31 CAI, 32-39 CAI expiry as YYYYMMDD,
    ''' rearranged to DD/MM/YYYY. If vtipoco has no row for the type code, only a tooltip is shown.
    ''' The CUIT has already been written by then, and the other fields stay unchanged.
    ''' </summary>
    Private Sub TextBarras_TextChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles TextBarras.TextChanged
        Dim mibd As DAO.Database, miRs As DAO.Recordset, miQd As DAO.QueryDef
        If Len(Trim(TextBarras.Text)) = 40 Then
            ' Characters 1-11 become the CUIT split into 2, 8 and 1 digits with hyphens. This is
            ' set before the type lookup succeeds or fails.
            MaskCuit.Text = Mid(TextBarras.Text, 1, 2) & "-" & Mid(TextBarras.Text, 3, 8) & "-" & Mid(TextBarras.Text, 11, 1)
            mibd = ConectarBD(MiRuta)
            miQd = ConsultaParametros(mibd, "Select codigo+'- '+nombre from vtipoco where codigo=[p0]", Mid(TextBarras.Text, 12, 2))
            miRs = miQd.OpenRecordset(4)
            If miRs.EOF = True Then
                miRs.Close()
                miQd.Close()
                mibd.Close()
                MuestraTooltipUnico("El código de barras es incorrecto.", Sender, ToolTip1, 1)
            Else
                CbTC.Text = (miRs.Fields(0).Value)
                ' The barcode gives only the point of sale. The eight-digit number part is left
                ' blank for the user to type, which is why focus then moves to MaskNumero.
                MaskNumero.Text = Mid(TextBarras.Text, 14, 4) & "-        "
                MaskCAI.Text = Mid(TextBarras.Text, 18, 14)
                MaskVtoCAI.Text = Mid(TextBarras.Text, 38, 2) & "/" & Mid(TextBarras.Text, 36, 2) & "/" & Mid(TextBarras.Text, 32, 4)
                ' The validating handlers are called directly so the filled-in CUIT and expiry get
                ' the same checks as typed input.
                MaskCuit_Validating(MaskCuit, New System.ComponentModel.CancelEventArgs(False))
                MaskVtoCAI_Validating(MaskVtoCAI, New System.ComponentModel.CancelEventArgs(False))
                MaskNumero.Focus()
                miRs.Close()
                miQd.Close()
                mibd.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks the first net amount light coral when it is blank or converts to zero.
    ''' </summary>
    Private Sub TextNeto_0_TextChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles TextNeto_0.TextChanged
        TextNeto_0.BackColor = If(Convierte(TextNeto_0.Text.ToString(), 0) = 0 Or Trim(TextNeto_0.Text) = "", Color.LightCoral, SystemColors.Window)
    End Sub

    ''' <summary>
    ''' Shared by every amount box and TxLitros. The text is normalised through Convierte with
    ''' argument 1, and then CambiaSigno reapplies the sign rule and recomputes the totals. Sender
    ''' is used late-bound.
    ''' </summary>
    Public Sub Textneto_Validating(ByVal Sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextNeto_4.Validating, TextNeto_3.Validating, TextNeto_5.Validating, TextNeto_2.Validating, TextNeto_1.Validating, TextNeto_0.Validating, TxLitros.Validating
        Sender.Text = Convierte((Sender.Text), 1)
        CambiaSigno()
    End Sub

    ''' <summary>
    ''' Colours the receipt number as it is typed, and a trimmed text of "-" means the mask is
    ''' empty. Under the 0000-00000000 mask, a point of sale above 9998, a number of zero or a point
    ''' of sale of zero is flagged; for example "0001-00000000" is flagged because its number part
    ''' is zero. Under any other mask, apostrophes become backticks and no check is made.
    ''' </summary>
    Private Sub MaskNumero_TextChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles MaskNumero.TextChanged
        Dim miTC As String
        miTC = Microsoft.VisualBasic.Left(CbTC.Text, 3)
        If Trim(MaskNumero.Text) = "-" Then
            MaskNumero.BackColor = Color.LightCoral
            Exit Sub
        End If
        If MaskNumero.Mask = "0000-00000000" Then
            If Val(Microsoft.VisualBasic.Left(MaskNumero.Text, 4)) > 9998 Then
                MaskNumero.BackColor = Color.LightCoral
            ElseIf Val(Microsoft.VisualBasic.Right(MaskNumero.Text, 8)) = 0 Then
                MaskNumero.BackColor = Color.LightCoral
            ElseIf Val(Microsoft.VisualBasic.Left(MaskNumero.Text, 4)) = 0 Then
                MaskNumero.BackColor = Color.LightCoral
            Else
                MaskNumero.BackColor = SystemColors.Window
            End If
        Else
            MaskNumero.Text = Replace(MaskNumero.Text, "'", "`")
            MaskNumero.BackColor = SystemColors.Window
        End If
    End Sub

    ''' <summary>
    ''' If a point of sale is present and the number part is blank or all zeros, the caret goes to
    ''' position 5, just after the hyphen, so typing starts in the number part. Otherwise Resaltar
    ''' is applied. The colour is refreshed afterwards either way.
    ''' </summary>
    Private Sub MaskNumero_Enter(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles MaskNumero.Enter
        If (Mid(MaskNumero.Text, 6, 8) = "        " Or Mid(MaskNumero.Text, 6, 8) = "00000000") And Microsoft.VisualBasic.Left(MaskNumero.Text, 4) <> "    " Then
            MaskNumero.Focus()
            MaskNumero.SelectionStart = 5
        Else
            Resaltar(MaskNumero)
        End If
        MaskNumero_TextChanged(MaskNumero, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Repeats the checks of MaskNumero_TextChanged but reports them with tooltips. e.Cancel is
    ''' never set, so focus can still leave the box.
    ''' </summary>
    Private Sub MaskNumero_Validating(ByVal Sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MaskNumero.Validating
        Dim miTC As String
        Dim MBase As DAO.Database
        miTC = Microsoft.VisualBasic.Left(CbTC.Text, 3)
        If Trim(MaskNumero.Text) = "-" Then
            ' For type 099 with an empty number, the user may accept a number built from the time
            ' of day. The code takes its first eight characters, left-pads them with 0 to eight,
            ' and leaves the point of sale blank.
            If miTC = "099" Then
                Select Case MsgBox("¿Desea que el sistema asigne un número automáticamente?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
                    Case MsgBoxResult.Yes
                        MaskNumero.Text = "    -" + Microsoft.VisualBasic.Right("0" & Trim(Microsoft.VisualBasic.Left(TimeOfDay, 8)), 8)
                End Select
            End If
            Exit Sub
        End If
        If MaskNumero.Mask = "0000-00000000" Then
            If Val(Microsoft.VisualBasic.Left(MaskNumero.Text, 4)) > 9998 Then
                MuestraTooltipUnico("El punto de venta no puede ser mayor a '9998'.", Sender, ToolTip1, 1)
            ElseIf Val(Microsoft.VisualBasic.Right(MaskNumero.Text, 8)) = 0 Then
                MuestraTooltipUnico("El número de comprobante no puede ser igual a cero.", Sender, ToolTip1, 1)
            ElseIf Val(Microsoft.VisualBasic.Left(MaskNumero.Text, 4)) = 0 Then
                MuestraTooltipUnico("El punto de venta no puede ser igual a '0000'.", Sender, ToolTip1, 1)
            Else
                ' On a valid number, the stored CAI for this supplier and type is replaced. The
                ' old row is always deleted, and a new row with CAI, expiry and point of sale is
                ' inserted only when the point of sale has four non-blank characters.
                If MaskNumero.Mask = "0000-00000000" Then
                    MBase = ConectarBD(MiRuta)
                    EjecutaParametros(MBase, "Delete from cai where cuit=[p0] and tipo_compr=[p1]", 512, MaskCuit.Text, miTC)
                    If Len(Trim(Microsoft.VisualBasic.Left(MaskNumero.Text, 4))) = 4 Then EjecutaParametros(MBase, "Insert into cai select [p0] as cai, [p1] as vto, [p2] as cuit, [p3] as tipo_compr, [p4] as pv", 0, MaskCAI.Text, MaskVtoCAI.Text, MaskCuit.Text, miTC, Microsoft.VisualBasic.Left(MaskNumero.Text, 4))
                    MBase.Close()
                End If
            End If
        End If
    End Sub

    Private Sub TextProveedor_TextChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles TextProveedor.TextChanged
        TextProveedor.BackColor = IIf(Trim(TextProveedor.Text) = "", Color.LightCoral, SystemColors.Window)
    End Sub

    Private Sub TextProveedor_KeyPress(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextProveedor.KeyPress
        PrimeraMayúscula(TextProveedor, e)
    End Sub

    ''' <summary>
    ''' Enables or disables the CAI boxes together with their labels.
    ''' </summary>
    Public Sub PoneCAI(ByRef Pone As Boolean)
        Label19.Enabled = Pone
        Label20.Enabled = Pone
        Me.MaskCAI.Enabled = Pone
        Me.MaskVtoCAI.Enabled = Pone
    End Sub

    ''' <summary>
    ''' Enables or disables the customs dispatch fields. It then reruns their change and validating
    ''' handlers so whatever those handlers set follows the new enabled state.
    ''' </summary>
    Public Sub ActivarAduana(ByRef Pone As Boolean)
        Label22.Enabled = Pone
        Label23.Enabled = Pone
        Label24.Enabled = Pone
        Label25.Enabled = Pone
        Label26.Enabled = Pone
        Maskañodesp.Enabled = Pone
        CbAduana.Enabled = Pone
        CbDestinacion.Enabled = Pone
        MaskDespacho.Enabled = Pone
        MaskFinDespacho.Enabled = Pone
        MaskFechaDespacho.Enabled = Pone
        CbAduana_SelectedIndexChanged(CbAduana, New System.EventArgs)
        CbAduana_SelectedIndexChanged(CbDestinacion, New System.EventArgs)
        MaskDespacho_TextChanged(Maskañodesp, New System.EventArgs())
        MaskDespacho_TextChanged(MaskDespacho, New System.EventArgs())
        MaskDespacho_TextChanged(MaskFinDespacho, New System.EventArgs())
        MaskFechaDespacho_Validating(MaskFechaDespacho, New System.ComponentModel.CancelEventArgs(False))
    End Sub

    ''' <summary>
    ''' The exchange rate is normalised with Convierte argument 0 before CambiaSigno uses it as a
    ''' multiplier.
    ''' </summary>
    Private Sub TxCambio_Validating(ByVal Sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxCambio.Validating
        TxCambio.Text = Convierte(TxCambio.Text, 0)
        CambiaSigno()
    End Sub

    ''' <summary>
    ''' Forces the sign of every amount box from the receipt type. For types in the quoted list each
    ''' positive value is negated, and for all other types each negative value is negated, so
    ''' repeated calls leave the signs as they are. It then derives TxNeto, the VAT in TextNeto_1
    ''' and TxTotal, and checks CmStock.
    ''' </summary>
    Private Sub CambiaSigno()
        If InStr("'003','008','013','021','053','077','095','110','112','113','114','119','197','203','208'", Microsoft.VisualBasic.Left(CbTC.Text, 3)) > 0 Then
            If TextNeto_0.Text > 0 Then TextNeto_0.Text = Format(-CDbl(TextNeto_0.Text), "Fixed")
            If TextNeto_1.Text > 0 Then TextNeto_1.Text = Format(-CDbl(TextNeto_1.Text), "Fixed")
            If TextNeto_2.Text > 0 Then TextNeto_2.Text = Format(-CDbl(TextNeto_2.Text), "Fixed")
            If TextNeto_3.Text > 0 Then TextNeto_3.Text = Format(-CDbl(TextNeto_3.Text), "Fixed")
            If TextNeto_4.Text > 0 Then TextNeto_4.Text = Format(-CDbl(TextNeto_4.Text), "Fixed")
            If TextNeto_5.Text > 0 Then TextNeto_5.Text = Format(-CDbl(TextNeto_5.Text), "Fixed")
            If TxLitros.Text > 0 Then TxLitros.Text = Format(-CDbl(TxLitros.Text), "Fixed")
        Else
            If TextNeto_0.Text < 0 Then TextNeto_0.Text = Format(-CDbl(TextNeto_0.Text), "Fixed")
            If TextNeto_1.Text < 0 Then TextNeto_1.Text = Format(-CDbl(TextNeto_1.Text), "Fixed")
            If TextNeto_2.Text < 0 Then TextNeto_2.Text = Format(-CDbl(TextNeto_2.Text), "Fixed")
            If TextNeto_3.Text < 0 Then TextNeto_3.Text = Format(-CDbl(TextNeto_3.Text), "Fixed")
            If TextNeto_4.Text < 0 Then TextNeto_4.Text = Format(-CDbl(TextNeto_4.Text), "Fixed")
            If TextNeto_5.Text < 0 Then TextNeto_5.Text = Format(-CDbl(TextNeto_5.Text), "Fixed")
            If TxLitros.Text < 0 Then TxLitros.Text = Format(-CDbl(TxLitros.Text), "Fixed")
        End If
        ' Net in local currency is the first amount times the exchange rate, e.g. 100 × 1.5 =
        ' 150.00.
        TxNeto.Text = Format(CDbl(TextNeto_0.Text) * CDbl(TxCambio.Text), "Fixed")

        Dim miTotal As Double
        miTotal = 0
        ' Each grid row adds its amount times its rate percent, rounded to cents, then times the
        ' exchange rate and rounded again; a row of 1000 at 21 with rate 1 adds 210.00. Rows with
        ' a Null or empty amount are skipped, and a Null rate counts as 0.
        For N As Integer = 0 To Comprascarga_Neto.DGV.Rows.Count - 1
            If Not IsDBNull(Comprascarga_Neto.DGV.Item("DGVImporte", N).Value) And NulltoNada(Comprascarga_Neto.DGV.Item("DGVImporte", N).Value) <> "" Then miTotal += Math.Round((Math.Round(Comprascarga_Neto.DGV.Item("DGVImporte", N).FormattedValue * Nulo(Comprascarga_Neto.DGV.Item("DGVTasa", N).Value, 0) / 100, 2) * TxCambio.Text), 2)
        Next
        ' When the VAT is derived from the grid, it takes a negative sign for the same list of
        ' types used above.
        If DetalleCompras = 0 Then
            ' Without the per-rate detail the VAT is typed in TextNeto_1 and kept.
        ElseIf InStr("'003','008','013','021','053','077','095','110','112','113','114','119','197','203','208'", Microsoft.VisualBasic.Left(CbTC.Text, 3)) > 0 Then
            ' With the detail, TextNeto_1 is overwritten with the grid total.
            TextNeto_1.Text = Format(-miTotal, "Fixed")
        Else
            TextNeto_1.Text = Format(miTotal, "Fixed")
        End If
        ' TextNeto_0 is left out because TxNeto already holds it converted. TxLitros is not part
        ' of the total.
        TxTotal.Text = Format(CDbl(TxNeto.Text) + CDbl(TextNeto_1.Text) + CDbl(TextNeto_2.Text) + CDbl(TextNeto_3.Text) + CDbl(TextNeto_4.Text) + CDbl(TextNeto_5.Text), "Fixed")

        ' When CatStock is 1, CmStock turns light coral if it is enabled and its Tag value differs
        ' from TxNeto. Otherwise it takes Registra's colour.
        If CatStock = 1 Then
            If CDbl(CmStock.Tag) <> CDbl(TxNeto.Text) And CmStock.Enabled = True Then CmStock.BackColor = Color.LightCoral Else CmStock.BackColor = Registra.BackColor
        End If
    End Sub

    ''' <summary>
    ''' Inserts one CDetall row per line of the per-rate grid and one CPercIIBB row per line of the
    ''' perception grid, keyed by the form's CUIT, type and number. The key goes in as parameters,
    ''' while the rate and amount are inlined through Invierte. A copy of each statement with the
    ''' key written as quoted literals is appended to MiRegCDetall, one per line.
    ''' </summary>
    Private Sub ActualizaDb(ByRef MiRegCDetall As Object)
        Dim MiBase As DAO.Database
        Dim SQl As String

        MiBase = ConectarBD(MiRuta)
        For Each reg As DataGridViewRow In Comprascarga_Neto.DGV.Rows
            ' Lines whose amount is zero or Null (Null counts as 0) are not written. A Null rate
            ' is stored as Null.
            If Nulo(Comprascarga_Neto.DGV.Item("DGVImporte", reg.Index).Value, 0) <> 0 Then
                SQl = "Insert INTO " & MNube & "CDetall (cuit,tipo_compr,numero,alicuota,importe) VALUES ('" & MaskCuit.Text & "','" & Microsoft.VisualBasic.Left(CbTC.Text, 3) & "','" & MaskNumero.Text & "'," & IIf(IsDBNull(Comprascarga_Neto.DGV.Item("DGVTasa", reg.Index).Value), "Null", Invierte(Comprascarga_Neto.DGV.Item("DGVTasa", reg.Index).Value.ToString)) & "," & Invierte(Comprascarga_Neto.DGV.Item("DGVImporte", reg.Index).Value) & ")"
                EjecutaParametros(MiBase, "Insert INTO " & MNube & "CDetall (cuit,tipo_compr,numero,alicuota,importe) VALUES ([p0],[p1],[p2]," & IIf(IsDBNull(Comprascarga_Neto.DGV.Item("DGVTasa", reg.Index).Value), "Null", Invierte(Comprascarga_Neto.DGV.Item("DGVTasa", reg.Index).Value.ToString)) & "," & Invierte(Comprascarga_Neto.DGV.Item("DGVImporte", reg.Index).Value) & ")", 0, MaskCuit.Text, Microsoft.VisualBasic.Left(CbTC.Text, 3), MaskNumero.Text) : MiRegCDetall &= SQl & vbNewLine
            End If
        Next
        For Each reg As DataGridViewRow In Comprascarga_IIBB.DGV.Rows
            ' Here a Null amount counts as 1, so a line with no amount passes this test and is
            ' written. The DGVTasa column supplies the jurisdiccion value.
            If Nulo(Comprascarga_IIBB.DGV.Item("DGVImporte", reg.Index).Value, 1) <> 0 Then
                SQl = "Insert INTO " & MNube & "CPercIIBB (cuit,tipo_compr,numero,jurisdiccion,importe) VALUES ('" & MaskCuit.Text & "','" & Microsoft.VisualBasic.Left(CbTC.Text, 3) & "','" & MaskNumero.Text & "'," & Invierte(Comprascarga_IIBB.DGV.Item("DGVTasa", reg.Index).Value) & "," & Invierte(Comprascarga_IIBB.DGV.Item("DGVImporte", reg.Index).Value) & ")"
                EjecutaParametros(MiBase, "Insert INTO " & MNube & "CPercIIBB (cuit,tipo_compr,numero,jurisdiccion,importe) VALUES ([p0],[p1],[p2]," & Invierte(Comprascarga_IIBB.DGV.Item("DGVTasa", reg.Index).Value) & "," & Invierte(Comprascarga_IIBB.DGV.Item("DGVImporte", reg.Index).Value) & ")", 0, MaskCuit.Text, Microsoft.VisualBasic.Left(CbTC.Text, 3), MaskNumero.Text) : MiRegCDetall &= SQl & vbNewLine
            End If
        Next
        MiBase.Close()
    End Sub
End Class
