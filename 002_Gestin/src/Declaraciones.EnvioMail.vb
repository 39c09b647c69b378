' Mails reports and other messages, and sums numeric grid selections. MandaMailconPDF looks up the
' name and address for a CUIT in MNube & NombreTabla. It may merge more addresses from
' Herramientas.mdb, asks for and stores a missing address, and then passes a fixed body and the
' PDF under MiEscPath to MandaMail. MandaMail branches on Tipo: 1 and 2 write a plain or HTML .eml
' file into MiRutaS, patch its headers, open it for the user and then delete the attachments,
' while any other value sends directly over SMTP. SumaCeldas works on its own: it totals the
' selected cells of a grid, shows the figures in a tooltip and copies the sum to the clipboard.
Partial Module Declaraciones

    Public Sub MandaMailconPDF(MiCuit As String, TítuloPDF As String, NombreTabla As String)
        Dim MBD As DAO.Database, rMD As DAO.Recordset, MBD2 As DAO.Database, rTD As DAO.Recordset, SaleMail As String = ""
        Dim qMD As DAO.QueryDef, qTD As DAO.QueryDef

        MBD = ConectarBD(MiRuta)
        ' The CUIT goes in as a parameter, but the table name is concatenated. The column order
        ' matters because email is read as Fields(0) and proveedor as Fields(1).
        qMD = MBD.CreateQueryDef("", "PARAMETERS pCuit Text ( 255 ); Select email, proveedor from " & MNube & NombreTabla & " where cuit=pCuit")
        qMD.Parameters("pCuit").Value = MiCuit
        rMD = qMD.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' With no matching row, SaleMail stays "" and rMD.EOF later routes to the "no data
        ' registered" branch.
        If Not rMD.EOF Then SaleMail = rMD.Fields(0).Value.ToString

        ' Extra addresses are merged only when MiCommand equals this exact string.
        If MiCommand = "ArrancaSinControlECSoFaLe1538" Then
            MBD2 = ConectarBD(MIRutaECE & "\Herramientas.mdb")
            ' Only rows flagged Contable or Avisos whose address contains '@' are taken, ordered
            ' by nombre and nombrem.
            qTD = MBD2.CreateQueryDef("", "PARAMETERS pCuit Text ( 255 ); Select mail, nombre from EMail, EmailTipo, Clientes where vínculo=numero and mail=mailv and cliente=clientev and cuit=pCuit and (Contable or Avisos) and instr(mail,'@')>0 order by nombre, nombrem")
            qTD.Parameters("pCuit").Value = MiCuit
            rTD = qTD.OpenRecordset()
            Do While Not rTD.EOF
                ' Duplicates are found by substring containment, so an address that occurs inside
                ' one already listed is skipped. Example: SaleMail "" plus row "p@q" gives ";
                ' p@q", which is trimmed to "p@q" below.
                If InStr(SaleMail, rTD.Fields(0).Value.ToString) = 0 Then SaleMail &= "; " & rTD.Fields(0).Value.ToString
                rTD.MoveNext()
            Loop
            ' Drops the leading separator left when the first table had no address.
            If Left(SaleMail, 2) = "; " Then SaleMail = Mid(SaleMail, 3)
            rTD.Close()
            MBD2.Close()
        End If

        If rMD.EOF = False Then
            If SaleMail.Trim = "" Then
                GoTo NoTieneMail
            ElseIf TipoMail = 0 AndAlso MsgBox("¿Desea enviar un correo electrónico a '" & rMD.Fields(1).Value.ToString & "' (" & SaleMail & ") con el PDF generado como adjunto?" & vbCrLf & vbCrLf & "El envío se efectuará utilizando " & IIf(TipoMail = 0, "SMTP", IIf(TipoMail = 1, "MAPI sin formato", "MAPI con formato")) & " (puede cambiar esta configuración desde el menú 'Datos de la empresa').", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
EnviaMail:
            ' Muestra is False for TipoMail 0, so MandaMail does not ask a second time after the
            ' question above. Pie True appends the sender footer. In the .eml branch MandaMail
            ' deletes the attached PDF afterwards.
            MandaMail(TipoMail, IIf(TipoMail = 0, False, True), TítuloPDF, SaleMail, "Estimado/a:" & vbCrLf & "<b>" & UCase(rMD.Fields(1).Value) & "</b>" & vbCrLf & vbCrLf & "Remitimos en adjunto el reporte '" & TítuloPDF & "' en formato PDF (Adobe Acrobat)." & vbCrLf & vbCrLf & "Saludamos a Uds. atte.", {MiEscPath & "\" & TítuloPDF & ".pdf"}, True)
            GoTo Siguiente
NoTieneMail:
            ' The default text is a single space. Cancel returns "", and an all-blank entry fails
            ' the Trim test, so in both cases nothing is saved and control falls through to
            ' Siguiente.
            Dim TSI As String = InputBox(UCase(rMD.Fields(1).Value) & " no tiene configurada una dirección de correo electrónico." & vbCr & "Introduzca a continuación un e-mail válido:", "", " ")
            If TSI <> "" Then
                If Trim(TSI) <> "" Then
                    ' Writes the address into the matched row through the dynaset, so the next
                    ' lookup for this CUIT finds it, and then jumps back to send.
                    rMD.Edit()
                    rMD.Fields("email").Value = TSI
                    rMD.Update()
                    SaleMail = TSI
                    GoTo EnviaMail
                End If
            End If
Siguiente:
            rMD.Close()
            MBD.Close()
        Else
            rMD.Close()
            MBD.Close()
            ' A table named CCUIT gives the "Proveedor" wording; any other name gives "Cliente".
            MsgBox("No existen datos registrados para el CUIT " & MiCuit & "." & vbCrLf & vbCrLf & "Efectúe el alta del " & IIf(NombreTabla.ToUpper = "CCUIT", "Proveedor", "Cliente") & " en su sistema para poder continuar.", vbOKOnly + vbExclamation)
        End If
    End Sub
    ''' <summary>
    ''' Tipo 1 builds a plain-text draft and Tipo 2 an HTML one, both shown through a file; any
    ''' other value sends over SMTP. Muestra is read only in the SMTP branch. Adjuntos may be
    ''' Nothing or hold Nothing entries.
    ''' </summary>
    Public Sub MandaMail(Tipo As Byte, Muestra As Boolean, Asunto As String, RecipAddress As String, Cuerpo As String, Adjuntos() As String, Optional Pie As Boolean = False)
        Dim NombreMail As String, Mensaje As System.Net.Mail.MailMessage, Comas As Integer = -1, Coma As Integer = 0, smtpClient As System.Net.Mail.SmtpClient
        Dim SinFormato As String, TipoDeVista As String, Vista As System.Net.Mail.AlternateView

        If Tipo = 1 Or Tipo = 2 Then
            ' Clears earlier pickup files so that the patterns below find only the message about
            ' to be written.
            If Dir(MiRutaS & "\??????????*.eml") <> "" Then Kill(MiRutaS & "\??????????*.eml")
            If Dir(MiRutaS & "\*-G.eml") <> "" Then Kill(MiRutaS & "\*-G.eml")

            Mensaje = New System.Net.Mail.MailMessage

            ' Splits on ';'. For "a@x; b@y; c@z" the first ';' is at 4, which gives "a@x"; the
            ' next is at 9, so Mid(5, 4) trimmed gives "b@y"; with no ';' after 9, Mid(10) gives
            ' "c@z". An empty segment makes MailAddress throw.
            Comas = InStr(RecipAddress, ";")
            If Comas > 0 Then
                NombreMail = Trim(Left(RecipAddress, InStr(RecipAddress, ";") - 1))
                Mensaje.To.Add(New System.Net.Mail.MailAddress(NombreMail))

                Do While InStr(Comas, RecipAddress, ";") > 0
                    Coma = Coma + 1
                    If InStr(Comas + 1, RecipAddress, ";") = 0 Then
                        NombreMail = Trim(Mid(RecipAddress, Comas + 1))
                        Mensaje.To.Add(New System.Net.Mail.MailAddress(NombreMail))
                        Exit Do
                    Else
                        NombreMail = Trim(Mid(RecipAddress, Comas + 1, InStr(Comas + 1, RecipAddress, ";") - Comas - 1))
                        Mensaje.To.Add(New System.Net.Mail.MailAddress(NombreMail))
                    End If
                    Comas = InStr(Comas + 1, RecipAddress, ";")
                Loop
            Else
                Mensaje.To.Add(New System.Net.Mail.MailAddress(RecipAddress))
            End If

            Mensaje.From = New System.Net.Mail.MailAddress("envios@remitente.example")
            Mensaje.Subject = Asunto
            Mensaje.BodyEncoding = System.Text.Encoding.GetEncoding("UTF-8")
            If Tipo = 1 Then
                Mensaje.IsBodyHtml = False
                ' Plain text strips the formatting tags and turns a link into readable text: "<a
                ' href='U'>click aquí</a>" becomes "click en U".
                Cuerpo = Replace(Cuerpo, "<i>", "")
                Cuerpo = Replace(Cuerpo, "</i>", "")
                Cuerpo = Replace(Cuerpo, "<b>", "")
                Cuerpo = Replace(Cuerpo, "</b>", "")
                Cuerpo = Replace(Cuerpo, "<a href='", "click en ")
                Cuerpo = Replace(Cuerpo, "'>click aquí</a>", "")
                Cuerpo = Replace(Cuerpo, "</a>", "")
                If Pie Then Cuerpo &= vbCrLf & vbCrLf & "_______________________________________________________________________" & vbCrLf & Usuario & vbCrLf & Domicilio & vbCrLf & Telefonos
                SinFormato = Cuerpo
                TipoDeVista = "text/plain"
            Else
                Mensaje.IsBodyHtml = True
                ' The HTML version turns CRLF into <BR>, adds a small gray footer, and prefixes a
                ' logo referenced as a local file under MiRutaS.
                Cuerpo = Replace(Cuerpo, vbCrLf, "<BR>")
                If Pie Then Cuerpo &= "<BR><BR><hr><FONT color=gray size=1>" & Usuario & "<BR>" & Domicilio & "<BR>" & Telefonos
                SinFormato = "<img style='WIDTH: AUTO; HEIGHT: 32PX' src='file:///" & MiRutaS & "\logo.jpg' width='65%' title='Encabezado Mail'><BR><BR><font face='Calibri' size=2>" & Cuerpo
                TipoDeVista = "text/html"
            End If

            ' The body is supplied only through this view, whose media type matches the branch
            ' chosen above.
            Vista = Net.Mail.AlternateView.CreateAlternateViewFromString(SinFormato, Nothing, TipoDeVista)
            Mensaje.AlternateViews.Add(Vista)

            If Not IsNothing(Adjuntos) Then
                ' Comas is reused as the loop index here, and Nothing entries are skipped.
                For Comas = 0 To UBound(Adjuntos)
                    If Not IsNothing(Adjuntos(Comas)) Then Mensaje.Attachments.Add(New System.Net.Mail.Attachment(Adjuntos(Comas)))
                Next Comas
            End If

            smtpClient = New System.Net.Mail.SmtpClient()
            ' A pickup directory makes Send write the message as an .eml file with a generated
            ' name into MiRutaS, without contacting any server.
            smtpClient.DeliveryMethod = System.Net.Mail.SmtpDeliveryMethod.SpecifiedPickupDirectory
            smtpClient.PickupDirectoryLocation = MiRutaS & "\"
            Try
                smtpClient.Send(Mensaje)

            Catch exc As System.Net.Mail.SmtpException
                ' Only SmtpException is caught. If no file was written, the rename step below is
                ' skipped.
                MsgBox(exc.Message, MsgBoxStyle.Exclamation)
            End Try

            If Dir(MiRutaS & "\*.eml") <> "" Then
560:            Try
                    My.Computer.FileSystem.RenameFile(MiRutaS & "\" & Dir(MiRutaS & "\??????????*.eml"), "EC-G.eml")
                Catch
                    MsgBox("Un mensaje de correo ya se encuentra abierto en esta PC. Debe cerrarlo para poder continuar.", vbExclamation + vbOKOnly)
                    GoTo 560
                End Try

                ' Each edit rewrites the whole file. This one removes the X-Sender header text.
                My.Computer.FileSystem.WriteAllText(MiRutaS & "\EC-G.eml", My.Computer.FileSystem.ReadAllText(MiRutaS & "\EC-G.eml").Replace("X-Sender: envios@remitente.example", ""), False)
                ' Inserts priority headers and X-Unsent: 1 after MIME-Version, which mail clients
                ' that honor it open as an unsent draft.
                My.Computer.FileSystem.WriteAllText(MiRutaS & "\EC-G.eml", My.Computer.FileSystem.ReadAllText(MiRutaS & "\EC-G.eml").Replace("MIME-Version: 1.0", "MIME-Version: 1.0" & vbCrLf & "X-Priority: 3" & vbCrLf & "X-MSMail-Priority: Normal" & vbCrLf & "Importance: Normal" & vbCrLf & "X-Unsent: 1"), False)
                System.Diagnostics.Process.Start("xdg-open", IO.Path.Combine(MiRutaS, "EC-G.eml")) ' Mono hands no document to its opener: the desktop's opener does
                ' The attachments are deleted only after this call returns.
                EsperaMientrasAbierto(MiRutaS & "\EC-G.eml")
            End If

            ' The message, attachments and view are disposed before each Kill so the files are
            ' released and can be deleted; the attachment files do not survive this branch.
            If Not IsNothing(Adjuntos) Then
                For Comas = 0 To UBound(Adjuntos)
                    Mensaje.Attachments.Dispose()
                    Mensaje.Dispose()
                    Vista.Dispose()
                    If Not IsNothing(Adjuntos(Comas)) Then Kill(Adjuntos(Comas))
                Next Comas
            End If
        Else
            ' When Muestra is set, the user confirms first and is told of success at the end.
            If Muestra Then If MsgBox("El sistema enviará un mail a través de SMTP." & vbCr & "¿Desea realmente continuar?", vbYesNo + vbQuestion) <> vbYes Then Exit Sub
            Cursor.Current = Cursors.WaitCursor
            Mensaje = New System.Net.Mail.MailMessage
            Mensaje.From = New System.Net.Mail.MailAddress(MailE, Usuario)
            Mensaje.Subject = Asunto
            ' One Try covers address parsing, attachments, configuration and sending, so any of
            ' these failures ends in the message box below.
            Try
                Comas = InStr(RecipAddress, ";")
                If Comas > 0 Then
                    NombreMail = Trim(Left(RecipAddress, InStr(RecipAddress, ";") - 1))
                    Mensaje.To.Add(New System.Net.Mail.MailAddress(NombreMail))

                    Do While InStr(Comas, RecipAddress, ";") > 0
                        Coma = Coma + 1
                        If InStr(Comas + 1, RecipAddress, ";") = 0 Then
                            NombreMail = Trim(Mid(RecipAddress, Comas + 1))
                            Mensaje.To.Add(New System.Net.Mail.MailAddress(NombreMail))
                            Exit Do
                        Else
                            NombreMail = Trim(Mid(RecipAddress, Comas + 1, InStr(Comas + 1, RecipAddress, ";") - Comas - 1))
                            Mensaje.To.Add(New System.Net.Mail.MailAddress(NombreMail))
                        End If
                        Comas = InStr(Comas + 1, RecipAddress, ";")
                    Loop
                Else
                    Mensaje.To.Add(New System.Net.Mail.MailAddress(RecipAddress))
                End If

                Cuerpo = Replace(Cuerpo, "<i>", "")
                Cuerpo = Replace(Cuerpo, "</i>", "")
                Cuerpo = Replace(Cuerpo, "<b>", "")
                Cuerpo = Replace(Cuerpo, "</b>", "")
                Cuerpo = Replace(Cuerpo, "<a href='", "")
                Cuerpo = Replace(Cuerpo, "'>click aquí</a>", "click en ")
                Cuerpo = Replace(Cuerpo, "</a>", "")
                If Pie Then Cuerpo &= vbCrLf & vbCrLf & "_______________________________________________________________________" & vbCrLf & Usuario & vbCrLf & Domicilio & vbCrLf & Telefonos

                ' Only a plain Body is set here; no HTML view is added.
                Mensaje.Body = Cuerpo
                If Not IsNothing(Adjuntos) Then
                    For Comas = 0 To UBound(Adjuntos)
                        If Not IsNothing(Adjuntos(Comas)) Then Mensaje.Attachments.Add(New System.Net.Mail.Attachment(Adjuntos(Comas)))
                    Next Comas
                End If

                smtpClient = New System.Net.Mail.SmtpClient()
                With smtpClient
                    ' The AppSettings keys ServidorSMTP and PuertoSMTP take precedence, and If()
                    ' uses the fallback when a key is missing. The port string is converted
                    ' implicitly, so a non-numeric value throws and is caught below.
                    .Host = If(System.Configuration.ConfigurationManager.AppSettings("ServidorSMTP"), "smtp.remitente.example")
                    .Port = If(System.Configuration.ConfigurationManager.AppSettings("PuertoSMTP"), "587")
                    .Credentials = New System.Net.NetworkCredential(MailE, "<SMTP_PASSWORD>")
                    .Send(Mensaje)
                End With

                If Muestra Then MsgBox("El envío se ha completado exitosamente a través de SMTP." & vbCr & "Si desea modificar esta configuración, cambie los parámetros de uso de mail en el menú 'Datos de la empresa'.", MsgBoxStyle.Information)
            Catch exc As Exception
                If Not IsNothing(exc.Message) Then MsgBox("Se ha producido el siguiente error: " & exc.Message, MsgBoxStyle.Critical) Else MsgBox("Se ha producido un error indeterminado en el envío.", MsgBoxStyle.Critical)
            End Try
            ' Attachments are disposed, but unlike the other branch their files are kept.
            Mensaje.Attachments.Dispose()
        End If
    End Sub
    Public Sub SumaCeldas(MiDGV As DataGridView, MiTooltip As ToolTip)
        Dim CeldasTotales As Integer, i As Integer, Sumatoria As Double, CeldasVisibles As Double, CeldasConNúmeros As Double, MinN As Double, MaxN As Double

        ' Grids that cannot take focus and full-row selection are skipped.
        If MiDGV.CanFocus = False Then Exit Sub
        If MiDGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect Then Exit Sub
        MiDGV.Invalidate()
        CeldasTotales = MiDGV.GetCellCount(DataGridViewElementStates.Selected)
        If CeldasTotales = 0 Then Exit Sub
        If CeldasTotales > 1 Then
            ' Seeding with the opposite extremes lets the first number parsed set both Max and
            ' Min.
            MaxN = Double.MinValue
            MinN = Double.MaxValue
            MiTooltip.SetToolTip(MiDGV, Nothing)
            For i = 0 To CeldasTotales - 1
                Try
                    ' Parses the displayed text with trailing '%' removed, using the current
                    ' culture. Text that does not parse throws and is skipped, so the cell counts
                    ' as visible but not as a number. Example: "10", "25%", "abc" gives Sum 35,
                    ' Avg 17.5, Max 25, Min 10, 2 with values and 3 in total.
                    Sumatoria += Double.Parse(MiDGV.SelectedCells(i).FormattedValue.TrimEnd("%"c))
                    MaxN = Math.Max(MaxN, Double.Parse(MiDGV.SelectedCells(i).FormattedValue.TrimEnd("%"c)))
                    MinN = Math.Min(MinN, Double.Parse(MiDGV.SelectedCells(i).FormattedValue.TrimEnd("%"c)))
                    CeldasConNúmeros += 1
                Catch
                End Try
                If MiDGV.SelectedCells(i).Visible = True Then CeldasVisibles += 1
            Next i
            ' The summary needs more than one visible selected cell. Per-cell tooltips are turned
            ' off while it shows so the two do not overlap.
            If CeldasVisibles > 1 Then
                MiDGV.ShowCellToolTips = False
                If CeldasConNúmeros > 0 Then
                    My.Computer.Clipboard.Clear()
                    ' The clipboard gets the "Fixed" format (no group separators), while the
                    ' tooltip shows N2.
                    My.Computer.Clipboard.SetText(Format(Sumatoria, "Fixed"))
                    ' Shown at the grid's right edge for 30 seconds.
                    MiTooltip.Show("Sum: " & Format(Sumatoria, "N2") & vbCr & "Avg:  " & Format(Sumatoria / CeldasConNúmeros, "N2") & vbCr & "Max:  " & Format(MaxN, "N2") & vbCr & "Min:  " & Format(MinN, "N2") & vbCr & "________________________" & vbCr & "Celdas totales: " & Format(CeldasVisibles, "N0") & vbCr & "Celdas con valores: " & Format(CeldasConNúmeros, "N0") & vbCr & "________________________" & vbCr & "La suma se ha copiado" & vbCr & "a su portapapeles.", MiDGV, New Point(MiDGV.Width, 0), 30000)
                Else
                    MiTooltip.Show("Celdas totales: " & Format(CeldasVisibles, "N0") & vbCr & "Celdas con valores: " & Format(CeldasConNúmeros, "N0"), MiDGV, New Point(MiDGV.Width, 0), 30000)
                End If
            Else
                MiTooltip.Hide(MiDGV)
                MiDGV.ShowCellToolTips = True
            End If
        Else
            ' A single selected cell hides the tooltip only when it currently holds the summary
            ' text, and restores per-cell tooltips.
            If InStr(MiTooltip.GetToolTip(MiDGV), "Celdas totales: ") > 0 Then
                MiTooltip.Hide(MiDGV)
                MiDGV.ShowCellToolTips = True
            End If
        End If
    End Sub
End Module
