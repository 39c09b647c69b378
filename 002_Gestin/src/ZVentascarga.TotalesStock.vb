' Builds the amounts of a sales voucher on this form. The detail tab loads item lines from the
' table named by UID, and a barcode reader can add lines to that table. The grid sums feed the
' header amounts when the user returns to the first tab. TotalItems then sets each amount's sign
' by voucher type, derives IVA and perceptions, and adds up the total. ProcesaStock stamps the
' voucher number on stock delivery rows, but only while TotalItems has left List1 enabled. Orden
' is shared by the tab change and the barcode entry and holds the last line sequence number.
Imports System.ComponentModel
Partial Friend Class ZVentascarga
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Orden is a Byte, so it ranges from 0 to 255. PreviousTab records the tab shown after each
    ''' tab change.
    ''' </summary>
    Private Orden As Byte, PreviousTab As Integer
    ''' <summary>
    ''' Links the SStock rows of type 2 whose number appears as a remito in the UID table to this
    ''' voucher. TotalItems disables List1 for the voucher types it makes negative, and for those
    ''' types nothing is written.
    ''' </summary>
    Private Sub ProcesaStock()
        Dim RsRemito As DAO.Recordset, Base As DAO.Database
        If List1.Enabled = True Then
            Base = ConectarBD(MiRuta)
            ' When modifying, the old link is cleared first. Rows that carry the number, type and
            ' Controli date of the row selected in ZIvaventas are cleared, so remitos dropped from
            ' the voucher lose it before the current ones are restamped.
            If LbABM.Text = "Modifica" Then
                Base.Execute("Update " & MNube & "SStock set tipo_compr=Null, nrofact=Null, fechafact=Null where nrofact='" & Replace(ZIvaventas.DGV.Item("DGVNumero", ZIvaventas.DGV.CurrentRow.Index).Value.ToString, "'", "''") & "' and tipo_compr='" & Replace(ZIvaventas.DGV.Item("DGVTipoCompr", ZIvaventas.DGV.CurrentRow.Index).Value.ToString, "'", "''") & "' and fechafact=" & Controli & " and tipo=2")
            End If
            ' Grouping by remito gives each distinct non-null remito once. Type 8 opens the DAO
            ' recordset forward-only, which suffices for a single pass.
            RsRemito = Base.OpenRecordset("Select remito from " & UID & " where not isnull(remito) group by remito", 8)
            Do While RsRemito.EOF = False
                ' The stored number joins the first 4 characters of CbPV and MaskNumero with a
                ' hyphen. For example, "0003" and "00001234" give "0003-00001234". fechafact takes
                ' the last 6 characters of ComboMes. Only rows with the form's CUIT are touched.
                Base.Execute("Update " & MNube & "SStock set tipo_compr='" & Replace(Strings.Left(CbTC.Text, 3), "'", "''") & "', nrofact='" & Replace(Strings.Left(CbPV.Text, 4), "'", "''") & "-" & Replace(MaskNumero.Text, "'", "''") & "', fechafact='" & Replace(Strings.Right(ComboMes.Text, 6), "'", "''") & "' where cuit='" & Replace(MaskCuit.Text, "'", "''") & "' and numero='" + RsRemito.Fields(0).Value + "' and tipo=2")
                RsRemito.MoveNext()
            Loop
            RsRemito.Close() : Base.Close()
        End If
    End Sub
    Private Sub SSTab1_SelectedIndexChanged(ByVal Sender As System.Object, ByVal e As EventArgs) Handles SSTab1.SelectedIndexChanged
        Dim Base As DAO.Database, RsOrden As DAO.Recordset
        Cursor.Current = Cursors.WaitCursor
        If SSTab1.SelectedIndex = 1 Then
            ' In DataGridViewAutoSizeColumnMode, 16 is Fill and 0 is NotSet. Switching to Fill and
            ' back leaves the Detalle column at the width Fill gave it, while letting the user
            ' resize it afterwards.
            DGV.Columns("DGVDetalle").AutoSizeMode = 16
            DGV.Columns("DGVDetalle").AutoSizeMode = 0

            ' The header tab is locked while the detail tab is shown, so header fields cannot
            ' change under the lines.
            SSTab1.TabPages(0).Enabled = False : SSTab1.Refresh()
            LlenaDGV(StrConexion, "Select cantidad, codigo, detalle, unitario, format(" & UID & ".iva,'Fixed') as iva, remito, importe, montoiva, montototal, orden, depósito from " & UID & " order by orden, remito", DGV, True)
            ' A default depósito is chosen only when none is set yet. With a single grid row it is
            ' taken from the branch name in CbSuc, falling back to the first item. Otherwise it is
            ' the item whose first 2 characters match the first row's depósito.
            If CbDepósito.Text = "" Then
                If DGV.Rows.Count = 1 Then
                    CbDepósito.Text = RTrim(Strings.Left(CbSuc.Text, 54))
                    If CbDepósito.Text = "" Then
                        CbDepósito.SelectedIndex = 0
                    End If
                Else
                    For i = 0 To CbDepósito.Items.Count - 1 'Asigna el depósito predeterminado
                        If Strings.Left(CbDepósito.Items(i), 2) = DGV("DGVDepósito", 0).Value.ToString Then
                            CbDepósito.Text = CbDepósito.Items(i)
                            Exit For
                        End If
                    Next
                End If
            End If
            ' With only one depósito there is nothing to choose, so the combo is filled and
            ' locked.
            If CbDepósito.Items.Count = 1 Then
                If CbDepósito.SelectedIndex = -1 Then CbDepósito.SelectedIndex = 0
                CbDepósito.Enabled = False
            Else
                If CbDepósito.SelectedIndex = -1 Then CbDepósito.Text = Strings.Left(CbSuc.Text, 50).TrimEnd
            End If
            Base = ConectarBD(MiRuta)
            ' Rows with orden 255 are left out of the maximum. Type 4 is a snapshot. A null
            ' maximum (no rows) gives 0, so the first scanned line gets orden 1. If the maximum is
            ' 3, the next one gets 4.
            RsOrden = Base.OpenRecordset("Select max(orden) from " & UID & " where orden<>255", 4)
            Orden = Nulo(RsOrden.Fields(0).Value, 0)
            RsOrden.Close() : Base.Close()
            CalculaTotalesGrid()
            If Lector = 1 Then
                TextBarras.Focus()
            Else
                ' The cell at column 1, row 0 may not exist, and the Try keeps that from stopping
                ' the tab change.
                Try
                    DGV.CurrentCell = DGV(1, 0)
                Catch : End Try
                DGV.Focus()
            End If
        Else
            ' Going back to the header tab converts the grid totals with the exchange rate. For
            ' example, a detail total of 100.00 at a rate of 350 gives a Neto of 35000.00.
            LlenaTabla()
            TextNeto.Text = Format$(LbTotalDetalle.Text * TxCambio.Text, "Fixed")
            TextIva_RI.Text = Format$(LbTotalIva.Text * TxCambio.Text, "Fixed")
            If Math.Abs(CDbl(TxCambio.Text)) <> 1 Then
                LbMoneda.Visible = True
                ' The currency name is read from the 4th character of CbMoneda onward.
                LbMoneda.Text = "Este comprobante en " & Trim$(Mid$(CbMoneda.Text, 4, 20)) & " se registrará en Pesos a un tipo de cambio de $ " & TxCambio.Text & "."
            Else
                LbMoneda.Visible = False
            End If
            TotalItems()
        End If
        PreviousTab = SSTab1.SelectedIndex
    End Sub
    Private Sub TextBarras_TextChanged(ByVal Sender As System.Object, ByVal e As EventArgs) Handles TextBarras.TextChanged
        Dim Cantidad$, Barras$, Importe# : Dim Base As DAO.Database, Rs As DAO.Recordset
        ' Only a full 10-character entry is processed. Clearing the box at the end raises this
        ' event again, and it exits here. The entry is the article's whole code, its group (2
        ' characters) and its code (8), so each read adds one unit at the article's price.
        If Len(Trim$(TextBarras.Text)) <> 10 Then Exit Sub
        ' Each read adds one unit. The last 8 characters look up the code and the first 2 the
        ' group.
        Barras$ = Trim$(TextBarras.Text) : Cantidad$ = "1"
        Base = ConectarBD(MiRuta)
        Rs = Base.OpenRecordset("Select * from " & MNube & "VCodigo where codigo='" & Replace(Strings.Right(Barras$, 8), "'", "''") & "' and grupo='" & Replace(Strings.Left(Barras$, 2), "'", "''") & "'", 4)
        If Rs.EOF = True Then
            Rs.Close() : Base.Close()
            MuestraTooltipUnico("El código de artículo ingresado no se encuentra definido en la lista de precios del sistema.", Sender, ToolTip1, 1)
        Else
            ' A null price is taken as 1, and a null IVA is likewise taken as 1 in the amounts
            ' below. With price 100 and IVA 21, MontoIVA is 21 and MontoTotal is 121.
            Orden += 1 : Importe# = Nulo(Rs.Fields("precio").Value, 1)
            Dim RsVentas As DAO.Recordset
            ' Type 2 with option 512 opens a dynaset in append-only mode, which is enough for
            ' adding one row.
            RsVentas = Base.OpenRecordset("Select * from " & UID, 2, 512)
            RsVentas.AddNew()
            RsVentas.Fields("Orden").Value = Orden
            RsVentas.Fields("Cantidad").Value = Cantidad$
            RsVentas.Fields("Codigo").Value = Barras$
            RsVentas.Fields("MontoTotal").Value = Importe# * (1 + Nulo(Rs.Fields("IVA").Value, 1) / 100)
            RsVentas.Fields("Detalle").Value = Rs.Fields("nombre").Value
            RsVentas.Fields("Unitario").Value = Importe#
            RsVentas.Fields("IVA").Value = Rs.Fields("IVA").Value
            RsVentas.Fields("Importe").Value = Importe#
            RsVentas.Fields("MontoIVA").Value = Importe# * Nulo(Rs.Fields("IVA").Value, 1) / 100
            RsVentas.Update(1, False)
            RsVentas.Close() : Rs.Close() : Base.Close()
            ' The grid is reloaded from the table, so the new line shows in orden order and the
            ' labels are re-summed.
            LlenaDGV(StrConexion, "Select cantidad, codigo, detalle, unitario, format(" & UID & ".iva,'Fixed') as iva, remito, importe, montoiva, montototal, orden, depósito from " & UID & " order by orden, remito", DGV, True)
            CalculaTotalesGrid()
        End If
        ' This runs on both paths, so an unknown code is also cleared for the next read.
        TextBarras.Text = ""
    End Sub
    ''' <summary>
    ''' One handler serves five amount boxes. It normalizes the typed value and then recomputes
    ''' every derived amount and the total.
    ''' </summary>
    Private Sub TextIBPerc_Validating(ByVal Sender As System.Object, ByVal e As CancelEventArgs) Handles TextIBPerc.Validating, TextIvaPerc.Validating, TextNeto.Validating, TextGcPerc.Validating, TextOtrosPerc.Validating
        Sender.text = Convierte(Sender.text, 0)
        TotalItems()
    End Sub
    Private Sub TextIva_RI_Validating(ByVal Sender As System.Object, ByVal e As CancelEventArgs) Handles TextIva_RI.Validating
        Sender.text = Convierte(TextIva_RI.Text, 1)
        ' The rate is worked back from the amounts. With IVA 21 and Neto 100 the combo reads
        ' "21.000000%", which is exactly the 10 characters TotalItems reads back. A zero Neto
        ' leaves the rate unchanged.
        If TextNeto.Text <> 0 Then ComboIva.Text = Format$(TextIva_RI.Text / TextNeto.Text * 100, "0.000000") & "%"
        TotalItems()
    End Sub
    Private Sub TextNeto_TextChanged(ByVal Sender As System.Object, ByVal e As EventArgs) Handles TextNeto.TextChanged
        If Convierte(TextNeto.Text.ToString, 0) <> 0 Then
            Command4.Enabled = True
        Else
            Command4.Enabled = False
        End If
        ' A zero or blank Neto is flagged in red, except for type 080.
        TextNeto.BackColor = IIf((Convierte(TextNeto.Text.ToString, 0) = 0 Or Trim$(TextNeto.Text) = "") And Strings.Left(CbTC.Text, 3) <> "080", Color.LightCoral, SystemColors.Window)
    End Sub
    Private Sub MaskNumero_TextChanged(ByVal Sender As System.Object, ByVal e As EventArgs) Handles MaskNumero.TextChanged
        If MaskNumero.Visible = True Then
            MaskNumero.BackColor = IIf(Trim$(MaskNumero.Text) = "", Color.LightCoral, SystemColors.Window)
        Else
            MaskNumero.BackColor = SystemColors.Window
        End If
    End Sub
    Private Sub MaskNumero_Validating(ByVal Sender As System.Object, ByVal e As CancelEventArgs) Handles MaskNumero.Validating
        MaskNumero.Text = Replace(MaskNumero.Text, "'", "`")
        ' Apostrophes became backticks on the line above, so the number is safe to embed in SQL
        ' text. Short numbers are zero-padded to 8, so "123" becomes "00000123". Longer entries
        ' are left as typed.
        If Len(Trim$(MaskNumero.Text)) > 0 And Len(Trim$(MaskNumero.Text)) < 8 Then MaskNumero.Text = Strings.Right("00000000" & Trim$(MaskNumero.Text), 8)
    End Sub
    Private Sub TextProveedor_TextChanged(ByVal Sender As System.Object, ByVal e As EventArgs) Handles TextProveedor.TextChanged
        ' The supplier name is flagged only when a CUIT was typed. The literal is the empty mask.
        TextProveedor.BackColor = IIf(Trim$(TextProveedor.Text) = "" And MaskCuit.Text <> "  -        - ", Color.LightCoral, SystemColors.Window)
    End Sub
    Private Sub TextProveedor_KeyPress(ByVal Sender As System.Object, ByVal e As KeyPressEventArgs) Handles TextProveedor.KeyPress
        PrimeraMayúscula(Sender, e)
    End Sub
    Private Sub CalculaTotalesGrid()
        ' Each label is the sum of one grid column, formatted with two decimals.
        LbTotalDetalle.Text = Format$(TotalizaColumnaGrid(DGV, DGV.Columns("DGVImporte").Index), "Fixed")
        LbTotalIva.Text = Format$(TotalizaColumnaGrid(DGV, DGV.Columns("DGVMontoIva").Index), "Fixed")
        LabelTotal.Text = Format$(TotalizaColumnaGrid(DGV, DGV.Columns("DGVMontoTotal").Index), "Fixed")
    End Sub
    Private Sub TxCambio_Validating(ByVal Sender As System.Object, ByVal e As CancelEventArgs) Handles TxCambio.Validating
        Sender.text = Convierte(TxCambio.Text, 0)
    End Sub
    Private Sub TotalItems()
        ' For the listed voucher types all six amounts become negative and stock linking is
        ' disabled. Every other type forces them positive. An empty CbTC would match the list, so
        ' the extra check is needed.
        If InStr("'003','008','013','021','053','077','095','110','112','113','114','119','197','203','208'", Strings.Left(CbTC.Text, 3)) > 0 And CbTC.Text <> "" Then
            TextNeto.Text = Format$(-Math.Abs(CDbl(TextNeto.Text)), "Fixed")
            TextIva_RI.Text = Format$(-Math.Abs(CDbl(TextIva_RI.Text)), "Fixed")
            TextIvaPerc.Text = Format$(-Math.Abs(CDbl(TextIvaPerc.Text)), "Fixed")
            TextIBPerc.Text = Format$(-Math.Abs(CDbl(TextIBPerc.Text)), "Fixed")
            TextGcPerc.Text = Format$(-Math.Abs(CDbl(TextGcPerc.Text)), "Fixed")
            TextOtrosPerc.Text = Format$(-Math.Abs(CDbl(TextOtrosPerc.Text)), "Fixed")
            List1.Enabled = False
        Else
            TextNeto.Text = Format$(Math.Abs(CDbl(TextNeto.Text)), "Fixed")
            TextIva_RI.Text = Format$(Math.Abs(CDbl(TextIva_RI.Text)), "Fixed")
            TextIvaPerc.Text = Format$(Math.Abs(CDbl(TextIvaPerc.Text)), "Fixed")
            TextIBPerc.Text = Format$(Math.Abs(CDbl(TextIBPerc.Text)), "Fixed")
            TextGcPerc.Text = Format$(Math.Abs(CDbl(TextGcPerc.Text)), "Fixed")
            TextOtrosPerc.Text = Format$(Math.Abs(CDbl(TextOtrosPerc.Text)), "Fixed")
            List1.Enabled = True
        End If
        If Strings.Left(CbTC.Text, 3) = "080" Then
            Command4.Text = "Calcular 'Z'"
        Else
            Command4.Text = "Calcular Neto"
        End If
        Select Case LbTP.Text
            Case "RI", "NC"
                ' In this branch the perception boxes are only ever enabled, never disabled.
                If PerIVA <> 0 Then TextIvaPerc.Enabled = True
                If PerIB <> 0 Then TextIBPerc.Enabled = True
                If LbTP.Text = "RI" Then
                    ' When Factura is 0, IVA is recomputed from Neto and the rate in the last 10
                    ' characters of ComboIva. A Neto already made negative above gives a negative
                    ' IVA.
                    If Factura = 0 Then TextIva_RI.Text = Format$(TextNeto.Text * Replace(Strings.Right(ComboIva.Text, 10), "%", "") / 100, "Fixed")
                Else
                    If Factura = 0 Then
                        TextIva_RI.Text = Format$(TextNeto.Text * Replace(Strings.Right(ComboIva.Text, 10), "%", "") / 100, "Fixed")
                        If TextIva_RI.Text <> 0 Then
                            ' For NC the IVA perception is half the rate applied to Neto plus IVA.
                            ' With Neto 100 at 10.5%, IVA is 10.50 and the perception is 110.5 ×
                            ' 10.5 / 100 / 2 = 5.80.
                            TextIvaPerc.Text = Format$((CDbl(TextNeto.Text) + CDbl(TextIva_RI.Text)) * Replace(Strings.Right(ComboIva.Text, 10), "%", "") / 100 / 2, "Fixed")
                        End If
                    Else
                        If TextIva_RI.Text <> 0 Then
                            ' Here the rate is the ratio IVA / Neto, a fraction rather than a
                            ' percent, so there is no division by 100. Neto 200 and IVA 42 give
                            ' 0.21 and a perception of 242 × 0.21 / 2 = 25.41.
                            Dim AlDía As Double = TextIva_RI.Text / TextNeto.Text
                            TextIvaPerc.Text = Format$((CDbl(TextNeto.Text) + CDbl(TextIva_RI.Text)) * AlDía / 2, "Fixed")
                        End If
                    End If
                End If
            Case Else
                If Factura = 0 Then TextIva_RI.Text = Format$(TextNeto.Text * Replace(Strings.Right(ComboIva.Text, 10), "%", "") / 100, "Fixed")
                TextIvaPerc.Enabled = False : TextIvaPerc.Text = Format$(0, "Fixed")
                TextIBPerc.Enabled = False : TextIBPerc.Text = Format$(0, "Fixed")
        End Select
        ' When PerIB is 1, the IB perception overrides whatever was typed. With LbPercIB 3, Neto
        ' 100 and IVA 21, RS gets 3.63, CF gets 0, and every other category gets 3.00.
        If PerIB = 1 Then
            Select Case LbTP.Text
                Case "CF"
                    TextIBPerc.Text = Format$(0, "Fixed")
                Case "RS"
                    TextIBPerc.Text = Format$((CDbl(TextNeto.Text) + CDbl(TextIva_RI.Text)) * LbPercIB.Text / 100, "Fixed")
                Case Else
                    TextIBPerc.Text = Format$(TextNeto.Text * LbPercIB.Text / 100, "Fixed")
            End Select
        End If
        TxTotal.Text = Format$(CDbl(TextNeto.Text) + CDbl(TextIva_RI.Text) + CDbl(TextIvaPerc.Text) + CDbl(TextIBPerc.Text) + CDbl(TextGcPerc.Text) + CDbl(TextOtrosPerc.Text), "Fixed")
        ' Command6 is updated only while MaskFecha is visible. It shows when the total exceeds
        ' 150, the category is not CF, CatIva or Ret_IVA is 1, the date kept in its Tag is before
        ' MaskFecha, and the form is not tagged "Presup".
        If MaskFecha.Visible = True Then
            If TxTotal.Text > 150 And LbTP.Text <> "CF" And (CatIva = 1 Or Ret_IVA = 1) Then
                If NulltoFecha(Command6.Tag, 0) < CDate(MaskFecha.Text) And Me.Tag <> "Presup" Then
                    Command6.Visible = True
                Else
                    Command6.Visible = False
                End If
            Else
                Command6.Visible = False
            End If
        End If
    End Sub
End Class
