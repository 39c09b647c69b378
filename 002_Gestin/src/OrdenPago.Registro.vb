' Records and edits a supplier payment order: it computes withholdings, checks the chosen means of
' payment against the value grids, and writes the order to the database through DAO.
' Registra_Click is the main path. It validates, checks permission and runs ControlesPrevios, then
' writes CPagos lines through LineaPago and the values through Actualiza89 or Actualiza88, prints,
' closes the form and refreshes whichever form opened it. Principal.Tag picks the caller, and
' Puntero carries the order number through every step. BtContinúa_Click zeroes the withholdings
' and sets the ContinúaOP state before it fires Registra, so one order can be paid by several
' means. Consulta and Ejecuta are how every filtered query here passes its values.
Imports DAO

Partial Friend Class OrdenPago
    Inherits System.Windows.Forms.Form

    Private Sub TxCambio_Validating(Sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxCambio.Validating
        ' The box's text is replaced by what Convierte returns for it, so later readers such as
        ' the zero check in ControlesPrevios see that converted form.
        Sender.Text = Convierte(TxCambio.Text, 0)
    End Sub
    ''' <summary>
    ''' Turns the form into a layout for browsing values. The entry frames and withholding buttons
    ''' are hidden, the account combo moves to where Registra was, the values frame takes the grid
    ''' frame's place, and the combo is refilled.
    ''' </summary>
    Private Sub FormatoConsulta()
        Frame1.Visible = False
        Frame2.Visible = False
        MaskFecha.Visible = False
        RemoveHandler MaskFecha.Validating, AddressOf MaskFecha_Validating ' no date here: Mono's Close validates the hidden box too
        Command1.Visible = True
        LbCuit.Visible = False
        CmTodo.Visible = True
        CmFiltro.Visible = True
        CmRetGc.Visible = False
        CmRetIB.Visible = False
        Label3.Visible = False
        Registra.Visible = False
        FrameObs.Visible = False
        Label2.Top = Registra.Top
        Label2.Text = "Cuenta:"
        CbImppag.Top = Registra.Top
        ' Frame90.Top plus DGV90.Top equals 2 × CmFiltro.Top + CmFiltro.Height, which leaves a gap
        ' under the filter buttons equal to their own top. With Top 10, Height 30 and DGV90.Top
        ' 20, Frame90.Top is 30 and the grid offset lands at 50, 10 below the buttons.
        Frame90.Top = CmFiltro.Top * 2 + CmFiltro.Height - DGV90.Top
        Frame90.Height = Lb_90.Top - Frame90.Top + DGV90.Top
        Label8.Text = "Detalle de los valores:"
        ' Frame88 and its grid copy Frame90's place and size exactly, so either frame shows in the
        ' same area.
        Frame88.Top = Frame90.Top
        Frame88.Height = Frame90.Height
        Frame88.Width = Frame90.Width
        DGV88.Height = DGV90.Height
        DGV88.Width = DGV90.Width
        LbTotal88.Top = Lb_90.Top
        LbTotal88.Left = Lb_90.Left
        DGV88.Columns("DGV88Dia").Visible = True
        DGV88.Columns("DGV88Modulo").Visible = True
        DGV88.Columns("DGV88Detalle").Visible = True
        DGV88.Columns("DGV88OP").Visible = True
        DGV88.RowHeadersVisible = False
        DGV88.AllowUserToAddRows = False
        DGV88.AllowUserToDeleteRows = False
        DGV88.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DGV88.ReadOnly = True
        ' Each combo item ends with the payment kind (tipo), after a long padding of spaces and
        ' cstr(me). The rest of the form reads Strings.Right(CbImppag.Text, 1) as that kind and
        ' takes Strings.Left(..., 2) as the account code it stores.
        If Principal.Tag = "x PreSelValore" Then
            LlenaCombo(StrConexion, "Select codigo+'- '+nombre+'                                                                                                    '+cstr(me)+tipo from FImppag where usa=1 and tipo='6' order by codigo", CbImppag, 1, False)
        Else
            LlenaCombo(StrConexion, "Select codigo+'- '+nombre+'                                                                                                    '+cstr(me)+tipo from FImppag where usa=1 and tipo IN ('6','9') order by codigo", CbImppag, 1, False)
        End If
    End Sub
    ''' <summary>
    ''' Tipo selects the withholding form (1 to 4). With Muestra = 1 the form is pre-calculated and
    ''' always shown. Any other Muestra is an automatic check: it runs only while the button is
    ''' enabled and not gold. Gold marks a check that already warned, so later calls skip it until
    ''' the colour is reset.
    ''' </summary>
    Public Sub Retención(ByRef Tipo As Byte, ByRef Muestra As Byte)
        ' The placeholder CUIT marks an unidentified supplier; nothing is computed for it, and
        ' only the shown call (Muestra = 1) tells the user why.
        If LbCuit.Text <> "00-00000000-0" Then
            Select Case Tipo
                Case 1
                    If Muestra = 1 Then
                        RetGanancias.PreCálculo()
                        RetGanancias.ShowDialog()
                    Else
                        If CmRetGc.BackColor <> Color.Gold And CmRetGc.Enabled Then
                            RetGanancias.PreCálculo()
                            ' Example: a computed retention of 150 with a minimum of 100, against
                            ' 0 on this form, differs and reaches the minimum, so the dialog opens
                            ' if any regime flag applies; otherwise it beeps and turns gold. A
                            ' retention of 50 also beeps and turns gold. If the retention equals
                            ' Lbgcias, the button gets Registra's colour back.
                            If CDbl(RetGanancias.TxRetencion.Text) >= CDbl(RetGanancias.Lbretminima.Text) And CDbl(RetGanancias.TxRetencion.Text) <> CDbl(Lbgcias.Text) Then
                                If RetGcias = 1 Or RG1575 = 1 Or RG1575 = 2 Or RG2616 = 1 Or RG2616 = 2 Then RetGanancias.ShowDialog() Else Beep() : CmRetGc.BackColor = Color.Gold
                            Else
                                If CDbl(RetGanancias.TxRetencion.Text) <> CDbl(Lbgcias.Text) Then Beep() : CmRetGc.BackColor = Color.Gold Else CmRetGc.BackColor = Registra.BackColor
                            End If
                            ' The withholding form is disposed after each automatic check, so the
                            ' next PreCálculo works on a fresh instance.
                            RetGanancias.Dispose()
                        End If
                    End If
                Case 2
                    If Muestra = 1 Then
                        RetIVA.PreCálculo()
                        RetIVA.ShowDialog()
                    Else
                        If CmRetIVA.BackColor <> Color.Gold And CmRetIVA.Enabled Then
                            RetIVA.PreCálculo()
                            If CDbl(RetIVA.TxRetencion.Text) >= CDbl(RetIVA.LbRetMin.Text) And CDbl(RetIVA.TxRetencion.Text) <> CDbl(LbIVA.Text) Then
                                If Ret_IVA = 1 Or RG1575 = 1 Or RG1575 = 2 Or RG2616 = 1 Or RG2616 = 2 Then RetIVA.ShowDialog()
                            Else
                                ' In this case the gold warning is raised only when Ret_IVA is 1.
                                If CDbl(RetIVA.TxRetencion.Text) <> CDbl(LbIVA.Text) And Ret_IVA = 1 Then Beep() : CmRetIVA.BackColor = Color.Gold Else CmRetIVA.BackColor = Registra.BackColor
                            End If
                            RetIVA.Dispose()
                        End If
                    End If
                Case 3
                    If Muestra = 1 Then
                        RetIBrutos.PreCálculo()
                        RetIBrutos.ShowDialog()
                    Else
                        If CmRetIB.BackColor <> Color.Gold And CmRetIB.Enabled Then
                            RetIBrutos.PreCálculo()
                            ' Gross-income withholding also needs the previous payments to reach
                            ' the form's limit and a positive retention. The text-to-number
                            ' comparison with 0 is resolved by late binding.
                            If Nulo(CDbl(RetIBrutos.LbPagoAnt.Text), 0) >= CDbl(RetIBrutos.TxLímite.Text) And RetIBrutos.TxRetencion.Text > 0 And CDbl(RetIBrutos.TxRetencion.Text) <> CDbl(LbIB.Text) Then
                                If RetIB = 1 Then RetIBrutos.ShowDialog()
                            Else
                                If CDbl(RetIBrutos.TxRetencion.Text) <> CDbl(LbIB.Text) And RetIB = 1 Then Beep() : CmRetIB.BackColor = Color.Gold Else CmRetIB.BackColor = Registra.BackColor
                            End If
                            RetIBrutos.Dispose()
                        End If
                    End If
                Case 4
                    If Muestra = 1 Then
                        RetSUSS.PreCálculo()
                        RetSUSS.ShowDialog()
                    Else
                        If CmRetSUSS.BackColor <> Color.Gold And CmRetSUSS.Enabled Then
                            RetSUSS.PreCálculo()
                            If RetSUSS.TxRetencion.Text > 0 And CDbl(RetSUSS.TxRetencion.Text) <> CDbl(LbSUSS.Text) Then
                                If RetIB = 1 Then RetSUSS.ShowDialog()
                            Else
                                If CDbl(RetSUSS.TxRetencion.Text) <> CDbl(LbSUSS.Text) And RetIB = 1 Then Beep() : CmRetSUSS.BackColor = Color.Gold Else CmRetSUSS.BackColor = Registra.BackColor
                            End If
                            RetSUSS.Dispose()
                        End If
                    End If
            End Select
        Else
            If Muestra = 1 Then MsgBox("No resulta posible calcular retenciones para proveedores no identificados con C.U.I.T.", MsgBoxStyle.Critical)
        End If
    End Sub
    ''' <summary>
    ''' Colours the account combo gold and swaps the frames that explain why, then resizes the
    ''' observations frame to the space left free.
    ''' </summary>
    Private Sub Cartelito()
        ' Under RG1575 = 2, only kinds 1 and 3 leave the combo in its normal colour.
        If RG1575 = 2 Then
            Frame3.Visible = True
            FrameObs.Top = Command6.Top
            FrameObs.Height = Command6.Height + BtContinúa.Height
            If Strings.Right(CbImppag.Text, 1) <> "1" And Strings.Right(CbImppag.Text, 1) <> "3" Then
                CbImppag.BackColor = Color.Gold
            Else
                CbImppag.BackColor = SystemColors.Window
            End If
        Else
            Frame3.Visible = False
            ' Example: with a total of 1500, a nonzero Lbvalor and kind "1", the combo turns gold
            ' and Frame2 appears. With kind "5", or a total of 900, it does not.
            If TxTotal.Text > 1000 And Lbvalor.Text <> 0 And (Strings.Right(CbImppag.Text, 1) <> "3" And Strings.Right(CbImppag.Text, 1) <> "5" And Strings.Right(CbImppag.Text, 1) <> "6") Then
                CbImppag.BackColor = Color.Gold
                Frame2.Visible = True
                FrameObs.Top = Command6.Top
                FrameObs.Height = Command6.Height + BtContinúa.Height
            Else
                CbImppag.BackColor = SystemColors.Window
                Frame2.Visible = False
                ' With no warning frame, observations stretch from Frame1's top down to the bottom
                ' of BtContinúa.
                FrameObs.Top = Frame1.Top
                FrameObs.Height = BtContinúa.Top + BtContinúa.Height - Frame1.Top
            End If
        End If
    End Sub
    ''' <summary>
    ''' Adds up ingreso over the rows that have a value and a non-empty OP cell; Lb_90 is what
    ''' ControlesPrevios compares with Lbvalor for kind 6. Rows of 100 and 50.5 give 150.50, since
    ''' "Fixed" shows two decimals.
    ''' </summary>
    Private Sub TotalizaGrid90()

        Dim Sumador As Double
        Dim MiFila As Integer

        For MiFila = 0 To DGV90.Rows.Count - 1
            If Not IsDBNull(DGV90("DGV90ingreso", MiFila).Value) And DGV90("DGV90OP", MiFila).Value.ToString() <> "" Then
                Sumador = Sumador + DGV90("DGV90ingreso", MiFila).Value
            End If
        Next
        Lb_90.Text = Format(Sumador, "Fixed")

    End Sub
    ''' <summary>
    ''' Same sum for DGV88; LbTotal88 is checked against Lbvalor for kind 9.
    ''' </summary>
    Private Sub TotalizaGrid88()
        Dim Sumador As Double
        Dim MiFila As Integer
        For MiFila = 0 To DGV88.Rows.Count - 1
            If Not IsDBNull(DGV88("DGV88ingreso", MiFila).Value) And DGV88("DGV88OP", MiFila).Value.ToString() <> "" Then
                Sumador = Sumador + DGV88("DGV88ingreso", MiFila).Value
            End If
        Next
        LbTotal88.Text = Format(Sumador, "Fixed")
    End Sub
    ''' <summary>
    ''' Values go as parameters p0, p1... in the order given; dates as Date.
    ''' </summary>
    Private Function Consulta(ByVal Db As Database, ByVal Sql As String, ByVal ParamArray Valores() As Object) As QueryDef
        ' Every parameter is declared as Text(255). With two values the text sent is "PARAMETERS
        ' p0 Text(255), p1 Text(255); " followed by the SQL, which is why the callers wrap numeric
        ' comparisons in val().
        Dim Decl As String = ""
        For N As Integer = 0 To Valores.Length - 1
            Decl &= If(N = 0, "", ", ") & "p" & N & " Text(255)"
        Next
        ' An empty name makes CreateQueryDef return a temporary query that is not stored in the
        ' database.
        Consulta = Db.CreateQueryDef("", "PARAMETERS " & Decl & "; " & Sql)
        For N As Integer = 0 To Valores.Length - 1
            Consulta.Parameters("p" & N).Value = Valores(N)
        Next
    End Function
    Private Sub Ejecuta(ByVal Db As Database, ByVal Sql As String, ByVal ParamArray Valores() As Object)
        ' The array is handed on as it is and binds straight to Consulta's ParamArray.
        Dim Qd As QueryDef = Consulta(Db, Sql, Valores)
        Qd.Execute(RecordsetOptionEnum.dbSeeChanges) : Qd.Close()
    End Sub

    ''' <summary>
    ''' One CPagos line of this order. The withholdings and the observations go on its first line.
    ''' </summary>
    Private Sub LineaPago(ByVal Pagos As Recordset, ByRef Primero As Boolean, ByVal Dia As Object, ByVal Proveedor As Object, ByVal Tipo As Object, ByVal Numero As Object, ByVal Importe As Double, ByVal Neto As Double)
        ' Primero is ByRef. The first line of the order takes the four withholdings and the
        ' observations, and then the flag is cleared, so later lines written through the same
        ' variable get zeros. Puntero must already hold the order number.
        Pagos.AddNew()
        Pagos.Fields("dia").Value = Dia
        Pagos.Fields("cuit").Value = LbCuit.Text
        Pagos.Fields("proveedor").Value = Proveedor
        Pagos.Fields("tipo_compr").Value = Tipo
        Pagos.Fields("numero").Value = Numero
        Pagos.Fields("pagos").Value = Importe
        Pagos.Fields("neto").Value = Neto
        Pagos.Fields("fecha_pago").Value = MaskFecha.Text
        Pagos.Fields("num_op").Value = Puntero
        Pagos.Fields("iva").Value = IIf(Primero, CDbl(LbIVA.Text), 0)
        Pagos.Fields("gcias").Value = IIf(Primero, CDbl(Lbgcias.Text), 0)
        Pagos.Fields("ibrutos").Value = IIf(Primero, CDbl(LbIB.Text), 0)
        Pagos.Fields("sijp").Value = IIf(Primero, CDbl(LbSUSS.Text), 0)
        Pagos.Fields("imputac").Value = Strings.Left(CbImppag.Text, 2)
        ' A blank value box stores Null in cheque; otherwise its numeric part is stored.
        Pagos.Fields("cheque").Value = IIf(Trim(MaskValor.Text) = "", DBNull.Value, Val(MaskValor.Text))
        If TxCambio.Visible Then Pagos.Fields("ME").Value = TxCambio.Text
        If Primero And FrameObs.Enabled And Trim(Text1.Text) <> "" Then Pagos.Fields("ObsPago").Value = Text1.Text
        ' Update(1, False) is a regular DAO update without forcing over other users' changes.
        Pagos.Update(1, False)
        Primero = False
    End Sub

    ''' <summary>
    ''' Saves the order: its CPagos lines (the vouchers chosen in OPCarga, the advance or adjustment,
    ''' or the purchase just registered), the values given and the next order number; a change from
    ''' SubdiarioPagos rewrites the order in place. The order is printed when OPago asks for copies.
    ''' </summary>
    Private Sub Registra_Click(Sender As Object, e As EventArgs) Handles Registra.Click
        ' ValidateChildren runs the Validating handlers, such as the exchange-rate conversion,
        ' before anything is checked or written.
        If Not ValidateChildren() Then Exit Sub
        ' An edit coming from SubdiarioPagos asks for permission "M"; a new order asks for "A".
        If Not VerificoPermiso("ComprasPago", IIf(Principal.Tag = "x SubdiarioPagos", "M", "A"), "B", ToolTip1, Sender, Strings.Left(CbImppag.Text, 2)) Then Exit Sub
        ' ControlesPrevios returns True when something blocks saving.
        If ControlesPrevios(Sender) Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Dim Db As Database = ConectarBD(MiRuta), Rs As Recordset, Qd As QueryDef, Primero As Boolean = True, Proveedor As String
        If Principal.Tag = "x SubdiarioPagos" Then
            With SubdiarioPagos
                ' Modulo pads the number to four characters after "OP". Str(42) is " 42", so the
                ' result is "OP  42", and 1234 gives "OP1234". The old payment date comes from the
                ' subdiary's current row and locates the rows to rewrite.
                Dim FechaAnt As Date = CDate(.DGV("DGVFecha_pago", .DGV.CurrentRow.Index).Value), Modulo As String = "OP" & Strings.Right("    " & Str(Puntero), 4)
                Proveedor = .DGV("DGVProvee", .DGV.CurrentRow.Index).Value.ToString
                ' An existing order is identified by number, old payment date and account. num_op
                ' goes through val() because p0 is declared as text.
                Qd = Consulta(Db, "Select * from " & MNube & "CPagos where num_op=val([p0]) and fecha_pago=[p1] and imputac=[p2]", Puntero, FechaAnt, .DGV("DGVImputac", .DGV.CurrentRow.Index).Value.ToString)
                Rs = Qd.OpenRecordset(RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges)
                Do Until Rs.EOF
                    Rs.Edit()
                    ' Advance and adjustment lines are dated on their payment date when created,
                    ' so their dia follows the new payment date. An adjustment is recognised by
                    ' "Ajuste" padded to eight characters.
                    If Strings.Left(Rs.Fields("numero").Value.ToString, 8) = "Anticipo" Or Strings.Left(Rs.Fields("numero").Value.ToString, 8) = "Ajuste  " Then Rs.Fields("dia").Value = MaskFecha.Text
                    Rs.Fields("fecha_pago").Value = MaskFecha.Text
                    Rs.Fields("imputac").Value = Strings.Left(CbImppag.Text, 2)
                    Rs.Fields("cheque").Value = IIf(Trim(MaskValor.Text) = "", DBNull.Value, Val(MaskValor.Text))
                    Rs.Fields("ME").Value = IIf(TxCambio.Visible, TxCambio.Text, DBNull.Value)
                    ' As in LineaPago, only the first row carries the observations; clearing the
                    ' box stores Null.
                    If Primero Then Rs.Fields("ObsPago").Value = IIf(Trim(Text1.Text) = "", DBNull.Value, Text1.Text)
                    Rs.Update(1, False)
                    Primero = False
                    Rs.MoveNext()
                Loop
                Rs.Close() : Qd.Close()
                ' The values of the order are written again with the grids as they are now.
                Ejecuta(Db, "Delete from " & MNube & "CValore where modulo=[p0] and dia=[p1]", Modulo, FechaAnt)
                Ejecuta(Db, "Delete from " & MNube & "CValore2 where modulo=[p0] and dia=[p1]", Modulo, FechaAnt)
                ' Portfolio values already given out keep their order, but their baja date moves
                ' from the old payment date to the new one.
                Ejecuta(Db, "Update " & MNube & "VValore set baja=[p0] where op=[p1] and baja=[p2]", CDate(MaskFecha.Text), Modulo, FechaAnt)
            End With
        Else
            ' The next order number follows FEmpres.num_op and wraps from 9999 back to 1: 41 gives
            ' 42, and 9999 gives 1.
            Rs = Db.OpenRecordset("Select top 1 num_op from " & MNube & "FEmpres", RecordsetTypeEnum.dbOpenSnapshot)
            Puntero = IIf(Rs.Fields(0).Value = 9999, 1, Rs.Fields(0).Value + 1)
            Rs.Close()
            ' The 1=2 condition opens an empty dynaset that is used only to append lines.
            Rs = Db.OpenRecordset("Select * from " & MNube & "CPagos where 1=2", RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges)
            If Principal.Tag = "x OPCarga" Then
                Proveedor = RTrim(Strings.Left(OPCarga.LbProveedor.Text, 60))
                If OPCarga.lbTipoPago.Text = "Facturas" Then
                    Qd = Consulta(Db, "Select * from " & UID & "OP where pago<>0 and cuit=[p0] order by dia, tipo_compr, numero", LbCuit.Text)
                    Dim Ordenes As Recordset = Qd.OpenRecordset(RecordsetTypeEnum.dbOpenSnapshot)
                    ' Each voucher with a nonzero payment for this CUIT becomes one line. Example:
                    ' net 1000, gross 1210 and payment 605 give a net paid of 500. A zero or empty
                    ' total or gross takes the payment itself as net.
                    Do Until Ordenes.EOF
                        ' The net paid is the voucher's net in the proportion paid, as the withholdings take it.
                        LineaPago(Rs, Primero, Ordenes.Fields("dia").Value, Ordenes.Fields("proveedor").Value, Ordenes.Fields("tipo_compr").Value, Ordenes.Fields("numero").Value, Ordenes.Fields("pago").Value,
                                  IIf(Nulo(Ordenes.Fields("total").Value, 0) = 0 Or Nulo(Ordenes.Fields("bruto").Value, 0) = 0, Ordenes.Fields("pago").Value, Nulo(Ordenes.Fields("neto").Value, 0) / Nulo(Ordenes.Fields("bruto").Value, 0) * Ordenes.Fields("pago").Value))
                        Ordenes.MoveNext()
                    Loop
                    Ordenes.Close() : Qd.Close()
                Else
                    ' An advance or adjustment is one line dated on the payment date, with no
                    ' voucher type, whose number is the label plus the padded order number, such
                    ' as "Anticipo   42". Its amount is both the payment and the net.
                    LineaPago(Rs, Primero, MaskFecha.Text, Proveedor, DBNull.Value, OPCarga.lbTipoPago.Text & " " & Strings.Right("    " & Str(Puntero), 4), CDbl(OPCarga.TextAnticipo.Text), CDbl(OPCarga.TextAnticipo.Text))
                    ' An adjustment against a supplier who is also a customer is met by a collection of the same amount.
                    If OPCarga.lbTipoPago.Text = "Ajuste  " Then
                        ' The collection takes its own number from FEmpres.num_oc, with the same
                        ' wrap from 9999 to 1, and stores it back at the end.
                        Dim Rc As Recordset = Db.OpenRecordset("Select top 1 num_oc from " & MNube & "FEmpres", RecordsetTypeEnum.dbOpenSnapshot)
                        Dim NumOC As Integer = IIf(Rc.Fields(0).Value = 9999, 1, Rc.Fields(0).Value + 1)
                        Rc.Close()
                        Rc = Db.OpenRecordset("Select * from " & MNube & "VCobros where 1=2", RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges)
                        Rc.AddNew()
                        Rc.Fields("dia").Value = MaskFecha.Text
                        Rc.Fields("cuit").Value = LbCuit.Text
                        Rc.Fields("proveedor").Value = Proveedor
                        Rc.Fields("numero").Value = OPCarga.lbTipoPago.Text & " " & Strings.Right("    " & Str(NumOC), 4)
                        Rc.Fields("pagos").Value = CDbl(OPCarga.TextAnticipo.Text)
                        Rc.Fields("fecha_pago").Value = MaskFecha.Text
                        Rc.Fields("num_op").Value = NumOC
                        Rc.Fields("iva").Value = 0 : Rc.Fields("gcias").Value = 0 : Rc.Fields("ibrutos").Value = 0 : Rc.Fields("sijp").Value = 0
                        Rc.Fields("imputac").Value = Strings.Left(CbImppag.Text, 2)
                        ' The collection keeps this payment order's number in its cheque field.
                        Rc.Fields("cheque").Value = Puntero
                        If Trim(Text1.Text) <> "" Then Rc.Fields("ObsPago").Value = Text1.Text
                        Rc.Update(1, False)
                        Rc.Close()
                        Ejecuta(Db, "Update " & MNube & "FEmpres set num_oc=val([p0])", NumOC)
                    End If
                End If
            Else
                ' Otherwise the order pays the purchase just entered in ComprasCarga, as a single
                ' line with its date, voucher type (first three characters), number, total and
                ' net.
                Proveedor = ComprasCarga.TextProveedor.Text
                LineaPago(Rs, Primero, ComprasCarga.MaskFecha.Text, Proveedor, Strings.Left(ComprasCarga.CbTC.Text, 3), ComprasCarga.MaskNumero.Text, CDbl(TxTotal.Text), CDbl(ComprasCarga.TxNeto.Text))
            End If
            Rs.Close()
            ' Values taken from the portfolio leave it with this order.
            If Strings.Right(CbImppag.Text, 1) = "6" Then Ejecuta(Db, "Update " & MNube & "VValore set baja=[p0], op=[p1] where op=[p2] and isnull(baja)", CDate(MaskFecha.Text), "OP" & Strings.Right("    " & Str(Puntero), 4), Marcador)
            ' A split order keeps its number until its last part.
            If Not ContinúaOP Then Ejecuta(Db, "Update " & MNube & "FEmpres set num_op=val([p0])", Puntero)
        End If
        ' The connection is closed before the value writers, which open their own.
        Db.Close()
        ' Kind 5 writes DGV89's rows to CValore and kind 9 writes DGV88's rows to CValore2. On an
        ' edit these replace the rows deleted above.
        Select Case Strings.Right(CbImppag.Text, 1)
            Case "5" : Actualiza89("Orden de pago " & Puntero & " - " & Proveedor)
            Case "9" : Actualiza88("Orden de pago " & Puntero & " - " & Proveedor)
        End Select
        ' Printing happens only for a new order that is complete: a split part (ContinúaOP) and an
        ' edit print nothing.
        If OPago >= 1 And Not ContinúaOP And Principal.Tag <> "x SubdiarioPagos" Then ImprimeOP(CDate(MaskFecha.Text), Puntero, OPago)
        ' A No to leaving answered before vetoes no close now (Mono closes before Cancela's question).
        Registra.Tag = "Salir sin controlar" : Cancela.Tag = ""
        RemoveHandler MaskFecha.Validating, AddressOf MaskFecha_Validating ' registered: Mono's Close validates every control, and the withholdings would count this order's own payments
        Me.Close()
        ' After the form closes, the calling form is refreshed. For OPCarga the supplier and type
        ' choices are enabled again; BtContinúa disables them right after its own PerformClick.
        Select Case Principal.Tag
            Case "x OPCarga"
                OPCarga.CbProv.Enabled = True
                OPCarga.CbAnt.Enabled = True
                OPCarga.CbAj.Enabled = True
                If OPCarga.lbTipoPago.Text = "Facturas" Then
                    ' For invoices the voucher list is reloaded (only when MNube is set) and
                    ' rebuilt by re-running the supplier selection; an advance or adjustment just
                    ' resets the amount to 0.00.
                    If MNube <> "" Then OPCarga.CargaDatos()
                    OPCarga.CbProv_SelectedIndexChanged(Nothing, New EventArgs())
                Else
                    OPCarga.TextAnticipo.Text = Format(0, "Fixed")
                End If
            Case "x SubdiarioPagos"
                SubdiarioPagos.GetData()
        End Select
    End Sub

    ''' <summary>
    ''' Appends one CValore row per DGV89 row, marked with this order's module "OP" plus the padded
    ''' number. The whole table is opened only to add to it.
    ''' </summary>
    Private Sub Actualiza89(ByVal Detalle As String)
        Dim DB As Database = ConectarBD(MiRuta)
        Dim TablaValore As Recordset = DB.OpenRecordset("Select * from " & MNube & "CValore", RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges)  ' Tabla de valores (Cartera)
        For Each Fila As DataGridViewRow In DGV89.Rows
            ' Rows whose ingreso reads 0 are skipped; passing 1 to Nulo keeps an empty ingreso
            ' from reading as 0.
            If Nulo(DGV89("DGV89ingreso", Fila.Index).Value, 1) <> 0 Then
                TablaValore.AddNew()
                TablaValore.Fields("dia").Value = MaskFecha.Text
                ' For these values the baja field receives the row's due date.
                TablaValore.Fields("baja").Value = DGV89("DGV89Vto", Fila.Index).Value
                TablaValore.Fields("modulo").Value = "OP" & Strings.Right("    " & Str(Puntero), 4)
                TablaValore.Fields("valor").Value = DGV89("DGV89Valor", Fila.Index).Value
                ' The detail is cut to 100 characters and its trailing spaces are removed; the
                ' bank keeps only its first two characters.
                TablaValore.Fields("Detalle").Value = Strings.Left(Detalle, 100).TrimEnd()
                TablaValore.Fields("banco").Value = Strings.Left(DGV89("DGV89banco", Fila.Index).Value, 2)
                TablaValore.Fields("ingreso").Value = DGV89("DGV89ingreso", Fila.Index).Value
                TablaValore.Update()
            End If
        Next
        TablaValore.Close() : DB.Close()
    End Sub
    ''' <summary>
    ''' Same as Actualiza89 for DGV88 into CValore2, which also stores the account code, the due
    ''' date as vto and the guarantor.
    ''' </summary>
    Private Sub Actualiza88(ByVal Detalle As String)
        Dim DB As Database = ConectarBD(MiRuta)
        Dim TablaValore2 As Recordset = DB.OpenRecordset("Select * from " & MNube & "CValore2", RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges)
        For Each Fila As DataGridViewRow In DGV88.Rows
            If Nulo(DGV88("DGV88ingreso", Fila.Index).Value, 1) <> 0 Then
                TablaValore2.AddNew()
                TablaValore2.Fields("dia").Value = MaskFecha.Text
                TablaValore2.Fields("vto").Value = DGV88("DGV88Vto", Fila.Index).Value
                TablaValore2.Fields("imputacion").Value = Strings.Left(CbImppag.Text, 2)
                TablaValore2.Fields("modulo").Value = "OP" & Strings.Right("    " & Str(Puntero), 4)
                TablaValore2.Fields("valor").Value = DGV88("DGV88Valor", Fila.Index).Value
                TablaValore2.Fields("Detalle").Value = Strings.Left(Detalle, 100).TrimEnd()
                TablaValore2.Fields("garante").Value = DGV88("DGV88garante", Fila.Index).Value
                TablaValore2.Fields("ingreso").Value = DGV88("DGV88ingreso", Fila.Index).Value
                TablaValore2.Update()
            End If
        Next
        TablaValore2.Close() : DB.Close()
    End Sub
    ''' <summary>
    ''' Registers the current means of payment as one part of an order that will continue with
    ''' another means. The checks are the same as Registra's, but the permission is always "A".
    ''' </summary>
    Private Sub BtContinúa_Click(sender As Object, e As EventArgs) Handles BtContinúa.Click
        If Not ValidateChildren() Then Exit Sub
        If Not VerificoPermiso("ComprasPago", "A", "B", ToolTip1, sender, Strings.Left(CbImppag.Text, 2)) Then Exit Sub
        If ControlesPrevios(sender) Then Exit Sub
        ' The warning is asked only while the date box is enabled.
        If MaskFecha.Enabled = True Then
            If MsgBox("Esta opción permite agregar otros medios de pago a la Orden de Pago actual." & vbCrLf & vbCrLf &
                       "La 'Fecha de pago' y las 'Observaciones' sólo podrán ser ingresadas en esta Orden de Pago." & vbCrLf & vbCrLf &
                       "Las retenciones deberán ser calculadas en la ÚLTIMA Orden de Pago, haciendo click MANUALMENTE en los botones previstos al efecto. Las retenciones calculadas en la presente Orden de Pago serán anuladas (las constancias de retención impresas hasta el momento no tienen validez)." & vbCrLf & vbCrLf &
                       "¿Desea realmente continuar?", vbYesNo + vbInformation) = vbNo Then
                Exit Sub
            End If
        End If
        ' The withholdings are zeroed before saving, so this part carries none; they are meant to
        ' be calculated on the last part.
        Lbgcias.Text = Format(0, "Fixed")
        LbIB.Text = Format(0, "Fixed")
        LbIVA.Text = Format(0, "Fixed")
        LbSUSS.Text = Format(0, "Fixed")
        ' ContinúaOP makes Registra skip printing and leave FEmpres.num_op as it is. The date and
        ' observations are kept for the following parts.
        ContinúaOP = True
        ContinúaOPFecha = MaskFecha.Text
        ContinúaOPObs = Text1.Text
        ' PerformClick runs Registra_Click, which saves this part and closes the form.
        Me.Registra.PerformClick()
        OPCarga.CbProv.Enabled = False
        OPCarga.CbAnt.Enabled = False
        OPCarga.CbAj.Enabled = False
        ' The account code is appended only after saving, so this part's own check does not reject
        ' it. Example: after accounts 01 and 03 the list is "01 03 ".
        ContinúaOPImputaciones = ContinúaOPImputaciones & Strings.Left(CbImppag.Text, 2) & " "
    End Sub
    ''' <summary>
    ''' Returns True at the first failed rule, after showing a tooltip on the clicked control and
    ''' usually moving focus to the field at fault.
    ''' </summary>
    Private Function ControlesPrevios(MiObjeto As Object) As Boolean
        ControlesPrevios = False
        ' Future payment dates are refused only when NoRegFuturo is 1.
        If CDate(MaskFecha.Text) > Today.Date And NoRegFuturo = 1 Then
            MuestraTooltip("No está permitido ingresar una fecha posterior a la actual.", MiObjeto, 1)
            MaskFecha.Focus()
            Return True
        End If
        If CambioCierre() Then Return True
        ' When the exchange-rate box is visible, a rate of zero blocks saving.
        If TxCambio.Visible = True And TxCambio.Text = 0 Then
            MuestraTooltip("Faltan completar datos del tipo de cambio del pago.", MiObjeto, 1)
            TxCambio.Focus()
            Return True
        End If
        ' Kind 3 needs a number in the value box; every kind needs an account chosen.
        If CbImppag.Text = "" Or (Trim(MaskValor.Text) = "" And Val(Strings.Right(CbImppag.Text, 1)) = 3) Then
            MuestraTooltip("Faltan completar datos necesarios para emitir la Orden de Pago.", MiObjeto, 1)
            CbImppag.Focus()
            Return True
        Else
            ' For kinds 5, 6 and 9, the amount to pay (Lbvalor) must equal the total of the
            ' matching values grid: LbTotal89, Lb_90 or LbTotal88.
            If Strings.Right(CbImppag.Text, 1) = "5" And CDbl(Lbvalor.Text) <> CDbl(LbTotal89.Text) Then
                MuestraTooltip("El importe de los valores registrados no coincide con el total de los comprobantes a pagar.", MiObjeto, 1)
                DGV89.Focus()
                Return True
            Else
                If Strings.Right(CbImppag.Text, 1) = "6" Then
                    If CDbl(Lbvalor.Text) <> CDbl(Lb_90.Text) Then MuestraTooltip("El importe de los valores seleccionados no coincide con el total de los comprobantes a pagar.", MiObjeto, 1) : Return True
                End If
                If Strings.Right(CbImppag.Text, 1) = "9" And CDbl(Lbvalor.Text) <> CDbl(LbTotal88.Text) Then
                    MuestraTooltip("El importe de los valores registrados no coincide con el total de los comprobantes a pagar.", MiObjeto, 1)
                    DGV88.Focus()
                    Return True
                Else
                    ' InStr gives the position of the match, and any nonzero position counts as
                    ' true. With "01 03 " and account 03, "03 " is found at 4, so a means already
                    ' used in this split order is refused.
                    If InStr(ContinúaOPImputaciones, Strings.Left(CbImppag.Text, 2) & " ") Then
                        MsgBox("El medio de pago seleccionado ya ha sido utilizado en esta Orden de Pago.", vbExclamation)
                        Return True
                    End If
                End If
            End If
        End If

    End Function
    Private Sub RichTextBox1_LinkClicked(sender As Object, e As LinkClickedEventArgs) Handles RichTextBox1.LinkClicked
        ' xdg-open hands the clicked link to the desktop's default handler.
        System.Diagnostics.Process.Start("xdg-open", e.LinkText)
    End Sub
    Private Sub CopiarTSM_Click(sender As System.Object, e As System.EventArgs) Handles CopiarTSM.Click
        CopiaCeldasDGV(Me.ActiveControl)
    End Sub
    Private Sub CortarTSM_Click(sender As System.Object, e As System.EventArgs) Handles CortarTSM.Click
        ' Cut copies the selected cells and then clears them in the active grid.
        CopiaCeldasDGV(Me.ActiveControl)
        BorraCeldasDGV(Me.ActiveControl)
    End Sub
    Private Sub PegarTSM_Click(sender As System.Object, e As System.EventArgs) Handles PegarTSM.Click
        PegaExcelaDGV(Me.ActiveControl)
    End Sub
    Private Sub EliminarFilaTSM_Click(sender As System.Object, e As System.EventArgs) Handles EliminarFilaTSM.Click
        ' The context menu acts on the focused control, which is treated as a grid here.
        Dim MiGrilla As DataGridView = Me.ActiveControl
        ' Full-row selection makes the simulated Delete key remove whole rows through the grid's
        ' own key handler, DGV88's or else DGV89's.
        MiGrilla.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        If MiGrilla.Name = "DGV88" Then
            DGV88_KeyDown(MiGrilla, New System.Windows.Forms.KeyEventArgs(Keys.Delete))
        Else
            DGV89_KeyDown(MiGrilla, New System.Windows.Forms.KeyEventArgs(Keys.Delete))
        End If
    End Sub
End Class
