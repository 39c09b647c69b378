' Adds or edits one point-of-sale row in the VPVtas table, deciding between insert and update by
' comparing the form caption with the edit-mode title. On load it fills the branch, voucher-type
' and account combos, and in edit mode it copies the selected row of ZPV.DGV into the controls. On
' accept it counts rows with the same code and voucher type, writes the record with SQL built from
' the controls, then refreshes ZPV, reselects the row and closes. ProcessCmdKey sets blnQuit,
' which MaskPV_Validating reads so that pressing Escape skips the code checks.
Imports DAO
Friend Class ZPValtas
    ''' <summary>
    ''' True only when the last key-down message was Escape. It is reset on every other key, so
    ''' leaving with Escape does not trigger the padding and zero-code prompt in MaskPV_Validating.
    ''' </summary>
    Dim blnQuit As Boolean = False

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.Enter Then
            ' Enter acts as Tab on every control except buttons, where it keeps its normal click.
            If TypeOf Me.ActiveControl Is Button = False Then SendKeys.Send("{TAB}")
        End If
        ' &H100 is WM_KEYDOWN, so the flag tracks key presses only.
        If msg.Msg = &H100 Then
            If keyData = Keys.Escape Then
                blnQuit = True
            Else
                blnQuit = False
            End If
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub Acepta_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles Acepta.Click
        Dim dbs As Database, rs As Recordset
        Dim ss As String

        ' The name and the voucher type are required. The branch, date and account may stay empty.
        If Trim(TxNombre.Text) = "" Or CbTC.Text = "" Then
            MuestraTooltip("Faltan completar datos obligatorios.", Sender, 1)
            Exit Sub
        End If
        dbs = ConectarBD(MiRuta)
        ' Combo texts have the form "code- name", so Left(…,3) extracts the voucher-type code. The
        ' count drives the duplicate check in both modes.
        rs = dbs.OpenRecordset("Select count(tipocomp) from " & MNube & "VPVtas where codigo='" & MaskPV.Text & "' and tipocomp='" & Strings.Left(CbTC.Text, 3) & "'", RecordsetTypeEnum.dbOpenSnapshot)
        If Me.Text = "Modificación de punto de venta" Then
            ' In edit mode, an existing row is accepted only when the key is unchanged. For
            ' example, if row 0003/FAA is saved with the same key, the count is 1 but the second
            ' condition passes.
            If rs.Fields(0).Value < 1 Or (MaskPV.Text = ZPV.DGV.Item("DGVCodigo", ZPV.DGV.CurrentRow.Index).Value.ToString And Strings.Left(CbTC.Text, 3) = ZPV.DGV.Item("DGVTipocomp", ZPV.DGV.CurrentRow.Index).Value.ToString) Then
                ' The WHERE clause uses the original key read from the grid, so the code and type
                ' can be changed. "Sucursal: Todas" is stored as an empty string, an empty mask "
                ' /  /" becomes Null, and any other date is wrapped in # as a DAO date literal.
                ss = "Update " & MNube & "VPVtas set codigo='" & MaskPV.Text & "', tipocomp='" & Strings.Left(CbTC.Text, 3) & "', sucursal='" & IIf(CbSuc.Text = "Sucursal: Todas", "", Strings.Left(CbSuc.Text, 2)) & "', detalle='" & Replace(TxNombre.Text, "'", "''") & "', vto=" & IIf(MaskFecha.Text = "  /  /", "Null", "#" & AFechaServer(MaskFecha.Text) & "#") & ", imputacion='" & Strings.Left(CbImp.Text, 2) & "', usa=" & ChUso.CheckState & " where codigo='" & ZPV.DGV.Item("DGVCodigo", ZPV.DGV.CurrentRow.Index).Value.ToString & "' and tipocomp='" & ZPV.DGV.Item("DGVTipocomp", ZPV.DGV.CurrentRow.Index).Value.ToString & "'"
                dbs.Execute(ss)
                rs.Close()
                dbs.Close()
                ' The grid is reloaded before Ubicarse so that the new or changed row exists when
                ' it is reselected by code and type.
                ZPV.GetData()
                Ubicarse(0, -1, True, ZPV.DGV, MaskPV.Text, 1, Strings.Left(CbTC.Text, 3), 0, "", 0, "")
                Me.Close()
            Else
                rs.Close()
                dbs.Close()
                MuestraTooltip("Este punto de venta ya se encuentra utilizado.", Sender, 1)
            End If

        Else
            ' Insert goes ahead only when no row has this code and type.
            If rs.Fields(0).Value < 1 Then
                ss = "Insert into " & MNube & "VPVtas (codigo,tipocomp,sucursal,detalle,vto,imputacion,usa) values ('" & MaskPV.Text & "', '" & Strings.Left(CbTC.Text, 3)
                ss = ss & "', '" & IIf(CbSuc.Text = "Sucursal: Todas", "", Strings.Left(CbSuc.Text, 2)) & "', '" & Replace(TxNombre.Text, "'", "''") & "', " & IIf(MaskFecha.Text = "  /  /", "Null", "#" & AFechaServer(MaskFecha.Text) & "#") & ", '" & Strings.Left(CbImp.Text, 2) & "', " & ChUso.CheckState & ")"
                dbs.Execute(ss)
                rs.Close()
                dbs.Close()
                ZPV.GetData()
                Ubicarse(0, -1, True, ZPV.DGV, MaskPV.Text, 1, Strings.Left(CbTC.Text, 3), 0, "", 0, "")
                Me.Close()
            Else
                rs.Close()
                dbs.Close()
                MuestraTooltip("Este punto de venta ya se encuentra utilizado.", Sender, 1)
            End If
        End If
    End Sub

    Private Sub Cancela_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles Cancela.Click
        Me.Close()
    End Sub

    Private Sub CbTC_SelectedIndexChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles CbTC.SelectedIndexChanged
        CbTC.BackColor = Color.FromKnownColor(KnownColor.Window)
    End Sub

    Private Sub ZPValtas_KeyDown(ByVal Sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' Help topic id passed to the CHM file.
        Const mnAyudayTeclas As String = "3490"

        If e.KeyCode() = Keys.F4 Then
            System.Diagnostics.Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me.ParentForm, "HelpG.chm", HelpNavigator.TopicId, mnAyudayTeclas)
        End If
    End Sub

    Private Sub ZPValtas_Load(ByVal Sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Me.Owner = Principal
        AjustaFondo(Me, LetraGrande, True)
        ' This item is added before the branch list, so it stays first. Acepta_Click maps it to an
        ' empty branch.
        CbSuc.Items.Add("Sucursal: Todas")
        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from FSucurs order by codigo", CbSuc, 1, False)
        ' CatIva 1 lists the voucher types whose condition is not 3. Any other value lists only
        ' condition 3.
        If CatIva = 1 Then
            LlenaCombo(StrConexion, "Select codigo+'- '+nombre from Vtipoco where condicion<>3 and tipo>=0 order by codigo", CbTC, 0, False)
        Else
            LlenaCombo(StrConexion, "Select codigo+'- '+nombre from Vtipoco where condicion=3 and tipo>=0 order by codigo", CbTC, 0, False)
        End If
        ' The blank item lets the user leave the account empty. Left("",2) then stores an empty
        ' string.
        CbImp.Items.Add("")
        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from VCuenta where usa=1 order by codigo", CbImp, 0, False)
        If Me.Text = "Modificación de punto de venta" Then
            MaskPV.Text = ZPV.DGV.Item("DGVCodigo", ZPV.DGV.CurrentRow.Index).Value.ToString
            ' The text is rebuilt in the same "code- name" shape the combo query produces, so
            ' Left(…,3) in Acepta_Click still works.
            CbTC.Text = ZPV.DGV.Item("DGVTipocomp", ZPV.DGV.CurrentRow.Index).Value.ToString & "- " & ZPV.DGV.Item("DGVNombre", ZPV.DGV.CurrentRow.Index).Value.ToString
            If ZPV.DGV.Item("DGVSucursal", ZPV.DGV.CurrentRow.Index).Value.ToString <> "" Then CbSuc.Text = ZPV.DGV.Item("DGVSucursal", ZPV.DGV.CurrentRow.Index).Value.ToString & "- " & ZPV.DGV.Item("DGVMisuc", ZPV.DGV.CurrentRow.Index).Value.ToString
            TxNombre.Text = ZPV.DGV.Item("DGVDetalle", ZPV.DGV.CurrentRow.Index).Value.ToString
            If ZPV.DGV.Item("DGVVto", ZPV.DGV.CurrentRow.Index).Value.ToString <> "" Then MaskFecha.Text = ZPV.DGV.Item("DGVVto", ZPV.DGV.CurrentRow.Index).Value.ToString
            If ZPV.DGV.Item("DGVImputacion", ZPV.DGV.CurrentRow.Index).Value.ToString <> "" Then
                Dim dbs As Database = ConectarBD(MiRuta)
                Dim rs As Recordset = dbs.OpenRecordset("Select nombre from VCuenta where codigo='" & ZPV.DGV.Item("DGVImputacion", ZPV.DGV.CurrentRow.Index).Value.ToString & "'", RecordsetTypeEnum.dbOpenSnapshot)
                ' If the account no longer exists in VCuenta, only the bare code is shown.
                If rs.EOF Then CbImp.Text = ZPV.DGV.Item("DGVImputacion", ZPV.DGV.CurrentRow.Index).Value.ToString Else CbImp.Text = ZPV.DGV.Item("DGVImputacion", ZPV.DGV.CurrentRow.Index).Value.ToString & "- " & rs.Fields(0).Value
                rs.Close()
                dbs.Close()
            End If
            ChUso.CheckState = CInt(ZPV.DGV.Item("DGVUsa", ZPV.DGV.CurrentRow.Index).Value)
        End If
    End Sub

    Private Sub ZPValtas_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        SaleForm(Me, False)
    End Sub

    Private Sub ZPValtas_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 0)
    End Sub

    Private Sub MaskFecha_Enter(ByVal Sender As Object, ByVal e As EventArgs) Handles MaskPV.Enter, MaskFecha.Enter, TxNombre.Enter
        Resaltar(Sender)
    End Sub

    Private Sub MaskFecha_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MaskFecha.Validating
        ' The date is checked only once something is typed. ControlFecha's result decides whether
        ' focus can leave.
        If MaskFecha.Text <> "  /  /" Then e.Cancel = ControlFecha(MaskFecha, ToolTip1, "")
    End Sub

    Private Sub MaskPV_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MaskPV.Validating
        If blnQuit Then Exit Sub

        ' Left-pads with zeros to four characters. For example, "12" becomes "0012", while "12345"
        ' keeps its last four characters as "2345".
        MaskPV.Text = Strings.Right("0000" & MaskPV.Text, 4)
        ' Code 0000 is allowed only after explicit confirmation. Refusing keeps focus in the
        ' field.
        If MaskPV.Text = "0000" Then
            If MsgBox("No está admitida la asignación de este código a un punto de venta. ¿Desea igualmente continuar?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                e.Cancel = True
                Resaltar(MaskPV)
            End If
        End If
    End Sub

    Private Sub TxNombre_TextChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles TxNombre.TextChanged
        ' A red background marks the required name as missing until non-blank text is entered.
        TxNombre.BackColor = IIf(Trim(TxNombre.Text) = "", Color.LightCoral, Color.FromKnownColor(KnownColor.Window))
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        CopiaPantalla(Me, ToolTip1, Nothing)
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        ImprimePantalla(Me, True, True)
    End Sub

    Private Sub TxNombre_KeyPress(Sender As Object, e As KeyPressEventArgs) Handles TxNombre.KeyPress
        PrimeraMayúscula(Sender, e)
    End Sub
End Class
