' Shared helpers for the module's forms: tooltips for controls under the mouse, in-place
' formatting of a DAO recordset field for text export, internal messages written through two
' Access databases, small layout and focus helpers, and a background Chrome session that fills in
' and submits a chosen login form. The tooltip helper keeps a hover counter in the ToolTip's Tag,
' so every call that passes the same ToolTip shares it. EnviaMensajeInternoEC finds recipients in
' one database and passes each one to GrabaMensaje, which writes to the other database. LinkBancos
' starts a thread; a HiloClaves object carries its arguments into HiloClaveBancos, which owns the
' driver and kills the driver process at the end.
Option Strict Off
Option Explicit On
Imports System.Net.Mail
Imports System.Net
Imports System.IO
Imports System.Text
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome

Partial Module Declaraciones

    ''' <summary>
    ''' Counts mouse events over the same visible child control in MiTooltip.Tag as "name|count".
    ''' While the count is under 40, it shows the tip at a far offset for 1 ms and increments the
    ''' count. After that it shows the tip near the control's lower right for 300 ms. Another
    ''' control name resets the Tag to "name|1".
    ''' </summary>
    Public Sub TooltipOnDisabled(MiSender As Object, Mie As MouseEventArgs, MiTooltip As ToolTip, MiForm As Form)
        Dim dbcon As Control = TryCast(MiSender, Control)
        If dbcon Is Nothing Then Exit Sub
        ' Ctl is late-bound (Object), so .name, .Visible, .Width and .Height resolve at run time.
        Dim Ctl As Object = dbcon.GetChildAtPoint(Mie.Location)

        If Not Ctl Is Nothing Then
            If Ctl.Visible Then
                ' Example: Tag "btnX|3": '|' is at 5, Left gives "btnX" and Mid from 6 gives "3",
                ' so the Tag becomes "btnX|4".
                If Not IsNothing(MiTooltip.Tag) AndAlso Ctl.name = Left(MiTooltip.Tag, InStr(MiTooltip.Tag, "|") - 1) Then
                    If CDbl(Mid(MiTooltip.Tag, InStr(MiTooltip.Tag, "|") + 1)) < 40 Then
                        MiTooltip.Tag = Ctl.name & "|" & CStr(CDbl(Mid(MiTooltip.Tag, InStr(MiTooltip.Tag, "|") + 1)) + 1)
                        MiTooltip.Show(MiTooltip.GetToolTip(Ctl).Trim, Ctl, -15000, -15000, 1)
                    Else
                        ' Dividing by 1.1 puts the tip just inside the control's bottom-right
                        ' corner, e.g. a 110x22 control gives offset (100,20).
                        MiTooltip.Show(MiTooltip.GetToolTip(Ctl).Trim, Ctl, CInt(Ctl.Width / 1.1), CInt(Ctl.Height / 1.1), 300)
                    End If
                Else
                    MiTooltip.Tag = Ctl.name & "|1"
                End If
            End If
            Exit Sub
        Else
            If Not IsNothing(dbcon) Then
                ' Nothing was found inside the sender, so the point is moved into the form's
                ' coordinates by adding the sender's Location. This matches the form's client area
                ' only when the sender sits directly on the form.
                Dim Location As Point = New Point(Mie.Location.X + dbcon.Location.X, Mie.Location.Y + dbcon.Location.Y)
                Ctl = MiForm.GetChildAtPoint(Location)


                If Not Ctl Is Nothing Then
                    If Ctl.Visible Then
                        If Not IsNothing(MiTooltip.Tag) AndAlso Ctl.name = Left(MiTooltip.Tag, InStr(MiTooltip.Tag, "|") - 1) Then
                            If CDbl(Mid(MiTooltip.Tag, InStr(MiTooltip.Tag, "|") + 1)) < 40 Then
                                MiTooltip.Tag = Ctl.name & "|" & CStr(CDbl(Mid(MiTooltip.Tag, InStr(MiTooltip.Tag, "|") + 1)) + 1)
                                MiTooltip.Show(MiTooltip.GetToolTip(Ctl).Trim, Ctl, -15000, -15000, 1)
                            Else
                                MiTooltip.Show(MiTooltip.GetToolTip(Ctl).Trim, Ctl, CInt(Ctl.Width / 1.1), CInt(Ctl.Height / 1.1), 300)
                            End If
                        Else
                            MiTooltip.Tag = Ctl.name & "|1"
                        End If
                    End If
                Else
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Downloads the page up to Intentos times and stops early once the HTML contains the table
    ''' cell marker. It returns the raw HTML, not a parsed number. A failed attempt keeps the
    ''' previous text. With Intentos = 0 it returns "".
    ''' </summary>
    Public Function ValorUSS(Intentos As Byte) As String
        ValorUSS = ""
        For X As Integer = 1 To Intentos
            Try
                Dim uri As New Uri("http://www.bna.com.ar/Personas")
                Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(uri)
                Dim Response As System.Net.WebResponse = request.GetResponse()
                ' The response is decoded as ASCII, so any non-ASCII characters in the page do not
                ' survive into the returned text.
                Dim dataStream As New StreamReader(Response.GetResponseStream(), Encoding.ASCII)
                ValorUSS = dataStream.ReadToEnd
                Response.Close()
                request.Abort()
            Catch
            End Try
            If InStr(ValorUSS, "<td class=""tit"">Dolar U.S.A</td>") > 0 Then
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Rewrites MiCampo in every record from the current position to EOF, saving each record with
    ''' Edit/Update.
    ''' </summary>
    Public Sub ArmaTXT(Mirs As DAO.Recordset, MiCampo As String, Decimales As Integer, Punto As String, Guión As String, Barra As String, EliminaLetras As Boolean, Posiciones As Byte, Relleno As String)
        Dim Mistring As String
        ' A recordset already at EOF that has rows is rewound to the first record. One that is
        ' mid-way stays where it is, so earlier records are left unchanged.
        If Mirs.RecordCount > 0 And Mirs.EOF Then
            Mirs.MoveFirst()
        End If
        While Not Mirs.EOF
            Mistring = Mirs.Fields(MiCampo).Value
            ' Format uses the current culture. With a comma decimal separator, 1234,5 and
            ' Decimales 2 give "1234,50", and Punto "." then turns this into "1234.50".
            If Decimales > 0 Then Mistring = Format(CDbl(Mistring), "F" & CStr(Decimales))
            Mistring = Replace(Mistring, ",", Punto)
            Mistring = Replace(Mistring, "-", Guión)
            Mistring = Replace(Mistring, "/", Barra)
            If EliminaLetras Then
                Mistring = Replace(Mistring, "Anticipo", "00000000")
                Mistring = Replace(Mistring, "Ajuste  ", "00000000")
                ' Spaces become zeros only after the two words are replaced, so "Ajuste  " (with
                ' its two trailing spaces) is still matched whole.
                Mistring = Replace(Mistring, " ", "0")
                Mistring = Replace(Mistring, ":", "0")
            End If
            Select Case Posiciones
                Case Is <> 0
                    ' Prefixes Sep50 and keeps the rightmost Posiciones characters (at most 255,
                    ' since it is a Byte). This left-pads short values and cuts long ones from the
                    ' left.
                    Mistring = Microsoft.VisualBasic.Right(Sep50 & Mistring, Posiciones)
            End Select
            ' Runs after padding, so it only replaces spaces still present at that point.
            If Relleno <> "" Then Mistring = Replace(Mistring, " ", Relleno)
            Mirs.Edit()
            Mirs.Fields(MiCampo).Value = Mistring
            Mirs.Update()
            Mirs.MoveNext()
        End While
    End Sub
    ''' <summary>
    ''' Pumps the message loop until the form's late-bound PicLoading is hidden. Other code must
    ''' hide it, or this call never returns.
    ''' </summary>
    Public Sub EsperaCarga(MiForm As Object)
        Do While MiForm.PicLoading.Visible
            Application.DoEvents()
        Loop
    End Sub
    ''' <summary>
    ''' Sends the message to the client's active responsible person and, if asked, to that person's
    ''' supervisor. If no active responsible is found, it falls back to the supervisor of any linked
    ''' responsible person. If none is found, it shows a warning box instead.
    ''' </summary>
    Public Sub EnviaMensajeInternoEC(ByVal NroCliente As String, ByVal MiTextoMensaje As String, Optional AvisaASupervisor As Boolean = False, Optional AvisaAEncargado As Boolean = True)
        Cursor.Current = Cursors.WaitCursor
        Dim MiSup As String, MiNombreEnc As String
        Dim Mifecha As Date = Now()
        ' dbh is opened before the Try, so the Finally can close it unconditionally; dbm and rsh
        ' are null-checked because their opening may fail.
        Dim dbh As DAO.Database = ConectarBD(MIRutaECE & "\Herramientas.mdb")
        Dim dbm As DAO.Database = Nothing
        Dim rsh As DAO.Recordset = Nothing
        Try
        dbm = ConectarBD(MIRutaECE & "\Mensajes.mdb")
        rsh = dbh.OpenRecordset("Select Maquina, Super, respestudio.numero as MiNumero, respestudio.nombre as MiNombre from Clientes, Respestudio where resp_cyc=respestudio.numero and clientes.Numero='" & Replace(NroCliente, "'", "''") & "' and respestudio.Activo=1")
        If Not rsh.EOF Then
            MiSup = rsh.Fields("Super").Value.ToString
            MiNombreEnc = rsh.Fields("MiNombre").Value
            If AvisaAEncargado Then
                GrabaMensaje(dbm, Mifecha, MiTextoMensaje, rsh.Fields("Maquina").Value, MiNombreEnc)
            End If
            ' A supervisor who is the same person as the responsible one is skipped, so that
            ' person does not get the message twice. The supervisor's row stores the responsible
            ' person's name, not the supervisor's.
            If AvisaASupervisor And MiSup <> "" And MiSup <> rsh.Fields("MiNumero").Value Then
                rsh.Close()
                rsh = dbh.OpenRecordset("Select Maquina from RespEstudio where numero='" & Replace(MiSup, "'", "''") & "'")
                If Not rsh.EOF Then GrabaMensaje(dbm, Mifecha, MiTextoMensaje, rsh.Fields("Maquina").Value, MiNombreEnc)
            End If
        Else
            ' This query omits the Activo filter, so an inactive responsible person still leads to
            ' their supervisor. Here the supervisor's own Nombre is stored.
            rsh = dbh.OpenRecordset("Select Super from Clientes, Respestudio where resp_cyc=respestudio.numero and clientes.Numero='" & Replace(NroCliente, "'", "''") & "'")
            If Not rsh.EOF Then
                MiSup = rsh.Fields("Super").Value.ToString
                If MiSup <> "" Then
                    rsh.Close()
                    rsh = dbh.OpenRecordset("Select Nombre, Maquina from RespEstudio where numero='" & Replace(MiSup, "'", "''") & "'")
                    If Not rsh.EOF Then GrabaMensaje(dbm, Mifecha, MiTextoMensaje, rsh.Fields("Maquina").Value, rsh.Fields("Nombre").Value)
                Else
                    MsgBox("No se pudo enviar el siguiente mensaje interno: " & MiTextoMensaje & vbCrLf & vbCrLf & "No se pudo asociar el cliente a un responsable contable.", MsgBoxStyle.Exclamation)
                End If
            Else
                MsgBox("No se pudo enviar el siguiente mensaje interno: " & MiTextoMensaje & vbCrLf & vbCrLf & "No se pudo asociar el cliente a un responsable contable.", MsgBoxStyle.Exclamation)
            End If
        End If
        Finally
            Try
                If Not IsNothing(rsh) Then rsh.Close()
            Catch
            End Try
            dbh.Close()
            If Not IsNothing(dbm) Then dbm.Close()
        End Try
    End Sub
    Private Sub GrabaMensaje(ByVal Midb As DAO.Database, ByVal MiFecha As Date, ByVal TxMsg As String, ByVal MiPara As String, ByVal MiNombrePara As String)
        ' Acts as a duplicate check: same sender (UID from its third character on), same calendar
        ' day, same text and same recipient. Apostrophes in the text become '´' both here and in
        ' the insert, so the comparison matches what was stored.
        Dim rs As DAO.Recordset = Midb.OpenRecordset("Select * from Mensajes where de='" & Replace(Mid(Declaraciones.UID, 3), "'", "''") & "' and datevalue(fecha)=datevalue(cdate('" & MiFecha & "')) and mensaje='" & Replace(TxMsg, "'", "´") & "' and para='" & Replace(MiPara, "'", "''") & "'")
        ' Inserts only when the check found nothing, so repeating the same message on the same day
        ' has no effect.
        If rs.EOF Then Midb.Execute("Insert into mensajes (de, fecha, mensaje, para, nombre) values ('" & Replace(Mid(Declaraciones.UID, 3), "'", "''") & "', cdate('" & MiFecha & "'), '" & Replace(TxMsg, "'", "´") & "', '" & Replace(MiPara, "'", "''") & "', '" & Replace(MiNombrePara, "'", "''") & "')")
        rs.Close()
    End Sub
    Public Sub MuestraForm(MiForm As Form)
        MiForm.Show()
        MiForm.BringToFront()
    End Sub
    ''' <summary>
    ''' Aligns the late-bound MiTx over column MiCol: one pixel wider than the column and one pixel
    ''' to its left, measured from the grid's Left. When the column's display rectangle starts at 0,
    ''' the box is moved to -100 to get it out of view.
    ''' </summary>
    Public Sub UbicaTx(MiDGV As DataGridView, MiCol As String, MiTx As Object)
        Dim MiCelda As Rectangle = MiDGV.GetColumnDisplayRectangle(MiDGV.Columns(MiCol).Index, False)
        MiTx.Width = MiDGV.Columns(MiCol).Width + 1
        If MiCelda.Left = 0 Then
            MiTx.Left = -100
        Else
            MiTx.Left = MiDGV.Left + MiCelda.Left - 1
        End If
    End Sub
    Public Sub ClickLikeWeb(ByVal MiForm As Form, MiP As Point)
        Dim MiRec As Rectangle
        Dim MiTS As ToolStrip
        ' Bounds of ToolStrip items are relative to the strip, so each one is shifted by the
        ' strip's Left/Top before being tested against the form point MiP.
        If TypeOf MiForm.GetChildAtPoint(MiP) Is ToolStrip Then
            MiTS = MiForm.GetChildAtPoint(MiP)
            For Each MiItem As ToolStripItem In MiTS.Items
                If MiItem.Visible Then
                    MiRec = MiItem.Bounds
                    MiRec.Y += MiTS.Top
                    MiRec.X += MiTS.Left
                    If MiRec.Contains(MiP) Then
                        ' Clears the shared LastFocused first, so a stale name from an earlier
                        ' click is never kept. It then records the active control's name only if
                        ' that control can take focus.
                        LastFocused = Nothing
                        If Not IsNothing(MiForm.ActiveControl) Then If MiForm.ActiveControl.CanFocus Then LastFocused = MiForm.ActiveControl.Name
                        MiTS.Focus()
                        Exit For
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' The Owner must be set when TraeOwnerFrente is True. Holding Ctrl while leaving runs
    ''' Principal's close handler and then End stops the whole application.
    ''' </summary>
    Public Sub SaleForm(ByVal MiForm As Form, TraeOwnerFrente As Boolean)
        If TraeOwnerFrente Then MiForm.Owner.BringToFront()
        MiForm.Dispose()
        If My.Computer.Keyboard.CtrlKeyDown Then Principal.Principal_FormClosed(Nothing, Nothing) : End
    End Sub
    Public Sub LinkBancos(ByVal Tipo As String, Clave1 As String, Clave2 As String, Clave3 As String)
        Dim Elhilo = New HiloClaves
        Elhilo.TX0 = Tipo
        Elhilo.TX1 = Clave1
        Elhilo.TX2 = Clave2
        Elhilo.TX3 = Clave3
        Cursor.Current = Cursors.WaitCursor
        ' Thread start needs a parameterless method, so the arguments travel in the HiloClaves
        ' fields. The caller returns at once, while the browser session runs on its own STA
        ' thread, set before Start.
        Dim elthread = New System.Threading.Thread(AddressOf Elhilo.HiloClave)
        elthread.SetApartmentState(Threading.ApartmentState.STA)
        elthread.Start()
    End Sub
    ''' <summary>
    ''' Carries LinkBancos' arguments to the thread that runs HiloClaveBancos.
    ''' </summary>
    Private Class HiloClaves
        Public TX0, TX1, TX2, TX3 As String
        Public Sub HiloClave()
            HiloClaveBancos(TX0, TX1, TX2, TX3)
        End Sub
    End Class
    ''' <summary>
    ''' Selects a login page by exact Tipo text, fills its fields with the Clave values and submits.
    ''' How many Claves are used depends on the case. An unknown Tipo opens the browser but
    ''' navigates nowhere.
    ''' </summary>
    Private Sub HiloClaveBancos(ByVal Tipo As String, Clave1 As String, Clave2 As String, Clave3 As String)
        If Not ExisteDllChrome() Then Exit Sub
        Dim MiService = ChromeDriverService.CreateDefaultService()
        Dim chromeopt As New ChromeOptions
        chromeopt.AddExcludedArgument("ignore-certificate-errors")
        chromeopt.AddArgument("disable-infobars")
        ' Files the session downloads go to MiDownPath.
        chromeopt.AddUserProfilePreference("download.default_directory", MiDownPath)
        chromeopt.AddArguments("--window-position=-10,0")

        MiService.HideCommandPromptWindow = True

        Dim WD As ChromeDriver
        Dim prID As Integer
        Try
            WD = New ChromeDriver(MiService, chromeopt)
            ' Each FindElement below retries for up to 400 ms before throwing; inner failures are
            ' swallowed by the inner Catch, so a failed login step ends silently.
            WD.Manage.Timeouts.ImplicitWait = TimeSpan.FromMilliseconds(400)

            ' The driver's process id is kept so that only this session's chromedriver is killed
            ' below. If driver creation fails, prID stays 0 and no process matches.
            prID = MiService.ProcessId

            Try

                Select Case Tipo
                    Case "Supervielle (empresas)"
                        WD.Navigate.GoToUrl("https://empresas.supervielle.com.ar/obe/login")
                        WD.FindElement(By.Id("identification")).Clear()
                        WD.FindElement(By.Id("identification")).SendKeys(Clave1)
                        WD.FindElement(By.Id("password")).Clear()
                        WD.FindElement(By.Id("password")).SendKeys(Clave2)
                        WD.FindElement(By.Id("btn_ingresar")).Click()
                    Case "Supervielle (personas)"
                        WD.Navigate.GoToUrl("https://personas.supervielle.com.ar/LoginNuevo.aspx")
                        WD.FindElement(By.Id("ctl00_MainHolder_LoginDocNumber")).Clear()
                        WD.FindElement(By.Id("ctl00_MainHolder_LoginDocNumber")).SendKeys(Clave1)
                        WD.FindElement(By.Id("ctl00_MainHolder_LoginUser")).Clear()
                        WD.FindElement(By.Id("ctl00_MainHolder_LoginUser")).SendKeys(Clave2)
                        WD.FindElement(By.Id("ctl00_MainHolder_LoginPassword")).Clear()
                        WD.FindElement(By.Id("ctl00_MainHolder_LoginPassword")).SendKeys(Clave3)
                        WD.FindElement(By.Id("ctl00_MainHolder_button")).Click()
                    Case "ICBC"
                        WD.Navigate.GoToUrl("https://www.multipay.com.ar")
                        CambioFrame(WD, "", 0, 25)
                        WD.FindElement(By.Id("empresaNumDoc")).Clear()
                        WD.FindElement(By.Id("empresaNumDoc")).SendKeys(Clave1)
                        WD.FindElement(By.Id("username")).Clear()
                        WD.FindElement(By.Id("username")).SendKeys(Clave2)
                        WD.FindElement(By.XPath("//*[contains(text(), 'Siguiente')]")).Click()
                        ' The password field appears only after the first step is submitted, so
                        ' the code pauses 1.5 s before filling it.
                        System.Threading.Thread.Sleep(1500)
                        WD.FindElement(By.Id("passwd")).Clear()
                        WD.FindElement(By.Id("passwd")).SendKeys(Clave3)
                        GetWebElement(WD, By.XPath("//*[contains(text(), 'Ingresar')]"), 25).Click()
                    Case "Zebra"
                        WD.Navigate.GoToUrl("https://zebra.creditomagico.com.ar/zebra-webui/seguridad/login")
                        WD.FindElement(By.Name("username")).Clear()
                        WD.FindElement(By.Name("username")).SendKeys(Clave1)
                        WD.FindElement(By.Name("password")).Clear()
                        WD.FindElement(By.Name("password")).SendKeys(Clave2)
                        WD.FindElement(By.XPath("//*[contains(text(), 'Ingresar')]")).Click()

                End Select

            Catch Ex As Exception
            End Try

        Catch Ex As Exception
            ' Reached only when the driver cannot be created or configured; login step errors
            ' never get here.
            MsgBox("Actualice Chrome y EC-Gestión: " & Err.Description & vbCrLf & Ex.Message, MsgBoxStyle.Exclamation)
        End Try

        Dim myProcess As Process
        ' Walks the chromedriver processes and kills the one started here. Errors such as the
        ' process having already exited are ignored.
        For Each myProcess In Process.GetProcessesByName("chromedriver")
            Try
                If myProcess.Id = prID Then
                    myProcess.Kill()
                    myProcess.WaitForExit()
                    Exit For
                End If
            Catch

            End Try
        Next
    End Sub
End Module
