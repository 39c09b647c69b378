' Sends payroll changes by mail from a form with three tabs: hiring an employee, ending an
' employment, and the novelties of a pay period. The export click reads the selected tab, builds a
' readable text body from the form controls, mails it through Gestión.MandaMail, and records hires
' and exits in SLegajos. For novelties it reads SNovedades rows that overlap the chosen period,
' totals them per legajo and code in a temporary table, and adds a fixed-width block to the mail.
' The grid handlers limit the context menu to grids, share cell painting through PintaDGV, and
' switch which DGVN columns can be edited for the current row.
Partial Friend Class SueldosNovedades
    Inherits Form

    Private Sub CommandExporta_Click(Sender As Object, e As EventArgs) Handles CommandExporta_0.Click
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' A TipoMail of 2 is passed to MandaMail as 1; any other value is passed unchanged.
        Dim TipoMail As Byte = IIf(Gestión.TipoMail = 2, 1, Gestión.TipoMail)
        Dim MNo As String
        Dim L0, L1, sLT As Double
        Dim LT As String
        Dim Bd As DAO.Database
        'BASE DE DATOS
        Bd = ConectarBD(MiRuta)
        ' The Finally block closes Bd on every branch, including when a mail, query or insert
        ' throws.
        Try
        If SSTab1.SelectedIndex = 0 Then
            ' A control with a LightCoral background counts as incomplete, and any one of them
            ' stops both the mail and the database write.
            If TextNombre.BackColor = Color.LightCoral Or MaskCuit.BackColor = Color.LightCoral Or MaskFecha.BackColor = Color.LightCoral Or TxDomicilio.BackColor = Color.LightCoral Or TextOS.BackColor = Color.LightCoral Or TxLT.BackColor = Color.LightCoral Or TxCategoria.BackColor = Color.LightCoral Or TxSueldo.BackColor = Color.LightCoral Then
                MuestraTooltip("Faltan completar datos para efectuar este envío.", Sender, 1)
            Else
                ' Every line ends with vbLf then vbCr. The health plan line shows the first
                ' option's text alone, the second option's text followed by TextOS, or otherwise
                ' the third option's text.
                Novedad = "Nombre: " & TextNombre.Text & vbLf & vbCr & "CUIL/DNI: " & MaskCuit.Text & vbLf & vbCr & "Fecha de inicio: " & MaskFecha.Text & vbLf & vbCr & "Fecha de nacimiento: " & MaskNacimiento.Text & vbLf & vbCr & "Domicilio: " & TxDomicilio.Text & vbLf & vbCr & "Obra Social: " & IIf(_Option1_0.Checked = True, _Option1_0.Text, IIf(_Option1_1.Checked = True, _Option1_1.Text + " " + TextOS.Text, _Option1_2.Text)) & vbLf & vbCr & Combo1.Text & ", " & Combo4.Text & vbLf & vbCr & "Lugar de trabajo: " & IIf(_Option2_0.Checked = True, _Option2_0.Text, TxLT.Text) & vbLf & vbCr & "Categoría (puesto): " & TxCategoria.Text & vbLf & vbCr & "Sueldo pactado: " & TxSueldo.Text & vbLf & vbCr & "Observaciones: "
                Gestión.MandaMail(TipoMail, True, Usuario & " - ALTA de empleado", MailS, Usuario & " - ALTA de empleado:" & vbCrLf & Novedad & vbCrLf, Nothing, False)
                ' The mail is sent before this insert, so a failing insert still leaves the mail
                ' sent. The legajo is stored as four spaces, and the novelties tab refuses to send
                ' while any novelty name begins with four spaces. Single quotes are doubled only
                ' in the name, address and workplace.
                Bd.Execute("Insert into " & MNube & "SLegajos (legajo, nombre, cuil, ingreso, domicilio, sucursal) values ('    ', '" & Replace(TextNombre.Text, "'", "''") & "', '" & MaskCuit.Text & "', '" & MaskFecha.Text & "', '" & Replace(TxDomicilio.Text, "'", "''") & "', '" & Replace(IIf(_Option2_0.Checked = True, _Option2_0.Text, TxLT.Text), "'", "''") & "')")
                TextNombre.Focus()
            End If
        ElseIf SSTab1.SelectedIndex = 1 Then
            If Combo3.BackColor = Color.LightCoral Or MaskBaja.BackColor = Color.LightCoral Then
                MuestraTooltip("Faltan completar datos para efectuar este envío.", Sender, 1)
            Else
                ' Notice text: "No corresponde" when MaskPreaviso is disabled, "No efectuado" when
                ' it is enabled but still shows the empty mask, and otherwise "Efectuado el"
                ' followed by the date.
                Novedad = "Nombre: " & Combo3.Text & vbLf & vbCr & "Fecha de baja: " & MaskBaja.Text & vbLf & vbCr & "Motivo de la baja: " & Combo2.Text & vbLf & vbCr & "Preaviso: " & IIf(MaskPreaviso.Enabled = True, IIf(MaskPreaviso.Text = "  /  /    ", "No efectuado", "Efectuado el " & MaskPreaviso.Text), "No corresponde") & vbLf & vbCr & "Fecha telegrama: " & MaskTelegrama.Text & vbLf & vbCr & "Días de vacaciones adeudados: " & _LbAño_0.Text & " " & _TxVac_0.Text & ", " & _LbAño_1.Text & " " & _TxVac_1.Text & vbLf & vbCr & "Tipo de liquidación: " & IIf(_Option3_0.Checked = True, _Option3_0.Text, _Option3_1.Text) & vbLf & vbCr & "Observaciones: "
                Gestión.MandaMail(TipoMail, True, Usuario & " - BAJA de empleado", MailS, Usuario & " - BAJA de empleado:" & vbCrLf & Novedad & vbCrLf, Nothing, False)
                ' Mid from position 7 drops the first six characters of the combo text. Every
                ' SLegajos row whose nombre equals the rest gets the exit date.
                Bd.Execute("Update " & MNube & "SLegajos set egreso='" & MaskBaja.Text & "' where nombre='" & Replace(Mid(Combo3.Text, 7), "'", "''") & "'")
                Combo3.Focus()
            End If
        ElseIf SSTab1.SelectedIndex = 2 Then
            Novedad = ""
            MNo = ""
            ' A row overlaps the month if it starts inside it, ends inside it, or spans all of it.
            ' This blocking check always uses the full Controldi–Controld range, whichever period
            ' option is chosen.
            Dim Rq = Bd.OpenRecordset("Select * from " & MNube & "SNovedades where ((desde>=#" & AFechaServer(Controldi) & "# and desde<=#" & AFechaServer(Controld) & "#) or (hasta>=#" & AFechaServer(Controldi) & "# and hasta<=#" & AFechaServer(Controld) & "#) or (desde<=#" & AFechaServer(Controldi) & "# and hasta>#" & AFechaServer(Controld) & "#)) and left(nombre,4)='    '")
            If Not Rq.EOF Then
                MuestraTooltip("Faltan completar números de legajos para efectuar este envío. Consulte en " & NombreE & " los números asignados a dichos legajos.", Sender, 0)
                Rq.Close()
            Else
                Rq.Close()
                ' Monthly covers Controldi to Controld. Second half starts at Controldi+15.
                ' Otherwise it is the first half, ending at Controldi+14. For a Controldi on the
                ' 1st, the halves are the 1st–15th and the 16th–Controld. Rows are ordered by name
                ' and by the five characters after the first "(" in novedad.
                If _Option5_2.Checked Then
                    Rq = Bd.OpenRecordset("Select * from " & MNube & "SNovedades where ((desde>=#" & AFechaServer(Controldi) & "# and desde<=#" & AFechaServer(Controld) & "#) or (hasta>=#" & AFechaServer(Controldi) & "# and hasta<=#" & AFechaServer(Controld) & "#) or (desde<=#" & AFechaServer(Controldi) & "# and hasta>#" & AFechaServer(Controld) & "#)) order by nombre, Mid(novedad, InStr(novedad, '(') + 1, 5)", DAO.RecordsetTypeEnum.dbOpenForwardOnly)
                ElseIf _Option5_1.Checked Then
                    Rq = Bd.OpenRecordset("Select * from " & MNube & "SNovedades where ((desde>=#" & AFechaServer(DateTime.FromOADate(Controldi.ToOADate + 15)) & "# and desde<=#" & AFechaServer(Controld) & "#) or (hasta>=#" & AFechaServer(DateTime.FromOADate(Controldi.ToOADate + 15)) & "# and hasta<=#" & AFechaServer(Controld) & "#) or (desde<=#" & AFechaServer(DateTime.FromOADate(Controldi.ToOADate + 15)) & "# and hasta>#" & AFechaServer(Controld) & "#)) order by nombre, Mid(novedad, InStr(novedad, '(') + 1, 5)", DAO.RecordsetTypeEnum.dbOpenForwardOnly)
                Else
                    Rq = Bd.OpenRecordset("Select * from " & MNube & "SNovedades where ((desde>=#" & AFechaServer(Controldi) & "# and desde<=#" & AFechaServer(DateTime.FromOADate(Controldi.ToOADate + 14)) & "#) or (hasta>=#" & AFechaServer(Controldi) & "# and hasta<=#" & AFechaServer(DateTime.FromOADate(Controldi.ToOADate + 14)) & "#) or (desde<=#" & AFechaServer(Controldi) & "# and hasta>#" & AFechaServer(DateTime.FromOADate(Controldi.ToOADate + 14)) & "#)) order by nombre, Mid(novedad, InStr(novedad, '(') + 1, 5)", DAO.RecordsetTypeEnum.dbOpenForwardOnly)
                End If
                If Not Rq.EOF Then
                    ' The WHERE 1=2 clause copies the three columns' structure into an empty table
                    ' prefixed with UID. The Finally block drops it even if the loop fails.
                    Bd.Execute("Select nombre, novedad, importe into " & UID & "Nov from " & MNube & "SNovedades where 1=2")
                    Try
                    Do Until Rq.EOF
                        ' A row with an importe is an amount novelty. A null importe makes it a
                        ' day-count novelty, handled in the Else branch.
                        If Not IsDBNull(Rq.Fields("importe").Value) Then
                            Novedad &= "- " & Rq.Fields("nombre").Value & ", " & Rq.Fields("novedad").Value & ", " & CStr(Rq.Fields("desde").Value) & ": " & Format(Rq.Fields("importe").Value, "Fixed") & vbLf & vbCr
                            ' The first four characters of nombre go in unquoted as the legajo,
                            ' and the five characters after "(" become the code. The amount passes
                            ' through Invierte before it enters the SQL text.
                            Bd.Execute("Insert into " & UID & "Nov (nombre, novedad, importe) values (" & Strings.Left(Rq.Fields("nombre").Value, 4) & ",'" & Replace(Mid(Rq.Fields("novedad").Value, InStr(Rq.Fields("novedad").Value, "(") + 1, 5), "'", "''") & "'," & Invierte(Rq.Fields("importe").Value) & ")")
                        Else
                            L0 = 0
                            L1 = 0
                            LT = ""
                            ' When the stored días still equal the inclusive span, the days are
                            ' clipped to the chosen period. Example: the 10th to the 20th is 11
                            ' days. In a first half ending on the 15th, L0 = 0, L1 = 20 − 15 = 5,
                            ' and sLT = 11 − 0 − 5 = 6.
                            If CDate(Rq.Fields("hasta").Value).ToOADate - CDate(Rq.Fields("desde").Value).ToOADate + 1 = Rq.Fields("días").Value Then
                                Dim IniP As Date = If(_Option5_1.Checked, DateTime.FromOADate(Controldi.ToOADate + 15), Controldi)
                                If Rq.Fields("desde").Value < IniP Then L0 = IniP.ToOADate - Rq.Fields("desde").Value.tooadate
                                Dim FinP As Date = If(_Option5_1.Checked OrElse _Option5_2.Checked, Controld, DateTime.FromOADate(Controldi.ToOADate + 14))
                                If Rq.Fields("hasta").Value > FinP Then L1 = Rq.Fields("hasta").Value.ToOADate - FinP.ToOADate
                                sLT = CDate(Rq.Fields("hasta").Value).ToOADate - CDate(Rq.Fields("desde").Value).ToOADate + 1 - L0 - L1
                                ' Clipped totals are capped at 30 days.
                                If sLT > 30 Then sLT = 30
                            Else
                                ' Manually changed days are used as they are. The warning is added
                                ' only when the range goes past the month bounds Controldi or
                                ' Controld, not past a half period.
                                If Rq.Fields("desde").Value < Controldi Or Rq.Fields("hasta").Value > Controld Then LT = "OJO: Usuario modificó manualmente los días calculados por el sistema."
                                sLT = Rq.Fields("días").Value
                            End If
                            Bd.Execute("Insert into " & UID & "Nov (nombre, novedad, importe) values (" & Strings.Left(Rq.Fields("nombre").Value, 4) & ",'" & Replace(Mid(Rq.Fields("novedad").Value, InStr(Rq.Fields("novedad").Value, "(") + 1, 5), "'", "''") & "'," & Invierte(sLT) & ")")
                            ' The readable line shows the stored días total, while the temporary
                            ' table receives the clipped sLT.
                            Novedad &= "- " & Rq.Fields("nombre").Value & ", " & Rq.Fields("novedad").Value & " desde el " & CStr(Rq.Fields("desde").Value) & " hasta el " & CStr(Rq.Fields("hasta").Value) & ". Total días: " & CStr(Rq.Fields("días").Value) & ". " & Rq.Fields("obs").Value.ToString & LT & vbLf & vbCr
                        End If
                        Rq.MoveNext()
                    Loop
                    Rq.Close()
                    ' Grouping adds up several rows with the same legajo and code into one total.
                    Rq = Bd.OpenRecordset("Select nombre, novedad, sum(importe) from " & UID & "Nov group by nombre, novedad order by nombre, novedad", DAO.RecordsetTypeEnum.dbOpenForwardOnly)
                    Do Until Rq.EOF
                        ' Each line is NroEmpresa, then Controli, then the legajo zero-padded to 4
                        ' characters, then the code, then the total right-aligned in 12 characters
                        ' with two decimals. Example: legajo 12 and 1500 give "0012" and "
                        ' 1500.00".
                        MNo &= NroEmpresa & CStr(Controli) & Strings.Right("0000" & Rq.Fields(0).Value, 4) & Rq.Fields(1).Value & Strings.Right("            " & Format(Rq.Fields(2).Value, "Fixed"), 12) & vbLf & vbCr
                        Rq.MoveNext()
                    Loop
                    Rq.Close()
                    Finally
                    Bd.Execute("Drop table " & UID & "nov")
                    End Try
                Else
                    Rq.Close()
                End If
                ' Novedad stays empty only when no row fell in the period, because every row read
                ' appends to it.
                If Novedad <> "" Then
                    If _Option5_2.Checked Then
                        Novedad = "PERÍODO MENSUAL" & vbLf & vbCr & Novedad
                    ElseIf _Option5_1.Checked Then
                        Novedad = "2º QUINCENA" & vbLf & vbCr & Novedad
                    Else
                        Novedad = "1º QUINCENA" & vbLf & vbCr & Novedad
                    End If
                    ' The body carries both the readable list and the fixed-width block headed
                    ' "Uso exclusivo".
                    Gestión.MandaMail(TipoMail, True, Usuario & " - Novedades " & Controlt, MailS, Usuario & " - Novedades " & Controlt & ":" & vbCrLf & Novedad & vbLf & vbCr & "Uso exclusivo " & NombreE & ":" & vbLf & vbCr & MNo & vbCrLf, Nothing, False)
                Else
                    Gestión.MuestraTooltip("No hay datos para efectuar este envío.", Sender, 1)
                End If
                DGVN.Focus()
            End If
        End If
        Finally
        'BASE DE DATOS
        Bd.Close()
        End Try
    End Sub
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        Dim Grilla As DataGridView = TryCast(Me.ActiveControl, DataGridView)
        ' The menu opens only when the active control is a DataGridView; otherwise opening is
        ' cancelled.
        If Grilla Is Nothing Then e.Cancel = True : Exit Sub
        Gestión.ManejarContextMenu(ContextMenuStrip1, Grilla)
    End Sub
    Private Sub DGVN_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGV.CellFormatting, DGVN.CellFormatting

        ' Both grids use the same painting, with False as the third argument.
        PintaDGV(sender, e, False)
    End Sub
    Private Sub DGVN_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DGVN.CellEnter
        ' Any error here is skipped and the next statement runs, so a bad row index or a missing
        ' column leaves the column states partly unchanged.
        On Error Resume Next
        DGVN.SelectionMode = DataGridViewSelectionMode.CellSelect
        DGVN.CurrentCell.Selected = True
        ' A novedad ending in a space marks an amount row: the importe column can be edited, while
        ' hasta and días are locked. Other rows get the opposite. Each ReadOnly flag is assigned
        ' only when it actually changes.
        If Strings.Right(NulltoNada(DGVN.Item("DGVNNovedad", e.RowIndex).Value), 1) = " " Then
            If DGVN.Columns("DGVNHasta").ReadOnly = False Then DGVN.Columns("DGVNHasta").ReadOnly = True
            If DGVN.Columns("DGVNImporte").ReadOnly = True Then DGVN.Columns("DGVNImporte").ReadOnly = False
            If DGVN.Columns("DGVNDías").ReadOnly = False Then DGVN.Columns("DGVNDías").ReadOnly = True
        Else
            If DGVN.Columns("DGVNHasta").ReadOnly = True Then DGVN.Columns("DGVNHasta").ReadOnly = False
            If DGVN.Columns("DGVNImporte").ReadOnly = False Then DGVN.Columns("DGVNImporte").ReadOnly = True
            If DGVN.Columns("DGVNDías").ReadOnly = True Then DGVN.Columns("DGVNDías").ReadOnly = False
        End If
        ' Rows that start before Controldi lock desde, nombre and novedad, so only the remaining
        ' columns can change.
        If NulltoFecha(DGVN.Item("DGVNDesde", e.RowIndex).Value, 1) < Controldi Then
            If DGVN.Columns("DGVNDesde").ReadOnly = False Then DGVN.Columns("DGVNDesde").ReadOnly = True
            If DGVN.Columns("DGVNNombre").ReadOnly = False Then DGVN.Columns("DGVNNombre").ReadOnly = True
            If DGVN.Columns("DGVNNovedad").ReadOnly = False Then DGVN.Columns("DGVNNovedad").ReadOnly = True
        Else
            If DGVN.Columns("DGVNDesde").ReadOnly = True Then DGVN.Columns("DGVNDesde").ReadOnly = False
            If DGVN.Columns("DGVNNombre").ReadOnly = True Then DGVN.Columns("DGVNNombre").ReadOnly = False
            If DGVN.Columns("DGVNNovedad").ReadOnly = True Then DGVN.Columns("DGVNNovedad").ReadOnly = False
        End If
        On Error GoTo 0
    End Sub

End Class
