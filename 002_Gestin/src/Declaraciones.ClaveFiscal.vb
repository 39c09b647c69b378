Imports DAO

Partial Module Declaraciones

    ''' <summary>
    ''' Appends renewal instructions to the caller's string, which is passed ByRef, only when it
    ''' contains "Certificado expirado". Any other text is left unchanged.
    ''' </summary>
    Public Sub DepuroRespuestasSCR(ByRef MiTexto As String)
        If InStr(MiTexto, "Certificado expirado") > 0 Then MiTexto &= vbCrLf & vbCrLf & "Los certificados necesarios para acceder al web service de AFIP tienen una duración limitada. Solicite a " & NombreE & " los nuevos archivos 'ECPrivada.key' y 'ECProducción.crt', que deben ser copiados en la siguiente carpeta: '" & MiRutaS & "'."
    End Sub
    ''' <summary>
    ''' Waits 1.5 s and then polls every 150 ms until File.OpenWrite succeeds. OpenWrite asks for
    ''' exclusive write access, so the open keeps failing while another process still holds the
    ''' file. There is no timeout, so the wait lasts until the open succeeds.
    ''' </summary>
    Public Sub EsperaMientrasAbierto(Path As String)
        Dim Loop1 As Boolean = True
        System.Threading.Thread.Sleep(1500)
        While Loop1
            Try
                Dim fs As System.IO.FileStream = System.IO.File.OpenWrite(Path)
                fs.Close()
                Loop1 = False
            Catch
            End Try
            System.Threading.Thread.Sleep(150)
        End While
    End Sub
    ''' <summary>
    ''' Returns True and warns the user when the period limits stored in FEmpres no longer match the
    ''' Limite and CierreIVA globals. In that case the globals are first refreshed from the table,
    ''' then the recordset and database are closed, and ActualizaPeriodo runs. It returns False when
    ''' both values still match, so a caller goes ahead only on False.
    ''' </summary>
    Public Function CambioCierre() As Boolean
        Dim db As Database
        Dim RsE As Recordset
        db = ConectarBD(MiRuta)

        RsE = db.OpenRecordset("Select top 1 subdiario, cierreiva from " & MNube & "FEmpres", RecordsetTypeEnum.dbOpenSnapshot)
        If RsE(0).Value <> Limite Or RsE(1).Value <> CierreIVA Then
            Limite = CInt(RsE!subdiario)
            ' Limite is read as yyyymm, so 202403 gives Limitet "03/2024". Limited then adds one
            ' month to the parsed date and subtracts one OA day, which gives the last day of that
            ' month: 1 April 2024 minus one day is 31 March 2024.
            Limitet = Right(Limite, 2) & "/" & Left(Limite, 4)
            Limited = Date.FromOADate(DateAdd(DateInterval.Month, 1, CDate(Limitet)).ToOADate - 1)
            CierreIVA = CInt(RsE!cierreiva)
            RsE.Close()
            db.Close()
            ActualizaPeriodo()
            MsgBox("Imposible proceder. Otro operador ha efectuado algún 'cierre' de períodos activos. Cancele esta operación y re-intente nuevamente su ingreso.", vbCritical, Nothing)
            Return True
        End If
        RsE.Close()
        db.Close()
        Return False
    End Function
    ''' <summary>
    ''' Nothing is written when NroEmpresa is Nothing, so the last stored client is kept.
    ''' </summary>
    Public Sub GuardaCliente()
        If Not IsNothing(NroEmpresa) Then
            SaveSetting("EC-Estudios", "Settings", "UltimoClienteGeneral", NroEmpresa)
        End If
    End Sub
    ''' <summary>
    ''' Prints MiForm through the shared Principal.PrintForm1 with 40-unit margins on every side,
    ''' and sets orientation from Horizontal. The print action is changed only when VistaPrevia is
    ''' False, so a True value leaves whatever action PrintForm1 already has.
    ''' </summary>
    Public Sub ImprimePantalla(MiForm As Form, Horizontal As Boolean, Optional VistaPrevia As Boolean = True)
        Cursor.Current = Cursors.WaitCursor
        Principal.PrintForm1.PrinterSettings.DefaultPageSettings.Margins.Left = 40
        Principal.PrintForm1.PrinterSettings.DefaultPageSettings.Margins.Right = 40
        Principal.PrintForm1.PrinterSettings.DefaultPageSettings.Margins.Top = 40
        Principal.PrintForm1.PrinterSettings.DefaultPageSettings.Margins.Bottom = 40
        If Horizontal Then Principal.PrintForm1.PrinterSettings.DefaultPageSettings.Landscape = True Else Principal.PrintForm1.PrinterSettings.DefaultPageSettings.Landscape = False
        If Not VistaPrevia Then Principal.PrintForm1.PrintAction = Printing.PrintAction.PrintToPrinter
        ' When FondoClaro is 0, the form is switched to the light Control color for the printout
        ' and then restored to RGB 70,70,70. FondoClaro is changed together with BackColor around
        ' each CambiaFondo call, and Refresh repaints the form before it is captured and again
        ' after the restore.
        If FondoClaro = 0 Then
            FondoClaro = 1
            MiForm.BackColor = SystemColors.Control
            CambiaFondo(MiForm)
            MiForm.Refresh()
            Principal.PrintForm1.Print(MiForm, CType(0, Microsoft.VisualBasic.PowerPacks.Printing.PrintForm.PrintOption))
            FondoClaro = 0
            MiForm.BackColor = Color.FromArgb(70, 70, 70)
            CambiaFondo(MiForm)
            MiForm.Refresh()
        Else
            Principal.PrintForm1.Print(MiForm, CType(0, Microsoft.VisualBasic.PowerPacks.Printing.PrintForm.PrintOption))
        End If
    End Sub
    ''' <summary>
    ''' Captures the window through its handle, places the image on the clipboard and shows a
    ''' 5-second confirmation tooltip. MiForm is late-bound as Object, so it needs Handle, Height
    ''' and ClientSize members.
    ''' </summary>
    Public Sub CopiaPantalla(MiForm As Object, MiTooltip As ToolTip, MiTlb As ToolStrip)
        Dim cap As New ScreenShot.ScreenCapture
        Dim srcImage As Image = cap.CaptureWindow(MiForm.Handle)
        Clipboard.SetImage(srcImage)
        Principal.ToolTip1.Hide(Principal.Label2)
        If Not IsNothing(MiTlb) Then
            MiTooltip.Show("Se ha copiado una imagen completa de este formulario en su portapapeles.", MiTlb, New Point(0, MiTlb.Top + MiTlb.Height), 5000)
        Else
            ' Without a toolstrip, the tooltip is placed just below the title bar. Height minus
            ' ClientSize.Height is the non-client height, and two border widths are then taken off
            ' it.
            MiTooltip.Show("Se ha copiado una imagen completa de este formulario en su portapapeles.", MiForm, New Point(0, MiForm.Height - MiForm.ClientSize.Height - SystemInformation.BorderSize.Width * 2), 5000)
        End If
    End Sub

    ''' <summary>
    ''' Builds a 14-character password in a fixed pattern: one uppercase letter, seven lowercase
    ''' letters and six digits. The character sets leave out I, O, l, o, 0 and 1.
    ''' </summary>
    Private Function GeneraClaveFiscal() As String
        Const Mayus As String = "ABCDEFGHJKLMNPQRSTUVWXYZ"
        Const Minus As String = "abcdefghijkmnpqrstuvwxyz"
        Const Digitos As String = "23456789"
        Dim sb As New System.Text.StringBuilder
        Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider
            sb.Append(CaracterAzar(rng, Mayus))
            For i As Integer = 1 To 7
                sb.Append(CaracterAzar(rng, Minus))
            Next
            For i As Integer = 1 To 6
                sb.Append(CaracterAzar(rng, Digitos))
            Next
        End Using
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Uses rejection sampling so every character of Juego is equally likely. Tope is the largest
    ''' multiple of the set size that fits in 256. For 24 characters, 256 Mod 24 = 16 and Tope =
    ''' 240, so bytes 240 to 255 are drawn again and each character gets exactly 10 of the 240
    ''' accepted values. For 8 digits, Tope is 256 and no byte is rejected.
    ''' </summary>
    Private Function CaracterAzar(rng As System.Security.Cryptography.RandomNumberGenerator, Juego As String) As Char
        Dim b(0) As Byte
        Dim Tope As Integer = 256 - (256 Mod Juego.Length)
        Do
            rng.GetBytes(b)
        Loop While b(0) >= Tope
        Return Juego(b(0) Mod Juego.Length)
    End Function

    ''' <summary>
    ''' Formats any date CDate accepts as year and zero-padded month, so a date in March 2024 gives
    ''' "202403".
    ''' </summary>
    Public Function FechaaCadena6(ByVal MiFecha As String) As String
        FechaaCadena6 = Year(CDate(MiFecha)) & Right("00" & Month(CDate(MiFecha)), 2)
    End Function

    ''' <summary>
    ''' Logs into the AFIP portal in Chrome through Selenium, using the CUIT and password stored
    ''' under the current NroEmpresa. Rol chooses the system requested at login and the steps that
    ''' follow: 10 to 19 use "rcel", 20 to 29 use "mcmp", and any other value only logs in. The
    ''' chromedriver process is then killed by its recorded PID.
    ''' </summary>
    Public Sub ClaveFiscal(Optional Rol As Byte = 0)
        Dim CuitF As String = GetSetting("EC Gestión" & NroEmpresa, "Settings", "CUIT", "")
        Dim ClaveF As String = GetSetting("EC Gestión" & NroEmpresa, "Settings", "ClaveF", "")
        If Not ExisteDllChrome() Then Exit Sub
        Dim MiChromeDriverService As OpenQA.Selenium.Chrome.ChromeDriverService
        MiChromeDriverService = OpenQA.Selenium.Chrome.ChromeDriverService.CreateDefaultService()
        Dim options As OpenQA.Selenium.Chrome.ChromeOptions
        options = New OpenQA.Selenium.Chrome.ChromeOptions
        options.AddExcludedArgument("ignore-certificate-errors")
        options.AddArgument("disable-infobars")
        ' Files exported later in this method are downloaded into the VEPs folder under MiEscPath.
        options.AddUserProfilePreference("download.default_directory", IO.Path.Combine(MiEscPath, "VEPs"))
        options.AddArguments("--window-position=-10,0")
        ' In automated runs, the window is given a 1920×1080 size, placed at vertical position
        ' 2000, and images are blocked through the content setting value 2.
        If HayAutomatismo Then
            options.AddArguments("--window-size=1920,1080")
            options.AddArguments("--start-maximized")
            options.AddArguments("--window-position=0,2000")
            options.AddUserProfilePreference("profile.default_content_setting_values.images", 2)
        End If
        MiChromeDriverService.HideCommandPromptWindow = True
        ' PidChromeDriver stays 0 if the driver cannot be created, so the cleanup loop at the end
        ' then matches no process.
        Dim PidChromeDriver As Integer 'it stores the driver service Id which can help us kill it programming.
        Dim driver As OpenQA.Selenium.Chrome.ChromeDriver

        Try
            driver = New OpenQA.Selenium.Chrome.ChromeDriver(MiChromeDriverService, options)
            ' Every FindElement retries for up to 400 ms before it throws, which keeps the probing
            ' Try/Catch blocks below short.
            driver.Manage.Timeouts.ImplicitWait = TimeSpan.FromMilliseconds(400)
            PidChromeDriver = MiChromeDriverService.ProcessId
            Try
                Dim tit As String = ""
                Select Case Rol
                    Case 10 To 19
                        tit = "rcel"
                    Case 20 To 29
                        tit = "mcmp"
                End Select
                If tit <> "" Then tit = "?action=SYSTEM&system=" & tit
                driver.Navigate.GoToUrl("https://auth.afip.gob.ar/contribuyente_/login.xhtml" & tit)
                ' The login is a two-step form: the CUIT is typed without hyphens and Siguiente is
                ' clicked, then the password is typed and Ingresar is clicked.
                driver.FindElement(OpenQA.Selenium.By.Name("F1:username")).SendKeys(Replace(CuitF, "-", ""))
                driver.FindElement(OpenQA.Selenium.By.Name("F1:btnSiguiente")).Click()
                driver.FindElement(OpenQA.Selenium.By.Name("F1:password")).SendKeys(ClaveF)
                driver.FindElement(OpenQA.Selenium.By.Name("F1:btnIngresar")).Click()
                ' The forced password change is handled only in automated runs that have MIRutaECE
                ' set, and only when the page body shows AFIP's change prompt.
                If HayAutomatismo Then
                    If MIRutaECE <> "" Then
                        If InStr(driver.FindElement(OpenQA.Selenium.By.TagName("body")).Text, "Por medidas de seguridad tenés que cambiar tu contraseña") > 0 Then
                            Dim MiCuit As String
                            ' Rebuilds the hyphenated CUIT used in Clientes, so "20123456789"
                            ' becomes "20-12345678-9". This expects CuitF to hold 11 digits
                            ' without hyphens.
                            MiCuit = Left(CuitF, 2) & "-" & Mid(CuitF, 3, 8) & "-" & Right(CuitF, 1)
                            GetWebElement(driver, OpenQA.Selenium.By.Name("F1:j_idt41"), 25).Click()
                            GetWebElement(driver, OpenQA.Selenium.By.Id("F1:password"), 25).SendKeys(ClaveF)
                            Dim NuevaC As String = GeneraClaveFiscal()
                            GetWebElement(driver, OpenQA.Selenium.By.Id("F1:newpassword"), 25).SendKeys(NuevaC)
                            GetWebElement(driver, OpenQA.Selenium.By.Id("F1:renewpassword"), 25).SendKeys(NuevaC)
                            GetWebElement(driver, OpenQA.Selenium.By.Id("F1:continuar"), 25).Click()

                            Dim db As Database
                            Dim Rs2 As Recordset

                            Dim Rs3 As Recordset
                            db = ConectarBD(MIRutaECE & "\Herramientas.mdb")
                            ' The new password is saved to Clientes.RG1345 for that CUIT. NuevaC
                            ' holds only letters and digits, so it is written into the SQL literal
                            ' without escaping.
                            db.Execute("Update Clientes set RG1345='" & NuevaC & "' where cuit='" & Replace(MiCuit, "'", "''") & "'")
                            ' Rows whose mail has no "@" are treated as phone numbers for this
                            ' client. When there are none, the new password goes out as an
                            ' internal message for the client number instead.
                            Rs3 = db.OpenRecordset("Select mail, nombre from EMail, EmailTipo, Clientes where vínculo=numero and mail=mailv and cliente=clientev and nombre=nombrem and CUIT='" & Replace(MiCuit, "'", "''") & "' and instr(mail,'@')=0")
                            If Rs3.EOF Then
                                Rs3.Close()
                                Rs3 = db.OpenRecordset("Select * from Clientes where CUIT='" & Replace(MiCuit, "'", "''") & "'")
                                EnviaMensajeInternoEC(Rs3!Numero, "CAMBIO CLAVE AFIP:" & vbCrLf &
                                                      "El sistema ha cambiado la clave fiscal (AFIP) de " & Rs3!Numero & "-" & Rs3!Nombre.ToString.ToUpper & ", pero no pudo notificar al cliente (no tiene registrado un número de celular personal)." & vbCrLf &
                                                      "Favor notificar el siguiente texto a las personas que utilicen la citada clave:" & vbCrLf & vbCrLf &
                                                      "Estimado cliente:" & vbCrLf & vbCrLf &
                                                      "La página de AFIP nos ha requerido el cambio de la clave fiscal de " & Rs3!nombre & "." & vbCrLf & vbCrLf &
                                                      "La nueva contraseña es:  *" & NuevaC & "*", False, True)
                            Else
                                ' Queues one SMS row per number unless a row with the same number
                                ' and text already exists for today, so a repeated run on the same
                                ' day does not queue it twice. The text goes between double
                                ' quotes, with inner quotes doubled.
                                Do Until Rs3.EOF
                                    Dim Texto As String = "*Cambio clave fiscal AFIP:*" & vbCrLf &
                                                      "La página de AFIP nos ha requerido el cambio de la clave fiscal de " & Rs3!nombre & "." & vbCrLf &
                                                      "La nueva contraseña es:  *" & NuevaC & "*" & vbCrLf & vbCrLf &
                                    "Este mensaje ha sido enviado ÚNICAMENTE al titular del CUIT. No olvide re-enviar este mensaje a otros usuarios de su clave fiscal."
                                    Rs2 = db.OpenRecordset("Select * from SMS where datevalue(fecha)=datevalue(now()) and micelu='" & Replace(Rs3!mail.ToString, "'", "''") & "' and mitext=" & Chr(34) & Replace(Texto, Chr(34), Chr(34) & Chr(34)) & Chr(34))
                                    If Rs2.EOF Then
                                        Rs2.AddNew()
                                        Rs2!Fecha = Now()
                                        Rs2!MiCelu = Rs3!mail
                                        Rs2!mitext = Texto
                                        Rs2!Enviado = Now()
                                        Rs2.Update()
                                        Rs2.Close()
                                    End If
                                    Rs3.MoveNext()
                                Loop
                            End If
                            Rs3.Close()
                            db.Close()
                        End If
                    End If
                End If
                ' From here on, the steps depend on Rol and run on the page left by the login.
                Select Case Rol
                    Case 10 To 19
                        ' Checks up to six elements whose onclick contains the index j and keeps
                        ' the one whose value is most similar to Usuario. The scan stops at the
                        ' first index with no element. Because semax starts at -1, the first
                        ' element found always becomes the choice, and imax stays 0 if none is
                        ' found.
                        Dim simi(5) As Single, semax As Single = -1, imax As Integer = 0
                        Dim W As String
                        For j As Integer = 0 To 5
                            Try
                                simi(j) = GetSimilarity(Usuario.ToUpper, driver.FindElement(OpenQA.Selenium.By.XPath("//*[contains(@onclick, '" & j & "')]")).GetAttribute("value")).ToString.ToUpper
                                If simi(j) > semax Then
                                    semax = simi(j)
                                    imax = j
                                    System.Threading.Thread.Sleep(200)
                                End If
                            Catch
                                Exit For
                            End Try
                        Next
                        GetWebElement(driver, OpenQA.Selenium.By.XPath("//*[contains(@onclick, '" & imax & "')]"), 25).Click()
                        ' Rol 10 opens invoice generation and selects the point of sale from the
                        ' first four characters of PosicionIva.CbPV.Text. Rol 15 opens
                        ' consultations for the Controldi to Controld range and exports the list.
                        If Rol = 10 Then
                            GetWebElement(driver, OpenQA.Selenium.By.Id("btn_gen_cmp"), 25).Click()
                            GetWebElement(driver, OpenQA.Selenium.By.Id("puntodeventa"), 25).Click()
                            GetWebElement(driver, OpenQA.Selenium.By.Id("puntodeventa"), 25).SendKeys(Left(PosicionIva.CbPV.Text, 4))
                            GetWebElement(driver, OpenQA.Selenium.By.Id("puntodeventa"), 25).Click()
                        ElseIf Rol = 15 Then
                            GetWebElement(driver, OpenQA.Selenium.By.Id("btn_consultas"), 25).Click()
                            GetWebElement(driver, OpenQA.Selenium.By.Id("fed"), 25).Clear()
                            GetWebElement(driver, OpenQA.Selenium.By.Id("fed"), 25).SendKeys(Controldi)
                            GetWebElement(driver, OpenQA.Selenium.By.Id("feh"), 25).Clear()
                            GetWebElement(driver, OpenQA.Selenium.By.Id("feh"), 25).SendKeys(Controld)
                            Try
                                GetWebElement(driver, OpenQA.Selenium.By.Id("puntodeventa"), 10).SendKeys(Left(PosicionIva.CbPV.Text, 4))
                            Catch
                                ' PosicionIva.Tag carries the outcome back to the caller. Exit
                                ' Select skips the export when the point-of-sale field cannot be
                                ' filled.
                                PosicionIva.Tag = "No hay punto de venta RCEL habilitado en AFIP."
                                Exit Select
                            End Try
                            GetWebElement(driver, OpenQA.Selenium.By.XPath("//*[contains(@onclick, 'validarCampos();')]"), 25).Click()
                            GetWebElement(driver, OpenQA.Selenium.By.XPath("//*[contains(@onclick, 'exportarListaComprobantes.do?t=z')]"), 25).Click()
                            System.Threading.Thread.Sleep(3000)
                            W = driver.FindElement(OpenQA.Selenium.By.TagName("body")).Text
                            If InStr(W, "No se ha podido generar el archivo de Duplicados") <> 0 Then PosicionIva.Tag = "No hay comprobantes a importar."
                            System.Threading.Thread.Sleep(2000)
                        End If
                    ' If the page does not already show the service notice and the company's Cuit,
                    ' the code tries to switch the represented person. It first clicks the second
                    ' element containing the Cuit and falls back to the first. All failures here
                    ' are ignored.
                    Case 20 To 29
                        System.Threading.Thread.Sleep(2000)
                        Try
                            driver.FindElement(OpenQA.Selenium.By.XPath("//*[contains(text(), 'en cuenta que desde este servicio solamente')]"))
                            driver.FindElement(OpenQA.Selenium.By.XPath("//*[contains(*, '" & Cuit & "')]"))
                        Catch
                            Try
                                Try
                                    driver.FindElement(OpenQA.Selenium.By.XPath("//*[contains(@title, 'Cambiar persona representada')]")).Click()
                                Catch
                                End Try
                                Try
                                    GetWebElement(driver, OpenQA.Selenium.By.XPath("(//*[contains(text(), '" & Cuit & "')])[2]"), 3).Click()
                                Catch
                                    GetWebElement(driver, OpenQA.Selenium.By.XPath("//*[contains(text(), '" & Cuit & "')]"), 3).Click()
                                End Try
                                System.Threading.Thread.Sleep(2000)
                            Catch
                            End Try
                        End Try
                        ' Rol 20 opens received vouchers and Rol 21 opens issued ones. The date
                        ' range is typed as "from - to", followed by Tab to confirm it.
                        If Rol = 20 Then GetWebElement(driver, OpenQA.Selenium.By.XPath("//*[contains(text(), 'Comprobantes Recibidos')]"), 25).Click() Else If Rol = 21 Then GetWebElement(driver, OpenQA.Selenium.By.XPath("//*[contains(text(), 'Comprobantes Emitidos')]"), 25).Click()
                        GetWebElement(driver, OpenQA.Selenium.By.Id("fechaEmision"), 25).Clear()
                        GetWebElement(driver, OpenQA.Selenium.By.Id("fechaEmision"), 25).SendKeys(Controldi & " - " & Controld & OpenQA.Selenium.Keys.Tab)
                        If HayAutomatismo Then
                            ' Par1Automatismo lists points of sale separated by ";". Each
                            ' non-blank entry is typed as a token followed by Tab. An empty value
                            ' or "0000" adds no point-of-sale filter.
                            If Par1Automatismo <> "" And Par1Automatismo <> "0000" Then
                                Dim Nros() As String = Par1Automatismo.Split({";"}, StringSplitOptions.None)
                                For Each Q As String In Nros
                                    If Q.Trim <> "" Then
                                        GetWebElement(driver, OpenQA.Selenium.By.Id("puntoVentaToken-tokenfield"), 25).SendKeys(Q)
                                        GetWebElement(driver, OpenQA.Selenium.By.Id("puntoVentaToken-tokenfield"), 25).SendKeys(OpenQA.Selenium.Keys.Tab)
                                    End If
                                Next
                            End If
                        End If
                        GetWebElement(driver, OpenQA.Selenium.By.Id("buscarComprobantes"), 25).Click()
                        GetWebElement(driver, OpenQA.Selenium.By.XPath("(//*[contains(@title, 'Exportar como CSV')])"), 25).Click()
                        ' The CSV export downloads into the VEPs folder, and the 2-second pause
                        ' gives the download time to start before the browser is closed.
                        System.Threading.Thread.Sleep(2000)

                End Select
            Catch
            End Try
            ' Chrome is closed only in automated runs. Interactive sessions keep the browser open
            ' for the user.
            If HayAutomatismo Then
                Try
                    driver.Close()
                    driver.Quit()
                Catch
                End Try
            End If
        Catch ex As Exception
            ' Reached when the driver cannot be started or a step outside the inner Try fails. The
            ' message shows both Err.Description and the exception text.
            MsgBox("Actualice Chrome y EC-Gestión: " & Err.Description & vbCrLf & ex.Message, vbExclamation)
        End Try
        ' Kills only the chromedriver process whose Id matches the one recorded for this session,
        ' so other driver instances are not touched.
        For Each MiProceso As Process In Process.GetProcessesByName("chromedriver")
            Try
                If MiProceso.Id = PidChromeDriver Then
                    MiProceso.Kill()
                    MiProceso.WaitForExit()
                    Exit For
                End If
            Catch
            End Try
        Next
    End Sub

End Module
