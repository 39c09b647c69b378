Option Strict Off
Option Explicit On

Imports System.IO
Imports DAO
Imports System.Text
Imports System.Net
Imports System.IO.IsolatedStorage
Imports System.Security
Imports Microsoft.VisualBasic
Imports System.Diagnostics
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Math

Friend Class UpdateSV
  Inherits System.Windows.Forms.Form
  Delegate Sub ChangeTextsSafe(length As Long, position As Integer, percent As Integer, speed As Double)
  Delegate Sub DownloadCompleteSafe(cancelled As Boolean)
  Private ReadOnly Mdb As New DBEngine
  ''' <summary>
  ''' Shared state for the current download: DownloadFile sets all three, BackgroundWorker1_DoWork
  ''' reads the URL and save path, and DownloadComplete uses the save and target paths to unpack or
  ''' replace. DownloadFile waits for the worker to finish, so only one set is in use at a time.
  ''' </summary>
  Private WhereToSave, FileToDownload, FileToReplace As String
  ''' <summary>
  ''' Set by the cancel-all button and reset at the start of Command2_Click. It is checked before
  ''' each download, inside the worker's read loop and while walking the client file listing.
  ''' Command1 cancels only the current file and leaves this False, so the remaining downloads still
  ''' run.
  ''' </summary>
  Private CancelAll As Boolean
  'Servidor de actualizaciones; la configuración permite usar otro.
  Private ReadOnly Servidor As String = If(System.Configuration.ConfigurationManager.AppSettings("ServidorActualizaciones"), "https://www.updates.example")

  ''' <summary>
  ''' CancelAsync only raises CancellationPending. The worker sees it before its next read, deletes
  ''' the partial file and reports the download as cancelled.
  ''' </summary>
  Private Sub Command1_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
    'Cancelar descarga de un solo archivo
    BackgroundWorker1.CancelAsync()
    Command1.Enabled = False
  End Sub
  Private Sub Command2_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
    'Bajar la última versión desde internet
    Dim ArchivosTxt, cuits, Cadena As String
    Dim h As Integer
    ' The form grows so that Frame1 shows with a margin. For example, if Frame1's bottom plus its
    ' left offset passes the client height by 80 pixels, the form gets 80 pixels taller. The saved
    ' height h is restored at the end.
    Cursor.Current = Cursors.WaitCursor
    LbPercent.Text = "-"
    KbLabel.Text = "-"
    RateLabel.Text = "-"
    CancelAll = False
    h = Height
    Height = Height + (Frame1.Top + Frame1.Height + Frame1.Left - ClientRectangle.Height)
    Command2.Enabled = False
    Label1.Text = "Situación del usuario..."
    Refresh()

    Dim Mdb As Database = ConectarBD(MiRuta)
    ' Only rows with a non-empty id are reported to the server here. The later rewrite of id2
    ' walks every row of the table.
    Dim Rs As Recordset = Mdb.OpenRecordset("Select * from " + MNube + "ZPC where not isnull(id) and id<>''", RecordsetTypeEnum.dbOpenForwardOnly)
    While Not Rs.EOF
      Dim IdL As String = Rs("id").Value
      ' Each terminal adds one "1!!machine!!last 12 chars of encrypted id!!last access??" entry. A
      ' null last access is sent as today's date.
      cuits = cuits + "1!!" + Rs("maquina").Value + "!!" + Strings.Right(Encriptacion(IdL, "<ENCRYPTION_KEY>"), 12) + "!!" + CStr(IIf(IsDBNull(Rs("ultimoacceso").Value), Today, Rs("ultimoacceso").Value)) + "??"
      Rs.MoveNext()
    End While
    Rs.Close()
    Mdb.Close()

    Refresh()

    ' The loop makes up to five attempts and stops at the first non-empty reply. Only the fifth
    ' failure's message is kept in Cadena for the error box.
    i = 1
    Do
      Try
        ' The request carries UID without its first two characters, this machine's lock id, both
        ' tax ids and the terminal list built above.
        Dim uri As New Uri(Servidor & "/UpdateFull.asp?IdRed=" + Mid(UID, 3) + "&IdPc=" + IdBloqueoPuro + "&Cuit=" + Cuit + "&CuitE=" + CuitE + "&Tipo=Actualización&Terminales=" + cuits)
        Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(uri)
        Using response As System.Net.WebResponse = request.GetResponse()
          Using reader As New System.IO.StreamReader(response.GetResponseStream(), System.Text.Encoding.ASCII)
            ArchivosTxt = reader.ReadToEnd()
          End Using
          response.Close()
        End Using
        request.Abort()
      Catch ex As Exception
        If i = 5 Then Cadena = ex.Message
      End Try
      If ArchivosTxt <> "" Then Exit Do
      i = i + 1
    Loop Until i > 5
    ' The HTML wrapper, non-breaking spaces and line breaks are stripped, so the reply starts with
    ' its status. "SI" means success, empty means no connection, and any other text is shown as a
    ' server error.
    ArchivosTxt = Replace(ArchivosTxt, "<body>", "")
    ArchivosTxt = Replace(ArchivosTxt, "</body>", "")
    ArchivosTxt = Replace(ArchivosTxt, "<html>", "")
    ArchivosTxt = Replace(ArchivosTxt, "&nbsp;", "")
    ArchivosTxt = Replace(ArchivosTxt, ChrW(13) + ChrW(10), "")
    ArchivosTxt = Trim(ArchivosTxt)
    If ArchivosTxt = "" Then
      Label1.Text += ChrW(13) + ChrW(10) + "Sin conexión a Internet."
      MsgBox("Imposible actualizar. Informe este error a DataSur:" + ChrW(13) + ChrW(10) + Cadena, MsgBoxStyle.Critical)
    ElseIf Strings.Left(ArchivosTxt, 2) = "SI" Then
      Label2.Text = "Versión " + My.Application.Info.Version.Major.ToString + "." + My.Application.Info.Version.Minor.ToString + "." + My.Application.Info.Version.Build.ToString
      PictureBox2.Visible = True
      ' The licence is full when the reply contains this machine's lock id. A switch from free to
      ' full sets Terminar to 2, a restart without replacing the executable, and removes the
      ' stored status and Leame.txt. A switch from full to free also sets Terminar to 2 and calls
      ' BloquearSistema.
      If InStr(ArchivosTxt, IdBloqueoPuro) <> 0 Then
        Label1.Text += "Licencia Full "
        If Liberado = False Then
          Liberado = True
          Terminar = 2
          Try
            DeleteSetting("EC-Sistemas", "Settings", "StatusG" + NroEmpresa)
          Catch
          End Try
          If Dir(MiRutaS + "\Leame.txt") <> "" Then Kill(MiRutaS + "\Leame.txt")
        End If
      Else
        Label1.Text += "Licencia Free "
        If Liberado = True Then
          Terminar = 2
          BloquearSistema()
        End If
      End If
      ' Every row's id2 is rebuilt with dbSeeChanges. The row counts as licensed when the last 12
      ' characters of its encrypted id appear in the server reply, and MiTextBloqueo gets True or
      ' False to match.
      Mdb = ConectarBD(MiRuta)
      Rs = Mdb.OpenRecordset("Select * from " + MNube + "ZPC", RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges)
      While Rs.EOF = False
        Rs.Edit()
        If InStr(ArchivosTxt, Strings.Right(Encriptacion(Rs("id").Value.ToString, "<ENCRYPTION_KEY>"), 12)) <> 0 Then
          Rs("id2").Value = Encriptacion(Encriptacion(Rs("id").Value.ToString, "<ENCRYPTION_KEY>") + MiTextBloqueo(True), "<ENCRYPTION_KEY>")
        Else
          Rs("id2").Value = Encriptacion(Encriptacion(Rs("id").Value.ToString, "<ENCRYPTION_KEY>") + MiTextBloqueo(False), "<ENCRYPTION_KEY>")
        End If
        Rs.Update(1, False)
        Rs.MoveNext()
      End While
      Rs.Close()
      Mdb.Close()
      ' Enabled from here on so the user can stop all the downloads below.
      CancelButton_Renamed.Enabled = True

      Label1.Text += "Ok." + ChrW(13) + ChrW(10)
      'Controlamos los archivos que deben ir en la carpeta cliente
      ControlArchivosCliente()
      'Agrego tablas/campos faltantes
      IntroduceAjustesMdb()
      'Matamos crome si estuviera ejecutandose.
      For Each Proceso As Process In Process.GetProcessesByName("chromedriver")
        ' WaitForExit makes sure the process has ended, so Chromedriver.exe is no longer in use
        ' when it is replaced below. Errors, such as a process that has already exited, are
        ' ignored.
        Try
          Proceso.Kill()
          Proceso.WaitForExit()
        Catch
        End Try
      Next

      ' Every download is guarded by CancelAll, so a cancel-all skips all the remaining steps. The
      ' True argument fetches DBAfipWS only when the local database is missing.
      If CancelAll = False Then
        Label1.Text += "Base de datos webservice... "
        DownloadFile(Servidor & "/ECSistemas/DBAfipWS.zip", MiRutaS & "\DBAfipWS.zip", MiRutaS & "\DBAfipWS.mdb", True)
      End If
      If CancelAll = False Then
        Label1.Text += "Archivo de configuraciones... "
        DownloadFile(Servidor & "/ECSistemas/GestiónExeConfig.zip", My.Application.Info.DirectoryPath & "\GestiónExeConfig.zip", My.Application.Info.DirectoryPath & "\Gestión.exe.config")
      End If
      If CancelAll = False Then
        Label1.Text += "Archivo de ayuda... "
        ' Non-zip files are saved straight over their target, because the save path and the target
        ' path are the same. DownloadComplete then has nothing to unpack.
        DownloadFile(Servidor & "/ECSistemas/HelpG.chm", My.Application.Info.DirectoryPath & "\HelpG.chm", My.Application.Info.DirectoryPath & "\HelpG.chm")
      End If
      If CancelAll = False Then
        Label1.Text += "Chromedriver... "
        DownloadFile(Servidor & "/ECSistemas/Chromedriver.zip", My.Application.Info.DirectoryPath & "\Chromedriver.zip", My.Application.Info.DirectoryPath & "\Chromedriver.exe")
      End If
      If CancelAll = False Then
        Label1.Text += "Webdriver... "
        DownloadFile(Servidor & "/ECSistemas/Webdriver.zip", My.Application.Info.DirectoryPath & "\Webdriver.zip", My.Application.Info.DirectoryPath & "\Webdriver.dll")
      End If
      If CancelAll = False Then
        Label1.Text += "RV-Common... "
        DownloadFile(Servidor & "/ECSistemas/RVCommon.zip", My.Application.Info.DirectoryPath & "\RVCommon.zip", My.Application.Info.DirectoryPath & "\Microsoft.ReportViewer.Common.dll")
      End If
      If CancelAll = False Then
        Label1.Text += "RV-DV... "
        DownloadFile(Servidor & "/ECSistemas/RVDV.zip", My.Application.Info.DirectoryPath & "\RVDV.zip", My.Application.Info.DirectoryPath & "\Microsoft.ReportViewer.DataVisualization.dll")
      End If
      If CancelAll = False Then
        Label1.Text += "RV-POM... "
        DownloadFile(Servidor & "/ECSistemas/RVPOM.zip", My.Application.Info.DirectoryPath & "\RVPOM.zip", My.Application.Info.DirectoryPath & "\Microsoft.ReportViewer.ProcessingObjectModel.dll")
      End If
      If CancelAll = False Then
        Label1.Text += "RV-Sql... "
        DownloadFile(Servidor & "/ECSistemas/RVSql.zip", My.Application.Info.DirectoryPath & "\RVSql.zip", My.Application.Info.DirectoryPath & "\Microsoft.SqlServer.Types.dll")
      End If

      If CancelAll = False Then
        Label1.Text += "ShowMyPC... "
        DownloadFile(Servidor & "/ECSistemas/SMPC.exe", My.Application.Info.DirectoryPath & "\SMPC.exe", My.Application.Info.DirectoryPath & "\SMPC.exe")
      End If

      If CancelAll = False Then
        Label1.Text += "ATM Simplificados... "
        DownloadFile(Servidor & "/ECSistemas/mum.zip", My.Application.Info.DirectoryPath & "\mum.zip", My.Application.Info.DirectoryPath & "\mum.txt")
      End If
      If CancelAll = False Then
        Label1.Text += "ATM Inscriptos... "
        DownloadFile(Servidor & "/ECSistemas/ib.zip", My.Application.Info.DirectoryPath & "\ib.zip", My.Application.Info.DirectoryPath & "\ib.txt")
      End If
      If CancelAll = False Then
        Label1.Text += "ATM Alícuotas... "
        DownloadFile(Servidor & "/ECSistemas/RetIIBB.zip", My.Application.Info.DirectoryPath & "\RetIIBB.zip", My.Application.Info.DirectoryPath & "\RetIIBB.mdb")
      End If

      If CancelAll = False Then
        Label1.Text += "Fuente Code25... "
        DownloadFile(Servidor & "/ECSistemas/code25I.zip", My.Application.Info.DirectoryPath & "\code25I.zip", My.Application.Info.DirectoryPath & "\Code25I.ttf")
      End If

      If CancelAll = False Then
        Label1.Text += "EC-Gestión... "
        ' The old archive is deleted first, so its presence afterwards proves it was downloaded in
        ' this run. DownloadComplete also sets Terminar to 1 for this path.
        If Dir(My.Application.Info.DirectoryPath + "\Gestión.rar") <> "" Then Kill(My.Application.Info.DirectoryPath + "\Gestión.rar")
        DownloadFile(Servidor & "/ECSistemas/Gestión.rar", My.Application.Info.DirectoryPath & "\Gestión.rar", My.Application.Info.DirectoryPath & "\Gestión.exe")
        If File.Exists(My.Application.Info.DirectoryPath + "\Gestión.rar") Then
          Label1.Text += "EC-Gestión actualizado !"
        Else
          If CancelAll Then
            Label1.Text += "No se pudo actualizar el sistema !"
          Else
            ' With no archive and no cancel, a log ending in "Ok." plus a line break means
            ' DownloadFile judged the executable current, so nothing is added. Any other ending,
            ' such as an error message, reports a failed update.
            If Strings.Right(Label1.Text, 5) = "Ok." + ChrW(13) + ChrW(10) Then
            Else
              Label1.Text += "No se pudo actualizar el sistema !"
            End If
          End If
        End If
      End If

      If CancelAll = False Then
        Label1.Text += "Descarga finalizada."
      Else
        Label1.Text += "Descarga cancelada por el usuario."
      End If
      Label1.SelectionStart = Len(Label1.Text)
      Label1.ScrollToCaret()
      Barra(100)
      CancelButton_Renamed.Enabled = False
      Command1.Enabled = False
      ' Terminar 1 means a new executable was downloaded. Terminar 2 means a licence change that
      ' needs only a restart.
      If Terminar > 0 Then
        Label1.Text += ChrW(13) + ChrW(10) + "Se requiere reinicio de sistema..."
        Label1.SelectionStart = Len(Label1.Text)
        Label1.ScrollToCaret()
        MsgBox("Para finalizar esta actualización se requiere un re-inicio de su sistema." + ChrW(13) + "El sistema se cerrará ahora.", MsgBoxStyle.Exclamation)
        Dim CurrentAssembly As String = Application.ExecutablePath
        If Terminar = 1 Then
          MiRename()
          ' The downloaded archive is copied onto the executable's path after MiRename. File.Copy
          ' without overwrite throws if a file still exists there.
          File.Copy(My.Application.Info.DirectoryPath + "\Gestión.rar", CurrentAssembly)
          Principal.TlbClientes.Tag = "Actualizando sistema..." ' Forzamos en el formulario principal una espera con todo bloqueado
        End If
        ' Terminar is reset before Close because FormClosed calls End when Terminar is 1. Without
        ' the reset, the relaunch below would never run.
        Terminar = 0
        Close()
        Application.DoEvents()
        Application.Exit()
        Dim ProcessStartInfo As New ProcessStartInfo With {
          .FileName = CurrentAssembly
        }
        ' The new instance gets the same command line when MiCommand is not empty. End then
        ' terminates this process at once.
        If MiCommand <> "" Then
          ProcessStartInfo.Arguments = Command()
        End If
        Process.Start(ProcessStartInfo)
        End

      End If
    Else
      ' The raw reply is shown so the server's own message reaches the user.
      Label1.Text += ChrW(13) + ChrW(10) + "Error en la conexión."
      MsgBox("Se han producido errores en la conexión con el servidor:" + ArchivosTxt, MsgBoxStyle.Critical)
    End If
    Command2.Enabled = True
    Height = h
  End Sub

  Private Sub Command3_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click
    ' Any running download is cancelled through the cancel button's handler before the form
    ' closes.
    CancelButton_Renamed.PerformClick()
    Close()
  End Sub


  Private Sub UpdateSV_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    ' F4 opens the calculator and F1 opens this form's help topic.
    If e.KeyCode = Keys.F4 Then
      Process.Start("Calc.exe")
    ElseIf e.KeyCode = Keys.F1 Then
      Help.ShowHelp(ParentForm, "HelpG.chm", HelpNavigator.TopicId, "2330")
    End If
  End Sub

  Private Sub UpdateSV_Load(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Cursor.Current = Cursors.WaitCursor
    ' Making Principal the owner keeps this form above the main window.
    Owner = Principal
    AjustaFondo(Me, LetraGrande, True)
    ' Terminar 1 at load means an update is already pending, so the form explains that instead of
    ' showing the version.
    If Terminar = 1 Then
      Label2.Text = "ACTUALIZACIÓN REQUERIDA."
      PictureBox2.Visible = False
      Label1.Text = "Su EC-Gestión necesita actualizarse. Puede hacerlo ahora mismo, o en cualquier otro momento, utilizando la opción de transferencia por internet."
    Else
      Label2.Text = "Versión actual: " + My.Application.Info.Version.Major.ToString + "." + My.Application.Info.Version.Minor.ToString + "." + My.Application.Info.Version.Build.ToString
    End If
  End Sub

  Private Sub UpdateSV_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
    ' This runs even when no download is active and sets CancelAll. A pending executable update
    ' (Terminar 1) ends the process outright.
    CancelButton_Renamed_Click(CancelButton_Renamed, New EventArgs()) 'Por las dudas matamos los procesos de bajada

    If Terminar = 1 Then
      End 'Matamoa todo
    Else
      SaleForm(Me, True)
    End If
  End Sub

  ''' <summary>
  ''' Blocks the caller until the file is handled. It downloads when the target is missing. When the
  ''' target exists, it skips if asked to replace only missing files, and otherwise downloads only
  ''' when the server copy is newer. The worker then runs while messages are pumped.
  ''' </summary>
  Private Sub DownloadFile(ByRef strURL As String, ByRef GrabaEn As String, ByRef ReemplazaA As String, Optional ReemplazaSóloSiEsInexistente As Boolean = False)
    Label1.SelectionStart = Len(Label1.Text)
    Label1.ScrollToCaret()

    WhereToSave = GrabaEn
    FileToDownload = strURL
    FileToReplace = ReemplazaA
    CancelButton_Renamed.Enabled = True
    Application.DoEvents()
    Refresh()
    If Dir(FileToReplace) = "" Then
      Label1.Text += "Descargando... "
      Command1.Enabled = True
    Else
      If ReemplazaSóloSiEsInexistente Then
        Label1.Text += "Ok." + ChrW(13) + ChrW(10)
        Label1.SelectionStart = Len(Label1.Text)
        Label1.ScrollToCaret()
        Return
      End If
      Dim objFileRequest As HttpWebRequest
      Dim hwRes As HttpWebResponse
      Dim datFecha As DateTime 'Para controlar que no reemplace archivos nuevos con la misma fecha

      Try
        ' A full GET is sent only to read LastModified. The response is closed and the request
        ' aborted without reading the body.
        objFileRequest = DirectCast(HttpWebRequest.Create(FileToDownload), HttpWebRequest)
        hwRes = DirectCast(objFileRequest.GetResponse(), HttpWebResponse)
      Catch ex As Exception
        Label1.Text += ex.Message + ChrW(13) + ChrW(10)
        Label1.SelectionStart = Len(Label1.Text)
        Label1.ScrollToCaret()
        Exit Sub
      End Try


      datFecha = hwRes.LastModified
      hwRes.Close()
      objFileRequest.Abort()
      ' There is a two-minute tolerance. With a local file dated 10:00, a server date of 10:01 is
      ' treated as current, while 10:03 triggers a download.
      If datFecha > DateAdd(DateInterval.Minute, 2, FileDateTime(FileToReplace)) Then
        Label1.Text += "Descargando... "
        Command1.Enabled = True
      Else
        Label1.Text += "Ok." + ChrW(13) + ChrW(10)
        Label1.SelectionStart = Len(Label1.Text)
        Label1.ScrollToCaret()
        Exit Sub
      End If
    End If
    Label1.SelectionStart = Len(Label1.Text)
    Label1.ScrollToCaret()
    Barra(0)
    ' RunWorkerAsync throws if the worker is busy, and the wait loop below ensures it never is on
    ' the next call. DoEvents keeps the form responsive and lets the worker's Me.Invoke calls run;
    ' a blocked UI thread would stall them.
    BackgroundWorker1.RunWorkerAsync()

    Do While BackgroundWorker1.IsBusy
      Application.DoEvents()
    Loop
  End Sub

  ''' <summary>
  ''' Cancels the current file and every later step by also setting CancelAll.
  ''' </summary>
  Private Sub CancelButton_Renamed_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton_Renamed.Click
    BackgroundWorker1.CancelAsync()
    CancelAll = True
    CancelButton_Renamed.Enabled = False
    Command1.Enabled = False
  End Sub

  ''' <summary>
  ''' Runs off the UI thread, so every form update goes through Me.Invoke. Each exit path, whether a
  ''' request error, a read error, a cancel or normal completion, invokes DownloadComplete exactly
  ''' once.
  ''' </summary>
  Private Sub BackgroundWorker1_DoWork(
                      ByVal Sender As System.Object,
                      ByVal e As System.ComponentModel.DoWorkEventArgs) _
                    Handles BackgroundWorker1.DoWork
    Dim hwRq As HttpWebRequest
    Dim hwRes As HttpWebResponse

    Try
      hwRq = DirectCast(HttpWebRequest.Create(FileToDownload),
                        HttpWebRequest)
      hwRes = DirectCast(hwRq.GetResponse(), HttpWebResponse)
    Catch ex As Exception
      Me.Invoke(New MethodInvoker(Sub() MsgBox("Ha ocurrido un error al intentar bajar el archivo:" + ChrW(13) + ChrW(10) + ex.Message, MsgBoxStyle.Exclamation))) ' on the form's thread: Mono's X11 layer crashes when this worker shows a form
      Dim d As New DownloadCompleteSafe(AddressOf DownloadComplete)
      Me.Invoke(d, True)
      Exit Sub
    End Try


    Dim iFileSize As Long = hwRes.ContentLength
    Dim iByteSize As Integer
    Dim Safe As New ChangeTextsSafe(AddressOf ChangeTexts)
    Me.Invoke(Safe, iFileSize, 0, 0, 0)
    ' FileMode.Create truncates an existing file. For the non-zip downloads that file is the
    ' target itself.
    Dim fs As New FileStream(WhereToSave, FileMode.Create)
    Dim sw As New System.Diagnostics.Stopwatch()
    Dim speed As Double = -1
    Dim loopcounter As Integer = 0


    Try
    While True
      If (BackgroundWorker1.CancellationPending Or CancelAll) Then
        Exit While
      End If

      sw.Start()

      ' Reads up to 4096 bytes at a time, and Read may return fewer.
      Dim byBuffer(4095) As Byte
      Dim iBytesRead As Integer = hwRes.GetResponseStream().Read(byBuffer, 0, 4096)

      iByteSize += iBytesRead
      ' Example: 204800 of 409600 bytes gives 50.
      Dim percent As Short = CShort(((CLng(iByteSize) * 100) / iFileSize))
      Me.Invoke(Safe, iFileSize, iByteSize, percent, speed)

      ' A read of zero bytes marks the end of the stream. Progress is reported first, so the final
      ' figure reaches the form.
      If iBytesRead = 0 Then
        Exit While
      End If
      fs.Write(byBuffer, 0, iBytesRead)
      sw.Stop()
      loopcounter += 1
      ' Every five reads, speed is computed as 20480 bytes (five full 4096-byte buffers) divided
      ' by the seconds the stopwatch ran. For example, 0.5 s gives 40960 bytes/s, shown as 40
      ' Kb/s.
      If loopcounter >= 5 Then
        speed = 20480 / (sw.ElapsedMilliseconds / 1000)
        sw.Reset()
        loopcounter = 0
      End If
    End While
    Catch ex As Exception
      ' A failed transfer leaves no partial file behind. Finally still closes the response.
      fs.Close()
      File.Delete(WhereToSave)
      Me.Invoke(New DownloadCompleteSafe(AddressOf DownloadComplete), True)
      Exit Sub
    Finally
      hwRes.Close()
      fs.Close()
    End Try
    ' A cancelled file is deleted and reported as cancelled, so it never replaces anything.
    If BackgroundWorker1.CancellationPending Then
      File.Delete(WhereToSave)
      Dim d As New DownloadCompleteSafe(AddressOf DownloadComplete)
      Me.Invoke(d, True)
    Else
      Dim d As New DownloadCompleteSafe(AddressOf DownloadComplete)
      Me.Invoke(d, False)
    End If
  End Sub

  ''' <summary>
  ''' Runs on the UI thread through Invoke. For zips, the current target is renamed to .bak and the
  ''' archive is extracted next to it. The .bak is deleted on success and moved back if extraction
  ''' throws. The zip is deleted in both cases.
  ''' </summary>
  Private Sub DownloadComplete(cancelled As Boolean)
    LbPercent.Text = "-"
    KbLabel.Text = "-"
    RateLabel.Text = "-"
    If cancelled Then
      Label1.Text += "Cancelado !" + ChrW(13) + ChrW(10)
      Label1.SelectionStart = Len(Label1.Text)
      Label1.ScrollToCaret()
      Barra(100)
    Else
      Label1.Text += "Listo !" + ChrW(13) + ChrW(10)
      Label1.SelectionStart = Len(Label1.Text)
      Label1.ScrollToCaret()
      If Strings.Right(WhereToSave, 4) = ".zip" Then
        If File.Exists(FileToReplace + ".bak") Then File.Delete(FileToReplace + ".bak")
        If Dir(FileToReplace) <> "" Then File.Move(FileToReplace, FileToReplace + ".bak")
        Try
          Dim Zipper As New FastZip()
          ZipStrings.CodePage = 850 'Para poder grabar caracteres especiales con tildes
          ' The folder is the save path up to and including its last backslash. The empty filter
          ' extracts every entry.
          Zipper.ExtractZip(WhereToSave, Strings.Left(WhereToSave, InStrRev(WhereToSave, "\")), "")
          Zipper = Nothing
          If File.Exists(FileToReplace + ".bak") Then File.Delete(FileToReplace + ".bak")
        Catch ex As Exception
          If File.Exists(FileToReplace + ".bak") Then
            If File.Exists(FileToReplace) Then File.Delete(FileToReplace)
            File.Move(FileToReplace + ".bak", FileToReplace)
          End If
          MsgBox("No se pudo descompactar el archivo '" + WhereToSave + "'. " + ex.Message, MsgBoxStyle.Critical)
        End Try
        If Dir(WhereToSave) <> "" Then Kill(WhereToSave)
        Barra(100)
      ElseIf WhereToSave = My.Application.Info.DirectoryPath + "\Gestión.rar" Then
        Terminar = 1
      End If
    End If
  End Sub

  Private Sub ChangeTexts(length As Long, position As Integer, percent As Integer, speed As Double)
    ' The percent label shows the main form's progress bar value, read before Barra gets the new
    ' percent, not the percent argument.
    LbPercent.Text = Principal.TlbProgressBar.Value & " %"
    ' Example: 1536 bytes shows as 1.50 Kb.
    KbLabel.Text = Format(Round(position / 1024, 2), "Fixed") & " Kb of " & Format(Round(length / 1024, 2), "Fixed") & "Kb"
    ' -1 is the value until the first five-read measurement.
    If speed = -1 Then
      RateLabel.Text = "Calculando..."
    Else
      RateLabel.Text = Round(speed / 1024, 2) & " Kb/s"
    End If
    Barra(percent)
  End Sub

  'Agrega a la base de la empresa los campos que usan las funciones más nuevas, si su base aún no los tiene.
  Private Sub IntroduceAjustesMdb()
    ' Each column is probed with a one-row select. Any error in the probe, not only a missing
    ' column, leads to ALTER TABLE ADD COLUMN with the type text. For example, "ExcCta1 text(2)"
    ' probes ExcCta1 and adds it as text(2).
    Label1.Text += "Estructura de la base de datos... "
    Dim Base As Database = ConectarBD(MiRuta)
    For Each Campo As String In {"NoImportaCuits memo", "SiImportaCuits memo", "NoImportaCF integer", "ExcDet1 memo", "ExcDet2 memo", "ExcDet3 memo", "ExcCta1 text(2)", "ExcCta2 text(2)",
                                 "ExcCta3 text(2)", "ExcDetSuc1 memo", "ExcDetSuc2 memo", "ExcDetSuc3 memo", "ExcSuc1 text(2)", "ExcSuc2 text(2)", "ExcSuc3 text(2)"}
      Try
        Base.OpenRecordset("Select top 1 " & Split(Campo)(0) & " from " & MNube & "FEmpres", RecordsetTypeEnum.dbOpenSnapshot).Close()
      Catch
        Base.Execute("ALTER TABLE " & MNube & "FEmpres ADD COLUMN " & Campo)
      End Try
    Next
    Base.Close()
    Label1.Text += "Ok." + ChrW(13) + ChrW(10)
  End Sub

  ''' <summary>
  ''' Lists the company's folder over FTP and downloads each file except the two control text files
  ''' into MiRutaS through DownloadFile. The transfers use HTTP from Servidor.
  ''' </summary>
  Private Sub ControlArchivosCliente()
    'Exploramos los archivos de la carpeta del cliente en el servidor y los descargamos
    If CuitE <> "30-00000000-0" Then Exit Sub
    Dim request As FtpWebRequest = CType(WebRequest.Create("ftp://www.updates.example/httpdocs/ECSistemas/" + NroEmpresa), FtpWebRequest)
    request.Method = WebRequestMethods.Ftp.ListDirectory
    request.Credentials = New NetworkCredential("updateuser", "<FTP_PASSWORD>")
    Try
      Dim response As FtpWebResponse = CType(request.GetResponse(), FtpWebResponse)
      Dim responseStream As Stream = response.GetResponseStream()
      Using reader As StreamReader = New StreamReader(responseStream)
        ' Peek returns -1 at the end of the listing. A cancel-all stops the walk early.
        Do While reader.Peek() <> -1
          If CancelAll Then Exit Do
          Dim x As String = reader.ReadLine()
          If x.ToUpper <> "AJUSTADO.TXT" And x.ToUpper <> "AJUSTAR.TXT" Then
            Label1.Text += Replace(x, ".zip", "") + "... "
            ' The target name is the listed name with ".zip" removed, so "Plantilla.xls.zip" saves
            ' as itself and replaces Plantilla.xls.
            DownloadFile(Servidor & "/ECSistemas/" + NroEmpresa + "/" + x, MiRutaS + "\" + x, MiRutaS + "\" + Replace(x, ".zip", ""))
          End If
        Loop
      End Using
      response.Close()
    Catch ex As Exception
      Label1.Text += ex.Message + ChrW(13) + ChrW(10)
      Label1.SelectionStart = Len(Label1.Text)
      Label1.ScrollToCaret()
    End Try
  End Sub

End Class
