' Turns the rows of the grid on the ZVentasmasivas form into sale vouchers in bulk, on the day
' typed in Maskdia. Load fills the option captions and runs the day validation once, so FechaPago
' is set before Acepta can be used. Acepta_Click adds one header row per grid row, numbered after
' the highest number already stored for the same prefix and type. It then copies the detail lines,
' fills the period placeholders, and may request authorization or print. The field y is the loop
' cursor. Cancela_Click can push it past the end while the loop yields through DoEvents.
Imports DAO
Friend Class ZVentasmasivasemision
    ''' <summary>
    ''' Set only by Maskdia_Validating. It is written as the day of every voucher and shown in the
    ''' final message.
    ''' </summary>
    Dim FechaPago As Date
    ''' <summary>
    ''' Index of the grid row being emitted. It is shared with Cancela_Click, which ends the bulk
    ''' loop by moving it to the row count.
    ''' </summary>
    Dim y As Integer = 0
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' Si se oprime Enter y el foco está en un control Button (predeterminado o no),
        ' o en un cuadro de lista permitiendo selección múltiple, no genera KeyPress.
        Dim Res As Boolean = False

        ' Enter on any control except a button is turned into a Tab, and True stops the key from
        ' going further. On a button, False lets Enter press it.
        If keyData = Keys.Enter Then
            If Not (TypeOf Me.ActiveControl Is Button) Then
                ' Enter sólo ejecuta aquí las acciones de la / las líneas siguientes: 
                Res = True
                SendKeys.Send("{TAB}")
            End If
        End If
        Return Res
    End Function
    Public Sub Acepta_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Acepta.Click
        Dim Res As String = ""
        Dim Copiar As Integer
        Dim contregs As Integer
        Dim Rs0 As Recordset
        Dim Rs1 As Recordset
        Dim Qd As QueryDef
        Dim Numero As String
        Dim mibarra As Byte = 0
        ' Starts the progress bar at zero. The frame and Acepta are disabled while running, which
        ' is also how Cancela_Click knows an emission is in progress.
        Call Barra(mibarra)

        Frame3.Enabled = False
        Acepta.Enabled = False

        'Obtengo última numeración
        Dim DBConsul As Database = ConectarBD(MiRuta)

        Try
        With ZVentasmasivas
            contregs = 0
            ' Option1 emits only the current row: y starts there and Copiar is one past it, so the
            ' loop runs once and leaves through Exit Do. Otherwise every row from 0 to Rows.Count
            ' - 1 is emitted.
            If Option1.Checked Then
                Me.y = .DGV.CurrentCell.RowIndex
                Copiar = Me.y + 1
            Else
                Me.y = 0
                Copiar = ZVentasmasivas.DGV.Rows.Count
            End If
            Rs1 = DBConsul.OpenRecordset("Select * from " & MNube & "VVentas", RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges)
            Do While y < Copiar
                ' Moving the current cell makes CurrentRow point at row y, and every read below
                ' goes through CurrentRow.
                ZVentasmasivas.DGV.CurrentCell = ZVentasmasivas.DGV(1, y)
                contregs = contregs + 1
                ' Percentage of rows done. For example, the 3rd of 8 rows gives 37.5, and CInt
                ' rounds it to 38.
                mibarra = CInt((contregs * 100) / Copiar)
                Call Barra(mibarra)
                Me.Text = "Emitiendo " + ZVentasmasivas.DGV("DGVProveedor", ZVentasmasivas.DGV.CurrentRow.Index).Value + "..."
                ' The header is filled but not saved until Update, so the numbering query below
                ' does not see this new row.
                Rs1.AddNew()
                Rs1.Fields("subdiario").Value = Controli
                Rs1.Fields("dia").Value = Me.FechaPago
                Rs1.Fields("cuit").Value = ZVentasmasivas.DGV("DGVCuit", ZVentasmasivas.DGV.CurrentRow.Index).Value
                Rs1.Fields("proveedor").Value = ZVentasmasivas.DGV("DGVProveedor", ZVentasmasivas.DGV.CurrentRow.Index).Value
                Rs1.Fields("tipo_compr").Value = ZVentasmasivas.DGV("DGVTipoCompr", ZVentasmasivas.DGV.CurrentRow.Index).Value
                ' Takes the highest numeric value of the last 8 characters among stored numbers
                ' whose first 4 characters equal the row's prefix, for the same voucher type.
                Qd = DBConsul.CreateQueryDef("", "Select max(val(right(numero,8))) from " & MNube & "VVentas where left(numero,4)=[pPrefijo] and tipo_compr=[pTipo]")
                Qd.Parameters("pPrefijo").Value = ZVentasmasivas.DGV("DGVNumero", ZVentasmasivas.DGV.CurrentRow.Index).Value
                Qd.Parameters("pTipo").Value = ZVentasmasivas.DGV("DGVTipoCompr", ZVentasmasivas.DGV.CurrentRow.Index).Value
                Rs0 = Qd.OpenRecordset(RecordsetTypeEnum.dbOpenForwardOnly)
                Qd.Close()
                ' Builds prefix-number padded to 8 digits. If the maximum is 41 and the prefix is
                ' "0003", the value 42 is right-aligned in 8 spaces and the spaces become zeros,
                ' giving "0003-00000042".
                Numero = ZVentasmasivas.DGV("DGVNumero", ZVentasmasivas.DGV.CurrentRow.Index).Value + "-" + Replace(Microsoft.VisualBasic.Right("        " & Nulo(Rs0.Fields(0).Value, 0) + 1, 8), " ", "0")
                Rs1.Fields("numero").Value = Numero
                Rs1.Fields("imputacion").Value = ZVentasmasivas.DGV("DGVImputacion", ZVentasmasivas.DGV.CurrentRow.Index).Value
                Rs1.Fields("sucursal").Value = ZVentasmasivas.DGV("DGVSucursal", ZVentasmasivas.DGV.CurrentRow.Index).Value
                Rs1.Fields("vende").Value = ZVentasmasivas.DGV("DGVVende", ZVentasmasivas.DGV.CurrentRow.Index).Value
                Rs1.Fields("neto").Value = ZVentasmasivas.DGV("DGVNeto", ZVentasmasivas.DGV.CurrentRow.Index).Value
                Rs1.Fields("iva_ri").Value = ZVentasmasivas.DGV("DGVIvaRI", ZVentasmasivas.DGV.CurrentRow.Index).Value
                Rs1.Fields("iva_perc").Value = ZVentasmasivas.DGV("DGVIvaPerc", ZVentasmasivas.DGV.CurrentRow.Index).Value
                Rs1.Fields("ib_perc").Value = ZVentasmasivas.DGV("DGVIBPerc", ZVentasmasivas.DGV.CurrentRow.Index).Value
                Rs1.Fields("GCIA_PERC").Value = ZVentasmasivas.DGV("DGVGcPerc", ZVentasmasivas.DGV.CurrentRow.Index).Value
                Rs1.Fields("otros_perc").Value = ZVentasmasivas.DGV("DGVOtrosPerc", ZVentasmasivas.DGV.CurrentRow.Index).Value
                Rs1.Fields("bruto").Value = ZVentasmasivas.DGV("DGVBruto", ZVentasmasivas.DGV.CurrentRow.Index).Value
                Rs1.Fields("cuotas").Value = ZVentasmasivas.DGV("DGVCuotas", ZVentasmasivas.DGV.CurrentRow.Index).Value
                Rs1.Fields("gracia").Value = ZVentasmasivas.DGV("DGVGracia", ZVentasmasivas.DGV.CurrentRow.Index).Value
                Rs1.Fields("lapso").Value = ZVentasmasivas.DGV("DGVLapso", ZVentasmasivas.DGV.CurrentRow.Index).Value
                Rs1.Fields("moneda").Value = ZVentasmasivas.DGV("DGVMoneda", ZVentasmasivas.DGV.CurrentRow.Index).Value
                Rs1.Update(UpdateTypeEnum.dbUpdateRegular, False)
                ' Copies the prepared detail lines for this cuit, type and cycle from VMasivaDet
                ' into VDetall, in their stored order and under the new number.
                Qd = DBConsul.CreateQueryDef("", "Insert into " & MNube & "VDetall Select [pNumero] as numero, orden, tipo_compr, cantidad, codigo, detalle, unitario, importe, iva, depósito from " & MNube & "VMasivaDet where cuit=[pCuit] and tipo_compr=[pTipo] and ciclo=[pCiclo] order by orden")
                Qd.Parameters("pNumero").Value = Numero
                Qd.Parameters("pCuit").Value = ZVentasmasivas.DGV("DGVCuit", ZVentasmasivas.DGV.CurrentRow.Index).Value
                Qd.Parameters("pTipo").Value = ZVentasmasivas.DGV("DGVTipoCompr", ZVentasmasivas.DGV.CurrentRow.Index).Value
                Qd.Parameters("pCiclo").Value = ZVentasmasivas.DGV("DGVCiclo", ZVentasmasivas.DGV.CurrentRow.Index).Value
                Qd.Execute()
                Qd.Close()
                ' When extra text is typed, one more line is added with orden 100 and code
                ' 9999999999. Its number is recomputed from Rs0, which is why Rs0 stays open until
                ' after this block.
                If TextProveedor.Text <> "" Then
                    Qd = DBConsul.CreateQueryDef("", "Insert into " & MNube & "VDetall (numero, orden, tipo_compr, codigo, detalle) values ([pNumero], 100, [pTipo], '9999999999', [pDetalle])")
                    Qd.Parameters("pNumero").Value = ZVentasmasivas.DGV("DGVNumero", ZVentasmasivas.DGV.CurrentRow.Index).Value + "-" + Replace(Microsoft.VisualBasic.Right("        " & Nulo(Rs0.Fields(0).Value, 0) + 1, 8), " ", "0")
                    Qd.Parameters("pTipo").Value = ZVentasmasivas.DGV("DGVTipoCompr", ZVentasmasivas.DGV.CurrentRow.Index).Value
                    Qd.Parameters("pDetalle").Value = TextProveedor.Text
                    Qd.Execute()
                    Qd.Close()
                End If
                Rs0.Close()
                Qd = DBConsul.CreateQueryDef("", "Select detalle from " & MNube & "VDetall where tipo_compr=[pTipo] and numero=[pNumero]")
                Qd.Parameters("pTipo").Value = ZVentasmasivas.DGV("DGVTipoCompr", ZVentasmasivas.DGV.CurrentRow.Index).Value
                Qd.Parameters("pNumero").Value = Numero
                Rs0 = Qd.OpenRecordset(RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges)
                ' Replaces the -PERACT- and -PERANT- placeholders in every detail line of the new
                ' voucher. With Controlm 5 and Controla 25 they become "5/25" and "4/25". With
                ' Controlm 1 the previous period wraps to "12/24".
                Do While Not Rs0.EOF
                    Rs0.Edit()
                    If Controlm = 1 Then
                        Rs0.Fields("Detalle").Value = Replace(Replace(Rs0.Fields("Detalle").Value.ToString, "-PERACT-", Controlm & "/" & CInt(Controla)), "-PERANT-", "12/" & Controla - 1)
                    Else
                        Rs0.Fields("Detalle").Value = Replace(Replace(Rs0.Fields("Detalle").Value.ToString, "-PERACT-", Controlm & "/" & CInt(Controla)), "-PERANT-", Controlm - 1 & "/" & CInt(Controla))
                    End If
                    Rs0.Update(UpdateTypeEnum.dbUpdateRegular, False)
                    Rs0.MoveNext()
                Loop
                Rs0.Close()
                Qd.Close()
                ' When authorization is selected, each voucher's result is collected in Res, one
                ' per line, for the message at the end.
                If RadioButton1.Checked Then Res = Res + ProcesarCAE(Numero, ZVentasmasivas.DGV("DGVTipoCompr", ZVentasmasivas.DGV.CurrentRow.Index).Value, "") + Chr(13)
                ' Printing needs Factura greater than zero. The voucher's date, type, number and
                ' cuit are passed through the labels of ZImprimeFact before calling Imprime, with
                ' 1 for Option3 and -2 for RadioButton3.
                If (Option3.Checked Or RadioButton3.Checked) And Factura > 0 Then
                    ZImprimeFact.LbDatos_0.Text = CStr(Me.FechaPago)
                    ZImprimeFact.LbDatos_1.Text = ZVentasmasivas.DGV("DGVTipoCompr", ZVentasmasivas.DGV.CurrentRow.Index).Value
                    ZImprimeFact.LbDatos_2.Text = Numero
                    ZImprimeFact.LbDatos_3.Text = ZVentasmasivas.DGV("DGVCuit", ZVentasmasivas.DGV.CurrentRow.Index).Value
                    ZImprimeFact.LbDatos_4.Text = CStr(True)
                    If Option3.Checked Then ZImprimeFact.Imprime(1)
                    If RadioButton3.Checked Then ZImprimeFact.Imprime(-2)
                End If
                If Option1.Checked Then
                    Exit Do
                Else
                    ' Lets the window repaint and handle a Cancela click between rows. That click
                    ' can set y to the row count and stop the loop.
                    Application.DoEvents()
                    Application.DoEvents()
                    y += 1
                End If
            Loop
            Rs1.Close()
        End With
        Catch
            ' On any error the database is closed and the controls are enabled again, so the user
            ' can retry. The exception is then rethrown.
            DBConsul.Close()
            Frame3.Enabled = True
            Acepta.Enabled = True
            Throw
        End Try
        DBConsul.Close()


        ' Refreshes the charts of Obs only when that form is showing.
        If Obs.Visible Then Obs.ArmaGráficos()

        mibarra = 100
        Call Barra(mibarra)
        If RadioButton1.Checked Then
            ' A non-empty Tag on ZVentasmasivas means an automated run. The results are appended
            ' to MsgAutomatismo instead of being shown in a box.
            If ZVentasmasivas.Tag <> "" Then
                MsgAutomatismo += Res
            Else
                MsgBox(Res, MsgBoxStyle.Information, "Resultado de la solicitud de autorización...")
            End If
        Else
            MsgBox("Se han procesado " & contregs & " comprobante/s el día " & Me.FechaPago & ".", MsgBoxStyle.Information)
        End If
        Close()
    End Sub
    Private Sub Cancela_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Cancela.Click
        'Ejecuta el código correspondiente al botón Salir y sale de esta ventana
        If Me.Acepta.Enabled Then
            Close()
        Else
            If MsgBox("¿Desea cancelar ahora la emisión masiva de comprobantes?", vbYesNo + vbQuestion) = vbYes Then
                y = ZVentasmasivas.DGV.Rows.Count
            End If
        End If
    End Sub
    Private Sub ZVentasmasivasemision_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        SaleForm(Me, False)
    End Sub
    Private Sub ZVentasmasivasemision_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F4 Then Process.Start("Calc.exe") : Exit Sub 'Lanza la calculadora ante F4
        If e.KeyCode = Keys.F1 Then Help.ShowHelp(Me.ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3510")

    End Sub
    Sub ZVentasmasivasemision_Load(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Me.Icon = IconoDe(My.Resources.RunGreen)

        Me.Owner = Principal ' Me gusta hacer Hija de...Principal

        AjustaFondo(Me, LetraGrande, True)

        ' Shows the status bar's first item without its first 8 characters as the caption for
        ' emitting all rows. Option1 shows the provider of the current row.
        Option2.Text = Microsoft.VisualBasic.Right(ZVentasmasivas.StB.Items(0).Text, Len(ZVentasmasivas.StB.Items(0).Text) - 8)
        Option1.Text = ZVentasmasivas.DGV("DGVProveedor", ZVentasmasivas.DGV.CurrentRow.Index).Value
        Label1.Text += Controlt + "."
        ' Defaults the day to today's day of the month. It is validated right away so FechaPago
        ' and the weekday label are ready before any click.
        Maskdia.Text = Today.Day
        Maskdia_Validating(Me.Maskdia, New System.ComponentModel.CancelEventArgs(False))
        Lblcontroli.Text = "/" + Controlt
    End Sub

    Private Sub ZVentasmasivasemision_LocationChanged(sender As Object, e As System.EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 1)
    End Sub
    Private Sub Maskdia_Enter(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Maskdia.Enter
        Resaltar(Maskdia)
    End Sub
    Private Sub Maskdia_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Maskdia.Validating
        ' The typed day plus "/" and Controlt forms the full date. ControlFecha decides whether
        ' the text is rejected, and the focus stays in Maskdia while it is.
        e.Cancel = ControlFecha(Maskdia, ToolTip1, Maskdia.Text + "/" + Controlt)
        If Not e.Cancel Then
            ' Only a date that passed the check is stored. The weekday name is shown with its
            ' first letter in capitals.
            Me.FechaPago = CDate(Maskdia.Text + "/" + Controlt)
            Labelnombredia.Text = StrConv(WeekdayName(Weekday(Me.FechaPago)), vbProperCase)
        End If
    End Sub
    Private Sub TextProveedor_KeyPress(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextProveedor.KeyPress
        PrimeraMayúscula(Sender, e)
    End Sub
End Class
