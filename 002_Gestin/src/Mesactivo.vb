' Runs the month-end routine for the active accounting period. It checks the data for
' inconsistencies, can lock the period (a partial close that locks only IVA-declared data, or a
' total close), then packs a working copy of the external database into a zip and either saves it
' to a folder or mails it. CmExp_Click drives the flow: permission and open-window checks, then
' Chequeos before a total close, then the FEmpres update, then ProcesaDatos, which builds, trims
' and zips Exporta.mdb. Estado reads the shared period globals (Controli, Limite, CierreIVA) to
' decide which closing options the form offers, and it is rerun after every close or reopening.
' NoCerrar stays True while the export runs, so the form cannot be closed midway.
Imports System.IO
Imports DAO
Friend Class Mesactivo
    Private ReadOnly Mdb As New DAO.DBEngine
    ''' <summary>
    ''' Destination folder of the zip for a file export. CmExp_Click sets it before calling
    ''' ProcesaDatos, which copies the zip there only when the export type is 0 or HayAutomatismo is
    ''' set.
    ''' </summary>
    Private Ret As String
    ''' <summary>
    ''' True while CmExp_Click is running its close and export, which makes Mesactivo_FormClosing
    ''' cancel any close. Each exit path after it is raised puts it back to False.
    ''' </summary>
    Private NoCerrar As Boolean

    ''' <summary>
    ''' Swaps the export button image: index 0 writes a file and every other index sends the zip by
    ''' e-mail, matching the branches in CmExp_Click.
    ''' </summary>
    Private Sub CbTipo_SelectedIndexChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles CbTipo.SelectedIndexChanged
        If CbTipo.SelectedIndex = 0 Then
            CmExp.Image = My.Resources.Resources.Exporta
        Else
            CmExp.Image = My.Resources.Resources.E_Mail
        End If
    End Sub
    ''' <summary>
    ''' Keeps the button caption and the closing-type combo in step with the checkbox; Estado sets
    ''' the same pair when it recomputes the state.
    ''' </summary>
    Private Sub ChCerrar_CheckStateChanged(ByVal Sender As Object, e As EventArgs) Handles ChCerrar.CheckStateChanged
        If ChCerrar.Checked Then
            CmExp.Text = "Exportar y cerrar"
            CbCierre.Visible = True
        Else
            CmExp.Text = "Sólo exportar"
            CbCierre.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Both reopen buttons share MesActivoApertura and pass the scope through CmReapertura.Tag
    ''' ('Total' here, 'Parcial' for the book). Estado runs afterwards so the offered options
    ''' reflect whatever the dialog changed.
    ''' </summary>
    Private Sub CmReapertura_Click(ByVal Sender As Object, e As EventArgs) Handles CmReapertura.Click
        If VerificoPermiso("Otros", "M", "B", ToolTip1, Me, "") Then
            CmReapertura.Tag = "Total"
            MesActivoApertura.ShowDialog()
            Call Estado()
        End If
    End Sub

    ''' <summary>
    ''' Writes to CmReapertura.Tag, not to its own tag, because that is the same tag the total
    ''' reopening sets before opening the same dialog.
    ''' </summary>
    Private Sub CmReabreLibro_Click(sender As Object, e As EventArgs) Handles CmReabreLibro.Click
        If VerificoPermiso("Otros", "M", "B", ToolTip1, Me, "") Then
            CmReapertura.Tag = "Parcial"
            MesActivoApertura.ShowDialog()
            Call Estado()
        End If
    End Sub
    ''' <summary>
    ''' Runs the whole month-end action: an optional close first, then the export. The closing
    ''' branches need ChCerrar both checked and enabled, so when Estado has disabled it only the
    ''' export runs. CbCierre index 1 selects a partial (IVA-only) close; any other index with the
    ''' box checked selects a total close.
    ''' </summary>
    Public Sub CmExp_Click(ByVal Sender As Object, e As EventArgs) Handles CmExp.Click
        Dim MiMail As String
        Dim bd As Database
        Dim TbH As Recordset
        If VerificoPermiso("Otros", "M", "B", ToolTip1, Me, "") Then
            ' Only this form and the main form may be open; with 4 open forms the tooltip asks to
            ' close 2. This check runs before NoCerrar is raised, so leaving here does not block
            ' closing.
            If My.Application.OpenForms.Count > 2 Then
                MuestraTooltip("Existen " & My.Application.OpenForms.Count - 2 & " ventanas abiertas dentro de la aplicación que deben ser cerradas para continuar.", Sender, 1)
                Exit Sub
            End If
            ' Clears the progress log. From here NoCerrar is held True so FormClosing refuses to
            ' close until one of the exit paths below resets it.
            Label4.Text = ""
            'Cierre parcial
            NoCerrar = True
            If ChCerrar.Checked And ChCerrar.Enabled And CbCierre.SelectedIndex = 1 Then
                'Advertencia previa
                If MsgBox("Una vez efectuado un 'cierre parcial' de este período SÓLO SE PODRÁN EFECTUAR MODIFICACIONES sobre los datos que no estén declarados en I.V.A. ¿Desea realmente continuar?", MsgBoxStyle.Question + vbYesNo) = vbYes Then
                    Label4.Text = Label4.Text & "Bloqueando período actual..." & Chr(13)
                    bd = ConectarBD(MiRuta)
                    ' Edits only the first FEmpres row returned, which holds the period closing
                    ' marks read back below.
                    TbH = bd.OpenRecordset("Select top 1 * from " & MNube & "FEmpres", RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges, System.Reflection.Missing.Value)
                    TbH.Edit()
                    ' The period number is the year followed by the two-digit month, so month 3
                    ' contributes '03' and the value compares correctly as a number. Estado and
                    ' the total close use the same form.
                    TbH.Fields("CierreIVA").Value = Val(Controla & Format(Controlm, "00"))
                    TbH.Fields("FechaIVA").Value = Today
                    TbH.Update(, False)
                    ' The saved values are read back into the shared globals, so the labels,
                    ' Estado and the rest of the application see the new IVA closing at once.
                    CierreIVA = TbH.Fields("CierreIVA").Value
                    UltimocierreIVA = TbH.Fields("FechaIVA").Value
                    ' Right 2 and Left 4 turn the year-month number back into 'MM/YYYY' for
                    ' display.
                    LbCierreIVA.Text = Microsoft.VisualBasic.Right(CierreIVA, 2) & "/" & Microsoft.VisualBasic.Left(CierreIVA, 4)
                    LbFechaCierreIva.Text = UltimocierreIVA
                    ' ActualizaPeriodo and Estado run on the updated CierreIVA, so the closing
                    ' combo reflects the new state; the recordset and database are closed only
                    ' afterwards.
                    Call ActualizaPeriodo()
                    Call Estado()
                    TbH.Close()
                    bd.Close()
                Else
                    ' Declining the warning abandons the export as well, not just the close, and
                    ' hides the progress frame again.
                    NoCerrar = False
                    Frame6.Visible = False
                    Exit Sub
                End If
            ElseIf ChCerrar.Checked And ChCerrar.Enabled Then
                'Verifica limitaciones previas
                If HayAutomatismo = False Then Call Chequeos(True)
                ' Any other tag value stops both the close and the export. This includes the empty
                ' value left after reported inconsistencies, unless the Verificaciones dialog
                ' changes it.
                If Principal.TlbPeríodo.Tag = "Sigue" Then
                    'Cierre definitivo del período, advertencia previa
                    If HayAutomatismo Then
                        ' The confirmation is answered without asking.
                        Mivar = vbYes
                    Else
                        Mivar = MsgBox("Efectuado un 'cierre total' del período NO SE PODRÁN EFECTUAR MODIFICACIONES sobre los datos registrados. ¿Desea realmente continuar?", MsgBoxStyle.Question + vbYesNo)
                    End If
                    If Mivar = vbYes Then
                        Label4.Text = Label4.Text & "Bloqueando período actual..." & Chr(13)
                        bd = ConectarBD(MiRuta)
                        TbH = bd.OpenRecordset("Select top 1 * from " & MNube & "FEmpres", RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges, System.Reflection.Missing.Value)
                        TbH.Edit()
                        ' A total close records the period in subdiario, with today's date in
                        ' fechacierr.
                        TbH.Fields("subdiario").Value = Val(Controla & Format(Controlm, "00"))
                        TbH.Fields("fechacierr").Value = Today
                        ' The IVA close is raised to this period when it is behind it, so after a
                        ' total close CierreIVA is not lower than Limite. Estado's reopen-book
                        ' rule reads Limite >= CierreIVA as nothing left open for IVA alone.
                        If TbH.Fields("CierreIVA").Value < Val(Controla & Format(Controlm, "00")) Then
                            TbH.Fields("CierreIVA").Value = Val(Controla & Format(Controlm, "00"))
                            TbH.Fields("FechaIVA").Value = Today
                        End If
                        TbH.Update(, False)
                        Limite = TbH.Fields("subdiario").Value
                        Limitet = Microsoft.VisualBasic.Right(Limite, 2) & "/" & Microsoft.VisualBasic.Left(Limite, 4)
                        ' Limited becomes the last day of the closed month. 'MM/YYYY' parses to
                        ' the first of that month, one month is added and 1.0 (one day in OLE date
                        ' units) is subtracted. For month 02 this yields the last day of February,
                        ' leap years included.
                        Limited = System.DateTime.FromOADate(DateAdd(DateInterval.Month, 1, CDate(Limitet)).ToOADate - 1)
                        Ultimocierre = TbH.Fields("fechacierr").Value
                        Lblúltimo.Text = Limitet
                        Lblfechacierre.Text = Ultimocierre
                        CierreIVA = TbH.Fields("CierreIVA").Value
                        UltimocierreIVA = TbH.Fields("FechaIVA").Value
                        LbCierreIVA.Text = Microsoft.VisualBasic.Right(CierreIVA, 2) & "/" & Microsoft.VisualBasic.Left(CierreIVA, 4)
                        LbFechaCierreIva.Text = UltimocierreIVA
                        Call ActualizaPeriodo()
                        Call Estado()
                        TbH.Close()
                        bd.Close()
                    Else
                        NoCerrar = False
                        Frame6.Visible = False
                        Exit Sub
                    End If
                Else
                    ' Reached when the pre-close checks did not leave 'Sigue'; nothing is
                    ' exported.
                    NoCerrar = False
                    Frame6.Visible = False
                    Exit Sub
                End If
            End If
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ' E-mail body with the company name in HTML bold. It ends with 'Exportación: ', so
            ' each send branch appends its method name (MAPI plain, SMTP or MAPI formatted).
            MiMail = "Señores " & vbCr & vbLf & "<b>" & NombreE & "</b>" & vbCr & vbLf & vbCr & vbLf & "Para transferir estos datos a su EC-Estudios, siga las" & " siguientes instrucciones:" & vbCr & vbLf & "- Guarde el adjunto dentro del directorio 'C:\EC Gestión' de su PC." & vbCr & vbLf & "- EC-Mensajes automáticamente procesará los datos, enviando un mensaje al encargado contable que corresponda." & vbCr & vbLf & vbCr & vbLf & "Remitente:    " & NroEmpresa & "- " & Usuario & " " & "(" & Cuit & ")" & vbCr & vbLf & "Exportación: "
            ' The progress frame is shown and the input frames are disabled for the duration; all
            ' of them are re-enabled together near the end of this method.
            Frame6.Visible = True
            Frame1.Enabled = False
            Frame3.Enabled = False
            Frame4.Enabled = False
            GroupBox1.Enabled = False
            ' File export is chosen explicitly with index 0, or forced under HayAutomatismo
            ' whatever the combo says.
            If CbTipo.SelectedIndex = 0 Or HayAutomatismo Then
                If HayAutomatismo Then
                    ' Under automation the folder comes from a registry setting with a fixed
                    ' default, with no dialog and no ControlUso check.
                    Ret = GetSetting("EC-Estudios", "Settings", "RutaECG", "C:\EC Gestión")
                    ProcesaDatos()
                Else
                    ' ControlUso(True) returning True stops the interactive export; the same gate
                    ' precedes each e-mail branch.
                    If Not ControlUso(True) Then
                        ' The last folder is stored per company number. Controles with Avisa False
                        ' only tests that the folder still exists, falling back to MiRutaS without
                        ' a message.
                        Ret = GetSetting("EC Gestión" & NroEmpresa, "Settings", "ExpRuta", MiRutaS)
                        Dim fb As New FolderBrowserDialog With {
                            .Description = "Seleccione la carpeta de destino de los datos:",
                            .ShowNewFolderButton = False
                        }
                        If Controles(Ret, False) Then
                            fb.SelectedPath = Ret
                        Else
                            fb.SelectedPath = MiRutaS
                        End If
                        If fb.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                            Ret = fb.SelectedPath
                            ' The choice is saved before processing, so it is remembered even if
                            ' the export then fails.
                            SaveSetting("EC Gestión" & NroEmpresa, "Settings", "ExpRuta", Ret)
                            Call ProcesaDatos()
                            ' Success is judged only by the zip being present in the chosen folder
                            ' after ProcesaDatos returns.
                            If Dir(Ret & "\EC-Datos.zip") <> "" Then
                                MuestraTooltip("El sistema ha generado el archivo " & Ret & "\EC-Datos.zip.", Sender, 0)
                            Else
                                MsgBox("No se ha podido efectuar el proceso. Se han producido errores al generar el archivo de exportación.", MsgBoxStyle.Critical)
                            End If
                        End If
                        fb.Dispose()
                    End If
                End If
            ElseIf CbTipo.SelectedIndex = 1 Then
                ' e-mail por MAPI en texto sin formato
                If Not ControlUso(True) Then
                    Call ProcesaDatos()
                    ' The e-mail branches attach the zip from MiRutaS itself, since ProcesaDatos
                    ' copies it to Ret only for file exports.
                    If Dir(MiRutaS & "\EC-Datos.zip") <> "" Then
                        Label4.Text = Label4.Text & "Redactando e-mail..." & Chr(13)
                        System.Windows.Forms.Application.DoEvents()
                        ' Mode 1 is MAPI with plain text. The subject carries the closed period,
                        ' the company number and the application's major.minor.revision version.
                        Call MandaMail(1, False, "EC-Gestión - " & Limitet & " - Empresa " & NroEmpresa & " - Versión " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Revision, MailE, MiMail & "MAPI sin formato", {MiRutaS & "\EC-Datos.zip"}, False)
                    Else
                        MsgBox("No se ha podido efectuar el proceso. Se han producido errores al generar el archivo de exportación.", MsgBoxStyle.Critical)
                    End If
                End If
            ElseIf CbTipo.SelectedIndex = 2 Then
                ' e-mail por SMTP
                If Not ControlUso(True) Then
                    Call ProcesaDatos()
                    If Dir(MiRutaS & "\EC-Datos.zip") <> "" Then
                        Label4.Text = Label4.Text & "Enviando datos por SMTP..." & Chr(13)
                        System.Windows.Forms.Application.DoEvents()
                        ' Mode 0 sends directly by SMTP with the same subject and attachment.
                        Call MandaMail(0, False, "EC-Gestión - " & Limitet & " - Empresa " & NroEmpresa & " - Versión " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Revision, MailE, MiMail & "SMTP", {MiRutaS & "\EC-Datos.zip"}, False)
                    Else
                        MsgBox("No se ha podido efectuar el proceso. Se han producido errores al generar el archivo de exportación.", MsgBoxStyle.Critical)
                    End If
                End If
            Else
                ' e-mail por MAPI en texto con formato
                If Not ControlUso(True) Then
                    Call ProcesaDatos()
                    If Dir(MiRutaS & "\EC-Datos.zip") <> "" Then
                        Label4.Text = Label4.Text & "Redactando e-mail..." & Chr(13)
                        System.Windows.Forms.Application.DoEvents()
                        ' Any index beyond 2 uses mode 2, MAPI with formatting, and passes True as
                        ' the last argument, unlike the other two sends.
                        Call MandaMail(2, False, "EC-Gestión - " & Limitet & " - Empresa " & NroEmpresa & " - Versión " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Revision, MailE, MiMail & "MAPI con formato", {MiRutaS & "\EC-Datos.zip"}, True)
                    Else
                        MsgBox("No se ha podido efectuar el proceso. Se han producido errores al generar el archivo de exportación.", MsgBoxStyle.Critical)
                    End If
                End If
            End If
            ' The working copy Exporta.mdb is deleted on every path that reaches here, so only the
            ' zip remains.
            If Dir(MiRutaS & "\Exporta.mdb") <> "" Then Kill(MiRutaS & "\Exporta.mdb")
            Frame6.Visible = False
            Frame1.Enabled = True
            Frame3.Enabled = True
            Frame4.Enabled = True
            GroupBox1.Enabled = True
            ' Restores the form for another run: Error1 is called, focus returns to the export
            ' button, and NoCerrar is released last.
            Call Error1()
            CmExp.Focus()
            NoCerrar = False
        End If
    End Sub
#Region "Inclusión de rutinas desde Exporta"
    ''' <summary>
    ''' Builds EC-Datos.zip in MiRutaS from a fresh copy of Externa.mdb: repair, copy, optional
    ''' server backup into the copy, optional reduction, zip, then a copy to Ret for file exports.
    ''' Everything depends on Reparar(True); when it fails nothing below runs, and callers learn of
    ''' the problem only through their check for the zip.
    ''' </summary>
    Private Sub ProcesaDatos()
        Label4.Text = Label4.Text & "Reparando bases de datos..." & Chr(13)
        Application.DoEvents()
        If Reparar(True) Then
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ' Any previous Exporta.mdb is removed and Externa.mdb is copied over it, so all later
            ' changes touch this copy and not the source database.
            If Dir(MiRutaS & "\Exporta.mdb") <> "" Then Kill(MiRutaS & "\Exporta.mdb")
            File.Copy(MiRutaS & "\Externa.mdb", MiRutaS & "\Exporta.mdb", True)
            ' With a server prefix in MNube, BackupDatosNube writes that data into the copy's
            ' local tables before zipping.
            If MNube <> "" Then
                Label4.Text = Label4.Text & "Backup Sql en tabla local..." & vbCr
                Application.DoEvents()
                BackupDatosNube(MiRutaS & "\Exporta.mdb")
            End If
            ' Reduced export clears memo, observation and contact columns and empties tables the
            ' receiver does not get, all inside Exporta.mdb.
            If CbExp.SelectedIndex = 1 Then ' Exportación reducida
                Dim BaseExp As Database
                Label4.Text = Label4.Text & "Preparando exportación reducida..." & vbCr
                Application.DoEvents()
                BaseExp = ConectarBD(MiRutaS & "\Exporta.mdb")
                BaseExp.Execute("update " & MNube & "CCompras set memo=Null where not isnull(memo)", System.Reflection.Missing.Value)  ' Comenta memos grandes del diario
                BaseExp.Execute("update " & MNube & "CPagos set ObsPago=Null where not isnull(ObsPago)", System.Reflection.Missing.Value)  ' Comenta memos grandes en Pagos
                BaseExp.Execute("update " & MNube & "VCobros set ObsPago=Null where not isnull(ObsPago)", System.Reflection.Missing.Value)  ' Comenta memos grandes en Cobros
                ' Only rows with a domicilio are cleared; rows whose domicilio is null keep their
                ' ciudad, telefonos and contacto.
                BaseExp.Execute("update " & MNube & "CCuit set domicilio=Null, ciudad=Null, telefonos=Null, contacto=Null where not isnull(domicilio)", System.Reflection.Missing.Value)  ' Comenta las direcciones de proveedores
                BaseExp.Execute("update " & MNube & "VCuit set domicilio=Null, ciudad=Null, telefonos=Null, contacto=Null where not isnull(domicilio)", System.Reflection.Missing.Value)  ' Comenta las direcciones de clientes
                BaseExp.Execute("Delete from " & MNube & "FPendientes", RecordsetOptionEnum.dbSeeChanges)  ' Elimina el libro de caja no consolidado
                BaseExp.Execute("Delete from " & MNube & "FExtractos", RecordsetOptionEnum.dbSeeChanges)  ' Elimina el contenido de extracto bancarios
                BaseExp.Execute("Delete from " & MNube & "VCodigo", RecordsetOptionEnum.dbSeeChanges)  ' Elimina códigos contables
                ' Detail tables are emptied before their header tables (VPresupDet before VPresup,
                ' VMasivaDet before VMasiva). If the copy has a relation from detail to header, it
                ' cannot block the header delete.
                BaseExp.Execute("Delete from " & MNube & "VPresupDet", RecordsetOptionEnum.dbSeeChanges)  ' Elimina presupuestos de clientes
                BaseExp.Execute("Delete from " & MNube & "VPresup", RecordsetOptionEnum.dbSeeChanges)  ' Elimina presupuestos de clientes
                BaseExp.Execute("Delete from " & MNube & "VMasivaDet", RecordsetOptionEnum.dbSeeChanges)  ' Elimina facturación masiva
                BaseExp.Execute("Delete from " & MNube & "VMasiva", RecordsetOptionEnum.dbSeeChanges)  ' Elimina facturación masiva
                BaseExp.Execute("Delete from " & MNube & "SStock", RecordsetOptionEnum.dbSeeChanges)  ' Elimina movimientos de stock
                BaseExp.Close()
            End If
            'Compacta archivos
            Label4.Text = Label4.Text & "Compactando..." & Chr(13)
            Application.DoEvents()
            ' The old zip is deleted first, so a failed compression leaves no stale file for the
            ' callers' existence check.
            If Dir(MiRutaS & "\EC-Datos.zip") <> "" Then Kill(MiRutaS & "\EC-Datos.zip")
            Try
                Dim fz As New ICSharpCode.SharpZipLib.Zip.FastZip()
                ' Entry names are encoded with code page 850. CreateZip reads the source folder
                ' non-recursively with the file filter 'Exporta.mdb', so only that database goes
                ' into the archive.
                ICSharpCode.SharpZipLib.Zip.ZipStrings.CodePage = 850
                fz.CreateZip(MiRutaS & "\EC-Datos.zip", MiRutaS, False, "Exporta.mdb")
                fz = Nothing
            Catch err As Exception
                ' Only exceptions carrying an inner exception are shown. The rest end silently and
                ' surface as the missing-zip message in CmExp_Click.
                If Not IsNothing(err.InnerException) Then
                    MsgBox(err.Message, MsgBoxStyle.Critical)
                End If
            End Try
            If CbTipo.SelectedIndex = 0 Or HayAutomatismo Then
                Label4.Text = Label4.Text & "Copiando archivo a '" & Ret & "'..." & Chr(13)
                ' Copying is skipped when Ret is MiRutaS itself, with or without a trailing
                ' backslash and ignoring case, because the zip is already there. Otherwise an
                ' existing target zip is deleted and overwritten.
                If Ret.ToUpper <> MiRutaS.ToUpper & "\" And Ret.ToUpper <> MiRutaS.ToUpper Then
                    Try
                        If System.IO.File.Exists(Ret & "\EC-Datos.zip") Then Kill(Ret & "\EC-Datos.zip")
                        System.IO.File.Copy(MiRutaS & "\EC-Datos.zip", Ret & "\EC-Datos.zip", True)
                    Catch err As Exception
                        MsgBox(err.Message, MsgBoxStyle.Critical)
                    End Try
                End If
            End If
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Runs the checks on demand. With Cierra False, the result dialog hides its cancel button, and
    ''' a clean result is announced with a message instead of setting 'Sigue'.
    ''' </summary>
    Private Sub Command2_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Command2.Click
        Label4.Text = ""
        Call Chequeos(False)
        Frame6.Visible = False
    End Sub
    ''' <summary>
    ''' F4 launches the system calculator; F1 opens a fixed topic of the help file relative to the
    ''' parent form.
    ''' </summary>
    Private Sub Mesactivo_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.F4 Then
            Process.Start("Calc.exe")
        ElseIf e.KeyCode = System.Windows.Forms.Keys.F1 Then
            Help.ShowHelp(ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3000")
        End If
    End Sub

    ''' <summary>
    ''' Unlicensed installs (Liberado False) get the export extras locked through NoLiberado and
    ''' fixed defaults. Licensed installs restore the last export type and reduction from the
    ''' per-company settings saved in FormClosed.
    ''' </summary>
    Private Sub Mesactivo_Load(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = IconoDe(My.Resources.Resources.MesActivo)
        If Not Liberado Then
            Call NoLiberado(Command2, Me, ToolTip1, 0)
            Call NoLiberado(CbTipo, Me, ToolTip1, 0)
            Call NoLiberado(CbExp, Me, ToolTip1, 0)
            Call NoLiberado(CbCierre, Me, ToolTip1, 0)
            Call NoLiberado(CmReabreLibro, Me, ToolTip1, 0)
        End If
        Owner = Principal
        Call AjustaFondo(Me, LetraGrande, True)
        ' With a server prefix the reduced-export option is disabled.
        If MNube <> "" Then
            Label5.Enabled = False
            CbExp.Enabled = False
        End If

        ' Labels come from the shared period globals, with CierreIVA shown as 'MM/YYYY'.
        Lblúltimo.Text = Limitet
        Lblfechacierre.Text = Ultimocierre
        LbCierreIVA.Text = Microsoft.VisualBasic.Right(CierreIVA, 2) & "/" & Microsoft.VisualBasic.Left(CierreIVA, 4)
        LbFechaCierreIva.Text = UltimocierreIVA
        If Not Liberado Then
            CbTipo.SelectedIndex = 0
            CbExp.SelectedIndex = 0
        Else
            ' Index 2 is set first and then replaced by the saved value, whose default is also 2.
            CbTipo.SelectedIndex = 2
            CbTipo.SelectedIndex = GetSetting("EC Gestión" & NroEmpresa, "Settings", "Exporta", 2)
            CbExp.SelectedIndex = GetSetting("EC Gestión" & NroEmpresa, "Settings", "ExpRed", 0)
            CbCierre.SelectedIndex = 0
        End If
        ' Estado runs last, after the combos have values, since it sets CbCierre's index and
        ' visibility.
        Call Estado()
    End Sub
    Private Sub Mesactivo_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' While CmExp_Click runs, closing is refused with a beep.
        If NoCerrar Then
            Beep()
            e.Cancel = True
        End If
    End Sub
    Private Sub Mesactivo_FormClosed(ByVal Sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Saved only for licensed installs, the same condition under which Load restores them.
        If Liberado Then
            SaveSetting("EC Gestión" & NroEmpresa, "Settings", "Exporta", CbTipo.SelectedIndex)
            SaveSetting("EC Gestión" & NroEmpresa, "Settings", "ExpRed", CbExp.SelectedIndex)
        End If
        Call SaleForm(Me, True)
    End Sub

    Private Sub Mesactivo_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LocationChanged
        Call MueveForms(Me, 1)
    End Sub
    ''' <summary>
    ''' The containers forward their mouse moves so TooltipOnDisabled can show tips for disabled
    ''' children, which raise no mouse events of their own.
    ''' </summary>
    Private Sub Mesactivo_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Frame1.MouseMove, Frame3.MouseMove, Frame4.MouseMove, GroupBox1.MouseMove, MyBase.MouseMove
        Call TooltipOnDisabled(sender, e, ToolTip1, Me)
    End Sub
#Region "Métodos sobre el cierre"

    ''' <summary>
    ''' Sets the closing controls from three comparisons of Controli with the shared year-month
    ''' numbers: after CierreIVA, after only Limite, or neither. It also enables the reopen-book
    ''' button from Limite versus CierreIVA. It is called on load, after each close and after each
    ''' reopening.
    ''' </summary>
    Public Sub Estado()
        Dim Mim As Integer
        Mim = Val(Trim(Str(Year(Today))) & Format(Month(Today), "00"))
        ' Active period after the IVA close: both closing types are possible. CbCierre is enabled
        ' only when Liberado. Index 1 (partial) is preselected when the displayed general close
        ' differs from the IVA close, otherwise index 0 (total).
        If Controli > CierreIVA Then
            ChCerrar.Enabled = True
            If ChCerrar.CheckState = System.Windows.Forms.CheckState.Checked Then
                CbCierre.Visible = True
                CbCierre.Enabled = Liberado
                CmExp.Text = "Exportar y cerrar"
                If Lblúltimo.Text <> LbCierreIVA.Text Then
                    CbCierre.SelectedIndex = 1
                Else
                    CbCierre.SelectedIndex = 0
                End If
            Else
                CbCierre.Visible = False
                CmExp.Text = "Sólo exportar"
            End If
        ElseIf Controli > Limite Then
            If ChCerrar.CheckState = System.Windows.Forms.CheckState.Checked Then
                ChCerrar.Enabled = True
                CbCierre.SelectedIndex = 0
                CbCierre.Visible = True
                CbCierre.Enabled = False
                CmExp.Text = "Exportar y cerrar"
            Else
                CbCierre.Visible = False
                CmExp.Text = "Sólo exportar"
            End If
        Else
            ChCerrar.CheckState = System.Windows.Forms.CheckState.Checked
            ChCerrar.Enabled = False
            CbCierre.Visible = False
            CmExp.Text = "Sólo exportar"
        End If
        ' Reopening the book alone is offered only while the IVA close is ahead of the general
        ' close, and only when Liberado.
        If Limite >= CierreIVA Then
            CmReabreLibro.Enabled = False
        Else
            CmReabreLibro.Enabled = Liberado
        End If
    End Sub


    ''' <summary>
    ''' Builds a text report of inconsistencies section by section (stock, payables, receivables,
    ''' values, banks, CITI, electronic invoices) and shows it in Verificaciones. When nothing is
    ''' found and Cierra is True, it leaves 'Sigue' in Principal.TlbPeríodo.Tag, which CmExp_Click
    ''' requires before a total close.
    ''' </summary>
    Private Sub Chequeos(ByRef Cierra As Boolean)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Principal.TlbPeríodo.Tag = ""
        Dim Resp As String, MiMes As String, TbH As Recordset, bd As Database, importe As Double, TbC As Recordset
        Dim Inconsistencias As String
        Inconsistencias = ""
        Frame6.Visible = True
        Label4.Text = Label4.Text & "Efectuando controles sobre los datos..." & Chr(13)
        Application.DoEvents()
        bd = ConectarBD(MiRuta)
        'Stock de remitos no facturados
        If CatStock = 1 Or Remitos > 0 Then
            Resp = "" : MiMes = ""
            TbH = bd.OpenRecordset("Select numero, fecha from " & MNube & "SStock where tipo=2 and isnull(nrofact) group by cuit, numero, fecha order by fecha", RecordsetTypeEnum.dbOpenForwardOnly)
            Do While Not TbH.EOF
                Resp = Resp & "    R/" & TbH.Fields("numero").Value & " del " & TbH.Fields("fecha").Value & vbCr & vbLf
                TbH.MoveNext()
            Loop
            TbH.Close()
            If Resp <> "" Then MiMes = MiMes & vbCr & vbLf & "  Remitos no facturados:" & vbCr & vbLf & Resp
            If MiMes <> "" Then Inconsistencias = Inconsistencias & "STOCK:" & vbCr & vbLf & "----------------------------------------------------------------------------" & MiMes & vbCr & vbLf

        End If
        'Cuentas por pagar
        ArmaTablaCxP("CxP", False, 1.6)
        Resp = "" : MiMes = ""
        ' ArmaTablaCxP has just built the per-user table UID & 'CxP1' read here and dropped at the
        ' end. This query lists items older than 365 days, oldest first.
        TbH = bd.OpenRecordset("Select * from " & UID & "CxP1 where días>365 order by días desc", RecordsetTypeEnum.dbOpenForwardOnly)
        Do While Not TbH.EOF
            ' Fixed-width line: Left(text & spaces, n) pads or cuts to n characters, and
            ' Right(spaces & amount, 12) right-aligns. For example, 'FA 15' gets 11 spaces to
            ' reach 16, and 250.5 shows as '      250.50'.
            Resp = Resp & "    " & TbH.Fields("dia").Value & " " & Microsoft.VisualBasic.Left(TbH.Fields("tipo_compr").Value & " " & TbH.Fields("Numero").Value & "      ", 16) & " " & Microsoft.VisualBasic.Left(TbH.Fields("proveedor").Value & "                              ", 30) & Microsoft.VisualBasic.Right("            " & Format(TbH.Fields("bruto").Value, "Fixed"), 12) & vbCr & vbLf
            TbH.MoveNext()
        Loop
        TbH.Close()
        If Resp <> "" Then MiMes = MiMes & vbCr & vbLf & "  Comprobantes impagos con más de 1 año de antigüedad:" & vbCr & vbLf & Resp
        'Chequea anticipos o notas de crédito compensables
        Resp = ""
        ' Lists each item whose negated rounded amount matches another amount of the same cuit. An
        ' invoice of 150.00 and a credit of -150.00 for one supplier both appear, sorted so the
        ' pair sits together.
        TbH = bd.OpenRecordset("Select * from " & UID & "CxP1 as T1 where -round(bruto,2) IN (Select round(bruto,2) from " & UID & "CxP1 where cuit=T1.cuit) order by proveedor, abs(round(bruto,2)), bruto", RecordsetTypeEnum.dbOpenForwardOnly)
        Do While Not TbH.EOF
            Resp = Resp & "    " & TbH.Fields("dia").Value & " " & Microsoft.VisualBasic.Left(TbH.Fields("tipo_compr").Value & " " & TbH.Fields("Numero").Value & "      ", 16) & " " & Microsoft.VisualBasic.Left(TbH.Fields("proveedor").Value & "                              ", 30) & Microsoft.VisualBasic.Right("            " & Format(TbH.Fields("bruto").Value, "Fixed"), 12) & vbCr & vbLf
            TbH.MoveNext()
        Loop
        TbH.Close()
        If Resp <> "" Then MiMes = MiMes & vbCr & vbLf & "  Facturas compensables con anticipos o notas de crédito:" & vbCr & vbLf & Resp
        'Chequea posible imputación
        Resp = ""
        ' Among items with no exact counterpart, sums per supplier. sum(bruto) below
        ' sum(abs(bruto)) means at least one negative item exists, and a positive sum means a
        ' balance still owed. With 300 and -100 the sums are 200 and 400, so the supplier is
        ' listed.
        TbH = bd.OpenRecordset("Select proveedor, cuit, sum(bruto), sum(abs(bruto)) from " & UID & "CxP1 as T1 where -round(bruto,2) not IN (Select round(bruto,2) from " & UID & "CxP1 where cuit=T1.cuit) group by proveedor, cuit", RecordsetTypeEnum.dbOpenForwardOnly)
        Do While Not TbH.EOF
            If Math.Round(TbH.Fields(2).Value, 2) < Math.Round(TbH.Fields(3).Value, 2) And TbH.Fields(2).Value > 0 Then
                Resp = Resp & "    " & TbH.Fields(0).Value & " (" & TbH.Fields(1).Value & ")" & vbCr & vbLf
            End If
            TbH.MoveNext()
        Loop
        TbH.Close()
        If Resp <> "" Then MiMes = MiMes & vbCr & vbLf & "  Posible imputación de anticipos o notas de crédito a facturas:" & vbCr & vbLf & Resp
        ' A section heading is added only when one of its checks produced lines.
        If MiMes <> "" Then Inconsistencias = Inconsistencias & "CUENTAS POR PAGAR:" & vbCr & vbLf & "----------------------------------------------------------------------------" & MiMes & vbCr & vbLf
        'Cuentas por cobrar
        ArmaTablaCxC("CxC", False, 1.6)
        Resp = "" : MiMes = ""
        'Chequea facturas impagas de más de 1 año de antigüedad
        TbH = bd.OpenRecordset("Select * from " & UID & "CxC1 where días>365 order by días desc", RecordsetTypeEnum.dbOpenForwardOnly)
        Do While Not TbH.EOF
            Resp = Resp & "    " & TbH.Fields("dia").Value & " " & Microsoft.VisualBasic.Left(TbH.Fields("tipo_compr").Value & " " & TbH.Fields("Numero").Value & "      ", 16) & " " & Microsoft.VisualBasic.Left(TbH.Fields("proveedor").Value & "                              ", 30) & Microsoft.VisualBasic.Right("            " & Format(TbH.Fields("bruto").Value, "Fixed"), 12) & vbCr & vbLf
            TbH.MoveNext()
        Loop
        TbH.Close()
        If Resp <> "" Then MiMes = MiMes & vbCr & vbLf & "  Comprobantes no cobrados con más de 1 año de antigüedad:" & vbCr & vbLf & Resp
        'Chequea anticipos o notas de crédito compensables
        Resp = ""
        TbC = bd.OpenRecordset(UID & "CxC1")
        ' The two correlated-subquery checks on receivables run only below 5000 rows; larger
        ' tables skip them, while the overdue list above always runs.
        If TbC.RecordCount < 5000 Then
            TbH = bd.OpenRecordset("Select * from " & UID & "CxC1 as T1 where -round(bruto,2) IN (Select round(bruto,2) from " & UID & "CxC1 where cuit=T1.cuit) order by proveedor, abs(round(bruto,2)), bruto", RecordsetTypeEnum.dbOpenForwardOnly)
            Do While Not TbH.EOF
                Resp = Resp & "    " & TbH.Fields("dia").Value & " " & Microsoft.VisualBasic.Left(TbH.Fields("tipo_compr").Value & " " & TbH.Fields("Numero").Value & "      ", 16) & " " & Microsoft.VisualBasic.Left(TbH.Fields("proveedor").Value & "                              ", 30) & Microsoft.VisualBasic.Right("            " & Format(TbH.Fields("bruto").Value, "Fixed"), 12) & vbCr & vbLf
                TbH.MoveNext()
            Loop
            TbH.Close()
            If Resp <> "" Then MiMes = MiMes & vbCr & vbLf & "  Facturas compensables con anticipos o notas de crédito:" & vbCr & vbLf & Resp
            'Chequea posible imputación
            Resp = ""
            TbH = bd.OpenRecordset("Select proveedor, cuit, sum(bruto), sum(abs(bruto)) from " & UID & "CxC1 as T1 where -round(bruto,2) not IN (Select round(bruto,2) from " & UID & "CxC1 where cuit=T1.cuit) group by proveedor, cuit", RecordsetTypeEnum.dbOpenForwardOnly)
            Do While Not TbH.EOF
                If Math.Round(TbH.Fields(2).Value, 2) < Math.Round(TbH.Fields(3).Value, 2) And TbH.Fields(2).Value > 0 Then
                    Resp = Resp & "    " & TbH.Fields(0).Value & " (" & TbH.Fields(1).Value & ")" & vbCr & vbLf
                End If
                TbH.MoveNext()
            Loop
            TbH.Close()
            If Resp <> "" Then MiMes = MiMes & vbCr & vbLf & "  Posible imputación de anticipos o notas de crédito a facturas:" & vbCr & vbLf & Resp
        End If
        TbC.Close()
        If MiMes <> "" Then Inconsistencias = Inconsistencias & "CUENTAS POR COBRAR:" & vbCr & vbLf & "----------------------------------------------------------------------------" & MiMes & vbCr & vbLf
        'Valores en existencia vencidos hace 10 o más días
        Resp = "" : MiMes = ""
        ' Values still held (no baja) whose due date is more than 10 days before Controld.
        ' Subtracting 10 from the OLE date moves back 10 days, and AFechaServer formats it for the
        ' #...# literal.
        TbH = bd.OpenRecordset("Select * from " & MNube & "VValore where isnull(baja) and vto<#" & AFechaServer(System.DateTime.FromOADate(Controld.ToOADate - 10)) & "# order by imputacion, vto", RecordsetTypeEnum.dbOpenForwardOnly)
        Do While Not TbH.EOF
            Resp = Resp & "    Cuenta " & TbH.Fields("imputacion").Value & ": " & TbH.Fields("vto").Value & " " & Microsoft.VisualBasic.Right("        " & TbH.Fields("valor").Value, 8) & " " & Microsoft.VisualBasic.Left(TbH.Fields("detalle").Value & "                              ", 27) & Microsoft.VisualBasic.Right("            " & Format(TbH.Fields("ingreso").Value, "Fixed"), 12) & vbCr & vbLf
            TbH.MoveNext()
        Loop
        TbH.Close()
        If Resp <> "" Then MiMes = MiMes & vbCr & vbLf & "  Valores en existencia, vencidos hace 10 o más días:" & vbCr & vbLf & Resp
        If MiMes <> "" Then Inconsistencias = Inconsistencias & "VALORES:" & vbCr & vbLf & "----------------------------------------------------------------------------" & MiMes & vbCr & vbLf
        'CONCILIACIÓN DE BANCOS
        Resp = ""
        MiMes = ""
        ' For each bank account with tipo '3' and usa 1, a balance is built from six sums taken up
        ' to Controld or within the control month. Nulo turns the Null of an empty sum into 0.
        TbH = bd.OpenRecordset("Select * from FImppag where tipo='3' and usa=1 order by codigo", RecordsetTypeEnum.dbOpenForwardOnly)
        Do While Not TbH.EOF
            importe = 0
            ' Ledger movements count with a sign set by zona: zona 2 subtracts, any other zona
            ' adds.
            TbC = bd.OpenRecordset("Select sum(iif(zona=2,-ingreso,ingreso)) from " & MNube & "FIngegr" & " where imputacion='" & TbH.Fields("codigo").Value & "' and dia<=#" & AFechaServer(Controld) & "#", RecordsetTypeEnum.dbOpenSnapshot)
            importe = importe + Nulo(TbC.Fields(0).Value, 0)
            TbC.Close()
            TbC = bd.OpenRecordset("Select -sum(ingreso) from " & MNube & "CValore where banco='" & TbH.Fields("codigo").Value & "' and baja<=#" & AFechaServer(Controld) & "#", RecordsetTypeEnum.dbOpenSnapshot)
            importe = importe + Nulo(TbC.Fields(0).Value, 0)
            TbC.Close()
            TbC = bd.OpenRecordset("Select -sum(pagos-iva-gcias-ibrutos-sijp) from " & MNube & "CPagos where imputac='" & TbH.Fields("codigo").Value & "' and fecha_pago<=#" & AFechaServer(Controld) & "#", RecordsetTypeEnum.dbOpenSnapshot)
            importe = importe + Nulo(TbC.Fields(0).Value, 0)
            TbC.Close()
            TbC = bd.OpenRecordset("Select sum(pagos-iva-gcias-ibrutos-sijp) from " & MNube & "VCobros where imputac='" & TbH.Fields("codigo").Value & "' and fecha_pago<=#" & AFechaServer(Controld) & "#", RecordsetTypeEnum.dbOpenSnapshot)
            importe = importe + Nulo(TbC.Fields(0).Value, 0)
            TbC.Close()
            TbC = bd.OpenRecordset("Select sum(debe), sum(haber) from " & MNube & "Fextractos where banco='" & TbH.Fields("codigo").Value & "' and month(fecha)=" & Controlm & " and year(fecha)=" & Controla, RecordsetTypeEnum.dbOpenSnapshot)
            ' Extract lines add debe and subtract haber, for the control month only.
            importe = importe + Nulo(TbC.Fields(0).Value, 0) - Nulo(TbC.Fields(1).Value, 0)
            TbC.Close()
            TbC = bd.OpenRecordset("Select sum(debe), sum(haber) from " & MNube & "FPendientes where banco='" & TbH.Fields("codigo").Value & "' and month(dia)=" & Controlm & " and year(dia)=" & Controla, RecordsetTypeEnum.dbOpenSnapshot)
            ' Pending lines subtract both debe and haber for the control month.
            importe = importe - Nulo(TbC.Fields(0).Value, 0) - Nulo(TbC.Fields(1).Value, 0)
            TbC.Close()
            ' Accounts whose result is more than 100 away from zero, in either direction, are
            ' listed.
            If Math.Abs(importe) > 100 Then
                Resp = Resp & "    " & TbH.Fields("codigo").Value & "- " & Microsoft.VisualBasic.Left(TbH.Fields("nombre").Value & "                                                      ", 54) & Microsoft.VisualBasic.Right("            " & Format(importe, "Fixed"), 12) & vbCr & vbLf
            End If
            TbH.MoveNext()
        Loop
        TbH.Close()
        If Resp <> "" Then MiMes = MiMes & vbCr & vbLf & "  Bancos no conciliados, o conciliados con diferencias superiores a $ 100:" & vbCr & vbLf & Resp
        If MiMes <> "" Then Inconsistencias = Inconsistencias & "BANCOS:" & vbCr & vbLf & "----------------------------------------------------------------------------" & MiMes & vbCr & vbLf
        'CITI/IVA
        If DetalleCompras = 1 Then Inconsistencias = Inconsistencias & PosicionIva.ErroresCiti()
        'Factura electrónica
        Resp = "" : MiMes = ""
        ' With RECE set, for each point-of-sale code whose detalle contains 'RECE', lists sales up
        ' to Controli with an empty VtoCAE whose number starts with that code.
        If RECE = 1 Then
            TbH = bd.OpenRecordset("Select distinct codigo from VPVtas where instr(detalle,'RECE') and usa=1 order by codigo", RecordsetTypeEnum.dbOpenForwardOnly)
            Do While Not TbH.EOF
                TbC = bd.OpenRecordset("Select * from " & MNube & "VVentas where (isnull(VtoCAE) or VtoCae='') and subdiario<=" & Controli & " and left(numero,4)='" & TbH.Fields("codigo").Value & "'", RecordsetTypeEnum.dbOpenForwardOnly)
                Do While Not TbC.EOF
                    Resp = Resp & "    " & TbC.Fields("dia").Value & " " & Microsoft.VisualBasic.Left(TbC.Fields("tipo_compr").Value & " " & TbC.Fields("Numero").Value & "      ", 16) & " " & Microsoft.VisualBasic.Left(TbC.Fields("proveedor").Value & "                              ", 30) & Microsoft.VisualBasic.Right("            " & Format(TbC.Fields("bruto").Value, "Fixed"), 12) & vbCr & vbLf
                    TbC.MoveNext()
                Loop
                TbC.Close()
                TbH.MoveNext()
            Loop
            TbH.Close()
        End If
        If Resp <> "" Then MiMes = MiMes & vbCr & vbLf & "  Comprobantes de venta sin C.A.E.:" & vbCr & vbLf & Resp
        If MiMes <> "" Then Inconsistencias = Inconsistencias & "FACTURA ELECTRÓNICA:" & vbCr & vbLf & "----------------------------------------------------------------------------" & MiMes & vbCr & vbLf
        ' The per-user tables built for the payable and receivable checks are dropped before the
        ' database is closed.
        bd.Execute("DROP table " & UID & "CxP1")
        bd.Execute("DROP table " & UID & "CxC1")
        bd.Close()
        Barra(100)
        ' With findings, Verificaciones shows the report and 'Sigue' is not set here. With none, a
        ' close (Cierra True) gets 'Sigue' silently and a manual check gets a message instead.
        If Inconsistencias <> "" Then
            Verificaciones.Text1.Text = Inconsistencias
            If Not Cierra Then Verificaciones.Cancela.Visible = False
            Verificaciones.ShowDialog()
        Else
            If Not Cierra Then
                Principal.TlbPeríodo.Tag = ""
                MsgBox("No se han detectado inconsistencias en los controles efectuados para el período " & Controlt & ".", MsgBoxStyle.Information)
            Else
                Principal.TlbPeríodo.Tag = "Sigue"
            End If
        End If

    End Sub
    ''' <summary>
    ''' Returns True only for a non-empty path of an existing directory; Avisa decides whether a
    ''' missing folder is reported in a message box.
    ''' </summary>
    Public Function Controles(ByRef MiDir As String, ByRef Avisa As Boolean) As Boolean
        If MiDir = "" Then
            If Avisa Then MsgBox("La carpeta de destino es inexistente.", MsgBoxStyle.Critical)
            Return False
        End If
        Dim di As New DirectoryInfo(MiDir)
        If di.Exists Then
            Return True
        Else
            If Avisa Then MsgBox("La carpeta de destino es inexistente.", MsgBoxStyle.Critical)
            Return False
        End If
    End Function
#End Region
End Class
