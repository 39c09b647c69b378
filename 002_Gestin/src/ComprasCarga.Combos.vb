' Event handlers for the purchase entry form's combos and buttons. Choosing a voucher type looks
' up stored CAI data for the supplier, then sets which amount fields and detail buttons are
' enabled, the number mask and the CAI and customs sections. The account and branch combos query
' past purchases on entry and show the most used codes in ToolTip1, which the shared Leave handler
' hides. Other handlers flag out-of-range or empty values by background colour, fill the exchange
' rate and hand totals to the financial tasks dialog.
Option Strict Off
Option Explicit On
Imports Dotnetrix.Controls
Partial Friend Class ComprasCarga
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared by the account and branch tooltips; CbImp_Leave hides both whenever any of the five
    ''' handled controls loses focus.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Private AutoCompleteDetalle As New AutoCompleteStringCollection

    Private Sub CbTC_SelectedIndexChanged(Sender As System.Object, e As System.EventArgs) Handles CbTC.SelectedIndexChanged
        Dim Rc As DAO.Recordset
        Dim md As DAO.Database

        ' The CAI fields are cleared first, so a type without a stored CAI row leaves them blank.
        MaskCAI.Text = "              "
        MaskVtoCAI.Text = "  /  /    "
        ' The lookup runs only for a real CUIT, neither the all-zero value nor the empty mask.
        If MaskCuit.Text <> "00-00000000-0" And MaskCuit.Text <> "  -        - " Then
            md = Declaraciones.ConectarBD(MiRuta) 'Conecto con la base de datos compartida
            Rc = md.OpenRecordset("Select * from cai where cuit='" & Replace(MaskCuit.Text, "'", "''") & "' and tipo_compr='" & Replace(Microsoft.VisualBasic.Left(CbTC.Text, 3), "'", "''") & "'")
            If Not Rc.EOF Then
                ' The point of sale is filled only when the number is still blank. It is
                ' right-aligned to four characters, so a stored 12 becomes "  12".
                If MaskNumero.Text = "    -        " Then MaskNumero.Text = Microsoft.VisualBasic.Right(CStr("    " + Rc.Fields.Item("pv").Value), 4) + "-        "
                ' Left-padding and keeping the last 14 characters right-aligns the CAI in its
                ' 14-position mask.
                MaskCAI.Text = Microsoft.VisualBasic.Right(CStr("              " + Rc.Fields.Item("cai").Value), 14)
                ' A null expiry falls back to the empty date mask.
                MaskVtoCAI.Text = IIf(IsDBNull(Rc.Fields.Item("vto").Value), "  /  /    ", Rc.Fields.Item("vto").Value)
            Else
                If Mid(MaskNumero.Text, 6, 8) = "" Then MaskNumero.Text = "    -        "
            End If
            Rc.Close()
            md.Close()
        End If

        Dim Numero As String = MaskNumero.Text ' Mono's Mask setter below drops the number, which .NET keeps
        ' Every amount field and detail button is disabled here, and each branch below enables
        ' only what its voucher types use. Fields set to zero stay disabled.
        TextNeto_0.Enabled = False
        TextNeto_1.Enabled = False
        TextNeto_2.Enabled = False
        TextNeto_3.Enabled = False
        TextNeto_4.Enabled = False
        TextNeto_5.Enabled = False
        CmDetalleIIBB.Enabled = False
        CmDetalleNeto.Enabled = False

        ' The first three characters of the combo text are the type code, matched as a substring
        ' of the quoted list.
        If InStr("'001','002','003','004','017','039','060','063','081','095','112','115','201','202','203''066''051','052','053','054','057','058','059','118','119','120''075','076','077''195','196','197'", Microsoft.VisualBasic.Left(CbTC.Text, 3)) > 0 Then
            ' With CatIva = 1 the net columns are entered directly when DetalleCompras is 0, or
            ' through the detail button otherwise; TextNeto_2 is always enabled. With any other
            ' CatIva only TextNeto_0 is enabled.
            If CatIva = 1 Then  'Discriminar
                If DetalleCompras = 0 Then
                    TextNeto_0.Enabled = True
                    TextNeto_1.Enabled = True
                Else
                    CmDetalleNeto.Enabled = True
                End If
                TextNeto_2.Enabled = True
            Else
                TextNeto_0.Enabled = True
            End If
            TextNeto_4.Enabled = True
            TextNeto_5.Enabled = True
            ' TextNeto_3 is typed directly when DetalleCompras is 0; otherwise it comes from the
            ' IIBB detail button.
            If DetalleCompras = 0 Then
                TextNeto_3.Enabled = True
            Else
                CmDetalleIIBB.Enabled = True
            End If
            ' Numeric types use a digits-only mask with zero prompts.
            MaskNumero.Mask = "0000-00000000"
            MaskNumero.PromptChar = "0"
        ElseIf InStr("'011','012','013','015','041','111','114','117','211','212','213'", Microsoft.VisualBasic.Left(CbTC.Text, 3)) > 0 Then 'Facturas C o afines
            TextNeto_0.Enabled = True
            TextNeto_1.Text = Format(0, "Fixed")
            TextNeto_2.Text = Format(0, "Fixed")
            If DetalleCompras = 0 Then
                TextNeto_3.Enabled = True
            Else
                CmDetalleIIBB.Enabled = True
            End If
            TextNeto_4.Enabled = True
            TextNeto_5.Enabled = True
            MaskNumero.Mask = "0000-00000000"
            MaskNumero.PromptChar = "0"

        ElseIf Microsoft.VisualBasic.Left(CbTC.Text, 3) = "099" Then
            TextNeto_0.Enabled = True
            TextNeto_1.Text = Format(0, "Fixed")
            TextNeto_2.Text = Format(0, "Fixed")
            TextNeto_3.Text = Format(0, "Fixed")
            TextNeto_4.Text = Format(0, "Fixed")
            TextNeto_5.Text = Format(0, "Fixed")
            ' Type 099 alone gets a mask that accepts any character, with blank prompts.
            MaskNumero.Mask = "&&&&-&&&&&&&&"
            MaskNumero.PromptChar = " "
        Else
            TextNeto_0.Enabled = True
            TextNeto_1.Text = Format(0, "Fixed")
            TextNeto_2.Text = Format(0, "Fixed")
            TextNeto_3.Text = Format(0, "Fixed")
            TextNeto_4.Text = Format(0, "Fixed")
            TextNeto_5.Text = Format(0, "Fixed")
            MaskNumero.Mask = "0000-00000000"
            MaskNumero.PromptChar = "0"
        End If
        ' Put back after the mask and prompt change, so a number typed or filled by the CAI lookup
        ' survives the switch.
        MaskNumero.Text = Numero
        CambiaSigno()
        ' CAI entry is toggled only when RG1361 is 1: off for the listed types, on for all others.
        If RG1361 = 1 Then 'Si está activada la RG 1361
            If InStr("'066''081','082','083','110','111','112','113','114','115','116','117','118','119','120''095''099'", Microsoft.VisualBasic.Left(CbTC.Text, 3)) > 0 Then
                PoneCAI(False)
            Else
                PoneCAI(True)
            End If
        End If
        ' The customs section is enabled only for type 066.
        ActivarAduana(InStr("'066'", Microsoft.VisualBasic.Left(CbTC.Text, 3)) > 0)
        CbTC.BackColor = System.Drawing.SystemColors.Window

    End Sub
    ''' <summary>
    ''' Shared by two combos through late binding on Sender, which Option Strict Off allows; an
    ''' empty selection is painted light coral.
    ''' </summary>
    Private Sub CbAduana_SelectedIndexChanged(Sender As System.Object, e As System.EventArgs) Handles CbDestinacion.SelectedIndexChanged, CbAduana.SelectedIndexChanged
        'Cuando se cambia el valor de un COMBO
        If Sender.SelectedItem = Nothing Then
            Sender.BackColor = System.Drawing.Color.LightCoral
        Else
            Sender.BackColor = System.Drawing.SystemColors.Window
        End If
    End Sub
    Private Sub CbImp_SelectedIndexChanged(Sender As System.Object, e As System.EventArgs) Handles CbImp.SelectedIndexChanged
        CbImp.BackColor = System.Drawing.SystemColors.Window 'Blanco
        ' The match ignores case. The stock button is enabled only when the account text contains
        ' one of these five fragments.
        If InStr(1, CbImp.Text, "mercad", vbTextCompare) = 0 And InStr(1, CbImp.Text, "merc.", vbTextCompare) = 0 And InStr(1, CbImp.Text, "nes de cambio", vbTextCompare) = 0 And InStr(1, CbImp.Text, "B. de cambio", vbTextCompare) = 0 And InStr(1, CbImp.Text, "b.de cambio", vbTextCompare) = 0 Then
            CmStock.Enabled = False
        Else
            CmStock.Enabled = True
        End If
        ' Runs after every account change, as the voucher-type handler also does.
        CambiaSigno()
    End Sub

    Private Sub CbImp_Enter(Sender As System.Object, e As System.EventArgs) Handles CbImp.Enter
        Dim Rc As DAO.Recordset
        Dim md As DAO.Database
        Dim Mensaje As String

        ' The history query runs only when no account has been chosen yet.
        If CbImp.Text = "" Then
            Mensaje = ""
            md = Declaraciones.ConectarBD(MiRuta) 'Conecto con la base de datos compartida
            ' With the all-zero CUIT the query also matches the first 10 characters of the
            ' provider name, narrowing the rows to that supplier.
            If MaskCuit.Text = "00-00000000-0" Then
                ' Column 0 is code, name, padding and memo; column 1 is the usage count; column 2
                ' is code and name. Rows are sorted by count, most used first.
                Rc = md.OpenRecordset("Select codigo+'- '+nombre+'                                                                                                    '+iif(isnull(CCuenta.memo),'',CCuenta.memo), count(imputacion), codigo+'- '+nombre from CCuenta, " + MNube + "CCompras where usa=1 and codigo=imputacion and cuit='" & Replace(MaskCuit.Text, "'", "''") & "' and left(proveedor,10)='" & Replace(Microsoft.VisualBasic.Left(TextProveedor.Text, 10), "'", "''") & "' group by codigo+'- '+nombre+'                                                                                                    '+iif(isnull(CCuenta.memo),'',CCuenta.memo), codigo+'- '+nombre order by count(imputacion) desc", DAO.RecordsetTypeEnum.dbOpenSnapshot) 'Averiguo proveedor
            Else
                Rc = md.OpenRecordset("Select codigo+'- '+nombre+'                                                                                                    '+iif(isnull(CCuenta.memo),'',CCuenta.memo), count(imputacion), codigo+'- '+nombre from CCuenta, " + MNube + "CCompras where usa=1 and codigo=imputacion and cuit='" & Replace(MaskCuit.Text, "'", "''") & "' group by codigo+'- '+nombre+'                                                                                                    '+iif(isnull(CCuenta.memo),'',CCuenta.memo), codigo+'- '+nombre order by count(imputacion) desc", DAO.RecordsetTypeEnum.dbOpenSnapshot) 'Averiguo proveedor
            End If
            ' Moving to the end and back makes RecordCount hold the full row count of the DAO
            ' snapshot before it is tested.
            If Not Rc.EOF Then Rc.MoveLast() : Rc.MoveFirst()
            ' One row gives a one-line tooltip; several rows are joined with vbCr. A count of 1
            ' reads "vez", any other count "veces".
            If Rc.RecordCount = 1 Then
                If CbImp.Text <> Rc.Fields.Item(0).Value Then MuestraTooltipUnico("El proveedor ha sido imputado anteriormente en:" + vbCr + Rc.Fields.Item(2).Value + " (" + Rc.Fields.Item(1).Value.ToString() + IIf(Rc.Fields.Item(1).Value = 1, " vez).", " veces)."), CbImp, ToolTip1, 0)
            Else
                While Not Rc.EOF
                    Mensaje = Mensaje + " - " + Rc.Fields.Item(2).Value + " (" + Rc.Fields.Item(1).Value.ToString() + IIf(Rc.Fields.Item(1).Value = 1, " vez).", " veces).")
                    Rc.MoveNext()
                    If Not Rc.EOF Then Mensaje = Mensaje + vbCr
                End While
                If Mensaje <> "" Then MuestraTooltipUnico("El proveedor ha sido imputado anteriormente en:" + vbCr + Mensaje, CbImp, ToolTip1, 0)
            End If
            Rc.Close()
            md.Close()
        End If
    End Sub
    Private Sub CbImp_Leave(sender As Object, e As System.EventArgs) Handles MaskCuit.Leave, MaskNumero.Leave, CbImp.Leave, CbSuc.Leave, ComboMoneda.Leave
        'Oculto el cartel
        ToolTip1.Hide(CbImp)
        ToolTip1.Hide(CbSuc)
    End Sub
    Private Sub ComboMes_SelectedIndexChanged(Sender As System.Object, e As System.EventArgs) Handles ComboMes.SelectedIndexChanged
        If Trim(MaskFecha.Text) <> "/  /" Then
            ' "1/" plus the first seven characters of the month text gives the period's first day.
            ' Adding a month and subtracting a day gives its last day. A date after that is light
            ' coral, a date before the first day is gold.
            If CDate(MaskFecha.Text) > (DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, CDate("1/" & Microsoft.VisualBasic.Left(ComboMes.Text, 7))))) Then
                ComboMes.BackColor = System.Drawing.Color.LightCoral
            ElseIf CDate(MaskFecha.Text) < CDate("01/" & Microsoft.VisualBasic.Left(ComboMes.Text, 7)) Then
                ComboMes.BackColor = System.Drawing.Color.Gold
            Else
                ComboMes.BackColor = System.Drawing.SystemColors.Window 'Blanco
            End If
        End If
    End Sub
    Private Sub CbSuc_SelectedIndexChanged(Sender As System.Object, e As System.EventArgs) Handles CbSuc.SelectedIndexChanged
        CbSuc.BackColor = System.Drawing.SystemColors.Window 'Blanco 
    End Sub
    Private Sub CbSuc_Enter(Sender As System.Object, e As System.EventArgs) Handles CbSuc.Enter
        'Averiguo sucursal
        Dim Rc As DAO.Recordset
        Dim md As DAO.Database
        Dim Mensaje As String

        If CbSuc.Text = "" Then
            Mensaje = ""
            md = Declaraciones.ConectarBD(MiRuta) 'Conecto con la base de datos compartida
            ' Same ranking as the account query, but by branch code, and with no name filter for
            ' the zero CUIT.
            Rc = md.OpenRecordset("Select codigo+'- '+nombre+'                                                                                                    '+iif(isnull(fsucurs.memo),'',fsucurs.memo), count(sucursal), codigo+'- '+nombre from FSucurs, " + MNube + "CCompras where usa=1 and codigo=sucursal and cuit='" & Replace(MaskCuit.Text, "'", "''") & "' group by codigo+'- '+nombre+'                                                                                                    '+iif(isnull(fsucurs.memo),'',fsucurs.memo), codigo+'- '+nombre order by count(sucursal) desc", DAO.RecordsetTypeEnum.dbOpenSnapshot)
            ' Without MoveLast, RecordCount on a DAO snapshot is nonzero whenever rows exist,
            ' which is all this test needs.
            If Rc.RecordCount > 0 Then
                ' The most used branch (first row) is filled in before the tooltip lists all of
                ' them.
                CbSuc.Text = Rc.Fields.Item(0).Value
                While Not Rc.EOF
                    Mensaje = Mensaje + " - " + Rc.Fields.Item(2).Value + " (" + Rc.Fields.Item(1).Value.ToString() + IIf(Rc.Fields.Item(1).Value = 1, " vez).", " veces).")
                    Rc.MoveNext()
                    If Not Rc.EOF Then Mensaje = Mensaje + vbCr
                End While
                If Mensaje <> "" Then MuestraTooltipUnico("El proveedor ha sido imputado anteriormente en:" + vbCr + Mensaje, CbSuc, ToolTip1, 0)
            End If
            Rc.Close()
            md.Close()
        End If
    End Sub
    Private Sub ComboMoneda_SelectedIndexChanged(Sender As System.Object, e As System.EventArgs) Handles ComboMoneda.SelectedIndexChanged
        ' The rate is the last 20 characters of the currency text, trimmed, and is copied only
        ' while the form can take focus. The enabled state below is set in every case.
        If (Me.CanFocus) Then TxCambio.Text = Trim(Microsoft.VisualBasic.Right(ComboMoneda.Text, 20))
        ' A currency whose text starts with "0" locks the rate field.
        If (Microsoft.VisualBasic.Left(ComboMoneda.Text, 1) = "0") Then TxCambio.Enabled = False Else TxCambio.Enabled = True
    End Sub

    Private Sub Command1_Click(Sender As System.Object, e As System.EventArgs) Handles Command1.Click
        ' Copies this form's installment data into the financial tasks form and opens it modally.
        With TareasFinancieras
            .Option2.Checked = True
            .MaskCuotas.Text = MaskCuotas.Text
            .MaskGracia.Text = MaskGracia.Text
            .MaskLapso.Text = MaskLapso.Text
            .Text11_0.Text = TxTotal.Text
            ' The installment amount is the total divided by the number of installments, so 1200
            ' over 12 gives 100.00. Text13 gets the same quotient without formatting.
            .Text8.Text = Format(CDbl(TxTotal.Text) / CDbl(MaskCuotas.Text), "Fixed")
            .Label25.Text = "Compras"
            .Text14.Text = TxTotal.Text
            .Text13.Text = CStr(CDbl(TxTotal.Text) / CDbl(MaskCuotas.Text))
            .Text12.Text = MaskCuotas.Text
            .ShowDialog()
        End With
    End Sub
    Private Sub Command2_Click(Sender As System.Object, e As System.EventArgs) Handles Command2.Click
        SSTab1.SelectedIndex = 1
    End Sub
    Private Sub Command3_Click(Sender As System.Object, e As System.EventArgs) Handles Command3.Click
        SSTab1.SelectedIndex = 0
    End Sub

    Private Sub ComprasCarga_KeyDown(Sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' F4 starts the system calculator; F1 opens help topic 2990 in HelpG.chm.
        If e.KeyCode = System.Windows.Forms.Keys.F4 Then
            System.Diagnostics.Process.Start("Calc.exe")
        ElseIf e.KeyCode = System.Windows.Forms.Keys.F1 Then
            Help.ShowHelp(Me.ParentForm, "HelpG.chm", HelpNavigator.TopicId, "2990")
        End If

    End Sub

End Class
