Partial Module Declaraciones

    Public Function VerificoPermiso(ByVal MiModulo As String, TipoOperación As String, TipoRespuesta As String, MiTooltip As ToolTip, MiSender As Object, Optional ByVal Parámetros As String = "") As Boolean
        ' These users pass every check and never see a warning.
        If Super Or SoloUnUser Then Return True
        ' MiModulo must be listed in SeguridadT. Otherwise Indice is -1 and SeguridadR raises an
        ' index error.
        Dim Indice As Integer = Array.IndexOf(SeguridadT, MiModulo) : Dim RetVal As Boolean
        Select Case SeguridadR(Indice, 1)
            Case "Todo"
                If InStr(SeguridadR(Indice, 3), Parámetros) > 0 Or SeguridadR(Indice, 3) = "" Then RetVal = True Else RetVal = False
            Case "Nada"
                RetVal = False
            Case Else
                ' Operations are matched as substrings of column 1, so a short code matches
                ' anywhere inside the stored list.
                If InStr(SeguridadR(Indice, 1), TipoOperación) > 0 Then
                    ' Tested before the substring match so that "DENIEGA" is refused whenever
                    ' column 3 holds any restriction, even if the text contains that word.
                    If SeguridadR(Indice, 3) <> "" And Parámetros = "DENIEGA" Then
                        RetVal = False
                    ElseIf InStr(SeguridadR(Indice, 3), Parámetros) > 0 Or SeguridadR(Indice, 3) = "" Then
                        RetVal = True
                    Else
                        RetVal = False
                    End If
                Else
                    RetVal = False
                End If
        End Select
        If RetVal = False Then
            Beep()
            Select Case TipoRespuesta
                Case "T"
                    MiTooltip.ToolTipIcon = ToolTipIcon.Error
                    MiTooltip.ToolTipTitle = "RESTRICCIÓN DE SEGURIDAD:"
                    MiTooltip.SetToolTip(Principal.Label2, "El usuario '" + SeguridadR(Indice, 0) + "' no tiene permisos para acceder a la función solicitada.")
                    MiTooltip.Show("El usuario '" + SeguridadR(Indice, 0) + "' no tiene permisos para acceder a la función solicitada.", DirectCast(MiSender, IWin32Window), 4000)
                Case "M"
                    MsgBox("El usuario '" + SeguridadR(Indice, 0) + "' no tiene permisos para acceder a la función solicitada.", vbExclamation)
                Case "B"
                    ' Only the exact type names match; derived controls take the plain branch.
                    ' Cell tooltips are switched off so they do not cover the warning.
                    If MiSender.GetType().Name = "DataGridView" Then
                        MiSender.ShowCellToolTips = False
                        MiTooltip.Show("El usuario '" + SeguridadR(Indice, 0) + "' no tiene permisos para acceder a la función solicitada.", DirectCast(MiSender, IWin32Window), New Point(0, 0), 4000)
                    ElseIf MiSender.GetType().Name = "TabControl" Then
                        MiTooltip.Show("El usuario '" + SeguridadR(Indice, 0) + "' no tiene permisos para acceder a la función solicitada.", DirectCast(MiSender, IWin32Window), New Point(0, 20), 4000)
                    Else
                        MiTooltip.Show("El usuario '" + SeguridadR(Indice, 0) + "' no tiene permisos para acceder a la función solicitada.", DirectCast(MiSender, IWin32Window), 4000)
                    End If
            End Select
        End If
        Return RetVal
    End Function

    Public Sub DefinirRutas(DatoRuta As String)
        MiRuta = DatoRuta
        ' Keeps the folder part of the path. For "C:\Datos\Externa.mdb", InStr finds "EXTERNA." at
        ' 10, so Left takes 8 characters, "C:\Datos", without the final backslash. The path must
        ' contain "externa." in any case, or Left gets a negative length and raises an error.
        MiRutaS = Left(MiRuta, InStr(MiRuta.ToUpper, "EXTERNA.") - 2)
        StrConexion = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + MiRuta
        Dim wsEmp As DAO.Recordset, DBCarga As DAO.Database
        DBCarga = ConectarBD(MiRuta)
        wsEmp = DBCarga.OpenRecordset("FEmpres")
        ' An empty local FEmpres selects the "dbo_" table prefix. Every later check on MNube,
        ' including the two table copy routines and the date format, depends on this test.
        If wsEmp.EOF Then MNube = "dbo_" Else MNube = ""
        wsEmp.Close() : DBCarga.Close()
    End Sub

    Public Sub ExpandeGrids(MiForm As Form, MiGrid As DataGridView, MiControl As ToolStripDropDownButton)
        ' An empty Tag means collapsed. The Tag then keeps the width to restore, and the else
        ' branch puts that width back and clears the Tag.
        If MiControl.Tag = "" Then
            MiControl.Tag = CStr(MiForm.Width)
            MiControl.Image = My.Resources.BPrimero
            ' Half of the outer width minus client width. For example, a form 816 wide with an 800
            ' client area gives 8.
            Dim BordeAProp As Integer = (MiForm.Width - MiForm.ClientRectangle.Width) / 2
            Dim AnchoGrid As Long = MiGrid.Columns.GetColumnsWidth(DataGridViewElementStates.Visible) + IIf(MiGrid.RowHeadersVisible, MiGrid.RowHeadersWidth, 0)

            ' The vertical scrollbar is found among the grid's child controls, and its width is
            ' added only while it is visible.
            For Each ctr As Control In MiGrid.Controls
                If ctr.[GetType]() Is GetType(VScrollBar) Then
                    Dim scroll As VScrollBar = CType(ctr, VScrollBar)
                    If scroll.Visible Then AnchoGrid += SystemInformation.VerticalScrollBarWidth
                End If
            Next

            If Not IsNothing(MiForm.MdiParent) Then
                ' Saved so the collapse branch can restore the main window's width.
                AnchoPrincipal = Principal.Width
                If Principal.WindowState = FormWindowState.Maximized Then
                    If MiForm.Left + AnchoGrid + BordeAProp * 2 > Screen.PrimaryScreen.Bounds.Width Then
                        MiForm.Width = Principal.Width - MiForm.Left - BordeAProp * 2 - 4
                    Else
                        MiForm.Width = AnchoGrid + BordeAProp * 2
                    End If
                Else
                    If Principal.Left + AnchoGrid + BordeAProp * 2 > Screen.PrimaryScreen.Bounds.Width Then
                        Principal.Width = Screen.PrimaryScreen.Bounds.Width - Principal.Left + BordeAProp
                        MiForm.Width = Principal.Width - MiForm.Left - MiForm.Width + MiForm.ClientRectangle.Width - BordeAProp / 2
                    Else
                        MiForm.Width = AnchoGrid + BordeAProp * 2
                        Principal.Width = MiForm.Left + MiForm.Width + BordeAProp * 2 + 4
                    End If
                End If
            Else
                If MiForm.Left + AnchoGrid + BordeAProp * 2 > Screen.PrimaryScreen.Bounds.Width Then
                    MiForm.Width = Screen.PrimaryScreen.Bounds.Width - MiForm.Left + BordeAProp
                Else
                    MiForm.Width = AnchoGrid + BordeAProp * 2
                End If
            End If
        Else
            If Not IsNothing(MiForm.MdiParent) Then
                If Principal.WindowState = FormWindowState.Maximized Then
                    MiForm.Width = MiControl.Tag
                Else
                    MiForm.Width = MiControl.Tag
                    Principal.Width = AnchoPrincipal
                End If
            Else
                MiForm.Width = MiControl.Tag
            End If

            MiControl.Tag = ""
            MiControl.Image = My.Resources.BÚltimo
        End If

    End Sub

    ''' <summary>
    ''' Server queries take "yyyy-MM-dd" and Access takes month-first "MM/dd/yyyy". Any value CDate
    ''' cannot convert returns "".
    ''' </summary>
    Public Function AFechaServer(MiFecha As Object) As String
        Try
            If MNube = "dbo_" Then
                AFechaServer = Format(CDate(MiFecha), "yyyy-MM-dd")
            Else
                AFechaServer = Format(CDate(MiFecha), "MM/dd/yyyy")
            End If
        Catch
            AFechaServer = ""
        End Try
    End Function

    ''' <summary>
    ''' Runs before the login: in cloud mode the local copies of the shared lists are refreshed.
    ''' </summary>
    Public Sub AjusteBasesPrevioInicio()
        ActualizoTablasAccess()
    End Sub

    Public Sub ActualizoTablasAccess()
        If MNube = "" Then Exit Sub
        Dim DBDefault As DAO.Database
        DBDefault = ConectarBD(MiRuta)
        ' Each table is emptied before it is refilled, so the local copy holds only the server
        ' rows. Select * requires matching column layouts.
        DBDefault.Execute("Delete * from CCuenta")
        DBDefault.Execute("Insert into CCuenta Select * from " + MNube + "CCuenta")
        DBDefault.Execute("Delete * from FImppag")
        DBDefault.Execute("Insert into FImppag Select * from " + MNube + "FImppag")
        DBDefault.Execute("Delete * from FSucurs")
        DBDefault.Execute("Insert into FSucurs Select * from " + MNube + "FSucurs")
        DBDefault.Execute("Delete * from VCobra")
        DBDefault.Execute("Insert into VCobra Select * from " + MNube + "VCobra")
        DBDefault.Execute("Delete * from VCuenta")
        DBDefault.Execute("Insert into VCuenta Select * from " + MNube + "VCuenta")
        DBDefault.Execute("Delete * from VMonedas")
        DBDefault.Execute("Insert into VMonedas Select * from " + MNube + "VMonedas")
        DBDefault.Execute("Delete * from VPVtas")
        DBDefault.Execute("Insert into VPVtas Select * from " + MNube + "VPVtas")
        DBDefault.Execute("Delete * from VVende")
        DBDefault.Execute("Insert into VVende Select * from " + MNube + "VVende")
        DBDefault.Close()
    End Sub

    Public Sub BackupDatosNube(RutaBase As String)
        If MNube = "" Then Exit Sub
        Dim DBDefault As DAO.Database
        DBDefault = ConectarBD(RutaBase)
        Try
        ' SELECT INTO creates each bak_ table, so the call raises an error if that table already
        ' exists in RutaBase.
        DBDefault.Execute("Select * into bak_Aduana from dbo_Aduana")
        DBDefault.Execute("Select * into bak_CCuenta from dbo_CCuenta")
        DBDefault.Execute("Select * into bak_FImppag from dbo_FImppag")
        DBDefault.Execute("Select * into bak_FSucurs from dbo_FSucurs")
        DBDefault.Execute("Select * into bak_VCobra from dbo_VCobra")
        DBDefault.Execute("Select * into bak_VCuenta from dbo_VCuenta")
        DBDefault.Execute("Select * into bak_VGrupos from dbo_VGrupos")
        DBDefault.Execute("Select * into bak_VMonedas from dbo_VMonedas")
        DBDefault.Execute("Select * into bak_VPVtas from dbo_VPVtas")
        DBDefault.Execute("Select * into bak_VVende from dbo_VVende")
        DBDefault.Execute("Select * into bak_ZPC from dbo_ZPC")
        DBDefault.Execute("Select * into bak_CCompras from dbo_CCompras")
        DBDefault.Execute("Select * into bak_CCuit from dbo_CCuit")
        DBDefault.Execute("Select * into bak_CDetall from dbo_CDetall")
        DBDefault.Execute("Select * into bak_CPagos from dbo_CPagos")
        DBDefault.Execute("Select * into bak_CPercIIBB from dbo_CPercIIBB")
        DBDefault.Execute("Select * into bak_CValore from dbo_CValore")
        DBDefault.Execute("Select * into bak_CValore2 from dbo_CValore2")
        DBDefault.Execute("Select * into bak_FEmpres from dbo_FEmpres")
        DBDefault.Execute("Select * into bak_FExtractos from dbo_FExtractos")
        DBDefault.Execute("Select * into bak_FIngegr from dbo_FIngegr")
        DBDefault.Execute("Select * into bak_FPendientes from dbo_FPendientes")
        DBDefault.Execute("Select * into bak_SLegajos from dbo_SLegajos")
        DBDefault.Execute("Select * into bak_SNovedades from dbo_SNovedades")
        DBDefault.Execute("Select * into bak_SStock from dbo_SStock")
        DBDefault.Execute("Select * into bak_VCobros from dbo_VCobros")
        DBDefault.Execute("Select * into bak_VCodigo from dbo_VCodigo")
        DBDefault.Execute("Select * into bak_VCuit from dbo_VCuit")
        DBDefault.Execute("Select * into bak_VDetall from dbo_VDetall")
        DBDefault.Execute("Select * into bak_VLista from dbo_VLista")
        DBDefault.Execute("Select * into bak_VMasiva from dbo_VMasiva")
        DBDefault.Execute("Select * into bak_VMasivaDet from dbo_VMasivaDet")
        DBDefault.Execute("Select * into bak_VPresup from dbo_VPresup")
        DBDefault.Execute("Select * into bak_VPresupDet from dbo_VPresupDet")
        DBDefault.Execute("Select * into bak_VRetIIBB from dbo_VRetIIBB")
        DBDefault.Execute("Select * into bak_VValore from dbo_VValore")
        DBDefault.Execute("Select * into bak_VVentas from dbo_VVentas")
        DBDefault.Execute("Select * into bak_ZPermisos from dbo_ZPermisos")
        DBDefault.Execute("Select * into bak_ZUsuarios from dbo_ZUsuarios")
        Finally
            DBDefault.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A form's CanFocus as .NET gives it: under Mono a form can take the focus already while it loads and is placed, before
    ''' it is shown; on .NET only once shown.
    ''' </summary>
    Public Function Enfocable(MiForm As Form) As Boolean
        Return MiForm.CanFocus And (Type.GetType("Mono.Runtime") Is Nothing OrElse GetType(Form).GetField("shown_raised", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(MiForm))
    End Function

    ''' <summary>
    ''' A window's close check as .NET's: only its active control is checked. Mono's Close checks every box of the window,
    ''' disabled ones too; a window overrides its ValidateChildren with this one, Mono's own check of one control.
    ''' </summary>
    Public Function ValidaActivo(MiForm As Form) As Boolean
        Return MiForm.ActiveControl Is Nothing OrElse GetType(ContainerControl).GetMethod("ValidateControl", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(MiForm, {MiForm.ActiveControl})
    End Function

    ''' <summary>
    ''' Types the decimal separator in place of the key pressed, as SendKeys.Send(Separador) does on .NET. Mono's SendKeys sends
    ''' a character's code as a key's ("," is Print Screen's, "." Delete's): there the character goes to the focused box itself,
    ''' as a key typed does, into the grid's cell begun as a key begins it.
    ''' </summary>
    Public Sub EnviaSeparador(MiForm As Form, Separador As String)
        If Type.GetType("Mono.Runtime") Is Nothing Then SendKeys.Send(Separador) : Exit Sub
        Dim Caja As Control = MiForm.ActiveControl, Grilla = TryCast(Caja, DataGridView)
        If Grilla IsNot Nothing AndAlso (Grilla.IsCurrentCellInEditMode OrElse Grilla.BeginEdit(True)) Then Caja = Grilla.EditingControl
        If Caja IsNot Nothing Then GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Caja, {Message.Create(Caja.Handle, &H102, New IntPtr(AscW(Separador)), IntPtr.Zero)})
    End Sub

    ''' <summary>
    ''' After Me.Hide() ends a dialog: .NET's ShowDialog gives the forms it disabled their use back when the dialog ends, hidden
    ''' too; Mono's only in the dialog's OnFormClosed, which a hidden dialog doesn't reach (its later Close only disposes it), and
    ''' they stayed dead. Here they get it back as Mono's close gives it.
    ''' </summary>
    Public Sub OcultoMono(Dialogo As Form)
        If Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        Dim Deshabilitados As Collections.ArrayList = GetType(Form).GetField("disabled_by_showdialog", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Dialogo)
        For Each F As Form In Deshabilitados : F.Enabled = True : Next
        Deshabilitados.Clear()
    End Sub

    Public Sub MueveForms(MiForm As Form, Tipo As Byte)
        If IsNothing(FName) Then Exit Sub
        Dim IndiceM As Integer = Array.IndexOf(FName, MiForm.Name)
        ' Till a form is shown its moves are only recorded, as on .NET.
        Dim Enfoca As Boolean = Enfocable(MiForm)

        ' A form not yet registered is registered on its first call, even if it can already take the focus.
        If Enfoca = False Or IndiceM = -1 Then
            If MiForm.Name <> "" Then
                If IndiceM = -1 Then
                    ' Takes the first free slot. If FName has no Nothing entry, IndexOf gives -1
                    ' and the assignment fails.
                    IndiceM = Array.IndexOf(FName, Nothing)
                    FName(IndiceM) = MiForm.Name
                End If
                ' The position is recorded only while the stored one, plus the form's size, still
                ' fits on the primary screen.
                If FPos(IndiceM).X >= 0 And FPos(IndiceM).X + MiForm.Width < Screen.PrimaryScreen.Bounds.Width Then FPos(IndiceM).X = MiForm.Location.X
                If FPos(IndiceM).Y >= 0 And FPos(IndiceM).Y + MiForm.Height < Screen.PrimaryScreen.Bounds.Height Then FPos(IndiceM).Y = MiForm.Location.Y
            End If
        End If

        If Enfoca = True And MiForm.WindowState = FormWindowState.Normal And MMoviendo = False Then

            ' A resize cursor means the form is being resized, not dragged, so the other forms
            ' stay where they are.
            If Cursor.Current <> Cursors.SizeNS And Cursor.Current <> Cursors.SizeWE And Cursor.Current <> Cursors.SizeNESW And Cursor.Current <> Cursors.SizeNWSE Then
                ' Tipo 1 moves the group unless Ctrl is held; Tipo 0 moves it only while Ctrl is
                ' held.
                If (Tipo = 1 And Not My.Computer.Keyboard.CtrlKeyDown) Or (Tipo = 0 And My.Computer.Keyboard.CtrlKeyDown) Then
                    If Not IsNothing(MiForm.Owner) Then
                        ' While set, nested calls skip the whole move block, so moving the owner
                        ' and its other owned forms does not cascade.
                        MMoviendo = True
                        Dim IndiceP As Integer = Array.IndexOf(FName, MiForm.Owner.Name)

                        ' Moves the owner by the same distance this form moved since its last
                        ' stored position. For example, stored X 100 and current Left 130 shift
                        ' the owner's X by +30.
                        FPos(IndiceP) = New Point(FPos(IndiceP).X + MiForm.Left - FPos(IndiceM).X, FPos(IndiceP).Y + MiForm.Top - FPos(IndiceM).Y)
                        Dim BordeAProp As Integer = (MiForm.Owner.Width - MiForm.Owner.ClientRectangle.Width) / 2
                        ' Clamps the owner to the primary screen. Only X may go left, and only by
                        ' its border width, so the border can hide off-screen; Y stays between 0
                        ' and the screen height.
                        MiForm.Owner.Location = New Point(IIf(FPos(IndiceP).X < -BordeAProp, -BordeAProp, IIf(FPos(IndiceP).X + MiForm.Owner.Width - BordeAProp > Screen.PrimaryScreen.Bounds.Width, Screen.PrimaryScreen.Bounds.Width - MiForm.Owner.Width + BordeAProp, FPos(IndiceP).X)), IIf(FPos(IndiceP).Y < 0, 0, IIf(FPos(IndiceP).Y + MiForm.Owner.Height > Screen.PrimaryScreen.Bounds.Height, Screen.PrimaryScreen.Bounds.Height - MiForm.Owner.Height, FPos(IndiceP).Y)))

                        For i As Integer = 0 To MiForm.Owner.OwnedForms.Length - 1
                            If MiForm.Owner.OwnedForms(i).Name <> MiForm.Name And Array.IndexOf(FName, MiForm.Owner.OwnedForms(i).Name) > -1 Then
                                Dim IndiceF As Integer = Array.IndexOf(FName, MiForm.Owner.OwnedForms(i).Name)
                                FPos(IndiceF) = New Point(FPos(IndiceF).X + MiForm.Location.X - FPos(IndiceM).X, FPos(IndiceF).Y + MiForm.Location.Y - FPos(IndiceM).Y)
                                BordeAProp = (MiForm.Owner.OwnedForms(i).Width - MiForm.Owner.OwnedForms(i).ClientRectangle.Width) / 2
                                MiForm.Owner.OwnedForms(i).Location = New Point(IIf(FPos(IndiceF).X < -BordeAProp, -BordeAProp, IIf(FPos(IndiceF).X + MiForm.Owner.OwnedForms(i).Width - BordeAProp > Screen.PrimaryScreen.Bounds.Width, Screen.PrimaryScreen.Bounds.Width - MiForm.Owner.OwnedForms(i).Width + BordeAProp, FPos(IndiceF).X)), IIf(FPos(IndiceF).Y < 0, 0, IIf(FPos(IndiceF).Y + MiForm.Owner.OwnedForms(i).Height > Screen.PrimaryScreen.Bounds.Height, Screen.PrimaryScreen.Bounds.Height - MiForm.Owner.OwnedForms(i).Height, FPos(IndiceF).Y)))
                            End If
                        Next
                        MMoviendo = False
                    Else
                        For i As Integer = 0 To MiForm.OwnedForms.Length - 1
                            MiForm.OwnedForms(i).Location = New Point(MiForm.OwnedForms(i).Location.X + MiForm.Location.X - FPos(IndiceM).X, MiForm.OwnedForms(i).Location.Y + MiForm.Location.Y - FPos(IndiceM).Y)
                        Next
                    End If
                End If
            End If
            ' Stored after the moves, so the next call measures its offset from this position.
            FPos(IndiceM) = MiForm.Location

        End If

    End Sub

    Public Sub CartelLoading(MiPic As PictureBox, MiDgv As DataGridView)
        MiPic.Size = My.Resources.Loading.Size
        ' The picture is doubled in the height term, so its bottom edge sits on the grid's middle.
        ' For example, a grid at 50 that is 400 high with a 64-high picture gives Top 186 and
        ' bottom 250.
        MiPic.Location = New Point(MiDgv.Left + (MiDgv.Width - MiPic.Width) / 2, MiDgv.Top + (MiDgv.Height - (MiPic.Height * 2)) / 2)
        MiPic.Image = My.Resources.Loading
        MiPic.BackColor = MiDgv.BackgroundColor
        MiPic.Visible = True
    End Sub

    ''' <summary>
    ''' Under Mono a grid bound to a table (through its CurrencyManager) mishandles its new-row line, and is mended here once
    ''' per grid: entering the new-row line adds a line to the data and leaves the grid without its own new-row line, so the
    ''' next entry adds that line again unless the new-row line is put back; a line still pending when the next one is begun is
    ''' dropped, so a line is kept in the data once a cell of it is typed, and the grid is then drawn again from its data
    ''' (Mono's grid would show it twice); a click on the new-row line from a line above goes to the last line first (begun
    ''' from there, the new line is kept); the new-row line is not entered from a new line still untyped: Mono's grid
    ''' would cancel that line in the middle of the move and end the program; a new line left untyped, which Mono's move
    ''' keeps as an empty line, goes again after the move, or as the grid is left.
    ''' </summary>
    Public Sub LineaNuevaMono(Grilla As DataGridView)
        If Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        Dim Datos = Function() CType(Grilla.BindingContext(Grilla.DataSource, Grilla.DataMember), CurrencyManager)
        Dim Pendiente = Function() Grilla.DataSource IsNot Nothing AndAlso Datos().Position >= 0 AndAlso TypeOf Datos().Current Is DataRowView AndAlso CType(Datos().Current, DataRowView).IsNew
        AddHandler Grilla.RowEnter, Sub(s, e) If Grilla.AllowUserToAddRows AndAlso Grilla.Rows(Grilla.NewRowIndex).DataBoundItem IsNot Nothing Then Grilla.AllowUserToAddRows = False : Grilla.AllowUserToAddRows = True
        AddHandler Grilla.CellEndEdit, Sub(s, e)
                                           Dim Fila As DataRowView = TryCast(Grilla.Rows(e.RowIndex).DataBoundItem, DataRowView)
                                           If Fila Is Nothing OrElse Not Fila.IsNew Then Exit Sub
                                           Dim Guarda As New MethodInvoker(Sub()
                                                                               Dim Celda As Point = Grilla.CurrentCellAddress
                                                                               If Fila.IsNew Then Datos().EndCurrentEdit() : Celda.Y = Datos().List.IndexOf(Fila)
                                                                               Datos().Refresh() : Grilla.CurrentCell = Grilla(Celda.X, Celda.Y)
                                                                           End Sub)
                                           ' In a sorted grid the kept line moves to its place, which Mono's grid can't take in the middle of its move
                                           ' (Tab): there it is kept a turn later, after the move and after Quita (Mono raises RowLeave for each cell)
                                           ' found it still unkept, and the current cell follows the line.
                                           If Grilla.SortedColumn Is Nothing Then Datos().EndCurrentEdit() : Grilla.BeginInvoke(Guarda) Else Grilla.BeginInvoke(New MethodInvoker(Sub() Grilla.BeginInvoke(Guarda)))
                                       End Sub
        ' A new line left untyped is kept by Mono's move, drawn twice (and in a sorted grid the move ended the program): it goes
        ' once the move is over, as on .NET; for Up, PageUp or a click on another line it is kept before the move.
        Dim Quita = Sub(Fila As DataRowView) Grilla.BeginInvoke(New MethodInvoker(Sub()
                                                                                      If Fila.Row.RowState <> DataRowState.Added Then Exit Sub
                                                                                      Dim Celda As Point = Grilla.CurrentCellAddress
                                                                                      Fila.Row.Delete() : Datos().Refresh() : Grilla.CurrentCell = Grilla(Celda.X, Celda.Y)
                                                                                  End Sub))
        Dim Deja = Sub() If Pendiente() Then Quita(Datos().Current) : Datos().EndCurrentEdit()
        AddHandler Grilla.RowLeave, Sub(s, e) If TypeOf Grilla.Rows(e.RowIndex).DataBoundItem Is DataRowView AndAlso CType(Grilla.Rows(e.RowIndex).DataBoundItem, DataRowView).IsNew Then Quita(Grilla.Rows(e.RowIndex).DataBoundItem)
        ' A line whose cell of the sorted column is typed holds the change in its edit, as .NET's grid holds a line's edit, and moves
        ' to its place once the move that leaves the cell is over (Mono's grid writes a typed cell into the data at once, and a line
        ' moved in the middle of that move ended the program); the current cell stays on the line it went to.
        Dim Sostenida As DataRowView = Nothing
        AddHandler Grilla.CellBeginEdit, Sub(s, e) If Grilla.SortedColumn IsNot Nothing AndAlso Grilla.SortedColumn.Index = e.ColumnIndex AndAlso TypeOf Grilla.Rows(e.RowIndex).DataBoundItem Is DataRowView Then Sostenida = Grilla.Rows(e.RowIndex).DataBoundItem : Sostenida.BeginEdit()
        AddHandler Grilla.RowLeave, Sub(s, e)
                                        Dim Fila As DataRowView = Sostenida : Sostenida = Nothing
                                        If Fila Is Nothing OrElse Fila.IsNew OrElse Not Fila.Row.HasVersion(DataRowVersion.Proposed) Then Exit Sub
                                        Dim Valores As Object() = Fila.Row.ItemArray : Fila.CancelEdit()
                                        Grilla.BeginInvoke(New MethodInvoker(Sub()
                                                                                 Dim Celda As Point = Grilla.CurrentCellAddress, Destino As Object = If(Celda.Y >= 0, Grilla.Rows(Celda.Y).DataBoundItem, Nothing)
                                                                                 Fila.Row.ItemArray = Valores
                                                                                 If Destino IsNot Nothing Then Grilla.CurrentCell = Grilla(Celda.X, Datos().List.IndexOf(Destino))
                                                                             End Sub))
                                    End Sub
        ' From a new line still untyped, the new-row line is taken away for the click or key that would enter it, and put back after.
        Dim Oculta = Sub() If Pendiente() Then Grilla.AllowUserToAddRows = False : Grilla.BeginInvoke(New MethodInvoker(Sub() Grilla.AllowUserToAddRows = True))
        AddHandler Grilla.MouseDown, Sub(s, e)
                                         Dim Celda As DataGridView.HitTestInfo = Grilla.HitTest(e.X, e.Y)
                                         If Celda.RowIndex >= 0 AndAlso Celda.RowIndex <> Grilla.NewRowIndex AndAlso Celda.RowIndex <> Grilla.CurrentCellAddress.Y Then Deja()
                                         If Celda.RowIndex <> Grilla.NewRowIndex OrElse Celda.RowIndex <= 0 OrElse Celda.ColumnIndex < 0 Then Exit Sub
                                         Grilla.CurrentCell = Grilla(Celda.ColumnIndex, Celda.RowIndex - 1) : Oculta()
                                     End Sub
        AddHandler Grilla.PreviewKeyDown, Sub(s, e) If {Keys.Down, Keys.Enter, Keys.Tab, Keys.PageDown}.Contains(e.KeyCode) Then Oculta()
        AddHandler Grilla.PreviewKeyDown, Sub(s, e) If {Keys.Up, Keys.PageUp}.Contains(e.KeyCode) Then Deja()
        ' Mono's Tab from the last column shown (Shift+Tab from the first) goes on into the hidden columns after it (of the line
        ' before) and leaves no current cell: as on .NET it goes to the first column shown of the next line, the new-row line
        ' after the last (to the last column shown of the line before). A cell left as the grid takes other data is no Tab.
        Dim Enlaces As Integer = 0
        AddHandler Grilla.DataSourceChanged, Sub(s, e) Enlaces += 1
        AddHandler Grilla.CellLeave, Sub(s, e)
                                         Dim Vistas = Grilla.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex)
                                         Dim Fila As Integer = e.RowIndex + If(e.ColumnIndex = Vistas.Last.Index, 1, If(e.ColumnIndex = Vistas.First.Index, -1, 0)), Enlace As Integer = Enlaces
                                         If Fila <> e.RowIndex Then Grilla.BeginInvoke(New MethodInvoker(Sub() If Enlace = Enlaces AndAlso Grilla.CurrentCell Is Nothing AndAlso Fila >= 0 AndAlso Fila < Grilla.RowCount Then Grilla.CurrentCell = Grilla(If(Fila > e.RowIndex, Vistas.First, Vistas.Last).Index, Fila)))
                                     End Sub
        ' A new line no cell of which was edited, which Mono's grid added to the data as it was entered (giving it the form's
        ' UserAddedRow defaults, which .NET's grid gives once a cell of it is edited), goes as the grid is left, as after a move,
        ' before the form's own Leave, which may save the data; the current cell goes to the line before.
        Dim Editada As Object = Nothing
        AddHandler Grilla.CellBeginEdit, Sub(s, e) Editada = Grilla.Rows(e.RowIndex).DataBoundItem
        Dim Eventos As System.ComponentModel.EventHandlerList = GetType(System.ComponentModel.Component).GetProperty("Events", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Grilla)
        Dim Sale As Object = GetType(Control).GetField("LeaveEvent", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing), DeLaForma As [Delegate] = Eventos(Sale)
        Eventos.RemoveHandler(Sale, DeLaForma)
        AddHandler Grilla.Leave, Sub(s, e) If Pendiente() AndAlso Datos().Current IsNot Editada Then SueltaLineaNueva(Grilla)
        Eventos.AddHandler(Sale, DeLaForma)
        FilaValidaMono(Grilla)
    End Sub

    ''' <summary>
    ''' Drops the grid's current line, a new one that Mono's grid added to the data as it was entered and no cell of which was
    ''' typed (.NET's never added it): the current cell leaves the grid first (Mono kept a cell of the line gone) and goes to the
    ''' line before.
    ''' </summary>
    Public Sub SueltaLineaNueva(Grilla As DataGridView)
        Dim Celda As Point = Grilla.CurrentCellAddress
        Grilla.CurrentCell = Nothing : Grilla.BindingContext(Grilla.DataSource, Grilla.DataMember).CancelCurrentEdit()
        If Celda.Y > 0 Then Grilla.CurrentCell = Grilla(Celda.X, Celda.Y - 1)
    End Sub

    ''' <summary>
    ''' Called last in a CellValidated that moved the current cell: Mono writes the typed value after CellValidated, into the
    ''' cell then current (.NET before, into its own cell), so the cell gone to gets back what it holds.
    ''' </summary>
    Public Sub EscrituraTardiaMono(Grilla As DataGridView, e As DataGridViewCellEventArgs)
        Dim Celda As Point = Grilla.CurrentCellAddress, Valor As Object = Grilla.CurrentCell.Value
        If Type.GetType("Mono.Runtime") IsNot Nothing And Celda <> New Point(e.ColumnIndex, e.RowIndex) Then Grilla.BeginInvoke(New MethodInvoker(Sub() Grilla(Celda.X, Celda.Y).Value = Valor))
    End Sub

    ''' <summary>
    ''' Deletes a grid's line; a bound one goes from its data, as .NET's RemoveAt does (Mono's takes it off the grid only).
    ''' Mono's grid moves its current cell off the line that goes to the next line, the new-row line too (which then adds a
    ''' blank line to the data), keeps its address there, and may keep a cell of the line gone as its current one (the program
    ''' ends when the grid loses the focus): under Mono the current cell leaves the grid first and comes back, in its column,
    ''' to the line that takes the place of the one gone (the one before if it was the last), as on .NET.
    ''' </summary>
    Public Sub QuitaLinea(Grilla As DataGridView, Fila As Integer)
        Dim Mono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing, Columna As Integer = Grilla.CurrentCellAddress.X
        If Mono Then Grilla.CurrentCell = Nothing
        If Grilla.DataSource Is Nothing Then Grilla.Rows.RemoveAt(Fila) Else Grilla.BindingContext(Grilla.DataSource, Grilla.DataMember).RemoveAt(Fila)
        Fila = Math.Min(Fila, Grilla.RowCount - If(Grilla.AllowUserToAddRows, 2, 1))
        If Mono And Columna >= 0 And Fila >= 0 Then Grilla.CurrentCell = Grilla(Columna, Fila)
    End Sub

    ''' <summary>
    ''' Mono's grid raises no RowHeaderMouseClick, nor goes to the line whose row header is clicked: both are done here, as on
    ''' .NET, for a grid whose form deletes a line selected by its row header. The click is raised once the move is done (an
    ''' untyped new line left is taken away after it, which would undo the form's selection of the whole line).
    ''' </summary>
    Public Sub CabeceraMono(Grilla As DataGridView)
        If Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        AddHandler Grilla.MouseClick, Sub(s, e)
                                          Dim Zona As DataGridView.HitTestInfo = Grilla.HitTest(e.X, e.Y)
                                          If Zona.Type <> DataGridViewHitTestType.RowHeader Then Exit Sub
                                          Grilla.CurrentCell = Grilla(Math.Max(Grilla.CurrentCellAddress.X, 0), Zona.RowIndex)
                                          Grilla.BeginInvoke(New MethodInvoker(Sub() GetType(DataGridView).GetMethod("OnRowHeaderMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Grilla, {New DataGridViewCellMouseEventArgs(-1, Zona.RowIndex, e.X, e.Y, e)})))
                                      End Sub
    End Sub

    ''' <summary>
    ''' Mono's grid never raises RowValidating, and raises RowLeave and RowEnter at every move of its current cell (and when it
    ''' is drawn again from its data): here the program's check of a line runs as on .NET. Once a move has entered another line
    ''' (a row of data, or of the grid if unbound), the line left is checked, and on a refusal the current cell goes back to it
    ''' after the move; when the grid loses the focus its current line is checked and a refusal keeps the focus. Mono keeps no
    ''' dirty state: the line where a cell was edited, until it passes its check, is the dirty one, and so is the line of a cell
    ''' being edited (for its CellValidating and CellValidated, which Mono raises only then); Escape out of editing drops
    ''' it if it was begun in the new-row line, as .NET's grid cancels its new line (Mono's has kept it).
    ''' </summary>
    Public Sub FilaValidaMono(Grilla As DataGridView)
        If Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        Dim Clave = Function(Fila As DataGridViewRow) If(TypeOf Fila.DataBoundItem Is DataRowView, CType(Fila.DataBoundItem, DataRowView).Row, CObj(Fila))
        Dim Busca = Function(Linea As Object) Grilla.Rows.Cast(Of DataGridViewRow).FirstOrDefault(Function(r) Clave(r) Is Linea)
        Dim Dejada, Editada, Nueva As Object, Columna As Integer, Vuelve As Boolean, Sucia As Reflection.FieldInfo = GetType(DataGridView).GetField("isCurrentCellDirty", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim Rechaza = Function(Celda As Integer, Fila As Integer) As Boolean
                          Dim Args As New DataGridViewCellCancelEventArgs(Celda, Fila), Propia = Clave(Grilla.Rows(Fila)) Is Editada
                          Sucia.SetValue(Grilla, Propia)
                          GetType(DataGridView).GetMethod("OnRowValidating", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Grilla, {Args})
                          Sucia.SetValue(Grilla, False) : If Propia And Not Args.Cancel Then Editada = Nothing : Nueva = Nothing
                          Return Args.Cancel
                      End Function
        AddHandler Grilla.CellBeginEdit, Sub(s, e) Sucia.SetValue(Grilla, True)
        AddHandler Grilla.CellBeginEdit, Sub(s, e) If TypeOf Grilla.Rows(e.RowIndex).DataBoundItem Is DataRowView AndAlso CType(Grilla.Rows(e.RowIndex).DataBoundItem, DataRowView).IsNew Then Nueva = Clave(Grilla.Rows(e.RowIndex))
        AddHandler Grilla.CellEndEdit, Sub(s, e) Editada = Clave(Grilla.Rows(e.RowIndex))
        AddHandler Grilla.CellEndEdit, Sub(s, e) Sucia.SetValue(Grilla, False)
        AddHandler Grilla.RowLeave, Sub(s, e) If Not Vuelve Then Dejada = Clave(Grilla.Rows(e.RowIndex)) : Columna = e.ColumnIndex
        AddHandler Grilla.RowEnter, Sub(s, e)
                                        Dim Linea As Object = Dejada, Celda As Integer = Columna : Dejada = Nothing
                                        If Linea Is Nothing OrElse Clave(Grilla.Rows(e.RowIndex)) Is Linea Then Exit Sub
                                        Dim Fila As DataGridViewRow = Busca(Linea)
                                        If Fila Is Nothing OrElse Not Rechaza(Celda, Fila.Index) Then Exit Sub
                                        Grilla.BeginInvoke(New MethodInvoker(Sub()
                                                                                 Fila = Busca(Linea)
                                                                                 If Fila IsNot Nothing Then Vuelve = True : Grilla.CurrentCell = Grilla(Celda, Fila.Index) : Vuelve = False
                                                                             End Sub))
                                    End Sub
        AddHandler Grilla.Validating, Sub(s, e) If Grilla.CurrentCell IsNot Nothing AndAlso Rechaza(Grilla.CurrentCellAddress.X, Grilla.CurrentCellAddress.Y) Then e.Cancel = True
        AddHandler Grilla.PreviewKeyDown, Sub(s, e)
                                              Dim Linea As DataRow = TryCast(Editada, DataRow)
                                              If e.KeyCode <> Keys.Escape OrElse Linea Is Nothing OrElse Linea IsNot Nueva OrElse Linea.RowState <> DataRowState.Added OrElse Grilla.CurrentRow Is Nothing OrElse Clave(Grilla.CurrentRow) IsNot Linea Then Exit Sub
                                              e.IsInputKey = True : Editada = Nothing
                                              Grilla.BeginInvoke(New MethodInvoker(Sub()
                                                                                       Dim Celda As Point = Grilla.CurrentCellAddress
                                                                                       Vuelve = True : Grilla.CurrentCell = Nothing : Vuelve = False
                                                                                       Linea.Delete() : CType(Grilla.BindingContext(Grilla.DataSource, Grilla.DataMember), CurrencyManager).Refresh()
                                                                                       Dim Y As Integer = Math.Min(Celda.Y, Grilla.RowCount - If(Grilla.AllowUserToAddRows, 2, 1))
                                                                                       If Y >= 0 Then Grilla.CurrentCell = Grilla(Celda.X, Y)
                                                                                   End Sub))
                                          End Sub
    End Sub

    ''' <summary>
    ''' For use in CellFormatting (PintaDGV). Mono's check-box cell shows as checked, and toggles from, a Boolean only: a
    ''' number (the usa flags) shows unchecked and can't be unchecked. Here, while it is not being edited, a cell holding a
    ''' number is given the value .NET's shows, checked if it is not 0; a toggled cell then stores 1 or 0, as on .NET.
    ''' </summary>
    Public Sub CasillaMono(Grilla As DataGridView, e As DataGridViewCellFormattingEventArgs)
        If Type.GetType("Mono.Runtime") Is Nothing OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse Not TypeOf Grilla.Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn Then Exit Sub
        Dim Celda As DataGridViewCheckBoxCell = Grilla(e.ColumnIndex, e.RowIndex)
        If Not Celda.IsInEditMode AndAlso IsNumeric(e.Value) AndAlso Not TypeOf e.Value Is String AndAlso Not TypeOf e.Value Is Boolean Then Celda.EditingCellFormattedValue = CDbl(e.Value) <> 0 : Celda.EditingCellValueChanged = True
    End Sub

End Module
