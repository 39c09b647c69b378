' Scales, recolours, places and fades the application's forms according to the global settings,
' and finds or moves aside the running program file. AjustaFondo is the entry point. It picks
' width and height factors from a size level and hands them to Resizer for the controls and to
' AjustaContextMenús for menu fonts. When FondoClaro is 0 it recolours the form through
' CambiaFondo and AjustaFondoControles, then places the form relative to its owner, clamps it with
' MetoEnPantalla and sets opacity. InicioMono carries each form's start position, by name, from
' one AjustaFondo call to the next on Mono. MiRename depends on MiFileName to find the file it
' moves.
Imports System.IO
Imports System.Reflection

Partial Module Declaraciones

    ''' <summary>
    ''' Keyed by form Name. It holds the StartPosition a form had before AjustaFondo switched it to
    ''' Manual on Mono, and the next call for that name reads it back, so forms sharing a Name share
    ''' one entry.
    ''' </summary>
    Private InicioMono As New Dictionary(Of String, FormStartPosition)

    ''' <summary>
    ''' Only called when the platform is Win32NT, so this user32 import is only bound on Windows.
    ''' </summary>
    Private Declare Function DestroyIcon Lib "user32" (ByVal hIcon As IntPtr) As Boolean
    ''' <summary>
    ''' A form's icon made from a toolbar image or a resource: a copy that owns its handle. The image's own
    ''' icon handle is destroyed on Windows, whose user32 Mono doesn't have.
    ''' </summary>
    Public Function IconoDe(ByVal Imagen As Image) As Icon
        ' The cast throws InvalidCastException for an Image that isn't a Bitmap, such as a
        ' Metafile.
        Dim hIcono As IntPtr = CType(Imagen, Bitmap).GetHicon
        IconoDe = CType(Icon.FromHandle(hIcono).Clone(), Icon)
        ' Clone runs before DestroyIcon, so the returned Icon is already independent when hIcono
        ' is released.
        If Environment.OSVersion.Platform = PlatformID.Win32NT Then DestroyIcon(hIcono)
    End Function

    ''' <summary>
    ''' Resizes the form's client area by the level TamañoForm, recolours it for the dark setting,
    ''' fits menu fonts, positions it, keeps it on screen and applies opacity. It ends with
    ''' ResumeLayout, so a caller that suspended layout gets it resumed here. MiForm is ByRef but
    ''' never reassigned.
    ''' </summary>
    Public Sub AjustaFondo(ByRef MiForm As Form, TamañoForm As Long, CentraForm As Boolean)

        Dim Re As New Resizer
        Dim AnchoElem As Double
        Dim AltoElem As Double

        ' Level 0 or below keeps the designed size, and 4 or above all share the largest factors.
        ' Example: level 2 gives a width factor of 12/9 ≈ 1.333 and a height factor of 13/11 ≈
        ' 1.182, so a 450-pixel-wide client area becomes 600.
        Select Case TamañoForm
            Case Is <= 0
                AnchoElem = 1
                AltoElem = 1
            Case 1
                AnchoElem = 11 / 9
                AltoElem = 12 / 11
            Case 2
                AnchoElem = 12 / 9
                AltoElem = 13 / 11
            Case 3
                AnchoElem = 13 / 9
                AltoElem = 15 / 11
            Case Is >= 4
                AnchoElem = 14 / 9
                AltoElem = 16 / 11
        End Select

        ' Called while the form still has its designed size, before Width, Height and
        ' ResizeAllControls, which receives the same form and the factors chosen above.
        Re.FindAllControls(MiForm)
        'Registro los formularios y sus tamaños y ubicaciones

        If FondoClaro = 0 Then
            ' Controls are recoloured first, then the form's own background is set to the same
            ' (70, 70, 70) grey that AjustaFondoControles gives panels and group boxes.
            CambiaFondo(MiForm)
            MiForm.BackColor = Color.FromArgb(70, 70, 70)
        End If
        ' Any state other than Normal (value 0) is reset to Normal before the size is changed.
        If MiForm.WindowState <> 0 Then MiForm.WindowState = FormWindowState.Normal
        ' The size is kept within SystemInformation.MaxWindowTrackSize, as .NET's Form does with any size it is given; Mono's
        ' doesn't, and at 120-130 % the window ran past the screen.
        MiForm.Width = Math.Min((MiForm.Width - MiForm.ClientSize.Width) + MiForm.ClientSize.Width * AnchoElem, SystemInformation.MaxWindowTrackSize.Width)

        If MiForm.WindowState <> 0 Then MiForm.WindowState = FormWindowState.Normal
        ' Only the client area is scaled; the non-client part (Height minus ClientSize.Height) is
        ' added back unchanged. Example: Height 300 with a 270-pixel client area and factor 1.333
        ' gives 30 + 360 = 390, capped at MaxWindowTrackSize.
        MiForm.Height = Math.Min((MiForm.Height - MiForm.ClientSize.Height) + MiForm.ClientSize.Height * AnchoElem, SystemInformation.MaxWindowTrackSize.Height)
        'Necesario para que funcione en win 7 (control box)

        Re.ResizeAllControls(MiForm, AnchoElem, AltoElem)

        ' The base sizes of 8.25 pt text, 16-pixel images and 6.75 pt combo text are scaled like
        ' the controls. Example: level 3 gives 8.25 × 15/11 = 11.25 pt, 16 × 15/11 ≈ 21.8 px and
        ' 6.75 × 13/9 = 9.75 pt.
        AjustaContextMenús(MiForm, 8.25F * AltoElem, 16 * AltoElem, 6.75F * AnchoElem)


        ' Restores the start position saved under this name by an earlier call on Mono, before the
        ' branches below test StartPosition.
        If InicioMono.ContainsKey(MiForm.Name) Then MiForm.StartPosition = InicioMono(MiForm.Name)
        ' With CentraForm and an owner, the form goes just under the owner's top, below the
        ' caption height, Principal's menu and toolbar heights and 5 more pixels. Without an owner
        ' this branch moves nothing.
        If CentraForm Then
            If Not IsNothing(MiForm.Owner) Then
                If MiForm.StartPosition = FormStartPosition.CenterParent Then
                    ' Centred horizontally on the owner. Example: owner Left 100 and Width 800
                    ' with a form Width of 400 gives Left 100 + (800 − 400) / 2 = 300.
                    MiForm.Location = New Point(MiForm.Owner.Left + ((MiForm.Owner.Width - MiForm.Width) / 2), MiForm.Owner.Top + Principal.MainMenu1_AE.Height + Principal.Toolbar1_AE.Height + SystemInformation.CaptionHeight + 5)
                    ' FPos and FName are used as parallel arrays: each form's location is stored
                    ' at the index its Name has in FName.
                    FPos(System.Array.IndexOf(FName, MiForm.Owner.Name)) = MiForm.Owner.Location

                    ' A name missing from FName makes IndexOf return −1 and the write throw; the
                    ' empty Catch just skips storing this form's location.
                    Try
                        FPos(System.Array.IndexOf(FName, MiForm.Name)) = MiForm.Location
                    Catch

                    End Try

                    ' Each form owned by the same owner also records its current location, each in
                    ' its own Try, so one unlisted name doesn't stop the rest.
                    For x = 0 To MiForm.Owner.OwnedForms.Length - 1
                        Try
                            FPos(System.Array.IndexOf(FName, MiForm.Owner.OwnedForms(x).Name)) = MiForm.Owner.OwnedForms(x).Location
                        Catch

                        End Try
                    Next
                ElseIf MiForm.StartPosition = FormStartPosition.Manual Then
                    ' Aligned with the owner's left edge instead of centred, at the same height
                    ' under the menu and toolbar.
                    MiForm.Location = New Point(MiForm.Owner.Left, MiForm.Owner.Top + Principal.MainMenu1_AE.Height + Principal.Toolbar1_AE.Height + SystemInformation.CaptionHeight + 5)
                Else
                    ' Cascade: counts open forms in Normal state whose owner's ToString matches
                    ' this form's owner's. For a Form, ToString gives the type name and caption
                    ' text, so owners are matched by those, not by reference.
                    Dim Numero As Integer
                    For Each F As Form In My.Application.OpenForms
                        If F.WindowState = FormWindowState.Normal Then
                            If Not IsNothing(F.Owner) And Not IsNothing(MiForm.Owner) Then
                                If F.Owner.ToString = MiForm.Owner.ToString Then Numero = Numero + 1
                            End If
                        End If
                    Next

                    ' Below two matches there is no offset. Otherwise each form after the first
                    ' shifts right and down by CaptionHeight + 5. Example: Numero 3 with a
                    ' 23-pixel caption shifts 2 × 28 = 56 pixels each way.
                    If Numero < 2 Then
                        MiForm.Location = New Point(MiForm.Owner.Left, MiForm.Owner.Top + Principal.MainMenu1_AE.Height + Principal.Toolbar1_AE.Height + SystemInformation.CaptionHeight + 5)
                    Else
                        MiForm.Location = New Point(MiForm.Owner.Left + ((Numero - 1) * (SystemInformation.CaptionHeight + 5)), MiForm.Owner.Top + Principal.MainMenu1_AE.Height + Principal.Toolbar1_AE.Height + SystemInformation.CaptionHeight + 5 + ((Numero - 1) * (SystemInformation.CaptionHeight + 5)))
                    End If
                End If
            End If
        Else
            ' Without CentraForm only a CenterParent form moves. With an owner and no parent it is
            ' centred on the owner, with 30 pixels taken off the owner's height. Otherwise it
            ' shifts left and up by half of what the scaling added, so its centre stays put.
            If MiForm.StartPosition = FormStartPosition.CenterParent Then
                If IsNothing(MiForm.Parent) And Not IsNothing(MiForm.Owner) Then
                    MiForm.Location = New Point(MiForm.Owner.Left + ((MiForm.Owner.Width - MiForm.Width) / 2), MiForm.Owner.Top + ((MiForm.Owner.Height - 30 - MiForm.Height) / 2))
                Else
                    ' The border terms cancel, leaving half the growth of the client width.
                    ' Example: a client area grown from 450 to 600 moves Left by 75.
                    MiForm.Left -= (MiForm.Width - ((MiForm.Width - MiForm.ClientSize.Width) + (MiForm.ClientSize.Width / AnchoElem))) / 2
                    MiForm.Top -= (MiForm.Height - ((MiForm.Height - MiForm.ClientSize.Height) + (MiForm.ClientSize.Height / AnchoElem))) / 2
                End If
            End If
        End If

        ' Runs after every placement branch, so the clamping always works on the final location.
        MetoEnPantalla(MiForm)
        ' Mono applies a CenterParent or CenterScreen start position after the Load handlers, not before them as .NET does,
        ' so a form placed here is left Manual; its own start position, kept by name, is given back for the next placement.
        If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso CentraForm AndAlso Not IsNothing(MiForm.Owner) Then InicioMono(MiForm.Name) = MiForm.StartPosition : MiForm.StartPosition = FormStartPosition.Manual
        'Obligo a dibujar los controles en el form
        MiForm.ResumeLayout()
        ' A form with Opacity 0 is left at 0; any other form takes the level set by FondoOpaco.
        If MiForm.Opacity > 0 Then AjustaOpacidad(MiForm)
    End Sub
    ''' <summary>
    ''' Pulls the form back onto the screen in a fixed order: bottom, then top, then height, then
    ''' right edge, then left edge. All checks use the primary screen's full Bounds, whatever screen
    ''' the form is on.
    ''' </summary>
    Public Sub MetoEnPantalla(MiForm As Form)
        ' Half of the non-client width, which is one side's border. Example: Width 816 with a
        ' client width of 800 gives 8.
        Dim TamañoBisel As Integer = ((MiForm.Width - MiForm.ClientRectangle.Width) / 2)
        ' How far the bottom edge plus a 22-pixel margin passes the screen height. Example: Top
        ' 700 and Height 400 on a 1080-pixel screen give 42, so Top becomes 658.
        Dim Abajo As Integer = MiForm.Location.Y + MiForm.Height - Screen.PrimaryScreen.Bounds.Height + 22
        If Abajo > 0 Then
            MiForm.Top -= Abajo
        End If
        ' The top clamp comes after the upward move, so a form taller than the screen ends with
        ' its top visible rather than its bottom.
        If MiForm.Top < 0 Then
            MiForm.Top = 0
        End If
        ' Height is only cut once the top is at 0 or more, leaving the form 22 pixels shorter than
        ' the screen.
        If MiForm.Height > Screen.PrimaryScreen.Bounds.Height Then
            MiForm.Height = Screen.PrimaryScreen.Bounds.Height - 22
        End If
        ' The right edge may reach the screen width plus one border before the form is pulled
        ' left.
        Dim Derecha As Integer = MiForm.Location.X + MiForm.Width - Screen.PrimaryScreen.Bounds.Width - TamañoBisel
        If Derecha > 0 Then
            MiForm.Left -= Derecha
        End If
        ' A negative Left becomes −TamañoBisel, so the left border sits just off screen. Because
        ' this runs after the right-edge move, a form wider than the screen keeps its left side
        ' showing.
        If MiForm.Left < 0 Then
            MiForm.Left = -TamañoBisel
        End If
    End Sub
    ''' <summary>
    ''' Recolours the form's top-level controls with the current FondoClaro; containers recurse
    ''' inside AjustaFondoControles. An exception anywhere under a top-level control abandons the
    ''' rest of that control's subtree, and the loop goes on to the next control.
    ''' </summary>
    Public Sub CambiaFondo(ByVal MiForm As Form)
        For Each oControl As Control In MiForm.Controls
            Try
                AjustaFondoControles(oControl, FondoClaro)
            Catch

            End Try
        Next
    End Sub

    ''' <summary>
    ''' FondoOpaco 0, 1 and 2 map to opacities of 1, 0.97 and 0.91; any other value leaves Opacity
    ''' as it is.
    ''' </summary>
    Public Sub AjustaOpacidad(MiForm As Form)
        Select Case FondoOpaco
            Case 0
                MiForm.Opacity = 1
            Case 1
                MiForm.Opacity = 0.97
            Case 2
                MiForm.Opacity = 0.91
        End Select
    End Sub

    ''' <summary>
    ''' Finds menus by reflection over the form class's own non-public instance fields. DeclaredOnly
    ''' hides fields of base classes, and the exact type match skips subclasses. ContextMenuStrips
    ''' get size Letra and Imagen-pixel images, and every MenuStrip item, nested ones included, gets
    ''' size Letra. On ToolStrips, only split and drop-down buttons and nested combo boxes change.
    ''' </summary>
    Public Sub AjustaContextMenús(Miform As Form, ByVal Letra As Single, ByVal Imagen As Single, ByVal LetraOpcional As Single)
        Dim ComponentList As New List(Of ComponentModel.Component)
        Dim fiListComponents As System.Reflection.FieldInfo() = Miform.GetType().GetFields(System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.DeclaredOnly)
        For Each fi As System.Reflection.FieldInfo In fiListComponents
            If fi.FieldType Is GetType(ContextMenuStrip) Then
                Dim ctx = TryCast(fi.GetValue(Miform), ComponentModel.Component)
                With CType(ctx, ContextMenuStrip)
                    .Font = New Font(.Font.FontFamily, Letra, .Font.Style)
                    ' Size takes Integers, so Imagen is rounded to whole pixels: 21.8 becomes 22.
                    .ImageScalingSize = New Size(Imagen, Imagen)
                End With
            ElseIf fi.FieldType Is GetType(MenuStrip) Then
                Dim ctx = TryCast(fi.GetValue(Miform), ComponentModel.Component)

                Dim menues As New List(Of ToolStripItem)
                For Each m As ToolStripItem In CType(ctx, MenuStrip).Items
                    GetMenues(m, menues)
                Next
                For Each t As ToolStripItem In menues
                    ' Each item takes the MenuStrip's own font family and style with only the size
                    ' changed; the MenuStrip's Font itself is left alone.
                    t.Font = New Font(CType(ctx, MenuStrip).Font.FontFamily, Letra, CType(ctx, MenuStrip).Font.Style)
                Next

            ElseIf fi.FieldType Is GetType(ToolStrip) Then
                Dim ctx = TryCast(fi.GetValue(Miform), ComponentModel.Component)

                Dim menues As New List(Of ToolStripItem)
                With CType(ctx, ToolStrip)
                    For Each m As ToolStripItem In CType(ctx, ToolStrip).Items
                        GetMenues(m, menues)
                    Next
                    For Each t As ToolStripItem In menues
                        ' This is an exact type test. Split and drop-down buttons, top-level or
                        ' nested, take the ToolStrip's family and style at size Letra; plain
                        ' buttons and labels keep their fonts.
                        If t.GetType Is GetType(ToolStripSplitButton) Or t.GetType Is GetType(ToolStripDropDownButton) Then
                            t.Font = New Font(.Font.FontFamily, Letra, .Font.Style)
                        ElseIf t.GetType Is GetType(ToolStripComboBox) Then
                            ' Only a combo box inside another item has an OwnerItem; one placed
                            ' directly on the ToolStrip is skipped.
                            If Not IsNothing(t.OwnerItem) Then
                                t.Font = New Font(t.Font.FontFamily, LetraOpcional, t.Font.Style)
                                ' The drop-down width grows by the same factor as the font,
                                ' LetraOpcional / 6.75. Example: at 9.75 pt a 120-pixel drop-down
                                ' becomes 120 × 9.75 / 6.75 ≈ 173.
                                CType(t, ToolStripComboBox).DropDownWidth = CType(t, ToolStripComboBox).DropDownWidth * LetraOpcional / 6.75
                            End If
                        End If
                    Next
                End With
            End If
        Next
    End Sub
    ''' <summary>
    ''' Depth-first collection: each item is added before its children, descending through
    ''' ToolStripMenuItem and ToolStripSplitButton drop-downs. A ToolStripDropDownButton is added,
    ''' but its own drop-down items aren't visited. One list is filled across all recursive calls.
    ''' </summary>
    Public Sub GetMenues(ByVal Current As ToolStripItem, ByRef menues As List(Of ToolStripItem))
        menues.Add(Current)
        If TypeOf Current Is ToolStripMenuItem Then
            For Each m As ToolStripItem In CType(Current, ToolStripMenuItem).DropDownItems
                GetMenues(m, menues)
            Next
        End If
        If TypeOf Current Is ToolStripSplitButton Then
            For Each m As ToolStripItem In CType(Current, ToolStripSplitButton).DropDownItems
                GetMenues(m, menues)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Fondo 0 gives the dark look and any other value the system colours, so each branch has a
    ''' dark half and a light half and a form can be switched either way. The type tests run in
    ''' order, so a control handled by an earlier branch never reaches a later one. Containers
    ''' recurse with FondoClaro, not Fondo, so children follow the global setting.
    ''' </summary>
    Public Sub AjustaFondoControles(ByVal oControl As Control, Optional ByVal Fondo As Integer = 0)
        'Asigna color al los controles del formulario 
        If TypeOf oControl Is Button Then
            Dim Boton As Button = CType(oControl, Button)
            If Fondo = 0 Then
                ' A button already Flat keeps its own border and gets the lighter (70) grey; any
                ' other button becomes Flat with a grey border on the darker (50) grey. The light
                ' half sets every button to Standard, including ones designed as Flat.
                If Boton.FlatStyle = FlatStyle.Flat Then
                    Boton.BackColor = Color.FromArgb(70, 70, 70)
                Else
                    Boton.FlatStyle = FlatStyle.Flat
                    Boton.UseCompatibleTextRendering = True
                    Boton.FlatAppearance.BorderColor = Color.Gray
                    Boton.BackColor = Color.FromArgb(50, 50, 50)
                End If
                Boton.ForeColor = Color.White
                Boton.FlatAppearance.MouseOverBackColor = Color.SlateGray
            Else
                Boton.FlatStyle = FlatStyle.Standard
                Boton.UseCompatibleTextRendering = False
                Boton.FlatAppearance.BorderColor = Color.Empty
                Boton.BackColor = Color.FromKnownColor(KnownColor.Control)
                Boton.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
                Boton.FlatAppearance.MouseOverBackColor = Color.Empty
            End If
        ElseIf TypeOf oControl Is StatusStrip Or TypeOf oControl Is TreeView Or TypeOf oControl Is ListView Then
            ' StatusStrip derives from ToolStrip, so it has to be tested here, before the
            ' ToolStrip branch that returns without changes.
            If Fondo = 0 Then
                oControl.BackColor = Color.FromArgb(90, 90, 90)
                oControl.ForeColor = Color.White
            Else
                oControl.BackColor = Color.FromKnownColor(KnownColor.Control)
                oControl.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
            End If
        ElseIf TypeOf oControl Is CheckBox Then
            Dim Check As CheckBox = CType(oControl, CheckBox)
            If Fondo = 0 Then
                If Check.Appearance = Appearance.Button Then
                    Check.FlatStyle = FlatStyle.Flat
                    Check.UseCompatibleTextRendering = True
                    Check.FlatAppearance.BorderColor = Color.Gray
                    Check.BackColor = Color.FromArgb(50, 50, 50)
                    Check.FlatAppearance.MouseOverBackColor = Color.SlateGray
                Else
                    ' Plain check boxes only swap known background pairs, Control with (70, 70,
                    ' 70) and ActiveCaption with SlateGray; any other background stays as
                    ' designed.
                    If oControl.BackColor = Color.FromKnownColor(KnownColor.Control) Then
                        oControl.BackColor = Color.FromArgb(70, 70, 70)
                    ElseIf oControl.BackColor = Color.FromKnownColor(KnownColor.ActiveCaption) Then
                        oControl.BackColor = Color.SlateGray
                    End If
                End If
                Check.ForeColor = Color.White
            Else
                If Check.Appearance = Appearance.Button Then
                    Check.FlatStyle = FlatStyle.Standard
                    Check.UseCompatibleTextRendering = False
                    Check.FlatAppearance.BorderColor = Color.Empty
                    Check.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Check.FlatAppearance.MouseOverBackColor = Color.Empty
                Else
                    If oControl.BackColor = Color.FromArgb(70, 70, 70) Then
                        oControl.BackColor = Color.FromKnownColor(KnownColor.Control)
                    ElseIf oControl.BackColor = Color.SlateGray Then
                        oControl.BackColor = Color.FromKnownColor(KnownColor.ActiveCaption)
                    End If
                End If
                Check.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
            End If
        ElseIf TypeOf oControl Is RadioButton Then
            Dim Radio As RadioButton = CType(oControl, RadioButton)
            If Fondo = 0 Then
                If Radio.Appearance = Appearance.Button Then
                    Radio.FlatStyle = FlatStyle.Flat
                    Radio.UseCompatibleTextRendering = True
                    Radio.FlatAppearance.BorderColor = Color.Gray
                    Radio.BackColor = Color.FromArgb(50, 50, 50)
                    Radio.FlatAppearance.MouseOverBackColor = Color.SlateGray
                Else
                    ' Unlike a plain check box, a plain radio button takes the dark grey whatever
                    ' its current background.
                    Radio.BackColor = Color.FromArgb(70, 70, 70)
                End If
                Radio.ForeColor = Color.White
            Else
                If Radio.Appearance = Appearance.Button Then
                    Radio.FlatStyle = FlatStyle.Standard
                    Radio.UseCompatibleTextRendering = False
                    Radio.FlatAppearance.BorderColor = Color.Empty
                    Radio.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Radio.FlatAppearance.MouseOverBackColor = Color.Empty
                Else
                    Radio.BackColor = Color.FromKnownColor(KnownColor.Control)
                End If
                Radio.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
            End If
        ElseIf TypeOf oControl Is DataGridView Then
            Dim MiGrid As DataGridView = CType(oControl, DataGridView)
            If Fondo = 0 Then
                ' Header colours only show once EnableHeadersVisualStyles is False; the light half
                ' sets it back to True.
                MiGrid.EnableHeadersVisualStyles = False
                MiGrid.ColumnHeadersDefaultCellStyle.BackColor = Color.FromArgb(45, 45, 45)
                MiGrid.ColumnHeadersDefaultCellStyle.ForeColor = Color.LightGray
                MiGrid.RowHeadersDefaultCellStyle.BackColor = Color.FromArgb(45, 45, 45)
                MiGrid.RowHeadersDefaultCellStyle.ForeColor = Color.LightGray
                MiGrid.BackgroundColor = Color.FromArgb(45, 45, 45)
                MiGrid.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(60, 60, 60)
                MiGrid.RowsDefaultCellStyle.BackColor = Color.FromArgb(100, 100, 100)
                MiGrid.AlternatingRowsDefaultCellStyle.ForeColor = Color.White
                MiGrid.RowsDefaultCellStyle.ForeColor = Color.White
                ' Dark headers get LetraGrande + 1 on top and LetraGrande below, while the light
                ' half uses LetraGrande and LetraGrande − 2. So for the same LetraGrande, light
                ' headers are 3 pixels shorter.
                Dim col As New Padding(2, 1 + LetraGrande, 0, LetraGrande)
                MiGrid.ColumnHeadersDefaultCellStyle.Padding = col
            Else
                MiGrid.EnableHeadersVisualStyles = True
                MiGrid.ColumnHeadersDefaultCellStyle.BackColor = Color.FromKnownColor(KnownColor.Control)
                MiGrid.ColumnHeadersDefaultCellStyle.ForeColor = Color.FromKnownColor(KnownColor.WindowText)
                MiGrid.RowHeadersDefaultCellStyle.BackColor = Color.FromKnownColor(KnownColor.Control)
                MiGrid.RowHeadersDefaultCellStyle.ForeColor = Color.FromKnownColor(KnownColor.WindowText)
                MiGrid.BackgroundColor = Color.FromKnownColor(KnownColor.AppWorkspace)
                MiGrid.AlternatingRowsDefaultCellStyle.BackColor = Color.FromKnownColor(KnownColor.ControlLight)
                MiGrid.RowsDefaultCellStyle.BackColor = Color.FromKnownColor(KnownColor.Window)
                MiGrid.AlternatingRowsDefaultCellStyle.ForeColor = Color.Empty
                MiGrid.RowsDefaultCellStyle.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
                Dim col As New Padding(0, 0 + LetraGrande, 0, LetraGrande - 2)
                MiGrid.ColumnHeadersDefaultCellStyle.Padding = col
            End If
        ElseIf TypeOf oControl Is ToolStrip Then
            ' MenuStrip and StatusStrip also derive from ToolStrip; StatusStrip was already caught
            ' above, and MenuStrip and plain ToolStrips leave with colours unchanged.
            Exit Sub
        ElseIf TypeOf oControl Is GroupBox Then
            If Fondo = 0 Then
                oControl.BackColor = Color.FromArgb(70, 70, 70)
                oControl.ForeColor = Color.White
            Else
                oControl.BackColor = Color.FromKnownColor(KnownColor.Control)
                oControl.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
            End If
            ' Children follow FondoClaro, whatever Fondo this call was given.
            Dim gb As GroupBox = CType(oControl, GroupBox)
            'cambio el color a todo lo que sea groupbox
            For Each MiControl As Control In gb.Controls
                AjustaFondoControles(MiControl, FondoClaro)
            Next
        ElseIf TypeOf oControl Is Panel Then
            ' Panel also catches FlowLayoutPanel and TableLayoutPanel, which derive from it.
            Dim MiPanel As Panel = CType(oControl, Panel)
            If Fondo = 0 Then
                oControl.BackColor = Color.FromArgb(70, 70, 70)
            Else
                oControl.BackColor = Color.FromKnownColor(KnownColor.Control)
            End If
            For Each MiControl As Control In MiPanel.Controls
                AjustaFondoControles(MiControl, FondoClaro)
            Next
        ElseIf TypeOf oControl Is TabControl Then
            Dim MiTabControl As TabControl = CType(oControl, TabControl)
            ' Every child of a TabControl is a TabPage, so the typed loop holds; each page is
            ' coloured and then its children are recursed.
            For Each DentroTabControl As TabPage In MiTabControl.Controls
                If Fondo = 0 Then
                    DentroTabControl.BackColor = Color.FromArgb(70, 70, 70)
                Else
                    DentroTabControl.BackColor = Color.FromKnownColor(KnownColor.Control)
                End If
                For Each MiControl As Control In DentroTabControl.Controls
                    AjustaFondoControles(MiControl, FondoClaro)
                Next
            Next
        ElseIf TypeOf oControl Is SplitContainer Then
            Dim Divisor As SplitContainer = CType(oControl, SplitContainer)
            ' A SplitContainer's Controls are its two SplitterPanels, which derive from Panel.
            For Each Panel As Panel In Divisor.Controls
                If Fondo = 0 Then
                    Panel.BackColor = Color.FromArgb(70, 70, 70)
                Else
                    Panel.BackColor = Color.FromKnownColor(KnownColor.Control)
                End If
                For Each MiControl As Control In Panel.Controls
                    AjustaFondoControles(MiControl, FondoClaro)
                Next
            Next
        Else
            ' Controls with a neutral foreground (White, ControlText or WindowText) have both
            ' colours switched. All others keep their foreground and only swap the background
            ' pairs, Control with (70, 70, 70) and ActiveCaption with SlateGray.
            If oControl.ForeColor = Color.White Or oControl.ForeColor = Color.FromKnownColor(KnownColor.ControlText) Or oControl.ForeColor = Color.FromKnownColor(KnownColor.WindowText) Then
                If Fondo = 0 Then
                    If oControl.BackColor = Color.FromKnownColor(KnownColor.Control) Then
                        oControl.BackColor = Color.FromArgb(70, 70, 70)
                        oControl.ForeColor = Color.White
                    ElseIf oControl.BackColor = Color.FromKnownColor(KnownColor.ActiveCaption) Then
                        oControl.BackColor = Color.SlateGray
                        oControl.ForeColor = Color.White
                    ElseIf oControl.BackColor = Color.FromArgb(70, 70, 70) Then
                        oControl.ForeColor = Color.White
                    ElseIf oControl.BackColor = Color.SlateGray Then
                        oControl.ForeColor = Color.White
                    End If
                Else
                    If oControl.BackColor = Color.FromArgb(70, 70, 70) Then
                        oControl.BackColor = Color.FromKnownColor(KnownColor.Control)
                        oControl.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
                    ElseIf oControl.BackColor = Color.SlateGray Then
                        oControl.BackColor = Color.FromKnownColor(KnownColor.ActiveCaption)
                        oControl.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
                    ElseIf oControl.BackColor = Color.FromKnownColor(KnownColor.Control) Then
                        oControl.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
                    ElseIf oControl.BackColor = Color.FromKnownColor(KnownColor.ActiveCaption) Then
                        oControl.ForeColor = Color.White
                    End If
                End If
            Else
                If Fondo = 0 Then
                    If oControl.BackColor = Color.FromKnownColor(KnownColor.Control) Then
                        oControl.BackColor = Color.FromArgb(70, 70, 70)
                    ElseIf oControl.BackColor = Color.FromKnownColor(KnownColor.ActiveCaption) Then
                        oControl.BackColor = Color.SlateGray
                    End If
                Else
                    If oControl.BackColor = Color.FromArgb(70, 70, 70) Then
                        oControl.BackColor = Color.FromKnownColor(KnownColor.Control)
                    ElseIf oControl.BackColor = Color.SlateGray Then
                        oControl.BackColor = Color.FromKnownColor(KnownColor.ActiveCaption)
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns the path of the running program file. It tries the entry assembly, or the calling
    ''' assembly when there is no entry assembly, then BaseDirectory plus FriendlyName, then the
    ''' executing assembly. It throws IOException when none of them exists on disk.
    ''' </summary>
    Function MiFileName() As String
        Dim Ensmbl As Assembly
        If IsNothing(Assembly.GetEntryAssembly) Then
            Ensmbl = Assembly.GetCallingAssembly
        Else
            Ensmbl = Assembly.GetEntryAssembly
        End If

        If File.Exists(Ensmbl.Location) Then
            Return Ensmbl.Location
        ElseIf File.Exists(AppDomain.CurrentDomain.BaseDirectory + AppDomain.CurrentDomain.FriendlyName) Then
            Return AppDomain.CurrentDomain.BaseDirectory + AppDomain.CurrentDomain.FriendlyName
        ElseIf File.Exists(Assembly.GetExecutingAssembly.Location) Then
            Return Assembly.GetExecutingAssembly.Location
        Else
            Throw New IOException("Assembly not found.")
        End If
    End Function
    ''' <summary>
    ''' Moves the program file to the same path with ".ori" appended, so Prog.exe becomes
    ''' Prog.exe.ori. An earlier .ori is deleted first because File.Move won't overwrite. It returns
    ''' True whenever nothing throws, including when the file was not there.
    ''' </summary>
    Function MiRename() As Boolean
        Dim MiEXe = MiFileName()
        Dim MiSave = MiEXe + ".ori"
        If File.Exists(MiSave) Then File.Delete(MiSave)
        If File.Exists(MiEXe) Then File.Move(MiEXe, MiSave)
        Return True
    End Function

End Module
