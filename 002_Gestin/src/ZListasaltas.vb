' Provides the add and edit dialog for price lists and article groups, and the form's caption
' decides which of the four modes runs. In edit modes, Load fills the fields from the current row
' of the ZListas grid, either DGVL or DGVG. MaskCodigo_Validating pads the code and checks it for
' duplicates in the table that matches ZListas.SSTab1's selected tab. Acepta_Click then writes the
' row through DAO. After saving, it asks ZListas to load that tab's data again and closes the
' dialog.
Imports DAO

Friend Class ZListasaltas
    ''' <summary>
    ''' Enter moves focus to the next control, like Tab, unless the focused control is a button.
    ''' Returning True consumes the key, so Enter on a text box never reaches the form, while Enter
    ''' on a button still clicks it.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        ProcessCmdKey = False

        If keyData = Keys.Return Then
            If TypeOf Me.ActiveControl Is Button Then
            Else
                ProcessCmdKey = True

                SendKeys.Send("{TAB}")
            End If
        End If

    End Function
    Private Sub Acepta_Click(Sender As Object, e As EventArgs) Handles Acepta.Click
        ' A name made only of spaces counts as empty, because every space is stripped before the
        ' length test.
        If Len(Replace(TxNombre.Text, " ", "")) = 0 Or TxFormula.Text = "" Then
            MuestraTooltip("Faltan completar datos obligatorios.", Sender, 1)
            Exit Sub
        End If

        Dim db As DAO.Database = ConectarBD(MiRuta)
        Dim rs As DAO.Recordset

        ' The caption selects the table and whether the row is edited or appended. Any caption not
        ' matched here, including the group-add caption, falls to the final branch and appends to
        ' VGrupos.
        If Text = "Modificación de lista de precios" Then
            ' The row to edit is found by the code in the grid's current row, not by the possibly
            ' changed MaskCodigo, so renaming a code updates the existing row.
            rs = db.OpenRecordset("Select * from " & MNube & "VLista where codigo='" & ZListas.DGVL("DGVLCodigo", ZListas.DGVL.CurrentRow.Index).Value & "'", RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges)
            rs.Edit()
            rs.Fields("formula").Value = TxFormula.Text
        ElseIf Text = "Alta de lista de precios" Then
            rs = db.OpenRecordset("Select * from " & MNube & "VLista", RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges)
            rs.AddNew()
            rs.Fields("formula").Value = TxFormula.Text
        ElseIf Text = "Modificación de grupos de artículos" Then
            rs = db.OpenRecordset("Select * from " & MNube & "VGrupos where codigo='" & ZListas.DGVG("DGVGCodigo", ZListas.DGVG.CurrentRow.Index).Value & "'", RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges)
            rs.Edit()
        Else
            rs = db.OpenRecordset("Select * from " & MNube & "VGrupos", RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges)
            rs.AddNew()
        End If
        ' These fields are shared by all four modes and are set after Edit or AddNew, so a single
        ' Update commits them together with the formula set above.
        rs.Fields("codigo").Value = MaskCodigo.Text
        rs.Fields("nombre").Value = TxNombre.Text
        ' The CheckState enum is stored as its numeric value.
        rs.Fields("usa").Value = ChUso.CheckState
        rs.Update()
        rs.Close()

        ' A new group also gets a sample article with code 00000001, zero prices and taxes, and
        ' usa set to 1. So a group is never left without articles right after it is created.
        If Text = "Alta de grupos de artículos" Then
            rs = db.OpenRecordset("Select * from " & MNube & "VCodigo", RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges)
            rs.AddNew()
            rs.Fields("codigo").Value = "00000001"
            rs.Fields("grupo").Value = MaskCodigo.Text
            rs.Fields("nombre").Value = "Articulo ejemplo"
            rs.Fields("precio").Value = 0#
            rs.Fields("iva").Value = 0#
            rs.Fields("iibb").Value = 0#
            rs.Fields("costoad").Value = 0#
            rs.Fields("costoporc").Value = 0#
            rs.Fields("usa").Value = 1
            rs.Update()
            rs.Close()
        End If

        db.Close()

        ' Runs after the connection is closed and passes the tab index currently selected on
        ' ZListas.
        ZListas.GetData(ZListas.SSTab1.SelectedIndex)

        MaskCodigo.CausesValidation = False ' Mono's Close validates every control again, and the code just saved counts as used
        Close()
    End Sub
    Private Sub Cancela_Click(Sender As Object, e As EventArgs) Handles Cancela.Click
        Close()
    End Sub
    Private Sub ZListasaltas_KeyDown(Sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F4 Then
            Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3370")
        End If
    End Sub
    Private Sub ZListasaltas_Load(Sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        ' Principal becomes the owner, so this dialog stays tied to that form.
        Me.Owner = Principal

        AjustaFondo(Me, LetraGrande, True)

        If Text = "Modificación de lista de precios" Then
            Label3.Visible = True
            TxFormula.Visible = True

            MaskCodigo.Text = ZListas.DGVL("DGVLCodigo", ZListas.DGVL.CurrentRow.Index).Value
            TxNombre.Text = ZListas.DGVL("DGVLNombre", ZListas.DGVL.CurrentRow.Index).Value
            TxFormula.Text = ZListas.DGVL("DGVLFormula", ZListas.DGVL.CurrentRow.Index).Value
            ' The grid cell value is assigned straight to CheckState, so the column is expected to
            ' hold 0, 1 or 2.
            ChUso.CheckState = ZListas.DGVL("DGVLUsa", ZListas.DGVL.CurrentRow.Index).Value
            ' When the grid holds fewer than two lists, the usage box cannot be changed.
            If ZListas.DGVL.Rows.Count < 2 Then ChUso.Enabled = False
        ElseIf Text = "Modificación de grupos de artículos" Then
            Label2.Text = "Nombre del grupo:"

            MaskCodigo.Text = ZListas.DGVG("DGVGCodigo", ZListas.DGVG.CurrentRow.Index).Value
            TxNombre.Text = ZListas.DGVG("DGVGNombre", ZListas.DGVG.CurrentRow.Index).Value
            ChUso.CheckState = ZListas.DGVG("DGVGUso", ZListas.DGVG.CurrentRow.Index).Value
        ElseIf Text = "Alta de grupos de artículos" Then
            Label2.Text = "Nombre del grupo:"
        End If
    End Sub
    Private Sub ZListasaltas_FormClosed(Sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        SaleForm(Me, False)
    End Sub
    Private Sub ZListasaltas_LocationChanged(sender As Object, e As EventArgs) Handles MyBase.LocationChanged
        MueveForms(Me, 0)
    End Sub
    Private Sub MaskCodigo_TextChanged(Sender As Object, e As EventArgs) Handles MaskCodigo.TextChanged
        ' A blank or space-only code paints the box light coral as a required-field cue.
        MaskCodigo.BackColor = IIf(Trim(MaskCodigo.Text) = "", Color.LightCoral, SystemColors.Window)
    End Sub
    Private Sub MaskCodigo_Enter(Sender As Object, e As EventArgs) Handles MaskCodigo.Enter, TxNombre.Enter
        Resaltar(Sender)
    End Sub
    Private Sub MaskCodigo_Validating(Sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MaskCodigo.Validating
        ' The code is normalised to at least two digits: "7" becomes "07", non-numeric text such
        ' as "ab" gives Val 0 and becomes "00", and "123" stays "123".
        MaskCodigo.Text = Format(Val(MaskCodigo.Text), "00")

        Dim db As DAO.Database = ConectarBD(MiRuta)
        Dim rs As DAO.Recordset

        ' The table is chosen by the tab selected on ZListas: tab 0 means price lists, and any
        ' other tab means groups.
        If ZListas.SSTab1.SelectedIndex = 0 Then
            rs = db.OpenRecordset("Select * from " & MNube & "VLista where codigo='" & MaskCodigo.Text & "'", RecordsetTypeEnum.dbOpenSnapshot)
        Else
            rs = db.OpenRecordset("Select * from " & MNube & "VGrupos where codigo='" & MaskCodigo.Text & "'", RecordsetTypeEnum.dbOpenSnapshot)
        End If
        ' When editing, a match is a conflict only if the found code differs from the row being
        ' edited, so keeping the original code passes. When adding, any match is a conflict.
        If Text = "Modificación de lista de precios" Or Text = "Modificación de grupos de artículos" Then
            If Not rs.EOF And MaskCodigo.Text <> IIf(ZListas.SSTab1.SelectedIndex = 0, ZListas.DGVL("DGVLCodigo", ZListas.DGVL.CurrentRow.Index).Value, ZListas.DGVG("DGVGCodigo", ZListas.DGVG.CurrentRow.Index).Value) Then
                rs.Close()
                db.Close()
                ' The connection is closed before Utilizado is called, and its Boolean result
                ' decides whether focus is held in the box.
                e.Cancel = Utilizado()
                MaskCodigo.BackColor = Color.LightCoral
                Resaltar(MaskCodigo)
            Else
                rs.Close()
                db.Close()
            End If
        Else
            If Not rs.EOF Then
                rs.Close()
                db.Close()
                e.Cancel = Utilizado()
                MaskCodigo.BackColor = Color.LightCoral
                Resaltar(MaskCodigo)
            Else
                rs.Close()
                db.Close()

                ' On the groups tab, free codes 99 and 98 are reserved. The name is filled with a
                ' fixed label and locked so the user cannot edit it.
                If ZListas.SSTab1.SelectedIndex = 1 Then
                    If MaskCodigo.Text = "99" Then
                        MuestraTooltip("Código reservado para carga manual de artículos en el módulo de facturación." &
                                       vbCr & "No pueden definirse artículos, pero pueden cargarse directamente al momento de emitir su comprobante de ventas.", Sender, 1)
                        TxNombre.Text = "** Manual **"
                        TxNombre.Enabled = False
                    ElseIf MaskCodigo.Text = "98" Then
                        MuestraTooltip("Código reservado para carga semi-automática de artículos en el módulo de facturación." &
                                       vbCr & "Podrá pre-definir artículos que luego se editarán al momento de emitir su comprobante de ventas.", Sender, 1)
                        TxNombre.Text = "** Semi-automática **"
                        TxNombre.Enabled = False
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub TxFormula_TextChanged(Sender As Object, e As EventArgs) Handles TxFormula.TextChanged
        TxFormula.BackColor = IIf(Trim(TxFormula.Text) = "", Color.LightCoral, SystemColors.Window)
        ' The formula is checked by prefixing "1" and passing the result to Convierte. A result of
        ' 0 marks the box invalid even when it is not blank.
        If Convierte("1" & TxFormula.Text, 0) = 0 Then TxFormula.BackColor = Color.LightCoral
    End Sub
    Private Sub TxNombre_TextChanged(Sender As Object, e As EventArgs) Handles TxNombre.TextChanged
        TxNombre.BackColor = IIf(Trim(TxNombre.Text) = "", Color.LightCoral, SystemColors.Window)
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        CopiaPantalla(Me, ToolTip1, Nothing)
    End Sub
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        ImprimePantalla(Me, True, True)
    End Sub
    Private Sub TxNombre_KeyPress(ByVal Sender As Object, ByVal e As KeyPressEventArgs) Handles TxNombre.KeyPress
        ' Each key typed into the name goes through PrimeraMayúscula before it is accepted.
        PrimeraMayúscula(Sender, e)
    End Sub
End Class
