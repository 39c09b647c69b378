Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports DAO
Friend Class Introducción
	
	''' <summary>
	''' Marking the Tag before closing is how the FormClosing handler tells a click on OK apart from
	''' any other close: with the mark set, a wrong password shows a message and keeps the form
	''' open; without it, the program ends.
	''' </summary>
	Private Sub CmdOK_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
		Me.Tag = "CmdOK"
		Me.Close()
	End Sub
	
    ''' <summary>
    ''' Links one more company database to the list. The registry key written is the grid's display
    ''' name ("nro-nombre" from FEmpres) and the value is the path, so two companies with the same
    ''' number and name share one key and the later one overwrites the earlier.
    ''' </summary>
    Private Sub CmAdd_Click(sender As Object, e As EventArgs) Handles CmAdd.Click
        DGV.Focus()
        Dim Dialogo As New OpenFileDialog() With {
            .DefaultExt = ".mdb",
            .Title = "Seleccione la base 'Externa.mdb':",
            .Filter = "Base de datos MS-Access (*.MDB) | EXTERNA.MDB|Todos los documentos (*.*) | *.*"
        }
        ' Show open file dialog box
        If Dialogo.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Only the file name is checked, case-insensitively, so an Externa.mdb in any folder
            ' is accepted and any other name is rejected before anything is opened.
            If Dialogo.SafeFileName.ToUpper <> "EXTERNA.MDB" Then
                MsgBox("Debe seleccionar una base de datos denominada 'Externa.mdb'.", 48)
            Else
                ' When Ubicarse returns True for this path against the grid, the base is treated
                ' as already listed and no row is added.
                If Ubicarse(1, -1, False, DGV, Dialogo.FileName, 0, "", 0, "", 0, "") Then
                    MsgBox("La base de datos seleccionada ya se encuentra activa.", 48)
                Else
                    Cursor.Current = Cursors.WaitCursor
                    ' MiRuta is read right after this call, so DefinirRutas must run first for the
                    ' row, the connection and the saved setting to use the chosen file.
                    DefinirRutas(Dialogo.FileName)
                    ' The row is added before the database is read so its index (Count - 1) can be
                    ' filled in; the Catch below removes it again if the read fails.
                    DGV.Rows.Add()
                    DGV("DGVRuta", DGV.Rows.Count - 1).Value = MiRuta
                    Dim MiDB As Database = ConectarBD(MiRuta)
                    Dim MiTabla As Recordset = Nothing
                    Try
                        MiTabla = MiDB.OpenRecordset("Select top 1 * from " & MNube & "FEmpres")
                        DGV("DGVNombre", DGV.Rows.Count - 1).Value = (MiTabla.Fields("nro").Value & "-" & MiTabla.Fields("nombre").Value)
                        DGV("DGVNombre", DGV.Rows.Count - 1).ToolTipText = MiRuta
                        DGV.CurrentCell = DGV("DGVNombre", DGV.Rows.Count - 1)
                    Catch
                        DGV.Rows.RemoveAt(DGV.Rows.Count - 1)
                        ' The exception is rethrown after removing the half-filled row, so the
                        ' grid never keeps a row without a name, and the SaveSetting and button
                        ' enabling below are skipped.
                        Throw
                    Finally
                        ' Finally closes the recordset only when it was opened, and always closes
                        ' the database, on success and on failure alike.
                        If MiTabla IsNot Nothing Then MiTabla.Close()
                        MiDB.Close()
                    End Try
                    SaveSetting("EC Gestión", "Settings", DGV("DGVNombre", DGV.Rows.Count - 1).Value, MiRuta)
                    ' Re-enables the controls that Load or CmDel turn off when the list is empty.
                    cmdOK.Enabled = True
                    TextRango.Enabled = True
                    CmDel.Enabled = True
                    CmVerCarpeta.Enabled = True
                End If
            End If
        End If
    End Sub
	
	''' <summary>
	''' Removes only the registry link keyed by the row's name; the database files are not touched.
	''' Once the last row is gone the controls that need a selected company are disabled again.
	''' </summary>
	Private Sub CmDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmDel.Click
		DGV.Focus()
		If MsgBox("¿Desea realmente eliminar el vínculo a la base de datos de " & DGV("DGVNombre", DGV.CurrentRow.Index).Value & "?" & vbCrLf & "Los datos NO se perderán.", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
			DeleteSetting("EC Gestión", "Settings", DGV("DGVNombre", DGV.CurrentRow.Index).Value)
			DGV.Rows.RemoveAt(DGV.CurrentRow.Index)
			If DGV.Rows.Count = 0 Then
				cmdOK.Enabled = False
				TextRango.Enabled = False
				CmDel.Enabled = False
				CmVerCarpeta.Enabled = False
			End If
		End If
	End Sub

    Private Sub Introducción_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' With a single company or a hidden grid there is nothing to choose, so focus goes
        ' straight to OK; otherwise the grid gets focus so the arrow keys and typing pick a row.
        If (DGV.Rows.Count = 1) Or Not DGV.Visible Then cmdOK.Focus() Else DGV.Focus()
    End Sub

    Private Sub Introducción_KeyDown(ByVal Sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F4 Then System.Diagnostics.Process.Start("Calc.exe") ' F4 = abre la calculadora
        If e.KeyCode = Keys.F1 Then Help.ShowHelp(Me.ParentForm, "HelpG.chm", HelpNavigator.TopicId, "2940")
    End Sub

    ''' <summary>
    ''' Builds the company list. In the first branch the grid and its buttons are hidden and only
    ''' the company at the current MiRuta is shown. Otherwise each registry entry in the shared
    ''' "Settings" section becomes a row, and Externa.mdb next to the executable is used when there
    ''' are none.
    ''' </summary>
    Private Sub Introducción_Load(sender As Object, e As EventArgs) Handles Me.Load
        Owner = Principal
        AjustaFondo(CType(Me, Form), LetraGrande, True)
        lblVersion.Text = ("Versión " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build)
        ' Shows the day before Caducadi: its OLE Automation date minus one is converted back, so a
        ' Caducadi of 1 June shows 31 May.
        lblDisclaimer.Text = lblDisclaimer.Text & DateTime.FromOADate(Caducadi.ToOADate - 1) & "."
        Dim MiTabla As Recordset, MiTablaConfig(,) As String
        ' The first 25 characters of MiCommand are compared with the literal, so arguments after
        ' that prefix do not change the outcome.
        If Strings.Left(MiCommand, 25) = "ArrancaSinControlECSoFaLe" Then
            lblDescription.Visible = False
            DGV.Visible = False
            CmAdd.Visible = False
            CmDel.Visible = False
            CmVerCarpeta.Visible = False
            CmAsistencia.Visible = False
            Dim miDB As Database = ConectarBD(MiRuta)
            MiTabla = miDB.OpenRecordset("Select top 1 * from " & MNube & "FEmpres")
            Lblusuario.Text = (MiTabla.Fields("nro").Value & "- " & MiTabla.Fields("nombre").Value)
            MiTabla.Close()
            miDB.Close()
        Else
            Dim Fila As Integer
            MiTablaConfig = GetAllSettings("EC Gestión", "Settings")
            If Not MiTablaConfig Is Nothing Then
                ' Fila counts only the rows actually added, so it stays in step with the grid
                ' index even when excluded keys are skipped.
                For i = LBound(MiTablaConfig) To UBound(MiTablaConfig)
                    ' The same registry section also holds the Letra, Fondo and Opacidad display
                    ' settings; those keys are skipped so they never appear as companies.
                    If MiTablaConfig(i, 0) <> "Letra" And MiTablaConfig(i, 0) <> "Fondo" And MiTablaConfig(i, 0) <> "Opacidad" Then
                        DGV.Rows.Add()
                        DGV("DGVNombre", Fila).Value = MiTablaConfig(i, 0)
                        DGV("DGVNombre", Fila).ToolTipText = MiTablaConfig(i, 1)
                        DGV("DGVRuta", Fila).Value = MiTablaConfig(i, 1)
                        ' A case-insensitive InStr match against Usuario selects that company; if
                        ' several names match, the last one wins, and with no match the grid keeps
                        ' its default current cell.
                        If Not IsNothing(Usuario) And (InStr(1, DGV("DGVNombre", Fila).Value, Usuario, vbTextCompare) > 0) Then DGV.CurrentCell = DGV(0, Fila)
                        Fila = Fila + 1
                    End If
                Next
            End If
            ' Fila = 0 means no company entries were found, not that the settings section was
            ' missing.
            If Fila = 0 Then
                If Dir(My.Application.Info.DirectoryPath & "\Externa.mdb") <> "" Then
                    DefinirRutas(My.Application.Info.DirectoryPath & "\Externa.mdb")
                    DGV.Rows.Add()
                    ' On an empty grid the newly added row becomes the current one, which is why
                    ' CurrentRow.Index is used here instead of Count - 1.
                    DGV("DGVRuta", DGV.CurrentRow.Index).Value = MiRuta
                    Dim MiDB As Database = ConectarBD(MiRuta)
                    MiTabla = MiDB.OpenRecordset("Select top 1 * from " & MNube & "FEmpres")
                    DGV("DGVNombre", DGV.CurrentRow.Index).Value = (MiTabla.Fields("nro").Value & "-" & MiTabla.Fields("nombre").Value)
                    DGV("DGVNombre", DGV.CurrentRow.Index).ToolTipText = MiRuta
                    MiTabla.Close()
                    MiDB.Close()
                    SaveSetting("EC Gestión", "Settings", DGV("DGVNombre", DGV.CurrentRow.Index).Value, MiRuta)
                Else
                    ' With no saved companies and no Externa.mdb beside the program, nothing can
                    ' be opened, so everything except adding a base is disabled.
                    cmdOK.Enabled = False
                    TextRango.Enabled = False
                    CmDel.Enabled = False
                    CmVerCarpeta.Enabled = False
                End If
            End If
            ' Closed once the dialog runs: Mono cannot end a modal dialog closed and disposed during its Load.
            If (DGV.Rows.Count = 1 AndAlso DGV("DGVNombre", DGV.CurrentRow.Index).Value = "001-Su empresa ") Then BeginInvoke(New MethodInvoker(AddressOf Close))
        End If
    End Sub

    Private Sub Introducción_KeyPress(ByVal Sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Typing while the grid has focus moves to a row by the typed character in the name
        ' column; the key code comes from AscW of the pressed character.
        If ActiveControl.Name = "DGV" Then Posicionamiento(DGV.Columns("DGVNombre").Index, DGV, AscW(e.KeyChar))
    End Sub
	
    Private Sub Introducción_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' The gradient path covers the whole client area, so the brush fades from the centre
        ' colour to the surround colour at all four edges.
        Dim Pincel As Drawing2D.PathGradientBrush =
            New Drawing2D.PathGradientBrush(New Point() {
                                                New Point(0, 0),
                                                New Point(0, Me.ClientRectangle.Height),
                                                New Point(Me.ClientRectangle.Width, Me.ClientRectangle.Height),
                                                New Point(Me.ClientRectangle.Width, 0)
                                            })
        Pincel.SurroundColors = New Color() {Color.FromArgb(35, 35, 35)}
        Pincel.CenterColor = Color.SlateGray
        ' The gradient centre is fixed at (110, 190) in client pixels and does not move when the
        ' form is resized.
        Pincel.CenterPoint = New PointF(110.0F, 190.0F)
        e.Graphics.FillRectangle(Pincel, Me.ClientRectangle)
        ' The brush is disposed on every paint because a new one is created each time.
        Pincel.Dispose()
    End Sub

    ''' <summary>
    ''' Does all start-up work when the dialog closes: checks the chosen base, keeps Gestión.exe in
    ''' step between the program folder and the company folder, reads company data, checks the
    ''' access code and loads the permissions before Principal.ArrancaSistema runs.
    ''' </summary>
    Private Sub Introducción_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The Tag set in Case 2 below marks a restart in progress; checking it keeps the
        ' Restart/Exit close from running the update and login again.
        If Principal.TlbClientes.Tag <> "Actualizando sistema..." Then
            '******** SECCION DE ACTUALIZACIÓN DEL SISTEMA
            Cursor.Current = Cursors.WaitCursor
            ' The grid is hidden in the command-line start mode, so the file check and the update
            ' are skipped there and only the login part runs.
            If DGV.Visible And DGV.Enabled Then
                If DGV.Rows.Count = 0 Then End 'Si se elimino la última empresa de la lista
                ' Dir returns an empty string when the path does not exist; the close is then
                ' cancelled so the user can pick another company.
                If Dir(DGV("DGVRuta", DGV.CurrentRow.Index).Value) = "" Then
                    MsgBox("La empresa " & DGV("DGVNombre", DGV.CurrentRow.Index).Value & " no contiene los archivos necesarios para su correcto funcionamiento en la carpeta '" & MiRutaS & "'.", 16)
                    DGV.Focus()
                    e.Cancel = True
                    Exit Sub
                End If
                ' The form is disabled while the update and the database checks run; every path
                ' that cancels the close turns it back on.
                Enabled = False
                DefinirRutas(DGV("DGVRuta", DGV.CurrentRow.Index).Value)


                If IO.File.Exists(MiRutaS & "\Gestión.exe") Then
                    ' IsUpToDate compares this program's exe with the copy in the company folder:
                    ' on 0 nothing happens, on 1 this newer copy is pushed to the folder, and on 2
                    ' the folder's newer copy replaces the running exe, followed by a restart.
                    Select Case IsUpToDate
                        Case 0 'SON IGUALES
                        Case 1
                            Try
                                ' Overwriting fails while that copy is running on another PC, so
                                ' the error is caught and only reported; start-up continues with
                                ' the versions unchanged.
                                IO.File.Copy(My.Application.Info.DirectoryPath & "\Gestión.exe", (MiRutaS & "\Gestión.exe"), True)
                            Catch
                                MsgBox("IMPORTANTE:" & vbCrLf & vbCrLf & "Este sistema no puede actualizar su EC-Gestión localizado en '" & MiRutaS & "' debido a que se encuentra actualmente en uso." & vbCrLf & vbCrLf & "Cierre el sistema en esa PC y luego re-inicie este EC-Gestión.", 48)
                            End Try
                        Case 2
                            MsgBox("IMPORTANTE:" & vbCrLf & vbCrLf & "Su EC-Gestión se reiniciará a efectos de instalar una nueva versión.", 48)
                            Principal.TlbClientes.Tag = "Actualizando sistema..."
                            ' MiRename runs before the running executable is overwritten by the
                            ' copy below.
                            MiRename()
                            Dim EXEPathFile As String = Application.ExecutablePath
                            IO.File.Copy((MiRutaS & "\Gestión.exe"), EXEPathFile, True)
                            Application.Restart()
                            Application.Exit()
                            Exit Sub
                    End Select
                Else
                    ' With no Gestión.exe in the company folder this program's copy is placed
                    ' there; no overwrite flag is passed because the file was just found not to
                    ' exist.
                    IO.File.Copy(My.Application.Info.DirectoryPath & "\Gestión.exe", (MiRutaS & "\Gestión.exe"))
                End If
            End If
            '******** FIN DE ACTUALIZACIÓN
            AjusteBasesPrevioInicio()
            Dim MiDB As Database = ConectarBD(MiRuta)
            Dim MiTabla As Recordset = MiDB.OpenRecordset("Select top 1 nro, cuite, cuit, rango, SqlServer, SqlDatabase, SqlUsuario, SqlPassword from " & MNube & "FEmpres", RecordsetTypeEnum.dbOpenSnapshot)
            NroEmpresa = MiTabla.Fields("nro").Value
            CuitE = MiTabla.Fields("CuitE").Value
            Cuit = MiTabla.Fields("cuit").Value
            ' The Rango field is passed through Encriptacion with the same key as the SQL settings
            ' below; the result, as an integer, is later compared with the number of user and
            ' permission rows.
            Dim MiCodigoS As String = (MiTabla.Fields("Rango").Value).ToString, MiCodigoI As Integer = Encriptacion(MiCodigoS, "SISTEMAS INFORMACION")
            MiCodigoS = (MiTabla.Fields("SqlServer").Value).ToString : SqlServer = Encriptacion(MiCodigoS, "SISTEMAS INFORMACION")
            MiCodigoS = (MiTabla.Fields("SqlDatabase").Value).ToString : SqlDatabase = Encriptacion(MiCodigoS, "SISTEMAS INFORMACION")
            MiCodigoS = (MiTabla.Fields("SqlUsuario").Value).ToString : SqlUsuario = Encriptacion(MiCodigoS, "SISTEMAS INFORMACION")
            MiCodigoS = (MiTabla.Fields("SqlPassword").Value).ToString : SqlPassword = Encriptacion(MiCodigoS, "SISTEMAS INFORMACION")
            MiTabla.Close()

            ' Super is granted when the typed value equals a figure computed from today's date,
            ' the company number and both CUIT fields with dashes removed. Because the date is
            ' part of it, the expected value changes every day.
            Dim MiValor As Double = Val(TextRango.Text), MiRangoDiario As Double = Today.ToOADate, Multiplicador As Integer = 1133
            If (MiValor = (Int((MiRangoDiario * (Multiplicador + Calcula(CStr(Val(NroEmpresa))))) / Val(NroEmpresa) / Val(Replace(CuitE, "-", "")) * Val(Replace(Cuit, "-", ""))))) Then
                Super = True
                Principal.LbSupervisor.Visible = True
                Principal.LbSupervisor.BringToFront()
                Principal.TlbPeríodo.TextAlign = ContentAlignment.BottomCenter
                Principal.StatusBar1_AE.Items.Item(1).Text = "PC: " & System.Environment.MachineName.ToString & "  -  Usuario: SUPERVISOR"
            Else
                Super = False
                Principal.LbSupervisor.Visible = False
                Principal.TlbPeríodo.TextAlign = ContentAlignment.MiddleCenter
                ' The join yields one row per user and permission, ordered by user id, so a user's
                ' permission rows come together and RecordCount counts permissions, not users.
                MiTabla = MiDB.OpenRecordset("Select * from " & MNube & "ZUsuarios, " & MNube & "ZPermisos where PUsuario=Usuario order by " & MNube & "ZUsuarios.id", RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges)
                ' MoveLast is needed so RecordCount reports every row of the dynaset rather than
                ' only those fetched so far.
                MiTabla.MoveLast(0)
                ' Any difference between the stored count and the real number of rows ends the
                ' program after closing the database.
                If MiCodigoI <> MiTabla.RecordCount Then
                    MiTabla.Close()
                    MiDB.Close()
                    MsgBox("La definición de 'Usuarios' y 'Permisos' del sistema ha sido adulterada. Imposible continuar. Contáctese con Soporte Técnico Ejemplo para mayor información.", 48)
                    End
                Else
                    ' When the count equals 15, only the first row of the join is used: SoloUnUser
                    ' is set, and the typed password is compared only when that row's password,
                    ' after Encriptacion, is not the literal "admin".
                    If MiCodigoI = 15 Then
                        Dim MiCodigoSC As String = (MiTabla.Fields("Contraseña").Value).ToString : MiContraAcceso = Encriptacion(MiCodigoSC, "SISTEMAS INFORMACION")
                        SoloUnUser = True
                        If MiContraAcceso <> "admin" Then
                            ' The typed text goes through Encriptacion with the same key and is
                            ' compared with the stored field as it is.
                            If MiTabla.Fields("Contraseña").Value <> Encriptacion(TextRango.Text.ToString, "SISTEMAS INFORMACION") Then
                                MiTabla.Close()
                                MiDB.Close()
                                ' Only a close started from OK gets a second try; any other close
                                ' with a wrong password ends the program.
                                If Me.Tag = "CmdOK" Then
                                    Me.Tag = ""
                                    MsgBox("Clave de acceso incorrecta.", 48)
                                    TextRango.Focus()
                                    e.Cancel = True
                                    Enabled = True
                                Else
                                    End
                                End If
                                Exit Sub
                            End If
                        End If
                        MiTabla.Close()
                    Else
                        ' Walks the rows from the start and stops at the first row whose stored
                        ' password matches the typed one after Encriptacion; reaching EOF means no
                        ' user matched.
                        MiTabla.MoveFirst()
                        Do While Not MiTabla.EOF
                            If MiTabla.Fields("Contraseña").Value = Encriptacion(TextRango.Text.ToString, "SISTEMAS INFORMACION") Then Exit Do
                            MiTabla.MoveNext()
                        Loop
                        If MiTabla.EOF Then
                            MiTabla.Close()
                            MiDB.Close()
                            If Me.Tag = "CmdOK" Then
                                Me.Tag = ""
                                MsgBox("Clave de acceso incorrecta.", 48)
                                TextRango.Focus()
                                e.Cancel = True
                                Enabled = True
                            Else
                                End
                            End If
                            Exit Sub
                        Else
                            Dim MiCodigoSC As String = (MiTabla.Fields("Contraseña").Value).ToString : MiContraAcceso = Encriptacion(MiCodigoSC, "SISTEMAS INFORMACION")
                            Super = False
                            Principal.LbSupervisor.Visible = False
                            Principal.TlbPeríodo.TextAlign = ContentAlignment.MiddleCenter
                            Principal.StatusBar1_AE.Items.Item(1).Text = "PC: " & System.Environment.MachineName.ToString & "  -  Usuario: " & Encriptacion((MiTabla.Fields("Usuario").Value).ToString, "SISTEMAS INFORMACION")
                        End If
                        ' The loop starts at the matched row, and NomUsu is the raw stored
                        ' Usuario, compared with PUsuario without Encriptacion. Each matching row
                        ' fills the next index i of SeguridadT and SeguridadR.
                        Dim i As Integer = 0, NomUsu As String = MiTabla.Fields("Usuario").Value.ToString
                        Do While Not MiTabla.EOF
                            If MiTabla.Fields("PUsuario").Value = NomUsu Then
                                SeguridadT(i) = Encriptacion(MiTabla.Fields("PModulo").Value.ToString, "SISTEMAS INFORMACION")
                                SeguridadR(i, 0) = Encriptacion(MiTabla.Fields("PUsuario").Value.ToString, "SISTEMAS INFORMACION")
                                ' The PTipo key is not the fixed one: it joins the last two
                                ' characters of the decoded user name with this row's decoded
                                ' module name.
                                SeguridadR(i, 1) = Encriptacion(MiTabla.Fields("PTipo").Value.ToString, Strings.Right(SeguridadR(i, 0), 2) & SeguridadT(i))
                                SeguridadR(i, 2) = Encriptacion(MiTabla.Fields("PObsNombre").Value.ToString, "SISTEMAS INFORMACION")
                                SeguridadR(i, 3) = Encriptacion(MiTabla.Fields("PObsDetalle").Value.ToString, "SISTEMAS INFORMACION")
                                i += 1
                            End If
                            MiTabla.MoveNext()
                        Loop
                        MiTabla.Close()
                    End If
                End If
            End If
            MiDB.Close()
            ' Principal starts only after the database is closed and the globals for company, SQL
            ' settings, user and permissions are set.
            Principal.ArrancaSistema()
        End If
    End Sub

    Private Sub Introduccións_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 1)
    End Sub

    Private Sub Introducción_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        TooltipOnDisabled(sender, e, ToolTip1, Me)
    End Sub
    Private Function IsUpToDate() As Byte
        Dim MiRutaDll As String = My.Application.Info.DirectoryPath & "\Gestión.exe",
            Ruta2 As String = MiRutaS & "\Gestión.exe",
            MiVer1 As String = Strings.Right("00" & FileVersionInfo.GetVersionInfo(MiRutaDll).FileMajorPart, 3) & "." & Strings.Right("00" & FileVersionInfo.GetVersionInfo(MiRutaDll).FileMinorPart, 3) & "." & Strings.Right("00" & FileVersionInfo.GetVersionInfo(MiRutaDll).FileBuildPart, 3) & "." & Strings.Right("00" & FileVersionInfo.GetVersionInfo(MiRutaDll).FilePrivatePart, 3),
            MiVer2 As String = Strings.Right("00" & FileVersionInfo.GetVersionInfo(Ruta2).FileMajorPart, 3) & "." & Strings.Right("00" & FileVersionInfo.GetVersionInfo(Ruta2).FileMinorPart, 3) & "." & Strings.Right("00" & FileVersionInfo.GetVersionInfo(Ruta2).FileBuildPart, 3) & "." & Strings.Right("00" & FileVersionInfo.GetVersionInfo(Ruta2).FilePrivatePart, 3)
        Select Case String.Compare(MiVer1, MiVer2)
            Case 0
                Return 0 'Version 1 es igual a version 2
            Case Is > 0
                Return 1 'Version 1 es mayor a version 2
            Case Is < 0
                Return 2 'Version 1 es menor a version 2
        End Select
    End Function
    Private Sub Introducción_FormClosed(ByVal Sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
    Private Sub Label17_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs)
        System.Diagnostics.Process.Start("xdg-open", "https://www.sistemas-contables.example/pagina_41.htm")
    End Sub

    ''' <summary>
    ''' MsgCount drives the animated caption and colour; Step1 is its direction and persists between
    ''' ticks.
    ''' </summary>
    Dim Step1, MsgCount As Integer
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        ' Ticks only advance while the form can take focus, so the animation pauses while the form
        ' is disabled during the closing checks.
        If CanFocus Then
            ' MsgCount bounces between 0 and 254 in steps of 2: from 0 it rises (2, 4, … 254),
            ' then falls back down. The captions change only at the exact values 254, 192, 128, 64
            ' and 0, which even steps from 0 always hit.
            If MsgCount = 0 Then
                Step1 = 2
            ElseIf MsgCount = 254 Then
                Step1 = -2
            End If
            MsgCount += Step1
            Select Case MsgCount
                Case 254 : Label3.Text = "Nueva interfaz"
                Case 192 : Label3.Text = "Zoom y modo oscuro"
                Case 128 : Label3.Text = "Usuarios y permisos"
                Case 64 : Label3.Text = "Modo nube"
                Case 0 : Label3.Text = "Nueva interfaz"
            End Select
            ' Red stays at 255 while green and blue follow MsgCount, so Label4 moves from pure red
            ' at 0 to almost white at 254.
            Label4.ForeColor = Color.FromArgb(255, MsgCount, MsgCount)
        End If
    End Sub

    Private Sub DGV_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles DGV.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Marking the key handled stops the grid from moving to the next row before OK is
            ' clicked, so the selected company stays current.
            e.Handled = True
            cmdOK.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Asistencia is shown modally, so this form waits until it closes.
    ''' </summary>
    Private Sub CmAsistencia_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles CmAsistencia.Click
        Asistencia.ShowDialog()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmVerCarpeta.Click
        DGV.Focus()
        ' The case-insensitive Replace strips the file name, and GetDirectoryName drops the
        ' trailing separator: "C:\Emp\Externa.mdb" becomes "C:\Emp\" and then "C:\Emp". The folder
        ' is quoted for Explorer so paths with spaces work, and it opens only when Controles
        ' returns True.
        If Controles(Replace(DGV("DGVRuta", DGV.CurrentRow.Index).Value, "externa.mdb", "", compare:=vbTextCompare), True) Then Process.Start("Explorer.exe", ChrW(34) & IO.Path.GetDirectoryName(Replace(DGV("DGVRuta", DGV.CurrentRow.Index).Value, "externa.mdb", "", compare:=vbTextCompare)) & ChrW(34))
    End Sub

End Class
