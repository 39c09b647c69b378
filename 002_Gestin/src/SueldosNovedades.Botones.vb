' Handles the form's command buttons, keyboard behaviour and a few dependent field states.
' Keystrokes pass through ProcessCmdKey, which turns Enter into Tab except on buttons and replaces
' one decimal-separator key with the separator held in Sep. Combo selections enable or disable
' Label10, MaskPreaviso and Check2, and the reset buttons return their sections of fields to
' defaults. Printing goes through PrintForm1 as a preview or a direct print. The import replaces
' all SLegajos rows with those of Legajos.mdb in MiEscPath, but only after the user confirms.
Partial Friend Class SueldosNovedades
    Inherits System.Windows.Forms.Form

    Public WithEvents Command3_1 As System.Windows.Forms.Button
    Public WithEvents picIcon As System.Windows.Forms.PictureBox
    Public WithEvents Button8 As System.Windows.Forms.Button
    Public WithEvents Button2 As System.Windows.Forms.Button
    Public WithEvents CommandExporta_0 As System.Windows.Forms.Button
    Public WithEvents Command4 As System.Windows.Forms.Button
    Public WithEvents Filtrar As System.Windows.Forms.Button

    ''' <summary>
    ''' After base processing, a left-button press reported through WM_PARENTNOTIFY while this form
    ''' is not the active form goes to ClickLikeWeb, with the cursor position converted to client
    ''' coordinates.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        MyBase.WndProc(m)

        If m.Msg = WM_PARENTNOTIFY Then
            If (m.WParam.ToInt32() = WM_LBUTTONDOWN) AndAlso Me.Equals(Form.ActiveForm) = False Then
                ClickLikeWeb(Me, Me.PointToClient(Cursor.Position))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns True only when it consumed the key, so that key is not processed further.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, keyData As System.Windows.Forms.Keys) As Boolean
        Dim blnHandled As Boolean = False
        If keyData = Keys.Enter Then
            ' Enter on a button is left alone so the button can still be pressed with Enter; on
            ' any other control it moves focus like Tab.
            If Not TypeOf Me.ActiveControl Is Button Then
                blnHandled = True
                SendKeys.Send("{TAB}")
            End If
        End If
        ' With Sep "." the main-keyboard comma key sends "."; with any other Sep the keypad
        ' decimal key sends ",".
        If Sep = "." Then
            If keyData = Keys.Oemcomma Then
                blnHandled = True
                EnviaSeparador(Me, ".")
            End If
        Else
            If keyData = Keys.Decimal Then
                blnHandled = True
                EnviaSeparador(Me, ",")
            End If
        End If
        Return blnHandled
    End Function
    Private Sub Check2_CheckStateChanged(Sender As Object, e As System.EventArgs) Handles Check2.CheckStateChanged
        If Check2.CheckState = CheckState.Checked Then
            Label10.Enabled = True
            MaskPreaviso.Enabled = True
        Else
            Label10.Enabled = False
            MaskPreaviso.Enabled = False
        End If
    End Sub
    Private Sub Combo2_SelectedIndexChanged(Sender As Object, e As System.EventArgs) Handles Combo2.SelectedIndexChanged
        ' An entry ending in a space disables the MaskPreaviso controls and Check2 and blanks the
        ' date. Any other entry re-enables MaskPreaviso and Label10 even when Check2 is unchecked.
        If Microsoft.VisualBasic.Right(Combo2.Text, 1) = " " Then
            Label10.Enabled = False
            MaskPreaviso.Enabled = False
            Check2.Enabled = False
            MaskPreaviso.Text = "  /  /    "
        Else
            Label10.Enabled = True
            MaskPreaviso.Enabled = True
            Check2.Enabled = True
        End If
    End Sub
    Private Sub Combo3_TextChanged(Sender As Object, e As System.EventArgs) Handles Combo3.TextChanged
        ' Typed text raises only TextChanged, so it is routed here to keep the colour in step.
        Combo3_SelectedIndexChanged(Combo3, New System.EventArgs())
    End Sub
    Private Sub Combo3_SelectedIndexChanged(Sender As Object, e As System.EventArgs) Handles Combo3.SelectedIndexChanged
        ' Empty or all-space text shows LightCoral; anything else restores the window colour.
        Combo3.BackColor = IIf(Trim(Combo3.Text) = "", Color.LightCoral, System.Drawing.SystemColors.Window)
    End Sub
    Private Sub Command1_Click(Sender As Object, e As System.EventArgs) Handles Command1.Click
        Me.Close()
    End Sub
    Private Sub Command2_Click(Sender As Object, e As System.EventArgs) Handles Command2.Click
        Combo3.Text = ""
        ' Today is converted to text implicitly to fill the mask.
        MaskBaja.Text = Today
        Combo2.SelectedIndex = 0
        MaskPreaviso.Text = "  /  /    "
        MaskTelegrama.Text = "  /  /    "
        _TxVac_0.Text = "Ninguno"
        _TxVac_1.Text = "Todos"
        _Option3_0.Checked = True
        Combo3.Focus()
    End Sub
    Private Sub Command3_Click(Sender As Object, e As System.EventArgs) Handles Command3.Click
        TextNombre.Text = ""
        TxDomicilio.Text = ""
        MaskCuit.Text = "  -        - "
        MaskFecha.Text = Today
        MaskNacimiento.Text = "  /  /    "
        _Option1_0.Checked = True
        Combo1.SelectedIndex = 0
        _Option2_0.Checked = True
        TxCategoria.Text = ""
        TxSueldo.Text = ""
        TextNombre.Focus()
    End Sub
    Private Sub Command4_Click(sender As System.Object, e As System.EventArgs) Handles Command4.Click
        ' Both print buttons print only the client area; this one previews, while Command3_1 sends
        ' the page straight to the printer.
        PrintForm1.PrintAction = System.Drawing.Printing.PrintAction.PrintToPreview
        PrintForm1.Print(Me, Microsoft.VisualBasic.PowerPacks.Printing.PrintForm.PrintOption.CompatibleModeClientAreaOnly)
    End Sub
    Private Sub Command3_1_Click(sender As System.Object, e As System.EventArgs) Handles Command3_1.Click
        PrintForm1.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter
        PrintForm1.Print(Me, Microsoft.VisualBasic.PowerPacks.Printing.PrintForm.PrintOption.CompatibleModeClientAreaOnly)
    End Sub
    Private Sub Command6_Click(Sender As Object, e As System.EventArgs) Handles Command6.Click
        Mivar = MsgBox("Copie el archivo suministrado por " & NombreE & " en el escritorio de su PC." & ChrW(13) & "Los nuevos datos reemplazarán totalmente a los datos actuales." & ChrW(10) & ChrW(13) & "¿Desea realmente continuar?", vbYesNo + vbQuestion)
        Dim Base As DAO.Database = Nothing, dbs As DAO.Database = Nothing, Rs As DAO.Recordset = Nothing
        ' Nothing is opened unless the user answers Yes.
        If Mivar = vbYes Then
            Cursor.Current = Cursors.WaitCursor
            ' Errors while opening either database or reading the source table jump to the cleanup
            ' handler.
            On Error GoTo ERROR_Renamed
            Base = ConectarBD(MiEscPath & "\Legajos.mdb")
            dbs = ConectarBD(MiRuta)
            Rs = Base.OpenRecordset("Select * from Legajos", DAO.RecordsetTypeEnum.dbOpenSnapshot)
            ' An empty source table leaves SLegajos untouched; otherwise every row is deleted
            ' before the copy.
            If Not Rs.EOF Then
                dbs.Execute("Delete from " & MNube & "SLegajos", DAO.RecordsetOptionEnum.dbSeeChanges)
                ' From here on, errors no longer go to ERROR_Renamed, so a failed insert or close
                ' is raised instead of showing the tooltip.
                On Error GoTo 0
                ' The insert runs in the source database and writes into MiRuta through IN.
                ' Doubling single quotes keeps a path literal valid, so C:\a'b\x.mdb becomes
                ' C:\a''b\x.mdb.
                Base.Execute("Insert into " & MNube & "SLegajos IN '" & Replace(MiRuta, "'", "''") & "' Select * from Legajos")
            End If
            Rs.Close()
            Rs = Nothing
            ' GetDataLegajos runs after the copy and before the connections close.
            GetDataLegajos()
            dbs.Close()
            dbs = Nothing
            Base.Close()
            Base = Nothing
        End If
        DGV.Focus()
        ' Exit Sub keeps the normal path from falling into the handler.
        Exit Sub
ERROR_Renamed:
        MuestraTooltip("No se encuentran los datos necesarios para efectuar la importación.", Sender, 1)
        ' Only objects already assigned are closed, because the failure can happen before any of
        ' them is set.
        If Not Rs Is Nothing Then Rs.Close()
        If Not dbs Is Nothing Then dbs.Close()
        If Not Base Is Nothing Then Base.Close()
        DGV.Focus()
    End Sub
End Class
