' Purchase-entry form whose keyboard handling and lookups steer data entry toward a supplier and a
' voucher type. Enter either opens the supplier picker when the CUIT mask is blank or moves to the
' next field, Escape closes the form, and Backspace in the voucher-number mask skips over its
' dash. Entering the voucher-type combo while it is empty fills it from this supplier's purchase
' history and shows that history in a tooltip, which is hidden again on leave. The stock button
' opens a stock dialog and then marks itself red when its Tag no longer matches the net amount.
Partial Friend Class ComprasCarga
    Inherits System.Windows.Forms.Form

    Public WithEvents MaskFinDespacho As System.Windows.Forms.MaskedTextBox
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents Lbcuenta As System.Windows.Forms.Label
    Friend WithEvents SSTab1 As Dotnetrix.Controls.TabControl
    Public WithEvents CmDetalleNeto As System.Windows.Forms.Button
    Public WithEvents CmDetalleIIBB As System.Windows.Forms.Button
    Protected WithEvents MaskFechaDespacho As System.Windows.Forms.MaskedTextBox
    Protected WithEvents MaskDespacho As System.Windows.Forms.MaskedTextBox
    Protected WithEvents Label26 As System.Windows.Forms.Label
    Protected WithEvents Label25 As System.Windows.Forms.Label
    Protected WithEvents Label24 As System.Windows.Forms.Label
    Protected WithEvents Label23 As System.Windows.Forms.Label
    Protected WithEvents Label22 As System.Windows.Forms.Label
    Protected WithEvents Command3 As System.Windows.Forms.Button
    Protected WithEvents MaskDifiere As System.Windows.Forms.MaskedTextBox
    Protected WithEvents Label32 As System.Windows.Forms.Label
    Protected WithEvents Label30 As System.Windows.Forms.Label
    Protected WithEvents Label31 As System.Windows.Forms.Label
    Public WithEvents CbDestinacion As System.Windows.Forms.ComboBox
    Public WithEvents CbAduana As System.Windows.Forms.ComboBox
    Protected WithEvents Maskañodesp As System.Windows.Forms.MaskedTextBox
    Public WithEvents TxLitros As System.Windows.Forms.TextBox
    Protected WithEvents Label33 As System.Windows.Forms.Label
    Protected WithEvents Label29 As System.Windows.Forms.Label
    Public WithEvents LbIVA As System.Windows.Forms.Label
    Public WithEvents Framevtos As System.Windows.Forms.GroupBox
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents MaskVto As System.Windows.Forms.MaskedTextBox
    Public WithEvents MaskCuotas As System.Windows.Forms.MaskedTextBox
    Public WithEvents MaskGracia As System.Windows.Forms.MaskedTextBox
    Public WithEvents MaskLapso As System.Windows.Forms.MaskedTextBox
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents TxTotal As System.Windows.Forms.TextBox
    Public WithEvents TxNeto As System.Windows.Forms.TextBox
    Public WithEvents Label34 As System.Windows.Forms.Label
    Public WithEvents TextNeto_5 As System.Windows.Forms.TextBox
    Public WithEvents Label35 As System.Windows.Forms.Label
    Public WithEvents Button2 As System.Windows.Forms.Button
    Public WithEvents Button8 As System.Windows.Forms.Button

    ''' <summary>
    ''' Returns True only for keys it handles itself; otherwise it returns False without calling the
    ''' base method, so the key reaches the control normally.
    ''' </summary>
    Protected Overloads Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Dim procesa_base As Boolean = False

        If keyData = Keys.Return Then
            ' The literal is the empty CUIT mask, so the supplier dialog opens only when no CUIT
            ' has been typed yet.
            If ActiveControl.Name = "MaskCuit" And MaskCuit.Text = "  -        - " Then
                procesa_base = True

                ' Setting and then clearing TopMost brings the main window forward before the
                ' modal dialog opens.
                Principal.TopMost = True
                Principal.TopMost = False

                ' The Tag carries an extra query condition to the supplier dialog, and this one
                ' adds no restriction.
                Proveedores.Tag = " and 1=1 "

                Proveedores._Tlb_Selecciona.Enabled = True
                Proveedores.ShowDialog()
                ' Focus follows the dialog result: still empty goes back to the CUIT, the all-zero
                ' CUIT goes to the supplier name, and any other CUIT goes to the voucher type.
                If MaskCuit.Text = "  -        - " Then
                    MaskCuit.Focus()
                ElseIf Trim(MaskCuit.Text) = "00-00000000-0" Then
                    TextProveedor.Focus()
                Else
                    CbTC.Focus()
                End If
            Else
                ' Buttons are excluded so that Enter still clicks them instead of tabbing away.
                If TypeOf ActiveControl Is Button = False Then
                    procesa_base = True
                    SendKeys.Send("{TAB}")
                End If
            End If

        ElseIf keyData = Keys.Back And ActiveControl.Name = "MaskNumero" Then
            If MaskNumero.Mask = "0000-00000000" Then
                Try
                    ' Mid is 1-based and SelectionStart is 0-based, so this reads the character
                    ' just before the caret. In "0001-00001234" with the caret at 3, it reads "0",
                    ' moves the caret to 2 and deletes index 2. With the caret right after the
                    ' dash, normal Backspace runs. At caret 0, Mid throws and the empty Catch
                    ' ignores it.
                    If Mid(MaskNumero.Text, MaskNumero.SelectionStart, 1) <> "-" Then
                        procesa_base = True
                        MaskNumero.SelectionStart = MaskNumero.SelectionStart - 1
                        SendKeys.Send("{DEL}")
                    End If
                Catch
                End Try
            End If
        ElseIf keyData = Keys.Escape Then
            procesa_base = True
            Me.Close()
        End If

        ProcessCmdKey = procesa_base

    End Function

    Private Sub Cancela_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Cancela.Click
        Me.Close()
    End Sub

    Private Sub CmStock_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles CmStock.Click
        StockCarga.Tag = "ComprasCarga"
        StockCarga.ShowDialog()
        ' A mismatch between the button's Tag and the net amount after the dialog flags the button
        ' LightCoral, and a match restores Registra's color.
        If CmStock.Tag <> TxNeto.Text Then
            CmStock.BackColor = Color.LightCoral
        Else
            CmStock.BackColor = Registra.BackColor
        End If
    End Sub

    Private Sub CbTC_Enter(sender As Object, e As EventArgs) Handles CbTC.Enter
        Dim cadena As String = ""
        Dim CTC As DAO.Database
        Dim RecTC As DAO.Recordset

        ' History is looked up only while the combo is empty, so a chosen type is never
        ' overwritten on re-entry.
        If CbTC.Text = "" Then

            CTC = ConectarBD(MiRuta)

            ' Quotes in the CUIT are doubled for the SQL literal. Rows are grouped by voucher type
            ' and ordered by descending use, so the first row is the most frequent.
            RecTC = CTC.OpenRecordset("Select codigo+'- '+nombre, count(tipo_compr) from vtipoco, " + MNube + "CCompras where codigo=tipo_compr and cuit='" + Replace(MaskCuit.Text, "'", "''") + "' group by codigo+'- '+nombre order by count(tipo_compr) desc", DAO.RecordsetTypeEnum.dbOpenSnapshot)

            If RecTC.RecordCount > 0 Then
                CbTC.Text = RecTC.Fields(0).Value
                While Not RecTC.EOF
                    ' With A used 3 times and B once, the tooltip lists " - A (3 veces)." and " -
                    ' B (1 vez)." separated by Chr(13), and the combo gets A.
                    cadena = cadena + " - " + RecTC.Fields(0).Value + " (" + RecTC.Fields(1).Value.ToString + IIf(RecTC.Fields(1).Value = 1, " vez).", " veces).")
                    RecTC.MoveNext()
                    If Not RecTC.EOF Then
                        cadena += Chr(13)
                    End If
                End While
                If cadena <> "" Then
                    MuestraTooltipUnico("El proveedor ha sido imputado anteriormente en:" + Chr(13) + cadena, CbTC, ToolTip1, 0)
                End If
            End If
            RecTC.Close()
            CTC.Close()
        End If
    End Sub

    Private Sub CbTC_Leave(sender As Object, e As EventArgs) Handles CbTC.Leave
        ToolTip1.Hide(CbTC)
    End Sub

End Class
